Imports System.Data.Odbc
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.IO.Compression
Imports System.Drawing.Text
Imports System.Net.Sockets
Imports DevComponents.DotNetBar
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports System.Text
Imports System.Data.SQLite
Imports Ionic.Zip
Imports System.Net.Mail
Imports System.Media
Imports QRCoder

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " Drag and Drop of Objects onto Pad "


    ''' <summary>
    ''' Handles the release of the floating preview button after a drag. It finds which visible page
    ''' view lies under the button and converts the button's form position into page coordinates
    ''' clamped to the LIMIT box. It then adds either one new page object or every object stored in
    ''' a .dcg building-block archive. An undo snapshot of the current page is taken first, and the
    ''' preview is hidden at the end, including after an exception.
    ''' </summary>
    Private Sub butPreview_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles butPreview.MouseUp
        'do nothing if we are not performing a drag/drop
        Dim newb As Button
        Dim pgi As PageInfo
        ' Set when any imported object has an AutoAssignCommandFilter; the question is asked only
        ' after the drop has finished and the preview is hidden.
        Dim PromptUserForAutoAssignImmediately As Boolean = False

        ' One of the two drag flags must be set, and a tree selection is needed because its tag is
        ' read below.
        If Not DragDropImageInProgress And Not DragWebViewOriTunesOrColorWheelInProgress Then Exit Sub
        If treeProjects.SelectedNode Is Nothing Then Exit Sub

        ' Cleared before any work so that a later MouseUp does not repeat the drop, even when this
        ' one fails.
        DragDropImageInProgress = False

        Try

            ' A tag starting with "C" is a command node; when ButtonItem15 is checked and the
            ' preview is as wide as ButtonItem75's image, DropCommand handles the drop instead of
            ' a page object being created.
            Dim DevCommand As String = treeProjects.SelectedNode.Tag
            If (DevCommand.Substring(0, 1) = "C") And ButtonItem15.Checked And (butPreview.Width = ButtonItem75.Image.Width) Then
                DropCommand()
                butPreview.Visible = False
                Exit Sub
            End If

            ' The preview tag holds a path; one ending in "DCG" in any case is treated as a
            ' multi-object archive, and tags of three characters or fewer never are.
            Dim IsDCG As Boolean = False
            If butPreview.Tag.ToString.Length > 3 Then
                If butPreview.Tag.ToString.Substring(butPreview.Tag.ToString.Length - 3).ToUpper = "DCG" Then

                    IsDCG = True
                End If
            End If
            '###UNDO
            Undo.UndoProjectID = CurrentProjectID
            ' The snapshot copies the current page before anything is added, so undoing restores
            ' the page as it was before the drop.
            Undo.UndoObjectID = CurrentPageID
            Undo.UndoType = UndoTypes.Page
            Undo.UndoObject = Projects(CurrentProjectID).pages(CurrentPageID).Copy(True)
            Undo.UndoDateTime = Now
            Undo.UndoDescription = rm.GetString("String1064")
            Call ClearObjectHighlighting(False) ' don't highlight any objects upon drop...

            ' I ASSUME here we are dropping an image or label onto the Pad...
            ' Let's figure out the Page level information to know where we are dropping...

            Dim SubPageCount As Integer = 0 ' this keeps track of the number of subpages we are creating... for those cases where we are creating multiple pages at a time.
            Dim bar As DevComponents.DotNetBar.Bar
            ' Each visible bar is tested against the preview's top-left corner, with bar
            ' coordinates shifted by the navigation pane width and by the ribbon height plus 28 to
            ' match the form coordinates of butPreview. Every branch inside leaves the loop, so at
            ' most one bar is used.
            For Each bar In DotNetBarManager1.Bars
                'is pad within the bounds of the actively displayed page?
                If (bar.Visible) AndAlso ((butPreview.Left > bar.Left + navPaneLeft.Width) And (butPreview.Left < bar.Left + bar.Width + navPaneLeft.Width) _
                    And ((butPreview.Top > bar.Top + RibbonControl1.Height + 28) And (butPreview.Top < bar.Top + bar.Height + RibbonControl1.Height + 28))) Then
                    If bar.Items.Count = 0 Then Exit For ' if nothing is there, don't get confused that the object was dropped on the pad but should be nothing there...

                    ' The selected tab's tag names the project, page and orientation of this view,
                    ' and objects are added to that page.
                    pgi = CType(bar.SelectedDockContainerItem.Tag, PageInfo)
                    Dim p As clsProject = Projects(pgi.ProjectID)
                    Dim pp As clsPage = p.pages(pgi.PageID)

                    If (ButtonItem11.Checked) Then ' this is a one-to-many drop...
                        ' ButtonItem11.Tag must read "Portrait" for a portrait view and
                        ' "Landscape" for a landscape one; a mismatch shows an error and leaves
                        ' the loop without adding anything.
                        If (pgi.Portrait = True) And (ButtonItem11.Tag <> "Portrait") Then
                            MessageBox.Show(rm.GetString("String1065"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                            Exit For
                        End If
                        If (pgi.Portrait = False) And (ButtonItem11.Tag <> "Landscape") Then
                            MessageBox.Show(rm.GetString("String1066"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                            Exit For
                        End If
                        Dim subp As Boolean = Projects(pgi.ProjectID).pages(pgi.PageID).subpage ' make sure that a subpage cannot be added FROM a subpage
                        If subp Then
                            MessageBox.Show(rm.GetString("String1067"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                            Exit For
                        End If
                        For Each pob As clsPageObject In pp.Objects ' we don't want to drag-drop the same sub-page twice to the same page-layer
                            If (pob.ObjectType = PageObjectType.Object_SubPage) AndAlso (pob.SubpageName = butPreview.Tag) Then
                                ' A subpage already placed but visible only in the other
                                ' orientation does not block the drop.
                                If (pob.PortraitVisible And pgi.Portrait) Or (pob.LandscapeVisible And Not pgi.Portrait) Then
                                    MessageBox.Show(rm.GetString("String1068"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                                    butPreview.Visible = False
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If

                    ' Negating LIMIT's position gives offsets that turn panel coordinates into
                    ' stored object coordinates, which are measured from LIMIT's corner: stored X
                    ' = panel X + offset.
                    Dim panx As PictureBox = bar.SelectedDockContainerItem.Control.Controls("LIMIT") ' we snap to the LIMIT, not to the actual container's Top/Left
                    Dim panx_xoffset As Integer = -panx.Left
                    Dim panx_yoffset As Integer = -panx.Top

                    ' Converts the form position to panel coordinates by removing the bar origin,
                    ' the navigation pane, the splitter width and 3 pixels horizontally, and the
                    ' bar origin, ribbon height and 28 pixels vertically.
                    Dim Nx As Integer = butPreview.Left - bar.Left - navPaneLeft.Width - ExpandableSplitter1.Width - 3
                    Dim Ny As Integer = butPreview.Top - bar.Top - RibbonControl1.Height - 28

                    ' Keeps the right and bottom edges inside LIMIT's far edge. Example: LIMIT 320
                    ' wide at Left 10 (offset -10) and a 50-wide preview at Nx 300; 350 exceeds
                    ' 330, so Nx becomes 320 - 50 + 10 = 280.
                    If Nx + butPreview.Width > panx.Width - panx_xoffset Then Nx = panx.Width - butPreview.Width - panx_xoffset
                    If Ny + butPreview.Height > panx.Height - panx_yoffset Then Ny = panx.Height - butPreview.Height - panx_yoffset

                    ' Applied after the far-edge clamp, so a preview larger than the limit box
                    ' ends up at 0.
                    If Nx < 0 Then Nx = 0
                    If Ny < 0 Then Ny = 0


                    ' Any answer other than Yes cancels without changing the page, though the undo
                    ' snapshot above stays recorded.
                    If IsDCG Then 'add more than one page/button/object at a time: 
                        'ask first before importing an entire page's worth of objects?
                        'If one of the objects fails to import, the drop stops there with an error message.
                        If MessageBox.Show(rm.GetString("String1069"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning) <> DialogResult.Yes Then
                            butPreview.Visible = False
                            Exit Sub
                        End If

                        Dim ListObjects As ArrayList
                        ' The "_DATA.dat" entry holds a binary-serialized ArrayList of page
                        ' objects, and SavedFileBinder is handed to the formatter to resolve the
                        ' serialized type names.
                        Using ziper As ZipFile = ZipFile.Read(butPreview.Tag.ToString)
                        Dim zentry As ZipEntry = ziper("_DATA.dat")
                        Dim MS As New MemoryStream()
                        zentry.Extract(MS)
                        MS.Seek(0, SeekOrigin.Begin)
                        Dim FMT As New BinaryFormatter
                        FMT.Binder = New SavedFileBinder
                        ListObjects = FMT.Deserialize(MS)

                        MS.Close()
                        ' For each object, its version is checked against the project and its
                        ' images are extracted into the project's files folder, overwriting
                        ' same-named files. It is then moved from the archive's zero origin to the
                        ' drop point and limited to the view's orientation.
                        For Each pgo As clsPageObject In ListObjects
                            ' Counts the imported objects; more than one switches the ribbon to
                            ' group properties after the loop.
                            SubPageCount += 1
                            Call ConfirmPageObjectVersion(pgo, p) ' recheck version of Object against File Version

                            If pgo.AutoAssignCommandFilter <> "" Then PromptUserForAutoAssignImmediately = True


                            If pgo.Image_Filename <> "" Then
                                ' Entries are looked up by file name alone, because images are
                                ' stored in the archive without folders.
                                zentry = ziper(IO.Path.GetFileName(pgo.Image_Filename))
                                zentry.Extract(p.Filename & "_Files\", ExtractExistingFileAction.OverwriteSilently)
                            End If

                            If pgo.SelectedImage_Filename <> "" Then
                                zentry = ziper(IO.Path.GetFileName(pgo.SelectedImage_Filename))
                                zentry.Extract(p.Filename & "_Files", ExtractExistingFileAction.OverwriteSilently)
                            End If
                            ' Both orientations get the same shift. Example: stored X 15 dropped
                            ' at Nx 100 with offset -10 becomes 105.
                            pgo.Portrait_X += Nx + panx_xoffset
                            pgo.Landscape_X += Nx + panx_xoffset
                            pgo.Portrait_Y += Ny + panx_yoffset
                            pgo.Landscape_Y += Ny + panx_yoffset
                            If pgi.Portrait Then
                                pgo.PortraitVisible = True
                                pgo.LandscapeVisible = False
                            Else
                                pgo.PortraitVisible = False
                                pgo.LandscapeVisible = True
                            End If
                            pp.Objects.Add(pgo)
                            ' The index passed is the one the object just took in pp.Objects, and
                            ' the position is converted back to panel coordinates by removing the
                            ' offset again.
                            newb = AddObjectToPanel(bar.SelectedDockContainerItem.Control, pgo, pgi.Portrait, pp.Objects.Count - 1, pgo.Portrait_X - panx_xoffset, pgo.Portrait_Y - panx_yoffset, pgi.ProjectID, pgi.PageID, True)
                            ' Images, labels, web views, iTunes browsers and color wheels are sent
                            ' to the back so that other objects are drawn above them.
                            If (pgo.ObjectType = PageObjectType.Object_Image Or pgo.ObjectType = PageObjectType.Object_Label) Or pgo.ObjectType = PageObjectType.Object_WebView Or pgo.ObjectType = PageObjectType.Object_iTunesBrowser Or pgo.ObjectType = PageObjectType.Object_ColorWheel Then newb.SendToBack()
                            ' Each new object gets a highlight border; after the loop all keep
                            ' their borders and the last one is CurrentlySelectedButton.
                            CurrentlySelectedButton = newb
                            newb.FlatAppearance.BorderSize = 1
                            newb.FlatAppearance.BorderColor = colorObjectHighlight.SelectedColor
                        Next
                        End Using

                    Else


                        ' For a single drop, the object is built from the preview's tag, size and
                        ' text at stored coordinates, while its control is placed at the panel
                        ' coordinates Nx, Ny.
                        Dim pgo As clsPageObject = CreatePageObject(Nx + panx_xoffset, Ny + panx_yoffset, butPreview.Tag, butPreview.Width, butPreview.Height, p.Filename, butPreview.Text, pgi.Portrait)

                        If pgi.Portrait Then
                            pgo.PortraitVisible = True
                            pgo.LandscapeVisible = False
                        Else
                            pgo.PortraitVisible = False
                            pgo.LandscapeVisible = True
                        End If
                        pp.Objects.Add(pgo)

                        newb = AddObjectToPanel(bar.SelectedDockContainerItem.Control, pgo, pgi.Portrait, pp.Objects.Count - 1, Nx, Ny, pgi.ProjectID, pgi.PageID, True)
                        If (pgo.ObjectType = PageObjectType.Object_Image Or pgo.ObjectType = PageObjectType.Object_Label) Or pgo.ObjectType = PageObjectType.Object_WebView Or pgo.ObjectType = PageObjectType.Object_iTunesBrowser Or pgo.ObjectType = PageObjectType.Object_ColorWheel Then newb.SendToBack()
                        CurrentlySelectedButton = newb
                        newb.FlatAppearance.BorderSize = 1
                        newb.FlatAppearance.BorderColor = colorObjectHighlight.SelectedColor
                    End If
                    ' BORDER and LIMIT are pushed behind everything, including objects just sent
                    ' to the back, so they never cover them.
                    bar.SelectedDockContainerItem.Control.Controls("BORDER").SendToBack()
                    bar.SelectedDockContainerItem.Control.Controls("LIMIT").SendToBack()


                    Call RefreshObjectProperties()


                    ' When the text was not already empty, clearing it fires
                    ' txtPreviewText_TextChanged, which shrinks the preview to 10 pixels and may
                    ' show it again; it is hidden after the loop anyway.
                    txtPreviewText.Text = ""
                    'If we're dropping SUBPAGES, we have to redraw the tree, making sure the subpage is not drawn as a leaf.
                    If (ButtonItem11.Checked) Then
                        ' The tree branch is found by node keys: "P" plus the project ID, then
                        ' "_P<id>_Pages", and for a page in a folder, "_P<id>_F" plus the folder's
                        ' ID.
                        If (pp.PageFolder = "") Then ReDrawTreeSubPages(pp, treeProjects.Nodes("P" & CurrentProjectID.ToString).Nodes("_P" & CurrentProjectID.ToString & "_Pages"), pp.Name, False) Else ReDrawTreeSubPages(pp, treeProjects.Nodes("P" & CurrentProjectID.ToString).Nodes("_P" & CurrentProjectID.ToString & "_Pages").Nodes("_P" & CurrentProjectID.ToString & "_F" & GetPageFolderIDFromName(pp.PageFolder, CurrentProjectID)), pp.Name, False)
                    End If


                    Exit For

                End If
            Next

            If SubPageCount > 1 Then
                ribGroupProperties.Visible = True
                ribGroupProperties.Checked = True
                ribObjectProperties.Visible = False
            End If

        Catch ex As Exception
            ' An exception ends the drop at that point, and objects added before it stay on the
            ' page.
            MessageBox.Show(ex.Message, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Reached whether the drop succeeded, was refused or failed, so the preview never stays
        ' visible.
        butPreview.Visible = False
        If PromptUserForAutoAssignImmediately Then
            ' Cancel is the default button; only Yes runs the auto-assignment on the highlighted
            ' buttons.
            If (MessageBox.Show(rm.GetString("String1127") & "?", rm.GetString("String565"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3) = Windows.Forms.DialogResult.Yes) Then AutoAssignCommandsToHighlightedButtons()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the typed text into the preview, lets it size itself and aligns it with the text
    ''' box; empty text gives a 10-pixel button. It is shown only while ButtonItem8 is checked.
    ''' </summary>
    Private Sub txtPreviewText_TextChanged(sender As Object, e As System.EventArgs) Handles txtPreviewText.TextChanged
        butPreview.Text = txtPreviewText.Text
        butPreview.AutoSize = True
        butPreview.Left = txtPreviewText.Left
        If ButtonItem8.Checked Then butPreview.Visible = True
        If txtPreviewText.Text = "" Then butPreview.Width = 10
    End Sub

#End Region

#Region " What to do when the Pane is clicked... "


    Private Sub NavigationPanePanel4_Click(sender As Object, e As System.EventArgs) Handles NavigationPanePanel4.Click

    End Sub

    ''' <summary>
    ''' While ButtonItem8 is checked, moving over the panel shows the preview at a fixed Top of 210,
    ''' aligned with the text box.
    ''' </summary>
    Private Sub NavigationPanePanel4_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles NavigationPanePanel4.MouseMove
        If ButtonItem8.Checked Then
            butPreview.Left = txtPreviewText.Left
            butPreview.Top = 210
            butPreview.Visible = True
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Both containers are shown, and the ribbon bar and panel are laid out again so they resize
    ''' around them.
    ''' </summary>
    Private Sub ButtonItem30_Click(sender As Object, e As System.EventArgs) Handles ButtonItem30.Click
        ItemContainer7.Visible = True
        ItemContainer33.Visible = True
        RibbonBar8.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    ''' <summary>
    ''' Stores the label on the selected object. The button shows it only while the normal state is
    ''' displayed, and only the "TextLabel" grid row is refreshed.
    ''' </summary>
    Private Sub txtTextLabel_TextChanged1(sender As Object, e As System.EventArgs) Handles txtTextLabel.TextChanged
        If NotLoaded Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim pgi As PageObjectInfo = CurrentlySelectedButton.Tag
        'get selected object detail
        Dim pgo As clsPageObject = Projects(pgi.ProjectID).pages(pgi.PageID).objects(pgi.ObjectID)
        pgo.TextLabel = txtTextLabel.Text
        If Not btnShowSelectedState.Checked Then CurrentlySelectedButton.Text = txtTextLabel.Text
        AdvPropertyGrid1.UpdatePropertyValue("TextLabel")
    End Sub

    Private Sub colorText_SelectedColorChanged1(sender As Object, e As System.EventArgs) Handles colorText.SelectedColorChanged
        'get current page object info
        Dim pgi As PageObjectInfo = CurrentlySelectedButton.Tag
        'get selected object detail
        Dim pgo As clsPageObject = Projects(pgi.ProjectID).pages(pgi.PageID).objects(pgi.ObjectID)
        ' While the text and highlight colors are equal, the highlight color follows the new text
        ' color. Once they differ, only the text color changes.
        If pgo.TextColor = pgo.TextHighlightColor Then
            'in the event that this is the first time the user is setting the text color, we set the highlight color here:
            pgo.TextHighlightColor = colorText.SelectedColor
        End If
        pgo.TextColor = colorText.SelectedColor
        CurrentlySelectedButton.ForeColor = colorText.SelectedColor
        AdvPropertyGrid1.UpdatePropertyValue("TextColor")
    End Sub

    Private Sub ButtonItem31_Click(sender As Object, e As System.EventArgs) Handles ButtonItem31.Click
        ' Each click flips both containers, and the layout is recalculated so the ribbon adjusts.
        ItemContainer60.Visible = Not ItemContainer60.Visible
        ItemContainer169.Visible = Not ItemContainer169.Visible
        RibbonBar9.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    ''' <summary>
    ''' The grid's selected object is taken to be a device; the port is copied into it and only the
    ''' "Port" row is refreshed.
    ''' </summary>
    Private Sub numDevicePort_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numDevicePort.ValueChanged
        If NotLoaded Then Exit Sub
        Dim dev As clsDevice = AdvPropertyGrid1.SelectedObject
        dev.Port = numDevicePort.Value
        Me.AdvPropertyGrid1.UpdatePropertyValue("Port")
    End Sub

    Private Sub chkUDP_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkUDP.CheckedChanged
        If NotLoaded Then Exit Sub
        Dim dev As clsDevice = AdvPropertyGrid1.SelectedObject
        ' For JalneRo_Processor devices the flag is left unchanged, but the grid row is still
        ' refreshed.
        If (dev.DeviceType <> DeviceTypes.JalneRo_Processor) Then dev.UDP = chkUDP.Checked
        Me.AdvPropertyGrid1.UpdatePropertyValue("UDP")
    End Sub

    ''' <summary>
    ''' Opens the command editor modally for the device in the grid, then updates the command count
    ''' and rebuilds only that device's branch of the tree.
    ''' </summary>
    Private Sub ButtonItem34_Click(sender As Object, e As System.EventArgs) Handles ButtonItem34.Click
        Dim dev As clsDevice = AdvPropertyGrid1.SelectedObject
        'launch the device management dialog
        Dim c As New frmCommands
        SetCommandWindowDefaults(c)
        c.Default_Dir = HOME_DIR & "Commands"
        c.Device = dev
        c.ProjectID = CurrentProjectID
        c.ShowDialog()
        c.Dispose()
        LabelItem11.Text = rm.GetString("String512") & " " & dev.Commands.Count.ToString

        'i would rather simply redraw the selected node rather than the whole list
        Dim n As TreeNode = treeProjects.SelectedNode
        ' Walks up to the device node: a group node ("G") sits one level below it and a command
        ' node ("C") two levels below. Other tags are used as they are.
        Dim ftyp As String = n.Tag
        If ftyp.Substring(0, 1) = "G" Then n = n.Parent
        If ftyp.Substring(0, 1) = "C" Then n = n.Parent.Parent
        Call RefreshDeviceCommandList(dev, n)
    End Sub
    ''' <summary>
    ''' Rebuilds a node's children as one node per command group, with the device's commands whose
    ''' Group equals that name beneath it, in dev.Commands order. A command whose group matches no
    ''' group gets no node.
    ''' </summary>
    Sub RefreshDeviceCommandList(dev As clsDevice, nodx As TreeNode)
        'let's first clear everything below nodx
        Do Until nodx.Nodes.Count = 0
            ' Removing index 0 until none remain clears the branch before redrawing.
            nodx.Nodes(0).Remove()
        Loop
        'now redraw it...
        For Each cmg As clsCommandGroup In dev.CommandGroups
            'add this group to the list of groups...
            Dim nodd As TreeNode = nodx.Nodes.Add(cmg.Name)
            nodd.Tag = "G"
            'add each command in this dev.Commands that is in this Command Group...
            For Each ccom As clsCommand In dev.Commands
                If ccom.Group = cmg.Name Then
                    Dim noddd As TreeNode = nodd.Nodes.Add(ccom.Name)
                    noddd.Tag = "C"
                    noddd.SelectedImageIndex = 7
                    noddd.ImageIndex = 7
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Opens flag setup for the current project; it is refused when no project is loaded or none is
    ''' current.
    ''' </summary>
    Private Sub ButtonItem35_Click(sender As Object, e As System.EventArgs) Handles ButtonItem35.Click
        ' would you like to create a new flag? or change one?
        If Projects.Count = 0 Or CurrentProjectID = -1 Then
            MessageBox.Show(rm.GetString("String432"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim f As New frmFlagSetup
        f.p = Projects(CurrentProjectID)
        SetFlagWindowDefaults(f)
        f.ShowDialog()
        f.Dispose()

    End Sub

    Private Sub ButtonItem38_Click(sender As Object, e As System.EventArgs) Handles ButtonItem38.Click
        ItemContainer21.Visible = Not ItemContainer21.Visible
        RibbonBar13.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    ''' <summary>
    ''' The counterpart of the label handler for the selected state: the button shows this text only
    ''' while btnShowSelectedState is checked.
    ''' </summary>
    Private Sub txtSelectedTextLabel_TextChanged(sender As Object, e As System.EventArgs) Handles txtSelectedTextLabel.TextChanged
        If NotLoaded Then Exit Sub
        'get current page object info
        Dim pgi As PageObjectInfo = CurrentlySelectedButton.Tag
        'get selected object detail
        Dim pgo As clsPageObject = Projects(pgi.ProjectID).pages(pgi.PageID).objects(pgi.ObjectID)
        pgo.SelectedText = txtSelectedTextLabel.Text
        If btnShowSelectedState.Checked Then CurrentlySelectedButton.Text = txtSelectedTextLabel.Text
        AdvPropertyGrid1.UpdatePropertyValue("SelectedText")
    End Sub

    ''' <summary>
    ''' Shows the container and lays out the ribbon again; repeated clicks leave it visible.
    ''' </summary>
    Private Sub ButtonItem39_Click(sender As Object, e As System.EventArgs) Handles ButtonItem39.Click
        ItemContainer23.Visible = True
        RibbonBar14.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub ButtonItem33_Click(sender As Object, e As System.EventArgs) Handles ButtonItem33.Click
        ' stopped using this feature
    End Sub

End Class
