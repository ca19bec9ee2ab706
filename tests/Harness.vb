<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the settings, bank and port files beside the program, the bytes that
''' reach the port, and a timer that answers the modal windows the program opens.
''' </summary>
Module Harness

    Public ReadOnly Ini As String = Application.StartupPath + "\MINIRDSWorld.INI"
    Public ReadOnly Bank As String = Path.GetFullPath("bank.txt")
    Public ReadOnly Port As String = Path.GetFullPath("COM1")

    ' Every modal window seen, and what is done with it (closed, unless a test says otherwise).
    Public Seen As New List(Of Form)
    Public Answer As Action(Of Form)
    Private WithEvents Closer As Timer

    ''' <summary>
    ''' Form1 as the program makes it, shown, with its settings file (unless told not to), a bank
    ''' and an empty port; the clock, bank and PS timers are then stopped, so that only the test
    ''' sends.
    ''' </summary>
    Function Start(Optional Settings As Boolean = True) As Form1
        If Settings Then File.WriteAllText(Ini, $"""Cislo portu"",1
""Parametry portu"",""4800,N,8,1""
""PI code"",""23A5""
""PS1 code"",""RADIO""
""PS2 code"",""ONE""
""Traffic PS code"",""TRAFFIC""
""Weather PS code"",""WEATHER""
""PS1/PS2 Auto Alternating"",#FALSE#
""PTY code"",""10""
""MS code"",""1""
""DI code"",""1""
""TP code"",""1""
""AF1"",""99.5""
""AF2"",""101.1""
""AF3"",""""
""AF4"",""""
""AF5"",""""
""AF6"",""""
""AF7"",""""
""Name of RT bank"",""{Bank}""
")
        File.WriteAllText(Bank, "First line" & vbCrLf & vbCrLf & "Druhý řádek" & vbCrLf & "Third line")
        File.WriteAllBytes(Port, {})
        Seen.Clear()
        Answer = Nothing
        If Closer IsNot Nothing Then Closer.Stop()
        Closer = New Timer With {.Interval = 100}
        Closer.Start()
        Dim F As New Form1
        F.Show()
        F.TimerTime.Enabled = False
        F.TimerRT.Enabled = False
        F.TimerPS.Enabled = False
        Return F
    End Function

    Private Sub Closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Closer.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If F.Modal AndAlso Not Seen.Contains(F) Then
                Seen.Add(F)
                If Answer Is Nothing Then F.Close() Else Answer(F)
            End If
        Next
    End Sub

    ''' <summary>The bytes written to the port since the last call.</summary>
    Function Sent() As Byte()
        Sent = File.ReadAllBytes(Port)
        File.WriteAllBytes(Port, {})
    End Function

    ''' <summary>Raises an event as its source does (a timer's Tick, a field's Leave), through On + its name.</summary>
    Sub Raise(ByVal Source As Object, ByVal EventName As String, Optional ByVal E As EventArgs = Nothing)
        Source.GetType().GetMethod("On" & EventName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Source, {If(E, EventArgs.Empty)})
    End Sub

    ''' <summary>The text of a message box.</summary>
    Function Message(ByVal Box As Form) As String
        Return Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)
    End Function

    ''' <summary>Bit Bit of Count bytes from First, read as 26-bit blocks.</summary>
    Function Blocks(ByVal Data As Byte(), ByVal First As Integer, ByVal Count As Integer, Optional ByVal Bit As Integer = 0) As Long()
        Dim R(Count \ 26 - 1) As Long
        For I = 0 To Count - 1
            R(I \ 26) = R(I \ 26) * 2 + ((Data(First + I) >> Bit) And 1)
        Next
        Return R
    End Function

    ''' <summary>The two characters in a block's information word.</summary>
    Function Chars(ByVal Block As Long) As String
        Return Chr(Block >> 18) & Chr((Block >> 10) And 255)
    End Function

    ''' <summary>The PS that 416 bytes from First carry on bit Bit: block D of four groups.</summary>
    Function PSOf(ByVal Data As Byte(), ByVal First As Integer, Optional ByVal Bit As Integer = 0) As String
        Dim B = Blocks(Data, First, 416, Bit)
        Return Chars(B(3)) & Chars(B(7)) & Chars(B(11)) & Chars(B(15))
    End Function

    ''' <summary>The RT that 1664 bytes from First carry: blocks C and D of 16 groups.</summary>
    Function RTOf(ByVal Data As Byte(), ByVal First As Integer) As String
        Dim B = Blocks(Data, First, 1664)
        RTOf = ""
        For G = 0 To 15
            RTOf = RTOf & Chars(B(4 * G + 2)) & Chars(B(4 * G + 3))
        Next
    End Function

End Module
