<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogBoxPort
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.optCOM1 = New System.Windows.Forms.RadioButton
        Me.optCOM2 = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'optCOM1
        '
        Me.optCOM1.Checked = True
        Me.optCOM1.Location = New System.Drawing.Point(12, 12)
        Me.optCOM1.Name = "optCOM1"
        Me.optCOM1.Text = "COM1"
        '
        'optCOM2
        '
        Me.optCOM2.Location = New System.Drawing.Point(12, 40)
        Me.optCOM2.Name = "optCOM2"
        Me.optCOM2.Text = "COM2"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(12, 75)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(93, 75)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        '
        'frmDialogBoxPort
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(180, 110)
        Me.Controls.Add(Me.optCOM1)
        Me.Controls.Add(Me.optCOM2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmDialogBoxPort"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Port number"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optCOM1 As System.Windows.Forms.RadioButton
    Friend WithEvents optCOM2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
