''' <summary>
''' Splash window form; this declaration adds nothing to the inherited Form.
''' </summary>
Public Class SplashScreen1
    Inherits System.Windows.Forms.Form
End Class
