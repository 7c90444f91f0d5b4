' Edits a project's flags and flag groups in a two-level tree, and can also act as a picker that
' returns a chosen flag or group to its caller. Group nodes carry ImageIndex 0 and flag nodes
' ImageIndex 1, and nearly every handler branches on that value. Nodes are matched to p.FlagGroups
' and p.Flags by their display text, so a node's text and its model name must stay equal.
' FillInFlags builds the tree on first activation, selection loads the side controls, and edit
' handlers write back to the model. Deleting a flag is refused while anything still refers to it,
' and renaming rewrites every such reference.
Imports Microsoft.Win32
Public Class frmFlagSetup

    ''' <summary>
    ''' Declared with the ANSI entry point and plain integer parameters; DragScroll is its only
    ''' caller, and it sends a message to the tree's window handle.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Read once by FillInFlags to preselect a node and cleared there; btnExit and btnSelectNone
    ''' set it again as the form's result. A group is written as "Group:" plus its name, a flag as
    ''' its bare name, and an empty string means nothing was picked.
    ''' </summary>
    Public SelectedFlag As String
    ''' <summary>
    ''' Guards the one-time setup in the Activated handler, because that event fires every time the
    ''' form regains focus.
    ''' </summary>
    Dim FirstTime As Boolean = True
    ''' <summary>
    ''' Remembers the node that AfterSelect last painted as highlighted, so its colours can be
    ''' restored when another node is selected.
    ''' </summary>
    Private previousSelectedNOde As TreeNode = Nothing
    ''' <summary>
    ''' The tree and side controls read p.Flags, p.FlagGroups and p.Devices, while the reference
    ''' scans in the delete and rename handlers mostly walk Projects(CurrentProjectID).
    ''' </summary>
    Public p As clsProject

    ''' <summary>
    ''' Keeps each flag's ProcessorLink in step with its checkbox. Checking a group sets the link on
    ''' every flag of that group and ticks each child node; the child ticks are programmatic, so
    ''' they come back through the flag branch with action Unknown.
    ''' </summary>
    Private Sub treeFlags_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeFlags.AfterCheck

        ' Only user clicks or keys give an action other than Unknown, so programmatic check
        ' changes made below do not move the selection.
        If e.Action <> TreeViewAction.Unknown Then treeFlags.SelectedNode = e.Node

        If e.Node.ImageIndex = 0 And e.Node.Checked = True Then
            ' Group membership is decided by GroupName text, so the flags are found in the model
            ' rather than through the child nodes.
            For Each f As clsFlagVariable In p.Flags
                If f.GroupName = e.Node.Text Then f.ProcessorLink = True
            Next

            For Each n As TreeNode In e.Node.Nodes
                n.Checked = True
            Next
        End If

        ' Unchecking a group clears its flags only when every child is still ticked, meaning the
        ' user unticked a fully ticked group. Example: Button2 adds an unticked flag and unticks
        ' the group by code; the loop finds that new child unticked, checkforgroups ends False,
        ' and the other flags keep their links.
        If e.Node.ImageIndex = 0 And e.Node.Checked = False Then
            Dim checkforgroups As Boolean = True

            For Each n As TreeNode In e.Node.Nodes
                If n.Checked = False Then checkforgroups = False
            Next

            If checkforgroups = True Then
                For Each f As clsFlagVariable In p.Flags
                    If f.GroupName = e.Node.Text Then f.ProcessorLink = False
                Next

                For Each n As TreeNode In e.Node.Nodes
                    n.Checked = False
                Next
            End If
        End If

        ' A flag node maps its checkbox onto the first flag with the same name; AfterLabelEdit
        ' refuses duplicate flag names, so the match is unique.
        If e.Node.ImageIndex = 1 Then
            For Each f As clsFlagVariable In p.Flags
                If f.Name = e.Node.Text Then
                    f.ProcessorLink = e.Node.Checked
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Moves a dragged flag into another group. The destination is the tree's selected node, not
    ''' the node under the drop point, because treeFlags_DragOver selects the group node under the
    ''' cursor and refuses drops anywhere else.
    ''' </summary>
    Private Sub treeFlags_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeFlags.DragDrop
        ' Drags that carry no TreeNode, such as files from outside, are ignored.
        If Not (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True)) Then Exit Sub

        Dim sourceNode As TreeNode


        Dim tree As TreeView
        tree = CType(sender, TreeView)
        sourceNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
        Dim destinationNode = tree.SelectedNode

        ' Only group nodes can receive a flag; otherwise nothing moves and only the group
        ' checkboxes are refreshed.
        If destinationNode.ImageIndex = 0 Then

            For Each f As clsFlagVariable In p.Flags
                If f.Name = sourceNode.Text Then
                    ' The model changes first; the node is then detached and appended as the last
                    ' child of the target group, even when dropped back onto its own group.
                    f.GroupName = destinationNode.Text
                    sourceNode.Remove()
                    destinationNode.Nodes.Add(sourceNode)
                    destinationNode.Expand()
                    sourceNode.EnsureVisible()
                    treeFlags.SelectedNode = sourceNode
                    ' Stops at the first flag with the dragged name, so exactly one node is moved.
                    Exit For
                End If
            Next
        End If

        ' A move can complete or break the all-ticked state of both the old and the new group, so
        ' every group's box is recomputed.
        CheckForCheckedGroups()

    End Sub


    ''' <summary>
    ''' Scrolls the tree during a drag when the cursor comes within 20 pixels of its top or bottom
    ''' edge, alongside treeFlags_DragOver on the same event. Example: in a tree 300 pixels high, Y
    ''' = 285 gives 305 &gt; 300 and sends message 277 with wParam 1; Y = 12 sends it with wParam 0;
    ''' anywhere between sends nothing.
    ''' </summary>
    Private Sub DragScroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeFlags.DragOver

        ' Cursor.Position is in screen coordinates, so it is mapped into the tree's client area
        ' before being compared with the edges.
        Dim Cursorlocation As Point = treeFlags.PointToClient(Cursor.Position)

        If (Cursorlocation.Y + 20.0F) > treeFlags.Height Then
            SendMessage(treeFlags.Handle, CInt(277), CInt(1), CInt(1))
        ElseIf Cursorlocation.Y < 20.0F Then
            SendMessage(treeFlags.Handle, CInt(277), CInt(0), CInt(1))
        End If
    End Sub

    ''' <summary>
    ''' The setup below reads p, SelectedFlag, FlagSelection and GroupSelection, so those must be
    ''' assigned before the form is first activated.
    ''' </summary>
    Private Sub frmFlagSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If FirstTime = True Then
            FirstTime = False

            SetFormLanguage()

            ' Lines the four buttons up edge to edge in the order Button3, Button2, Button4,
            ' Button1, after their captions are set. Example: Button3 at Left 10 with Width 80
            ' puts Button2 at Left 90.
            Button2.Left = Button3.Left + Button3.Width
            Button4.Left = Button2.Left + Button2.Width
            Button1.Left = Button4.Left + Button4.Width

            'renable processor stuff if desired
            If JALNERO_PROCESSOR_ENABLED Then
                ' Processor controls appear only under the global processor switch; tree
                ' checkboxes, which drive ProcessorLink, also need a non-deleted processor-type
                ' device in p.Devices.
                numProcessorID.Visible = True
                lblProcessorID.Visible = True
                Button5.Visible = True
                chkGraphable.Visible = True

                For Each d In p.Devices
                    If d.DeviceType = DeviceTypes.JalneRo_Processor And d.Deleted = False Then
                        treeFlags.CheckBoxes = True
                        Exit For
                    End If
                Next
            End If

            ' The tree has to exist before group ticks can be derived from their children.
            FillInFlags()

            CheckForCheckedGroups()

            ' In picker mode the exit button becomes a select button and the none button appears;
            ' btnExit_Click and the double-click handler later tell the modes apart by comparing
            ' this caption.
            If FlagSelection = True Or GroupSelection = True Then
                btnExit.Text = rm.GetString("StringSelect")
                btnSelectNone.Visible = True
            Else
                btnExit.Text = rm.GetString("Done")
            End If


        End If


    End Sub


    ''' <summary>
    ''' Sets each non-empty group's box to ticked exactly when all of its flags are ticked; groups
    ''' without flags keep their current state. Example: a group holding flag A ticked and flag B
    ''' unticked ends unticked; ticking B and calling this again ticks the group.
    ''' </summary>
    Sub CheckForCheckedGroups()
        For Each n As TreeNode In treeFlags.Nodes
            If n.Nodes.Count > 0 Then
                Dim allchecked As Boolean = True

                For Each n2 As TreeNode In n.Nodes
                    If n2.Checked = False Then
                        allchecked = False
                        Exit For
                    End If
                Next

                If allchecked = True Then
                    n.Checked = True
                Else
                    n.Checked = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the model with one root node per group, in p.FlagGroups order, each
    ''' holding the flags whose GroupName equals that group's name. A flag whose GroupName matches
    ''' no group gets no node at all.
    ''' </summary>
    Sub FillInFlags()
        treeFlags.Nodes.Clear()

        Dim LastSelectedNode As TreeNode = Nothing

        For Each flaggroup As clsFlagGroup In p.FlagGroups
            Dim GroupNode As TreeNode = treeFlags.Nodes.Add(flaggroup.Name)

            GroupNode.ImageIndex = 0
            GroupNode.SelectedImageIndex = 0

            ' CurrentGroup falls back to the first group, so Button2 has a group to add into.
            If CurrentGroup = "" Then CurrentGroup = flaggroup.Name
            ' Preselection follows the SelectedFlag encoding: "Group:" plus a name picks a group
            ' node, a bare name picks a flag node, and a later match replaces an earlier one.
            If SelectedFlag = "Group:" & flaggroup.Name Then LastSelectedNode = GroupNode


            For Each f As clsFlagVariable In p.Flags
                If f.GroupName = flaggroup.Name Then
                    Dim newnode As TreeNode = GroupNode.Nodes.Add(f.Name)
                    newnode.ImageIndex = 1
                    newnode.SelectedImageIndex = 1

                    ' Flag ticks mirror ProcessorLink; group ticks are derived afterwards by
                    ' CheckForCheckedGroups.
                    If f.ProcessorLink = True Then newnode.Checked = True

                    If SelectedFlag = f.Name Then LastSelectedNode = newnode
                End If
            Next

            ' With a single group everything is expanded; with several, groups stay collapsed
            ' unless EnsureVisible below opens the path to the preselected node.
            If p.FlagGroups.Count = 1 Then
                GroupNode.ExpandAll()
            End If

        Next

        ' Without a match the first root node is selected, so this expects p.FlagGroups to hold at
        ' least one group.
        If LastSelectedNode Is Nothing Then
            treeFlags.SelectedNode = treeFlags.Nodes(0)
        Else
            treeFlags.SelectedNode = LastSelectedNode
            LastSelectedNode.EnsureVisible()
        End If

        ' Cleared so that closing the form without picking anything returns an empty string rather
        ' than the preselection.
        SelectedFlag = ""

        treeFlags.Focus()

    End Sub

    ''' <summary>
    ''' Stores the window state as strings under the current user's registry key for the
    ''' application. Width and height are written only when the window is not maximised, so the last
    ''' normal size survives a close while maximised.
    ''' </summary>
    Private Sub frmFlagSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)


        If Me.WindowState = FormWindowState.Maximized Then
            Key.SetValue("FlagWindowMaximised", True.ToString)
        Else
            Key.SetValue("FlagWindowMaximised", False.ToString)
            Key.SetValue("FlagWindowWidth", CStr(Me.Width.ToString))
            Key.SetValue("FlagWindowHeight", CStr(Me.Height.ToString))
        End If

        Key.Close()

    End Sub

    ''' <summary>
    ''' Escape closes without touching SelectedFlag, so a picker caller sees the empty string
    ''' FillInFlags left there.
    ''' </summary>
    Private Sub frmFlagSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Every caption and tooltip is loaded by resource key through rm.GetString; the title bar and
    ''' Label1 share one key.
    ''' </summary>
    Sub SetFormLanguage()
        Me.Text = rm.GetString("String798")
        Label1.Text = rm.GetString("String798")
        Button3.Text = rm.GetString("String44")
        ToolTip1.SetToolTip(Button3, rm.GetString("String661"))
        Button2.Text = rm.GetString("String799")
        ToolTip1.SetToolTip(Button2, rm.GetString("String800"))
        Button4.Text = rm.GetString("Edit")
        Button1.Text = rm.GetString("Remove")
        ToolTip1.SetToolTip(Button4, rm.GetString("String801"))
        ToolTip1.SetToolTip(Button1, rm.GetString("String802"))
        lblComment.Text = rm.GetString("String650")
        btnSelectNone.Text = rm.GetString("String653")
        ToolTip1.SetToolTip(Button5, rm.GetString("String655"))
        Button5.Text = rm.GetString("Apply")

        lblProcessorID.Text = rm.GetString("String803")
    End Sub

    ''' <summary>
    ''' Undo.Clear runs when the form loads, before any edit is made in this form.
    ''' </summary>
    Private Sub frmFlagSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Undo.Clear()


    End Sub

    ''' <summary>
    ''' Starts in-place editing of the selected node's label; the result is validated and applied in
    ''' treeFlags_AfterLabelEdit.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If treeFlags.SelectedNode Is Nothing Then Exit Sub
        treeFlags.SelectedNode.BeginEdit()
    End Sub


    ''' <summary>
    ''' Deletes the selected group or flag after confirmation. A group can go only when it is empty
    ''' and is not the last one; a flag only when no project item still refers to it. Each reference
    ''' check shows its own message and aborts before anything is changed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim tvn As TreeNode

        If treeFlags.SelectedNode Is Nothing Then Exit Sub

        ' FlagName holds the node text, which is a group name or a flag name depending on which
        ' branch runs below.
        Dim FlagName As String = treeFlags.SelectedNode.Text
        i = 0

        If treeFlags.SelectedNode.ImageIndex = 0 Then
            If treeFlags.SelectedNode.Nodes.Count > 0 Then
                MessageBox.Show(rm.GetString("String804"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' At least one group must remain, because FillInFlags and Button2 fall back to the
            ' first root node.
            If treeFlags.Nodes.Count = 1 Then
                MessageBox.Show(rm.GetString("String805"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' YesNoCancel is offered, but only Yes continues; No and Cancel both leave everything
            ' unchanged.
            If MessageBox.Show(rm.GetString("String806"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub

            i = 0
            For Each fg As clsFlagGroup In p.FlagGroups
                If fg.Name = FlagName Then
                    ' The group is removed by its counted index, and Exit For follows at once so
                    ' the loop never advances over the changed collection.
                    p.FlagGroups.RemoveAt(i)
                    Exit For
                End If
                i = i + 1
            Next

            'make sure a node stays selected and then remove the treenode we deleted
            tvn = treeFlags.SelectedNode
            ' Selection moves to the first root node before the deleted node is detached, so
            ' SelectedNode is not left on a removed node.
            treeFlags.SelectedNode = treeFlags.Nodes(0)
            treeFlags.Nodes.Remove(tvn)
            CheckForCheckedGroups()
            Exit Sub

        End If

        If treeFlags.SelectedNode.ImageIndex = 1 Then
            ' The confirmation comes before the reference checks, so the user can confirm and
            ' still be refused.
            If MessageBox.Show(rm.GetString("String807"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub

            ' The project's vibrate setting can name a flag, and a flag named there cannot be
            ' deleted.
            If p.PebbleVibrateFlag = FlagName Then
                MessageBox.Show(rm.GetString("String788"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'see if flag is being referenced as an active flag in the project startup actions
            For Each action As clsAction In Projects(CurrentProjectID).startupactions
                ' An action can refer to a flag in two ways: as its DependantFlag, or as its
                ' Target when its type is SendVirtualCommand. Both block deletion, and the same
                ' pair of tests repeats for every action list below.
                If action.DependantFlag = FlagName Then
                    MessageBox.Show(rm.GetString("String808"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If action.Type = ActionTypes.SendVirtualCommand Then
                    If action.Target = FlagName Then
                        MessageBox.Show(rm.GetString("String788"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            Next

            ' Actions attached to menu items are scanned with the same two tests.
            For Each MenuItem As clsPebbleMenuItem In p.PebbleMenus
                For Each action As clsAction In MenuItem.Actions
                    If action.DependantFlag = FlagName Then
                        MessageBox.Show(rm.GetString("String1132"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                    If action.Type = ActionTypes.SendVirtualCommand Then
                        If action.Target = FlagName Then
                            MessageBox.Show(rm.GetString("String1132"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If
                Next
            Next


            For Each action As clsAction In Projects(CurrentProjectID).WakeUpActions
                If action.DependantFlag = FlagName Then
                    MessageBox.Show(rm.GetString("String809"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If action.Type = ActionTypes.SendVirtualCommand Then
                    If action.Target = FlagName Then
                        MessageBox.Show(rm.GetString("String787"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            Next

            'check actions attached to numbers
            For Each n As clsNumberVariable In Projects(CurrentProjectID).numbers
                ' Only the message for a SendVirtualCommand target also names the number variable
                ' involved.
                For Each numbercustomaction As clsNumberCustomAction In n.customactions
                    For Each action As clsAction In numbercustomaction.Actions
                        If action.DependantFlag = FlagName Then
                            MessageBox.Show(rm.GetString("String810"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If

                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = FlagName Then
                                MessageBox.Show(rm.GetString("String666") & " " & n.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        End If
                    Next
                Next
            Next

            'check actions attached to macros / sysevents / conditions
            For Each d As clsDevice In Projects(CurrentProjectID).devices
                ' Timed macros are checked at three levels: the macro's own DependantFlag, each of
                ' its actions, and its Flag-typed variable conditions.
                For Each m As clsTimedMacro In d.TimedMacros
                    If m.DependantFlag = FlagName Then
                        MessageBox.Show(rm.GetString("String811") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                    'check macro actions
                    For Each action As clsAction In m.Actions
                        If action.DependantFlag = FlagName Then
                            MessageBox.Show(rm.GetString("String811") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If

                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = FlagName Then
                                MessageBox.Show(rm.GetString("String668") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        End If
                    Next

                    'check macro variableconditions
                    For Each vc As clsVariableCondition In m.VariableConditions
                        ' A condition's Name counts only when TypeOfVariable is Flag, since
                        ' variables of other kinds are matched by name as well.
                        If vc.TypeOfVariable = VariableType.Flag And vc.Name = FlagName Then
                            MessageBox.Show(rm.GetString("String668") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    Next
                Next

                'does any actioncondition use this flag?
                For Each a In d.ActionConditions
                    ' A device's own action conditions get the same two tests as every other
                    ' action list.
                    For Each action As clsAction In a.Actions
                        If action.DependantFlag = FlagName Then
                            MessageBox.Show(rm.GetString("String811") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If

                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = FlagName Then
                                MessageBox.Show(rm.GetString("String668") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        End If
                    Next
                Next
                ' Conditions linked to a processor are scanned the same way as the device's own
                ' conditions.
                For Each a In d.LinkedProcessorActionConditions
                    For Each action As clsAction In a.Actions
                        If action.DependantFlag = FlagName Then
                            MessageBox.Show(rm.GetString("String669") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If

                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = FlagName Then
                                MessageBox.Show(rm.GetString("String669") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        End If
                    Next
                Next

                'check comport settings stuff to make sure nothing is using the flag
                For Each c3 As clsComPortSettings In d.ComPortSettings
                    'does any comportsetting action use this flag
                    For Each a In c3.ActionConditions
                        ' Action conditions under each COM port setting of the device are scanned
                        ' last for that device.
                        For Each action As clsAction In a.Actions
                            If action.DependantFlag = FlagName Then
                                MessageBox.Show(rm.GetString("String670") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If

                            If action.Type = ActionTypes.SendVirtualCommand Then
                                If action.Target = FlagName Then
                                    MessageBox.Show(rm.GetString("String670") & " " & d.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            End If
                        Next
                    Next
                Next
            Next

            'check pagestartups and pageobjects
            For Each pa As clsPage In Projects(CurrentProjectID).pages
                ' Page startup actions block deletion just like the project startup actions.
                For Each action As clsAction In pa.StartupActions
                    If action.DependantFlag = FlagName Then
                        MessageBox.Show(rm.GetString("String671") & " " & pa.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                    If action.Type = ActionTypes.SendVirtualCommand Then
                        If action.Target = FlagName Then
                            MessageBox.Show(rm.GetString("String671") & " " & pa.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If
                Next

                For Each po As clsPageObject In pa.Objects
                    ' Only objects visible in portrait or in landscape are checked, so a flag used
                    ' solely by hidden objects can still be deleted.
                    If po.PortraitVisible = True Or po.LandscapeVisible = True Then
                        'does an object use the flag as a display flag?
                        If po.DisplayFlag = FlagName Or po.SelectedFlag = FlagName Then
                            MessageBox.Show(rm.GetString("String812") & " " & pa.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If

                        'does an object have any actions that use the flag?
                        For i2 As Integer = 0 To 7
                            ' Each page object holds eight action lists, indexed 0 to 7, and all
                            ' of them are scanned.
                            For Each action As clsAction In po.Actions(i2)
                                If action.DependantFlag = FlagName Then
                                    MessageBox.Show(rm.GetString("String813") & " " & pa.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If

                                If action.Type = ActionTypes.SendVirtualCommand Then
                                    If action.Target = FlagName Then
                                        MessageBox.Show(rm.GetString("String814") & " " & pa.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                End If
                            Next
                        Next

                        'does an object have its actionenableflag set to the flag?
                        If po.ActionEnableFlag = FlagName Then
                            MessageBox.Show(rm.GetString("String815") & " " & pa.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If

                    End If
                Next

                ' A subpage blocks deletion when it uses the flag as its display flag.
                For Each sp In pa.SubPages
                    If sp.DisplayFlag = FlagName Then
                        MessageBox.Show(rm.GetString("String816") & " " & pa.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Next
            Next


            'does any centrodriver use this flag?
            For Each d As clsDevice In Projects(CurrentProjectID).devices
                ' Driver components do not block deletion: any Flag-typed component assigned to
                ' this flag is unassigned instead, both on the device and under its COM port
                ' settings. This runs only after every blocking check has passed.
                For Each c As clsCentroDriverComponent In d.CentroDriverComponents
                    If c.Type = VariableType.Flag And c.AssignedVariable = FlagName Then c.AssignedVariable = ""
                Next
                For Each c3 As clsComPortSettings In d.ComPortSettings
                    For Each c2 As clsCentroDriverComponent In c3.CentroDriverComponents
                        If c2.Type = VariableType.Flag And c2.AssignedVariable = FlagName Then c2.AssignedVariable = ""
                    Next
                Next
            Next

            i = 0
            ' The flag itself is removed last, by counted index with an immediate Exit For, as for
            ' groups.
            For Each f As clsFlagVariable In p.Flags
                If f.Name = FlagName Then
                    p.Flags.RemoveAt(i)
                    Exit For
                End If
                i = i + 1
            Next


            'make sure a node stays selected and then remove the treenode we deleted
            tvn = treeFlags.SelectedNode
            ' Selection moves to the parent group before the flag node is detached.
            treeFlags.SelectedNode = treeFlags.SelectedNode.Parent
            treeFlags.Nodes.Remove(tvn)

            CheckForCheckedGroups()

            Exit Sub

        End If
    End Sub
    ''' <summary>
    ''' Validates and applies an in-place rename of a group or flag. A rejected label sets
    ''' CancelEdit, so the tree keeps the old text; an accepted label is applied by the tree itself,
    ''' so the model and every reference are updated here to the same new name.
    ''' </summary>
    Private Sub treeFlags_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeFlags.AfterLabelEdit
        Dim newname As String

        'do some error checking 
        Try
            If e Is Nothing Then Exit Sub

            ' Label is Nothing when the user cancels the edit, for example with Escape.
            If e.Label Is Nothing Then
                e.CancelEdit = True
                Exit Sub
            End If

            If e.Node Is Nothing Then
                e.CancelEdit = True
                Exit Sub
            End If

            ' An empty name is refused silently, leaving the old text in place.
            If e.Label = "" Then
                e.CancelEdit = True
                Exit Sub
            End If

            ' Brackets and braces are refused anywhere in a name.
            If e.Label.Contains("[") Or e.Label.Contains("]") Or e.Label.Contains("{") Or e.Label.Contains("}") Then
                MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.CancelEdit = True
                Exit Sub
            End If

            ' A name is refused when it equals NONE in any letter case, or is a lone *, +, - or /.
            If e.Label.ToUpper = "NONE" Or e.Label = "*" Or e.Label = "+" Or e.Label = "-" Or e.Label = "/" Then
                MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.CancelEdit = True
                Exit Sub
            End If

            ' An unchanged name is cancelled, so no reference rewriting runs for it.
            If e.Label = e.Node.Text Then
                e.CancelEdit = True
                Exit Sub
            End If

            ' A name starting with "Group:" would look like the encoded group references, so it is
            ' refused without a message; the same silent refusal covers names starting with
            ' "Exclusively ON". Both prefix tests are case-sensitive, unlike the NONE test.
            If e.Label.IndexOf("Group:") = 0 Then
                e.CancelEdit = True
                Exit Sub
            End If

            If e.Label.IndexOf("Exclusively ON") = 0 Then
                e.CancelEdit = True
                Exit Sub
            End If

            ' ALWAYS VISIBLE is refused in any letter case.
            If e.Label.ToUpper = "ALWAYS VISIBLE" Or e.Label.ToUpper = "NONE" Then
                MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.CancelEdit = True
                Exit Sub
            End If


        Catch ex As Exception
            ' Any exception during validation shows a fixed message and returns before the model
            ' is touched.
            MessageBox.Show("ERROR", "ERROR", MessageBoxButtons.OK)
            Exit Sub
        End Try

        newname = e.Label

        'if its a flag being renamed
        If e.Node.ImageIndex = 1 Then
            'do a quick check to see if possible flag exists yet
            For Each f As clsFlagVariable In Projects(CurrentProjectID).flags
                ' A name already used by another flag is refused before anything is changed.
                If f.Name = newname Then
                    MessageBox.Show(rm.GetString("String674"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.CancelEdit = True
                    Exit Sub
                End If
            Next

            ' The old name comes from the node text, which still holds it because the tree applies
            ' the new label only after this handler returns.
            Dim oldname As String = e.Node.Text

            'change its name in the flag list
            For Each f As clsFlagVariable In Projects(CurrentProjectID).flags
                If f.Name = oldname Then
                    f.Name = newname
                    Exit For
                End If
            Next

            ' The rename mirrors the delete checks, rewriting DependantFlag values and
            ' SendVirtualCommand targets independently, with two differences: page objects are
            ' renamed whether visible or not, and driver component assignments are renamed instead
            ' of cleared.
            If Projects(CurrentProjectID).PebbleVibrateFlag = oldname Then Projects(CurrentProjectID).PebbleVibrateFlag = newname

            'loop through all project actions and change references
            For Each action As clsAction In Projects(CurrentProjectID).startupactions
                If action.DependantFlag = oldname Then action.DependantFlag = newname

                If action.Type = ActionTypes.SendVirtualCommand Then
                    If action.Target = oldname Then action.Target = newname
                End If
            Next

            'pebble menu items
            For Each Item As clsPebbleMenuItem In Projects(CurrentProjectID).PebbleMenus
                For Each action As clsAction In Item.Actions
                    If action.DependantFlag = oldname Then action.DependantFlag = newname

                    If action.Type = ActionTypes.SendVirtualCommand Then
                        If action.Target = oldname Then action.Target = newname
                    End If
                Next
            Next

            For Each action As clsAction In Projects(CurrentProjectID).WakeUpActions
                If action.DependantFlag = oldname Then action.DependantFlag = newname

                If action.Type = ActionTypes.SendVirtualCommand Then
                    If action.Target = oldname Then action.Target = newname
                End If
            Next

            'loop through number custom actions and change references
            For Each n As clsNumberVariable In Projects(CurrentProjectID).numbers
                For Each NumberCustomaction As clsNumberCustomAction In n.customactions
                    For Each action As clsAction In NumberCustomaction.Actions
                        If action.DependantFlag = oldname Then action.DependantFlag = newname

                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = oldname Then action.Target = newname
                        End If
                    Next
                Next
            Next

            'changing flag names in timers / sysevents / conditions
            For Each d As clsDevice In Projects(CurrentProjectID).devices
                ' Flag-typed driver component assignments follow the new name, where deletion
                ' would have cleared them.
                For Each c As clsCentroDriverComponent In d.CentroDriverComponents
                    If c.Type = VariableType.Flag And c.AssignedVariable = oldname Then c.AssignedVariable = newname
                Next

                For Each m As clsTimedMacro In d.TimedMacros
                    If m.DependantFlag = oldname Then m.DependantFlag = newname
                    For Each action As clsAction In m.Actions
                        If action.DependantFlag = oldname Then action.DependantFlag = newname
                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = oldname Then action.Target = newname
                        End If
                    Next

                    'loop through this macro's variable conditions
                    For Each v As clsVariableCondition In m.VariableConditions
                        ' Variable conditions are renamed only when TypeOfVariable is Flag,
                        ' matching the delete check.
                        If v.TypeOfVariable = VariableType.Flag And v.Name = oldname Then v.Name = newname
                    Next
                Next


                'loop through action condition actions and change references
                For Each a As clsActionCondition In d.ActionConditions
                    For Each action As clsAction In a.Actions
                        If action.DependantFlag = oldname Then action.DependantFlag = newname

                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = oldname Then action.Target = newname
                        End If
                    Next
                Next
                For Each a As clsActionCondition In d.LinkedProcessorActionConditions
                    For Each action As clsAction In a.Actions
                        If action.DependantFlag = oldname Then action.DependantFlag = newname

                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = oldname Then action.Target = newname
                        End If
                    Next
                Next

                For Each cp As clsComPortSettings In d.ComPortSettings
                    For Each c As clsCentroDriverComponent In cp.CentroDriverComponents
                        If c.Type = VariableType.Flag And c.AssignedVariable = oldname Then c.AssignedVariable = newname
                    Next
                    For Each a As clsActionCondition In cp.ActionConditions
                        For Each action As clsAction In a.Actions
                            If action.DependantFlag = oldname Then action.DependantFlag = newname

                            If action.Type = ActionTypes.SendVirtualCommand Then
                                If action.Target = oldname Then action.Target = newname
                            End If
                        Next
                    Next

                Next
            Next

            'check startups and pageobjects
            For Each pa As clsPage In Projects(CurrentProjectID).pages
                For Each action As clsAction In pa.StartupActions
                    If action.DependantFlag = oldname Then action.DependantFlag = newname

                    If action.Type = ActionTypes.SendVirtualCommand Then
                        If action.Target = oldname Then action.Target = newname
                    End If
                Next


                For Each po As clsPageObject In pa.Objects
                    'rename any references to it as a display flag
                    If po.DisplayFlag = oldname Then po.DisplayFlag = newname

                    'rename any references to it as a selected flag
                    If po.SelectedFlag = oldname Then po.SelectedFlag = newname

                    'rename any references to it as an actionenableflag flag
                    If po.ActionEnableFlag = oldname Then po.ActionEnableFlag = newname

                    'rename it in any actions
                    For i As Integer = 0 To 7
                        For Each action As clsAction In po.Actions(i)
                            If action.DependantFlag = oldname Then action.DependantFlag = newname

                            If action.Type = ActionTypes.SendVirtualCommand Then
                                If action.Target = oldname Then action.Target = newname
                            End If
                        Next
                    Next
                Next


                'rename it in subpages
                For Each sp As clsSubPage In pa.SubPages
                    ' Subpage display flags follow the rename as well.
                    If sp.DisplayFlag = oldname Then sp.DisplayFlag = newname
                Next
            Next
        End If

        'if its a flagroup being renamed
        If e.Node.ImageIndex = 0 Then
            'do a quick check to see if possible flaggroup exists yet
            For Each f As clsFlagGroup In Projects(CurrentProjectID).flaggroups
                ' Group names are checked for duplicates among groups only, with the same message
                ' used for flags.
                If f.Name = newname Then
                    MessageBox.Show(rm.GetString("String674"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.CancelEdit = True
                    Exit Sub
                End If
            Next

            ' CurrentGroup follows the rename so that Button2 keeps filing new flags under the
            ' group's new name.
            CurrentGroup = newname
            Dim oldname As String = e.Node.Text

            'change its name in the flaggroup list
            For Each f As clsFlagGroup In Projects(CurrentProjectID).flaggroups
                If f.Name = oldname Then
                    f.Name = newname
                    Exit For
                End If
            Next

            'change its name in the flags assigned to it
            For Each f As clsFlagVariable In Projects(CurrentProjectID).flags
                ' Member flags move to the new group name; without this, FillInFlags, which
                ' matches flags to groups by name, would no longer place them under this group.
                If f.GroupName = oldname Then f.GroupName = newname
            Next

            'loop through all project actions and change references
            For Each action As clsAction In Projects(CurrentProjectID).startupactions
                ' For groups only SendVirtualCommand targets are rewritten, and only those encoded
                ' with the "Group:" prefix. Example: renaming Lights to Lamps turns a target of
                ' Group:Lights into Group:Lamps and leaves every DependantFlag alone.
                If action.Type = ActionTypes.SendVirtualCommand Then
                    If action.Target = "Group:" & oldname Then
                        action.Target = "Group:" & newname
                    End If
                End If
            Next


            'pebble menu items
            For Each Item As clsPebbleMenuItem In Projects(CurrentProjectID).PebbleMenus
                For Each action As clsAction In Item.Actions
                    If action.Type = ActionTypes.SendVirtualCommand Then
                        If action.Target = "Group:" & oldname Then
                            action.Target = "Group:" & newname
                        End If
                    End If
                Next
            Next

            For Each action As clsAction In Projects(CurrentProjectID).WakeUpActions
                If action.Type = ActionTypes.SendVirtualCommand Then
                    If action.Target = "Group:" & oldname Then
                        action.Target = "Group:" & newname
                    End If
                End If
            Next

            For Each n As clsNumberVariable In Projects(CurrentProjectID).numbers
                For Each NumberCustomAction As clsNumberCustomAction In n.customactions
                    For Each action As clsAction In NumberCustomAction.Actions
                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = "Group:" & oldname Then
                                action.Target = "Group:" & newname
                            End If
                        End If
                    Next
                Next
            Next


            ' For each device, timed macro actions, action conditions, linked processor conditions
            ' and COM port conditions are rewritten; driver components and variable conditions are
            ' not touched for groups.
            For Each d As clsDevice In Projects(CurrentProjectID).devices
                For Each m In d.TimedMacros
                    For Each action As clsAction In m.Actions
                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = "Group:" & oldname Then
                                action.Target = "Group:" & newname
                            End If
                        End If
                    Next
                Next

                For Each a As clsActionCondition In d.ActionConditions
                    For Each action As clsAction In a.Actions
                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = "Group:" & oldname Then
                                action.Target = "Group:" & newname
                            End If
                        End If
                    Next
                Next

                For Each a As clsActionCondition In d.LinkedProcessorActionConditions
                    For Each action As clsAction In a.Actions
                        If action.Type = ActionTypes.SendVirtualCommand Then
                            If action.Target = "Group:" & oldname Then
                                action.Target = "Group:" & newname
                            End If
                        End If
                    Next
                Next

                For Each c3 As clsComPortSettings In d.ComPortSettings
                    For Each a As clsActionCondition In c3.ActionConditions
                        For Each action As clsAction In a.Actions
                            If action.Type = ActionTypes.SendVirtualCommand Then
                                If action.Target = "Group:" & oldname Then
                                    action.Target = "Group:" & newname
                                End If
                            End If
                        Next
                    Next
                Next
            Next


            For Each pa As clsPage In Projects(CurrentProjectID).pages
                For Each action As clsAction In pa.StartupActions
                    If action.Type = ActionTypes.SendVirtualCommand Then
                        If action.Target = "Group:" & oldname Then
                            action.Target = "Group:" & newname
                        End If
                    End If
                Next

                ' Page object action lists are rewritten for groups too, while the display,
                ' selected and action-enable properties are left alone.
                For Each po As clsPageObject In pa.Objects
                    For i As Integer = 0 To 7
                        For Each action As clsAction In po.Actions(i)
                            If action.Type = ActionTypes.SendVirtualCommand Then
                                If action.Target = "Group:" & oldname Then
                                    action.Target = "Group:" & newname
                                End If
                            End If
                        Next
                    Next
                Next
            Next
        End If


    End Sub
    ''' <summary>
    ''' Paints the selection by hand with a light blue background and white text, restores the
    ''' previous node to the tree's own colours, and loads the side controls for the chosen item.
    ''' Filling those controls raises their change handlers, which write back the values just
    ''' loaded.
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

        ' Selecting a group makes it CurrentGroup and hides the processor ID controls and Button5.
        If e.Node.ImageIndex = 0 Then
            CurrentGroup = e.Node.Text

            numProcessorID.Visible = False
            lblProcessorID.Visible = False
            Button5.Visible = False


            For Each f As clsFlagGroup In p.FlagGroups
                If f.Name = e.Node.Text Then
                    txtComment.Text = f.Comment
                    Exit For
                End If
            Next
        End If

        ' Selecting a flag makes its parent group CurrentGroup, so Button2 adds new flags beside
        ' it.
        If e.Node.ImageIndex = 1 Then
            If JALNERO_PROCESSOR_ENABLED Then
                numProcessorID.Visible = True
                lblProcessorID.Visible = True
                Button5.Visible = True
            End If


            CurrentGroup = e.Node.Parent.Text

            For Each f As clsFlagVariable In p.Flags
                If f.Name = e.Node.Text Then
                    txtComment.Text = f.Comment
                    ' Assigning Value throws if the stored ID lies outside the control's Minimum
                    ' and Maximum.
                    numProcessorID.Value = f.ProcessorID
                    chkGraphable.Checked = f.Graphable
                    Exit For
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Accepts a drag only over a group node and selects that node, which is how treeFlags_DragDrop
    ''' learns its destination. Over a flag node or empty space the effect becomes None. e.X and e.Y
    ''' are screen coordinates, hence the PointToClient call.
    ''' </summary>
    Private Sub treeFlags_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeFlags.DragOver
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Dim sourceNode As TreeNode

            Dim tree As TreeView
            tree = CType(sender, TreeView)
            sourceNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            Dim targetPoint As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
            Dim targetNode As TreeNode = tree.GetNodeAt(targetPoint)

            If Not targetNode Is Nothing Then
                If targetNode.ImageIndex = 0 Then
                    tree.SelectedNode = targetNode
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.None
                End If
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    Private Sub treeFlags_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeFlags.NodeMouseClick
    End Sub

    ''' <summary>
    ''' Writes the comment box straight into the selected group or flag, found by name, on every
    ''' text change; AfterSelect filling the box passes through here too.
    ''' </summary>
    Private Sub txtComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        If treeFlags.SelectedNode Is Nothing Then Exit Sub

        If treeFlags.SelectedNode.ImageIndex = 0 Then
            For Each f As clsFlagGroup In p.FlagGroups
                If f.Name = treeFlags.SelectedNode.Text Then
                    f.Comment = txtComment.Text
                    Exit For
                End If
            Next
        End If

        If treeFlags.SelectedNode.ImageIndex = 1 Then
            For Each f As clsFlagVariable In p.Flags
                If f.Name = treeFlags.SelectedNode.Text Then
                    f.Comment = txtComment.Text
                    Exit For
                End If
            Next
        End If


    End Sub
    ''' <summary>
    ''' Adds a group with the first free numbered name and opens it for renaming. The name is the
    ''' localized base text, a space and i, and the scan restarts after each clash, so existing
    ''' names can be in any order. Example: with suffixes 1 and 2 already taken, i climbs to 3.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer
        Dim f As clsFlagGroup
        Dim found As Boolean

        i = 1
        Do
            found = False
            For Each f In p.FlagGroups
                If f.Name = (rm.GetString("String676") & " " & i.ToString) Then
                    i = i + 1
                    found = True
                    Exit For
                End If
            Next
        Loop While found


        f = New clsFlagGroup
        f.Name = rm.GetString("String676") & " " & i.ToString
        f.Comment = ""

        p.FlagGroups.Add(f)

        Dim newnode As TreeNode = treeFlags.Nodes.Add(f.Name)
        newnode.ImageIndex = 0
        newnode.SelectedImageIndex = 0
        newnode.EnsureVisible()
        treeFlags.SelectedNode = newnode
        ' BeginEdit hands over to treeFlags_AfterLabelEdit, where the default name can be replaced
        ' at once.
        newnode.BeginEdit()
    End Sub

    ''' <summary>
    ''' Adds a flag to the current group and opens it for renaming. Its name is the localized base
    ''' text plus the lowest free number counting from 0, and its ProcessorID is one more than the
    ''' highest ID among existing flags, or 1 if there are none.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer

        ' Falls back to the first group when nothing has set CurrentGroup yet.
        If CurrentGroup = "" Then
            CurrentGroup = treeFlags.Nodes(0).Text
            treeFlags.SelectedNode = treeFlags.Nodes(0)
        End If

        Dim newFlag As clsFlagVariable
        Dim found As Boolean
        i = 0

        Dim newProcessorID As Integer = 1

        ' The inner loop exits early on a name clash, but the Do loop repeats until a full pass
        ' finds none, and that last pass sees every flag, so newProcessorID ends as the maximum
        ' plus one. Example: IDs 1, 4 and 2 give 5.
        Do
            found = False
            For Each newFlag In p.Flags
                If newFlag.ProcessorID >= newProcessorID Then newProcessorID = newFlag.ProcessorID + 1

                If newFlag.Name = (rm.GetString("String817") & " " & i.ToString) Then
                    i = i + 1
                    found = True
                    Exit For
                End If
            Next
        Loop While found

        newFlag = New clsFlagVariable
        newFlag.GroupName = CurrentGroup
        newFlag.Name = rm.GetString("String817") & " " & i.ToString
        newFlag.ProcessorID = newProcessorID
        p.Flags.Add(newFlag)

        Dim newnode As TreeNode

        ' The node goes under the selected group, or under the parent of a selected flag; this
        ' matches CurrentGroup because AfterSelect keeps the two in step.
        If treeFlags.SelectedNode.ImageIndex = 1 Then
            newnode = treeFlags.SelectedNode.Parent.Nodes.Add(newFlag.Name)
        Else
            newnode = treeFlags.SelectedNode.Nodes.Add(newFlag.Name)
        End If

        newnode.ImageIndex = 1
        newnode.SelectedImageIndex = 1
        ' The new node is unticked, so its group can no longer be fully ticked; per
        ' treeFlags_AfterCheck, unticking a group this way leaves the other flags' links intact.
        newnode.Parent.Checked = False
        treeFlags.SelectedNode = newnode
        newnode.EnsureVisible()
        newnode.BeginEdit()

    End Sub

    ''' <summary>
    ''' In picker mode returns the selected item through SelectedFlag and closes; otherwise closes
    ''' with SelectedFlag empty. The mode is read from the caption set in the Activated handler.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If btnExit.Text = rm.GetString("StringSelect") Then
            ' A group may be returned only when GroupSelection is on; in pure flag-picking mode
            ' the user is told to pick a flag and the form stays open.
            If treeFlags.SelectedNode.ImageIndex = 0 And GroupSelection = False Then
                MessageBox.Show(rm.GetString("String818"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                Exit Sub
            End If

            If treeFlags.SelectedNode.ImageIndex = 0 Then
                ' Groups are returned with the "Group:" prefix that FillInFlags recognises when
                ' the form is opened with that value again.
                SelectedFlag = "Group:" & treeFlags.SelectedNode.Text
            Else
                SelectedFlag = treeFlags.SelectedNode.Text
            End If
            Me.Close()
        Else
            SelectedFlag = ""
            Me.Close()
        End If
    End Sub

    Private Sub btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        ' Returns DefaultSelection, which nothing in this class assigns, so it holds whatever was
        ' placed there before the form opened, or an empty string.
        SelectedFlag = DefaultSelection

        Me.Close()
    End Sub


    ''' <summary>
    ''' Name of the group that receives new flags; kept in step with the selection by AfterSelect
    ''' and with group renames by AfterLabelEdit.
    ''' </summary>
    Private CurrentGroup As String = ""
    ''' <summary>
    ''' FlagSelection and GroupSelection switch the form into picker mode in the Activated handler;
    ''' GroupSelection also lets btnExit return a group.
    ''' </summary>
    Public FlagSelection As Boolean = False
    Public GroupSelection As Boolean = False
    Public DefaultSelection As String = ""

    ''' <summary>
    ''' Double-clicking a node acts as the select button in picker mode and is ignored otherwise,
    ''' judged by the exit button's caption.
    ''' </summary>
    Private Sub treeFlags_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeFlags.NodeMouseDoubleClick
        If btnExit.Text = rm.GetString("Done") Then Exit Sub
        btnExit.PerformClick()
    End Sub


    ''' <summary>
    ''' Only flag nodes start a drag, so groups cannot be moved. The node itself is the drag data,
    ''' which the DragOver and DragDrop handlers look up by its type name.
    ''' </summary>
    Private Sub treeFlags_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeFlags.ItemDrag
        Dim newitem As TreeNode = e.Item

        If newitem.ImageIndex = 1 Then Me.DoDragDrop(e.Item, DragDropEffects.Copy)
    End Sub

    Private Sub treeFlags_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeFlags.DragLeave


    End Sub

    Private Sub treeFlags_DrawNode(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles treeFlags.DrawNode

    End Sub

    Private Sub PanelEx1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelEx1.Click

    End Sub

    Private Sub chkIndirectProcessor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub numProcessorID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numProcessorID.ValueChanged

        If treeFlags.SelectedNode Is Nothing Then Exit Sub

        If treeFlags.SelectedNode.ImageIndex = 0 Then
            Exit Sub
        End If

        If treeFlags.SelectedNode.ImageIndex = 1 Then

            For Each f As clsFlagVariable In p.Flags
                If f.Name = treeFlags.SelectedNode.Text Then
                    f.Comment = txtComment.Text
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Applies the processor ID and graphable setting to the selected flag, refusing an ID that
    ''' another flag already uses; the flag's own entry is skipped by name. Example: with flag A at
    ''' ID 3 and B at ID 5, choosing 5 for A shows the error and changes nothing, while choosing 6
    ''' stores 6.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If treeFlags.SelectedNode Is Nothing Then Exit Sub

        If treeFlags.SelectedNode.ImageIndex = 0 Then
            Exit Sub
        End If

        If treeFlags.SelectedNode.ImageIndex = 1 Then

            'check to see if the new id is already there
            For Each f As clsFlagVariable In p.Flags
                If f.Name <> treeFlags.SelectedNode.Text And f.ProcessorID = numProcessorID.Value Then
                    MessageBox.Show(rm.GetString("String819"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next

            For Each f As clsFlagVariable In p.Flags
                If f.Name = treeFlags.SelectedNode.Text Then
                    f.ProcessorID = numProcessorID.Value
                    f.Graphable = chkGraphable.Checked
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Unlike the processor ID, which waits for Button5, the graphable setting is stored as soon as
    ''' the box changes; Button5 stores it again.
    ''' </summary>
    Private Sub chkGraphable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGraphable.CheckedChanged
        If treeFlags.SelectedNode Is Nothing Then Exit Sub

        If treeFlags.SelectedNode.ImageIndex = 0 Then
            Exit Sub
        End If

        If treeFlags.SelectedNode.ImageIndex = 1 Then

            For Each f As clsFlagVariable In p.Flags
                If f.Name = treeFlags.SelectedNode.Text Then
                    f.Graphable = chkGraphable.Checked
                    Exit For
                End If
            Next
        End If
    End Sub
End Class
