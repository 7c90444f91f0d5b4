Imports System.Text

Partial Public Class frmCommands
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Deletes the named commands from Device.Commands, but only if none of them is used anywhere;
    ''' then it rebuilds the tree. Every name is checked before anything is deleted, so one
    ''' reference found anywhere stops the whole request and nothing is removed. For example, asking
    ''' to remove "A" and "B" when only "B" is used still leaves "A" in place.
    ''' </summary>
    Public Sub RemoveCommands(ByVal TheCommands As ArrayList)
        'Before deleting, make sure command isn't included in an action somewhere.
        For Each CommandName As String In TheCommands
            ' Each test below counts an action as a use only when three things hold: it targets
            ' this device by name, it names the command, and it is a SendCommand action. An action
            ' for another device with the same command name does not block removal.
            For Each TP As clsDevice In Projects(modGeneral.CurrentProjectID).devices 'check all devices
                ' CA is typed Object, so the .Actions member is resolved at run time. The same
                ' pattern is used for the linked and COM port condition lists.
                For Each CA As Object In TP.ActionConditions
                    For Each MyAction As clsAction In CA.Actions
                        If MyAction.Target = Device.Name And MyAction.CommandName = CommandName And MyAction.Type = ActionTypes.SendCommand Then
                            MessageBox.Show(rm.GetString("String908"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    Next MyAction
                Next CA

                ' The error message for this list and the next one adds the device name, so the
                ' user can find the action that refers to the command.
                For Each CA As Object In TP.LinkedProcessorActionConditions
                    For Each MyAction As clsAction In CA.Actions
                        If MyAction.Target = Device.Name And MyAction.CommandName = CommandName And MyAction.Type = ActionTypes.SendCommand Then
                            MessageBox.Show(rm.GetString("String669") & " " & TP.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    Next MyAction
                Next CA

                For Each MyComPort As clsComPortSettings In TP.ComPortSettings
                    For Each CA As Object In MyComPort.ActionConditions
                        For Each MyAction As clsAction In CA.Actions
                            If MyAction.Target = Device.Name And MyAction.CommandName = CommandName And MyAction.Type = ActionTypes.SendCommand Then
                                MessageBox.Show(rm.GetString("String670") & " " & TP.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        Next MyAction
                    Next CA
                Next MyComPort
            Next TP
            ' Project-wide startup actions, Pebble menu items, wake-up actions and number variable
            ' custom actions are each scanned with the same three-part match.
            For Each MyAction As clsAction In Projects(ProjectID).startupactions
                If MyAction.Target = Device.Name And MyAction.CommandName = CommandName And MyAction.Type = ActionTypes.SendCommand Then
                    MessageBox.Show(rm.GetString("String909"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Next MyAction

            For Each MyMenuItem As clsPebbleMenuItem In Projects(CurrentProjectID).PebbleMenus
                For Each MyAction As clsAction In MyMenuItem.Actions
                    If MyAction.Target = Device.Name And MyAction.CommandName = CommandName And MyAction.Type = ActionTypes.SendCommand Then
                        MessageBox.Show(rm.GetString("String1132"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Next MyAction
            Next MyMenuItem

            For Each MyAction As clsAction In Projects(ProjectID).WakeUpActions
                If MyAction.Target = Device.Name And MyAction.CommandName = CommandName And MyAction.Type = ActionTypes.SendCommand Then
                    MessageBox.Show(rm.GetString("String910"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Next MyAction

            For Each TX As clsNumberVariable In Projects(modGeneral.CurrentProjectID).numbers
                For Each CA As clsNumberCustomAction In TX.CustomActions
                    For Each MyAction As clsAction In CA.Actions
                        If MyAction.Target = Device.Name And MyAction.CommandName = CommandName And MyAction.Type = ActionTypes.SendCommand Then
                            MessageBox.Show(rm.GetString("String666") & " " & TX.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    Next MyAction
                Next CA
            Next TX

            Dim j As Integer
            ' Pages are checked last: first each page's own startup actions, then the actions of
            ' each object on the page.
            For Each MyPage As clsPage In Projects(ProjectID).pages 'check all pages
                For Each Mya As clsAction In MyPage.StartupActions
                    If Mya.Target = Device.Name And Mya.CommandName = CommandName And Mya.Type = ActionTypes.SendCommand Then
                        MessageBox.Show(rm.GetString("String911") & " " & MyPage.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Next Mya

                For Each MyObject As clsPageObject In MyPage.Objects
                    ' An object's action lists are searched only when it is visible in portrait or
                    ' landscape. A reference held by an object hidden in both orientations does
                    ' not block removal.
                    If MyObject.PortraitVisible Or MyObject.LandscapeVisible Then
                        ' Each page object holds eight action lists, indexed 0 to 7, and all of
                        ' them are scanned.
                        For j = 0 To 7
                            For Each Mya As clsAction In MyObject.Actions(j)
                                If Mya.Target = Device.Name And Mya.CommandName = CommandName And Mya.Type = ActionTypes.SendCommand Then
                                    MessageBox.Show(rm.GetString("String912") & " " & MyPage.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If
                            Next Mya
                        Next j
                    End If
                Next MyObject
            Next MyPage
        Next CommandName

        ' This point is reached only when no reference was found. Each name is removed at most
        ' once, at the index of its first match; a name with no match is ignored.
        For Each Comm As String In TheCommands
            Dim j As Integer = 0
            For Each cm As Object In Device.Commands
                If cm.Name = Comm Then
                    ' Leaving the loop right after RemoveAt stops the enumeration from going on
                    ' over the list it has just changed.
                    Device.Commands.RemoveAt((j))
                    Exit For
                End If
                j += 1
            Next
        Next

        RefreshCommandList()
    End Sub

    ''' <summary>
    ''' Handles removal in two modes. If any command nodes are checked, all of them are removed
    ''' after a single confirmation. Otherwise the selected node alone is used, which is either a
    ''' command or an empty group.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Counter As Integer = 0
        Dim child As TreeNode
        Dim child2 As TreeNode
        ' The undo snapshot is a clone of the command list, taken before the user confirms. It is
        ' taken even if the user then cancels or the removal is refused.
        Undo.UndoType = UndoTypes.CommandList
        Undo.UndoObject = Device.Commands.Clone

        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String913")

        'need to first check if multiple items are selected
        Dim TheCommands As New ArrayList

        ' Only second-level nodes are collected, so checked commands are gathered from every
        ' group. Checked group nodes themselves are ignored.
        For Each child In treeCommand.Nodes
            For Each child2 In child.Nodes
                If child2.Checked Then
                    TheCommands.Add(child2.Text)
                    Counter += 1
                End If
            Next child2
        Next child

        If Counter > 0 Then 'Remove checked items
            If MessageBox.Show(rm.GetString("String914") & " " & Counter.ToString, rm.GetString("WARNING"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                RemoveCommands(TheCommands)
            End If
        Else 'remove selected item
            Dim CurrentNode As TreeNode = treeCommand.SelectedNode
            If CurrentNode Is Nothing Then
                Exit Sub
            End If
            Dim SelectedText As String = treeCommand.SelectedNode.Text

            ' ImageIndex 0 marks a group node and any other value marks a command node. The code
            ' uses this to choose between removing a command and removing a group.
            If treeCommand.SelectedNode.ImageIndex <> 0 Then
                If MessageBox.Show(SelectedText & " : " & rm.GetString("String915"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel) = System.Windows.Forms.DialogResult.Yes Then
                    TheCommands.Add(SelectedText)
                    RemoveCommands(TheCommands)
                End If
            ElseIf treeCommand.SelectedNode.ImageIndex = 0 Then 'Remove Group from the listing
                ' Groups cannot be removed on the two JalneRo device types.
                If Device.DeviceType = DeviceTypes.JalneRo_Processor Or Device.DeviceType = DeviceTypes.JalneRo_CentroC Then
                    MessageBox.Show(rm.GetString("String916"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' A group can be removed only when it is empty and is not the last group left.
                If treeCommand.SelectedNode.Nodes.Count > 0 Then  'Check to see if their are subnodes in this group
                    MessageBox.Show(rm.GetString("String917"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf treeCommand.Nodes.Count = 1 Then 'Check to see if there are other groups other than this one
                    MessageBox.Show(rm.GetString("String918"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    Select Case MessageBox.Show(rm.GetString("String919") & " : " & SelectedText, rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case System.Windows.Forms.DialogResult.Yes
                            Dim cm As clsCommandGroup
                            Dim CommandID As Integer = 0
                            'DELETE group from the device's command groups
                            For Each cm In Device.CommandGroups
                                If cm.Name = SelectedText Then
                                    Device.CommandGroups.RemoveAt(CommandID)
                                    Exit For
                                End If
                                CommandID = CommandID + 1
                            Next

                            child2 = treeCommand.SelectedNode
                            ' The first group is selected before the node is removed, so the
                            ' selection never points at a node that is gone.
                            treeCommand.SelectedNode = treeCommand.Nodes.Item(0)
                            treeCommand.Nodes.Remove(child2)

                            ' The command list snapshot taken above cannot restore a deleted
                            ' group, so the undo history is cleared instead.
                            Undo.Clear()
                    End Select
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one command built from the prefix, name and data boxes to the selected group, then
    ''' clears the inputs so the next entry can be typed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' A data box showing the encrypted marker text cannot be saved as a new command.
        If txtData.Text = "*** ENCRYPTED DATABASE CODE ***" Then
            MessageBox.Show(rm.GetString("String920"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' If no group has been chosen yet, the first group node becomes both the current group and
        ' the selection.
        If CurrentGroup = "" Then
            CurrentGroup = treeCommand.Nodes.Item(0).Text
            treeCommand.SelectedNode = treeCommand.Nodes(0)
        End If

        ' When a command node is selected, the selection moves up to its parent group so the new
        ' child node is added under a group.
        If treeCommand.SelectedNode.ImageIndex <> 0 Then
            treeCommand.SelectedNode = treeCommand.SelectedNode.Parent
        End If

        Dim mycommand As clsCommand

        Dim Temp As String
        ' The stored name is the prefix joined to the name. For example, prefix "TV_" and name
        ' "Power" give "TV_Power". A blank name is accepted as long as the prefix is not empty.
        Temp = txtPrefix.Text & txtName.Text

        If Temp = "" Then
            MessageBox.Show(rm.GetString("String921"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtData.Text = "" Then
            MessageBox.Show(rm.GetString("String922"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' "NONE" and "ENTER MANUALLY" are refused in any letter case.
        If Temp.ToUpper = "NONE" Or Temp.ToUpper = "ENTER MANUALLY" Then
            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A name that already exists in this device's command list is refused, whichever group
        ' holds it.
        For Each mycommand In Device.Commands
            If mycommand.Name = Temp Then
                MessageBox.Show(rm.GetString("String923"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next
        Dim child As TreeNode
        Undo.UndoType = UndoTypes.CommandList
        Undo.UndoObject = Device.Commands.Clone
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String924")
        mycommand = New clsCommand
        mycommand.Name = Temp
        mycommand.Command = txtData.Text
        ' New commands start with an empty terminator.
        mycommand.Terminator = ""
        mycommand.Group = CurrentGroup
        Device.Commands.Add(mycommand)
        child = treeCommand.SelectedNode.Nodes.Add(mycommand.Name)
        child.ImageIndex = 1
        child.SelectedImageIndex = 1
        treeCommand.SelectedNode = child
        child.EnsureVisible()

        txtName.Text = ""
        txtData.Text = ""
        txtName.Focus()
    End Sub
    ''' <summary>
    ''' Merges imported commands into Device.Commands in two passes. The first pass counts name
    ''' clashes and asks once whether to overwrite. The second pass updates commands that match and
    ''' appends the rest. All imported items are placed in the current group.
    ''' </summary>
    Public Sub ImportFromArrayList(ByRef temp As ArrayList)
        'One last check:  Let's make sure that we are not importing over existing commands

        Dim MyCom As clsCommand
        Dim NewCom As clsCommand
        Dim Counter As Integer = 0
        Dim Found As Boolean

        For Each MyCom In temp
            MyCom.Group = CurrentGroup
            ' The prefix is added to the imported object itself and only in this first pass. The
            ' second pass compares the already-prefixed names, so the prefix is never added twice.
            MyCom.Name = txtPrefix.Text & MyCom.Name
            Found = False
            For Each NewCom In Device.Commands
                If NewCom.Name = MyCom.Name Then
                    ' Counts how many imported entries would replace an existing command. For
                    ' example, 2 clashes among 5 imports gives a count of 2.
                    Counter += 1
                    Exit For
                End If
            Next NewCom
        Next MyCom
        If Counter > 0 Then 'Already existing commands.  Make sure user wants to overwrite
            Dim Result As System.Windows.Forms.DialogResult = MessageBox.Show(rm.GetString("String925") & " " & Counter.ToString, rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' Choosing No or Cancel aborts the whole import. The imported objects still keep the
            ' prefixed names and the group set above.
            If Result <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If
        ' The counter is reused. It now counts the commands that were actually overwritten.
        Counter = 0
        For Each MyCom In temp
            MyCom.Group = CurrentGroup
            Found = False
            For Each NewCom In Device.Commands
                If NewCom.Name = MyCom.Name Then
                    ' A matching command keeps its own object and has every field copied from the
                    ' import. Anything that already holds that object therefore sees the new
                    ' values.
                    NewCom.Terminator = MyCom.Terminator
                    NewCom.Name = MyCom.Name
                    NewCom.Group = MyCom.Group
                    NewCom.DatabaseRepeat = MyCom.DatabaseRepeat
                    NewCom.DatabaseModule = MyCom.DatabaseModule
                    NewCom.DatabaseFormat = MyCom.DatabaseFormat
                    NewCom.DatabaseCode = MyCom.DatabaseCode
                    NewCom.Command = MyCom.Command
                    Found = True
                    Counter += 1
                    Exit For
                End If
            Next
            If Found = False Then
                ' A command with no match is appended as the imported object itself, not as a
                ' copy.
                Device.Commands.Add(MyCom)
            End If
        Next MyCom
        RefreshCommandList()
        ' Reports the total number of imported entries and the number that were overwritten. For
        ' example, 5 entries with 2 clashes gives "5, 2".
        MessageBox.Show(rm.GetString("String830") & " " & temp.Count.ToString & ", " & rm.GetString("String831") & " " & Counter.ToString, rm.GetString("OK"), MessageBoxButtons.OK)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

End Class
