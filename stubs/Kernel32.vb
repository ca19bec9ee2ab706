' Stand-in for the kernel32 port calls (CreateFile, SetCommState, WriteFile, CloseHandle, Sleep),
' which cannot be loaded here. As Windows resolves COM1, the port is the terminal or file named
' COM1 in the working directory; SetCommState sets a terminal's line with stty.
Partial Module Module1

    Private Ports As New Dictionary(Of Integer, FileStream)
    Private LastHandle As Integer

    ' Opens an existing port for writing, alone; returns -1 where it cannot be opened.
    Public Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, _
            ByVal lpSecurityAttributes As Object, ByVal dwCreationDisposition As Integer, _
            ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As IntPtr
        Try
            Dim Port As New FileStream(lpFileName, FileMode.Open, FileAccess.Write, CType(dwShareMode, FileShare))
            If Port.CanSeek Then Port.Seek(0, SeekOrigin.End)
            LastHandle = LastHandle + 1
            Ports.Add(LastHandle, Port)
            Return New IntPtr(LastHandle)
        Catch
            Return New IntPtr(-1)
        End Try
    End Function

    Public Function SetCommState(ByVal hFile As IntPtr, ByRef lpDCB As DCB) As Boolean
        Dim Stty As New ProcessStartInfo("stty", "-F """ & Ports(hFile.ToInt32()).Name & """ " & lpDCB.BaudRate & _
            " cs" & lpDCB.ByteSize & IIf(lpDCB.Parity = dcbParity.NOPARITY, " -parenb", " parenb") & _
            IIf(lpDCB.StopBits = dcbStopBits.ONESTOPBIT, " -cstopb", " cstopb"))
        Stty.UseShellExecute = False
        Stty.RedirectStandardError = True
        With Process.Start(Stty)
            .WaitForExit()
            Return .ExitCode = 0
        End With
    End Function

    Public Function WriteFile(ByVal hFile As IntPtr, ByRef lpBuffer As Byte, ByVal nNumberOfBytesToWrite As Integer, _
            ByRef lpNumberOfBytesWritten As Integer, ByVal lpOverlapped As Integer) As Boolean
        With Ports(hFile.ToInt32())
            .WriteByte(lpBuffer)
            .Flush()
        End With
        lpNumberOfBytesWritten = 1
        Return True
    End Function

    Public Function CloseHandle(ByVal hObject As IntPtr) As Boolean
        Ports(hObject.ToInt32()).Close()
        Return Ports.Remove(hObject.ToInt32())
    End Function

    Public Sub Sleep(ByVal dwMilliseconds As Integer)
        Threading.Thread.Sleep(dwMilliseconds)
    End Sub

End Module
