''' <summary>
''' Sets Form1.PortNo to the port of a USB to RS232 adapter, numbered above 2.
''' </summary>
Public Class frmPortCustom

    Private Sub frmPortCustom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nudPort.Value = Math.Max(3, Form1.PortNo)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Form1.PortNo = nudPort.Value
    End Sub

End Class
