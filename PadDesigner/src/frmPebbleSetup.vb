' Provides an editor for a project's tree of watch menu items and a three-row preview of how one
' level of that tree is shown. Each item in project.PebbleMenus carries an ID and a Parent ID,
' with 0 meaning top level, and each tree node's Tag holds the matching item ID, which is how
' every handler finds the data behind a node. Tree edits (add, rename, move by drag and drop,
' remove, update) change the project's list directly and then usually redraw the preview from the
' top level. The preview keeps its level and scroll offset in SimulatorCurrentParent and
' SimulatorCurrentPosition, and it marks its cursor row with a DarkGray background, which the Up,
' Down, OK and Back handlers read back. The form's controls are filled from the project once, on
' the first Activated event.
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Public Class frmPebbleSetup

    ''' <summary>
    ''' Must be assigned before the form is first activated, because Activated and almost every
    ''' handler read and write the menu list and settings through it.
    ''' </summary>
    Public project As clsProject

    ''' <summary>
    ''' Win32 message sender, used only by DragScroll to scroll the tree while something is dragged
    ''' over it.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" _
    Alias "SendMessageA" _
    (ByVal hwnd As IntPtr, _
    ByVal wMsg As Integer, _
    ByVal wParam As Integer, _
    ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Lets the Activated handler fill the controls only the first time, so returning to the form
    ''' from a child dialog does not rebuild the tree.
    ''' </summary>
    Private FirstTime As Boolean = True
    Private CurrentGroup As String = ""
    ''' <summary>
    ''' Remembers the node that was painted as selected, so AfterSelect can restore its colours when
    ''' another node is picked.
    ''' </summary>
    Private previousSelectedNOde As TreeNode

    ''' <summary>
    ''' Index, within the current level's item list, of the item shown in the first preview row.
    ''' </summary>
    Private SimulatorCurrentPosition As Integer = 0
    ''' <summary>
    ''' ID of the parent whose children the preview is showing, where 0 is the top level.
    ''' </summary>
    Private SimulatorCurrentParent As Integer = 0

    ''' <summary>
    ''' Action list of the item selected in the tree; AfterSelect sets it and Button10 edits it.
    ''' </summary>
    Private TempActions As ArrayList
    Private Sub treeMenu_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeMenu.AfterCheck
    End Sub
    ''' <summary>
    ''' Moves the dragged node under the node the drop lands on, and sets the dragged item's Parent
    ''' to that node's ID. The target is TV.SelectedNode because treeMenu_DragOver selects the node
    ''' under the cursor as the drag passes over it. Because of this, a node can only be dropped
    ''' onto another node, never back to the top level.
    ''' </summary>
    Private Sub treeMenu_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeMenu.DragDrop
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Exit Sub

        Dim treenodename As String = "System.Windows.Forms.TreeNode"
        Dim TV As TreeView
        Dim NodeToMove As TreeNode
        Dim DestinationNode As TreeNode
        Dim ParentNode As TreeNode
        Dim PadMenuItem As clsPebbleMenuItem
        Dim PadMenuClone As clsPebbleMenuItem

        TV = CType(sender, TreeView)
        NodeToMove = CType(e.Data.GetData(treenodename), TreeNode)
        DestinationNode = TV.SelectedNode
        If NodeToMove Is DestinationNode Then Exit Sub

        'prevent a TreeNode from being dropped into one of its own sub-nodes
        ParentNode = DestinationNode
        ' Walks up from the target to the root, and cancels the drop if the dragged node is one of
        ' the target's ancestors, since that would make the item its own descendant.
        While ParentNode.Parent IsNot Nothing
            ParentNode = ParentNode.Parent
            If ParentNode Is NodeToMove Then Exit Sub
        End While

        For Each PadMenuItem In project.PebbleMenus
            If PadMenuItem.ID = NodeToMove.Tag Then
                PadMenuItem.Parent = DestinationNode.Tag
                ' The original item is taken out of the list and the object returned by Copy is
                ' appended at the end. The loop must stop straight after, because the list it is
                ' enumerating has just changed.
                PadMenuClone = PadMenuItem.Copy(True, project)

                NodeToMove.Remove() 'Remove the drag-and-drop node from its original location
                DestinationNode.Nodes.Add(NodeToMove) 'And add it to its new location
                DestinationNode.Expand()
                NodeToMove.EnsureVisible()
                treeMenu.SelectedNode = NodeToMove
                project.PebbleMenus.Remove(PadMenuItem)
                project.PebbleMenus.Add(PadMenuClone)

                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Scrolls the tree while something is dragged over it: it sends wParam 1 when the cursor is
    ''' within 20 pixels of the bottom edge and 0 when it is within 20 pixels of the top edge.
    ''' Nothing happens in between.
    ''' </summary>
    Private Sub DragScroll(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeMenu.DragOver
        Dim positionOrig As Point = treeMenu.PointToClient(Cursor.Position)
        If positionOrig.Y + 20.0F > treeMenu.Height Then
            SendMessage(treeMenu.Handle, &H115, 1, 1)
        ElseIf positionOrig.Y < 20.0F Then
            SendMessage(treeMenu.Handle, &H115, 0, 1)
        End If
    End Sub
    ''' <summary>
    ''' Copies the project's settings into the controls and builds the tree and preview, on the
    ''' first activation only. The check boxes are only ever set to True here, so a False setting
    ''' keeps the designer's default state. Setting one also fires its CheckedChanged handler, which
    ''' writes the same value back to the project.
    ''' </summary>
    Private Sub frmPebbleSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If FirstTime Then
            FirstTime = False

            ' An empty flag is shown as "None", which is also the default choice that
            ' butVibrateFlag_Click offers the flag picker.
            If project.PebbleVibrateFlag = "" Then
                butVibrateFlag.Text = "None"
            Else
                butVibrateFlag.Text = project.PebbleVibrateFlag
            End If

            btnColor.BackColor = project.AppleWatchMenuColor

            If project.PebbleEnabled = True Then
                chkEnablePebble.Checked = True
            End If
            If project.AppleWatchEnabled = True Then
                chkEnableAppleWatch.Checked = True
            End If
            If project.PebbleAutoLaunch = True Then
                chkPebbleAutoLaunch.Checked = True
            End If

            FillInPebbleMenus()
            DrawPebbleSimulator(0, 0)

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole tree from the project's list. Items with Parent 0 become root nodes, and
    ''' DrawPebbleMenuItem adds their descendants. Nodes appear in the list's order, so an item
    ''' appended to the list comes last among its siblings. An item whose Parent matches no ID is
    ''' not shown.
    ''' </summary>
    Public Sub FillInPebbleMenus()
        'Fill in menus
        Dim PadMenuItem As clsPebbleMenuItem
        Dim ParentNode As TreeNode

        treeMenu.Nodes.Clear()
        For Each PadMenuItem In project.PebbleMenus
            If PadMenuItem.Parent = 0 Then
                'Add the top level menus

                ParentNode = treeMenu.Nodes.Add(PadMenuItem.Name)
                ' Image 0 marks an item with no actions and image 1 one that has actions; the same
                ' rule is used when adding, updating and redrawing nodes.
                If PadMenuItem.Actions.Count = 0 Then
                    ParentNode.ImageIndex = 0
                    ParentNode.SelectedImageIndex = 0
                Else
                    ParentNode.ImageIndex = 1
                    ParentNode.SelectedImageIndex = 1
                End If

                ParentNode.Tag = PadMenuItem.ID
                DrawPebbleMenuItem(PadMenuItem.ID, ParentNode)
            End If
        Next
        ' Selects and expands from the first root only when the tree has nodes, so an empty list
        ' leaves nothing selected.
        If treeMenu.Nodes.Count > 0 Then
            treeMenu.SelectedNode = treeMenu.Nodes(0)
            treeMenu.ExpandAll()
        End If
        treeMenu.Focus()
    End Sub
    ''' <summary>
    ''' Adds a child node for every item whose Parent equals the given ID, then recurses with that
    ''' item's ID to add its own children. Each call scans the whole list, so the work grows with
    ''' the number of items times the tree size.
    ''' </summary>
    Public Sub DrawPebbleMenuItem(ByVal Parent As Integer, ByVal ParentNode As TreeNode)
        Dim PadMenuItem As clsPebbleMenuItem
        Dim ChildNode As TreeNode

        For Each PadMenuItem In project.PebbleMenus
            If PadMenuItem.Parent = Parent Then
                ChildNode = ParentNode.Nodes.Add(PadMenuItem.Name)
                If PadMenuItem.Actions.Count = 0 Then
                    ChildNode.ImageIndex = 0
                    ChildNode.SelectedImageIndex = 0
                Else
                    ChildNode.ImageIndex = 1
                    ChildNode.SelectedImageIndex = 1
                End If
                ChildNode.Tag = PadMenuItem.ID
                DrawPebbleMenuItem(PadMenuItem.ID, ChildNode)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Saves the window state under the current user's registry key. Width and height are written
    ''' only when the window is not maximized, so a maximized close keeps the last normal size
    ''' stored.
    ''' </summary>
    Private Sub frmPebbleSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim PadDesignerRegistry As RegistryKey

        PadDesignerRegistry = Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)

        If Me.WindowState = FormWindowState.Maximized Then
            PadDesignerRegistry.SetValue("FlagWindowMaximised", True.ToString)
        Else
            PadDesignerRegistry.SetValue("FlagWindowMaximised", False.ToString)
            PadDesignerRegistry.SetValue("FlagWindowWidth", Me.Width.ToString)
            PadDesignerRegistry.SetValue("FlagWindowHeight", Me.Height.ToString)
        End If

        PadDesignerRegistry.Close()

    End Sub
    ''' <summary>
    ''' Escape closes the form in the same way as the Done button.
    ''' </summary>
    Private Sub frmPebbleSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Sets every caption from the string resources by key. The Load handler calls it before
    ''' placing the check boxes, because their positions depend on Label1's width.
    ''' </summary>
    Public Sub SetFormLanguage()
        Me.Text = rm.GetString("String635")
        Label1.Text = rm.GetString("String635")
        Button3.Text = rm.GetString("String636")
        Button2.Text = rm.GetString("String637")
        Button4.Text = rm.GetString("Edit")
        Button1.Text = rm.GetString("Remove")
        Label5.Text = rm.GetString("String638")
        Button6.Text = rm.GetString("Back")
        Button7.Text = rm.GetString("Up")
        Button9.Text = rm.GetString("OK")
        Button8.Text = rm.GetString("Down")
        Label2.Text = rm.GetString("String639")
        Label4.Text = rm.GetString("String640")
        Label3.Text = rm.GetString("String63")
        Button5.Text = rm.GetString("Update")
        btnExit.Text = rm.GetString("Done")
        chkEnablePebble.Text = rm.GetString("String1131")
        Button10.Text = rm.GetString("String1048")
        chkPebbleAutoLaunch.Text = rm.GetString("String1133")
        Label7.Text = rm.GetString("String1146")
    End Sub
    ''' <summary>
    ''' Clears Undo, sets the captions and then lines both check boxes up just right of Label1. This
    ''' order lets the placement use the label's width once its text has been set.
    ''' </summary>
    Private Sub frmPebbleSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Undo.Clear()
        SetFormLanguage()

        chkEnablePebble.Left = Label1.Left + Label1.Width
        chkPebbleAutoLaunch.Left = chkEnablePebble.Left
    End Sub

    ''' <summary>
    ''' Starts an in-place label edit; treeMenu_AfterLabelEdit then saves the new name into the
    ''' matching item.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Rename a group
        If (Me.treeMenu.SelectedNode Is Nothing) Then Exit Sub
        'Begin the edit operation
        Me.treeMenu.SelectedNode.BeginEdit()
    End Sub
    ''' <summary>
    ''' Removes the selected item, but only when its node has no children and the user answers Yes.
    ''' Cancel or No leave everything as it was.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If treeMenu.SelectedNode Is Nothing Then Exit Sub

        Dim TmpNode As TreeNode
        Dim PadMenuItem As clsPebbleMenuItem
        Dim TmpID As Integer = treeMenu.SelectedNode.Tag
        Dim Position As Integer = 0

        If treeMenu.SelectedNode.Nodes.Count > 0 Then
            MessageBox.Show(rm.GetString("String642"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

            If MessageBox.Show(rm.GetString("String643"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

            'Delete from the menu items database
            Position = 0
            ' Counts the position by hand so the match can be removed by index. Exit For is
            ' required because the list has just changed.
            For Each PadMenuItem In project.PebbleMenus
                If PadMenuItem.ID = TmpID Then
                    project.PebbleMenus.RemoveAt(Position)

                    Exit For
                End If
                Position += 1
            Next

            TmpNode = treeMenu.SelectedNode
            ' Selects the first root before removing the node, so the selection does not stay on a
            ' node that is leaving the tree.
            treeMenu.SelectedNode = treeMenu.Nodes(0)
            treeMenu.Nodes.Remove(TmpNode)
            DrawPebbleSimulator(0, 0)

        End If

    End Sub
    ''' <summary>
    ''' Saves a node's new label as its item's Name. In VB a Nothing label compares equal to an
    ''' empty string, so a cancelled edit or a cleared label both cancel here. An unchanged label is
    ''' also cancelled, so no item or preview update happens.
    ''' </summary>
    Private Sub treeMenu_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeMenu.AfterLabelEdit
        'Rename a group
        Dim PadMenuItem As clsPebbleMenuItem
        Dim newgroupname As String
        If e.Label = "" Then
            e.CancelEdit = True
        ElseIf e.Label = "" Then
            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf e.Label = e.Node.Text Then
            e.CancelEdit = True
        Else
            'Update the group name
            newgroupname = e.Label

            For Each PadMenuItem In project.PebbleMenus
                If PadMenuItem.ID = e.Node.Tag Then
                    PadMenuItem.Name = newgroupname
                    ' Also updates the name box, so a later Update click does not write back the
                    ' old name.
                    txtName.Text = newgroupname
                    Exit For
                End If
            Next

            DrawPebbleSimulator(0, 0)
        End If

    End Sub

    ''' <summary>
    ''' Paints the selected node light blue with white text and restores the previous one to the
    ''' tree's colours, then loads the item's name, extra text and actions into the editing
    ''' controls. If no item has the node's ID, those controls keep their earlier values.
    ''' </summary>
    Private Sub treeMenu_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeMenu.AfterSelect
        treeMenu.SelectedNode = e.Node
        treeMenu.SelectedNode.BackColor = Color.LightBlue
        treeMenu.SelectedNode.ForeColor = Color.White
        If Not (previousSelectedNOde Is Nothing) Then

            previousSelectedNOde.BackColor = treeMenu.BackColor
            previousSelectedNOde.ForeColor = treeMenu.ForeColor
        End If
        previousSelectedNOde = treeMenu.SelectedNode

        Dim PadMenuItem As clsPebbleMenuItem
        For Each PadMenuItem In project.PebbleMenus

            If PadMenuItem.ID = treeMenu.SelectedNode.Tag Then
                txtName.Text = PadMenuItem.Name
                txtAdditionalText.Text = PadMenuItem.AdditionalText
                TempActions = PadMenuItem.Actions
                ' The actions button shows the count in front of its caption, for example "3 "
                ' followed by the localized word.
                Button10.Text = PadMenuItem.Actions.Count.ToString + " " + rm.GetString("String1048")
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Selects the node under the cursor as the drag moves. treeMenu_DragDrop relies on this,
    ''' because it uses SelectedNode as the drop target. Outside any node the effect is None, so no
    ''' drop can happen there.
    ''' </summary>
    Private Sub treeMenu_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeMenu.DragOver
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Exit Sub

        Dim treenodename As String = "System.Windows.Forms.TreeNode"
        Dim TV As TreeView
        Dim NodeToMove As TreeNode
        Dim DestinationNode As TreeNode
        Dim DestLocation As Point

        TV = CType(sender, TreeView)
        NodeToMove = CType(e.Data.GetData(treenodename), TreeNode)
        ' e.X and e.Y are screen coordinates, so they are turned into tree client coordinates
        ' before the hit test.
        DestLocation = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
        DestinationNode = TV.GetNodeAt(DestLocation)

        If Not DestinationNode Is Nothing Then
            TV.SelectedNode = DestinationNode
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub treeMenu_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeMenu.NodeMouseClick

    End Sub
    ''' <summary>
    ''' Shows up to three consecutive children of Parent in the preview rows, starting at Position,
    ''' and stores both values for the navigation buttons. Position is clamped to the range 0 to
    ''' Count-3. For example, with 5 children a request for 4 becomes 2 and shows items 2, 3 and 4.
    ''' With 2 children, Count-3 is -1, so the clamp to 0 shows both items and leaves row 3 empty.
    ''' </summary>
    Public Sub DrawPebbleSimulator(ByVal Parent As Integer, ByVal Position As Integer)

        Dim PadMenuItem As clsPebbleMenuItem
        Dim Count As Integer = 0
        Dim PebbleMenus As New ArrayList
        For Each PadMenuItem In project.PebbleMenus
            If PadMenuItem.Parent = Parent Then
                PebbleMenus.Add(PadMenuItem)
                Count += 1
            End If
        Next

        ' With no children at that level, the preview, the stored level and the stored position
        ' are all left as they were.
        If PebbleMenus.Count = 0 Then
            Exit Sub
        End If
        txtMenu1.Text = ""
        txtMenu2.Text = ""
        txtMenu3.Text = ""
        ' An empty row's Tag is cleared to Nothing. The Down and OK handlers use that to tell a
        ' filled row from an empty one.
        txtMenu1.Tag = Nothing
        txtMenu2.Tag = Nothing
        txtMenu3.Tag = Nothing
        txtMenuAdditional1.Text = ""
        txtMenuAdditional2.Text = ""
        txtMenuAdditional3.Text = ""

        If Position > Count - 3 Then
            Position = Count - 3
        End If
        If Position < 0 Then
            Position = 0
        End If

        SimulatorCurrentPosition = Position
        SimulatorCurrentParent = Parent

        If PebbleMenus.Count > Position Then
            PadMenuItem = PebbleMenus.Item(Position)
            txtMenu1.Text = PadMenuItem.Name
            txtMenu1.Tag = PadMenuItem
            txtMenuAdditional1.Text = PadMenuItem.AdditionalText
        End If
        If PebbleMenus.Count > 1 + Position Then
            PadMenuItem = PebbleMenus.Item(Position + 1)
            txtMenu2.Text = PadMenuItem.Name
            txtMenuAdditional2.Text = PadMenuItem.AdditionalText
            txtMenu2.Tag = PadMenuItem
        End If

        If PebbleMenus.Count > 2 + Position Then
            PadMenuItem = PebbleMenus.Item(Position + 2)
            txtMenu3.Text = PadMenuItem.Name
            txtMenuAdditional3.Text = PadMenuItem.AdditionalText
            txtMenu3.Tag = PadMenuItem
        End If

        ' Only the first row is highlighted, and only at position 0. At any other position the row
        ' colours are left as they were, so the cursor keeps its row while the window scrolls.
        If Position = 0 Then
            txtMenu1.BackColor = Color.DarkGray
            txtMenuAdditional1.BackColor = Color.DarkGray
        End If

    End Sub

    ''' <summary>
    ''' Adds a new item as a sibling of the selected node, meaning it uses the same Parent. With no
    ''' selection, or a root selected, the new item is top level. The node then enters label edit so
    ''' the user can type the name, which treeMenu_AfterLabelEdit saves.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        'New menu pressed
        Dim ParentID As Integer = 0
        Dim PadMenuItem As clsPebbleMenuItem
        Dim ThisNodeItemID As Integer
        Dim nextid As Integer
        Dim TreeNode As TreeNode

        If treeMenu.SelectedNode Is Nothing Then
        Else
            If treeMenu.SelectedNode.Parent IsNot Nothing Then
                ParentID = treeMenu.SelectedNode.Parent.Tag
            End If
        End If
        ThisNodeItemID = 1

        'Find an unused node ID
        nextid = 1

        ' The new ID is one more than the largest ID in use. For example, IDs 1, 4 and 2 give 5,
        ' and an empty list gives 1.
        For Each PadMenuItem In project.PebbleMenus
            If PadMenuItem.ID >= nextid Then nextid = PadMenuItem.ID + 1
        Next

        'Create item in database

        PadMenuItem = New clsPebbleMenuItem
        PadMenuItem.Name = rm.GetString("String645")
        PadMenuItem.Parent = ParentID
        PadMenuItem.ID = nextid
        PadMenuItem.Actions = New ArrayList
        PadMenuItem.Command = ""

        project.PebbleMenus.Add(PadMenuItem)

        If ParentID = 0 Then
            TreeNode = treeMenu.Nodes.Add(PadMenuItem.Name)
        Else
            TreeNode = treeMenu.SelectedNode.Parent.Nodes.Add(PadMenuItem.Name)
        End If
        TreeNode.Tag = nextid
        TreeNode.ImageIndex = 0
        TreeNode.SelectedImageIndex = 0
        TreeNode.EnsureVisible()
        treeMenu.SelectedNode = TreeNode
        TreeNode.BeginEdit()
        DrawPebbleSimulator(0, 0)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub treeMenu_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeMenu.NodeMouseDoubleClick

    End Sub

    ''' <summary>
    ''' Starts dragging the node with a Copy effect. This matches the effect set in
    ''' treeMenu_DragOver, and without that match the drop would not be accepted.
    ''' </summary>
    Private Sub treeMenu_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeMenu.ItemDrag

        Dim NodeToMove As TreeNode = CType(e.Item, TreeNode)
        DoDragDrop(e.Item, DragDropEffects.Copy)

    End Sub
    Private Sub treeMenu_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeMenu.DragLeave

    End Sub

    Private Sub treeMenu_DrawNode(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles treeMenu.DrawNode

    End Sub

    Private Sub PanelEx1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelEx1.Click

    End Sub

    Private Sub chkIndirectProcessor_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Adds a new item as a child of the selected node. With nothing selected it becomes a
    ''' top-level item. As with a new menu, the node opens for label editing straight away.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'New submenu
        Dim ParentID As Integer = 0
        Dim PadMenuItem As clsPebbleMenuItem
        Dim ThisNodeItemID As Integer
        Dim nextid As Integer
        Dim TreeNode As TreeNode

        If treeMenu.SelectedNode Is Nothing Then
        Else
            ParentID = treeMenu.SelectedNode.Tag
        End If
        ThisNodeItemID = 1

        'Find an unused node ID
        nextid = 1

        ' Uses the same largest-ID-plus-one rule as the new menu button.
        For Each PadMenuItem In project.PebbleMenus
            If PadMenuItem.ID >= nextid Then nextid = PadMenuItem.ID + 1
        Next

        PadMenuItem = New clsPebbleMenuItem
        PadMenuItem.Name = rm.GetString("String645")
        PadMenuItem.Parent = ParentID
        PadMenuItem.ID = nextid
        PadMenuItem.Actions = New ArrayList
        PadMenuItem.Command = ""
        project.PebbleMenus.Add(PadMenuItem)

        If ParentID = 0 Then
            TreeNode = treeMenu.Nodes.Add(PadMenuItem.Name)
        Else
            TreeNode = treeMenu.SelectedNode.Nodes.Add(PadMenuItem.Name)
        End If
        TreeNode.Tag = nextid
        TreeNode.ImageIndex = 0
        TreeNode.SelectedImageIndex = 0
        TreeNode.EnsureVisible()
        treeMenu.SelectedNode = TreeNode
        TreeNode.BeginEdit()
        DrawPebbleSimulator(0, 0)
    End Sub

    ''' <summary>
    ''' Writes the name and extra text boxes into the selected node's item and refreshes the node's
    ''' text and icon. An empty name is rejected before anything changes.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim PadMenuItem As clsPebbleMenuItem

        If txtName.Text = "" Then
            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        For Each PadMenuItem In project.PebbleMenus

            If PadMenuItem.ID = treeMenu.SelectedNode.Tag Then
                PadMenuItem.Name = txtName.Text
                PadMenuItem.AdditionalText = txtAdditionalText.Text
                treeMenu.SelectedNode.Text = txtName.Text
                If PadMenuItem.Actions.Count = 0 Then
                    treeMenu.SelectedNode.ImageIndex = 0
                    treeMenu.SelectedNode.SelectedImageIndex = 0
                Else
                    treeMenu.SelectedNode.ImageIndex = 1
                    treeMenu.SelectedNode.SelectedImageIndex = 1
                End If
                Exit For
            End If
        Next

        MessageBox.Show(rm.GetString("String646"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        DrawPebbleSimulator(0, 0)
    End Sub

    Private Sub treeMenu_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeMenu.LocationChanged

    End Sub

    ''' <summary>
    ''' Moves the preview cursor down. Within the three rows it only moves the DarkGray highlight,
    ''' and only onto a row whose Tag holds an item. From row 3 it scrolls by one: the stored
    ''' position goes up and DrawPebbleSimulator redraws. At the end of the list the clamp keeps the
    ''' same position, so nothing visibly changes.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'Down
        If txtMenu1.BackColor = Color.DarkGray And txtMenu2.Tag Is Nothing = False Then
            txtMenu1.BackColor = Color.White
            txtMenu2.BackColor = Color.DarkGray
            txtMenu3.BackColor = Color.White
            txtMenuAdditional1.BackColor = Color.White
            txtMenuAdditional2.BackColor = Color.DarkGray
            txtMenuAdditional3.BackColor = Color.White
        ElseIf txtMenu2.BackColor = Color.DarkGray And txtMenu3.Tag Is Nothing = False Then
            txtMenu1.BackColor = Color.White
            txtMenu2.BackColor = Color.White
            txtMenu3.BackColor = Color.DarkGray
            txtMenuAdditional1.BackColor = Color.White
            txtMenuAdditional2.BackColor = Color.White
            txtMenuAdditional3.BackColor = Color.DarkGray
        ElseIf txtMenu3.BackColor = Color.DarkGray Then

            SimulatorCurrentPosition += 1
            DrawPebbleSimulator(SimulatorCurrentParent, SimulatorCurrentPosition)
        End If

    End Sub

    ''' <summary>
    ''' Moves the preview cursor up by moving the highlight between rows. From row 1 it scrolls up
    ''' one. At position 0 the clamp keeps 0, and the redraw paints row 1 as the cursor again.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'Up
        If txtMenu3.BackColor = Color.DarkGray Then
            txtMenu3.BackColor = Color.White
            txtMenu2.BackColor = Color.DarkGray
            txtMenu1.BackColor = Color.White
            txtMenuAdditional3.BackColor = Color.White
            txtMenuAdditional2.BackColor = Color.DarkGray
            txtMenuAdditional1.BackColor = Color.White
        ElseIf txtMenu2.BackColor = Color.DarkGray Then
            txtMenu1.BackColor = Color.DarkGray
            txtMenu2.BackColor = Color.White
            txtMenu3.BackColor = Color.White
            txtMenuAdditional1.BackColor = Color.DarkGray
            txtMenuAdditional2.BackColor = Color.White
            txtMenuAdditional3.BackColor = Color.White
        ElseIf txtMenu1.BackColor = Color.DarkGray Then
            SimulatorCurrentPosition -= 1
            DrawPebbleSimulator(SimulatorCurrentParent, SimulatorCurrentPosition)
        End If
    End Sub

    ''' <summary>
    ''' Opens the highlighted preview item's children, but only when at least one item lists it as
    ''' Parent, and puts the cursor on row 1. If more than one row were DarkGray, the lowest of them
    ''' would win, because the checks run from row 1 to row 3.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'Show submenu
        Dim clickedSubMenuItem As clsPebbleMenuItem = Nothing
        Dim PadMenuItem As clsPebbleMenuItem

        If txtMenu1.BackColor = Color.DarkGray Then
            clickedSubMenuItem = txtMenu1.Tag
        End If
        If txtMenu2.BackColor = Color.DarkGray Then
            clickedSubMenuItem = txtMenu2.Tag
        End If
        If txtMenu3.BackColor = Color.DarkGray Then
            clickedSubMenuItem = txtMenu3.Tag
        End If

        If clickedSubMenuItem Is Nothing Then Exit Sub
        For Each PadMenuItem In project.PebbleMenus
            If PadMenuItem.Parent = clickedSubMenuItem.ID Then
                DrawPebbleSimulator(clickedSubMenuItem.ID, 0)

                txtMenu1.BackColor = Color.DarkGray
                txtMenu2.BackColor = Color.White
                txtMenu3.BackColor = Color.White
                txtMenuAdditional1.BackColor = Color.DarkGray
                txtMenuAdditional2.BackColor = Color.White
                txtMenuAdditional3.BackColor = Color.White
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Goes up one level. It uses row 1's item to find its Parent item, then shows that item's own
    ''' siblings from the start. When the preview is already at the top level, no item normally
    ''' matches, so only the highlight moves back to row 1.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'Back
        Dim clickedMenuItem As clsPebbleMenuItem = txtMenu1.Tag
        Dim PadMenuItem As clsPebbleMenuItem

        If clickedMenuItem Is Nothing Then Exit Sub

        For Each PadMenuItem In project.PebbleMenus
            If PadMenuItem.ID = clickedMenuItem.Parent Then
                DrawPebbleSimulator(PadMenuItem.Parent, 0)
                Exit For
            End If
        Next

        txtMenu1.BackColor = Color.DarkGray
        txtMenu2.BackColor = Color.White
        txtMenu3.BackColor = Color.White
        txtMenuAdditional1.BackColor = Color.DarkGray
        txtMenuAdditional2.BackColor = Color.White
        txtMenuAdditional3.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Opens the action editor on the selected item's actions. The edited list is stored back into
    ''' the item only when the dialog reports UndoUsed. The count on the button is refreshed either
    ''' way.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If TempActions Is Nothing Then Exit Sub

        Dim f As New frmAction

        SetActionWindowDefaults(f)

        f.theActions = TempActions
        f.ActionType = ActionClassTypes.PebbleButtonPress
        f.project = project
        f.Caption = rm.GetString("String1102") 'programming action
        f.ShowDialog()
        If f.UndoUsed = True Then
            TempActions = f.theActions
            Dim PadMenuItem As clsPebbleMenuItem
            For Each PadMenuItem In project.PebbleMenus
                If treeMenu.SelectedNode IsNot Nothing AndAlso PadMenuItem.ID = treeMenu.SelectedNode.Tag Then
                    PadMenuItem.Actions = TempActions
                    Exit For
                End If
            Next
        End If
        f.Dispose()
        Button10.Text = TempActions.Count.ToString + " " + rm.GetString("String1048") 'actions

    End Sub

    ''' <summary>
    ''' Check box changes go straight into the project; nothing is saved separately when the form
    ''' closes.
    ''' </summary>
    Private Sub chkEnablePebble_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnablePebble.CheckedChanged
        project.PebbleEnabled = chkEnablePebble.Checked
    End Sub

    Private Sub chkPebbleAutoLaunch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPebbleAutoLaunch.CheckedChanged
        project.PebbleAutoLaunch = chkPebbleAutoLaunch.Checked
    End Sub

    ''' <summary>
    ''' Opens the flag picker with the current button text selected and "None" as the default
    ''' choice. The result is always stored in the project, but the button text and tooltip change
    ''' only when the result is not empty.
    ''' </summary>
    Private Sub butVibrateFlag_Click(sender As System.Object, e As System.EventArgs) Handles butVibrateFlag.Click
        Dim f As New frmFlagSetup

        f.p = Projects.Item(CurrentProjectID)
        f.FlagSelection = True
        f.SelectedFlag = butVibrateFlag.Text
        f.DefaultSelection = "None"
        SetFlagWindowDefaults(f)

        f.ShowDialog()

        project.PebbleVibrateFlag = f.SelectedFlag

        If f.SelectedFlag <> "" Then
            butVibrateFlag.Text = f.SelectedFlag
            ToolTip1.SetToolTip(butVibrateFlag, f.SelectedFlag)
        End If

        f.Dispose()

    End Sub

    Private Sub chkEnableAppleWatch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableAppleWatch.CheckedChanged
        project.AppleWatchEnabled = chkEnableAppleWatch.Checked
    End Sub

    ''' <summary>
    ''' The dialog opens on the current colour, and only OK changes the button and the project.
    ''' </summary>
    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        ColorDialog1.Color = project.AppleWatchMenuColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btnColor.BackColor = ColorDialog1.Color
            project.AppleWatchMenuColor = ColorDialog1.Color
        End If
    End Sub
End Class
