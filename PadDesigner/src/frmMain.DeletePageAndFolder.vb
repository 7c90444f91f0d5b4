' Partial form code for page and folder management, project-wide settings and ribbon handlers that
' edit the selected device or page object. Most handlers read and write the shared Projects list
' through CurrentProjectID and CurrentPageID, so they act on whatever project and page are current
' when they run. The resulting changes reach the page tree, the tab items that host page layouts
' and the property grid, and each of these is refreshed by hand after the model changes. Deleting
' pages and folders flags them as Deleted rather than removing them from their collections, and
' page deletion also strips the page's name from other pages' subpage lists.
Imports System.IO.Compression
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports IRList
Imports System.Runtime.InteropServices
Imports JalneRoControlLibrary

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Copies every object visible in the current orientation into the other orientation where it
    ''' is not yet shown, then rebuilds any open tab item that displays the other orientation of
    ''' this page. For example, in portrait an object at (10,20) that is hidden in landscape is made
    ''' visible in landscape at (10,20).
    ''' </summary>
    Private Sub ButtonItem24_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem24.Click
        If MessageBox.Show(rm.GetString("String1080"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        Dim pageinfo As PageInfo
        Dim o As clsPageObject
        Dim on_visible_page As clsPageObject
        Dim f As Integer
        ' f counts the visible subpage objects on this page that share o's SubpageName, including
        ' o itself. An object is only copied when f is 0 or 1, so a subpage that already has two
        ' or more visible instances is left untouched. Ordinary objects keep f at 0 and are always
        ' copied.
        For Each o In Projects(CurrentProjectID).pages(CurrentPageID).objects
            If o.PortraitVisible Or o.LandscapeVisible Then
                f = 0
                If o.ObjectType = PageObjectType.Object_SubPage Then
                    For Each on_visible_page In Projects(CurrentProjectID).pages(CurrentPageID).objects
                        If on_visible_page.ObjectType = PageObjectType.Object_SubPage And on_visible_page.SubpageName = o.SubpageName And (on_visible_page.PortraitVisible Or on_visible_page.LandscapeVisible) Then
                            f = f + 1
                        End If
                    Next
                    If f > 1 Then
                    End If
                End If
                If f <= 1 Then
                    If CurrentPageOrientationPortrait Then ' make is appear on landscape too
                        If o.LandscapeVisible = False Then

                            o.Landscape_X = o.Portrait_X
                            o.Landscape_Y = o.Portrait_Y
                            o.LandscapeVisible = True
                        End If
                    Else 'currently landscape - check portrait
                        If o.PortraitVisible = False Then
                            o.Portrait_X = o.Landscape_X
                            o.Portrait_Y = o.Landscape_Y
                            o.PortraitVisible = True
                        End If
                    End If

                End If
            End If
        Next
        ' A tab item matches when its PageInfo shows this project and page in the opposite
        ' orientation. Its old control is disposed and replaced with a freshly built layout, so
        ' the copied objects show up without reopening the tab.
        For Each tabbar In DotNetBarManager1.Bars
            If tabbar.Visible = True Then
                For Each ti In tabbar.Items
                    If ti.visible Then
                        pageinfo = ti.Tag
                        If pageinfo.ProjectID = CurrentProjectID And pageinfo.PageID = CurrentPageID And pageinfo.Portrait = (CurrentPageOrientationPortrait = False) Then
                            ti.Control.dispose()
                            ti.Control = Me.GetPageLayout(Projects(pageinfo.ProjectID), Projects(pageinfo.ProjectID).pages(pageinfo.PageID), pageinfo.Portrait, pageinfo, False, pageinfo.ProjectID, pageinfo.PageID)
                        End If
                    End If
                Next
            End If
        Next
    End Sub


    ''' <summary>
    ''' The node's Tag text after its first character is parsed as the page index. For example, a
    ''' tag whose remainder is "3" selects Pages(3). Deletion is refused when the project has only
    ''' one page, when the page is the homepage, or when a visible tab item's PageInfo matches the
    ''' current project and page.
    ''' </summary>
    Sub DeletePage(ByVal n As TreeNode)
        Dim pagei As String = CType(n.Tag, String)
        If MessageBox.Show(rm.GetString("String1084") & " " & n.Text & rm.GetString("String562"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
            Dim pageinfo As PageInfo
            Dim projectid As Integer = GetProjectIDFromNode(n)
            Dim p As clsProject = CType(Projects(projectid), clsProject)
            If p.Pages.Count = 1 Then
                MessageBox.Show(rm.GetString("String1085"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'check to see if it is homepage
            Dim pg As clsPage = CType(p.Pages(CType(pagei.Substring(1), Integer)), clsPage)
            If pg.Homepage Then
                MessageBox.Show(rm.GetString("String1086"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            For Each tabbar In DotNetBarManager1.bars
                If tabbar.Visible = True Then
                    For Each ti In tabbar.Items
                        If ti.visible Then
                            pageinfo = ti.Tag
                            If pageinfo.ProjectID = CurrentProjectID And pageinfo.PageID = CurrentPageID Then
                                MessageBox.Show(rm.GetString("String1087"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        End If
                    Next
                End If
            Next
            ' The page is flagged and stays in Pages, so the index parsed from the tag still
            ' reaches this page when the name is blanked below.
            pg.Deleted = True
            Dim s As String = pg.Name
            Dim counter As Integer = 0
            Dim ss As clsSubPage
Lstart:
            ' On every page of the project, objects that show the deleted page as a subpage are
            ' hidden in both orientations. Subpage entries with that name are then removed. After
            ' each RemoveAt the whole scan restarts from the first page, so enumeration never
            ' continues over a collection it has just changed. The loop ends once no page holds a
            ' subpage named s.
            For Each pg In Projects(projectid).pages
                counter = 0
                For Each o As clsPageObject In pg.Objects
                    If o.ObjectType = PageObjectType.Object_SubPage And o.SubpageName = s Then
                        o.PortraitVisible = False
                        o.LandscapeVisible = False

                    End If
                Next
                ' counter tracks the index of ss inside SubPages so that RemoveAt removes exactly
                ' the entry that matched.
                For Each ss In pg.SubPages
                    If ss.Name = s Then
                        pg.SubPages.RemoveAt(counter)
                        If pg.PageFolder = "" Then
                            GoTo Lstart
                        End If
                        GoTo Lstart
                    End If
                    counter = counter + 1
                Next
            Next
            ' The name is cleared only now: its NameChanged handler renames what still uses it.
            CType(p.Pages(CType(pagei.Substring(1), Integer)), clsPage).Name = " "
            ' The first child of the parent is selected before the node is removed, so the tree
            ' keeps a valid selection.
            treeProjects.SelectedNode = n.Parent.Nodes(0)
            n.Remove()

        End If
    End Sub


    ''' <summary>
    ''' Clears the undo history, then saves every open project that has a file name. Projects that
    ''' have never been saved are skipped.
    ''' </summary>
    Private Sub ButtonItem63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem63.Click
        Undo.Clear()
        For f As Integer = 0 To Projects.Count - 1
            If Projects(f).filename <> "" Then
                SaveProject(f, False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the copy-project dialog for the current project. Before the dialog runs, each page's
    ''' NameChanged handler is detached and its preview images are disposed and cleared. The
    ''' handlers are attached again afterwards, whether or not a copy was made. A project that the
    ''' dialog created is opened at once.
    ''' </summary>
    Private Sub ButtonItem20_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem20.Click
        If treeProjects.Nodes.Count = 0 Then
            Exit Sub
        End If
        Dim form As New frmNewProject
        Dim proj As clsProject = CType(Projects(CurrentProjectID), clsProject)
        For Each pg As clsPage In proj.Pages
            RemoveHandler pg.NameChanged, AddressOf PageNameChanged
            If pg.PortraitPreviewImage IsNot Nothing Then
                pg.PortraitPreviewImage.Dispose()
                pg.PortraitPreviewImage = Nothing
            End If
            If pg.LandscapePreviewImage IsNot Nothing Then
                pg.LandscapePreviewImage.Dispose()
                pg.LandscapePreviewImage = Nothing
            End If
        Next
        form.CopyProject = CurrentProjectID
        Me.tmrSaveBackup.Enabled = False 'no backup may put the handlers back while the copy is saved
        form.ShowDialog()
        Me.tmrSaveBackup.Enabled = True
        For Each pg As clsPage In proj.Pages
            AddHandler pg.NameChanged, AddressOf PageNameChanged
        Next


        If form.CreatedFile <> "" Then
            OpenProjectFile(form.CreatedFile)
        End If
        form.Dispose()


    End Sub

    Private Sub RibbonBar10_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles RibbonBar10.ControlRemoved


    End Sub

    ''' <summary>
    ''' Inverts the visibility of both containers, which swaps them while exactly one is shown. The
    ''' bar and panel are then laid out again so the ribbon resizes.
    ''' </summary>
    Private Sub RibbonBar10_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar10.DialogLauncherMouseDown
        ItemContainer53.Visible = Not ItemContainer53.Visible
        ItemContainer49.Visible = Not ItemContainer49.Visible
        RibbonBar10.RecalcLayout()
        RibbonPanel4.PerformLayout()
    End Sub


    Private Sub RibbonBar10_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar10.ItemClick

    End Sub


    ''' <summary>
    ''' While NotLoaded is true no update is made. The property grid's selected object must be a
    ''' clsDevice, because the CType fails for any other type. After the model is written, the
    ''' single grid row is refreshed so the grid and the numeric box agree.
    ''' </summary>
    Private Sub numRemotePort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRemotePort.ValueChanged
        If NotLoaded Then Exit Sub
        Dim device As clsDevice = CType(AdvPropertyGrid1.SelectedObject, clsDevice)
        device.RemotePort = numRemotePort.Value
        AdvPropertyGrid1.UpdatePropertyValue("RemotePort")
    End Sub

    Private Sub txtRemoteIPAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemoteIPAddress.TextChanged
        If NotLoaded Then Exit Sub
        Dim device As clsDevice = CType(AdvPropertyGrid1.SelectedObject, clsDevice)
        ' JalneRo_Processor devices ignore the typed address, but the grid is still refreshed and
        ' shows the stored value.
        If device.DeviceType <> DeviceTypes.JalneRo_Processor Then
            device.RemoteIPAddress = txtRemoteIPAddress.Text
        End If
        AdvPropertyGrid1.UpdatePropertyValue("RemoteIPAddress")
    End Sub

    Private Sub txtCommandSuffix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCommandSuffix.TextChanged
        If NotLoaded Then Exit Sub
        Dim device As clsDevice = CType(AdvPropertyGrid1.SelectedObject, clsDevice)
        device.CommandSuffix = txtCommandSuffix.Text
        AdvPropertyGrid1.UpdatePropertyValue("CommandSuffix")
    End Sub

    Private Sub btnRecent5_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnRecent5.MouseDown

    End Sub

    ''' <summary>
    ''' The selected button's Tag holds a PageObjectInfo whose project, page and object IDs locate
    ''' the model object that receives the join number. Nothing happens when no button is selected.
    ''' </summary>
    Private Sub numCestronSerialJoin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numCestronSerialJoin.ValueChanged
        If NotLoaded Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim po As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        Dim p As clsPageObject = CType(Projects(po.ProjectID).pages(po.PageID).objects(po.ObjectID), clsPageObject)

        p.CrestronSerialJoin = numCestronSerialJoin.Value
        AdvPropertyGrid1.UpdatePropertyValue("CrestronSerialJoin")
    End Sub

    ''' <summary>
    ''' The lock state is read from the button's current localized caption. Locking sets the
    ''' project's locked flag, shows ItemContainer54 and changes the caption to Unlock, and
    ''' unlocking reverses all three steps.
    ''' </summary>
    Private Sub ButtonItem65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem65.Click

        If ButtonItem65.Text = rm.GetString("Lock") Then
            ButtonItem65.Text = rm.GetString("Unlock")
            ItemContainer54.Visible = True
            Projects(CurrentProjectID).locked = True
        Else
            ItemContainer54.Visible = False
            ButtonItem65.Text = rm.GetString("Lock")
            Projects(CurrentProjectID).locked = False
        End If

        RibbonBar23.RecalcLayout()
        RibbonPanel1.PerformLayout()
    End Sub

    ''' <summary>
    ''' The password is stored on every keystroke, so the project always holds exactly what the box
    ''' shows.
    ''' </summary>
    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        If NotLoaded Then Exit Sub
        Projects(CurrentProjectID).password = txtPassword.Text
    End Sub

    ''' <summary>
    ''' Applies new project dimensions from numX and numY, then saves the project. If neither
    ''' dimension shrinks, the change is applied without any check. Otherwise every visible object
    ''' in each orientation must fit within the larger of the two new values on both axes. For
    ''' example, with 800x480 max is 800, so an object at X 700 with width 150 reaches 850 and
    ''' blocks the change.
    ''' </summary>
    Private Sub ButtonItem66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem66.Click

        Dim w As Integer = Projects(CurrentProjectID).width
        Dim h As Integer = Projects(CurrentProjectID).height
        If w = numX.Value And h = numY.Value Then Exit Sub
        If MessageBox.Show(rm.GetString("String1088"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        If numX.Value >= w And numY.Value >= h Then 'increasing
        Else
            Dim bok As Boolean = True
            Dim p As clsPage
            Dim max As Integer = Math.Max(numX.Value, numY.Value)
            Dim o As clsPageObject
            For Each p In Projects(CurrentProjectID).pages
                For Each o In p.Objects
                    If o.PortraitVisible Then
                        If o.Portrait_X > max Or o.Portrait_X + o.Width > max Then
                            bok = False
                        End If
                        If o.Portrait_Y > max Or o.Portrait_Y + o.Height > max Then
                            bok = False
                        End If
                    End If
                    If o.LandscapeVisible Then
                        If o.Landscape_X > max Or o.Landscape_X + o.Width > max Then
                            bok = False
                        End If
                        If o.Landscape_Y > max Or o.Landscape_Y + o.Height > max Then
                            bok = False
                        End If
                    End If
                Next
                ' The result is checked after each page, so the first page that holds an offending
                ' object stops the resize before width or height is changed.
                If bok = False Then
                    MessageBox.Show(rm.GetString("String1089"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Next
        End If
        Projects(CurrentProjectID).width = numX.Value
        Projects(CurrentProjectID).height = numY.Value
        SaveProject(CurrentProjectID, False)
    End Sub

    ''' <summary>
    ''' Finds the lowest number jj, starting at 1, for which the localized folder name plus " " plus
    ''' jj is not used by any folder in PageFolders, including folders flagged Deleted. Each time a
    ''' name collides, the scan restarts from the first folder.
    ''' </summary>
    Private Sub ButtonItem67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem67.Click 'add new folder
        Dim p As clsPageFolder
        If Projects.Count = 0 Then
            MessageBox.Show(rm.GetString("String432"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim proj As clsProject = CType(Projects(CurrentProjectID), clsProject)
        Dim jj As Integer = 1
Lstart:
        For Each p In proj.PageFolders
            If p.Name = rm.GetString("String44") & " " & jj.ToString Then
                jj = jj + 1
                GoTo Lstart
            End If
        Next


        p = New clsPageFolder
        p.Name = rm.GetString("String44") & " " & jj.ToString
        proj.PageFolders.Add(p)
        ' The node key uses the folder count after the add. For example, with two existing folders
        ' the new key ends in "_F3". The "F" tag marks the node as a folder, and BeginEdit lets
        ' the user rename it at once.
        Dim n As TreeNode = treeProjects.Nodes("P" & CurrentProjectID.ToString).Nodes("_P" & CurrentProjectID.ToString & "_Pages").Nodes.Add("_P" & CurrentProjectID.ToString & "_F" & (proj.PageFolders.Count).ToString, p.Name)
        n.Tag = "F"

        treeProjects.SelectedNode = n
        n.ExpandAll()
        treeProjects.Focus()
        n.BeginEdit()
    End Sub

    ''' <summary>
    ''' Only an empty folder node can be deleted. Every folder in the current project whose name
    ''' equals the node text is flagged Deleted, and then the node is removed from the tree.
    ''' </summary>
    Sub DeleteFolder(ByVal n As TreeNode)
        If MessageBox.Show(rm.GetString("String1090") & " " & n.Text & "?", rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
            If n.Nodes.Count <> 0 Then
                MessageBox.Show(rm.GetString("String1091"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim p As clsPageFolder
            For Each p In Projects(CurrentProjectID).PageFolders
                If p.Name = n.Text Then
                    p.Deleted = True
                End If
            Next
            n.Remove()
        End If
    End Sub

    ''' <summary>
    ''' Edits the project's startup actions in frmAction as the AppLoad action type. The edited list
    ''' is written back to the project only when the form reports UndoUsed.
    ''' </summary>
    Private Sub ButtonItem70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem70.Click
        Dim form As New frmAction
        SetActionWindowDefaults(form)
        form.theActions = Projects(CurrentProjectID).startupactions
        form.ActionType = ActionClassTypes.AppLoad
        form.project = CType(Projects(CurrentProjectID), clsProject)
        form.Caption = rm.GetString("String1023")
        form.ShowDialog()
        If form.UndoUsed Then
            Projects(CurrentProjectID).startupactions = form.theActions
        End If
        form.Dispose()
    End Sub
End Class
