' The program's main window: Form1 and RegistrationForm show it, and end the program by closing it.
Public Class FrmMain
    Inherits System.Windows.Forms.Form
End Class
