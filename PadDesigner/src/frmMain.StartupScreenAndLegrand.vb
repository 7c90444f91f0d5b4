' Event handlers for the main designer form. They write ribbon and tree choices into the selected
' page object or the current page. Most handlers find the object through the PageObjectInfo stored
' in CurrentlySelectedButton.Tag, which indexes Projects, then pages, then objects, and copy one
' control's value onto it. They return early while NotLoaded is set, so control updates made by
' code are not written back. The image pickers share OpenFileDialog1.InitialDirectory as the
' remembered folder. Other handlers expand or collapse the project tree, open dialogs and web
' pages, toggle part of the ribbon, run the startup dialog once and clear an object's actions
' after saving a page snapshot for undo.
Imports System.IO

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub chkFlipImageVertically_CheckedChanged1(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkFlipImageVertically.CheckedChanged

        If NotLoaded Then Exit Sub

        If CurrentlySelectedButton Is Nothing Then Exit Sub
        ' The button's Tag holds the project, page and object indices of the designer object it
        ' represents, so the object is looked up from those indices rather than from the button
        ' itself.
        Dim oi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim theSelectedObject As clsPageObject
        theSelectedObject = CType(Projects(oi.ProjectID).pages(oi.PageID).objects(oi.ObjectID), clsPageObject)

        theSelectedObject.FlipImageVertically = chkFlipImageVertically.Checked
    End Sub

    Private Sub ButtonItem99_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ButtonItem100_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ButtonItem99_Click_1(sender As Object, e As EventArgs) Handles ButtonItem99.Click
        Try

            ' Opens the page in the default browser; any failure to start the process is reported
            ' with a localized message instead of being raised.
            System.Diagnostics.Process.Start("http://www.vendor.example/software.php")

        Catch ex As Exception
            MessageBox.Show(rm.GetString("String957"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End Try


    End Sub

    Private Sub chkCrestronRequestFeedback_Click(sender As Object, e As EventArgs) Handles chkCrestronRequestFeedback.Click

    End Sub

    Private Sub chkCrestronButtonHold_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkCrestronButtonHold.CheckedChanged

        If NotLoaded Then Exit Sub

        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim oi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim theSelectedObject As clsPageObject
        theSelectedObject = CType(Projects(oi.ProjectID).pages(oi.PageID).objects(oi.ObjectID), clsPageObject)

        theSelectedObject.CrestronButtonHold = chkCrestronButtonHold.Checked

    End Sub

    ''' <summary>
    ''' The timer disables itself first so the startup dialog is shown only once, even though it is
    ''' driven by a repeating timer.
    ''' </summary>
    Private Sub tmrShowStartupScreen_Tick(sender As Object, e As EventArgs) Handles tmrShowStartupScreen.Tick
        tmrShowStartupScreen.Enabled = False

        Dim frm As New frmNewProjectSelection
        ' CopyProject is set to -1 and the recent-projects and language options are enabled, so
        ' the dialog opens in its startup mode.
        frm.CopyProject = -1
        frm.ShowRecent = True
        frm.ShowLanguage = True
        frm.chkShowAtStartup.Checked = True
        frm.ShowDialog()
        ' SetFormLanguage relabels controls, and the change handlers in this form exit while
        ' NotLoaded is True, so relabeling does not write values into the selected object.
        NotLoaded = True
        SetFormLanguage()
        NotLoaded = False
        Me.Refresh()

        ' An empty ProjectFilename means the user picked no project, so nothing is opened and the
        ' form stays as it was.
        If frm.ProjectFilename <> "" Then
            OpenProjectFile(frm.ProjectFilename)
        End If

        frm.Dispose()

    End Sub

    Private Sub chkGaugeConstantActions_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkGaugeConstantActions.CheckedChanged

        If NotLoaded Then Exit Sub

        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim oi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim theSelectedObject As clsPageObject
        theSelectedObject = CType(Projects(oi.ProjectID).pages(oi.PageID).objects(oi.ObjectID), clsPageObject)
        theSelectedObject.GaugeConstantActions = chkGaugeConstantActions.Checked

    End Sub

#Region "Page Tab"
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'Expand All Pages
        For Each x As TreeNode In Me.treeProjects.Nodes
            ' Each project root is expanded, but only its child whose text matches the localized
            ' "Pages" string is expanded fully. Other children keep their state.
            x.Expand()
            For Each y As TreeNode In x.Nodes
                If y.Text = rm.GetString("Pages") Then
                    y.ExpandAll()
                End If
            Next
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'Collapse All Pages
        For Each x As TreeNode In Me.treeProjects.Nodes
            ' Only the "Pages" child is collapsed and the project roots stay expanded, so this is
            ' not the exact reverse of the expand handler.
            For Each y As TreeNode In x.Nodes
                If y.Text = rm.GetString("Pages") Then
                    y.Collapse()
                End If
            Next
        Next
    End Sub

#End Region

#Region "Objects Tab"

    Private Sub ButtonItem101_Click(sender As Object, e As EventArgs) Handles ButtonItem101.Click
        'Image File

        If CurrentlySelectedButton Is Nothing Then Exit Sub

        ' If the remembered folder no longer exists, the picker falls back to the Images folder
        ' under HOME_DIR.
        If Directory.Exists(OpenFileDialog1.InitialDirectory) Then

        Else
            OpenFileDialog1.InitialDirectory = HOME_DIR & "Images"
        End If

        Dim newform As New frmImageSelect

        newform.InitialPath = OpenFileDialog1.InitialDirectory
        newform.ShowDialog()

        If newform.SelectedFileName <> "" Then
            ' The second argument is False here and True in the pressed-image handler, which is
            ' what separates the normal image from the pressed image.
            ApplyObjectImageSelected(newform.SelectedFileName, False)
        End If
        ' The folder the user ended in is read back from the picker, so the next image selection
        ' opens there.
        OpenFileDialog1.InitialDirectory = newform.InitialPath
        newform.Dispose()

    End Sub


    Private Sub btnMaintainAspectRatio_Click(sender As Object, e As EventArgs) Handles btnMaintainAspectRatio.Click

        If CurrentlySelectedButton Is Nothing Then Exit Sub
        ' The toggle is ignored while the ribbon's Tag holds "NOUPDATE", so the object is left
        ' unchanged then.
        If ribObjectProperties.Tag = "NOUPDATE" Then Exit Sub

        Dim oi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim theSelectedObject As clsPageObject
        theSelectedObject = CType(Projects(oi.ProjectID).pages(oi.PageID).objects(oi.ObjectID), clsPageObject)

        ' The checked state is flipped by hand on each click, and the new state is then copied to
        ' the object.
        If btnMaintainAspectRatio.Checked Then
            btnMaintainAspectRatio.Checked = False
        Else
            btnMaintainAspectRatio.Checked = True
        End If
        theSelectedObject.MaintainAspectRatio = btnMaintainAspectRatio.Checked

    End Sub

    Private Sub ButtonItem102_Click(sender As Object, e As EventArgs) Handles ButtonItem102.Click
        'select pressed image

        If CurrentlySelectedButton Is Nothing Then Exit Sub

        If Directory.Exists(OpenFileDialog1.InitialDirectory) Then

        Else
            OpenFileDialog1.InitialDirectory = HOME_DIR & "Images"
        End If

        Dim newform As New frmImageSelect
        newform.InitialPath = OpenFileDialog1.InitialDirectory
        newform.ShowDialog()


        If newform.SelectedFileName <> "" Then
            ApplyObjectImageSelected(newform.SelectedFileName, True)
        End If
        OpenFileDialog1.InitialDirectory = newform.InitialPath
        newform.Dispose()

    End Sub

    Private Sub ButtonItem103_Click(sender As Object, e As EventArgs) Handles ButtonItem103.Click


        If CurrentPageID = -1 Then
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim FormRotate As Boolean = False
        ' The first character of the selected tree node's Tag picks the orientation: "O" sets the
        ' portrait background and "A" the landscape one. Any other node, such as one that is not a
        ' page, gets the error message.
        If treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "O" Then
            FormRotate = True
        ElseIf treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "A" Then

        Else
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim newform As New frmImageSelect


        ' The current folder is saved here and restored after the dialog, so browsing backgrounds
        ' does not change the folder that the object image pickers reuse.
        Dim strInitialPath As String = OpenFileDialog1.InitialDirectory
        If Directory.Exists(OpenFileDialog1.InitialDirectory) Then

        Else
            OpenFileDialog1.InitialDirectory = HOME_DIR & "Background Images"
        End If

        ' The picker always opens in the "Background Images" folder under HOME_DIR, whatever the
        ' check above found.
        OpenFileDialog1.InitialDirectory = HOME_DIR & "Background Images"
        newform.InitialPath = OpenFileDialog1.InitialDirectory
        newform.ShowDialog()

        If newform.SelectedFileName <> "" Then
            Dim proj As clsProject = Projects(CurrentProjectID)
            Dim mypage As clsPage = proj.Pages(CurrentPageID)
            ' The image is copied into a folder named after the project file plus "_Files". For
            ' example, project C:\p\home.pad and image bg.png give C:\p\home.pad_Files\bg.png.
            ' Only the bare file name is stored on the page.
            CopyProjectFile(newform.SelectedFileName, proj.Filename & "_Files\" & System.IO.Path.GetFileName(newform.SelectedFileName), True)
            If FormRotate Then
                mypage.Portrait_Image_Filename = System.IO.Path.GetFileName(newform.SelectedFileName)
            Else
                mypage.Landscape_Image_Filename = System.IO.Path.GetFileName(newform.SelectedFileName)
            End If
            ' The designer background is redrawn for the orientation just changed.
            RefreshPageBackground(CurrentProjectID, CurrentPageID, FormRotate)

        End If
        OpenFileDialog1.InitialDirectory = strInitialPath
        newform.Dispose()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        'get images button

        If (FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' An empty path returns before the image list is filled, even when the dialog reported
            ' OK.
            If FolderBrowserDialog1.SelectedPath = "" Then Exit Sub

            PopulateListImages(FolderBrowserDialog1.SelectedPath, False, "")

        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)

    End Sub

#End Region

    Private Sub chkSystemlineMusicServer_Click(sender As Object, e As EventArgs) Handles chkSystemlineMusicServer.Click

    End Sub

    Private Sub chkLegrand_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkLegrand.CheckedChanged

        If NotLoaded Then Exit Sub

        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim oi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim theSelectedObject As clsPageObject
        theSelectedObject = CType(Projects(oi.ProjectID).pages(oi.PageID).objects(oi.ObjectID), clsPageObject)

        ' Checking this box is refused when any of the other thirteen controller link flags is
        ' already set, so at most one such link is active. If resetting Checked raises this event
        ' again, that nested call sees the box unchecked, clears LegrandMyHomeLink and disables
        ' the related controls.
        If (theSelectedObject.SystemlineControllerLink Or theSelectedObject.SystemlineMusicServerLink Or theSelectedObject.NuvoLink Or theSelectedObject.OpusLink Or theSelectedObject.CBusLightingLink Or theSelectedObject.CrestronLink Or theSelectedObject.RakoLink Or theSelectedObject.LutronLink Or theSelectedObject.ArtnetLink Or theSelectedObject.FutronixLink Or theSelectedObject.HDLLink Or theSelectedObject.LegoolusLink Or theSelectedObject.MarineMagicEyeLink) And chkLegrand.Checked Then
            'only one lighting controller link can be active
            chkLegrand.Checked = False
            MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        theSelectedObject.LegrandMyHomeLink = chkLegrand.Checked
        ' The configuration button, device list and label are enabled only while the link is on.
        If chkLegrand.Checked Then
            btnLegrandConfig.Enabled = True
            cboLegrandDevice.Enabled = True
            LabelItem68.Enabled = True
        Else
            btnLegrandConfig.Enabled = False
            cboLegrandDevice.Enabled = False
            LabelItem68.Enabled = False
        End If

    End Sub

    Private Sub cboSystemlineMusicServerDevice_Click(sender As Object, e As EventArgs) Handles cboSystemlineMusicServerDevice.Click

    End Sub


    Private Sub cboLegrandDevice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLegrandDevice.SelectedIndexChanged

        If NotLoaded Then Exit Sub

        Dim oi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        Dim theSelectedObject As clsPageObject = CType(Projects(oi.ProjectID).pages(oi.PageID).objects(oi.ObjectID), clsPageObject)

        ' The device is stored as the combo box text, not its index.
        theSelectedObject.LegrandMyHomeDevice = cboLegrandDevice.Text
    End Sub


    Private Sub RibbonBar44_DialogLauncherMouseDown(sender As Object, e As MouseEventArgs) Handles RibbonBar44.DialogLauncherMouseDown

        ' The container's visibility is toggled and the ribbon bar and panel are then laid out
        ' again, so the ribbon resizes to fit. ButtonItem104 does the same toggle.
        ItemContainer120.Visible = Not ItemContainer120.Visible
        RibbonBar44.RecalcLayout()
        RibbonPanel3.PerformLayout()

    End Sub

    Private Sub RibbonBar44_ItemClick(sender As Object, e As EventArgs) Handles RibbonBar44.ItemClick

    End Sub

    Private Sub ButtonItem104_Click(sender As Object, e As EventArgs) Handles ButtonItem104.Click
        ItemContainer120.Visible = Not ItemContainer120.Visible
        RibbonBar44.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub


    Private Sub btnLegrandConfig_Click(sender As Object, e As EventArgs) Handles btnLegrandConfig.Click

        If NotLoaded Then Exit Sub

        Dim oi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim theSelectedObject As clsPageObject
        theSelectedObject = CType(Projects(oi.ProjectID).pages(oi.PageID).objects(oi.ObjectID), clsPageObject)
        ' The setup dialog is opened only for gauges, buttons and labels. The dialog gets the
        ' object itself through newform.o, so any changes it makes apply to that object directly.
        If theSelectedObject.ObjectType = PageObjectType.Object_Gauge Or theSelectedObject.ObjectType = PageObjectType.Object_Button Or theSelectedObject.ObjectType = PageObjectType.Object_Label Then
            Dim newform As New frmLegrandMyHomeSetup
            newform.o = theSelectedObject
            newform.ShowDialog()
            newform.Dispose()
        Else
            MessageBox.Show(rm.GetString("String1109"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
        End If


    End Sub

    Private Sub ButtonItem105_Click(sender As Object, e As EventArgs) Handles ButtonItem105.Click
        Try

            System.Diagnostics.Process.Start("http://www.vendor.example/demodesignupdate.php")

        Catch ex As Exception
            MessageBox.Show(rm.GetString("String957"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End Try
    End Sub

    Private Sub btnGestureActions_Click(sender As Object, e As EventArgs) Handles btnGestureActions.Click

        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim oi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim theSelectedObject As clsPageObject
        theSelectedObject = CType(Projects(oi.ProjectID).pages(oi.PageID).objects(oi.ObjectID), clsPageObject)

        Dim newform As New frmAction
        ' Action list index 2 is used as the swipe-up gesture slot. SetActionWindowDefaults
        ' prepares the dialog before the gesture-specific values are set.
        SetActionWindowDefaults(newform)

        newform.theActions = theSelectedObject.Actions(2)
        newform.ActionType = ActionClassTypes.SwipeUp
        newform.theButton = theSelectedObject
        newform.project = Projects(oi.ProjectID)
        newform.Caption = rm.GetString("String1110")
        newform.ShowDialog()
        ' The list is assigned back only when the dialog reports UndoUsed. Otherwise the object
        ' keeps the list reference passed in above.
        If newform.UndoUsed Then
            theSelectedObject.Actions(2) = newform.theActions
        End If
        newform.Dispose()
        ' The object's action display is refreshed after the dialog closes, whether or not
        ' anything changed.
        RefreshObjectActions(theSelectedObject)
    End Sub

    Private Sub ButtonItem107_Click(sender As Object, e As EventArgs) Handles ButtonItem107.Click
        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim oi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim theSelectedObject As clsPageObject = CType(Projects(oi.ProjectID).pages(oi.PageID).objects(oi.ObjectID), clsPageObject)

        ' Only Yes clears the actions; No and Cancel both leave them unchanged.
        If MessageBox.Show(rm.GetString("String1111"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            Undo.UndoProjectID = CurrentProjectID
            Undo.UndoObjectID = CurrentPageID
            Undo.UndoType = UndoTypes.Page

            ' A full copy of the current page is stored as the undo snapshot before anything is
            ' cleared, so undoing restores the whole page rather than just this object. The page
            ' index is kept in UndoObjectID together with UndoType Page.
            Undo.UndoObject = Projects(CurrentProjectID).pages(CurrentPageID).Copy(True)
            Undo.UndoDateTime = Now
            Undo.UndoDescription = rm.GetString("String1112")

            'Remove all actions
            theSelectedObject.Actions(2).Clear()
            ' Action lists 2 through 7 are cleared, including the swipe-up list at index 2. Lists
            ' 0 and 1 are left untouched.
            theSelectedObject.Actions(3).Clear()
            theSelectedObject.Actions(4).Clear()
            theSelectedObject.Actions(5).Clear()
            theSelectedObject.Actions(6).Clear()
            theSelectedObject.Actions(7).Clear()
        End If


        ' The action display is refreshed on every path, including when the user declined.
        RefreshObjectActions(theSelectedObject)

    End Sub

End Class
