Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Edits the custom actions of one number variable. Each row of listActions is one
''' clsNumberCustomAction, and row index N is always the item at index N in Number.CustomActions.
''' Update, remove and double-click all depend on that match, so any change to one collection must
''' be made to the other in the same order.
''' </summary>
Public Class frmNumberCustomActions
    Public ProjectID As Integer 'The One Currently Being Edited...
    Public Number As clsNumberVariable
    Public Caption As String 'The caption of the conditional action window that is being used to edit the actions
    Dim FirstTime As Boolean = True

    ''' <summary>
    ''' Rebuilds every row from Number.CustomActions. Each row gets four extra subitems so that
    ''' UpdateListItem can write to subitems 1 to 4. If selectedPos is past the end, the first row
    ''' is selected instead, and an empty list leaves nothing selected.
    ''' </summary>
    Public Sub redrawActions(ByVal selectedPos As Integer)
        Dim l As ListViewItem
        Dim c As clsNumberCustomAction
        listActions.Items.Clear()
        For Each c In Number.CustomActions
            l = listActions.Items.Add("key", c.Minimum.ToString, "")
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            UpdateListItem(c, l)
            cmdUpdate.Visible = True
        Next
        ' For example, with 3 rows and selectedPos 5, this test fails and row 0 is selected.
        If listActions.Items.Count > selectedPos Then
            listActions.Items(selectedPos).Selected = True
        ElseIf listActions.Items.Count > 0 Then
            listActions.Items(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Fills both variable combos with "None" first and then every number name in the edited
    ''' project. Index 0 is therefore always "None", which is what the reset at the end selects.
    ''' </summary>
    Public Sub FillInNumbers()
        Dim n As clsNumberVariable
        cboMinVariable.Items.Clear()
        cboMinVariable.Items.Add("None")
        cboMaxVariable.Items.Clear()
        cboMaxVariable.Items.Add("None")
        For Each n In Projects(ProjectID).numbers
            cboMinVariable.Items.Add(n.Name)
            cboMaxVariable.Items.Add(n.Name)
        Next
        cboMinVariable.SelectedIndex = 0
        cboMaxVariable.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Activated fires each time the window regains focus, so the FirstTime flag limits this setup
    ''' to the first activation. Number and ProjectID must be assigned before the form is shown,
    ''' because this code reads them.
    ''' </summary>
    Private Sub frmNumberCustomActions_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstTime Then
            FirstTime = False
            ' Replaces the plain title that SetFormLanguage put on Label5 at Load, adding the
            ' number's name in brackets.
            Label5.Text = rm.GetString("String686") & " [" & Number.Name & "]"
            FillInNumbers()
            redrawActions(0)
        End If
    End Sub

    Private Sub frmNumberCustomActions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
        ' KeyData carries the modifier flags, so Ctrl+A is compared as the key code OR'ed with
        ' Keys.Control.
        If e.KeyData = (Keys.A Or Keys.Control) Then
            cmdAdd.PerformClick()
        End If
        If e.KeyData = (Keys.U Or Keys.Control) Then
            cmdUpdate.PerformClick()
        End If
    End Sub

    Public Sub SetFormLanguage()
        Me.Text = rm.GetString("String686")
        Label5.Text = rm.GetString("String686")
        Label3.Text = rm.GetString("String687")
        Label4.Text = rm.GetString("String688")
        Label2.Text = rm.GetString("Minimum")
        Label1.Text = rm.GetString("Maximum")
        Label8.Text = rm.GetString("Notes")
        cmdAdd.Text = rm.GetString("Add")
        cmdUpdate.Text = rm.GetString("Update")
        cmdRemove.Text = rm.GetString("Remove")
        ColumnHeader1.Text = rm.GetString("Name")
        ColumnHeader2.Text = rm.GetString("String689")
        ColumnHeader3.Text = rm.GetString("Actions")
        ColumnHeader4.Text = rm.GetString("Notes")
    End Sub

    Private Sub frmNumberCustomActions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Undo.Clear()
        SetFormLanguage()
        ' The auto-assign button stays hidden unless one of these three build flags is set.
        If PRO_VERSION Or TRIAL_VERSION Or DEBUG_VERSION Then
            Button4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Writes one action's fields into an existing row, which must already have subitems 1 to 4. A
    ''' variable name of "None" or empty means a fixed bound, so the number is shown. Any other name
    ''' is shown in place of the number.
    ''' </summary>
    Public Sub UpdateListItem(ByVal c As clsNumberCustomAction, ByVal l As ListViewItem)
        If c.MinimumNumberVariable = "None" Or c.MinimumNumberVariable = "" Then
            l.Text = c.Minimum.ToString
        Else
            l.Text = c.MinimumNumberVariable
        End If
        If c.MaximumNumberVariable = "None" Or c.MaximumNumberVariable = "" Then
            l.SubItems.Item(1).Text = c.Maximum.ToString
        Else
            l.SubItems.Item(1).Text = c.MaximumNumberVariable
        End If
        ' Column 2 shows only how many actions there are, followed by a localized word.
        l.SubItems.Item(2).Text = c.Actions.Count.ToString & " " & rm.GetString("String690")
        l.SubItems.Item(3).Text = c.Notes
        l.SubItems.Item(4).Text = c.AutoAssignFilter
    End Sub

    ''' <summary>
    ''' Copies every editor field onto c, both the fixed bounds and the variable names. When a
    ''' checkbox is cleared, its combo reads "None", so "None" is stored and UpdateListItem then
    ''' shows the fixed value.
    ''' </summary>
    Public Sub FillInNumberCustomActionFields(ByVal c As clsNumberCustomAction)
        c.Minimum = numMinimum.Value.ToString
        c.Maximum = numMaximum.Value.ToString
        c.MinimumNumberVariable = cboMinVariable.Text
        c.MaximumNumberVariable = cboMaxVariable.Text
        c.AutoAssignFilter = txtAutoAssignFilter.Text
        c.Notes = txtComment.Text
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim c As clsNumberCustomAction
        Dim l As ListViewItem
        ' Only the two fixed numeric fields are compared. A chosen variable name does not take
        ' part in this check.
        If numMinimum.Value > numMaximum.Value Then
            MessageBox.Show(rm.GetString("String691"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If
        c = New clsNumberCustomAction
        FillInNumberCustomActionFields(c)
        ' The action is added to the end of both the collection and the list, so the row index and
        ' the collection index stay equal without a full redraw.
        Number.CustomActions.Add(c)
        l = listActions.Items.Add("key", c.Minimum.ToString, "")
        l.SubItems.Add(New ListViewItem.ListViewSubItem)
        l.SubItems.Add(New ListViewItem.ListViewSubItem)
        l.SubItems.Add(New ListViewItem.ListViewSubItem)
        l.SubItems.Add(New ListViewItem.ListViewSubItem)
        UpdateListItem(c, l)
        l.Selected = True
        cmdUpdate.Visible = True
    End Sub

    Private Sub PanelEx3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelEx3.Click

    End Sub

    ''' <summary>
    ''' Writes the editor fields back into the action under the selected row, after the same
    ''' selection and min/max checks used elsewhere. The selected row's Index is used directly as
    ''' the collection index.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim index As Integer
        Dim c As clsNumberCustomAction
        If listActions.Items.Count = 0 Or listActions.SelectedItems.Count = 0 Then
            MessageBox.Show(rm.GetString("String692"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If
        If numMinimum.Value > numMaximum.Value Then
            MessageBox.Show(rm.GetString("String691"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If
        index = 0
        c = CType(Number.CustomActions.Item(listActions.SelectedItems.Item(0).Index), clsNumberCustomAction)
        FillInNumberCustomActionFields(c)
        UpdateListItem(c, listActions.SelectedItems.Item(0))
    End Sub

    ''' <summary>
    ''' Loads the selected action into the editors. An empty variable name is shown as "None". The
    ''' checkboxes are then set from the combo text, which fires their CheckedChanged handlers and
    ''' shows or hides each combo to match.
    ''' </summary>
    Public Sub UpdateCurrent()
        Dim c As clsNumberCustomAction

        If listActions.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        c = CType(Number.CustomActions.Item(listActions.SelectedItems.Item(0).Index), clsNumberCustomAction)
        numMinimum.Value = c.Minimum
        numMaximum.Value = c.Maximum
        txtComment.Text = c.Notes
        txtAutoAssignFilter.Text = c.AutoAssignFilter
        If Not c.MinimumNumberVariable = "" Then
            cboMinVariable.Text = c.MinimumNumberVariable
        Else
            cboMinVariable.Text = "None"
        End If
        If Not c.MaximumNumberVariable = "" Then
            cboMaxVariable.Text = c.MaximumNumberVariable
        Else
            cboMaxVariable.Text = "None"
        End If
        If cboMinVariable.Text = "None" Or cboMinVariable.Text = "" Then
            chkMinVariable.Checked = False
        Else
            chkMinVariable.Checked = True
        End If
        If cboMaxVariable.Text = "None" Or cboMaxVariable.Text = "" Then
            chkMaxVariable.Checked = False
        Else
            chkMaxVariable.Checked = True
        End If
    End Sub

    Private Sub listActions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles listActions.Click
        ClickedOnList()
    End Sub

    ''' <summary>
    ''' Opens the action editor on the selected custom action's list. The dialog's list is written
    ''' back to c.Actions only when its UndoUsed flag is set. The row is refreshed either way so
    ''' that the action count in column 2 stays current.
    ''' </summary>
    Private Sub listActions_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listActions.DoubleClick
        Dim c As clsNumberCustomAction
        Dim a As frmAction
        ClickedOnList()

        ' A double-click on empty space in an empty list would otherwise reach
        ' SelectedItems.Item(0) with nothing selected.
        If listActions.Items.Count = 0 Then
            Exit Sub
        End If

        a = New frmAction
        SetActionWindowDefaults(a)
        c = CType(Number.CustomActions.Item(listActions.SelectedItems.Item(0).Index), clsNumberCustomAction)
        a.theActions = c.Actions
        a.ActionType = ActionClassTypes.NumberChange
        a.project = Projects(ProjectID)
        a.Caption = rm.GetString("String693")
        a.ShowDialog()
        If a.UndoUsed Then
            c.Actions = a.theActions
        End If
        a.Dispose()
        UpdateListItem(c, listActions.SelectedItems.Item(0))
    End Sub

    ''' <summary>
    ''' Click and SelectedIndexChanged both call ClickedOnList, so one mouse click can run it twice.
    ''' Each run repaints and reloads the same state, so repeating it changes nothing.
    ''' </summary>
    Private Sub listActions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listActions.SelectedIndexChanged
        ClickedOnList()
    End Sub

    ''' <summary>
    ''' First restores the list's own colours on every row, then paints the selected row light blue,
    ''' then loads that row into the editors. Without the reset pass, rows selected earlier would
    ''' keep their highlight.
    ''' </summary>
    Public Sub ClickedOnList()
        If listActions.Items.Count = 0 Then
            Exit Sub
        End If
        Dim i As Integer
        For i = 0 To listActions.Items.Count - 1
            Dim l = listActions.Items(i)
            l.BackColor = listActions.BackColor
            l.ForeColor = listActions.ForeColor
            l.SubItems(0).BackColor = listActions.BackColor
            l.SubItems(0).ForeColor = listActions.ForeColor
            l.SubItems(1).BackColor = listActions.BackColor
            l.SubItems(1).ForeColor = listActions.ForeColor
            l.SubItems(2).BackColor = listActions.BackColor
            l.SubItems(2).ForeColor = listActions.ForeColor
            l.SubItems(3).BackColor = listActions.BackColor
            l.SubItems(3).ForeColor = listActions.ForeColor
        Next i
        ' Deselecting fires SelectedIndexChanged with nothing selected, so the method stops here
        ' after clearing the colours.
        If listActions.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim selected = listActions.SelectedItems.Item(0)

        selected.BackColor = Color.LightBlue
        selected.ForeColor = Color.Black
        selected.SubItems(0).BackColor = Color.LightBlue
        selected.SubItems(0).ForeColor = Color.Black
        selected.SubItems(1).BackColor = Color.LightBlue
        selected.SubItems(1).ForeColor = Color.Black
        selected.SubItems(2).BackColor = Color.LightBlue
        selected.SubItems(2).ForeColor = Color.Black
        selected.SubItems(3).BackColor = Color.LightBlue
        selected.SubItems(3).ForeColor = Color.Black

        UpdateCurrent()
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim i As Integer
        If listActions.Items.Count = 0 Or listActions.SelectedItems.Count = 0 Then
            MessageBox.Show(rm.GetString("String692"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Button2 (No) is the default button, and only an explicit Yes goes on to delete.
        If MessageBox.Show(rm.GetString("String694"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        ' Picks the row above the deleted one for reselection. Deleting row 3 selects row 2.
        ' Deleting row 0 gives -1, which is raised to 0, the new first row.
        i = listActions.SelectedIndices(0) - 1
        If i < 0 Then
            i = 0
        End If
        Number.CustomActions.RemoveAt(listActions.SelectedIndices(0))
        redrawActions(i)
    End Sub

    ''' <summary>
    ''' Clearing the checkbox hides the combo and sets it back to "None", so a later Add or Update
    ''' stores no variable for this bound.
    ''' </summary>
    Private Sub chkMinVariable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMinVariable.CheckedChanged
        If chkMinVariable.Checked Then
            cboMinVariable.Visible = True
        Else
            cboMinVariable.Visible = False
            cboMinVariable.Text = "None"
        End If
    End Sub

    Private Sub chkMaxVariable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMaxVariable.CheckedChanged
        If chkMaxVariable.Checked Then
            cboMaxVariable.Visible = True
        Else
            cboMaxVariable.Visible = False
            cboMaxVariable.Text = "None"
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MessageBox.Show("Can be used to auto assign commands to the custom number actions", rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' An empty list is refused before the save dialog opens. Otherwise the whole CustomActions
    ''' collection is written out.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        If listActions.Items.Count = 0 Then
            MessageBox.Show(rm.GetString("String848"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        SaveCommands(Number.CustomActions)
    End Sub

    ''' <summary>
    ''' Serializes the whole ArrayList, including each item's actions, with BinaryFormatter into the
    ''' chosen .dc3 file. FileMode.Create overwrites any file that is already there. Cancelling the
    ''' dialog writes nothing.
    ''' </summary>
    Sub SaveCommands(ByRef NewCommands As ArrayList)
        Dim stream As System.IO.FileStream
        Dim formatter As BinaryFormatter
        With SaveFileDialog1
            .Filter = "Command Files (*.dc3)|*.dc3"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                stream = New System.IO.FileStream(.FileName, IO.FileMode.Create)
                formatter = New BinaryFormatter
                formatter.Serialize(stream, NewCommands)
                stream.Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads a .dc3 file written by SaveCommands. The result flag stays False if deserializing or
    ''' the cast to ArrayList fails, in which case an error is shown and nothing is imported. The
    ''' stream is closed in both cases, and the user then confirms the number of items before the
    ''' merge runs.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Dim stream As System.IO.FileStream
        Dim formatter As BinaryFormatter
        Dim temp As ArrayList
        Dim result As Boolean = False
        With OpenFileDialog1
            .Filter = "Command Files (*.dc3)|*.dc3"
            If .ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            stream = New System.IO.FileStream(.FileName, IO.FileMode.Open, IO.FileAccess.Read)
            formatter = New BinaryFormatter
            ' The binder decides which types the serialized names are resolved to while the file
            ' is read.
            formatter.Binder = New SavedFileBinder
            temp = New ArrayList
            Try
                temp = DirectCast(formatter.Deserialize(stream), ArrayList)
                result = True
            Catch ex As Exception
                MessageBox.Show(rm.GetString("String449"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            End Try
            stream.Close()
            If result Then
                If MessageBox.Show("Are you sure you want to import these custom number conditions? (" _
                                   & temp.Count.ToString & ") Conditions with the same numerical range as existing conditions will be overridden" _
                                   , rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ImportFromArrayList(temp)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Merges deserialized actions into Number.CustomActions. The first pass only counts how many
    ''' imported ranges already exist, so the user can cancel before anything changes.
    ''' </summary>
    Sub ImportFromArrayList(ByRef temp As ArrayList)
        Dim c As clsNumberCustomAction
        Dim c2 As clsNumberCustomAction
        Dim i As Integer
        Dim add As Boolean
        Dim hasautoassign As Boolean = False
        i = 0
        For Each c In temp
            add = True
            For Each c2 In Number.CustomActions
                ' A match needs both Minimum and Maximum to be equal. Overlapping ranges that are
                ' not identical count as new items.
                If c2.Minimum = c.Minimum And c2.Maximum = c.Maximum Then
                    'This will note cause an import as we do not want to override this command
                    i += 1
                    Exit For
                End If
            Next
        Next
        If i > 0 Then
            If MessageBox.Show(rm.GetString("String829") & " " & _
                           i.ToString & " " & rm.GetString("String829a"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning) _
                            <> Windows.Forms.DialogResult.Yes Then Exit Sub
        End If
        ' The second pass does the merge. Every imported item loses its actions and variable
        ' names. If the range already exists, only the existing item's filter and notes are
        ' overwritten, its variable names are blanked, and its own actions are kept. Otherwise the
        ' stripped item is added.
        i = 0
        For Each c In temp
            ' A null filter is set to an empty string so that the comparison below and the later
            ' auto-assign can treat "no filter" the same way.
            If c.AutoAssignFilter Is Nothing Then
                c.AutoAssignFilter = ""
            End If
            While c.Actions.Count > 0
                c.Actions.RemoveAt(0)
            End While
            c.MaximumNumberVariable = ""
            c.MinimumNumberVariable = ""
            If Not c.AutoAssignFilter = "" Then hasautoassign = True
            add = True
            For Each c2 In Number.CustomActions
                If c2.Minimum = c.Minimum And c2.Maximum = c.Maximum Then
                    c2.AutoAssignFilter = c.AutoAssignFilter
                    c2.Notes = c.Notes
                    c2.MaximumNumberVariable = ""
                    c2.MinimumNumberVariable = ""
                    add = False
                    i += 1
                    Exit For
                End If
            Next
            ' For example, with an existing 0–10 range, importing 0–10 and 11–20 updates the
            ' first, adds the second, and reports 2 imported with 1 overridden.
            If add Then
                Number.CustomActions.Add(c)
            End If
        Next
        redrawActions(0)
        MessageBox.Show(rm.GetString("String830") & " " & _
                        temp.Count.ToString & ", " & rm.GetString("String831") & " " & _
                       i.ToString, rm.GetString("OK"), MessageBoxButtons.OK)
        ' Imported actions arrive without any actions of their own. When at least one of them
        ' carries a filter, auto-assign runs straight away to attach commands.
        If hasautoassign Then
            Button4.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Redraws after assigning so that the action counts in column 2 are current; selection goes
    ''' back to the first row.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        AutoAssignCommandsToCustomNumberActions()
        redrawActions(0)
    End Sub

    ''' <summary>
    ''' Asks for a device, command folder, delay and dependent flag, then gives each custom action
    ''' one SendCommand whose command name contains that action's filter. It reads
    ''' Projects(CurrentProjectID), not Projects(ProjectID). A blank device or folder from the
    ''' dialog ends the method without changes.
    ''' </summary>
    Public Sub AutoAssignCommandsToCustomNumberActions()
        Dim c As frmSelectDeviceCommandFolder
        Dim s As String
        Dim f As String
        Dim o As clsNumberCustomAction
        Dim a As clsAction
        Dim commandname As String
        Dim cf As ArrayList
        Dim x As Integer
        Dim appendcommands As Boolean
        Dim delay As Double
        Dim dependantflag As String
        Dim dependantflagvalue As Boolean
        Dim d As clsDevice
        Dim b As clsCommand
        Dim p As clsProject
        Dim y As Boolean

        If Number.CustomActions.Count = 0 Then Exit Sub

        c = New frmSelectDeviceCommandFolder
        c.p = Projects(CurrentProjectID)
        c.ShowAdvancedOptions = True
        c.ShowDialog()
        s = c.ReturnDeviceName
        f = c.ReturnCommandFolder
        delay = c.ReturnCommandDelay
        appendcommands = c.ReturnAppendCommands
        dependantflag = c.ReturnDependentFlag
        dependantflagvalue = c.ReturnDependentFlagValue
        c.Dispose()
        If s = "" Or f = "" Then
            Exit Sub
        End If

        cf = New ArrayList
        ' If several devices share the name, the loop keeps going and the last one's command list
        ' is used. If none matches, cf stays empty and nothing is assigned.
        For Each d In Projects(CurrentProjectID).devices
            If d.Name = s Then
                cf = d.Commands
            End If
        Next

        p = Projects(CurrentProjectID)

        x = 0
        For Each o In Number.CustomActions
            y = False
            For Each a In o.Actions
                ' y marks an action that already sends a command. Such actions are skipped unless
                ' append mode is chosen, which clears y so they get another command.
                If a.Type = ActionTypes.SendCommand Then
                    y = True
                    Exit For
                End If
            Next
            If y And appendcommands Then
                y = False
            End If
            If Not y Then
                If Not o.AutoAssignFilter = "" Then
                    commandname = ""
                    Dim count As Integer = 0
                    For Each b In cf
                        ' This is a substring match, and the command must also be in the chosen
                        ' folder. With filter "10", the commands "Vol10" and "Vol100" both match.
                        If b.Name.Contains(o.AutoAssignFilter) And b.Group = f Then
                            count += 1
                            commandname = b.Name
                        End If
                    Next
                    ' A command is added only when exactly one command matches. In the
                    ' "Vol10"/"Vol100" example the count is 2, so that action gets nothing.
                    ' Actions with no match are skipped as well.
                    If count = 1 Then
                        a = New clsAction
                        a.ActionClassType = ActionClassTypes.NumberChange
                        a.Type = ActionTypes.SendCommand
                        a.CommandName = commandname
                        a.Target = s
                        a.Delay = delay
                        ' The dependent flag is attached unless the dialog returned "None" in any
                        ' letter case.
                        If dependantflag.ToUpper <> "NONE" Then
                            a.DependantFlag = dependantflag
                            a.DependantFlagValue = dependantflagvalue
                        End If
                        o.Actions.Add(a)
                        x = x + 1
                    End If
                End If
            End If
        Next
        ' x counts only the commands added in this run, not the ones that were already there.
        MessageBox.Show(x.ToString & " commands were assigned", rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
