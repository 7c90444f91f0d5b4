' Event handlers for the main designer form that copy edits from the property controls into the
' page object behind the currently selected designer button, and enable or disable the controls
' that depend on those edits. Most handlers find their object the same way: the selected button's
' Tag holds a PageObjectInfo whose project, page and object IDs index into Projects. Many handlers
' return at once while NotLoaded is set, so filling the controls for a newly selected object does
' not write values back into it. The Systemline music server link cannot be turned on while any
' other integration link is set on the same object. The file also toggles a ribbon container,
' opens the number setup dialog, and shrinks an object to half its image size after saving an undo
' snapshot of its page.
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports Renci

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub chkSystemlineMusicServer_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkSystemlineMusicServer.CheckedChanged
        If NotLoaded Then
            Exit Sub
        End If
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        ' The Or chain is true if any one of the other link flags is set. In that case the tick is
        ' undone and a message is shown, and the method exits before SystemlineMusicServerLink is
        ' written, so the stored flag keeps its previous value.
        If chkSystemlineMusicServer.Checked And (CurrentObject.ArtnetLink Or CurrentObject.FutronixLink Or CurrentObject.HDLLink Or CurrentObject.CrestronLink Or CurrentObject.OpusLink Or CurrentObject.LutronLink Or CurrentObject.RakoLink Or CurrentObject.MarineMagicEyeLink Or CurrentObject.SystemlineControllerLink Or CurrentObject.NuvoLink Or CurrentObject.LegoolusLink Or CurrentObject.LegrandMyHomeLink Or CurrentObject.CBusLightingLink) = True Then
            chkSystemlineMusicServer.Checked = False
            MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        CurrentObject.SystemlineMusicServerLink = chkSystemlineMusicServer.Checked
        ' Turning the link on first enables every music server control. Object type and function
        ' then narrow this: the function combo stays enabled only for buttons, and the line number
        ' input is enabled only for a button whose function index is 0.
        If chkSystemlineMusicServer.Checked Then
            LabelItem58.Enabled = True
            LabelItem62.Enabled = True
            LabelItem63.Enabled = True
            cboSystemlineMusicServerDevice.Enabled = True
            cboSystemlineMusicServerFunction.Enabled = True
            numSystemlineMusicServerZone.Enabled = True

            LabelItem60.Enabled = True
            numSystemlineMusicServerLineNumber.Enabled = True
            ' For example, a button with function index 2 keeps the device, zone and function
            ' controls enabled but disables the line number input. A non-button object also loses
            ' the function combo.
            If CurrentObject.ObjectType = PadDesigner.PageObjectType.Object_Button Then
                LabelItem62.Enabled = True
                cboSystemlineMusicServerFunction.Enabled = True
                If cboSystemlineMusicServerFunction.SelectedIndex = 0 Then
                    LabelItem60.Enabled = True
                    numSystemlineMusicServerLineNumber.Enabled = True
                Else
                    LabelItem60.Enabled = False
                    numSystemlineMusicServerLineNumber.Enabled = False
                End If
            Else
                LabelItem60.Enabled = False
                LabelItem62.Enabled = False
                numSystemlineMusicServerLineNumber.Enabled = False
                cboSystemlineMusicServerFunction.Enabled = False
            End If
        Else
            LabelItem58.Enabled = False
            LabelItem62.Enabled = False
            LabelItem63.Enabled = False
            cboSystemlineMusicServerDevice.Enabled = False
            cboSystemlineMusicServerFunction.Enabled = False
            numSystemlineMusicServerZone.Enabled = False

            LabelItem60.Enabled = False
            numSystemlineMusicServerLineNumber.Enabled = False
        End If
    End Sub

    Private Sub numSystemlineMusicServerZone_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numSystemlineMusicServerZone.ValueChanged
        If NotLoaded Then
            Exit Sub
        End If
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        ' Convert.ToInt32 on the Decimal value rounds to the nearest integer, with ties going to
        ' the even number. A value of 2.5 is stored as 2 and 3.5 as 4, so fractional input is
        ' never truncated.
        CurrentObject.SystemlineMusicServerZone = Convert.ToInt32(numSystemlineMusicServerZone.Value)
    End Sub

    Private Sub cboSystemlineMusicServerDevice_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSystemlineMusicServerDevice.SelectedIndexChanged
        If NotLoaded Then
            Exit Sub
        End If
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        ' The device is stored as the combo's display text, not its index. A device name is
        ' matched by text, so reordering the list does not change what is saved.
        CurrentObject.SystemlineMusicServerDevice = cboSystemlineMusicServerDevice.Text
    End Sub

    Private Sub cboSystemlineMusicServerFunction_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSystemlineMusicServerFunction.SelectedIndexChanged
        If NotLoaded Then
            Exit Sub
        End If
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        ' The function is stored as the combo's index, so the order of the list items defines the
        ' saved values. Index 0 is the only function that uses a line number, so the line number
        ' controls follow the index here as well.
        CurrentObject.SystemlineMusicServerFunction = cboSystemlineMusicServerFunction.SelectedIndex
        If cboSystemlineMusicServerFunction.SelectedIndex = 0 Then
            LabelItem60.Enabled = True
            numSystemlineMusicServerLineNumber.Enabled = True
        Else
            LabelItem60.Enabled = False
            numSystemlineMusicServerLineNumber.Enabled = False
        End If
    End Sub

    Private Sub cboSystemlineFunction_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSystemlineFunction.SelectedIndexChanged
        If NotLoaded Then
            Exit Sub
        End If
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        ' As with the music server, only index 0 uses the extra value; for index 0 the source
        ' number controls are enabled, for any other index they are disabled.
        CurrentObject.SystemlineControllerFunction = cboSystemlineFunction.SelectedIndex
        If cboSystemlineFunction.SelectedIndex = 0 Then
            LabelItem61.Enabled = True
            numSystemlineSource.Enabled = True
        Else
            LabelItem61.Enabled = False
            numSystemlineSource.Enabled = False
        End If
    End Sub

    Private Sub numSystemlineMusicServerLineNumber_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numSystemlineMusicServerLineNumber.ValueChanged
        If NotLoaded Then
            Exit Sub
        End If
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        CurrentObject.SystemlineMusicServerLineNumber = Convert.ToInt32(numSystemlineMusicServerLineNumber.Value)
    End Sub

    ''' <summary>
    ''' This method has no Handles clause. The handler attached to chkHorizontalGauge is
    ''' chkHorizontalGauge_CheckedChanged1 further down, which writes the same property in the same
    ''' way.
    ''' </summary>
    Private Sub chkHorizontalGauge_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs)
        If NotLoaded Then
            Exit Sub
        End If
        If CurrentlySelectedButton Is Nothing Then
            Exit Sub
        End If
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        CurrentObject.HorizontalGauge = chkHorizontalGauge.Checked
    End Sub

    Private Sub chkLocalWebViewFile_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkLocalWebViewFile.CheckedChanged
        If NotLoaded Then
            Exit Sub
        End If
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        CurrentObject.WebViewLocalFile = chkLocalWebViewFile.Checked
    End Sub

    Private Sub chkLocalWebViewFile_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chkLocalWebViewFile.CheckStateChanged
    End Sub

    Private Sub chkWebViewDisbaleUI_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkWebViewDisbaleUI.CheckedChanged
        If NotLoaded Then
            Exit Sub
        End If
        If CurrentlySelectedButton Is Nothing Then
            Exit Sub
        End If
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        CurrentObject.WebViewDisableUI = chkWebViewDisbaleUI.Checked
    End Sub
    Private Sub RibbonBar42_ItemClick(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ButtonItem94_Click(sender As System.Object, e As System.EventArgs)
        ' Uses Or, not OrElse, so both conditions are always evaluated. Either no loaded projects
        ' or a current project ID of -1 shows the message and stops before the dialog is created.
        If Projects.Count = 0 Or CurrentProjectID = -1 Then
            MessageBox.Show(rm.GetString("String432"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The dialog receives the current project and its defaults before it opens. ShowDialog
        ' blocks until the dialog closes, and then the form is disposed.
        Dim frmSetup As New frmNumberSetup
        frmSetup.p = Projects(CurrentProjectID)
        SetNumberWindowDefaults(frmSetup)

        frmSetup.ShowDialog()
        frmSetup.Dispose()
    End Sub

    Private Sub ButtonItem96_Click(sender As System.Object, e As System.EventArgs)


    End Sub

    Private Sub ButtonItem95_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub RibbonBar43_DialogLauncherMouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar43.DialogLauncherMouseDown
        ' Each click flips the container between shown and hidden. RecalcLayout resizes the ribbon
        ' bar first, then PerformLayout on the panel places the resized bar among its neighbours.
        ItemContainer116.Visible = Not ItemContainer116.Visible
        RibbonBar43.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar43_ItemClick(sender As System.Object, e As System.EventArgs) Handles RibbonBar43.ItemClick
    End Sub

    Private Sub ButtonItem97_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem97.Click
        ' Does the same toggle as the dialog launcher, so the button and the launcher always show
        ' or hide the same container.
        ItemContainer116.Visible = Not ItemContainer116.Visible
        RibbonBar43.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub cboGaugeNumber_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboGaugeNumber.SelectedIndexChanged
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        ' Stores the combo's text, not its index, as the object's number variable name.
        CurrentObject.NumberVariable = cboGaugeNumber.Text
    End Sub

    Private Sub ButtonItem98_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem98.Click
        ' Or evaluates both conditions. The method needs a selected button and a page index of 0
        ' or more before it touches any undo or page data.
        If CurrentlySelectedButton Is Nothing Or CurrentPageID < 0 Then
            Exit Sub
        End If
        ' The whole page is copied into the undo slot before any object is resized, so the undo
        ' record holds the sizes from before the change. Because UndoType is Page, UndoObjectID
        ' holds the page ID rather than an object ID.
        Undo.UndoProjectID = CurrentProjectID
        Undo.UndoObjectID = CurrentPageID
        Undo.UndoType = UndoTypes.Page
        Undo.UndoObject = Projects(CurrentProjectID).pages(CurrentPageID).Copy(True)
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String1054")
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        Dim bmp As Image
        ' The selected-state image is measured only while the show-selected-state toggle is on and
        ' that image has a filename. Otherwise the normal image is measured. Images are loaded
        ' from the folder named after the project file with "_Files\" appended.
        If btnShowSelectedState.Checked = True And CurrentObject.SelectedImage_Filename <> "" Then
            bmp = Getimage(CurrentObject.SelectedImage_Filename, Projects(Page.ProjectID).filename + "_Files\", 0, 0, False, False)
        Else
            bmp = Getimage(CurrentObject.Image_Filename, Projects(Page.ProjectID).filename + "_Files\", 0, 0, False, False)
        End If
        ' The object is set to half the image's pixel size. For example, a 400 by 300 image gives
        ' a width of 200 and a height of 150. The bitmap is disposed once its size is read,
        ' because only its dimensions are needed.
        CurrentObject.Width = bmp.Width / 2
        CurrentObject.Height = bmp.Height / 2
        bmp.Dispose()
        ' Applies the new size to the on-screen button first, and then refreshes the property
        ' controls so they show the new width and height.
        ConfigurePageObject(CurrentlySelectedButton, CurrentObject, Page.ProjectID, False, False)
        RefreshObjectProperties()
    End Sub

    Private Sub ItemPanelImages_ItemClick(sender As System.Object, e As System.EventArgs) Handles ItemPanelImages.ItemClick
    End Sub

    Private Sub chkHorizontalGauge_CheckedChanged1(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkHorizontalGauge.CheckedChanged
        If NotLoaded Then
            Exit Sub
        End If
        If CurrentlySelectedButton Is Nothing Then
            Exit Sub
        End If
        ' This is the handler attached to the checkbox. It stores the tick state as the gauge
        ' orientation flag of the selected object and does nothing if no button is selected.
        Dim Page As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim CurrentObject As clsPageObject = Projects(Page.ProjectID).pages(Page.PageID).objects(Page.ObjectID)
        CurrentObject.HorizontalGauge = chkHorizontalGauge.Checked
    End Sub
End Class
