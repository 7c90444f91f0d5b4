Imports DevComponents.DotNetBar
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Highlights the newly selected node and restores the colours of the previous one. It then
    ''' reads the first letter of the node's Tag to decide what the property grid and ribbon show: P
    ''' is the project, D is a device, L/O/A is a page, Q is a sub-page, G is a linked processor and
    ''' C is an indirect processor. Any other tag falls back to the project.
    ''' </summary>
    Private Sub treeProjects_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeProjects.AfterSelect
        treeProjects.SelectedNode.BackColor = Color.LightBlue
        treeProjects.SelectedNode.ForeColor = Color.White
        ' On the first selection there is no earlier node to restore.
        If previousSelectedNode IsNot Nothing Then
            previousSelectedNode.BackColor = treeProjects.BackColor
            previousSelectedNode.ForeColor = treeProjects.ForeColor
        End If
        previousSelectedNode = treeProjects.SelectedNode

        CurrentProjectID = GetProjectIDFromNode(e.Node)
        ' Reset to -1 so that only the page and sub-page branches below leave a page current.
        CurrentPageID = -1
        ' A negative ID means the node belongs to no project, so the grid and ribbon are left as
        ' they were.
        If CurrentProjectID >= 0 Then
            PopulateObjectTree(False)
            Dim prj As clsProject
            prj = Projects(CurrentProjectID)
            Dim n As Integer
            If e.Node.Tag.ToString.Substring(0, 1) = "P" Then 'project
                AdvPropertyGrid1.SelectedObject = prj
                RefreshProjectProperties()
            ElseIf e.Node.Tag.ToString.Substring(0, 1) = "D" Then 'device
                ' The digits after the letter are an index into prj.Devices; for example, tag "D3"
                ' selects prj.Devices(3).
                n = CInt(e.Node.Tag.ToString.Substring(1))
                AdvPropertyGrid1.SelectedObject = prj.Devices(n)
                RefreshDeviceProperties(AdvPropertyGrid1.SelectedObject)
            ElseIf e.Node.Tag.ToString.Substring(0, 1) = "L" Or e.Node.Tag.ToString.Substring(0, 1) = "O" Or e.Node.Tag.ToString.Substring(0, 1) = "A" Then 'Page
                n = CInt(e.Node.Tag.ToString.Substring(1))
                AdvPropertyGrid1.SelectedObject = prj.Pages(n)
                CurrentPageID = n
                ' An O tag marks portrait; A and L tags both leave orientation as landscape.
                If e.Node.Tag.ToString.Substring(0, 1) = "O" Then
                    CurrentPageOrientationPortrait = True
                Else
                    CurrentPageOrientationPortrait = False
                End If
                If e.Node.Tag.ToString.Substring(0, 1) = "L" Then
                    'layout page selected
                    RefreshProjectProperties()
                Else
                    'portrait or landscape
                    ribPageLayout.Checked = True
                    ' Only the page layout ribbon tab stays visible for a portrait or landscape
                    ' page.
                    ribPageLayout.Visible = True
                    ribObjectProperties.Visible = False
                    ribDeviceProperties.Visible = False
                    ribProcessorProperties.Visible = False
                End If
            ElseIf e.Node.Tag.ToString.Substring(0, 1) = "Q" Then 'subpage
                ' A Q node is built by the drop handler under a SLINKS node, which sits under the
                ' page node, so the page index is taken from the grandparent's tag.
                n = CInt(e.Node.Parent.Parent.Tag.ToString.Substring(1))
                AdvPropertyGrid1.SelectedObject = prj.Pages(n)
                CurrentPageID = n
                RefreshSubPageProperties(e.Node)
            ElseIf e.Node.Tag.ToString.Substring(0, 1) = "G" Then 'linked processor
                ' A G node hangs directly under its device node, so the device index comes from
                ' the parent's tag.
                n = CInt(e.Node.Parent.Tag.ToString.Substring(1))
                AdvPropertyGrid1.SelectedObject = prj.Devices(n)
                RefreshDeviceProperties(AdvPropertyGrid1.SelectedObject)
            ElseIf e.Node.Tag.ToString.Substring(0, 1) = "C" Then 'Indirect processor
                ' A C node is two levels below its device node, so the index comes from the
                ' grandparent's tag.
                n = CInt(e.Node.Parent.Parent.Tag.ToString.Substring(1))
                AdvPropertyGrid1.SelectedObject = prj.Devices(n)
                RefreshDeviceProperties(AdvPropertyGrid1.SelectedObject)
            Else
                ' Reached for tags such as folder nodes, which carry no index.
                AdvPropertyGrid1.SelectedObject = prj
                RefreshProjectProperties()
            End If
            navPaneLeft.RecalcLayout()

        End If
    End Sub

    ''' <summary>
    ''' Asks Yes/No/Cancel before closing. Yes saves first and No discards. In both cases the undo
    ''' history and the .bak file are dropped, and the project's document tabs and tree node are
    ''' removed.
    ''' </summary>
    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click 'close project
        If treeProjects.Nodes.Count = 0 Then Exit Sub 'temporary
        Dim n As Integer
        n = CurrentProjectID
        If n < 0 Then Exit Sub 'no project selected

        Dim result As DialogResult
        result = MessageBox.Show(Projects(n).name + " - " + rm.GetString("String448"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        If result = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Undo is cleared only after Cancel has been ruled out, so a cancelled close keeps the
        ' history.
        Undo.Clear()

        If result = Windows.Forms.DialogResult.Yes Then
            SaveProject(n, False)

        End If

        ' A failed backup delete is ignored so the close still finishes.
        Try
            If File.Exists(Projects(n).filename + ".bak") Then
                File.Delete(Projects(n).filename + ".bak")
            End If
        Catch ex As Exception

        End Try

        Dim pi As DockContainerItem
        Dim pa As PageInfo
        Dim prj As clsProject
        prj = Projects(n)

        prj.Filename = "" 'no longer want to overwrite file if saved as new name
        Dim pgBar As Bar

10:     For Each pgBar In DotNetBarManager1.Bars
            ' Removing from the collection being enumerated invalidates the For Each. Each removal
            ' therefore jumps back to label 10 and rescans from the first bar, and the loop ends
            ' only after a pass removes nothing. The Count > 1 test keeps at least one bar, which
            ' GetFirstPageDocumentBar relies on.
            If pgBar.Items.Count = 0 AndAlso DotNetBarManager1.Bars.Count > 1 Then 'remove Bars with no items
                DotNetBarManager1.Bars.Remove(pgBar)

                GoTo 10
            End If
20:         For Each pi In pgBar.Items
                ' Each bar item's Tag is read as a PageInfo whose ProjectID links the tab to its
                ' project.
                pa = pi.Tag
                If pa.ProjectID = n Then
                    pgBar.Items.Remove(pi)

                    GoTo 10
                End If
            Next
        Next

        treeObjects.Nodes.Clear()

        ' The node key is "P" plus the project index. The Projects list is not touched here, so
        ' other projects keep their IDs and node keys.
        treeProjects.Nodes("P" & n.ToString).Remove()

        AdvPropertyGrid1.SelectedObject = Nothing
        ' Assigning SelectedNode raises AfterSelect, which makes the first remaining project
        ' current.
        If treeProjects.Nodes.Count > 0 Then
            treeProjects.SelectedNode = treeProjects.Nodes(0)
        End If

        ' The ribbon returns to project settings while projects remain, or to the start tab once
        ' none are left.
        If treeProjects.Nodes.Count > 0 Then
            ribProjectSettings.Checked = True
        Else
            ribStart.Checked = True

        End If
    End Sub

    ''' <summary>
    ''' Builds a menu that mirrors the folder tree. Each subfolder becomes a submenu filled by a
    ''' recursive call, then each .DCD file becomes a clickable item whose Tag holds the file's full
    ''' path for AddSavedDevice_Click.
    ''' </summary>
    Public Sub AddSavedDevicesToButton(ByVal ParentButton As ButtonItem, ByVal di As DirectoryInfo)
        Dim fi() As FileInfo
        Dim sdi As DirectoryInfo
        Dim sdia() As DirectoryInfo
        sdia = di.GetDirectories
        Dim f As FileInfo
        Dim b As ButtonItem
        For Each sdi In sdia
            b = New ButtonItem
            b.Text = sdi.Name
            b.Image = ButtonItem130.Image
            b.ButtonStyle = eButtonStyle.ImageAndText
            ParentButton.SubItems.Add(b)
            ' Recursion depth follows the folder depth, so nested folders become nested submenus.
            AddSavedDevicesToButton(b, sdi)
        Next

        fi = di.GetFiles

        For Each f In fi
            ' Comparing in upper case makes .dcd, .Dcd and .DCD all match.
            If f.Extension.ToUpper = ".DCD" Then

                b = New ButtonItem
                b.Text = Path.GetFileNameWithoutExtension(f.Name)
                b.Tag = f.FullName
                ' A picture with the same base name is preferred: for Amp.dcd, Amp.png is tried,
                ' then Amp.jpg, and otherwise the new-device button's image is used.
                If File.Exists(di.FullName & "\" & b.Text & ".png") Then
                    b.Image = Image.FromFile(di.FullName & "\" & b.Text & ".png")
                ElseIf File.Exists(di.FullName & "\" & b.Text & ".jpg") Then
                    b.Image = Image.FromFile(di.FullName & "\" & b.Text & ".jpg")
                Else
                    b.Image = ButtonItem17.Image
                End If
                b.ButtonStyle = eButtonStyle.ImageAndText
                AddHandler b.Click, AddressOf AddSavedDevice_Click
                ParentButton.SubItems.Add(b)
            End If
        Next

    End Sub

    Public Sub PopulateSavedDevices()
        ' Clearing first lets repeated calls rebuild the menu without duplicating entries.
        ButtonItem17.SubItems.Clear()

        Dim di As DirectoryInfo
        ' The Devices folder must exist, because GetDirectories throws for a missing directory.
        di = New DirectoryInfo(HOME_DIR & "Devices")

        AddSavedDevicesToButton(ButtonItem17, di)

    End Sub

    Private Sub AddSavedDevice_Click(sender As Object, e As EventArgs)
        ' The file may have gone since the menu was built; in that case the click does nothing.
        If Not File.Exists(sender.Tag) Then Exit Sub
        AddNewDevice(sender.Tag)
    End Sub

    ''' <summary>
    ''' Adds a device to the current project. An empty FromFile creates a generic device; otherwise
    ''' a saved device is deserialized and stripped of addresses, links, actions and text labels
    ''' before it is added.
    ''' </summary>
    Public Sub AddNewDevice(FromFile As String)
        Dim prj As clsProject
        ' A current project with a tree node is required, because the new device node is inserted
        ' under that project's Devices node.
        If Projects.Count = 0 OrElse treeProjects.Nodes("P" & CurrentProjectID.ToString) Is Nothing Then
            MessageBox.Show(rm.GetString("String432"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        prj = Projects(CurrentProjectID)
        Dim dev As clsDevice
        Dim i As Integer = 1 'for name
        Dim processorNetworkID As Integer = 1000
10:
        ' Finds the lowest unused number for the default name. Each clash bumps i and restarts the
        ' scan, so order does not matter: with names 2 and 1 present, i goes 1, 2, 3 and stops at
        ' 3.
        For Each dev In prj.Devices
            If dev.Name = rm.GetString("String41") & " " & i.ToString Then
                i = i + 1 'find an unused name for the device
                GoTo 10
            End If
        Next
20:
        ' Whenever any device holds an ID at or above the candidate, the candidate is bumped and
        ' the scan restarts. The result is one above the highest existing ID, and at least 1000:
        ' with IDs 1000 and 1005 present it ends at 1006.
        For Each dev In prj.Devices
            If dev.ProcessorNetworkID >= processorNetworkID Then
                processorNetworkID = processorNetworkID + 1 'find an unused processorNetworkID for the device
                GoTo 20
            End If
        Next
        dev = New clsDevice
        If FromFile = "" Then
            dev.DeviceType = DeviceTypes.Generic_Device
        Else

            Dim RemovedTextControlsB4 As Boolean = False
            Dim RemovedActionsF As Boolean = False
            Dim OK As Boolean = False
            Dim lx As clsActionCondition
            Dim fs As FileStream
            ' The stream is opened outside the Try, so both the failure path and the success path
            ' close it themselves.
            fs = New FileStream(FromFile, FileMode.Open)
            Dim f As BinaryFormatter
            f = New BinaryFormatter
            ' The custom binder controls which types the saved file is allowed to resolve to
            ' during deserialization.
            f.Binder = New SavedFileBinder
            Try
                dev = f.Deserialize(fs)

                OK = True
            Catch ex As Exception
                fs.Close()
                MessageBox.Show(rm.GetString("String449"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                Exit Sub

            End Try
            fs.Close()
            ' Addresses and the indirect link are cleared so the added device starts with none of
            ' the saved device's network settings.
            dev.RemoteIPAddress = ""
            dev.IPAddress = ""
            ConfirmDeviceVersion(dev, prj)
            dev.IndirectProcessor = ""
            dev.IndirectProcessorLink = False

            ' Every condition loses its actions and Label/Number. The two flags, shared with the
            ' next loop, make each warning appear at most once per call. The text warning applies
            ' only to Regex conditions whose Label or Number is neither empty nor "None".
            For Each lx In dev.LinkedProcessorActionConditions
                If lx.Actions.Count > 0 Then
                    If Not RemovedActionsF Then
                        RemovedActionsF = True
                        MessageBox.Show(rm.GetString("String450"), rm.GetString("OK"), MessageBoxButtons.OK)
                    End If
                End If
                lx.Actions.Clear()
                If lx.ConditionType = ActionConditionTypes.Regex Then
                    If ((lx.Label <> "" And Not lx.Label = "None") Or (lx.Number <> "" And Not lx.Number = "None")) Then
                        If Not RemovedTextControlsB4 Then
                            RemovedTextControlsB4 = True
                            MessageBox.Show(rm.GetString("String451"), rm.GetString("OK"), MessageBoxButtons.OK)
                        End If
                    End If
                End If
                lx.Label = ""
                lx.Number = ""

            Next

            ' Same stripping as the linked-processor loop, applied to the device's own conditions.
            For Each lx In dev.ActionConditions
                If lx.Actions.Count > 0 Then
                    If Not RemovedActionsF Then
                        RemovedActionsF = True
                        MessageBox.Show(rm.GetString("String450"), rm.GetString("OK"), MessageBoxButtons.OK)
                    End If
                End If
                lx.Actions.Clear()
                If lx.ConditionType = ActionConditionTypes.Regex Then
                    If ((lx.Label <> "" And Not lx.Label = "None") Or (lx.Number <> "" And Not lx.Number = "None")) Then
                        If Not RemovedTextControlsB4 Then
                            RemovedTextControlsB4 = True
                            MessageBox.Show(rm.GetString("String451"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                        End If
                    End If
                End If
                lx.Label = ""
                lx.Number = ""

            Next
        End If

        dev.ProcessorNetworkID = processorNetworkID
        dev.Name = rm.GetString("String41") & " " & i.ToString
        prj.Devices.Add(dev)
        Dim n As TreeNode
        ' The key and tag use the new list index, Count - 1 after Add, which AfterSelect parses
        ' back. For example, with 3 devices already present the node becomes "D3".
        n = treeProjects.Nodes("P" & CurrentProjectID.ToString).Nodes("_P" & CurrentProjectID.ToString & "_Devices").Nodes.Add("D" & (prj.Devices.Count - 1), rm.GetString("String41") & " " & i.ToString)
        n.Tag = "D" & (prj.Devices.Count - 1)
        n.ImageIndex = 1
        n.SelectedImageIndex = 1
        ButtonItem15.Checked = True
        ' Selecting the node runs AfterSelect. BeginEdit then opens the name for renaming, which
        ' BeforeLabelEdit allows for D tags.
        treeProjects.SelectedNode = n
        treeProjects.Focus()
        n.BeginEdit()
        ribObjectProperties.Visible = False
        ribProcessorProperties.Visible = False
        ribDeviceProperties.Visible = True
        ribDeviceProperties.Checked = True
        RefreshDeviceProperties(dev)
    End Sub
    Private Sub ButtonItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem17.Click 'new device

        AddNewDevice("")
    End Sub

    ''' <summary>
    ''' Returns the first visible bar. If none is visible, it makes bar 0 visible and returns it, so
    ''' at least one bar must exist.
    ''' </summary>
    Public Function GetFirstPageDocumentBar() As Bar
        'gets the first visible documentBar
        Dim n As Integer
        Dim p As Bar
        n = DotNetBarManager1.Bars.Count
        For Each p In DotNetBarManager1.Bars
            If p.Visible = True Then
                Return p
            End If
        Next
        DotNetBarManager1.Bars(0).Visible = True
        Return DotNetBarManager1.Bars(0)


    End Function
    ''' <summary>
    ''' Only layout pages, devices and folders can be renamed; every other node type has its edit
    ''' cancelled.
    ''' </summary>
    Private Sub treeProjects_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeProjects.BeforeLabelEdit
        Dim s As String
        Dim t As String

        s = e.Node.Tag
        t = s.Substring(0, 1)
        Select Case t
            Case "L" 'layout page
            Case "D" 'device
            Case "F" 'folder i.e. pages

            Case Else
                e.CancelEdit = True
        End Select

    End Sub

    Private Sub treeProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeProjects.Click
        ' A plain click hides the sub-page menu item; the right-click handler shows it again with
        ' the matching text.
        treeProjects.ContextMenu.MenuItems(0).Visible = False
    End Sub

    ''' <summary>
    ''' The drop target is the tree's selected node, which DragOver sets to the node under the
    ''' pointer. A drop on a folder or on the Pages node moves the dragged page there. A drop on
    ''' another page adds the dragged page to it as a sub-page.
    ''' </summary>
    Private Sub treeProjects_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeProjects.DragDrop

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then

            Dim tv As TreeView = CType(sender, TreeView)

            ' Get the node that was dragged.
            Dim DraggedNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            Dim n1, n2 As TreeNode
            Dim t As String
            n1 = tv.SelectedNode
            Dim ppp As clsProject


            n2 = treeProjects.SelectedNode
            t = n2.Tag

            Dim projectToCopyFrom As Integer
            ' Both the dragged page and the target page are looked up by name in the dragged
            ' node's project.
            projectToCopyFrom = GetProjectIDFromNode(DraggedNode)
            If n1.Tag = "F" Or n1.Text = rm.GetString("Pages") Then 'dropping to a pages folder within a project
                Dim pg As clsPage
                Dim n3 As TreeNode
                For Each pg In Projects(projectToCopyFrom).pages
                    If pg.Name = DraggedNode.Text Then
                        If n1.Text = rm.GetString("Pages") Then
                            ' The Pages node itself means top level, so the folder is empty;
                            ' otherwise the folder node's text is stored.
                            pg.PageFolder = "" 'Normal case - assign page to lowest level
                        Else
                            pg.PageFolder = n1.Text 'Assign page to folder 1 level below page (and level below that etc.)
                        End If

                        ' The node is detached first because a TreeNode can have only one parent.
                        DraggedNode.Remove()
                        n1.Nodes.Add(DraggedNode)
                        n1.Expand()

                        Exit Sub
                    End If
                Next
            Else
                'something else being dropped - several possibilities
                If DraggedNode.ImageIndex = 6 Then
                    MessageBox.Show(rm.GetString("String452"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' Any answer other than Yes, including No, cancels the sub-page link.
                If MessageBox.Show(rm.GetString("String453") & " " & n1.Text & "?", rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                Dim pg As clsPage
                Dim sb As clsSubPage
                Dim n3, n4 As TreeNode
                For Each pg In Projects(projectToCopyFrom).pages
                    If pg.Name = n1.Text Then
                        If pg.Subpage Then
                            MessageBox.Show(rm.GetString("String454"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                        For Each sb In pg.SubPages
                            ' Deleted sub-page entries are ignored, so a page can be linked again
                            ' after its entry was deleted.
                            If sb.Name = DraggedNode.Text And Not sb.Deleted Then
                                MessageBox.Show(rm.GetString("String455"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If

                        Next

                        sb = New clsSubPage
                        sb.Name = DraggedNode.Text
                        sb.DisplayFlag = "Always Visible"
                        sb.Deleted = False
                        pg.SubPages.Add(sb)
                        ' The SLINKS grouping node is created only with the first sub-page; later
                        ' sub-pages reuse it.
                        If n1.Nodes("SLINKS") Is Nothing Then 'create node for sub-pages
                            n4 = n1.Nodes.Add("SLINKS", rm.GetString("String1044"))
                            n4.Tag = "SLINKS"
                            n4.ImageIndex = 4
                            n4.SelectedImageIndex = 4
                        End If

                        ' The key and tag carry the sub-page's list index. With one sub-page
                        ' already present, the new one becomes "Q1".
                        n3 = n1.Nodes("SLINKS").Nodes.Add("Q" & (pg.SubPages.Count - 1).ToString, sb.Name, 4, 4)
                        n3.Tag = "Q" & (pg.SubPages.Count - 1).ToString
                        treeProjects.SelectedNode = n3

                        Exit Sub
                    End If
                Next
            End If

        End If
    End Sub
    ''' <summary>
    ''' Allows a copy only when the node under the pointer is not a root and not the dragged node
    ''' itself. It must be within two levels of the dragged node's parent or grandparent, and be a
    ''' layout page, a folder or the Pages node.
    ''' </summary>
    Private Sub treeProjects_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeProjects.DragOver


        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then

            Dim tv As TreeView = CType(sender, TreeView)

            ' Get the node that was dragged.
            Dim DraggedNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            ' The event reports screen coordinates; GetNodeAt needs client coordinates.
            Dim DropLocation As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))

            ' Get the node underneath the mouse.
            Dim DropTargetNode As TreeNode = tv.GetNodeAt(DropLocation)

            If DropTargetNode Is Nothing Then
                e.Effect = DragDropEffects.None
            ElseIf DropTargetNode.Parent Is Nothing Then 'doesn't allow drops on root nodes
                e.Effect = DragDropEffects.None
            ElseIf ((DropTargetNode Is DraggedNode.Parent Or DropTargetNode Is DraggedNode.Parent.Parent Or
                    DropTargetNode.Parent Is DraggedNode.Parent Or DropTargetNode.Parent Is DraggedNode.Parent.Parent _
                    Or DropTargetNode.Parent.Parent Is DraggedNode.Parent Or DropTargetNode.Parent.Parent Is DraggedNode.Parent.Parent) _
                    And (DropTargetNode.Tag.ToString.Substring(0, 1) = "L" Or DropTargetNode.Tag = "F" Or DropTargetNode.Text = rm.GetString("Pages"))) And Not DropTargetNode Is DraggedNode Then

                ' Selecting the target here is how DragDrop learns where the node was dropped.
                tv.SelectedNode = DropTargetNode
                e.Effect = DragDropEffects.Copy

            Else
                e.Effect = DragDropEffects.None

            End If
        End If
    End Sub

    Private Sub treeProjects_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeProjects.ItemDrag
        ' Nodes with an empty tag never start a drag, and only layout pages (L) can be dragged.
        If e.Item.tag.ToString = "" Then Exit Sub
        If e.Item.Tag.ToString.Substring(0, 1) = "L" Then
            DoDragDrop(e.Item, DragDropEffects.Copy)
        End If
    End Sub

    Private Sub treeProjects_MouseMove(sender As Object, e As MouseEventArgs) Handles treeProjects.MouseMove
        ' Stores a preview position offset from the pointer: 50 pixels right, and 25 pixels down
        ' below the ribbon. For example, e.X = 100 gives 150.
        CurrentbutPreviewLeft = e.X + 50
        CurrentbutPreviewTop = RibbonControl1.Height + e.Y + 25
    End Sub

    Public Sub handleTreeProjectsRightClick(e As TreeNodeMouseClickEventArgs)
        ' Only sub-page nodes with image 9 or 10 get the context menu; every other node returns
        ' with the menu untouched.
        If e.Node.ImageIndex = 9 Then
            'shown sub-page: the item hides it
            treeProjects.ContextMenu.MenuItems(0).Text = rm.GetString("String1042")
        ElseIf e.Node.ImageIndex = 10 Then
            'hidden sub-page: the item shows it
            treeProjects.ContextMenu.MenuItems(0).Text = rm.GetString("String1043")
        Else
            Exit Sub
        End If

        treeProjects.ContextMenu.MenuItems(0).Visible = True
        Dim pt As Point
        pt = New Point(e.X, e.Y)
        ' The menu opens at the click point in the tree's own coordinates.
        treeProjects.ContextMenu.Show(treeProjects, pt)
    End Sub

End Class
