' Handles the command editor's work on the commands of the current Device: saving an edited
' command, find-and-replace in the data of checked commands, exporting commands to a file, and
' loading a selected tree entry into the edit fields. treeCommand holds group nodes (ImageIndex 0)
' whose child nodes carry command names, and command lookups match a node's text against the names
' in Device.Commands. Selecting a command node splits its name into txtPrefix and txtName and
' shows cmdUpdateCommand, and saving joins the two back, so a selection must come before an
' update. Edits to the command list first store a snapshot in Undo, while export clears Undo
' instead.
Partial Public Class frmCommands
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the edited name and data onto the command whose name equals the selected node's text.
    ''' It also renames each SendCommand action that targets this device by the old name, so
    ''' references stay valid. The new name is txtPrefix plus txtName, the reverse of the split done
    ''' in treeCommand_AfterSelect. Each validation failure shows a message and returns before
    ''' anything is changed.
    ''' </summary>
    Private Sub cmdUpdateCommand_Click(sender As Object, e As EventArgs) Handles cmdUpdateCommand.Click
        ' Data showing this placeholder text cannot be edited, so the update is refused before any
        ' other check.
        If txtData.Text = "*** ENCRYPTED DATABASE CODE ***" Then
            MessageBox.Show(rm.GetString("String920"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim icmd As clsCommand
        Dim i As Integer
        Dim a As clsAction
        Dim p1 As clsDevice
        Dim num As clsNumberVariable
        Dim p As clsPage

        Dim NewCommand As String
        NewCommand = txtPrefix.Text & txtName.Text
        If Device.Commands.Count = 0 Then
            MessageBox.Show(rm.GetString("String926"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If treeCommand.SelectedNode Is Nothing Then
            MessageBox.Show(rm.GetString("String927"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' ImageIndex 0 marks a group node, which has no command to update.
        If treeCommand.SelectedNode.ImageIndex = 0 Then
            MessageBox.Show(rm.GetString("String927"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If NewCommand = "" Then
            MessageBox.Show(rm.GetString("String921"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtData.Text = "" Then

            MessageBox.Show(rm.GetString("String922"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' These two names are reserved; ToUpper makes the check case-insensitive, so 'none' is
        ' rejected too.
        If NewCommand.ToUpper = "NONE" Or NewCommand.ToUpper = "ENTER MANUALLY" Then
            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The snapshot covers only Device.Commands and is taken before any rename; the action
        ' references changed below are not part of it.
        Undo.UndoType = UndoTypes.CommandList
        Undo.UndoObject = New ArrayList((From c As clsCommand In Device.Commands Select c.Copy()).ToArray())
        Undo.UndoDateTime = Now()
        Undo.UndoDescription = rm.GetString("String928")
        i = 0
        ' A name clash is allowed only with the command being edited: with node 'PWR_ON' selected,
        ' saving as 'PWR_ON' passes, but saving as an existing 'PWR_OFF' is stopped.
        For Each icmd In Device.Commands
            If icmd.Name = NewCommand And Not (treeCommand.SelectedNode.Text = NewCommand) Then
                MessageBox.Show(rm.GetString("String923"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            i += 1
        Next


        For Each icmd In Device.Commands
            ' Only the command shown in the selected node is changed; the Exit Sub at the end
            ' stops after the first match.
            If icmd.Name = treeCommand.SelectedNode.Text Then
                ' Action references are matched by target device name, old command name and
                ' SendCommand type, so actions of other devices or other kinds keep their names.
                For Each p1 In Projects(CurrentProjectID).devices
                    For Each cmdCondition In p1.ActionConditions
                        For Each a In cmdCondition.Actions
                            If (a.Target = Device.Name And a.CommandName = icmd.Name And a.Type = ActionTypes.SendCommand) Then
                                a.CommandName = NewCommand
                            End If
                        Next
                    Next

                    For Each LinkedActionCondition In p1.LinkedProcessorActionConditions
                        For Each a In LinkedActionCondition.Actions
                            If (a.Target = Device.Name And a.CommandName = icmd.Name And a.Type = ActionTypes.SendCommand) Then
                                a.CommandName = NewCommand
                            End If
                        Next
                    Next
                    For Each sett As clsComPortSettings In p1.ComPortSettings
                        For Each Condition In sett.ActionConditions
                            For Each a In Condition.Actions
                                If (a.Target = Device.Name And a.CommandName = icmd.Name And a.Type = ActionTypes.SendCommand) Then
                                    a.CommandName = NewCommand
                                End If
                            Next

                        Next

                    Next


                Next

                ' Number variables' custom actions can hold command references too and get the
                ' same rename.
                For Each num In Projects(CurrentProjectID).numbers
                    For Each cond As clsNumberCustomAction In num.CustomActions
                        For Each a In cond.Actions
                            If (a.Target = Device.Name And a.CommandName = icmd.Name And a.Type = ActionTypes.SendCommand) Then
                                a.CommandName = NewCommand
                            End If
                        Next
                    Next

                Next

            ' Project start-up actions, Pebble menu actions, wake-up actions and page actions are
            ' renamed by the same rule.
            For Each a In Projects(ProjectID).startupactions
                If (a.Target = Device.Name And a.CommandName = icmd.Name And a.Type = ActionTypes.SendCommand) Then
                    a.CommandName = NewCommand
                End If
            Next

            For Each PebbleMenu As clsPebbleMenuItem In Projects(CurrentProjectID).PebbleMenus
                For Each a In PebbleMenu.Actions
                    If (a.Target = Device.Name And a.CommandName = icmd.Name And a.Type = ActionTypes.SendCommand) Then
                        a.CommandName = NewCommand
                    End If
                Next
            Next
            For Each a In Projects(ProjectID).WakeUpActions
                If (a.Target = Device.Name And a.CommandName = icmd.Name And a.Type = ActionTypes.SendCommand) Then
                    a.CommandName = NewCommand
                End If
            Next

            For Each p In Projects(ProjectID).pages
                For Each a In p.StartupActions
                    If (a.Target = Device.Name And a.CommandName = icmd.Name And a.Type = ActionTypes.SendCommand) Then
                            a.CommandName = NewCommand
                    End If
                Next
                For Each o As clsPageObject In p.Objects
                    ' Each page object carries eight action lists, indexes 0 to 7, and all of them
                    ' are searched.
                    For j As Integer = 0 To 7
                        For Each a In o.Actions(j)
                            If (a.Target = Device.Name And a.CommandName = icmd.Name And a.Type = ActionTypes.SendCommand) Then
                                a.CommandName = NewCommand

                            End If
                        Next
                    Next
                Next

            Next
            ' The command is renamed only after all references are updated, because the matching
            ' above compares against the old icmd.Name.
            icmd.Name = NewCommand
            icmd.Command = txtData.Text

            ' The node text must follow the new name, since later lookups find commands by node
            ' text.
            Me.treeCommand.SelectedNode.Text = NewCommand
            treeCommand.SelectedNode.EnsureVisible()
            treeCommand.Focus()
            MessageBox.Show(rm.GetString("String929"), rm.GetString("OK"), MessageBoxButtons.OK)
            Exit Sub

                End If
            Next
    End Sub

    ''' <summary>
    ''' Clears the check on each top-level node of treeCommand; child nodes are not set here.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        For Each n As TreeNode In treeCommand.Nodes
            n.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Sets the check on each top-level node of treeCommand; child nodes are not set here.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        For Each n As TreeNode In treeCommand.Nodes
            n.Checked = True
        Next
    End Sub
    ''' <summary>
    ''' Asks for a search text and a replacement, then replaces every occurrence of the search text
    ''' in the data of each command whose name matches a checked child node. The count shown is the
    ''' number of commands changed, not of occurrences: data 'PW ON PW' with 'PW' replaced by 'X'
    ''' becomes 'X ON X' and adds 1. No undo snapshot is taken here; Button2_Click takes it before
    ''' the call.
    ''' </summary>
    Public Sub FindReplaceChecked()
        Dim NumReplaced As Integer = 0

        Dim replaceValue As String


        Dim result As String
        Dim newnode As TreeNode
        Dim cmd As clsCommand
        result = InputBox(rm.GetString("String930"), rm.GetString("String931"))
        ' An empty search text, which is also what a cancelled InputBox returns, ends without
        ' changes; the replacement may be empty, which deletes the matches.
        If result = "" Then Exit Sub
        replaceValue = InputBox(rm.GetString("String932"), rm.GetString("String933"))
        ' Only Yes goes on; No and Cancel both exit.
        If MessageBox.Show(rm.GetString("String934") & " '" & result & "' -> '" & replaceValue & "'", rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel) = vbYes Then
            Dim res As Integer

            For Each n As TreeNode In treeCommand.Nodes
                For Each newnode In n.Nodes
                    If newnode.Checked = True Then
                        For Each cmd In Device.Commands
                            If cmd.Name = newnode.Text Then
                                ' InStr is 1-based and returns 0 when the text is absent, so only
                                ' commands that contain it are rewritten and counted.
                                res = InStr(cmd.Command, result)
                                If res > 0 Then
                                    ' String.Replace is case-sensitive and replaces all
                                    ' occurrences in one call.
                                    cmd.Command = cmd.Command.Replace(result, replaceValue)
                                    NumReplaced += 1
                                End If
                            End If
                        Next
                    End If
                Next
            Next
        Else
            Exit Sub
        End If

        MessageBox.Show(rm.GetString("String935") & " " & NumReplaced.ToString(), rm.GetString("OK"), MessageBoxButtons.OK)
        ' The edit fields are cleared and the update button hidden, so a command node must be
        ' selected again before editing.
        txtName.Text = ""
        txtData.Text = ""
        cmdUpdateCommand.Visible = False
    End Sub
    ''' <summary>
    ''' Counts checked command nodes (children of groups), refuses when none are checked, snapshots
    ''' the command list into Undo, and runs FindReplaceChecked after confirmation. The snapshot is
    ''' stored before the question, so it replaces the previous undo state even when the user
    ''' answers No.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim NumSelected As Integer = 0
        For Each n As TreeNode In treeCommand.Nodes
            For Each newnode As TreeNode In n.Nodes
                If newnode.Checked = True Then
                    NumSelected += 1
                End If
            Next
        Next
        If NumSelected = 0 Then
            MessageBox.Show(rm.GetString("String936"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If

        Undo.UndoType = UndoTypes.CommandList
        Undo.UndoObject = New ArrayList((From c As clsCommand In Device.Commands Select c.Copy()).ToArray())
        Undo.UndoDateTime = Now()
        Undo.UndoDescription = rm.GetString("String895")
        If NumSelected > 0 Then
            If MessageBox.Show(rm.GetString("String937") & " (" & NumSelected.ToString & ")", rm.GetString("WARNING"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                FindReplaceChecked()
            Else
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes NewCommands to a user-chosen file, either as a binary-serialized ArrayList (.dc1) or
    ''' as tab-separated text (.txt). The format question appears only when PRO_VERSION,
    ''' TRIAL_VERSION or DEBUG_VERSION is set; otherwise ExportAsTab stays No and the binary format
    ''' is used.
    ''' </summary>
    Public Sub SaveCommands(ByRef NewCommands As ArrayList)
        Dim ExportAsTab As DialogResult = DialogResult.No
        If PRO_VERSION Or TRIAL_VERSION Or DEBUG_VERSION Then
            ExportAsTab = MessageBox.Show("Do you want to export the files as a tab separated file? (click no to save as a JalneRo dc1 file format)", "EXPORT OPTIONS", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            ' Cancel on the format question ends the export before the file dialog opens.
            If ExportAsTab = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        With SaveFileDialog1

            Select Case ExportAsTab
                Case Windows.Forms.DialogResult.Yes
                    .Filter = rm.GetString("String951") & "|*.txt"
                Case Windows.Forms.DialogResult.No

                    .Filter = rm.GetString("String938") & "|*.dc1"
            End Select

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim fs As System.IO.FileStream
                Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

                If ExportAsTab = DialogResult.No Then
                    fs = New System.IO.FileStream(.FileName, IO.FileMode.Create)
                    Try
                        bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                        ' The whole ArrayList is serialized as one object graph, so every element
                        ' must be serializable; Finally closes the stream even if serialization
                        ' throws.
                        bf.Serialize(fs, NewCommands)
                    Finally
                        fs.Close()
                    End Try
                End If
                If ExportAsTab = DialogResult.Yes Then
                    Dim sw As New System.IO.StreamWriter(.FileName, False)
                    For Each c As clsCommand In NewCommands
                        ' Each command becomes one line: name 'ON' with data 'PWR1' is written as
                        ' '[ON]', a tab, then 'PWR1'. Any existing file is overwritten because
                        ' append is False.
                        sw.WriteLine("[" & c.Name & "]" & vbTab & c.Command)
                    Next
                    sw.Close()

                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Exports the checked commands, or all commands if none are checked, through SaveCommands.
    ''' Undo history is cleared at the start, even if the export is declined later.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Undo.Clear()
        If Device.Commands.Count = 0 Then
            MessageBox.Show(rm.GetString("String939"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim cmd As clsCommand
        Dim NumSelected As Integer = 0
        Dim TempCommands As New ArrayList
        For Each n As TreeNode In treeCommand.Nodes
            For Each newnode As TreeNode In n.Nodes
                If newnode.Checked = True Then

                    For Each cmd In Device.Commands
                        If cmd.Name = newnode.Text Then
                            Dim cmd2 As clsCommand = cmd.Copy
                            ' Copies of selected commands are saved with txtPrefix stripped from
                            ' the front of the name: prefix 'TV_' turns 'TV_POWER' into 'POWER',
                            ' and a name not starting with the prefix is kept whole. Working on
                            ' the copy leaves Device.Commands unchanged.
                            If cmd2.Name.IndexOf(txtPrefix.Text) = 0 Then
                                cmd2.Name = cmd2.Name.Substring(txtPrefix.Text.Length)
                            End If
                            TempCommands.Add(cmd2)
                        End If
                    Next

                    ' NumSelected counts checked nodes, not matched commands, so the number shown
                    ' can differ from the number written.
                    NumSelected += 1
                End If
            Next
        Next
        If NumSelected > 0 Then
            If MessageBox.Show(rm.GetString("String940") & " " & NumSelected.ToString, rm.GetString("WARNING"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                SaveCommands(TempCommands)
            End If
        Else
            ' With nothing checked, the user may export the full list; it is passed as it is, so
            ' these names keep their prefix.
            Dim answer As Integer = MessageBox.Show(rm.GetString("String941"), rm.GetString("WARNING"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If answer = vbYes Then
                SaveCommands(Device.Commands)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Highlights the newly selected node, restores the tree's default colors on the node selected
    ''' before, and loads a command node into the edit fields.
    ''' </summary>
    Private Sub treeCommand_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles treeCommand.AfterSelect
        treeCommand.SelectedNode = e.Node
        treeCommand.SelectedNode.BackColor = Color.LightBlue
        treeCommand.SelectedNode.ForeColor = Color.White

        If Not (previousSelectedNOde Is Nothing) Then
            previousSelectedNOde.BackColor = treeCommand.BackColor
            previousSelectedNOde.ForeColor = treeCommand.ForeColor


        End If
        ' previousSelectedNOde is kept across calls so the next selection can remove this
        ' highlight.
        previousSelectedNOde = treeCommand.SelectedNode

        ' Group nodes (ImageIndex 0) only set CurrentGroup and hide the update button, since they
        ' have no command data.
        If e.Node.ImageIndex = 0 Then
            CurrentGroup = e.Node.Text
            cmdUpdateCommand.Visible = False
        End If

        Dim cmd As clsCommand
        Dim newname As String
        Dim prefix As String
        If e.Node.ImageIndex <> 0 Then ' if it's a node

            ' For a command node the group is its parent node's text.
            CurrentGroup = e.Node.Parent.Text
            For Each cmd In Device.Commands
                If cmd.Name = e.Node.Text Then

                    prefix = ""
                    newname = cmd.Name



                    ' If the name starts with txtPrefix, the prefix is split off and the rest
                    ' shown in txtName; otherwise txtPrefix is cleared so that txtPrefix plus
                    ' txtName still equals the full name when cmdUpdateCommand_Click joins them.
                    ' Example: prefix 'TV_' and name 'TV_POWER' give 'POWER', while name 'AMP_ON'
                    ' clears the prefix and shows 'AMP_ON'. A cleared prefix stays cleared for
                    ' later selections.
                    If txtPrefix.Text.Length > 0 Then
                        If newname.Length >= txtPrefix.Text.Length Then
                            If newname.Substring(0, txtPrefix.Text.Length) = txtPrefix.Text Then
                                prefix = txtPrefix.Text
                                newname = newname.Substring(txtPrefix.Text.Length)
                            Else
                                txtPrefix.Text = ""
                            End If
                        Else
                            txtPrefix.Text = ""
                        End If

                    End If
                    txtName.Text = newname
                    txtData.Text = cmd.Command
                    ' The update button is shown only once a command is loaded, so
                    ' cmdUpdateCommand_Click works on a selected command.
                    cmdUpdateCommand.Visible = True

                    Exit Sub
                End If
            Next

        End If
    End Sub

End Class
