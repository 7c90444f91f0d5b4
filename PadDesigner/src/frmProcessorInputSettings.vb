' Lets the user edit the names of the eight processor inputs held by the device in d. On first
' activation, each name from d.ProcessorInputSettings is copied into its text box. The Apply
' button writes the boxes back by index and closes the form. d must be set before the form is
' shown.
Imports System.Resources

Public Class frmProcessorInputSettings

    ''' <summary>
    ''' Both handlers read entries 0 through 7, so this must be set and must hold at least eight
    ''' entries.
    ''' </summary>
    Public d As clsDevice
    ''' <summary>
    ''' Cleared on first activation, so that later reactivations do not overwrite names the user has
    ''' typed.
    ''' </summary>
    Dim FirstTime As Boolean = True

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Dim x As clsProcessorInputSettings

        ' Index 0 maps to txtInput1Name, and so on up to index 7 for txtInput8Name.
        x = d.ProcessorInputSettings(0)
        x.Name = txtInput1Name.Text

        x = d.ProcessorInputSettings(1)
        x.Name = txtInput2Name.Text

        x = d.ProcessorInputSettings(2)
        x.Name = txtInput3Name.Text

        x = d.ProcessorInputSettings(3)
        x.Name = txtInput4Name.Text

        x = d.ProcessorInputSettings(4)
        x.Name = txtInput5Name.Text

        x = d.ProcessorInputSettings(5)
        x.Name = txtInput6Name.Text

        x = d.ProcessorInputSettings(6)
        x.Name = txtInput7Name.Text

        x = d.ProcessorInputSettings(7)
        x.Name = txtInput8Name.Text

        ' This is the only place names are written back, so closing the form any other way
        ' discards the edits.
        Me.Close()

    End Sub

    Private Sub frmProcessorInputSettings_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If FirstTime Then
            FirstTime = False
            Dim x As clsProcessorInputSettings

            x = d.ProcessorInputSettings(0)
            txtInput1Name.Text = x.Name

            x = d.ProcessorInputSettings(1)
            txtInput2Name.Text = x.Name

            x = d.ProcessorInputSettings(2)
            txtInput3Name.Text = x.Name

            x = d.ProcessorInputSettings(3)
            txtInput4Name.Text = x.Name

            x = d.ProcessorInputSettings(4)
            txtInput5Name.Text = x.Name

            x = d.ProcessorInputSettings(5)
            txtInput6Name.Text = x.Name

            x = d.ProcessorInputSettings(6)
            txtInput7Name.Text = x.Name

            x = d.ProcessorInputSettings(7)
            txtInput8Name.Text = x.Name
        End If

    End Sub

    Public Sub SetFormLanguage()
        Me.Text = rm.GetString("String622")

        Label1.Text = rm.GetString("String622")
        Label2.Text = rm.GetString("String623")

        btnExit.Text = rm.GetString("Apply")

        ' Label numbers do not follow input order: Label16 to Label13 show N1 to N4, and Label20
        ' to Label17 show N5 to N8.
        Label16.Text = rm.GetString("N1")
        Label15.Text = rm.GetString("N2")
        Label14.Text = rm.GetString("N3")
        Label13.Text = rm.GetString("N4")
        Label20.Text = rm.GetString("N5")
        Label19.Text = rm.GetString("N6")
        Label18.Text = rm.GetString("N7")
        Label17.Text = rm.GetString("N8")

    End Sub

    Private Sub frmProcessorInputSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions are set on Load, before the first Activated event fills the text boxes.
        SetFormLanguage()
    End Sub
End Class
