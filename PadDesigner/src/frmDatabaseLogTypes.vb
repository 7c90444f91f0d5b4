' Lets the user organise a project's database log types into groups, shown as a two-level tree.
' Folder nodes (image index 0) are groups and leaf nodes (image index 1) are log types. The tree
' is built once, on first activation, from the project's group and type lists. Each later edit
' (add, rename, delete, drag to another group, comment change) updates both the tree and those
' lists, matching items by name. Renaming a log type rewrites matching action targets in
' Projects(CurrentProjectID), and deleting one is refused while an action still names it. When
' TypeSelection is set before the form is shown, it works as a picker that returns the chosen name
' in SelectedLogType.
Imports PadDesigner.DataAccessLayer
Imports PadDesigner.clsIRDatabase
Imports PadDesigner.clsSerializer

Public Class frmDatabaseLogTypes
    ''' <summary>
    ''' On entry, names the node to preselect: "Group:" plus a group name selects that group, any
    ''' other text selects the log type of that name. FillInLogTypes clears it, and on exit it holds
    ''' the picked name, an empty string, or DefaultSelection.
    ''' </summary>
    Public SelectedLogType As String
    ''' <summary>
    ''' Project whose DatabaseLogTypeGroups and DatabaseLogTypes lists the form reads and edits. It
    ''' must be set before the form is first activated, because FillInLogTypes reads it straight
    ''' away.
    ''' </summary>
    Public p As clsProject
    ''' <summary>
    ''' Guards the Activated handler so the tree is built only on the first activation, not rebuilt
    ''' each time the form regains focus.
    ''' </summary>
    Private FirstTime As Boolean = True
    ''' <summary>
    ''' Remembered so AfterSelect can restore the default colours on the node that lost the
    ''' selection.
    ''' </summary>
    Private previousSelectedNOde As TreeNode = Nothing
    ''' <summary>
    ''' Win32 import used by DragScroll to send scroll messages to the tree while a node is being
    ''' dragged.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" _
     (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' Group that new log types are added to. It is set to the first group when the tree is filled,
    ''' then follows the selection and group renames.
    ''' </summary>
    Private CurrentGroup As String = ""
    ''' <summary>
    ''' Value handed back in SelectedLogType when the user clicks btnSelectNone.
    ''' </summary>
    Public DefaultSelection As String = ""
    ''' <summary>
    ''' When true before first activation, btnExit becomes "Select" and btnSelectNone is shown,
    ''' turning the form into a picker.
    ''' </summary>
    Public TypeSelection As Boolean = False

    ''' <summary>
    ''' Moves a dragged log-type node under a group folder. DragOver has already selected the folder
    ''' under the cursor, so SelectedNode is the drop target here. The matching log type's GroupName
    ''' is changed so the list stays in step with the tree.
    ''' </summary>
    Private Sub treeFlags_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeFlags.DragDrop
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Dim treeview As TreeView = CType(sender, TreeView)
            Dim treenodeDragged As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            Dim treeNodeTarget As TreeNode = treeview.SelectedNode
            Dim log As clsDatabaseLogType
            ' A drop on anything but a folder does nothing, and the dragged node stays where it
            ' was.
            If treeNodeTarget.ImageIndex() = 0 Then 'must be dropped on folder
                For Each log In p.DatabaseLogTypes
                    ' Log types are matched by name, so the first entry with the dragged node's
                    ' text is the one regrouped.
                    If log.Name = treenodeDragged.Text Then
                        log.GroupName = treeNodeTarget.Text
                        ' The node must be detached before it is added to the new parent, because
                        ' a TreeNode can belong to only one collection at a time.
                        treenodeDragged.Remove()
                        treeNodeTarget.Nodes.Add(treenodeDragged)
                        treeNodeTarget.Expand()
                        treenodeDragged.EnsureVisible()
                        treeFlags.SelectedNode = treenodeDragged
                       Exit For
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Auto-scrolls the tree while dragging near its top or bottom edge, so folders out of view can
    ''' be reached. It runs on DragOver alongside treeFlags_DragOver.
    ''' </summary>
    Private Sub DragScroll(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeFlags.DragOver
        ' This local p shadows the project field; it holds the cursor position in the tree's
        ' client coordinates.
        Dim p As Point = treeFlags.PointToClient(Cursor.Position)
        ' Uses a 20 pixel band at each edge. &H115 is WM_VSCROLL, where wParam 1 scrolls one line
        ' down and 0 one line up. Example: with a tree 300 high and the cursor at Y 285, 305 >
        ' 300, so the tree scrolls down.
        If p.Y + 20 > treeFlags.Height Then
            SendMessage(treeFlags.Handle, &H115, 1, 1)
        ElseIf p.Y < 20 Then
            SendMessage(treeFlags.Handle, &H115, 0, 1)
        End If
    End Sub
    Private Sub frmFlagSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstTime Then
            FirstTime = False
            FillInLogTypes()
            ' The relabel happens after the tree is filled. btnExit_Click and the double-click
            ' handler read this button text to decide whether picker behaviour applies.
            If TypeSelection Then
                btnExit.Text = "Select"
                btnSelectNone.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the tree from scratch. It adds one folder per group in list order and, under each
    ''' folder, every log type whose GroupName equals that group's name. A log type whose GroupName
    ''' matches no group gets no node. Finally it selects the node named by SelectedLogType, or the
    ''' first root if none matched.
    ''' </summary>
    Public Sub FillInLogTypes()
        Dim log As clsDatabaseLogType
        treeFlags.Nodes.Clear()
        Dim db As clsDatabaseLogGroup
        Dim node, subnode, FoundNode, RootNode As TreeNode
        FoundNode = Nothing
        For Each db In p.DatabaseLogTypeGroups
            node = treeFlags.Nodes.Add(db.Name)
            node.ImageIndex = 0
            node.SelectedImageIndex = 0
            ' CurrentGroup defaults to the first group only when it has not already been set.
            If CurrentGroup = "" Then CurrentGroup = db.Name
            ' The "Group:" prefix tells a group preselection apart from a log type of the same
            ' name. AfterLabelEdit rejects names starting with "Group:", so the two cannot
            ' collide.
            If SelectedLogType = "Group:" & db.Name Then
                FoundNode = node
            End If
            For Each log In p.DatabaseLogTypes
                If log.GroupName = db.Name Then
                    subnode = node.Nodes.Add(log.Name)

                    subnode.ImageIndex = 1
                    subnode.SelectedImageIndex = 1
                    ' If more than one node matches, a later match overwrites an earlier one in
                    ' FoundNode.
                    If SelectedLogType = log.Name Then
                        FoundNode = subnode
                    End If
                End If
            Next
            ' A lone group is expanded fully; with more than one, the groups start collapsed.
            If p.DatabaseLogTypeGroups.Count = 1 Then node.ExpandAll()
        Next
        If FoundNode Is Nothing Then
            ' Needs at least one group to exist, which is why the delete handler refuses to remove
            ' the last root.
            treeFlags.SelectedNode = treeFlags.Nodes(0)
        Else
            treeFlags.SelectedNode = FoundNode
            FoundNode.EnsureVisible()
        End If

        ' Cleared so that afterwards SelectedLogType carries only the form's result.
        SelectedLogType = ""
        treeFlags.Focus()
    End Sub
    ''' <summary>
    ''' Saves the window state under the current user's registry key. Width and height are written
    ''' only when the window is not maximised, so the last normal size is kept. Values are stored as
    ''' strings such as "True" or "640".
    ''' </summary>
    Private Sub frmDatabaseLogTypes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim  regKey As Microsoft.Win32.RegistryKey

        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)

        If Me.WindowState = FormWindowState.Maximized Then
            regKey.SetValue("LogTypeWindowMaximised", CStr(True))
        Else
            regKey.SetValue("LogTypeWindowMaximised", CStr(False))
            regKey.SetValue("LogTypeWindowWidth", CStr(Me.Width))
            regKey.SetValue("LogTypeWindowHeight", CStr(Me.Height))

        End If
        regKey.Close()
      
    End Sub

    ''' <summary>
    ''' Escape closes the form, leaving SelectedLogType as it stands, which is empty after the tree
    ''' has been filled.
    ''' </summary>
    Private Sub frmDatabaseLogTypes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmDatabaseLogTypes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Undo.Clear()
    End Sub
       
    ''' <summary>
    ''' Starts in-place editing of the selected node's label. Validation and the rename itself
    ''' happen in treeFlags_AfterLabelEdit.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        'code for editing entries. deferred until we are sure the name doesnt already exist
        If treeFlags.SelectedNode Is Nothing Then Exit Sub

        treeFlags.SelectedNode.BeginEdit()

    End Sub
    ''' <summary>
    ''' Deletes the selected group or log type. A group can go only when it is empty and is not the
    ''' last root. A log type is refused while any LogToDatabase action in the project targets its
    ''' name. Only when every check passes is it removed from the list and the tree.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        'do checks for all these objects to ensure the group / type isnt in use

        If treeFlags.SelectedNode Is Nothing Then Exit Sub
        ' Matching throughout is by this node text, not by object identity.
        Dim LType As String = treeFlags.SelectedNode.Text
        Dim LTypeindex As Integer = 0

        If treeFlags.SelectedNode.ImageIndex = 0 Then 'its a group
            If treeFlags.SelectedNode.Nodes.Count > 0 Then
                MessageBox.Show("You cannot remove a group which contains log types", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Keeps at least one group so that FillInLogTypes and Button2_Click can fall back on
            ' Nodes(0).
            If treeFlags.Nodes.Count = 1 Then
                MessageBox.Show("You cannot remove all the log types", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Any answer but Yes, including No and Cancel, aborts the deletion.
            If MessageBox.Show("Are you sure you want to remove this log type group?", rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            LTypeindex = 0
            ' For Each gives no position, so the index is counted by hand. Exit For right after
            ' RemoveAt stops the loop before it would step through the changed collection.
            For Each lgtg As clsDatabaseLogGroup In p.DatabaseLogTypeGroups
                If lgtg.Name = LType Then
                    p.DatabaseLogTypeGroups.RemoveAt(LTypeindex)
                    Exit For
                End If
                LTypeindex += 1
            Next
            Dim RootNode As TreeNode = treeFlags.SelectedNode
            ' The selection is moved off the node before it is removed from the tree.
            treeFlags.SelectedNode = treeFlags.Nodes(0)
            treeFlags.Nodes.Remove(RootNode)
            Exit Sub
        End If

        If treeFlags.SelectedNode.ImageIndex = 1 Then 'its the log type
            If MessageBox.Show("Are you sure you want to remove this log type?", rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

            'startup actions
            For Each a As clsAction In Projects(CurrentProjectID).startupactions
                ' Each scan stops at the first use it finds and names where that use is. Nothing
                ' has been removed at this point, so an abort leaves the project unchanged.
                If a.Type = ActionTypes.LogToDatabase Then
                    If a.Target = LType Then
                        MessageBox.Show("Cannot remove - log type is currently in use in an action when the app starts", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            Next

            For Each  pmi As clsPebbleMenuItem In Projects(CurrentProjectID).PebbleMenus
                For Each a As clsAction In PMI.Actions
                    If a.Type = ActionTypes.LogToDatabase Then
                        If a.Target = LType Then
                            MessageBox.Show("Cannot remove - log type is currently in use in an action when the app starts", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If
                Next
            Next
            'WakeUpActions
            For Each a As clsAction In Projects(CurrentProjectID).WakeUpActions
                If a.Type = ActionTypes.LogToDatabase Then
                    If a.Target = LType Then
                        MessageBox.Show("Cannot remove - log type is currently in use in an action when the app wakes up", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            Next

            'number actions
            Dim n As clsNumberVariable
            Dim nca As clsNumberCustomAction
            ' Checks the actions inside each number variable's custom actions.
            For Each n In Projects(CurrentProjectID).numbers
                For Each nca In n.CustomActions
                    For Each a As clsAction In nca.Actions
                        If a.Type = ActionTypes.LogToDatabase Then
                            If a.Target = LType Then
                                MessageBox.Show("Cannot remove - log type is currently in use in a number custom action - number: " & n.Name, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        End If
                    Next
                Next
            Next
            'device feedback actions + condition actions
            For Each dev As clsDevice In Projects(CurrentProjectID).devices
                ' Checks each device's feedback action conditions, then its processor conditions,
                ' then each COM port's conditions.
                For Each ac In dev.ActionConditions
                    For Each a As clsAction In ac.Actions
                        If a.Type = ActionTypes.LogToDatabase Then
                            If a.Target = LType Then
                                MessageBox.Show("Cannot remove - log type is currently in use in a device feedback action condition - device" & dev.Name, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        End If
                    Next
                Next

                'processor code
                For Each ac In dev.LinkedProcessorActionConditions
                    For Each a As clsAction In ac.Actions
                        If a.Type = ActionTypes.LogToDatabase Then
                            If a.Target = LType Then
                                MessageBox.Show("Cannot remove - log type is currently in use in a device processor feedback action condition - device" & dev.Name, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        End If
                    Next
                Next
                'com port
                For Each p As clsComPortSettings In dev.ComPortSettings
                    For Each ac In p.ActionConditions
                        For Each a As clsAction In ac.Actions
                            If a.Type = ActionTypes.LogToDatabase Then
                                If a.Target = LType Then
                                    MessageBox.Show("Cannot remove - log type is currently in use in a COM Port feedback action condition - device" & dev.Name, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            End If
                        Next
                    Next
                Next
            Next

            For Each pge As clsPage In Projects(CurrentProjectID).pages
                'page load actions
                For Each a As clsAction In pge.StartupActions
                    If a.Type = ActionTypes.LogToDatabase Then
                        If a.Target = LType Then
                            MessageBox.Show("Cannot remove - log type is currently in use in an action on a page load event - page " & pge.Name, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If
                Next

                'button actions
                For Each o As clsPageObject In pge.Objects
                    If o.PortraitVisible Or o.LandscapeVisible Then 'only search visible pages which HAVE been designed - if its not visible it cannot cause an action to be run, unless a device feedback runs these actions - we will let it run for these cases
                        ' Each page object holds eight action lists, at indexes 0 to 7, and every
                        ' one of them is scanned.
                        For i = 0 To 7
                            'get actions
                            For Each a As clsAction In o.Actions(i)
                                If a.Type = ActionTypes.LogToDatabase Then
                                    If a.Target = LType Then
                                        MessageBox.Show("Cannot remove - log type is currently in use in an action - page " & pge.Name, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                End If
                            Next
                        Next
                    End If
                Next
            Next
            'remove the log type
            LTypeindex = 0
            ' Uses the same hand-counted index pattern as the group removal above.
            For Each lgt As clsDatabaseLogType In p.DatabaseLogTypes
                If lgt.Name = LType Then
                    p.DatabaseLogTypes.RemoveAt(LTypeindex)
                    Exit For
                Else
                    LTypeindex += 1
                End If
            Next

            Dim SubNode As TreeNode = treeFlags.SelectedNode
            ' The parent group becomes selected, so AfterSelect keeps CurrentGroup on that group.
            treeFlags.SelectedNode = treeFlags.SelectedNode.Parent
            treeFlags.Nodes.Remove(SubNode)
            Exit Sub

        End If

    End Sub
    ''' <summary>
    ''' Validates the new label and, on success, renames the entry in the project lists. Setting
    ''' CancelEdit leaves the old text in the tree. For a log type, every LogToDatabase action
    ''' target equal to the old name is rewritten. For a group, every log type's GroupName follows
    ''' the rename.
    ''' </summary>
    Private Sub treeFlags_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeFlags.AfterLabelEdit
        Dim lgt As clsDatabaseLogType

        ' e.Label is Nothing when the user ends an edit without typing. In VB, Nothing = "" is
        ' True, so that case is also cancelled here.
        If e.Label = "" Then
            e.CancelEdit = True
            Exit Sub
        End If

        ' Rejects reserved names: "NONE" in any letter case, and the single operator characters.
        If e.Label.ToUpper = "NONE" Or e.Label = "*" Or e.Label = "+" Or e.Label = "-" Or e.Label = "/" Then
            MessageBox.Show("Invalid name", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.CancelEdit = True
            Exit Sub
        End If


        ' An unchanged name ends the edit without touching the data.
        If e.Label = e.Node.Text Then
            e.CancelEdit = True
            Exit Sub
        End If
        ' The "Group:" prefix is reserved for group preselection in FillInLogTypes.
        If e.Label.IndexOf("Group:") = 0 Then 'illegal name
            e.CancelEdit = True
            Exit Sub
        End If

        If e.Label.ToUpper = "ALWAYS VISIBLE" Or e.Label.ToUpper = "NONE" Then
            MessageBox.Show("Invalid name", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.CancelEdit = True
            Exit Sub
        End If


        Dim NewName As String = e.Label
        ' The duplicate check is case-sensitive and compares only with other log types, not with
        ' group names.
        If e.Node.ImageIndex = 1 Then 'must be a log type
            For Each lgt In Projects(CurrentProjectID).databaselogtypes
                If lgt.Name = NewName Then
                    MessageBox.Show("That log type name already exists", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.CancelEdit = True
                    Exit Sub
                End If
            Next

            Dim PreviousName As String = e.Node.Text
            ' Renames the list entry before rewriting references. Example: renaming "Door" to
            ' "Entry" changes that entry, then every LogToDatabase action whose Target was "Door".
            For Each lgt In Projects(CurrentProjectID).databaselogtypes
                If lgt.Name = PreviousName Then
                    lgt.Name = NewName
                    Exit For
                End If
            Next

            'now check startup actions
            For Each a As clsAction In Projects(CurrentProjectID).startupactions
                If a.Type = ActionTypes.LogToDatabase Then
                    If a.Target = PreviousName Then
                        a.Target = NewName
                    End If
                End If
            Next
            For Each  pmi As clsPebbleMenuItem In Projects(CurrentProjectID).PebbleMenus
                For Each a As clsAction In PMI.Actions
                    If a.Type = ActionTypes.LogToDatabase Then
                        If a.Target = PreviousName Then
                            a.Target = NewName
                        End If
                    End If
                Next
            Next
          
            'WakeUpActions
            For Each a As clsAction In Projects(CurrentProjectID).WakeUpActions
                If a.Type = ActionTypes.LogToDatabase Then
                    If a.Target = PreviousName Then
                        a.Target = NewName
                    End If
                End If
            Next

            'number actions
            Dim n As clsNumberVariable
            Dim nca As clsNumberCustomAction
            For Each n In Projects(CurrentProjectID).numbers
                For Each nca In n.CustomActions
                    For Each a As clsAction In nca.Actions
                        If a.Type = ActionTypes.LogToDatabase Then
                            If a.Target = PreviousName Then
                                a.Target = NewName
                            End If
                        End If
                    Next
                Next
            Next
            'device feedback actions + condition actions
            Dim dev As clsDevice
            Dim ac As clsActionCondition
            For Each dev In Projects(CurrentProjectID).devices
                For Each ac In dev.ActionConditions
                    For Each a As clsAction In ac.Actions
                        If a.Type = ActionTypes.LogToDatabase Then
                            If a.Target = PreviousName Then
                                a.Target = NewName
                            End If
                        End If
                    Next
                Next

                'processor code
                For Each ac In dev.LinkedProcessorActionConditions
                    For Each a As clsAction In ac.Actions
                        If a.Type = ActionTypes.LogToDatabase Then
                            If a.Target = PreviousName Then
                                a.Target = NewName
                            End If
                        End If
                    Next
                Next
                'com port
                For Each p As clsComPortSettings In dev.ComPortSettings
                    For Each ac In p.ActionConditions
                        For Each a As clsAction In ac.Actions
                            If a.Type = ActionTypes.LogToDatabase Then
                                If a.Target = PreviousName Then
                                    a.Target = NewName
                                End If
                            End If
                        Next
                    Next
                Next


            Next

            Dim pge As clsPage
            Dim o As clsPageObject
            For Each pge In Projects(CurrentProjectID).pages
                'page load actions
                For Each a As clsAction In pge.StartupActions
                    If a.Type = ActionTypes.LogToDatabase Then
                        If a.Target = PreviousName Then
                            a.Target = NewName
                        End If
                    End If
                Next

                'button actions
                For Each o In pge.Objects
                    ' Unlike the delete check, the rename covers page objects whether they are
                    ' visible or not, so hidden objects keep matching references.
                    For i = 0 To 7
                        'get actions
                        For Each a As clsAction In o.Actions(i)
                            If a.Type = ActionTypes.LogToDatabase Then
                                If a.Target = PreviousName Then
                                    a.Target = NewName
                                End If
                            End If
                        Next
                    Next
                Next
            Next


        End If
        ' The duplicate check for groups compares only with other group names.
        If e.Node.ImageIndex = 0 Then 'must be a group
            For Each gr As clsDatabaseLogGroup In Projects(CurrentProjectID).databaselogtypegroups
                If gr.Name = NewName Then
                    MessageBox.Show("That group name already exists", rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    e.CancelEdit = True
                    Exit Sub
                End If
            Next

            ' Points CurrentGroup at the renamed group, so Button2_Click adds to it under its new
            ' name.
            CurrentGroup = NewName
            Dim PreviousName As String = e.Node.Text
            For Each gr As clsDatabaseLogGroup In Projects(CurrentProjectID).databaselogtypegroups
                If gr.Name = PreviousName Then
                    gr.Name = NewName
                    Exit For
                End If
            Next
            ' Every log type in the old group follows the rename, so FillInLogTypes would still
            ' place it under this group.
            For Each l As clsDatabaseLogType In Projects(CurrentProjectID).databaselogtypes
                If l.GroupName = PreviousName Then
                    l.GroupName = NewName
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Highlights the selected node by hand and restores the colours of the previously selected
    ''' node. It then sets CurrentGroup and shows the item's comment.
    ''' </summary>
    Private Sub treeFlags_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeFlags.AfterSelect
        treeFlags.SelectedNode = e.Node
        treeFlags.SelectedNode.BackColor = Color.LightBlue
        treeFlags.SelectedNode.ForeColor = Color.White
        If previousSelectedNOde IsNot Nothing Then
            previousSelectedNOde.BackColor = treeFlags.BackColor
            previousSelectedNOde.ForeColor = treeFlags.ForeColor
        End If
        previousSelectedNOde = treeFlags.SelectedNode
        If e.Node.ImageIndex = 0 Then
            CurrentGroup = e.Node.Text
            For Each gr As clsDatabaseLogGroup In p.DatabaseLogTypeGroups
                If gr.Name = e.Node.Text Then
                    ' Setting the text raises TextChanged, which writes the same comment back to
                    ' the selected item.
                    txtComment.Text = gr.Comment
                    Exit For
                End If
            Next
        End If
        If e.Node.ImageIndex = 1 Then
            ' A log type's group is the text of its parent folder.
            CurrentGroup = e.Node.Parent.Text
            For Each lgt As clsDatabaseLogType In p.DatabaseLogTypes
                If lgt.Name = e.Node.Text Then
                    txtComment.Text = lgt.Comment
                    Exit For
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Accepts TreeNode data only over a group folder, and selects that folder so DragDrop can read
    ''' the target from SelectedNode. e.X and e.Y are screen coordinates, so they are converted to
    ''' tree coordinates first.
    ''' </summary>
    Private Sub treeFlags_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeFlags.DragOver
        'only allow drag onto folders
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Dim treeview As TreeView = CType(sender, TreeView)
            Dim treenodeDragged As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            Dim treeNodeTarget As TreeNode = CType(sender, TreeView).GetNodeAt(CType(sender, TreeView).PointToClient(New Point(e.X, e.Y)))
            If treeNodeTarget IsNot Nothing AndAlso treeNodeTarget.ImageIndex() = 0 Then 'must be dropped on folder
                ' Selecting the folder raises AfterSelect, which updates CurrentGroup and the
                ' comment box during the drag.
                treeview.SelectedNode = treeNodeTarget
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End If

    End Sub

    Private Sub treeFlags_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeFlags.NodeMouseClick
    End Sub
    ''' <summary>
    ''' Writes the comment into the selected group or log type on every text change, matching the
    ''' item by node text.
    ''' </summary>
    Private Sub txtComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        If treeFlags.SelectedNode Is Nothing Then Exit Sub
        If treeFlags.SelectedNode.ImageIndex = 0 Then
            For Each gr As clsDatabaseLogGroup In p.DatabaseLogTypeGroups
                If gr.Name = treeFlags.SelectedNode.Text Then
                    gr.Comment = txtComment.Text
                    Exit For
                End If
            Next
        End If
        If treeFlags.SelectedNode.ImageIndex = 1 Then
            For Each lgt As clsDatabaseLogType In p.DatabaseLogTypes
                If lgt.Name = treeFlags.SelectedNode.Text Then
                    lgt.Comment = txtComment.Text
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Adds a group named "New Group n", using the smallest n from 1 upward that is not taken, then
    ''' starts editing its label. The GoTo restarts the scan because a name earlier in the list may
    ''' equal the new candidate. Example: with "New Group 2" listed before "New Group 1", the
    ''' candidate goes 1, then 2, then 3.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer = 1
again:
        For Each g As clsDatabaseLogGroup In p.DatabaseLogTypeGroups
            If g.Name = "New Group " & i.ToString Then
                i += 1
                GoTo again
            End If
        Next
        'new group not in use
        Dim NewGroup As New clsDatabaseLogGroup
        NewGroup.Name = "New Group " & i.ToString
        NewGroup.Comment = ""
        p.DatabaseLogTypeGroups.Add(NewGroup)
        Dim RootNode As TreeNode = treeFlags.Nodes.Add(NewGroup.Name)
        RootNode.ImageIndex = 0
        RootNode.SelectedImageIndex = 0

        RootNode.EnsureVisible()
        treeFlags.SelectedNode = RootNode
        ' If the user keeps the default name, AfterLabelEdit cancels at the unchanged check, but
        ' the group stays in the list.
        RootNode.BeginEdit()


    End Sub
   
    ''' <summary>
    ''' Adds a log type named "New Type n", with n counted up from 0, to CurrentGroup and starts
    ''' editing its label.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' If no group has been chosen yet, the first root is used.
        If CurrentGroup = "" Then
            CurrentGroup = treeFlags.Nodes(0).Text
            treeFlags.SelectedNode = treeFlags.Nodes(0)
        End If
        ' If a log type is selected, its parent group becomes the target, so the new node is added
        ' as a sibling.
        If treeFlags.SelectedNode.ImageIndex = 1 Then treeFlags.SelectedNode = treeFlags.SelectedNode.Parent
        Dim i As Integer = 0
again:
        For Each g As clsDatabaseLogType In p.DatabaseLogTypes
            If g.Name = "New Type " & i.ToString Then
                i += 1
                GoTo again
            End If
        Next
        'new type not in use
        Dim NewType As New clsDatabaseLogType
        ' GroupName comes from CurrentGroup, while the node goes under SelectedNode. AfterSelect
        ' keeps the two pointing at the same group.
        NewType.GroupName = CurrentGroup
        NewType.Name = "New Type " & i.ToString
        p.DatabaseLogTypes.Add(NewType)
        Dim RootNode As TreeNode = treeFlags.SelectedNode.Nodes.Add(NewType.Name)
        RootNode.ImageIndex = 1
        RootNode.SelectedImageIndex = 1
        treeFlags.SelectedNode = RootNode
        RootNode.EnsureVisible()
        RootNode.BeginEdit()


    End Sub

    ''' <summary>
    ''' In picker mode, returns the selected log type's name and refuses a group. Otherwise it
    ''' empties SelectedLogType before closing.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If btnExit.Text = "Select" Then
            If treeFlags.SelectedNode.ImageIndex = 0 Then
                MessageBox.Show("You must select a log type", "ERROR", MessageBoxButtons.OK)
                Exit Sub
            End If
            SelectedLogType = treeFlags.SelectedNode.Text
            Me.Close()
        Else
            SelectedLogType = ""
            Me.Close()
        End If
    End Sub
  
    ''' <summary>
    ''' Closes with DefaultSelection as the result.
    ''' </summary>
    Private Sub btnSelectNone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        SelectedLogType = DefaultSelection
        Me.Close()
    End Sub

    ''' <summary>
    ''' When the button reads "Done", the form is not a picker, so a double-click does nothing
    ''' extra. Otherwise it acts like clicking Select.
    ''' </summary>
    Private Sub treeFlags_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeFlags.NodeMouseDoubleClick
        If btnExit.Text = "Done" Then
            Exit Sub
        End If

        btnExit.PerformClick()
    End Sub

    ''' <summary>
    ''' Only log-type leaves can be dragged; group folders cannot. The Copy effect matches the one
    ''' treeFlags_DragOver grants.
    ''' </summary>
    Private Sub treeFlags_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeFlags.ItemDrag
        'set drag data and start drag operation
        Dim node As TreeNode = e.Item

        If node.ImageIndex = 1 Then
            DoDragDrop(e.Item, DragDropEffects.Copy)
        End If
    End Sub

    Private Sub treeFlags_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeFlags.DragLeave
    End Sub

    Private Sub treeFlags_DrawNode(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles treeFlags.DrawNode
    End Sub

    Private Sub PanelEx1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelEx1.Click

    End Sub
End Class
