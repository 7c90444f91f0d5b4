' Holds the main form's drag, load and error flags, a public copy container and a splash screen;
' the constructor only builds the designer controls.
Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Dim FirstTime As Boolean = True
    Dim DragDropImageInProgress As Boolean = False
    Dim DragObjectInProgress As Boolean = False
    Dim DragGroupInProgress As Boolean = False
    Dim DragWebViewOriTunesOrColorWheelInProgress As Boolean = False
    Dim DragObjectSizeInProgress As Boolean = False
    Dim DragSubPageSizeInProgress As Boolean = False
    Dim NotLoaded As Boolean = True
    Public Copier As New clsCopyContainer
    Public FatalException As Boolean = False
    Dim TempButtonState As String = ""
    ''' <summary>
    ''' Created during field initialization, before InitializeComponent runs.
    ''' </summary>
    Dim frmSplash As SplashScreen1 = New SplashScreen1()

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
