<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFirstStart
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblFirstStart = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblFirstStart
        '
        Me.lblFirstStart.Location = New System.Drawing.Point(12, 12)
        Me.lblFirstStart.Name = "lblFirstStart"
        Me.lblFirstStart.Size = New System.Drawing.Size(336, 60)
        Me.lblFirstStart.Text = "No settings were found. Set the RDS parameters, program the encoder (Send), then restart the program."
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(273, 80)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        '
        'frmFirstStart
        '
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(360, 115)
        Me.Controls.Add(Me.lblFirstStart)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmFirstStart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "First start"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFirstStart As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
