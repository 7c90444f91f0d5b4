' Edits a project's text labels and the groups that hold them in a two-level tree, and also works
' as a picker that hands a chosen label or group back to the caller. Root nodes with image index 0
' are the groups in p.LabelGroups, and child nodes with image index 1 are the labels in p.Labels;
' handlers find the model object by matching a node's text against names. Edits made through the
' tree, text boxes, number box and check boxes are written into those project objects as they
' happen. Renames and deletes also walk the project's actions, conditions, driver components and
' page objects, either to carry the new name along or to refuse the delete. The caller sets p,
' SelectedLabel and the selection flags before showing the form; the first Activated builds the
' tree, and the result is read back from SelectedLabel after the form closes.
Imports Microsoft.Win32.Registry
Imports DevComponents.DotNetBar
Imports System.Runtime.InteropServices

Public Class frmLabelSetup
    ''' <summary>
    ''' Carries a value both in and out. Before showing, it holds a label name, or "Group:" plus a
    ''' group name, which FillInLabels selects and then clears to empty. After closing in picker
    ''' mode, it holds the chosen label name or the "Group:"-prefixed group name; closing with Done
    ''' leaves it empty.
    ''' </summary>
    Public SelectedLabel As String
    ''' <summary>
    ''' Project whose LabelGroups and Labels the form reads and changes in place; it must be set
    ''' before the form is first activated.
    ''' </summary>
    Public p As clsProject
    ''' <summary>
    ''' Makes the Activated handler lay out and fill the tree only on the first activation, not
    ''' every time the window regains focus.
    ''' </summary>
    Dim FirstTime As Boolean = True
    ''' <summary>
    ''' Last node given the manual highlight colours in AfterSelect, kept so its colours can be
    ''' restored when another node is selected.
    ''' </summary>
    Dim previousSelectedNOde As TreeNode = Nothing
    ''' <summary>
    ''' Name of the group that new labels go into. AfterSelect keeps it in step with the selection
    ''' and AfterLabelEdit with group renames; FillInLabels or Button2_Click set it to the first
    ''' group when it is empty.
    ''' </summary>
    Dim CurrentGroup As String = ""
    ''' <summary>
    ''' Either flag puts the form in picker mode, where the exit button reads Select and the None
    ''' button is shown. Only GroupSelection lets a group node be returned.
    ''' </summary>
    Public LabelSelection As Boolean = False
    Public GroupSelection As Boolean = False
    ''' <summary>
    ''' Value handed back in SelectedLabel when the None button closes the form.
    ''' </summary>
    Public DefaultSelection As String = ""

    ''' <summary>
    ''' Win32 SendMessage, used by DragScroll to post WM_VSCROLL to the tree; the window handle is
    ''' passed as IntPtr and both message parameters as plain integers.
    ''' </summary>
    Private Declare Ansi Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Keeps each label's ProcessorLink in step with the check boxes. Setting a child's Checked
    ''' here raises AfterCheck again for that child, so the label branch below runs once per child
    ''' as the cascade proceeds.
    ''' </summary>
    Private Sub treeLabels_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles treeLabels.AfterCheck
        ' Selecting the toggled node keeps the highlight and the detail fields on the node whose
        ' check just changed.
        treeLabels.SelectedNode = e.Node
        ' Checking a group links every label whose GroupName matches the group and checks each of
        ' its child nodes.
        If e.Node.ImageIndex = 0 And e.Node.Checked Then
            For Each label As clsTextVariable In p.Labels
                If label.GroupName = e.Node.Text Then
                    label.ProcessorLink = True
                End If
            Next
            For Each t As TreeNode In e.Node.Nodes
                t.Checked = True
            Next
        End If
        ' An unchecked group clears its children only when all of them were still checked, which
        ' is the case when the user unchecks the group itself. CheckForCheckedGroups unchecks a
        ' group only after finding an unchecked child, so that uncheck leaves the remaining
        ' children and their links alone.
        If e.Node.ImageIndex = 0 And Not e.Node.Checked Then
            Dim BeenChanged As Boolean = True
            For Each t As TreeNode In e.Node.Nodes
                If t.Checked = False Then
                    BeenChanged = False
                End If
            Next
            If BeenChanged Then
                For Each label As clsTextVariable In p.Labels
                    If label.GroupName = e.Node.Text Then
                        label.ProcessorLink = False
                    End If
                Next
                For Each t As TreeNode In e.Node.Nodes
                    t.Checked = False
                Next
            End If
        End If
        ' For a label node, only the first label with the node's name has its ProcessorLink
        ' updated.
        If e.Node.ImageIndex = 1 Then
            For Each label As clsTextVariable In p.Labels
                If label.Name = e.Node.Text Then
                    label.ProcessorLink = e.Node.Checked
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Moves a dragged label into the group under the cursor. Only label nodes are dragged (see
    ''' ItemDrag), and the target is the tree's selected node, which treeLabels_DragOver set to the
    ''' group being hovered.
    ''' </summary>
    Private Sub treeLabels_DragDrop(sender As Object, _
            e As System.Windows.Forms.DragEventArgs) Handles treeLabels.DragDrop
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = False Then Exit Sub

        Dim treeView As TreeView = CType(sender, TreeView)
        Dim node As TreeNode = CType(e.Data.GetData( _
                                "System.Windows.Forms.TreeNode"), TreeNode)
        Dim selectedNode As TreeNode = treeView.SelectedNode
        ' When the selected node is a label, the drop changes nothing. Otherwise the moved node
        ' keeps its check state, and CheckForCheckedGroups then recomputes every group's mark so
        ' that both the old and the new group reflect their members.
        If selectedNode.ImageIndex = 0 Then
            For Each label As clsTextVariable In p.Labels
                If label.Name = node.Text Then
                    label.GroupName = selectedNode.Text
                    ' The node is detached from its old group before it is re-added, because a
                    ' TreeNode can belong to only one collection at a time.
                    node.Remove()
                    selectedNode.Nodes.Add(node)
                    selectedNode.Expand()
                    node.EnsureVisible()
                    treeLabels.SelectedNode = node
                    Exit For
                End If
            Next
        End If
        CheckForCheckedGroups()
    End Sub
    ''' <summary>
    ''' Second DragOver handler; it scrolls the tree while a label is dragged near its top or bottom
    ''' edge. With a tree 300 pixels high, a cursor at y = 285 gives 305 &gt; 300 and scrolls one
    ''' line down, a cursor at y = 15 scrolls one line up, and anywhere between sends nothing.
    ''' </summary>
    Private Sub DragScroll(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles treeLabels.DragOver
        Dim pt As Point
        Dim intWPARAM As Integer
        Dim intLPARAM As Integer

        'Assign default scroll direction
        intWPARAM = 1
        ' A wParam of 1 is the SB_LINEDOWN code, and 0, set below for the top edge, is SB_LINEUP,
        ' so each message scrolls the tree by one line.
        intLPARAM = 1

        'Make sure the cursor is on the TreeView control.
        pt = treeLabels.PointToClient(Cursor.Position)
        'Find out if the cursor is near the top or bottom of the TreeView control.
        'If it is, change the scroll direction. Adjust 20 to a greater
        'value to make scrolling faster, or adjust to a lesser value to slow
        'the scrolling speed.
        If pt.Y + 20 > treeLabels.Height Then
            'Using the WM_VSCROLL message is necessary here to scroll the 
            'treeview, instead of the .NET method because the .NET method requires
            'an event (such as keydown) to initiate scrolling, and exiting a for each loop
            'prevents an event from firing; the WM_VSCROLL message doesn't rely on
            'an event.
            SendMessage(treeLabels.Handle, 277, intWPARAM, intLPARAM)
            'Constant value 277 corresponds to the WM_VSCROLL value.
            'This handles downward scrolling.

        ElseIf pt.Y < 20 Then
            'When the node is moved near the top of the treeview control, reverse
            'the scroll direction.
            intWPARAM = 0
            SendMessage(treeLabels.Handle, 277, intWPARAM, intLPARAM)
            'This handles upward scrolling.
        End If
    End Sub
    ''' <summary>
    ''' Everything here runs once, on the first activation. FillInLabels clears and rebuilds the
    ''' nodes, so running it again on each focus change would reset the user's expansion and
    ''' selection.
    ''' </summary>
    Private Sub frmLabelSetup_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        If FirstTime = True Then
            FirstTime = False
            ' Lays the four buttons out edge to edge in the order Button3, Button2, Button4,
            ' Button1, each starting at the right edge of the one before; Button3 keeps its
            ' designer position.
            Button2.Left = Button3.Left + Button3.Width
            Button4.Left = Button2.Left + Button2.Width
            Button1.Left = Button4.Left + Button4.Width
            ' The processor controls appear whenever the processor feature is on. Tree check
            ' boxes, and with them ProcessorLink editing, appear only when the project also has at
            ' least one processor device that is not deleted.
            If JALNERO_PROCESSOR_ENABLED = True Then
                numProcessorID.Visible = True
                lblProcessorID.Visible = True
                Button5.Visible = True
                chkGraphable.Visible = True
                ' dev is late-bound, so DeviceType and Deleted are resolved at run time on
                ' whatever objects p.Devices holds.
                For Each dev As Object In p.Devices
                    If dev.DeviceType = DeviceTypes.JalneRo_Processor And dev.Deleted = False Then
                        treeLabels.CheckBoxes = True
                        Exit For
                    End If
                Next
            End If
            ' The tree is filled before group marks are derived from their children, and the
            ' picker mode is applied last by setting the exit button's text. btnExit_Click and the
            ' double-click handler later read that text back to tell the two modes apart.
            FillInLabels()
            CheckForCheckedGroups()
            If LabelSelection Or GroupSelection Then
                btnExit.Text = rm.GetString("StringSelect")
                btnSelectNone.Visible = True
            Else
                btnExit.Text = rm.GetString("Done")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Derives each group's check mark from its children: checked when every child is checked,
    ''' unchecked as soon as one child is not. Groups with no children keep whatever mark they had.
    ''' Setting g.Checked raises AfterCheck for the group; True there links all of the group's
    ''' labels, and False never cascades because a child is unchecked.
    ''' </summary>
    Public Sub CheckForCheckedGroups()
        For Each g As TreeNode In treeLabels.Nodes
            If g.Nodes.Count > 0 Then
                Dim BeenChanged As Boolean = True
                For Each t As TreeNode In g.Nodes
                    If t.Checked = False Then
                        BeenChanged = False
                        Exit For
                    End If
                Next
                If BeenChanged Then
                    g.Checked = True
                Else
                    g.Checked = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from p, with one root per group in p.LabelGroups order and, under it,
    ''' every label whose GroupName equals that group's name. A label that names no existing group
    ''' is not shown. Labels with ProcessorLink start checked. The node to select is matched from
    ''' SelectedLabel, either as "Group:" plus a group name or as a plain label name.
    ''' </summary>
    Public Sub FillInLabels()
        treeLabels.Nodes.Clear()
        Dim SelectedNode As TreeNode = Nothing
        For Each g As clsFlagGroup In p.LabelGroups
            Dim t As TreeNode = treeLabels.Nodes.Add(g.Name)
            t.ImageIndex = 0
            t.SelectedImageIndex = 0
            ' Only the first group becomes the current group, and only when no current group is
            ' set yet.
            If CurrentGroup = "" Then
                CurrentGroup = g.Name
            End If
            If SelectedLabel = "Group:" & g.Name Then
                SelectedNode = t
            End If
            For Each item As clsTextVariable In p.Labels
                If item.GroupName = g.Name Then
                    Dim MyNode As TreeNode = t.Nodes.Add(item.Name)
                    MyNode.ImageIndex = 1
                    MyNode.SelectedImageIndex = 1
                    If item.ProcessorLink = True Then
                        MyNode.Checked = True
                    End If
                    If SelectedLabel = item.Name Then
                        SelectedNode = MyNode
                    End If
                End If
            Next
            ' Groups are expanded fully only when there is exactly one of them; with several,
            ' EnsureVisible below opens just the path to the selected node.
            If p.LabelGroups.Count = 1 Then
                t.ExpandAll()
            End If

        Next
        ' With no match the first root is selected, so at least one group must exist when this
        ' runs; Button1_Click refuses to remove the last group.
        If SelectedNode Is Nothing Then
            treeLabels.SelectedNode = treeLabels.Nodes(0)
        Else
            treeLabels.SelectedNode = SelectedNode
            SelectedNode.EnsureVisible()
        End If

        ' SelectedLabel is consumed here, which frees it to carry the result back out when the
        ' form closes.
        SelectedLabel = ""
        treeLabels.Focus()
    End Sub

    ''' <summary>
    ''' Saves the window state under the current user's registry key each time the form closes. The
    ''' size is written only when the window is not maximized, so the remembered normal size is not
    ''' replaced by the maximized one. All values are stored as strings.
    ''' </summary>
    Private Sub frmLabelSetup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
           ("SOFTWARE\\JalneRo\\PadDesigner", True)
        If Me.WindowState = FormWindowState.Maximized Then
            key.SetValue("LabelWindowMaximised", True.ToString)
        Else
            key.SetValue("LabelWindowMaximised", False.ToString)
            key.SetValue("LabelWindowWidth", Me.Width.ToString)
            key.SetValue("LabelWindowHeight", Me.Height.ToString)
        End If
        key.Close()

    End Sub

    ''' <summary>
    ''' Starts in-place renaming of the selected node; treeLabels_AfterLabelEdit validates the new
    ''' name and carries it into the model.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If treeLabels.SelectedNode Is Nothing Then Exit Sub
        treeLabels.SelectedNode.BeginEdit()
    End Sub

    ''' <summary>
    ''' Removes the selected group or label after a Yes to the confirmation. A group can be removed
    ''' only when it holds no labels and is not the last group, so FillInLabels and Button2_Click
    ''' still find a first group. The model object is removed by the index of its first name match.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If treeLabels.SelectedNode Is Nothing Then Exit Sub

        Dim Node2Delete As TreeNode
        Dim NodeLabelName As String = treeLabels.SelectedNode.Text
        Dim i As Integer = 0
        Dim ComponentsToClear As New List(Of clsCentroDriverComponent)

        If treeLabels.SelectedNode.ImageIndex = 0 Then
            If treeLabels.SelectedNode.Nodes.Count > 0 Then
                MessageBox.Show(rm.GetString("String783"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If treeLabels.Nodes.Count = 1 Then
                MessageBox.Show(rm.GetString("String784"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If MessageBox.Show(rm.GetString("String785"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            ' The loop exits right after RemoveAt, so the For Each does not go on over the changed
            ' list.
            i = 0
            For Each guy As clsFlagGroup In p.LabelGroups
                If guy.Name = NodeLabelName Then
                    p.LabelGroups.RemoveAt(i)
                    Exit For
                End If
                i = i + 1
            Next
            ' Selection moves to the first root before the node is removed. The group had no
            ' children, so no label state changes.
            Node2Delete = treeLabels.SelectedNode
            treeLabels.SelectedNode = treeLabels.Nodes(0)
            treeLabels.Nodes.Remove(Node2Delete)
            CheckForCheckedGroups()
            Exit Sub
        End If

        ' Every reference is checked before anything is removed. The first reference found refuses
        ' the delete and names where the label is used, so a refused delete leaves the label list
        ' unchanged. Driver component assignments do not block the delete; they are set to empty
        ' once nothing has refused it.
        If treeLabels.SelectedNode.ImageIndex = 1 Then
            If MessageBox.Show(rm.GetString("String786"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            'check for label action links for startup and wakeup actions
            For Each startupaction As clsAction In Projects.Item(CurrentProjectID).startupactions
                ' Only SendVirtualLabelCommand actions name a label, in their Target; actions of
                ' other types are not compared.
                If startupaction.Type = ActionTypes.SendVirtualLabelCommand Then
                    If startupaction.Target = NodeLabelName Then
                        MessageBox.Show(rm.GetString("String788"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            Next
            For Each mnu As clsPebbleMenuItem In Projects.Item(CurrentProjectID).PebbleMenus
                For Each a As clsAction In mnu.Actions
                    If a.Type = ActionTypes.SendVirtualLabelCommand Then
                        If a.Target = NodeLabelName Then
                            MessageBox.Show(rm.GetString("String1132"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If
                Next
            Next
            For Each startupaction As clsAction In Projects.Item(CurrentProjectID).WakeUpActions
                If startupaction.Type = ActionTypes.SendVirtualLabelCommand Then
                    If startupaction.Target = NodeLabelName Then
                        MessageBox.Show(rm.GetString("String787"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            Next
            'check for label in custom actions
            For Each n As clsNumberVariable In Projects(CurrentProjectID).numbers
                For Each nca As clsNumberCustomAction In n.CustomActions
                    For Each a As clsAction In nca.Actions
                        If a.Type = ActionTypes.SendVirtualLabelCommand Then
                            If a.Target = NodeLabelName Then
                                ' The refusal message names the number variable whose custom
                                ' action uses the label.
                                MessageBox.Show(rm.GetString("String666") & " " & n.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        End If
                    Next
                Next
            Next
            'check for label in timed macros
            'check for label in link trigger conditions or actions
            For Each d As clsDevice In Projects(CurrentProjectID).devices
                For Each tm As clsTimedMacro In d.TimedMacros
                    For Each a As clsAction In tm.Actions
                        If a.Type = ActionTypes.SendVirtualLabelCommand Then
                            If a.Target = NodeLabelName Then
                                MessageBox.Show(rm.GetString("String668") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        End If
                    Next
                    For Each vc As clsVariableCondition In tm.VariableConditions
                        ' A variable condition refers to a label only when its TypeOfVariable is
                        ' Label, so a number with the same name does not block the delete.
                        If vc.TypeOfVariable = VariableType.Label And vc.Name = NodeLabelName Then
                            MessageBox.Show(rm.GetString("String668") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    Next
                Next
                For Each c As clsCentroDriverComponent In d.CentroDriverComponents
                    If c.Type = VariableType.Label And c.AssignedVariable = NodeLabelName Then
                        ComponentsToClear.Add(c)
                    End If
                Next
                ' Action conditions are late-bound here. A condition blocks the delete when its
                ' own label field names the label, or when one of its actions targets it. Its
                ' actions are inspected only when the condition's label differs, which lets the
                ' two cases show different messages.
                For Each a As Object In d.ActionConditions
                    If a.label = NodeLabelName Then
                        MessageBox.Show(rm.GetString("String667") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else
                        For Each action As clsAction In a.Actions
                            If action.Type = ActionTypes.SendVirtualLabelCommand Then
                                If action.Target = NodeLabelName Then
                                    MessageBox.Show(rm.GetString("String668") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                Next
                For Each a As Object In d.LinkedProcessorActionConditions
                    If a.label = NodeLabelName Then
                        MessageBox.Show(rm.GetString("String669") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else
                        For Each action As clsAction In a.Actions
                            If action.Type = ActionTypes.SendVirtualLabelCommand Then
                                If action.Target = NodeLabelName Then
                                    MessageBox.Show(rm.GetString("String669") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                Next
                For Each cps As clsComPortSettings In d.ComPortSettings
                    For Each comp As clsCentroDriverComponent In cps.CentroDriverComponents
                        If comp.Type = VariableType.Label And comp.AssignedVariable = NodeLabelName Then
                            ComponentsToClear.Add(comp)
                        End If
                    Next
                    For Each a As Object In cps.ActionConditions
                        If a.label = NodeLabelName Then
                            MessageBox.Show(rm.GetString("String670") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        Else
                            For Each action As clsAction In a.Actions
                                If action.Type = ActionTypes.SendVirtualLabelCommand Then
                                    If action.Target = NodeLabelName Then
                                        MessageBox.Show(rm.GetString("String670") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Exit Sub
                                    End If
                                End If
                            Next
                        End If
                    Next
                Next
            Next
            ' On pages, startup actions always count, but page objects count only when visible in
            ' portrait or landscape. A hidden object's text, image or web-view binding and its
            ' actions do not block the delete.
            For Each pg As clsPage In Projects(CurrentProjectID).pages
                For Each a As clsAction In pg.StartupActions
                    If a.Type = ActionTypes.SendVirtualLabelCommand Then
                        If a.Target = NodeLabelName Then
                            MessageBox.Show(rm.GetString("String671") & " " & pg.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If
                Next
                For Each po As clsPageObject In pg.Objects
                    If po.PortraitVisible Or po.LandscapeVisible Then
                        If po.TextLabelVariable = NodeLabelName Then
                            MessageBox.Show(rm.GetString("String789") & pg.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        If po.ImageLabelVariable = NodeLabelName Then
                            MessageBox.Show(rm.GetString("String790") & pg.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        If po.WebViewLabelVariable = NodeLabelName Then
                            MessageBox.Show(rm.GetString("String791") & pg.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        ' Each page object is searched through action lists 0 to 7. The counter i
                        ' is the variable declared at the top of the method.
                        For i = 0 To 7
                            For Each action As clsAction In po.Actions(i)
                                If action.Type = ActionTypes.SendVirtualLabelCommand Then
                                    If action.Target = NodeLabelName Then
                                        MessageBox.Show(rm.GetString("String673") & " " & pg.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Exit Sub
                                    End If
                                End If
                            Next
                        Next
                    End If
                Next
            Next
            ' This point is reached only when no reference refused the delete. Driver components
            ' bound to the label are emptied, then the label is removed by the index of its first
            ' name match.
            For Each c As clsCentroDriverComponent In ComponentsToClear
                c.AssignedVariable = ""
            Next
            i = 0
            For Each label As clsTextVariable In p.Labels
                If label.Name = NodeLabelName Then
                    p.Labels.RemoveAt(i)
                    Exit For
                End If
                i = i + 1
            Next

            ' The parent group is selected before the node goes. Group marks are recomputed
            ' because the removed label may have been the group's only unchecked child.
            Node2Delete = treeLabels.SelectedNode
            treeLabels.SelectedNode = treeLabels.SelectedNode.Parent
            treeLabels.Nodes.Remove(Node2Delete)
            CheckForCheckedGroups()

        End If

    End Sub

    ''' <summary>
    ''' Validates an in-place rename and, when it is accepted, carries the new name into the model
    ''' and its references. Setting CancelEdit restores the old node text, so the tree and the model
    ''' still agree after any rejection.
    ''' </summary>
    Private Sub treeLabels_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles treeLabels.AfterLabelEdit

        ' A null label means the edit ended with no change, so nothing is done and the node keeps
        ' its text.
        If e.Label Is Nothing Then Exit Sub
        If e.Node Is Nothing Then
            e.CancelEdit = True
            Exit Sub
        End If
        If e.Label = "" Then
            e.CancelEdit = True
            Exit Sub
        End If
        ' Brackets and braces are refused anywhere in a name; the reserved words and single
        ' operator characters below show the same message.
        If e.Label.Contains("[") Or _
           e.Label.Contains("]") Or _
           e.Label.Contains("{") Or _
           e.Label.Contains("}") Then

            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.CancelEdit = True
            Exit Sub
        End If
        If e.Label.ToUpper = "NONE" Or _
            e.Label = "*" Or _
            e.Label = "+" Or _
            e.Label = "-" Or _
            e.Label = "/" Then

            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.CancelEdit = True
            Exit Sub
        End If
        ' Keeping the same name counts as no edit.
        If e.Label = e.Node.Text Then
            e.CancelEdit = True
            Exit Sub
        End If
        ' A name beginning with "Group:" is refused without a message, because that prefix is how
        ' SelectedLabel marks a group rather than a label.
        If e.Label.IndexOf("Group:") = 0 Then
            e.CancelEdit = True
            Exit Sub
        End If
        ' "ALWAYS VISIBLE" is refused in any letter case, since it is compared in upper case;
        ' "NONE" was already caught above.
        If e.Label.ToUpper = "ALWAYS VISIBLE" Or e.Label.ToUpper = "NONE" Then
            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.CancelEdit = True
            Exit Sub
        End If
        ' For a label, the new name must not match any existing label; this check reads the list
        ' in Projects rather than p.
        Dim x As String = e.Label
        If e.Node.ImageIndex = 1 Then
            For Each label As clsTextVariable In Projects.Item(CurrentProjectID).labels
                If label.Name = x Then
                    MessageBox.Show(rm.GetString("String674"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.CancelEdit = True
                    Exit Sub
                End If
            Next
            ' z holds the old name. The references below are rewritten from z to x and cover the
            ' same kinds that Button1_Click checks before deleting. Unlike that check, page
            ' objects are rewritten whatever their visibility, and a Target changes only on
            ' SendVirtualLabelCommand actions.
            Dim z As String = e.Node.Text
            For Each label As clsTextVariable In Projects.Item(CurrentProjectID).labels
                If label.Name = z Then
                    label.Name = x
                    Exit For
                End If
            Next
            'check for label action links for startup and wakeup actions
            For Each startupaction As clsAction In Projects.Item(CurrentProjectID).startupactions
                If startupaction.Type = ActionTypes.SendVirtualLabelCommand Then
                    If startupaction.Target = z Then
                        startupaction.Target = x
                    End If
                End If
            Next
            For Each mnu As clsPebbleMenuItem In Projects.Item(CurrentProjectID).PebbleMenus
                For Each a As clsAction In mnu.Actions
                    If a.Type = ActionTypes.SendVirtualLabelCommand Then
                        If a.Target = z Then
                            a.Target = x
                        End If
                    End If
                Next
            Next
            For Each startupaction As clsAction In Projects.Item(CurrentProjectID).WakeUpActions
                If startupaction.Type = ActionTypes.SendVirtualLabelCommand Then
                    If startupaction.Target = z Then
                        startupaction.Target = x
                    End If
                End If
            Next
            'check for label in custom actions
            For Each n As clsNumberVariable In Projects(CurrentProjectID).numbers
                For Each nca As clsNumberCustomAction In n.CustomActions
                    For Each a As clsAction In nca.Actions
                        If a.Type = ActionTypes.SendVirtualLabelCommand Then
                            If a.Target = z Then
                                a.Target = x
                            End If
                        End If
                    Next
                Next
            Next
            'check for label in timed macros
            'check for label in link trigger conditions or actions
            For Each d As clsDevice In Projects(CurrentProjectID).devices
                ' A driver component is rewritten only when it is bound to a label, so a number
                ' component with the same name keeps its binding.
                For Each c As clsCentroDriverComponent In d.CentroDriverComponents
                    If c.Type = VariableType.Label And c.AssignedVariable = z Then
                        c.AssignedVariable = x
                    End If
                Next
                For Each tm As clsTimedMacro In d.TimedMacros
                    For Each a As clsAction In tm.Actions
                        If a.Type = ActionTypes.SendVirtualLabelCommand Then
                            If a.Target = z Then
                                a.Target = x
                            End If
                        End If
                    Next
                    For Each vc As clsVariableCondition In tm.VariableConditions
                        If vc.TypeOfVariable = VariableType.Label And vc.Name = z Then
                            vc.Name = x
                        End If
                    Next
                Next
                ' Action conditions are typed as clsActionCondition here; both the condition's own
                ' Label and its actions' targets are updated.
                For Each c As clsActionCondition In d.ActionConditions
                    If c.Label = z Then c.Label = x
                    For Each action As clsAction In c.Actions
                        If action.Type = ActionTypes.SendVirtualLabelCommand Then
                            If action.Target = z Then
                                action.Target = x
                            End If
                        End If
                    Next
                Next
                For Each c As clsActionCondition In d.LinkedProcessorActionConditions
                    If c.Label = z Then c.Label = x
                    For Each action As clsAction In c.Actions
                        If action.Type = ActionTypes.SendVirtualLabelCommand Then
                            If action.Target = z Then
                                action.Target = x
                            End If
                        End If
                    Next
                Next
                For Each cps As clsComPortSettings In d.ComPortSettings
                    For Each comp As clsCentroDriverComponent In cps.CentroDriverComponents
                        If comp.Type = VariableType.Label And comp.AssignedVariable = z Then
                            comp.AssignedVariable = x
                        End If
                    Next
                    For Each c As clsActionCondition In cps.ActionConditions
                        If c.Label = z Then c.Label = x
                        For Each action As clsAction In c.Actions
                            If action.Type = ActionTypes.SendVirtualLabelCommand Then
                                If action.Target = z Then
                                    action.Target = x
                                End If
                            End If
                        Next
                    Next
                Next
            Next
            ' Inside this loop p is the page, which hides the form's project field p.
            For Each p As clsPage In Projects(CurrentProjectID).pages
                For Each a As clsAction In p.StartupActions
                    If a.Type = ActionTypes.SendVirtualLabelCommand Then
                        If a.Target = z Then
                            a.Target = x
                        End If
                    End If
                Next
                For Each po As clsPageObject In p.Objects
                    If po.TextLabelVariable = z Then
                        po.TextLabelVariable = x
                    End If
                    If po.ImageLabelVariable = z Then
                        po.ImageLabelVariable = x
                    End If
                    If po.WebViewLabelVariable = z Then
                        po.WebViewLabelVariable = x
                    End If
                    For i As Integer = 0 To 7
                        For Each action As clsAction In po.Actions(i)
                            If action.Type = ActionTypes.SendVirtualLabelCommand Then
                                If action.Target = z Then
                                    action.Target = x
                                End If
                            End If
                        Next
                    Next
                Next
            Next
        End If

        ' For a group, the new name must not match any existing group. CurrentGroup follows the
        ' rename so labels added next go into the renamed group. Every label's GroupName is
        ' rewritten too, because labels are tied to their group only by that name.
        If e.Node.ImageIndex = 0 Then

            'check for duplicate group names
            For Each group As clsFlagGroup In Projects.Item(CurrentProjectID).labelgroups
                If group.Name = x Then
                    MessageBox.Show(rm.GetString("String675"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.CancelEdit = True
                    Exit Sub
                End If
            Next

            CurrentGroup = x
            Dim z As String = e.Node.Text
            For Each group As clsFlagGroup In Projects.Item(CurrentProjectID).labelgroups
                If group.Name = z Then
                    group.Name = x
                    Exit For
                End If
            Next
            For Each label As clsTextVariable In Projects.Item(CurrentProjectID).labels
                If label.GroupName = z Then
                    label.GroupName = x
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected node light blue on white text and restores the previously marked node to
    ''' the tree's own colours, then switches the detail panel between group and label.
    ''' </summary>
    Private Sub treeLabels_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles treeLabels.AfterSelect
        treeLabels.SelectedNode = e.Node
        treeLabels.SelectedNode.BackColor = Color.LightBlue
        treeLabels.SelectedNode.ForeColor = Color.White
        If Not previousSelectedNOde Is Nothing Then
            previousSelectedNOde.BackColor = treeLabels.BackColor
            previousSelectedNOde.ForeColor = treeLabels.ForeColor
        End If
        previousSelectedNOde = treeLabels.SelectedNode
        ' Selecting a group hides the default value and processor fields, shows the group's
        ' comment, and makes this group current.
        If e.Node.ImageIndex = 0 Then
            Label2.Visible = False
            txtDefaultValue.Visible = False
            CurrentGroup = e.Node.Text
            numProcessorID.Visible = False
            lblProcessorID.Visible = False
            Button5.Visible = False
            For Each group As clsFlagGroup In p.LabelGroups
                If group.Name = e.Node.Text Then
                    txtComment.Text = group.Comment
                    Exit For
                End If
            Next
        End If
        ' Selecting a label shows the label fields, and the processor fields only when that
        ' feature is on, and makes the parent group current. Assigning the boxes below raises
        ' their change handlers, which write the same values back to this label because the
        ' selection has already moved.
        If e.Node.ImageIndex = 1 Then
            Label2.Visible = True
            txtDefaultValue.Visible = True
            If JALNERO_PROCESSOR_ENABLED = True Then
                numProcessorID.Visible = True
                lblProcessorID.Visible = True
                Button5.Visible = True
            End If
            CurrentGroup = e.Node.Parent.Text
            For Each label As clsTextVariable In p.Labels
                If label.Name = e.Node.Text Then
                    txtComment.Text = label.Comment
                    txtDefaultValue.Text = label.DefaultValue
                    ' numProcessorID.Value must accept the stored ProcessorID; a value outside the
                    ' control's Minimum and Maximum raises an exception.
                    numProcessorID.Value = label.ProcessorID
                    chkGraphable.Checked = label.Graphable

                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Allows a drop only over a group node and selects that group as the hover target, which
    ''' DragDrop reads back through SelectedNode. Over a label or over empty space the effect is
    ''' None.
    ''' </summary>
    Private Sub treeLabels_DragOver(sender As Object, _
    e As System.Windows.Forms.DragEventArgs) Handles treeLabels.DragOver
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = False Then Exit Sub

        Dim tree As TreeView = CType(sender, TreeView)
        Dim selNode As TreeNode = CType(e.Data.GetData( _
                                "System.Windows.Forms.TreeNode"), TreeNode)


        Dim treeView As TreeView = CType(sender, TreeView)
        ' The screen coordinates.
        Dim pt As Point = New Point(e.X, e.Y)
        ' The TreeView's coordinates.
        Dim formP As Point = treeView.PointToClient(pt)

        Dim node As TreeNode = tree.GetNodeAt(formP)

        If Not (node Is Nothing) Then
            If (node.ImageIndex = 0) Then
                tree.SelectedNode = node
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub treeLabels_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles treeLabels.NodeMouseClick

    End Sub

    ''' <summary>
    ''' Writes the comment box into the selected group or label on every change, matched by the
    ''' node's text.
    ''' </summary>
    Private Sub txtComment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtComment.TextChanged
        If treeLabels.SelectedNode Is Nothing Then Exit Sub
        If treeLabels.SelectedNode.ImageIndex = 0 Then
            For Each _group As clsFlagGroup In p.LabelGroups
                If _group.Name = treeLabels.SelectedNode.Text Then
                    _group.Comment = txtComment.Text
                    Exit For
                End If
            Next
        End If
        If treeLabels.SelectedNode.ImageIndex = 1 Then
            For Each label As clsTextVariable In p.Labels
                If label.Name = treeLabels.SelectedNode.Text Then
                    label.Comment = txtComment.Text
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds a group named from resource String676 plus a number, starting at 1 and taking the first
    ''' number no group uses. GoTo restarts the scan after each collision, so with groups numbered 1
    ''' and 2 the scan runs three times and picks 3. The new node is selected and put into edit so
    ''' it can be renamed at once.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim x2 As Integer = 1
LOOP9:  For Each group As clsFlagGroup In p.LabelGroups
            If group.Name = rm.GetString("String676") & " " & x2.ToString Then
                x2 = x2 + 1
                GoTo LOOP9
            End If
        Next
        Dim group1 As New clsFlagGroup
        group1.Name = rm.GetString("String676") & " " & x2.ToString
        group1.Comment = ""
        p.LabelGroups.Add(group1)
        Dim node As TreeNode = treeLabels.Nodes.Add(group1.Name)
        node.ImageIndex = 0
        node.SelectedImageIndex = 0
        node.EnsureVisible()
        treeLabels.SelectedNode = node
        node.BeginEdit()
    End Sub

    ''' <summary>
    ''' Adds a label to the current group with a generated name and the next free processor ID, then
    ''' starts renaming it.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' With no current group the first group is used, which requires at least one group to
        ' exist.
        If CurrentGroup = "" Then
            CurrentGroup = treeLabels.Nodes.Item(0).Text
            treeLabels.SelectedNode = treeLabels.Nodes.Item(0)
        End If
        ' x numbers the name from 0, and x2 ends one above the highest ProcessorID, at least 1.
        ' With labels whose IDs are 3 and 7 and none using number 0, x stays 0 and x2 becomes 8. A
        ' GoTo restart rescans all labels, so x2 is still the maximum.
        Dim x As Integer = 0
        Dim x2 As Integer = 1
LOOP9:  For Each label As clsTextVariable In p.Labels
            If label.ProcessorID >= x2 Then x2 = label.ProcessorID + 1
            If label.Name = rm.GetString("String792") & " " & x.ToString Then
                x = x + 1
                GoTo LOOP9
            End If
        Next
        Dim label1 As New clsTextVariable
        label1.GroupName = CurrentGroup
        label1.Name = rm.GetString("String792") & " " & x.ToString
        ' The default value starts as a single space.
        label1.DefaultValue = " "
        label1.ProcessorID = x2
        p.Labels.Add(label1)
        Dim node As TreeNode
        ' The node goes under the selected group, or beside the selected label. GroupName comes
        ' from CurrentGroup, which AfterSelect keeps equal to that same group.
        If treeLabels.SelectedNode.ImageIndex = 1 Then
            node = treeLabels.SelectedNode.Parent.Nodes.Add(label1.Name)
        Else
            node = treeLabels.SelectedNode.Nodes.Add(label1.Name)
        End If
        node.ImageIndex = 1
        node.SelectedImageIndex = 1
        ' The new node is unchecked, so its group is no longer fully checked. The group's
        ' AfterCheck then finds an unchecked child and leaves the other labels linked.
        node.Parent.Checked = False
        treeLabels.SelectedNode = node
        node.EnsureVisible()
        node.BeginEdit()
    End Sub

    ''' <summary>
    ''' The button's text tells the modes apart. In picker mode a group is refused unless
    ''' GroupSelection is set; a chosen group is returned as "Group:" plus its name, and a label as
    ''' its plain name. In editing mode SelectedLabel is emptied before closing.
    ''' </summary>
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        If btnExit.Text = rm.GetString("StringSelect") Then
            If treeLabels.SelectedNode.ImageIndex = 0 And GroupSelection = False Then
                MessageBox.Show(rm.GetString("String793"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                Exit Sub
            End If
            If treeLabels.SelectedNode.ImageIndex = 0 Then
                SelectedLabel = "Group:" & treeLabels.SelectedNode.Text
            Else
                SelectedLabel = treeLabels.SelectedNode.Text
            End If
            Me.Close()
        Else
            SelectedLabel = ""
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns DefaultSelection to the caller, whatever node is selected.
    ''' </summary>
    Private Sub btnSelectNone_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectNone.Click
        SelectedLabel = DefaultSelection
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking a node acts like pressing Select in picker mode and does nothing when the
    ''' button reads Done.
    ''' </summary>
    Private Sub treeLabels_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles treeLabels.NodeMouseDoubleClick
        If btnExit.Text = rm.GetString("Done") Then Exit Sub
        btnExit.PerformClick()
    End Sub
    ''' <summary>
    ''' Only label nodes start a drag, so groups cannot be moved. The TreeNode itself is the payload
    ''' that DragOver and DragDrop look for.
    ''' </summary>
    Private Sub treeLabels_ItemDrag(sender As System.Object, e As System.Windows.Forms.ItemDragEventArgs) Handles treeLabels.ItemDrag
        Dim n As TreeNode = e.Item
        If n.ImageIndex = 1 Then
            ' Set the drag node and initiate the DragDrop
            Me.DoDragDrop(e.Item, DragDropEffects.Copy)
        End If
    End Sub
    Private Sub treeLabels_DragLeave(sender As System.Object, e As System.EventArgs) Handles treeLabels.DragLeave

    End Sub

    Private Sub treeLabels_DrawNode(sender As System.Object, e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles treeLabels.DrawNode

    End Sub

    Private Sub PanelEx1_Click(sender As System.Object, e As System.EventArgs) Handles PanelEx1.Click

    End Sub

    Private Sub chkIndirectProcessor_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The processor ID is stored only by Button5_Click, after its uniqueness check; this handler
    ''' copies the comment box into the selected label.
    ''' </summary>
    Private Sub numProcessorID_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numProcessorID.ValueChanged
        If treeLabels.SelectedNode Is Nothing Then Exit Sub
        If treeLabels.SelectedNode.ImageIndex = 0 Then Exit Sub
        If treeLabels.SelectedNode.ImageIndex = 1 Then
            For Each label As clsTextVariable In p.Labels
                If label.Name = treeLabels.SelectedNode.Text Then
                    label.Comment = txtComment.Text
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Applies the number box as the selected label's ProcessorID, refusing any value already held
    ''' by a label with a different name. With labels A = 3 and B = 5, giving A the value 5 is
    ''' refused, while keeping A at 3 is accepted.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        If treeLabels.SelectedNode Is Nothing Then Exit Sub
        If treeLabels.SelectedNode.ImageIndex = 0 Then Exit Sub
        If treeLabels.SelectedNode.ImageIndex = 1 Then
            For Each label As clsTextVariable In p.Labels
                If label.Name <> treeLabels.SelectedNode.Text And label.ProcessorID = numProcessorID.Value Then
                    MessageBox.Show(rm.GetString("String794"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
            For Each label As clsTextVariable In p.Labels
                If label.Name = treeLabels.SelectedNode.Text Then
                    label.ProcessorID = Convert.ToInt32(numProcessorID.Value)
                    Exit Sub
                End If
            Next
        End If

    End Sub

    Private Sub frmLabelSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without touching SelectedLabel, which FillInLabels left empty.
        If e.KeyData = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Loads captions and tooltips from resource manager rm. The exit button is not set here
    ''' because Activated sets its caption by mode.
    ''' </summary>
    Public Sub SetFormLanguage()
        Me.Text = rm.GetString("String776")
        Label1.Text = rm.GetString("String776")
        Button3.Text = rm.GetString("String44")
        ToolTip1.SetToolTip(Button3, rm.GetString("String661"))
        Button2.Text = rm.GetString("String777")
        ToolTip1.SetToolTip(Button2, rm.GetString("String778"))
        Button4.Text = rm.GetString("Edit")
        Button1.Text = rm.GetString("Remove")
        ToolTip1.SetToolTip(Button1, rm.GetString("String779"))
        ToolTip1.SetToolTip(Button4, rm.GetString("String780"))
        lblComment.Text = rm.GetString("String650")
        Label2.Text = rm.GetString("String781")
        lblProcessorID.Text = rm.GetString("String782")
        Button5.Text = rm.GetString("Apply")
        ToolTip1.SetToolTip(Button5, rm.GetString("String655"))
        btnSelectNone.Text = rm.GetString("String653")
    End Sub
    ''' <summary>
    ''' Runs before the first Activated, so captions are in place before the tree is filled; Undo is
    ''' cleared first.
    ''' </summary>
    Private Sub frmLabelSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Undo.Clear()
        SetFormLanguage()
    End Sub
    ''' <summary>
    ''' Writes the default value box into the selected label on each change; groups have no default
    ''' value.
    ''' </summary>
    Private Sub txtDefaultValue_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDefaultValue.TextChanged
        If treeLabels.SelectedNode Is Nothing Then Exit Sub
        If treeLabels.SelectedNode.ImageIndex = 0 Then Exit Sub
        If treeLabels.SelectedNode.ImageIndex = 1 Then
            For Each label As clsTextVariable In p.Labels
                If label.Name = treeLabels.SelectedNode.Text Then
                    label.DefaultValue = txtDefaultValue.Text
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Stores the graphable flag on the selected label; group selections are ignored.
    ''' </summary>
    Private Sub chkGraphable_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkGraphable.CheckedChanged
        If treeLabels.SelectedNode Is Nothing Then Exit Sub
        If treeLabels.SelectedNode.ImageIndex = 0 Then Exit Sub
        If treeLabels.SelectedNode.ImageIndex = 1 Then
            For Each label As clsTextVariable In p.Labels
                If label.Name = treeLabels.SelectedNode.Text Then
                    label.Graphable = chkGraphable.Checked
                    Exit Sub
                End If
            Next
        End If
    End Sub
End Class
