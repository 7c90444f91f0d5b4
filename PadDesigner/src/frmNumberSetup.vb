''' <summary>
''' Edits number variables and their groups through a two-level tree: group nodes have ImageIndex 0,
''' number nodes have ImageIndex 1, and a node is tied to its clsFlagGroup or clsNumberVariable only
''' by matching its text to a Name. On the first activation the form lays out its buttons, fills the
''' tree from p.NumberGroups and p.Numbers, and derives the group check boxes. After that, each
''' handler finds the model object by name and writes changes straight back. Deleting a number first
''' scans the project for references by name, and renaming rewrites them. In selection mode the form
''' returns the choice through SelectedNumber.
''' </summary>
Public Class frmNumberSetup
    ''' <summary>
    ''' On entry, the name of a number (or "Group:" plus a group name) that FillInNumbers should
    ''' preselect. FillInNumbers then clears it. On exit it holds the picker result: empty after
    ''' Done or Escape, and DefaultSelection after btnSelectNone.
    ''' </summary>
    Public SelectedNumber As String
    ''' <summary>
    ''' FillInNumbers and most handlers read and write p.Numbers and p.NumberGroups, so p must be
    ''' set before the form is first activated.
    ''' </summary>
    Public p As clsProject
    ''' <summary>
    ''' Activated fires every time the form regains focus, for example after the custom actions
    ''' dialog closes. This flag limits layout and the tree fill to the first activation, so the
    ''' user's selection is not rebuilt away.
    ''' </summary>
    Private FirstTime As Boolean = True
    ''' <summary>
    ''' Holds the last node AfterSelect painted, so its colours can be restored when another node is
    ''' selected.
    ''' </summary>
    Private previousSelectedNOde As TreeNode = Nothing
    ''' <summary>
    ''' The group that Button2 puts a new number into. FillInNumbers sets it to the first group,
    ''' AfterSelect to the selected group or the number's parent, and a group rename to the new
    ''' name.
    ''' </summary>
    Private CurrentGroup As String = ""
    ''' <summary>
    ''' If either this or GroupSelection is set, Activated turns btnExit into a select button. Only
    ''' GroupSelection also allows a group node to be returned.
    ''' </summary>
    Public NumberSelection As Boolean = False
    Public GroupSelection As Boolean = False
    ''' <summary>
    ''' The value btnSelectNone hands back in SelectedNumber.
    ''' </summary>
    Public DefaultSelection As String = ""

    ''' <summary>
    ''' Used only by DragScroll, which sends message 277 to the tree's handle while a drag hovers
    ''' near its top or bottom edge.
    ''' </summary>
    Private Declare Ansi Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Mirrors check boxes into each variable's ProcessorLink flag. A group check cascades to its
    ''' children, and each child then re-enters this handler as a number node.
    ''' </summary>
    Private Sub treeNumbers_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeNumbers.AfterCheck
        ' Checks made by code, such as the child cascade below or FillInNumbers, arrive with
        ' Action Unknown. Only a user's own check therefore moves the selection.
        If e.Action <> TreeViewAction.Unknown Then treeNumbers.SelectedNode = e.Node
        ' Checking a group sets ProcessorLink on every number whose GroupName equals the group
        ' text, then ticks each child node. Each of those ticks raises this event again for a
        ' number node.
        If e.Node.ImageIndex = 0 And e.Node.Checked = True Then
            For Each n As clsNumberVariable In p.Numbers
                If n.GroupName = e.Node.Text Then
                    n.ProcessorLink = True
                End If
            Next
            For Each nn As TreeNode In e.Node.Nodes
                nn.Checked = True
            Next
        End If

        ' Here prevChecked ends True only if every child is still checked. So a user unchecking a
        ' fully checked group clears all its children. When code unchecks a group because one
        ' child is unchecked (Button2, Button8, CheckForCheckedGroups), the other children keep
        ' their ticks. Example: children A ticked, B unticked; the group goes False, the test
        ' fails, and A stays ticked.
        If e.Node.ImageIndex = 0 And e.Node.Checked = False Then
            'check if all nodes unchecked
            Dim prevChecked As Boolean = True
            For Each nn As TreeNode In e.Node.Nodes
                If nn.Checked = False Then
                    prevChecked = False
                End If
            Next
            If prevChecked = True Then
                For Each n As clsNumberVariable In p.Numbers
                    If n.GroupName = e.Node.Text Then
                        n.ProcessorLink = False
                    End If
                Next
                For Each nn As TreeNode In e.Node.Nodes
                    nn.Checked = False
                Next
            End If
        End If
        ' For a number node, copies the tick into the first variable with that exact name. This
        ' assumes names are unique, which AfterLabelEdit enforces for renames.
        If e.Node.ImageIndex = 1 Then
            For Each n As clsNumberVariable In p.Numbers
                If n.Name = e.Node.Text Then
                    n.ProcessorLink = e.Node.Checked
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Moves a dragged number into a group and rewrites its GroupName. The target is the selected
    ''' node, which treeNumbers_DragOver sets to the group under the cursor; the drop point itself
    ''' is not used.
    ''' </summary>
    Private Sub treeNumbers_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeNumbers.DragDrop
        'Return if the Drag is comming from outside the Application
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Exit Sub
        End If
        'Get the dragged node
        Dim DraggedNode As TreeNode
        'Get the target tree
        Dim tgttree As TreeView = CType(sender, TreeView)
        'Get the dragged node
        DraggedNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
        'Get The Selected Node
        Dim targetnode As TreeNode = tgttree.SelectedNode
        ' A number node as the target moves nothing. DragOver normally prevents this by setting
        ' the effect to None over numbers.
        If targetnode.ImageIndex = 0 Then
            For Each n As clsNumberVariable In p.Numbers
                'check for current duplicates
                If n.Name = DraggedNode.Text Then
                    ' The model is updated before the node moves. Remove detaches the node from
                    ' its old group, and Add puts the same node object, with its check state,
                    ' under the target group.
                    n.GroupName = targetnode.Text
                    DraggedNode.Remove()
                    targetnode.Nodes.Add(DraggedNode)
                    targetnode.Expand()
                    DraggedNode.EnsureVisible()
                    treeNumbers.SelectedNode = DraggedNode
                    Exit For
                End If
            Next
        End If
        ' Membership of both the old and the new group changed, so the group ticks are derived
        ' again from their children.
        CheckForCheckedGroups()
    End Sub
    ''' <summary>
    ''' Handles DragOver alongside treeNumbers_DragOver and scrolls the tree during a drag.
    ''' Cursor.Position is turned into tree client coordinates. Each DragOver event sends one
    ''' message, so scrolling repeats while the cursor stays in a band.
    ''' </summary>
    Private Sub DragScroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeNumbers.DragOver
        Dim tAbs As Point = treeNumbers.PointToClient(Cursor.Position)
        ' The lower band is the last 20 pixels of the tree's Height and sends wParam 1; the upper
        ' band is the first 20 pixels and sends wParam 0. Example: with Height 300 and cursor Y
        ' 285, 285+20 = 305 > 300, so the lower branch runs.
        If tAbs.Y + 20 > treeNumbers.Height Then 'Scroll Down
            Call SendMessage(treeNumbers.Handle, 277, 1, 1)
        ElseIf tAbs.Y < 20 Then 'Scroll Up
            Call SendMessage(treeNumbers.Handle, 277, 0, 1)
        End If
    End Sub


    Private Sub frmNumberSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstTime = True Then
            FirstTime = False
            ' Chains the buttons left to right from Button3, in the order Button3, Button2,
            ' Button8, Button4, Button1, each starting where the previous one ends. This runs
            ' after Load has set the button captions.
            Button2.Left = Button3.Left + Button3.Width
            Button8.Left = Button2.Left + Button2.Width
            Button4.Left = Button8.Left + Button8.Width
            Button1.Left = Button4.Left + Button4.Width

            'check for devices with numbers 
            If JALNERO_PROCESSOR_ENABLED = True Then
                numProcessorID.Visible = True
                lblProcessorID.Visible = True
                Button5.Visible = True
                chkGraphable.Visible = True
                For Each d In p.Devices
                    If d.DeviceType = DeviceTypes.JalneRo_Processor And d.Deleted = False Then
                        treeNumbers.CheckBoxes = True
                        Exit For
                    End If
                Next
            End If

            ' The fill must come first, because CheckForCheckedGroups derives each group's tick
            ' from the child ticks that FillInNumbers sets.
            FillInNumbers()
            CheckForCheckedGroups()

            ' The button text doubles as the mode flag: btnExit_Click and the double-click handler
            ' both compare btnExit.Text with the StringSelect and Done strings.
            If NumberSelection = True Or GroupSelection = True Then
                btnExit.Text = rm.GetString("StringSelect")
                btnSelectNone.Visible = True
            Else
                btnExit.Text = rm.GetString("Done")
            End If
        End If
    End Sub

    ''' <summary>
    ''' A group with children is ticked exactly when all its children are ticked. Groups with no
    ''' children keep their current state. Each assignment raises AfterCheck, so a True cascades
    ''' ProcessorLink=True to the members. A False leaves the children alone, because at least one
    ''' child is unchecked.
    ''' </summary>
    Sub CheckForCheckedGroups()
        'go through all top level nodes
        For Each n As TreeNode In treeNumbers.Nodes
            If n.Nodes.Count > 0 Then
                Dim checked As Boolean = True
                For Each nn As TreeNode In n.Nodes
                    If nn.Checked = False Then
                        checked = False
                        Exit For
                    End If
                Next
                If checked = True Then
                    n.Checked = True
                Else
                    n.Checked = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch. There is one root per group, in p.NumberGroups order, and
    ''' beneath it the numbers whose GroupName matches, in p.Numbers order. A number whose GroupName
    ''' matches no group gets no node at all.
    ''' </summary>
    Sub FillInNumbers()
        treeNumbers.Nodes.Clear()

        Dim Root As TreeNode
        Dim selectedNode As TreeNode = Nothing
        'fill in numbers 
        For Each groups As clsFlagGroup In p.NumberGroups
            Root = treeNumbers.Nodes.Add(groups.Name)
            Root.ImageIndex = 0
            Root.SelectedImageIndex = 0

            ' Only the first group fills an empty CurrentGroup, so Button2 has a destination
            ' before anything is selected.
            If CurrentGroup = "" Then CurrentGroup = groups.Name
            ' Matches the "Group:" prefix format that btnExit_Click writes when a group is picked.
            ' This lets a caller pass back a previous group choice for preselection.
            If SelectedNumber = "Group:" & groups.Name Then
                selectedNode = Root
            End If
            For Each g As clsNumberVariable In p.Numbers
                If g.GroupName = groups.Name Then
                    Dim RootRoot As TreeNode
                    RootRoot = Root.Nodes.Add(g.Name)
                    RootRoot.ImageIndex = 1
                    RootRoot.SelectedImageIndex = 1
                    ' Setting Checked raises AfterCheck with Action Unknown, which writes the same
                    ' True back into ProcessorLink without moving the selection.
                    If g.ProcessorLink = True Then RootRoot.Checked = True
                    If SelectedNumber = g.Name Then selectedNode = RootRoot
                End If
            Next
            ' Groups are expanded automatically only when there is exactly one. Otherwise they
            ' stay collapsed unless a preselected node is made visible below.
            If p.NumberGroups.Count = 1 Then Root.ExpandAll()
        Next
        ' With no match, the first root is selected. Nodes(0) requires at least one group, which
        ' Button1 keeps by refusing to delete the last one.
        If selectedNode Is Nothing Then
            treeNumbers.SelectedNode = treeNumbers.Nodes(0)
        Else
            treeNumbers.SelectedNode = selectedNode
            selectedNode.EnsureVisible()
        End If
        ' Cleared once consumed, so closing with Escape or the close box hands back an empty
        ' string rather than the preselection.
        SelectedNumber = ""
        treeNumbers.Focus()

    End Sub

    ''' <summary>
    ''' Saves window state under the current user's registry key. The key is opened for writing, not
    ''' created, so it has to exist already. When the window is maximised only the flag is written,
    ''' so the stored width and height stay the last normal size.
    ''' </summary>
    Private Sub frmNumberSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim reg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)

        If Me.WindowState = FormWindowState.Maximized Then
            reg.SetValue("NumberWindowMaximised", True.ToString)
        Else
            reg.SetValue("NumberWindowMaximised", False.ToString)
            reg.SetValue("NumberWindowWidth", Me.Width.ToString)
            reg.SetValue("NumberWindowHeight", Me.Height.ToString)
        End If
        reg.Close()
    End Sub



    ''' <summary>
    ''' Starts in-place renaming of the selected node. Validation and propagation of the new name
    ''' happen in treeNumbers_AfterLabelEdit.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If treeNumbers.SelectedNode Is Nothing Then Exit Sub

        treeNumbers.SelectedNode.BeginEdit()
    End Sub

    ''' <summary>
    ''' Deletes the selected group or number after confirmation. A group must be empty and must not
    ''' be the last one. A number is refused if any reference to its name is found.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If treeNumbers.SelectedNode Is Nothing Then Exit Sub

        Dim OldName As String
        'note that the image index for the subgroups (numbers) is 1
        'the main groups is 0
        OldName = treeNumbers.SelectedNode.Text
        Dim count As Integer = 0
        ' Refusing non-empty groups means no number is left with a GroupName pointing at nothing.
        ' Refusing the last group keeps Nodes(0) valid for FillInNumbers, Button2 and the
        ' selection reset below.
        If treeNumbers.SelectedNode.ImageIndex = 0 Then
            'check there are no subnodes
            If treeNumbers.SelectedNode.Nodes.Count > 0 Then
                MessageBox.Show(rm.GetString("String662"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If treeNumbers.Nodes.Count = 1 Then
                MessageBox.Show(rm.GetString("String663"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim n As DialogResult
            n = MessageBox.Show(rm.GetString("String664"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            ' Only Yes proceeds; No and Cancel both leave everything unchanged.
            If n = Windows.Forms.DialogResult.Yes Then
                ' Finds the group's index by counting. RemoveAt is immediately followed by Exit
                ' For, so the enumerator never advances over the changed list.
                count = 0
                For Each cc As clsFlagGroup In p.NumberGroups
                    If cc.Name = OldName Then
                        p.NumberGroups.RemoveAt(count)
                        Exit For
                    Else
                        count += 1
                    End If
                Next
                Dim node As TreeNode = treeNumbers.SelectedNode
                ' Selection moves to the first root before removal, so AfterSelect runs on a node
                ' that survives.
                treeNumbers.SelectedNode = treeNumbers.Nodes(0)
                treeNumbers.Nodes.Remove(node)
                CheckForCheckedGroups()
            End If

        Else
            If treeNumbers.SelectedNode.ImageIndex = 1 Then
                Dim n As DialogResult
                ' For a number, every place that refers to it by name is scanned first, and the
                ' first reference found aborts the delete with a message. Action references count
                ' only when the action type is SendVirtualNumberCommand and its Target equals the
                ' name.
                n = MessageBox.Show(rm.GetString("String665"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                If n = Windows.Forms.DialogResult.Yes Then
                    'check if this variable is used as a project trigger
                    For Each ax As clsAction In Projects(CurrentProjectID).startupactions
                        If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                            If ax.Target = OldName Then
                                MessageBox.Show(rm.GetString("String788"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        End If
                    Next
                    'check if this variable is assigned to a pebble menu
                    For Each s As clsPebbleMenuItem In Projects(CurrentProjectID).PebbleMenus
                        For Each aaa As clsAction In s.Actions
                            If aaa.Type = ActionTypes.SendVirtualNumberCommand Then
                                If aaa.Target = OldName Then
                                    MessageBox.Show(rm.GetString("String1132"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If
                            End If
                        Next
                    Next
                    'check if this variable is used as a wake up trigger
                    For Each ax As clsAction In Projects(CurrentProjectID).WakeUpActions
                        If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                            If ax.Target = OldName Then
                                MessageBox.Show(rm.GetString("String787"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        End If
                    Next
                    'check if this variable is used as a number trigger
                    For Each cc As clsNumberVariable In Projects(CurrentProjectID).numbers
                        For Each xx As clsNumberCustomAction In cc.CustomActions
                            ' A number used as the minimum or maximum limit in any number's custom
                            ' action also blocks deletion, even if that is the number being
                            ' deleted.
                            If xx.MinimumNumberVariable = OldName Or xx.MaximumNumberVariable = OldName Then
                                MessageBox.Show(rm.GetString("String666") & " " & cc.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                            For Each c As clsAction In xx.Actions
                                If c.Type = ActionTypes.SendVirtualNumberCommand Then
                                    If c.Target = OldName Then
                                        MessageBox.Show(rm.GetString("String666") & " " & cc.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Exit Sub
                                    End If
                                End If
                            Next
                        Next
                    Next
                    'check if this variable is used as a timed macro trigger
                    For Each cc As clsDevice In Projects(CurrentProjectID).devices
                        For Each xx As clsTimedMacro In cc.TimedMacros
                            For Each ccc As clsAction In xx.Actions
                                If ccc.Type = ActionTypes.SendVirtualNumberCommand Then
                                    If ccc.Target = OldName Then
                                        MessageBox.Show(rm.GetString("String668") & " " & cc.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Exit Sub
                                    End If
                                End If
                            Next
                            'do condition condition actions
                            For Each variables As clsVariableCondition In xx.VariableConditions
                                If variables.TypeOfVariable = VariableType.Number And variables.Name = OldName Then
                                    MessageBox.Show(rm.GetString("String668") & " " & cc.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If
                            Next
                        Next
                        'check if this variable is used on an action condition
                        For Each xx As clsCentroDriverComponent In cc.CentroDriverComponents
                            ' Driver component assignments do not block deletion. Instead, any
                            ' Number-type component assigned to this name is blanked on the spot.
                            If xx.Type = VariableType.Number And xx.AssignedVariable = OldName Then
                                xx.AssignedVariable = ""
                            End If
                        Next
                        ' Device action conditions block deletion either by naming the number
                        ' directly in Number or through a SendVirtualNumberCommand action inside
                        ' the condition.
                        For Each c In cc.ActionConditions
                            If c.Number = OldName Then
                                MessageBox.Show(rm.GetString("String667") & " " & cc.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                            For Each ax As clsAction In c.Actions
                                If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                                    If ax.Target = OldName Then
                                        MessageBox.Show(rm.GetString("String668") & " " & cc.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Exit Sub
                                    End If
                                End If
                            Next
                        Next
                        'check if this variable is used as a processor link
                        For Each c In cc.LinkedProcessorActionConditions
                            If c.Number = OldName Then
                                MessageBox.Show(rm.GetString("String669") & " " & cc.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                            For Each ax As clsAction In c.Actions
                                If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                                    If ax.Target = OldName Then
                                        MessageBox.Show(rm.GetString("String669") & " " & cc.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Exit Sub
                                    End If
                                End If
                            Next
                        Next
                        ' The same driver component blanking and action condition checks are
                        ' repeated for every COM port setting of the device.
                        For Each cw As clsComPortSettings In cc.ComPortSettings
                            For Each xx As clsCentroDriverComponent In cw.CentroDriverComponents
                                If xx.Type = VariableType.Number And xx.AssignedVariable = OldName Then
                                    xx.AssignedVariable = ""
                                End If
                            Next

                            For Each c In cw.ActionConditions
                                If c.Number = OldName Then
                                    MessageBox.Show(rm.GetString("String670") & " " & cc.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If
                                For Each ax As clsAction In c.Actions
                                    If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                                        If ax.Target = OldName Then
                                            MessageBox.Show(rm.GetString("String670") & " " & cc.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                            Exit Sub
                                        End If
                                    End If
                                Next
                            Next
                        Next
                    Next
                    'check if this variable is used as a custom action on a process action
                    For Each pp As clsPage In Projects(CurrentProjectID).pages
                        'check if the trigger on this page is used by this object
                        For Each ax As clsAction In pp.StartupActions
                            If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                                If ax.Target = OldName Then
                                    MessageBox.Show(rm.GetString("String671") & " " & pp.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If
                            End If
                        Next
                        For Each xxx As clsPageObject In pp.Objects
                            'only check visible objects
                            If xxx.PortraitVisible Or xxx.LandscapeVisible Then
                                'check if this variable is set as a number on this device
                                'check slide number
                                If xxx.SlideNumberX = OldName Or xxx.SlideNumberY = OldName Or xxx.NumberVariable = OldName Or xxx.ColorWheelBlueNumber = OldName Or xxx.ColorWheelGreenNumber = OldName Or xxx.ColorWheelRedNumber = OldName Then
                                    MessageBox.Show(rm.GetString("String672") & " " & pp.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If
                                'check if this variable is used as an action trigger
                                For count = 0 To 7
                                    For Each ax As clsAction In xxx.Actions(count)
                                        If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                                            If ax.Target = OldName Then
                                                MessageBox.Show(rm.GetString("String673") & " " & pp.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                Exit Sub
                                            End If
                                        End If
                                    Next
                                Next
                            End If
                        Next
                    Next
                    ' The page loop left count at 8, so it is zeroed before being used as the list
                    ' index.
                    count = 0
                    For Each cc As clsNumberVariable In p.Numbers
                        If cc.Name = OldName Then
                            ' Same index-and-remove pattern as the group case: RemoveAt followed
                            ' straight away by Exit For.
                            p.Numbers.RemoveAt(count)
                            Exit For
                        Else
                            count += 1
                        End If
                    Next

                    Dim node As TreeNode = treeNumbers.SelectedNode
                    ' Selection moves to the parent group before removal, so AfterSelect shows the
                    ' group rather than a detached node.
                    treeNumbers.SelectedNode = treeNumbers.SelectedNode.Parent
                    treeNumbers.Nodes.Remove(node)
                    CheckForCheckedGroups()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when an in-place edit ends. It rejects bad or reserved names by setting CancelEdit,
    ''' which keeps the old text. Otherwise it renames the model object and rewrites every reference
    ''' by exact name match, and the tree then takes the new label.
    ''' </summary>
    Private Sub treeNumbers_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeNumbers.AfterLabelEdit
        ' Label is Nothing when the user cancels the edit, so nothing is changed.
        If e.Label Is Nothing Then Exit Sub
        If e.Node Is Nothing Then
            e.CancelEdit = True
            Exit Sub
        End If
        If e.Label = "" Then
            e.CancelEdit = True
            Exit Sub
        End If

        ' Brackets and braces are not allowed anywhere in a name, and the checks below reject
        ' reserved words and the bare operator symbols.
        If e.Label.Contains("[") Or e.Label.Contains("]") Or e.Label.Contains("{") Or e.Label.Contains("}") Then
            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.CancelEdit = True
            Exit Sub
        End If

        If e.Label.ToUpper = "NONE" Or e.Label = "*" Or e.Label = "+" Or e.Label = "-" Or e.Label = "/" Then
            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.CancelEdit = True
            Exit Sub
        End If

        If e.Label.ToUpper = "NONE" Or e.Label = "[+]" Or e.Label = "[-]" Or e.Label = "[*]" Or e.Label = "[/]" Then
            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.CancelEdit = True
            Exit Sub
        End If

        ' An unchanged label is cancelled so that no rename pass runs.
        If e.Label = e.Node.Text Then
            e.CancelEdit = True
            Exit Sub
        End If

        ' A name starting with "Group:" would look like the picker's group result format, so it is
        ' refused without a message.
        If e.Label.IndexOf("Group:") = 0 Then
            e.CancelEdit = True
            Exit Sub
        End If

        If e.Label.ToUpper = "ALWAYS VISIBLE" Or e.Label.ToUpper = "NONE" Then
            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.CancelEdit = True
            Exit Sub
        End If
        Dim cg As String = e.Label
        'we only want to rename this name if we're editing the variable, not editing the variable group
        'note that numbers have an image index of 1

        If e.Node.ImageIndex = 1 Then
            For Each groups As clsNumberVariable In Projects(CurrentProjectID).Numbers
                If groups.Name = cg Then
                    MessageBox.Show(rm.GetString("String674"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.CancelEdit = True
                    Exit Sub
                End If
            Next

            ' cf is the old name and cg the new one. The rename covers the same places
            ' Button1_Click checks, but here every match is rewritten instead of blocking.
            Dim cf As String = e.Node.Text

            For Each cc As clsNumberVariable In Projects(CurrentProjectID).Numbers
                If cc.Name = cf Then
                    cc.Name = cg
                    Exit For
                End If
            Next
            For Each ax As clsAction In Projects(CurrentProjectID).startupactions
                If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                    If ax.Target = cf Then
                        ax.Target = cg
                    End If
                End If
            Next
            'check if this variable is assigned to a pebble menu
            For Each s As clsPebbleMenuItem In Projects(CurrentProjectID).PebbleMenus
                For Each aaa As clsAction In s.Actions
                    If aaa.Type = ActionTypes.SendVirtualNumberCommand Then
                        If aaa.Target = cf Then
                            aaa.Target = cg
                        End If
                    End If
                Next
            Next
            'check if this variable is used as a wake up trigger
            For Each ax As clsAction In Projects(CurrentProjectID).WakeUpActions
                If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                    If ax.Target = cf Then
                        ax.Target = cg
                    End If
                End If
            Next
            'check if this variable is used as a number trigger
            For Each cc As clsNumberVariable In Projects(CurrentProjectID).numbers
                For Each xx As clsNumberCustomAction In cc.CustomActions
                    'update variable name if it is used in a condition
                    If xx.MaximumNumberVariable = cf Then xx.MaximumNumberVariable = cg
                    If xx.MinimumNumberVariable = cf Then xx.MinimumNumberVariable = cg
                    For Each c As clsAction In xx.Actions
                        If c.Type = ActionTypes.SendVirtualNumberCommand Then
                            If c.Target = cf Then
                                c.Target = cg
                            End If
                        End If
                    Next
                Next
            Next
            'check if this variable is used as a timed macro trigger
            For Each cc As clsDevice In Projects(CurrentProjectID).devices
                For Each xx As clsTimedMacro In cc.TimedMacros
                    For Each ax As clsAction In xx.Actions
                        If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                            If ax.Target = cf Then
                                ax.Target = cg
                            End If
                        End If
                    Next
                    For Each c As clsVariableCondition In xx.VariableConditions
                        'update number if used in variable condition
                        If c.TypeOfVariable = VariableType.Number And c.Name = cf Then c.Name = cg
                    Next
                Next
                'check if this variable is assigned to a com port settings
                For Each xx As clsCentroDriverComponent In cc.CentroDriverComponents
                    ' Driver components assigned to the old name are reassigned here, whereas a
                    ' delete blanks them.
                    If xx.Type = VariableType.Number And xx.AssignedVariable = cf Then
                        xx.AssignedVariable = cg
                    End If
                Next
                'check if this variable is used as an action condition

                For Each c As clsActionCondition In cc.ActionConditions
                    ' Conditions are updated both where the condition's own Number names the
                    ' variable and in its SendVirtualNumberCommand actions.
                    If c.Number = cf Then c.Number = cg
                    For Each ax As clsAction In c.Actions
                        If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                            If ax.Target = cf Then
                                ax.Target = cg
                            End If
                        End If
                    Next
                Next
                For Each c As clsActionCondition In cc.LinkedProcessorActionConditions
                    If c.Number = cf Then c.Number = cg
                    For Each ax As clsAction In c.Actions
                        If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                            If ax.Target = cf Then
                                ax.Target = cg
                            End If
                        End If
                    Next
                Next
                'check if this variable is used as a action condition on a slide with a com port setting
                For Each cw As clsComPortSettings In cc.ComPortSettings
                    'check if this variable is assigned to a com port settings
                    For Each xx As clsCentroDriverComponent In cw.CentroDriverComponents
                        If xx.Type = VariableType.Number And xx.AssignedVariable = cf Then
                            xx.AssignedVariable = cg
                        End If
                    Next
                    For Each c As clsActionCondition In cw.ActionConditions
                        If c.Number = cf Then c.Number = cg
                        For Each ax As clsAction In c.Actions
                            If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                                If ax.Target = cf Then
                                    ax.Target = cg
                                End If
                            End If
                        Next
                    Next
                Next
            Next

            'check if this variable is used as a custom action on a process action

            For Each pp As clsPage In Projects(CurrentProjectID).pages
                'check if the trigger on this page is used by this object
                For Each ax As clsAction In pp.StartupActions
                    If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                        If ax.Target = cf Then
                            ax.Target = cg
                        End If
                    End If
                Next
                ' Unlike the delete check, every page object is updated whether or not it is
                ' visible.
                For Each xxx As clsPageObject In pp.Objects
                    'check if this variable is set as a number on this device

                    'check slide number
                    If xxx.SlideNumberX = cf Then xxx.SlideNumberX = cg
                    If xxx.SlideNumberY = cf Then xxx.SlideNumberY = cg
                    If xxx.NumberVariable = cf Then xxx.NumberVariable = cg
                    If xxx.ColorWheelBlueNumber = cf Then xxx.ColorWheelBlueNumber = cg
                    If xxx.ColorWheelGreenNumber = cf Then xxx.ColorWheelGreenNumber = cg
                    If xxx.ColorWheelRedNumber = cf Then xxx.ColorWheelRedNumber = cg

                    'check if this variable is used as an action trigger
                    For i = 0 To 7
                        For Each ax As clsAction In xxx.Actions(i)
                            If ax.Type = ActionTypes.SendVirtualNumberCommand Then
                                If ax.Target = cf Then
                                    ax.Target = cg
                                End If
                            End If
                        Next
                    Next
                Next
            Next

        End If




        'see if we are changing a variable group name
        If e.Node.ImageIndex = 0 Then
            For Each groups As clsFlagGroup In Projects(CurrentProjectID).Numbergroups
                If groups.Name = cg Then
                    MessageBox.Show(rm.GetString("String675"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.CancelEdit = True
                    Exit Sub
                End If
            Next
            ' The renamed node is the selected one, so CurrentGroup follows the new name and
            ' Button2 keeps adding to this group.
            CurrentGroup = cg
            Dim cf As String = e.Node.Text
            For Each groups As clsFlagGroup In Projects(CurrentProjectID).Numbergroups
                If groups.Name = cf Then
                    groups.Name = cg
                    Exit For
                End If
            Next

            For Each c As clsNumberVariable In Projects(CurrentProjectID).Numbers
                If c.GroupName = cf Then c.GroupName = cg
            Next

        End If

    End Sub

    ''' <summary>
    ''' Paints the selection manually: the new node is drawn white on light blue, and the previously
    ''' painted node is reset to the tree's own colours.
    ''' </summary>
    Private Sub treeNumbers_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeNumbers.AfterSelect
        treeNumbers.SelectedNode = e.Node
        treeNumbers.SelectedNode.BackColor = Color.LightBlue
        treeNumbers.SelectedNode.ForeColor = Color.White
        If previousSelectedNOde IsNot Nothing Then
            previousSelectedNOde.BackColor = treeNumbers.BackColor
            previousSelectedNOde.ForeColor = treeNumbers.ForeColor
        End If
        previousSelectedNOde = treeNumbers.SelectedNode


        ' A group shows only its comment. The value fields, check boxes and processor controls are
        ' hidden.
        If e.Node.ImageIndex = 0 Then   'only happens whena node is clicked on
            CurrentGroup = e.Node.Text
            numProcessorID.Visible = False
            lblProcessorID.Visible = False
            Button5.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            txtDefault.Visible = False
            txtMinimum.Visible = False
            chkGraphable.Visible = False
            chkHex.Visible = False
            txtMaximum.Visible = False
            Button6.Visible = False
            Button7.Visible = False
            ' Loading txtComment raises txtComment_TextChanged. SelectedNode is already the new
            ' node, so the same text is written back to the correct group.
            For Each gr As clsFlagGroup In p.NumberGroups
                If gr.Name = e.Node.Text Then
                    txtComment.Text = gr.Comment

                    Exit For
                End If
            Next
        End If
        ' A number shows its range, default, hex and graphable fields. The processor ID controls
        ' are shown only when the processor flag is on.
        If e.Node.ImageIndex = 1 Then   'only happens whena node is clicked on
            Label2.Visible = True
            Label3.Visible = True
            Label4.Visible = True
            txtDefault.Visible = True
            txtMinimum.Visible = True
            txtMaximum.Visible = True
            chkGraphable.Visible = True
            chkHex.Visible = True
            Button6.Visible = True
            Button7.Visible = True
            If JALNERO_PROCESSOR_ENABLED = True Then
                numProcessorID.Visible = True
                lblProcessorID.Visible = True
                Button5.Visible = True
            End If
            ' The parent group becomes CurrentGroup, so Button2 adds the new number as a sibling.
            CurrentGroup = e.Node.Parent.Text
            For Each gr As clsNumberVariable In p.Numbers

                If gr.Name = e.Node.Text Then
                    txtComment.Text = gr.Comment
                    txtMinimum.Text = gr.MinimumValue.ToString
                    txtMaximum.Text = gr.MaximumValue.ToString
                    txtDefault.Text = gr.DefaultValue.ToString
                    ' Setting these check boxes raises their CheckedChanged handlers, which write
                    ' the same values back to this variable because the selection already points
                    ' at it.
                    chkHex.Checked = gr.InsertAsHex
                    chkGraphable.Checked = gr.Graphable
                    numProcessorID.Value = gr.ProcessorID

                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Decides whether a drop is allowed at the cursor. Only group nodes accept a drop, and
    ''' hovering one also selects it, which is how treeNumbers_DragDrop learns its target.
    ''' </summary>
    Private Sub treeNumbers_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeNumbers.DragOver
        'Return if the Drag is comming from outside the Application
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Exit Sub
        End If
        'Get the dragged node
        Dim DraggedNode As TreeNode
        'Get the target tree
        Dim tgttree As TreeView = CType(sender, TreeView)
        'Get the dragged node
        DraggedNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
        'Get The Selected Node
        Dim pt As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
        ' e.X and e.Y are screen coordinates, so they are converted to the tree's client space
        ' before hit-testing.
        Dim targetnode As TreeNode = tgttree.GetNodeAt(pt)
        If targetnode IsNot Nothing Then
            ' A number node or empty space refuses the drop, so DragDrop never fires there.
            If targetnode.ImageIndex <> 0 Then

                e.Effect = DragDropEffects.None
            Else
                'Update the Target Tree for the Dragged Node 
                tgttree.SelectedNode = targetnode
                'return a copy
                e.Effect = DragDropEffects.Copy
            End If
        Else
            e.Effect = DragDropEffects.None
        End If


    End Sub


    Private Sub treeNumbers_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeNumbers.NodeMouseClick
    End Sub

    ''' <summary>
    ''' Writes the comment on every keystroke to the group or number whose name matches the selected
    ''' node. It also fires when AfterSelect loads a comment, rewriting the same text.
    ''' </summary>
    Private Sub txtComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        If treeNumbers.SelectedNode Is Nothing Then Exit Sub

        If treeNumbers.SelectedNode.ImageIndex = 0 Then
            For Each gr As clsFlagGroup In p.NumberGroups
                If gr.Name = treeNumbers.SelectedNode.Text Then
                    gr.Comment = txtComment.Text
                    Exit For
                End If
            Next
        End If
        If treeNumbers.SelectedNode.ImageIndex = 1 Then
            For Each gr As clsNumberVariable In p.Numbers
                If gr.Name = treeNumbers.SelectedNode.Text Then
                    gr.Comment = txtComment.Text
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Creates a group named from String676 plus the lowest free counter, starting at 1. Each time
    ''' a name is taken, the counter goes up and the scan restarts from the top, since the names can
    ''' be in any order. Example: with suffixes 2 and 1 present, the passes go 1→2→3, and "… 3" is
    ''' created.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'create a new group
        Dim ff As clsFlagGroup
        Dim count As Integer = 1

        Do
            ff = Nothing
            For Each fff As clsFlagGroup In p.NumberGroups
                If fff.Name = modGeneral.rm.GetString("String676") & " " & count.ToString Then
                    count += 1
                    ff = fff
                    Exit For
                End If
            Next
        Loop Until ff Is Nothing
        ff = New clsFlagGroup
        ff.Name = modGeneral.rm.GetString("String676") & " " & count.ToString
        ff.Comment = ""
        p.NumberGroups.Add(ff)
        Dim Root As TreeNode = treeNumbers.Nodes.Add(ff.Name)
        Root.ImageIndex = 0
        Root.SelectedImageIndex = 0
        ' After the group is added and selected, in-place editing starts so the user can name it
        ' straight away. The result goes through AfterLabelEdit.
        Root.EnsureVisible()
        treeNumbers.SelectedNode = Root
        Root.BeginEdit()
    End Sub


    ''' <summary>
    ''' Creates a number with the lowest free name suffix, starting at 0, in CurrentGroup. If
    ''' nothing has been selected yet, the first group is used.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'create a new number
        If CurrentGroup = "" Then
            CurrentGroup = treeNumbers.Nodes(0).Text
            treeNumbers.SelectedNode = treeNumbers.Nodes(0)
        End If
        Dim ff As clsNumberVariable
        Dim count As Integer = 0
        Dim processorCount As Integer = 1
        Do
            ff = Nothing
            For Each g As clsNumberVariable In p.Numbers
                ' processorCount ends up one more than the highest ProcessorID seen, and at least
                ' 1. The last pass, the one with no name match, scans every number, so all IDs are
                ' counted. Example: IDs 1 and 4 give 5.
                If g.ProcessorID >= processorCount Then processorCount = g.ProcessorID + 1
                If g.Name = modGeneral.rm.GetString("String677") & " " & count.ToString Then
                    count += 1
                    ff = g
                    Exit For
                End If
            Next
        Loop Until ff Is Nothing

        ff = New clsNumberVariable
        ff.GroupName = CurrentGroup
        ff.Name = modGeneral.rm.GetString("String677") & " " & count.ToString
        ff.ProcessorID = processorCount
        ' A new number starts at default 0 within the range 0 to 100.
        ff.DefaultValue = 0
        ff.MinimumValue = 0
        ff.MaximumValue = 100
        p.Numbers.Add(ff)

        Dim Root As TreeNode
        ' The node goes under the selected group, or under the selected number's parent.
        ' AfterSelect keeps CurrentGroup pointing at that same group, so the node and GroupName
        ' agree.
        If treeNumbers.SelectedNode.ImageIndex = 1 Then
            Root = treeNumbers.SelectedNode.Parent.Nodes.Add(ff.Name)
        Else
            Root = treeNumbers.SelectedNode.Nodes.Add(ff.Name)
        End If
        Root.ImageIndex = 1
        Root.SelectedImageIndex = 1
        ' The new node starts unticked, so its group is unticked too. In AfterCheck the
        ' all-children-ticked test fails because of the new child, so the existing siblings keep
        ' their ticks.
        Root.Parent.Checked = False
        treeNumbers.SelectedNode = Root

        Root.EnsureVisible()
        Root.BeginEdit()
    End Sub

    ''' <summary>
    ''' In picker mode it returns the selected number's name, or "Group:" plus the group name when
    ''' groups are allowed. In Done mode it returns an empty string.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If btnExit.Text = rm.GetString("StringSelect") Then
            ' A group node cannot be picked unless GroupSelection is set. The form then stays
            ' open.
            If treeNumbers.SelectedNode.ImageIndex = 0 And GroupSelection = False Then
                MessageBox.Show(rm.GetString("String678"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                Exit Sub
            End If
            If treeNumbers.SelectedNode.ImageIndex = 0 Then
                SelectedNumber = "Group:" & treeNumbers.SelectedNode.Text
            Else
                SelectedNumber = treeNumbers.SelectedNode.Text
            End If
            Me.Close()
        Else
            SelectedNumber = ""
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Closes with DefaultSelection as the result, which lets the caller define what "none" means.
    ''' </summary>
    Private Sub btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        SelectedNumber = DefaultSelection
        Me.Close()
    End Sub

    ''' <summary>
    ''' In picker mode a double-click behaves like the Select button; in Done mode it does nothing.
    ''' </summary>
    Private Sub treeNumbers_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeNumbers.NodeMouseDoubleClick
        If btnExit.Text = rm.GetString("Done") Then Exit Sub
        btnExit.PerformClick()
    End Sub

    ''' <summary>
    ''' Only number nodes can be dragged, so groups cannot be nested or reordered by dragging.
    ''' </summary>
    Private Sub treeNumbers_ItemDrag(sender As Object, e As System.Windows.Forms.ItemDragEventArgs) Handles treeNumbers.ItemDrag
        Dim tn As TreeNode
        tn = e.Item
        'if this is a number node, drag it
        If tn.ImageIndex = 1 Then
            DoDragDrop(e.Item, DragDropEffects.Copy)
        End If
    End Sub

    Private Sub treeNumbers_DragLeave(sender As Object, e As System.EventArgs) Handles treeNumbers.DragLeave

    End Sub

    Private Sub treeNumbers_DrawNode(sender As System.Object, e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles treeNumbers.DrawNode

    End Sub

    Private Sub PanelEx1_Click(sender As System.Object, e As System.EventArgs) Handles PanelEx1.Click

    End Sub
    Private Sub chkIndirectProcessor_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub numProcessorID_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numProcessorID.ValueChanged
        If treeNumbers.SelectedNode Is Nothing Then Exit Sub

        If treeNumbers.SelectedNode.ImageIndex = 0 Then
            Exit Sub
        End If

        If treeNumbers.SelectedNode.ImageIndex = 1 Then
            For Each gr As clsNumberVariable In p.Numbers
                If gr.Name = treeNumbers.SelectedNode.Text Then
                    gr.Comment = txtComment.Text
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Applies the typed processor ID to the selected number, unless another number already uses
    ''' it. This keeps IDs unique across p.Numbers. Example: if another number has ID 3, applying 3
    ''' is refused and nothing changes.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        If treeNumbers.SelectedNode Is Nothing Then Exit Sub

        If treeNumbers.SelectedNode.ImageIndex = 0 Then
            Exit Sub
        End If

        If treeNumbers.SelectedNode.ImageIndex = 1 Then
            For Each gr As clsNumberVariable In p.Numbers
                'check for same processor
                If gr.Name <> treeNumbers.SelectedNode.Text And gr.ProcessorID = numProcessorID.Value Then
                    MessageBox.Show(rm.GetString("String679"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
            For Each gr As clsNumberVariable In p.Numbers
                If gr.Name = treeNumbers.SelectedNode.Text Then
                    gr.ProcessorID = numProcessorID.Value
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Escape closes without a result. SelectedNumber stays empty because FillInNumbers cleared it.
    ''' </summary>
    Private Sub frmNumberSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sets every caption and tooltip. It runs from Load, before Activated chains the buttons'
    ''' positions.
    ''' </summary>
    Sub SetFormLanguage()
        Me.Text = rm.GetString("String647")
        Label1.Text = rm.GetString("String647")
        Button3.Text = rm.GetString("String44")
        Button2.Text = rm.GetString("String648")
        Button8.Text = rm.GetString("String649")
        Button4.Text = rm.GetString("Edit")
        Button1.Text = rm.GetString("Remove")
        lblComment.Text = rm.GetString("String650")
        Label2.Text = rm.GetString("Minimum")
        Label3.Text = rm.GetString("Maximum")
        Label4.Text = rm.GetString("StringDefault")
        Button6.Text = rm.GetString("String651")
        Button7.Text = rm.GetString("String654")
        lblProcessorID.Text = rm.GetString("String652")
        Button5.Text = rm.GetString("Apply")
        btnSelectNone.Text = rm.GetString("String653")
        ToolTip1.SetToolTip(Button5, rm.GetString("String655"))
        ToolTip1.SetToolTip(Button6, rm.GetString("String656"))
        ToolTip1.SetToolTip(Button1, rm.GetString("String657"))
        ToolTip1.SetToolTip(Button4, rm.GetString("String658"))
        ToolTip1.SetToolTip(Button8, rm.GetString("String659"))
        ToolTip1.SetToolTip(Button2, rm.GetString("String660"))
        ToolTip1.SetToolTip(Button3, rm.GetString("String661"))
    End Sub


    ''' <summary>
    ''' Load runs before the first Activated, so the captions are in place before the button layout
    ''' is computed.
    ''' </summary>
    Private Sub frmNumberSetup_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Undo.Clear()
        SetFormLanguage()
    End Sub

    ''' <summary>
    ''' Saves minimum, maximum, default and hex for the selected number. Each text must be non-empty
    ''' and numeric, minimum must not exceed maximum, and the default must lie within the range.
    ''' Example: minimum 0, maximum 100, default 150 is refused with String684. Comment, graphable
    ''' and processor ID are not saved here.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        'save values
        If treeNumbers.SelectedNode Is Nothing Then Exit Sub

        If treeNumbers.SelectedNode.ImageIndex = 0 Then
            Exit Sub
        End If

        If txtMinimum.Text = "" Then
            MessageBox.Show(rm.GetString("String680"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If IsNumeric(txtMinimum.Text) = False Then
            MessageBox.Show(rm.GetString("String680"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtMaximum.Text = "" Then
            MessageBox.Show(rm.GetString("String681"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If IsNumeric(txtMaximum.Text) = False Then
            MessageBox.Show(rm.GetString("String681"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If CDbl(txtMinimum.Text) > CDbl(txtMaximum.Text) Then
            MessageBox.Show(rm.GetString("String682"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtDefault.Text = "" Then
            MessageBox.Show(rm.GetString("String683"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If IsNumeric(txtDefault.Text) = False Then
            MessageBox.Show(rm.GetString("String683"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' IsNumeric above guarantees the default text converts to a number for these comparisons.
        If txtDefault.Text < CDbl(txtMinimum.Text) Or txtDefault.Text > CDbl(txtMaximum.Text) Then
            MessageBox.Show(rm.GetString("String684"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If treeNumbers.SelectedNode.ImageIndex = 1 Then
            For Each gr As clsNumberVariable In p.Numbers
                If gr.Name = treeNumbers.SelectedNode.Text Then
                    ' The texts are converted implicitly to the variable's numeric fields; all
                    ' three already passed IsNumeric.
                    gr.DefaultValue = txtDefault.Text
                    gr.MinimumValue = txtMinimum.Text
                    gr.MaximumValue = txtMaximum.Text
                    gr.InsertAsHex = chkHex.Checked
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens the custom actions dialog modally for the selected number, passing the variable object
    ''' itself and the current project ID, and disposes the dialog once it closes.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        If treeNumbers.SelectedNode.ImageIndex = 1 Then
            For Each gr As clsNumberVariable In p.Numbers
                If gr.Name = treeNumbers.SelectedNode.Text Then
                    Dim newform As New frmNumberCustomActions
                    newform.Number = gr
                    newform.ProjectID = CurrentProjectID
                    newform.ShowDialog()
                    newform.Dispose()
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Duplicates the selected number with clsNumberVariable.Copy and adds the result to p.Numbers.
    ''' The new node goes under the same group and is opened for renaming, like Button2.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        If treeNumbers.SelectedNode Is Nothing Then
            MessageBox.Show(rm.GetString("String685"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim OldName As String
        'note that the image index for the subgroups (numbers) is 1
        'the main groups is 0
        OldName = treeNumbers.SelectedNode.Text
        Dim count As Integer = 0
        If treeNumbers.SelectedNode.ImageIndex = 0 Then
            MessageBox.Show(rm.GetString("String685"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            For Each cc As clsNumberVariable In Projects(CurrentProjectID).Numbers
                If cc.Name = OldName Then
                    Dim dup As clsNumberVariable
                    dup = cc.Copy(True, Projects(CurrentProjectID))
                    p.Numbers.Add(dup)
                    Dim Root As TreeNode = treeNumbers.SelectedNode.Parent.Nodes.Add(dup.Name)
                    Root.ImageIndex = 1
                    Root.SelectedImageIndex = 1
                    ' Same reason as in Button2: the new child is unticked, so its group is
                    ' unticked while the siblings keep their ticks.
                    Root.Parent.Checked = False
                    treeNumbers.SelectedNode = Root
                    Root.EnsureVisible()
                    Root.BeginEdit()
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Writes the graphable flag straight to the selected number. AfterSelect also triggers this
    ''' when it loads the value, which writes back the same value.
    ''' </summary>
    Private Sub chkGraphable_CheckedChanged(sender As Object, e As EventArgs) Handles chkGraphable.CheckedChanged
        If treeNumbers.SelectedNode Is Nothing Then Exit Sub

        If treeNumbers.SelectedNode.ImageIndex = 0 Then
            Exit Sub
        End If

        If treeNumbers.SelectedNode.ImageIndex = 1 Then
            For Each gr As clsNumberVariable In p.Numbers
                If gr.Name = treeNumbers.SelectedNode.Text Then
                    gr.Graphable = chkGraphable.Checked
                    Exit For
                End If
            Next
        End If
    End Sub
End Class
