''' <summary>
''' No code of its own; Form1 shows it modally when settings are missing or incomplete.
''' </summary>
Public Class frmFirstStart

End Class
