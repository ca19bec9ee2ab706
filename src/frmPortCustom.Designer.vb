<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPortCustom
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblPort = New System.Windows.Forms.Label
        Me.nudPort = New System.Windows.Forms.NumericUpDown
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblPort
        '
        Me.lblPort.Location = New System.Drawing.Point(12, 14)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(90, 16)
        Me.lblPort.Text = "USB port COM"
        '
        'nudPort
        '
        Me.nudPort.Location = New System.Drawing.Point(105, 12)
        Me.nudPort.Maximum = New Decimal(255)
        Me.nudPort.Minimum = New Decimal(3)
        Me.nudPort.Name = "nudPort"
        Me.nudPort.Size = New System.Drawing.Size(60, 20)
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(12, 45)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(93, 45)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        '
        'frmPortCustom
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(180, 80)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.nudPort)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmPortCustom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "USB port"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents nudPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
