''' <summary>
''' Holds no code of its own; Form1's About menu item shows it as a modal window.
''' </summary>
Public Class frmAbout

End Class
