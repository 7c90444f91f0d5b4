' Handles the Crestron link controls, quick image actions on the selected page object, page
' background images and ribbon expanders on the main designer form. Most handlers find the
' selected object through the PageObjectInfo in CurrentlySelectedButton.Tag, indexing Projects by
' its ProjectID, PageID and ObjectID. They then write one clsPageObject field, redraw it with
' ConfigurePageObject and pass that property's name to AdvPropertyGrid1.UpdatePropertyValue so the
' grid shows the new value. Value-change handlers return while NotLoaded is set, so controls
' filled from code do not write back into the model. Chosen image files are copied into the
' project's "_Files\" folder and only the bare file name is stored on the object or page.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Xml.Serialization
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.ComponentModel
Imports JalneRoControlLibrary
Imports System.Data.SQLite
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevComponents.AdvTree
Imports System.Drawing

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Crestron Events"

    ' Add or Remove Crestron Link and process if checkbox is unchecked.
    Private Sub chkCrestron_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkCrestron.CheckedChanged
        ' Don't process if performing a Drag and Drop
        If NotLoaded Then
            ' Leaving here keeps the object's CrestronLink flag and the enabled state of the
            ' Crestron controls as they were.
            Exit Sub
        End If

        ' Expects an object to be selected, with a PageObjectInfo in its Tag, whenever NotLoaded
        ' is clear.
        With CType(CurrentlySelectedButton.Tag, PageObjectInfo)
            ' If specifing a Crestron Link then make sure there are no other links
            Dim DeviceOBJ As clsPageObject = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)
            ' Crestron cannot be combined with any of the thirteen other protocol links, so
            ' checking the box is reverted if one is already set. The And with chkCrestron.Checked
            ' means unchecking is never blocked.
            If (DeviceOBJ.ArtnetLink Or DeviceOBJ.FutronixLink Or DeviceOBJ.HDLLink Or DeviceOBJ.LutronLink Or _
                DeviceOBJ.RakoLink Or DeviceOBJ.MarineMagicEyeLink Or DeviceOBJ.LegoolusLink Or DeviceOBJ.NuvoLink Or _
                DeviceOBJ.OpusLink Or DeviceOBJ.SystemlineControllerLink Or DeviceOBJ.SystemlineMusicServerLink Or _
                DeviceOBJ.LegrandMyHomeLink Or DeviceOBJ.CBusLightingLink) And chkCrestron.Checked Then
                ' Show Error and return
                chkCrestron.Checked = False
                MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If


            ' The flag is stored for both states. Unchecking does not reset the object's Crestron
            ' device, join or feedback values; it only disables their controls below.
            DeviceOBJ.CrestronLink = chkCrestron.Checked


            If chkCrestron.Checked Then
                ' Button hold only applies to Object_Button objects. For any other type it is
                ' unchecked as well as disabled, so a stale hold setting cannot stay ticked.
                If DeviceOBJ.ObjectType = PageObjectType.Object_Button Then
                    chkCrestronButtonHold.Enabled = True
                Else
                    chkCrestronButtonHold.Enabled = False
                    chkCrestronButtonHold.Checked = False
                End If
                ' Display Crestron Properties
                cboCrestronProcessor.Enabled = True
                numCrestronJoin.Enabled = True
                numCestronSerialJoin.Enabled = True
                LabelItem10.Enabled = True
                LabelItem16.Enabled = True
                chkCrestronRequestFeedback.Enabled = True
            Else
                ' Hide Crestron Properties
                cboCrestronProcessor.Enabled = False
                ' Only the processor combo's text is cleared here. The button-hold checkbox is
                ' disabled but keeps whatever checked state it had.
                cboCrestronProcessor.Text = ""
                numCrestronJoin.Enabled = False
                numCestronSerialJoin.Enabled = False
                LabelItem10.Enabled = False
                LabelItem16.Enabled = False
                chkCrestronRequestFeedback.Enabled = False
                chkCrestronButtonHold.Enabled = False
            End If
            ' Configure properties
            AdvPropertyGrid1.UpdatePropertyValue("CrestronLink")
        End With
    End Sub

    ''' <summary>
    ''' Stores the combo's displayed text, not its index, as the object's Crestron device. There is
    ''' no CurrentlySelectedButton check, so a selected object is assumed once loading is finished.
    ''' </summary>
    Private Sub cboCrestronProcessor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCrestronProcessor.SelectedIndexChanged
        ' Don't process if performing a Drag and Drop or if not loaded
        If NotLoaded Then
            Exit Sub
        End If

        ' Assign to current object in project
        With CType(CurrentlySelectedButton.Tag, PageObjectInfo)
            Dim DeviceOBJ As clsPageObject = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)
            DeviceOBJ.CrestronDevice = cboCrestronProcessor.Text
            ' Configure properties
            AdvPropertyGrid1.UpdatePropertyValue("CrestronDevice")
        End With
    End Sub


    ''' <summary>
    ''' Copies the digital join number to the selected object. Its range is whatever Minimum and
    ''' Maximum numCrestronJoin is set to.
    ''' </summary>
    Private Sub numCrestronJoin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numCrestronJoin.ValueChanged
        ' Don't process if performing a Drag and Drop or if not loaded
        If NotLoaded Then
            Exit Sub
        End If
        ' Check if we selected a project
        If CurrentlySelectedButton Is Nothing Then
            Exit Sub
        End If

        ' Assign to current object in project
        With CType(CurrentlySelectedButton.Tag, PageObjectInfo)
            Dim DeviceOBJ As clsPageObject = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)
            ' Convert.ToInt32 on the Decimal value rounds to the nearest integer, with ties going
            ' to even: 2.5 becomes 2 and 3.5 becomes 4. Whole-number values pass through
            ' unchanged.
            DeviceOBJ.CrestronDigitalJoin = Convert.ToInt32(numCrestronJoin.Value)
            ' Configure properties
            AdvPropertyGrid1.UpdatePropertyValue("CrestronDigitalJoin")
        End With
    End Sub

    Private Sub ipDeviceAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Works on the device shown in the property grid rather than on a page object. The CType
    ''' throws if the grid's SelectedObject is not a clsDevice.
    ''' </summary>
    Private Sub txtIPAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIPAddress.TextChanged
        ' Don't process if performing a Drag and Drop or if not loaded
        If NotLoaded Then
            Exit Sub
        End If

        Dim device As clsDevice = CType(AdvPropertyGrid1.SelectedObject, clsDevice)

        ' Save IP Address
        If device.DeviceType <> DeviceTypes.JalneRo_Processor Then
            ' JalneRo_Processor devices keep their stored address and typed text is ignored, but
            ' the grid row is still refreshed below.
            device.IPAddress = txtIPAddress.Text
        End If
        ' Display updates
        AdvPropertyGrid1.UpdatePropertyValue("IPAddress")
    End Sub
#End Region

#Region "Quick Access - Change Image"
    ''' <summary>
    ''' Resizes the selected object to the pixel size of the image it currently shows.
    ''' </summary>
    Private Sub btnImageOriginalSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImageOriginalSize.Click

        If CurrentlySelectedButton Is Nothing Then
            Exit Sub
        End If

        ' Save for undo
        Undo.UndoProjectID = CurrentProjectID
        Undo.UndoObjectID = CurrentPageID
        Undo.UndoType = UndoTypes.Page
        Undo.UndoObject = Projects(CurrentProjectID).pages(CurrentPageID).Copy(True)
        Undo.UndoDateTime = Now()
        Undo.UndoDescription = rm.GetString("String1054")
        Dim SelectedObject As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        Dim ButtonOBJ As clsPageObject = Projects(SelectedObject.ProjectID).pages(SelectedObject.PageID).objects(SelectedObject.ObjectID)
        Dim IMG As Image
        ' With the selected-state preview on and a selected image set, the size follows that
        ' image; otherwise it follows the normal image. For example, a 120x40 selected image and a
        ' 100x30 normal image with the preview on give 120x40.
        If (btnShowSelectedState.Checked And ButtonOBJ.SelectedImage_Filename <> "") Then
            ' Image names are resolved against the folder "<project filename>_Files\", where
            ' ApplyObjectImageSelected copies them.
            IMG = Getimage(ButtonOBJ.SelectedImage_Filename, Projects(SelectedObject.ProjectID).filename + "_Files\", 0, 0, False, False)
        Else
            IMG = Getimage(ButtonOBJ.Image_Filename, Projects(SelectedObject.ProjectID).filename + "_Files\", 0, 0, False, False)
        End If
        ' If no image is returned, the size stays as it was but the object is still redrawn. The
        ' image is disposed once its width and height have been read.
        If Not IMG Is Nothing Then
            ButtonOBJ.Width = IMG.Width
            ButtonOBJ.Height = IMG.Height
            IMG.Dispose()
        End If
        ConfigurePageObject(CurrentlySelectedButton, ButtonOBJ, SelectedObject.ProjectID, False, False)
        ' Redisplay properties 
        RefreshObjectProperties()
    End Sub

    ''' <summary>
    ''' Toggles between stretching the image over the object and autosizing the object to the image.
    ''' </summary>
    Private Sub ButtonItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStretchImage.Click
        ' Check if we selected a project and we have a tag (Starting binding events)
        If CurrentlySelectedButton Is Nothing Then
            Exit Sub
        End If
        ' Check whether updating properties (Interface flicker)
        If ribObjectProperties.Tag = "NOUPDATE" Then
            Exit Sub
        End If

        ' Toggle Stretch Image
        Dim SelectedObject As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        ' Set properties
        Dim ButtonOBJ As clsPageObject = Projects(SelectedObject.ProjectID).pages(SelectedObject.PageID).objects(SelectedObject.ObjectID)
        ' The handler flips Checked itself and then derives Autosize from the new state: stretch
        ' on gives Autosize False, stretch off gives True.
        If btnStretchImage.Checked Then
            btnStretchImage.Checked = False
        Else
            btnStretchImage.Checked = True
        End If
        ButtonOBJ.Autosize = Not btnStretchImage.Checked
        ConfigurePageObject(CurrentlySelectedButton, ButtonOBJ, SelectedObject.ProjectID, False, False)
        ' Redisplay properties 
        AdvPropertyGrid1.UpdatePropertyValue("Autosize")
    End Sub
    ''' <summary>
    ''' Toggles whether objects are drawn in their selected state. Only the display changes; the
    ''' object's data stays the same.
    ''' </summary>
    Private Sub btnShowSelectedState_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowSelectedState.Click
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        ' Toggle Show selected state button
        If btnShowSelectedState.Checked Then
            btnShowSelectedState.Checked = False
            btnShowSelectedState.Text = rm.GetString("String180")
        Else
            btnShowSelectedState.Checked = True
            btnShowSelectedState.Text = rm.GetString("String181")
        End If
        ' Determine Selected Button
        Dim SelectedObject As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        ' Set properties
        Dim ButtonOBJ As clsPageObject = Projects(SelectedObject.ProjectID).pages(SelectedObject.PageID).objects(SelectedObject.ObjectID)
        ' The message only informs the user. The object is redrawn afterwards either way,
        ' presumably with its normal image since there is no selected one.
        If ButtonOBJ.SelectedImage_Filename = "" Then
            MessageBox.Show(rm.GetString("String1071"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ConfigurePageObject(CurrentlySelectedButton, ButtonOBJ, SelectedObject.ProjectID, False, False)
    End Sub
#End Region

#Region "Quick Access - Apply Image"
    ''' <summary>
    ''' Copies an image into the project's files folder and assigns it to the selected object as its
    ''' normal or selected-state image. CurrentlySelectedButton must not be Nothing, because this
    ''' method does not check it.
    ''' </summary>
    Public Sub ApplyObjectImageSelected(imageFilename As String, Highlight As Boolean)

        ' Determine Selected Button
        Dim SelectedObject As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        ' Add project color palette image to the project
        CopyProjectFile(imageFilename, Projects(SelectedObject.ProjectID).Filename + "_Files\" + Path.GetFileName(imageFilename), True)
        ' Set properties
        Dim ButtonOBJ As clsPageObject = Projects(SelectedObject.ProjectID).pages(SelectedObject.PageID).objects(SelectedObject.ObjectID)

        ' A selected-state image also turns the preview on, so the user sees the image that was
        ' just applied.
        If Highlight Then
            ButtonOBJ.SelectedImage_Filename = Path.GetFileName(imageFilename)
            btnShowSelectedState.Checked = True
            btnShowSelectedState.Text = rm.GetString("String181")
        Else
            ButtonOBJ.Image_Filename = Path.GetFileName(imageFilename)
        End If
        ConfigurePageObject(CurrentlySelectedButton, ButtonOBJ, SelectedObject.ProjectID, False, False)
        ' Refreshes only the grid row for the image property that was changed.
        If Highlight Then
            AdvPropertyGrid1.UpdatePropertyValue("SelectedImage_Filename")
        Else
            AdvPropertyGrid1.UpdatePropertyValue("Image_Filename")
        End If
    End Sub


    ''' <summary>
    ''' Picks the normal image for the selected object. Unlike the selected-state picker, its filter
    ''' also accepts MP4 files.
    ''' </summary>
    Private Sub ButtonItem18_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem18.Click
        ' Check if we selected an page object
        If CurrentlySelectedButton Is Nothing Then
            Exit Sub
        End If

        ' Load existing directory if we created one or default to Designer images
        If Directory.Exists(OpenFileDialog1.InitialDirectory) = False Then
            OpenFileDialog1.InitialDirectory = HOME_DIR + "Images"
        End If

        ' Display dialog
        With OpenFileDialog1
            .FileName = ""
            .Filter = "Image Files(*.BMP;*.JPG;*.GIF;*.PNG;*.DCI;*.MP4;*.DI1;*.DI2;*.DI3;*.DI4;*.DI5;*.DI6;*.DI7;*.DI8;*.DI9)|*.BMP;*.JPG;*.GIF;*.PNG;*.DCI;*.MP4;*.DI1;*.DI2;*.DI3;*.DI4;*.DI5;*.DI6;*.DI7;*.DI8;*.DI9"

            If .ShowDialog = DialogResult.OK Then
                ' Save home directory
                .InitialDirectory = Path.GetDirectoryName(.FileName)
                ApplyObjectImageSelected(.FileName, False)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Picks the selected-state image, following the same folder rules as the normal-image picker
    ''' and passing True as Highlight.
    ''' </summary>
    Private Sub ButtonItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem19.Click
        ' Check if we selected an page object
        If CurrentlySelectedButton Is Nothing Then
            Exit Sub
        End If
        ' Load existing directory if we created one or default to Designer images
        If Directory.Exists(OpenFileDialog1.InitialDirectory) = False Then
            OpenFileDialog1.InitialDirectory = HOME_DIR + "Images"
        End If

        ' Determine Selected Button
        Dim SelectedObject As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        With OpenFileDialog1
            .FileName = ""
            .Filter = "Image Files(*.BMP;*.JPG;*.GIF;*.PNG;*.DCI;*.DI1;*.DI2;*.DI3;*.DI4;*.DI5;*.DI6;*.DI7;*.DI8;*.DI9)|*.BMP;*.JPG;*.GIF;*.PNG;*.DCI;*.DI1;*.DI2;*.DI3;*.DI4;*.DI5;*.DI6;*.DI7;*.DI8;*.DI9"


            If .ShowDialog = DialogResult.OK Then
                ' Save home directory
                .InitialDirectory = Path.GetDirectoryName(.FileName)
                ApplyObjectImageSelected(.FileName, True)
            End If

        End With
    End Sub

#End Region

#Region "Ribbon - Pages Tab"
    ''' <summary>
    ''' Each DialogLauncherMouseDown handler shows or hides the extra controls of its bar.
    ''' RecalcLayout and PerformLayout then re-measure the bar and the panel so the ribbon resizes
    ''' to the new content.
    ''' </summary>
    Private Sub RibbonBar7_DialogLauncherMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar7.DialogLauncherMouseDown
        ' Show or hide ribbon bar
        ItemContainer13.Visible = Not ItemContainer13.Visible
        RibbonBar7.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar7_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar7.ItemClick
    End Sub

    ''' <summary>
    ''' Sets the current page's background image, choosing portrait or landscape from the tree node
    ''' selected in the project tree.
    ''' </summary>
    Private Sub ButtonItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem21.Click
        ' Make sure we have a page designer
        If CurrentPageID = -1 Then
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ButtonIndex As Boolean = False
        ' The first character of the selected node's Tag chooses the orientation: "O" means
        ' portrait and "A" means landscape. Any other first character is rejected. The node must
        ' exist and its Tag must be a non-empty string, or the Substring call throws.
        If treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "O" Then
            ButtonIndex = True
        ElseIf treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "A" Then

        Else
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Load existing directory if we created one or default to Designer images
        Dim olddirectory As String = OpenFileDialog1.InitialDirectory
        If Directory.Exists(OpenFileDialog1.InitialDirectory) = False Then
            OpenFileDialog1.InitialDirectory = HOME_DIR + "Background Images"
        End If
        ' Set default directory
        OpenFileDialog1.InitialDirectory = HOME_DIR + "Background Images"
        ' Display dialog
        With OpenFileDialog1
            .FileName = ""
            .Filter = "Image Files(*.BMP;*.JPG;*.GIF;*.PNG;*.DCI;*.DI1;*.DI2;*.DI3;*.DI4;*.DI5;*.DI6;*.DI7;*.DI8;*.DI9)|*.BMP;*.JPG;*.GIF;*.PNG;*.DCI;*.DI1;*.DI2;*.DI3;*.DI4;*.DI5;*.DI6;*.DI7;*.DI8;*.DI9"


            If .ShowDialog = DialogResult.OK Then
                ' Save home directory
                .InitialDirectory = Path.GetDirectoryName(.FileName)

                ' Add project bitmap to the project
                Dim P As clsProject = Projects(CurrentProjectID)
                Dim Page As clsPage = P.Pages(CurrentPageID)

                CopyProjectFile(.FileName, P.Filename + "_Files\" + Path.GetFileName(.FileName), True)

                ' ButtonIndex True writes the portrait image; otherwise the landscape image is
                ' written. The same flag tells RefreshPageBackground which orientation to redraw.
                If ButtonIndex Then
                    Page.Portrait_Image_Filename = Path.GetFileName(.FileName)
                Else
                    Page.Landscape_Image_Filename = Path.GetFileName(.FileName)
                End If

                ' Display changes
                RefreshPageBackground(CurrentProjectID, CurrentPageID, ButtonIndex)
            End If
            ' Restored whether the dialog was accepted or cancelled, so the folder saved from this
            ' pick lasts only for this dialog.
            .InitialDirectory = olddirectory
        End With
    End Sub
#End Region

#Region "Ribbon - Common Tab"
    ''' <summary>
    ''' Expands or collapses two containers together, then relays out the bar and the panel.
    ''' </summary>
    Private Sub RibbonBar8_DialogLauncherMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar8.DialogLauncherMouseDown
        ' Show or hide ribbon bar
        ItemContainer7.Visible = Not ItemContainer7.Visible
        ItemContainer33.Visible = Not ItemContainer33.Visible
        RibbonBar8.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar8_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar8.ItemClick
    End Sub
#End Region

#Region "Ribbon - Text Tab"
    ''' <summary>
    ''' Same two-container toggle and relayout, for the text bar.
    ''' </summary>
    Private Sub RibbonBar9_DialogLauncherMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar9.DialogLauncherMouseDown
        ' Show or hide ribbon bar
        ItemContainer60.Visible = Not ItemContainer60.Visible
        ItemContainer169.Visible = Not ItemContainer169.Visible
        RibbonBar9.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar9_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar9.ItemClick
    End Sub

    Private Sub RibbonBar9_OverflowButtonSetup(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.OverflowButtonEventArgs) Handles RibbonBar9.OverflowButtonSetup
    End Sub

    Private Sub RibbonBar9_OverflowButtonSetupComplete(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.OverflowButtonEventArgs) Handles RibbonBar9.OverflowButtonSetupComplete

    End Sub
#End Region

#Region "Ribbon - Effects Tab"

    ''' <summary>
    ''' Same single-container toggle and relayout, for the effects bar.
    ''' </summary>
    Private Sub RibbonBar11_DialogLauncherMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar11.DialogLauncherMouseDown
        ' Show or hide ribbon bar
        ItemContainer18.Visible = Not ItemContainer18.Visible
        RibbonBar11.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar11_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar11.ItemClick

    End Sub
#End Region

#Region "Ribbon - Other Tab"
    ''' <summary>
    ''' Same toggle and relayout, for the "other" bar.
    ''' </summary>
    Private Sub RibbonBar13_DialogLauncherMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar13.DialogLauncherMouseDown
        ' Show or hide ribbon bar
        ItemContainer21.Visible = Not ItemContainer21.Visible
        RibbonBar13.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub


    Private Sub RibbonBar13_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar13.ItemClick
    End Sub
#End Region

#Region "Ribbon - Misc Tab "

    ''' <summary>
    ''' Same toggle and relayout, for the misc bar.
    ''' </summary>
    Private Sub RibbonBar14_DialogLauncherMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar14.DialogLauncherMouseDown
        ' Show or hide ribbon bar
        ItemContainer23.Visible = Not ItemContainer23.Visible
        RibbonBar14.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub


    Private Sub RibbonBar14_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar14.ItemClick

    End Sub


    ''' <summary>
    ''' Opens the label setup dialog for the current project. Or evaluates both checks, so the
    ''' dialog is refused when there are no projects or no current project.
    ''' </summary>
    Private Sub ButtonItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' If no projects are loaded don't display window
        ' Check if we selected a project
        If Projects.Count = 0 Or CurrentProjectID = -1 Then
            MessageBox.Show(rm.GetString("String432"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim NewLabel As New frmLabelSetup
        ' The dialog gets the project object itself before its defaults are set.
        NewLabel.p = Projects(CurrentProjectID)

        ' Set defaults
        SetLabelWindowDefaults(NewLabel)

        ' Display Page
        NewLabel.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        NewLabel.Dispose()

    End Sub

    Private Sub ButtonItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub ButtonItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


#End Region

#Region "Ribbon - IR Learn"
    Private Sub RibbonBar16_DialogLauncherMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub RibbonBar16_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "Ribbon - Presets"
    Private Sub RibbonBar12_DialogLauncherMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar12.DialogLauncherMouseDown

    End Sub


    Private Sub RibbonBar12_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar12.ItemClick

    End Sub

#End Region

End Class
