''' <summary>
''' Chooses the serial port COM1 or COM2; OK sets Form1.PortNo.
''' </summary>
Public Class frmDialogBoxPort

    Private Sub frmDialogBoxPort_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        optCOM2.Checked = Form1.PortNo = 2
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Form1.PortNo = IIf(optCOM2.Checked, 2, 1)
    End Sub

End Class
