' Dialog for editing one ordered list of actions (theActions) from a project and, for gesture
' lists, for switching between the lists stored on theButton. The caller fills the public fields
' before showing it. On first activation the form builds its combo boxes from the project, stacks
' the alternative input controls on shared positions, and restores the last action type from the
' current user's registry. Picking a row loads it into the editor through UpdateCurrent; Add,
' Update, Remove and the order buttons write back through FillInActionFields and redraw rows with
' UpdateListItem. Each edit first stores a snapshot in the shared Undo record, which Ctrl+Z
' restores and loading or closing clears. The selected index of cboActionList ties together the
' visible controls, the validation checks and the stored action type.
Imports System.IO

''' <summary>
''' The form edits theActions in place. Add, Update, Remove and reordering change the list object
''' the caller passed in. The exception is a list-level undo or a switch to another gesture, each of
''' which puts a different list into theActions.
''' </summary>
Public Class frmAction
    ''' <summary>
    ''' Holds clsAction objects in execution order. redrawActions builds row i from theActions(i),
    ''' so list row indices are used directly as positions in this list.
    ''' </summary>
    Public theActions As ArrayList
    Public project As clsProject
    ''' <summary>
    ''' Shown in lblActions on first activation, replacing the localized text that SetFormLanguage
    ''' puts there just before.
    ''' </summary>
    Public Caption As String
    ''' <summary>
    ''' Read once on first activation to show the repeat controls. It is then recomputed by
    ''' redrawActions from ActionType, so the caller's value only matters before that first redraw.
    ''' </summary>
    Public AllowRepeat As Boolean = False
    ''' <summary>
    ''' Identifies which list is being edited. For gestures it also picks the cboActionClass item
    ''' (index ActionType - 3) and, when switching, the slot theButton.Actions(ActionType - 1).
    ''' </summary>
    Public ActionType As ActionClassTypes
    ''' <summary>
    ''' Source of the per-gesture lists. When it is Nothing, choosing another gesture in
    ''' cboActionClass changes nothing.
    ''' </summary>
    Public theButton As clsPageObject
    ''' <summary>
    ''' Set only by a list-level undo, which assigns a new ArrayList to theActions. After that, the
    ''' list reference held from before is no longer the one being edited.
    ''' </summary>
    Public UndoUsed As Boolean = False
    ''' <summary>
    ''' Marks a processor macro list. It is read only once, on first activation, to widen the delay
    ''' range.
    ''' </summary>
    Public ProcessorMacro As Boolean = False

    ''' <summary>
    ''' Rebuilds the two data choosers that stand in for txtCommand: cboLabelData for label actions
    ''' and cboNumberData for number actions. Both are cleared first, so repeated calls don't
    ''' duplicate items. Both lists receive every variable, labels as [Name] and numbers as {Name}.
    ''' For example, a label Status and a number Volume give [Status] and {Volume}. The number list
    ''' also starts with the four arithmetic tokens.
    ''' </summary>
    Public Sub FillInLabelNumberDropDowns()
        Dim l As clsTextVariable
        Dim n As clsNumberVariable

        cboLabelData.Items.Clear()
        cboLabelData.Items.Add("#CURRENTTIMETEXT")
        cboLabelData.Items.Add("#CURRENTTIME")
        cboLabelData.Items.Add("#CURRENTHOUR")
        cboLabelData.Items.Add("#CURRENTMINUTE")
        cboLabelData.Items.Add("#CURRENTSECOND")
        cboLabelData.Items.Add("#CURRENTDAYOFWEEKTEXT")
        cboLabelData.Items.Add("#CURRENTDAYOFWEEKTEXTSHORT")
        cboLabelData.Items.Add("#CURRENTDAYOFWEEK")
        cboLabelData.Items.Add("#CURRENTDAY")
        cboLabelData.Items.Add("#CURRENTMONTHTEXT")
        cboLabelData.Items.Add("#CURRENTMONTHTEXTSHORT")
        cboLabelData.Items.Add("#CURRENTMONTH")
        cboLabelData.Items.Add("#CURRENTYEAR")

        cboNumberData.Items.Clear()
        cboNumberData.Items.Add("[+]")
        cboNumberData.Items.Add("[-]")
        cboNumberData.Items.Add("[/]")
        cboNumberData.Items.Add("[*]")
        cboNumberData.Items.Add("#CURRENTTIME")
        cboNumberData.Items.Add("#CURRENTHOUR")
        cboNumberData.Items.Add("#CURRENTMINUTE")
        cboNumberData.Items.Add("#CURRENTSECOND")
        cboNumberData.Items.Add("#CURRENTDAYOFWEEK")
        cboNumberData.Items.Add("#CURRENTDAY")
        cboNumberData.Items.Add("#CURRENTMONTH")
        cboNumberData.Items.Add("#CURRENTYEAR")

        ' A separator heading is added only when at least one variable of that kind exists, so a
        ' project without labels shows no empty label section.
        If project.Labels.Count > 0 Then
            cboLabelData.Items.Add("--------------------Label Variables:--------------------")
            cboNumberData.Items.Add("--------------------Label Variables:--------------------")
        End If

        For Each l In project.Labels
            cboLabelData.Items.Add("[" & l.Name & "]")

            cboNumberData.Items.Add("[" & l.Name & "]")
        Next

        If project.Numbers.Count > 0 Then
            cboLabelData.Items.Add("--------------------Number Variables:--------------------")
            cboNumberData.Items.Add("--------------------Number Variables:--------------------")
        End If

        For Each n In project.Numbers
            cboLabelData.Items.Add("{" & n.Name & "}")

            cboNumberData.Items.Add("{" & n.Name & "}")
        Next

    End Sub


    ''' <summary>
    ''' Activated fires each time the form regains focus. This flag limits the setup below to the
    ''' first activation.
    ''' </summary>
    Private FirstTime As Boolean = True
    ''' <summary>
    ''' Runs the one-time setup: localized texts and the action type list, project-derived combos,
    ''' control stacking, the first redraw, and the restored action type. SetFormLanguage appends to
    ''' cboActionList, so it must run before both the selection of item 0 and the restored index.
    ''' </summary>
    Private Sub frmAction_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Dim d As clsDevice
        Dim f As clsPage
        Dim a As clsTextVariable
        Dim n As clsNumberVariable
        Dim PgNum As Integer

        Dim k As Microsoft.Win32.RegistryKey
        If FirstTime Then
            FirstTime = False
            SetFormLanguage()
            chkRepeat.Checked = False
            ' This only turns the repeat controls on; nothing in this block hides them.
            If AllowRepeat Then
                chkRepeat.Visible = True
                lblRepeat.Visible = True
                numRepeat.Visible = True
            End If

            lblActions.Text = Caption

            ' 1440 * 60 = 86400 becomes the delay maximum for processor macros.
            If ProcessorMacro Then
                delayInput.Maximum = 1440 * 60
            End If

            ' Deleted devices stay in project.Devices but are not offered. The first remaining
            ' device is preselected.
            For Each d In project.Devices
                If Not d.Deleted Then
                    cboCommandDevice.Items.Add(d.Name)
                End If
            Next
            If cboCommandDevice.Items.Count > 0 Then
                cboCommandDevice.SelectedIndex = 0
            End If

            ' Item 0 is the fixed Previous Page entry, followed by the names of pages that are
            ' neither subpages nor deleted. The SelectedIndex = 0 below therefore always has an
            ' item to select.
            cboPages.Items.Add("Previous Page")
            For Each f In project.Pages
                If f.Subpage = False And f.Deleted = False Then
                    cboPages.Items.Add(f.Name)
                End If
            Next
            cboPages.SelectedIndex = 0


            ' The flag and log type buttons default to the first project entry. With none defined
            ' they keep their existing text, which the Add and Update checks compare with None.
            If project.Flags.Count > 0 Then
                butFlags.Text = project.Flags(0).Name
                ToolTip1.SetToolTip(butFlags, project.Flags(0).Name)
            End If

            If project.DatabaseLogTypes.Count > 0 Then
                butDatabaseLogTypes.Text = project.DatabaseLogTypes(0).Name
                ToolTip1.SetToolTip(butDatabaseLogTypes, project.DatabaseLogTypes(0).Name)
            End If

            ' A new action depends on no flag. Setting this text fires
            ' butDependantFlags_TextChanged, which hides the ON/OFF value combo.
            butDependantFlags.Text = "None"
            ToolTip1.SetToolTip(butDependantFlags, "None")
            cboDependantFlagValue.SelectedIndex = 0

            For Each a In project.Labels
                cboLabels.Items.Add(a.Name)
            Next
            If project.Labels.Count > 0 Then
                cboLabels.SelectedIndex = 0
            End If

            For Each n In project.Numbers
                cboNumbers.Items.Add(n.Name)
            Next
            If project.Numbers.Count > 0 Then
                cboNumbers.SelectedIndex = 0
            End If

            ' Selecting item 0 fires cboActionList_SelectedIndexChanged, which lays out the
            ' send-command controls before the list is drawn.
            FillInLabelNumberDropDowns()
            cboActionList.SelectedIndex = 0

            ' Alternative editors share one spot: the data combos sit over txtCommand, the target
            ' pickers over cboCommandDevice, and cboDeviceCommands over butCommand. Only the
            ' Visible flags set per action type decide which one the user sees. FillInActionFields
            ' and UpdateCurrent likewise read and write whichever one is visible.
            cboNumberData.Left = txtCommand.Left
            cboNumberData.Top = txtCommand.Top
            cboNumberData.Width = txtCommand.Width

            cboLabelData.Left = txtCommand.Left
            cboLabelData.Top = txtCommand.Top
            cboLabelData.Width = txtCommand.Width

            butFlags.Left = cboCommandDevice.Left
            butDatabaseLogTypes.Left = cboCommandDevice.Left
            cboLabels.Left = cboCommandDevice.Left
            cboNumbers.Left = cboCommandDevice.Left
            cboPages.Left = cboCommandDevice.Left

            cboLabels.Width = cboCommandDevice.Width
            cboNumbers.Width = cboCommandDevice.Width
            cboPages.Width = cboCommandDevice.Width

            cboPages.Top = cboCommandDevice.Top
            butFlags.Top = cboCommandDevice.Top
            butDatabaseLogTypes.Top = cboCommandDevice.Top
            cboLabels.Top = cboCommandDevice.Top
            cboNumbers.Top = cboCommandDevice.Top

            cboDeviceCommands.Left = butCommand.Left
            cboDeviceCommands.Top = butCommand.Top

            ' Draws all actions and selects the first. It also recomputes AllowRepeat from
            ' ActionType.
            redrawActions(0)

            ' The six gesture types get a combo for switching between gesture lists. Its index is
            ' ActionType - 3, and cboActionClass_SelectedIndexChanged reverses this with + 3. The
            ' mapping therefore relies on these six values being consecutive and in the same order
            ' as the items SetFormLanguage adds.
            Select Case ActionType
                Case ActionClassTypes.SwipeUp, ActionClassTypes.SwipeDown, ActionClassTypes.SwipeLeft, ActionClassTypes.SwipeRight, ActionClassTypes.DoubleTap, ActionClassTypes.PressHold
                    cboActionClass.SelectedIndex = ActionType - 3
                    cboActionClass.Visible = True
                    lblActions.Visible = False
                Case Else
                    cboActionClass.Visible = False
                    lblActions.Visible = True
            End Select

            ' Restores the action type last used when this dialog closed. The stored index is used
            ' only if it lies between 0 and Count - 1; otherwise type 0 is chosen. The last device
            ' is restored only for type 0, matching what FormClosing saves.
            k = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)
            ' A missing value comes back as Nothing, which converts to 0 here and so selects type
            ' 0.
            PgNum = k.GetValue("ActionWindowLastType")
            If PgNum < cboActionList.Items.Count And PgNum >= 0 Then
                cboActionList.SelectedIndex = k.GetValue("ActionWindowLastType")
            Else
                cboActionList.SelectedIndex = 0
            End If
            cboActionList.SelectedItem = cboActionList.Items(cboActionList.SelectedIndex)
            If cboActionList.SelectedIndex = 0 Then
                SetComboboxText(cboCommandDevice, k.GetValue("ActionWindowLastDevice"))
            End If
            k.Close()

        End If

    End Sub

    ''' <summary>
    ''' Stores layout and last choices under the current user's registry key for the next opening.
    ''' Width and height are saved only when the window is not maximized, so a maximized window
    ''' keeps its earlier restored size. The undo record is cleared because its snapshot belongs to
    ''' this dialog's list.
    ''' </summary>
    Private Sub frmAction_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim k As Microsoft.Win32.RegistryKey
        k = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)

        If Me.WindowState = FormWindowState.Maximized Then
            k.SetValue("ActionWindowMaximised", True.ToString)
        Else
            k.SetValue("ActionWindowMaximised", False.ToString)
            k.SetValue("ActionWindowWidth", Me.Width.ToString)
            k.SetValue("ActionWindowHeight", Me.Height.ToString)
        End If
        k.SetValue("ActionWindowColumn0Width", listActions.Columns(0).Width.ToString)
        k.SetValue("ActionWindowColumn1Width", listActions.Columns(1).Width.ToString)
        k.SetValue("ActionWindowColumn2Width", listActions.Columns(2).Width.ToString)
        k.SetValue("ActionWindowColumn3Width", listActions.Columns(3).Width.ToString)
        ' The index, not the localized text, is stored. Activated range-checks it when reading it
        ' back.
        k.SetValue("ActionWindowLastType", cboActionList.SelectedIndex.ToString)
        If cboActionList.SelectedIndex = 0 Then
            k.SetValue("ActionWindowLastDevice", cboCommandDevice.Text)
        End If

        k.Close()
        Undo.Clear()
    End Sub

    ''' <summary>
    ''' Restores the single pending undo record after the user confirms. Only ActionList and Action
    ''' records are accepted; any other record, or none, shows an error and is left in place.
    ''' </summary>
    Public Sub PerformUndo()
        Dim CanUndo As Boolean = True

        If Undo.UndoObject Is Nothing Then
            CanUndo = False
        End If

        ' Any UndoType other than the two list-editing kinds is refused here.
        If Not (Undo.UndoType = UndoTypes.ActionList) And Not (Undo.UndoType = UndoTypes.Action) Then
            CanUndo = False
        End If

        If Not CanUndo Then
            MessageBox.Show(rm.GetString("String905"), rm.GetString("StringERROR"))
            Exit Sub
        End If

        ' Only Yes proceeds; No and Cancel both abort. The time uses the hh:mm format, which is a
        ' 12-hour clock.
        If MessageBox.Show(rm.GetString("String906") & " " & Undo.UndoDescription & " " & rm.GetString("String906a") & " " & Undo.UndoDateTime.ToString("hh:mm"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        ' A list-level record is a shallow ArrayList clone taken before Add, Remove or a reorder.
        ' Restoring clones it again and puts the new list into theActions, which UndoUsed records.
        ' The clone holds the same action objects, so it restores order and membership, while a
        ' single-action edit comes back through the Action record below.
        If Undo.UndoType = UndoTypes.ActionList Then
            Dim ActionList As ArrayList

            ActionList = CType(Undo.UndoObject, ArrayList)
            ActionList = CType(Undo.UndoObject, ArrayList)
            theActions = ActionList.Clone()

            UndoUsed = True

        End If

        ' An Action record holds a copy of one action and its position, taken by Update. Copy is
        ' called again so the list does not receive the record's own object.
        If Undo.UndoType = UndoTypes.Action Then
            Dim a As clsAction = Undo.UndoObject
            theActions.Item(Undo.UndoObjectID) = a.Copy(True)
        End If

        ' Cleared after either kind of restore, so the same snapshot cannot be applied twice.
        Undo.Clear()
        redrawActions(0)

    End Sub

    ''' <summary>
    ''' Shortcuts: Escape closes without setting SaveChanges; Ctrl+A and Ctrl+U run the Add and
    ''' Update buttons with all their checks; Ctrl+Z undoes. KeyData includes every modifier, so
    ''' Ctrl+Shift+A, for example, matches none of these.
    ''' </summary>
    Private Sub frmButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If

        If e.KeyData = (Keys.A Or Keys.Control) Then
            Button4.PerformClick()
        End If

        If e.KeyData = (Keys.U Or Keys.Control) Then
            Button5.PerformClick()
        End If

        If e.KeyData = (Keys.Z Or Keys.Control) Then
            ' ******** undo
            PerformUndo()
        End If

    End Sub


    ''' <summary>
    ''' Set only by the Done button just before closing. Escape and the window's close box leave it
    ''' False.
    ''' </summary>
    Private SaveChanges As Boolean = False
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        SaveChanges = True
        Me.Close()
    End Sub


    ''' <summary>
    ''' Named commands belong to a device, so changing the device resets the command choice to Enter
    ''' Manually.
    ''' </summary>
    Private Sub cboCommandDevice_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboCommandDevice.SelectedIndexChanged
        butCommand.Text = "Enter Manually"
        ToolTip1.SetToolTip(butCommand, butCommand.Text)
        FillInDeviceCommands()
    End Sub

    ''' <summary>
    ''' Rebuilds every row from theActions, then selects row selectedPos, or row 0 when selectedPos
    ''' is past the end (for example after removing the last action). Each row gets four empty
    ''' subitems so that UpdateListItem can fill columns 1 to 4.
    ''' </summary>
    Public Sub redrawActions(ByVal selectedPos As Integer)
        Dim a As clsAction
        Dim actionDelay As ListViewItem
        Dim sd As String
        listActions.Items.Clear()
        For Each a In theActions
            ' This is only the initial delay text; UpdateListItem replaces it with its own trimmed
            ' form.
            sd = a.Delay.ToString("0.000")
            If sd.Substring(sd.Length - 2) = "00" Then
                sd = sd.Substring(0, sd.Length - 2)
            End If
            actionDelay = listActions.Items.Add((theActions.Count - 1).ToString, sd, "")
            actionDelay.SubItems.Add(New ListViewItem.ListViewSubItem)
            actionDelay.SubItems.Add(New ListViewItem.ListViewSubItem)
            actionDelay.SubItems.Add(New ListViewItem.ListViewSubItem)
            actionDelay.SubItems.Add(New ListViewItem.ListViewSubItem)
            UpdateListItem(a, actionDelay)
        Next

        ' Selecting a row fires listActions_SelectedIndexChanged, which loads that action into the
        ' editor.
        If listActions.Items.Count > selectedPos Then
            listActions.Items(selectedPos).Selected = True
            listActions.Items(selectedPos).EnsureVisible()
        Else
            If listActions.Items.Count > 0 Then
                listActions.Items(0).Selected = True
            End If
        End If

        ' Repeat is offered only for page-load and press-and-hold lists. This branch never hides
        ' the controls; cboActionClass_SelectedIndexChanged does that when switching lists.
        If ActionType = ActionClassTypes.PageLoad Or ActionType = ActionClassTypes.PressHold Then
            AllowRepeat = True
        Else
            AllowRepeat = False
        End If
        If AllowRepeat Then
            chkRepeat.Visible = True
            lblRepeat.Visible = True
            numRepeat.Visible = True
        End If

    End Sub


    Private Sub PanelEx1_Click(sender As System.Object, e As System.EventArgs) Handles PanelEx1.Click

    End Sub

    ''' <summary>
    ''' Removes the selected action after storing a list snapshot for undo, then selects the row
    ''' above the removed one. Removing row 3 selects row 2; removing row 0 selects the new row 0,
    ''' or nothing if the list is now empty.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim Index As Integer

        If listActions.Items.Count = 0 Or listActions.SelectedItems.Count = 0 Then
            MessageBox.Show(rm.GetString("String973"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Return
        End If

        Undo.UndoObject = theActions.Clone()
        Undo.UndoType = UndoTypes.ActionList
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String974")

        ' The new selection is worked out from the old index before removal.
        Index = listActions.SelectedIndices(0) - 1
        If Index < 0 Then
            Index = 0
        End If
        theActions.RemoveAt(listActions.SelectedIndices(0))
        redrawActions(Index)



    End Sub

    ''' <summary>
    ''' Copies every editor value into a, both for Add (a new action) and for Update (an existing
    ''' action changed in place). The target comes from whichever picker is visible. The checks run
    ''' in order, so a later visible picker wins, and a page jump also fixes Command to Jump to
    ''' Page.
    ''' </summary>
    Public Sub FillInActionFields(ByVal a As clsAction)
        a.Delay = delayInput.Value
        ' Action types are 1-based and follow the order of the cboActionList items, so position 0
        ' stores type 1, except position 14 (log to database), which stores LogToDatabase (16)
        ' because 15 is Delay. Loading an action reverses the same mapping.
        a.Type = If(cboActionList.SelectedIndex = 14, ActionTypes.LogToDatabase, cboActionList.SelectedIndex + 1)
        a.Command = txtCommand.Text
        a.CommandName = ""
        a.Target = ""
        a.ActionClassType = ActionType
        a.Comment = txtComment.Text
        ' For device commands, a chosen command is stored by name and the raw text is dropped.
        ' Only the Enter Manually choice keeps txtCommand's text as Command. For example, picking
        ' a named command Power On stores CommandName Power On and an empty Command.
        If a.Type = ActionTypes.SendCommand Or a.Type = ActionTypes.SendVirtualCommand Then
            If a.Type = ActionTypes.SendCommand Then
                a.CommandName = butCommand.Text
            End If
            If a.Type = ActionTypes.SendVirtualCommand Then
                a.CommandName = cboDeviceCommands.Text
            End If
            If a.CommandName <> "Enter Manually" Then
                a.Command = ""
            End If
        Else
            a.CommandName = ""
        End If

        If cboCommandDevice.Visible Then
            a.Target = cboCommandDevice.Text
        End If

        If butFlags.Visible Then
            a.Target = butFlags.Text
        End If

        If butDatabaseLogTypes.Visible Then
            a.Target = butDatabaseLogTypes.Text
        End If

        If cboLabels.Visible Then
            a.Target = cboLabels.Text
        End If
        If cboNumbers.Visible Then
            a.Target = cboNumbers.Text
        End If

        If cboPages.Visible Then
            a.Target = cboPages.Text
            a.Command = "Jump to Page"
        End If

        ' None is the sentinel for no dependency and is stored as an empty name. Otherwise combo
        ' item 0 (ON) means True and item 1 (OFF) means False.
        If butDependantFlags.Text = "None" Then
            a.DependantFlag = ""
            a.DependantFlagValue = False
        Else
            a.DependantFlag = butDependantFlags.Text
            If cboDependantFlagValue.SelectedIndex = 0 Then
                a.DependantFlagValue = True
            Else
                a.DependantFlagValue = False
            End If
        End If

        ' The checkbox asks for retry, while the field stores the opposite. When the box is
        ' hidden, retry is never cancelled.
        If chkRetry.Visible Then
            a.CancelSendRetry = Not chkRetry.Checked
        Else
            a.CancelSendRetry = False
        End If

        ' Repeat seconds are kept only when the repeat controls are both shown and ticked. A value
        ' of 0 means no repeat, and UpdateListItem and UpdateCurrent read it the same way.
        If chkRepeat.Checked And chkRepeat.Visible Then
            a.RepeatSeconds = numRepeat.Value
        Else
            a.RepeatSeconds = 0
        End If

    End Sub

    ''' <summary>
    ''' Validates the editor for the selected action type, then appends a new action and its row
    ''' without a full redraw. The checks use cboActionList indices: 0 needs a device, 1 a flag, 2 a
    ''' label, 7 a number variable, 14 a log type, and 10 a sound file present in the project's
    ''' files folder.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim a As clsAction
        Dim b As ListViewItem

        If cboActionList.SelectedIndex = 0 And cboCommandDevice.SelectedIndex = -1 Then
            MessageBox.Show(rm.GetString("String975"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If cboActionList.SelectedIndex = 1 And butFlags.Text = "None" Then
            MessageBox.Show(rm.GetString("String818"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If cboActionList.SelectedIndex = 2 And cboLabels.SelectedIndex = -1 Then
            MessageBox.Show(rm.GetString("String793"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If cboActionList.SelectedIndex = 7 AndAlso cboNumbers.SelectedIndex = -1 Then
            MessageBox.Show(rm.GetString("String678"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If cboActionList.SelectedIndex = 14 And butDatabaseLogTypes.Text = "None" Then
            MessageBox.Show(rm.GetString("String976"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Repeat and delay are exclusive: a repeating action needs an interval above 0 and a delay
        ' of exactly 0.
        If chkRepeat.Checked And numRepeat.Value = 0 Then
            MessageBox.Show(rm.GetString("String977"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If chkRepeat.Checked And delayInput.Value <> 0 Then
            MessageBox.Show(rm.GetString("String978"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If (cboActionList.SelectedIndex = 10) Then
            If txtCommand.Text = "" Then
                MessageBox.Show(rm.GetString("String979"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            ' Sound files live in a folder named after the project file plus _Files. For example,
            ' a project file MyPad and sound ding.wav give MyPad_Files\ding.wav. btnChooseSound
            ' copies files there.
            If File.Exists(project.Filename & "_Files\" & txtCommand.Text) = False Then
                MessageBox.Show(rm.GetString("String980") & " " & txtCommand.Text, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

        End If

        ' The snapshot is taken only after validation passes, so a rejected Add leaves the
        ' previous undo record in place.
        Undo.UndoObject = theActions.Clone()
        Undo.UndoType = UndoTypes.ActionList
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String981")


        a = New clsAction
        FillInActionFields(a)

        theActions.Add(a)
        ' The row is appended directly. Its position matches the new action because both were
        ' added last.
        b = listActions.Items.Add((theActions.Count - 1).ToString, a.Delay.ToString("0.0"), "")
        b.SubItems.Add(New ListViewItem.ListViewSubItem)
        b.SubItems.Add(New ListViewItem.ListViewSubItem)
        b.SubItems.Add(New ListViewItem.ListViewSubItem)
        b.SubItems.Add(New ListViewItem.ListViewSubItem)
        UpdateListItem(a, b)
        b.Selected = True
        b.EnsureVisible()

    End Sub

    ''' <summary>
    ''' Builds the notes shown beside a number action. When Command parses as a number, each custom
    ''' action of the target number variable whose Minimum to Maximum range (both ends inclusive)
    ''' contains it contributes its notes, comma separated. For example, 5 with ranges 0-10 Low and
    ''' 5-20 Mid gives Low, Mid. A non-numeric command such as {Volume}, or an unknown target, gives
    ''' an empty string. Only the first variable with the target name is searched.
    ''' </summary>
    Public Function GetNumberCustomActionNotes(ByVal a As clsAction)
        Dim n As clsNumberVariable
        Dim ca As clsNumberCustomAction
        Dim s As String = ""
        If IsNumeric(a.Command) Then
            Dim NumberEntered As Double = a.Command

            For Each n In project.Numbers
                If n.Name = a.Target Then
                    For Each ca In n.CustomActions
                        If NumberEntered >= ca.Minimum And NumberEntered <= ca.Maximum Then
                            If s = "" Then
                                s = ca.Notes
                            Else
                                s = s & ", " & ca.Notes
                            End If
                        End If
                    Next
                    Exit For
                End If
            Next
        End If

        Return s
    End Function

    ''' <summary>
    ''' Fills one row from an action. Column 0 holds the delay; column 1 the target, or a fixed
    ''' label for actions without one; column 2 the command or chosen command name plus repeat and
    ''' number notes; column 3 the dependency flag with ON or OFF; column 4 the comment.
    ''' redrawActions uses it for every row, and Add and Update use it for a single row.
    ''' </summary>
    Public Sub UpdateListItem(ByVal a As clsAction, ByVal l As ListViewItem)
        Dim s As String
        Dim s1 As String

        ' The delay gets three decimals, then at most two trailing zeros are dropped. So 1.500
        ' shows 1.5, 2.000 shows 2.0 and 0.125 stays 0.125; at least one decimal always remains.
        s = a.Delay.ToString("0.000")
        If s.Substring(s.Length - 1) = "0" Then
            s = s.Substring(0, s.Length - 1)
        End If
        If s.Substring(s.Length - 1) = "0" Then
            s = s.Substring(0, s.Length - 1)
        End If
        s1 = ""

        l.Text = s
        Select Case a.Type
            Case ActionTypes.ExitApp
                l.SubItems(1).Text = rm.GetString("StringExit")
            Case ActionTypes.LaunchWebsite
                l.SubItems(1).Text = rm.GetString("Web")
            Case ActionTypes.DisableAutoLock
                l.SubItems(1).Text = rm.GetString("String982")
            Case ActionTypes.EnableAutoLock
                l.SubItems(1).Text = rm.GetString("String983")
            Case ActionTypes.ScreenBrightness
                l.SubItems(1).Text = rm.GetString("String984")
            Case ActionTypes.PlaySound
                l.SubItems(1).Text = rm.GetString("String985")
            ' The notes are collected here and appended to column 2 in brackets further down.
            Case ActionTypes.SendVirtualNumberCommand
                s1 = GetNumberCustomActionNotes(a)
                l.SubItems(1).Text = a.Target
            Case ActionTypes.LogToDatabase
                l.SubItems(1).Text = rm.GetString("String986") & " " & a.Target
            Case Else
                l.SubItems(1).Text = a.Target
        End Select

        ' Enter Manually or an empty name means Command holds the text itself; a chosen command
        ' shows its name instead. Connect and disconnect actions then override this with fixed
        ' words.
        If a.CommandName = "Enter Manually" Or a.CommandName = "" Then
            l.SubItems(2).Text = a.Command
        Else
            l.SubItems(2).Text = a.CommandName
        End If
        If a.Type = ActionTypes.ConnectToDevice Then
            l.SubItems(2).Text = rm.GetString("Connect")
        End If
        If a.Type = ActionTypes.DisconnectFromDevice Then
            l.SubItems(2).Text = rm.GetString("Disconnect")
        End If
        ' A repeat appends the localized repeat word and the interval in seconds after the command
        ' text.
        If a.RepeatSeconds <> 0 Then
            l.SubItems(2).Text = l.SubItems(2).Text & " " & rm.GetString("String987") & " " & a.RepeatSeconds.ToString
        End If

        If s1 <> "" Then
            l.SubItems(2).Text = l.SubItems(2).Text & " (" & s1 & ")"
        End If

        ' An empty DependantFlag shows the localized nothing text; otherwise the column reads the
        ' flag name, an equals sign and ON or OFF.
        If a.DependantFlag = "" Then
            l.SubItems(3).Text = rm.GetString("StringNothing")
        Else
            l.SubItems(3).Text = a.DependantFlag & " = "
            If a.DependantFlagValue Then
                l.SubItems(3).Text = l.SubItems(3).Text & rm.GetString("StringON")
            Else
                l.SubItems(3).Text = l.SubItems(3).Text & rm.GetString("StringOFF")
            End If
        End If
        l.SubItems(4).Text = a.Comment
    End Sub

    ''' <summary>
    ''' Loads the selected action into the editor, and the order matters. Setting cboActionList
    ''' first runs its SelectedIndexChanged, which decides which pickers are visible and clears
    ''' txtCommand for some types. Command and Target are therefore written afterwards, and only
    ''' into the pickers that are now visible.
    ''' </summary>
    Public Sub UpdateCurrent()
        Dim a As clsAction
        If listActions.SelectedItems.Count = 0 Then Return

        ' The row index equals the list position, because redrawActions builds rows in order.
        a = theActions(listActions.SelectedItems(0).Index)

        delayInput.Value = a.Delay
        ' This reverses the mapping in FillInActionFields: LogToDatabase goes to item 14, and any
        ' other type t goes to item t - 1.
        cboActionList.SelectedIndex = If(a.Type = ActionTypes.LogToDatabase, 14, a.Type - 1)
        txtCommand.Text = a.Command
        ' Writing the data combos fires their TextChanged handlers, which copy the text back into
        ' txtCommand, so all three end up holding Command.
        cboNumberData.Text = a.Command
        cboLabelData.Text = a.Command

        ' A zero interval means no repeat. In that case the spinner keeps its previous value.
        If a.RepeatSeconds = 0 Then
            chkRepeat.Checked = False
        Else
            chkRepeat.Checked = True
            numRepeat.Value = a.RepeatSeconds
        End If

        ' For a device target this fires cboCommandDevice_SelectedIndexChanged, which resets
        ' butCommand to Enter Manually. That is why the command name is restored last, below.
        If cboCommandDevice.Visible Then
            SetComboboxText(cboCommandDevice, a.Target)
        End If

        If butFlags.Visible Then
            butFlags.Text = a.Target
            ToolTip1.SetToolTip(butFlags, a.Target)
        End If
        If butDatabaseLogTypes.Visible Then
            butDatabaseLogTypes.Text = a.Target
            ToolTip1.SetToolTip(butDatabaseLogTypes, a.Target)
        End If
        If cboLabels.Visible Then
            SetComboboxText(cboLabels, a.Target)
        End If
        If cboNumbers.Visible Then
            SetComboboxText(cboNumbers, a.Target)
        End If
        If cboPages.Visible Then
            SetComboboxText(cboPages, a.Target)
        End If
        If a.DependantFlag = "" Then
            butDependantFlags.Text = "None"
            ToolTip1.SetToolTip(butDependantFlags, "None")
        Else
            butDependantFlags.Text = a.DependantFlag
            ToolTip1.SetToolTip(butDependantFlags, a.DependantFlag)
            If a.DependantFlagValue Then
                cboDependantFlagValue.SelectedIndex = 0
            Else
                cboDependantFlagValue.SelectedIndex = 1
            End If
        End If
        ' The flag is stored as cancel and shown as retry, so the box is ticked when
        ' CancelSendRetry is False.
        chkRetry.Checked = Not a.CancelSendRetry
        txtComment.Text = a.Comment

        ' Send-command actions show their command name on butCommand. Other types put the name
        ' into cboDeviceCommands, matched by SetComboboxText.
        If a.Type = ActionTypes.SendCommand Then
            butCommand.Text = a.CommandName
            ToolTip1.SetToolTip(butCommand, butCommand.Text)
        Else
            SetComboboxText(cboDeviceCommands, a.CommandName)

        End If

    End Sub

    Private Sub frmAction_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

    End Sub

    ''' <summary>
    ''' Applies the resource strings to the labels, buttons, tooltips and column headers, then fills
    ''' the three fixed-choice combos. cboActionClass and cboDependantFlagValue are cleared first.
    ''' </summary>
    Public Sub SetFormLanguage()
        Me.Text = rm.GetString("String962")
        Label2.Text = rm.GetString("String962")
        lblActions.Text = rm.GetString("Actions")
        Label5.Text = rm.GetString("Delay")
        Label7.Text = rm.GetString("String963")
        Label3.Text = rm.GetString("String606")
        Label4.Text = rm.GetString("String612")
        Label1.Text = rm.GetString("String964")
        lblDevice.Text = rm.GetString("Device")
        lblCommand.Text = rm.GetString("Command")
        lblData.Text = rm.GetString("Data")
        Label8.Text = rm.GetString("Notes")
        chkRepeat.Text = rm.GetString("String826")
        lblRepeat.Text = rm.GetString("String826a")
        chkRetry.Text = rm.GetString("String965")
        Button4.Text = rm.GetString("Add")
        ToolTip1.SetToolTip(Button4, rm.GetString("String966"))
        Button5.Text = rm.GetString("Update")
        ToolTip1.SetToolTip(Button5, rm.GetString("String967"))
        Button3.Text = rm.GetString("Remove")
        ToolTip1.SetToolTip(Button3, rm.GetString("String968"))
        ToolTip1.SetToolTip(btnOrderUp, rm.GetString("String969"))
        ToolTip1.SetToolTip(btnOrderDown, rm.GetString("String970"))
        Label9.Text = rm.GetString("String971")
        ColumnHeader1.Text = rm.GetString("Delay")
        ColumnHeader2.Text = rm.GetString("Target")
        ColumnHeader3.Text = rm.GetString("Command")
        ColumnHeader4.Text = rm.GetString("String972")
        ColumnHeader5.Text = rm.GetString("Notes")
        btnSave.Text = rm.GetString("Done")

        ' Items are appended without clearing, which is why this runs only once, from the first
        ' activation. Their order defines the action type numbers (position plus one, but 16 for
        ' the last, log to database, as FillInActionFields maps it). It also
        ' defines the case numbers used in cboActionList_SelectedIndexChanged and in the Add and
        ' Update checks.
        cboActionList.Items.Add(rm.GetString("String988"))
        cboActionList.Items.Add(rm.GetString("String989"))
        cboActionList.Items.Add(rm.GetString("String990"))
        cboActionList.Items.Add(rm.GetString("String991"))
        cboActionList.Items.Add(rm.GetString("String992"))
        cboActionList.Items.Add(rm.GetString("String993"))
        cboActionList.Items.Add(rm.GetString("String994"))
        cboActionList.Items.Add(rm.GetString("String995"))
        cboActionList.Items.Add(rm.GetString("String996"))
        cboActionList.Items.Add(rm.GetString("String997"))
        cboActionList.Items.Add(rm.GetString("String998"))
        cboActionList.Items.Add(rm.GetString("String999"))
        cboActionList.Items.Add(rm.GetString("String1000"))
        cboActionList.Items.Add(rm.GetString("String1001"))
        cboActionList.Items.Add(rm.GetString("String1002"))

        ' Six gesture names, in the order that ActionType - 3 indexes.
        cboActionClass.Items.Clear()
        cboActionClass.Items.Add(rm.GetString("String1015"))
        cboActionClass.Items.Add(rm.GetString("String1016"))
        cboActionClass.Items.Add(rm.GetString("String1017"))
        cboActionClass.Items.Add(rm.GetString("String1018"))
        cboActionClass.Items.Add(rm.GetString("String1019"))
        cboActionClass.Items.Add(rm.GetString("String1020"))

        ' Item 0 is ON and item 1 is OFF. FillInActionFields and UpdateCurrent map these to True
        ' and False.
        cboDependantFlagValue.Items.Clear()
        cboDependantFlagValue.Items.Add(rm.GetString("StringON"))
        cboDependantFlagValue.Items.Add(rm.GetString("StringOFF"))

    End Sub

    ''' <summary>
    ''' Clears the shared undo record before any edit is made in this dialog.
    ''' </summary>
    Private Sub frmAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Undo.Clear()
    End Sub

    Public Sub FillInDeviceCommands()

    End Sub


    ''' <summary>
    ''' Shows the editor controls for the chosen action type; the item index is the type key used
    ''' throughout the form. The four controls hidden first are shown again only by the cases that
    ''' use them. Every case sets the visibility of the other shared controls itself, so a new type
    ''' must set each of them in its case.
    ''' </summary>
    Private Sub cboActionList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboActionList.SelectedIndexChanged
        Dim manualrequired As Boolean = False

        btnChooseSound.Visible = False
        cboLabelData.Visible = False
        cboNumberData.Visible = False
        butDatabaseLogTypes.Visible = False

        Select Case cboActionList.SelectedIndex
            ' Choosing this type discards editor input: the device goes back to the first one, the
            ' command to Enter Manually, and txtCommand is cleared.
            Case 0 'send command
                manualrequired = True
                lblDevice.Text = rm.GetString("Device")
                lblDevice.Visible = True
                lblCommand.Visible = True
                lblData.Text = rm.GetString("Data")
                butFlags.Visible = False
                cboPages.Visible = False
                cboCommandDevice.Visible = True
                If cboCommandDevice.Items.Count > 0 Then
                    cboCommandDevice.SelectedIndex = 0
                End If
                butCommand.Text = "Enter Manually"
                ToolTip1.SetToolTip(butCommand, butCommand.Text)
                txtCommand.Visible = True
                txtCommand.Text = ""
                lblData.Visible = True
                cboLabels.Visible = False
                cboDeviceCommands.Visible = False
                butCommand.Visible = True
                cboNumbers.Visible = False
            Case 1 ' set flag marker
                lblDevice.Text = rm.GetString("Flag")
                lblDevice.Visible = True
                lblCommand.Visible = True
                lblData.Text = rm.GetString("Data")
                cboCommandDevice.Visible = False
                butFlags.Left = cboCommandDevice.Left
                butFlags.Visible = True

                cboPages.Visible = False
                ' The flag case reuses cboDeviceCommands for the four flag operations, starting on
                ' the first.
                cboDeviceCommands.Items.Clear()
                cboDeviceCommands.Items.Add(rm.GetString("StringON"))
                cboDeviceCommands.Items.Add(rm.GetString("StringOFF"))
                cboDeviceCommands.Items.Add("Exclusively ON")
                cboDeviceCommands.Items.Add("Toggle")
                cboDeviceCommands.SelectedIndex = 0
                cboDeviceCommands.Visible = True
                butCommand.Visible = False
                cboLabels.Visible = False
                txtCommand.Visible = False
                lblData.Visible = False
                cboNumbers.Visible = False
            Case 2 'set label
                lblDevice.Text = "Label"
                lblDevice.Visible = True
                lblCommand.Visible = False
                lblData.Text = "Data"
                cboCommandDevice.Visible = False
                cboPages.Visible = False
                butFlags.Visible = False
                cboLabels.Visible = True
                cboNumbers.Visible = False
                cboDeviceCommands.Visible = False
                butCommand.Visible = False
                cboDeviceCommands.SelectedIndex = 0
                txtCommand.Visible = False
                cboLabelData.Visible = True
                lblData.Visible = True
            Case 3 ' launch web site
                lblDevice.Visible = False
                lblCommand.Visible = False
                butFlags.Visible = False
                cboCommandDevice.Visible = False
                cboDeviceCommands.Visible = False
                butCommand.Visible = False
                cboPages.Visible = False
                lblData.Text = "Web Data"
                txtCommand.Visible = True
                lblData.Visible = True
                cboLabels.Visible = False
                cboNumbers.Visible = False
            Case 4 ' launch application
                lblDevice.Visible = False
                lblCommand.Visible = False
                butFlags.Visible = False
                cboPages.Visible = False
                cboCommandDevice.Visible = False
                butCommand.Visible = False
                cboDeviceCommands.Visible = False
                lblData.Text = "Web / App Address"
                txtCommand.Visible = True
                lblData.Visible = True
                cboLabels.Visible = False
                cboNumbers.Visible = False
            Case 5 'jump page
                lblDevice.Text = "Page"
                lblDevice.Visible = True
                lblCommand.Visible = False
                cboCommandDevice.Visible = False
                butCommand.Visible = False
                cboPages.Visible = True
                butFlags.Visible = False
                cboLabels.Visible = False
                cboNumbers.Visible = False
                txtCommand.Visible = False
                cboDeviceCommands.Visible = False
                cboDeviceCommands.SelectedIndex = 0
                lblData.Visible = False
            Case 6 ' restart app
                lblDevice.Visible = False
                lblCommand.Visible = False
                butFlags.Visible = False
                cboPages.Visible = False
                cboCommandDevice.Visible = False
                butCommand.Visible = False
                cboDeviceCommands.Visible = False
                txtCommand.Visible = False
                lblData.Visible = False
                cboLabels.Visible = False
                cboNumbers.Visible = False
                txtCommand.Text = ""
            Case 7 ' set number
                lblDevice.Text = "Number"
                lblDevice.Visible = True
                lblCommand.Visible = False
                lblData.Text = "Data"
                cboCommandDevice.Visible = False
                butCommand.Visible = False
                cboPages.Visible = False
                butFlags.Visible = False
                cboLabels.Visible = False
                cboNumbers.Visible = True
                cboDeviceCommands.Visible = False
                cboDeviceCommands.SelectedIndex = 0
                txtCommand.Visible = False
                cboNumberData.Visible = True
                lblData.Visible = True
            Case 8, 9 ' disable / enable auto lock
                lblDevice.Visible = False
                lblCommand.Visible = False
                butFlags.Visible = False
                cboPages.Visible = False
                cboCommandDevice.Visible = False
                butCommand.Visible = False
                cboDeviceCommands.Visible = False
                txtCommand.Visible = False
                lblData.Visible = False
                cboLabels.Visible = False
                cboNumbers.Visible = False
                txtCommand.Text = ""
            Case 10 ' Play Sound
                lblDevice.Visible = False
                lblCommand.Visible = False
                butFlags.Visible = False
                cboPages.Visible = False
                cboCommandDevice.Visible = False
                cboDeviceCommands.Visible = False
                butCommand.Visible = False
                txtCommand.Visible = True
                lblData.Visible = True
                cboLabels.Visible = False
                cboNumbers.Visible = False
                txtCommand.Text = ""
                btnChooseSound.Visible = True
            ' Both types show the device combo and no data field.
            Case 11, 12 'screen brightness or send virtual number command
                lblDevice.Visible = True
                lblCommand.Visible = False
                butFlags.Visible = False
                cboPages.Visible = False
                cboCommandDevice.Visible = True
                cboDeviceCommands.Visible = False
                butCommand.Visible = False
                txtCommand.Visible = False
                lblData.Visible = False
                cboLabels.Visible = False
                cboNumbers.Visible = False
                txtCommand.Text = ""

            Case 13 'pause seconds
                lblDevice.Visible = False
                lblCommand.Visible = False
                butFlags.Visible = False
                cboPages.Visible = False
                cboCommandDevice.Visible = False
                butCommand.Visible = False
                cboDeviceCommands.Visible = False
                txtCommand.Visible = True
                lblData.Visible = True
                cboLabels.Visible = False
                cboNumbers.Visible = False
                txtCommand.Text = ""
            ' Log to database: a log type button in the target position, and txtCommand for the
            ' logged data.
            Case 14
                lblDevice.Text = "Log Type"
                lblDevice.Visible = True
                lblCommand.Visible = False
                lblData.Text = "Data"
                cboCommandDevice.Visible = False
                butCommand.Visible = False
                butDatabaseLogTypes.Left = cboCommandDevice.Left
                butDatabaseLogTypes.Visible = True
                butFlags.Visible = False
                cboPages.Visible = False
                cboDeviceCommands.Visible = False
                cboLabels.Visible = False
                txtCommand.Visible = True
                lblData.Visible = True
                cboNumbers.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Applies the editor to the selected action in place, after the same checks as Add. The undo
    ''' record holds a copy of the old action and its index, so undo can put it back without
    ''' touching other rows. Only the edited row is refreshed.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Dim a As clsAction
        Dim x As clsAction

        If listActions.Items.Count = 0 Or listActions.SelectedItems.Count = 0 Then
            MessageBox.Show(rm.GetString("String973"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Return
        End If

        If cboActionList.SelectedIndex = 0 And cboCommandDevice.SelectedIndex = -1 Then
            MessageBox.Show(rm.GetString("String975"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If cboActionList.SelectedIndex = 1 And butFlags.Text = "None" Then
            MessageBox.Show(rm.GetString("String818"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If cboActionList.SelectedIndex = 2 And cboLabels.SelectedIndex = -1 Then
            MessageBox.Show(rm.GetString("String793"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If cboActionList.SelectedIndex = 7 AndAlso cboNumbers.SelectedIndex = -1 Then
            MessageBox.Show(rm.GetString("String678"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If chkRepeat.Checked And numRepeat.Value = 0 Then
            MessageBox.Show(rm.GetString("String977"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If chkRepeat.Checked And delayInput.Value <> 0 Then
            MessageBox.Show(rm.GetString("String978"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If (cboActionList.SelectedIndex = 14 And butDatabaseLogTypes.Text = "None") Then
            MessageBox.Show(rm.GetString("String976"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return

        End If

        If (cboActionList.SelectedIndex = 10) Then
            If txtCommand.Text = "" Then
                MessageBox.Show(rm.GetString("String979"), "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            If File.Exists(project.Filename & "_Files\" & txtCommand.Text) = False Then
                MessageBox.Show(rm.GetString("String980") & " " & txtCommand.Text, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If


        ' The snapshot is taken after validation, so a rejected update keeps the previous undo
        ' record.
        x = CType(theActions(listActions.SelectedItems(0).Index), clsAction)
        Undo.UndoObject = x.Copy(True)
        Undo.UndoType = UndoTypes.Action
        Undo.UndoObjectID = listActions.SelectedItems(0).Index
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("Update")

        a = CType(theActions(listActions.SelectedItems(0).Index), clsAction)

        FillInActionFields(a)
        UpdateListItem(a, listActions.SelectedItems(0))

    End Sub


    Private Sub cboDeviceCommands_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboDeviceCommands.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Clicking and changing the selection both recolour the rows and reload the editor; running
    ''' this twice gives the same result.
    ''' </summary>
    Private Sub listActions_Click(sender As System.Object, e As System.EventArgs) Handles listActions.Click
        ClickedOnList()
    End Sub

    ''' <summary>
    ''' Keeps each column at least 20 pixels wide, so it cannot be dragged down to nothing and lost.
    ''' </summary>
    Private Sub listActions_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles listActions.ColumnWidthChanged

        If listActions.Columns(e.ColumnIndex).Width < 20 Then
            listActions.Columns(e.ColumnIndex).Width = 20
        End If


    End Sub


    Private Sub listActions_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles listActions.SelectedIndexChanged
        ClickedOnList()
    End Sub

    ''' <summary>
    ''' Resets every row to the list's colours, highlights the selected row in light blue, then
    ''' loads it with UpdateCurrent. With no selection the colours are still reset, and the editor
    ''' keeps its values.
    ''' </summary>
    Public Sub ClickedOnList()
        Dim x As Integer
        Dim lvi As ListViewItem
        If listActions.Items.Count = 0 Then
            Return
        End If

        For x = 0 To listActions.Items.Count - 1 Step 1
            lvi = listActions.Items(x)
            lvi.BackColor = listActions.BackColor
            lvi.ForeColor = listActions.ForeColor
            lvi.SubItems(0).BackColor = listActions.BackColor
            lvi.SubItems(0).ForeColor = listActions.ForeColor
            lvi.SubItems(1).BackColor = listActions.BackColor
            lvi.SubItems(1).ForeColor = listActions.ForeColor
            lvi.SubItems(2).BackColor = listActions.BackColor
            lvi.SubItems(2).ForeColor = listActions.ForeColor
            lvi.SubItems(3).BackColor = listActions.BackColor
            lvi.SubItems(3).ForeColor = listActions.ForeColor
        Next

        If listActions.SelectedItems.Count = 0 Then
            Return
        End If
        lvi = listActions.SelectedItems(0)
        lvi.BackColor = Color.LightBlue
        lvi.ForeColor = Color.Black
        lvi.SubItems(0).BackColor = Color.LightBlue
        lvi.SubItems(0).ForeColor = Color.Black
        lvi.SubItems(1).BackColor = Color.LightBlue
        lvi.SubItems(1).ForeColor = Color.Black
        lvi.SubItems(2).BackColor = Color.LightBlue
        lvi.SubItems(2).ForeColor = Color.Black
        UpdateCurrent()

    End Sub

    Private Sub delayInput_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If

        If e.KeyData = (Keys.A Or Keys.Control) Then
            Button4.PerformClick()
        End If

        If e.KeyData = (Keys.U Or Keys.Control) Then
            Button5.PerformClick()
        End If
    End Sub

    Private Sub delayInput_ValueChanged_1(sender As System.Object, e As System.EventArgs) Handles delayInput.ValueChanged

    End Sub

    Private Sub cboFlags_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Opens the flag picker with groups allowed; an empty result keeps the current choice.
    ''' CheckForFlagRename then reverts either flag button to None if its name no longer exists, for
    ''' example after a rename in the picker.
    ''' </summary>
    Private Sub butFlags_Click(sender As System.Object, e As System.EventArgs) Handles butFlags.Click
        Dim frmFlagSetup As New frmFlagSetup

        frmFlagSetup.p = Projects(CurrentProjectID)
        frmFlagSetup.FlagSelection = True
        frmFlagSetup.GroupSelection = True
        frmFlagSetup.SelectedFlag = butFlags.Text
        frmFlagSetup.DefaultSelection = "None"
        SetFlagWindowDefaults(frmFlagSetup)
        frmFlagSetup.ShowDialog()
        If frmFlagSetup.SelectedFlag <> "" Then
            butFlags.Text = frmFlagSetup.SelectedFlag
            ToolTip1.SetToolTip(butFlags, frmFlagSetup.SelectedFlag)
        End If

        CheckForFlagRename()

        ' For a group (a name starting with Group: and longer than six characters) the operation
        ' combo is set to item 1, OFF in the flag list; otherwise it is set to item 0. A bare
        ' Group: leaves the combo as it was.
        If frmFlagSetup.SelectedFlag.Length > 6 Then
            If frmFlagSetup.SelectedFlag.Substring(0, 6) = "Group:" Then
                cboDeviceCommands.SelectedIndex = 1
            Else
                cboDeviceCommands.SelectedIndex = 0
            End If
        End If
        frmFlagSetup.Dispose()

    End Sub


    ''' <summary>
    ''' Checks both flag buttons against the project. butDependantFlags must name a flag, while
    ''' butFlags may name a flag or Group: plus a group name, such as Group:Lights for a group
    ''' Lights. Any other text becomes None, and GroupExists here also turns True when butFlags
    ''' names a plain flag.
    ''' </summary>
    Public Sub CheckForFlagRename()
        Dim FlagExists As Boolean
        Dim f As clsFlagVariable
        Dim fg As clsFlagGroup
        Dim GroupExists As Boolean
        FlagExists = False
        GroupExists = False
        For Each f In project.Flags
            If butDependantFlags.Text = f.Name Then
                FlagExists = True
            End If
            If butFlags.Text = f.Name Then
                GroupExists = True
            End If
        Next

        If GroupExists = False Then
            For Each fg In project.FlagGroups
                If butFlags.Text = "Group:" & fg.Name Then
                    GroupExists = True
                    Exit For
                End If
            Next
        End If

        If Not FlagExists Then
            butDependantFlags.Text = "None"
            ToolTip1.SetToolTip(butDependantFlags, "None")
        End If

        If Not GroupExists Then
            butFlags.Text = "None"
            ToolTip1.SetToolTip(butFlags, "None")
        End If


    End Sub

    ''' <summary>
    ''' Reverts the log type button to None when its text no longer names a project log type, so a
    ''' removed or renamed type isn't stored as a target.
    ''' </summary>
    Public Sub CheckForLogTypeRename()
        Dim LogTypeExists As Boolean
        Dim lt As clsDatabaseLogType

        LogTypeExists = False
        For Each lt In project.DatabaseLogTypes
            If butDatabaseLogTypes.Text = lt.Name Then
                LogTypeExists = True
            End If
        Next

        If LogTypeExists = False Then
            butDatabaseLogTypes.Text = "None"
            ToolTip1.SetToolTip(butDatabaseLogTypes, "None")
        End If

    End Sub

    ''' <summary>
    ''' Uses the same picker without groups to choose the flag this action depends on; both flag
    ''' buttons are then rechecked.
    ''' </summary>
    Private Sub butDependantFlags_Click(sender As System.Object, e As System.EventArgs) Handles butDependantFlags.Click
        Dim frmFlagSetup As New frmFlagSetup

        frmFlagSetup.p = Projects(CurrentProjectID)
        frmFlagSetup.FlagSelection = True
        frmFlagSetup.SelectedFlag = butDependantFlags.Text
        frmFlagSetup.DefaultSelection = "None"
        SetFlagWindowDefaults(frmFlagSetup)
        frmFlagSetup.ShowDialog()
        If frmFlagSetup.SelectedFlag <> "" Then
            butDependantFlags.Text = frmFlagSetup.SelectedFlag
            ToolTip1.SetToolTip(butDependantFlags, frmFlagSetup.SelectedFlag)
        End If
        CheckForFlagRename()

        frmFlagSetup.Dispose()
    End Sub

    ''' <summary>
    ''' None is the only text that hides the ON/OFF combo and its label; any flag name shows them.
    ''' </summary>
    Private Sub butDependantFlags_TextChanged(sender As System.Object, e As System.EventArgs) Handles butDependantFlags.TextChanged
        If butDependantFlags.Text = "None" Then
            Label4.Visible = False
            cboDependantFlagValue.Visible = False
        Else
            Label4.Visible = True
            cboDependantFlagValue.Visible = True
        End If

    End Sub

    Private Sub Label8_Click(sender As System.Object, e As System.EventArgs) Handles Label8.Click

    End Sub

    ''' <summary>
    ''' Switches the dialog to another gesture list of theButton. Item i gives ActionType i + 3 and
    ''' the list theButton.Actions(i + 2); for example, item 0 loads Actions(2). The undo record is
    ''' cleared because it belongs to the previous list, and the repeat controls are shown or hidden
    ''' for the new type.
    ''' </summary>
    Private Sub cboActionClass_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboActionClass.SelectedIndexChanged

        ' Ignores selections made while the combo is hidden, as it is for non-gesture lists.
        If cboActionClass.Visible = False Then
            Exit Sub
        End If

        If theButton Is Nothing Then
            Exit Sub
        End If

        ActionType = cboActionClass.SelectedIndex + 3

        ' The lists are indexed by ActionType - 1, so each gesture list sits at a fixed slot of
        ' theButton.Actions.
        theActions = CType(theButton.Actions(ActionType - 1), ArrayList)
        Undo.Clear()

        redrawActions(0)
        If ActionType = ActionClassTypes.PressHold Or ActionType = ActionClassTypes.PageLoad Then
            AllowRepeat = True
        Else
            AllowRepeat = False
        End If
        If AllowRepeat Then
            chkRepeat.Visible = True
            lblRepeat.Visible = True
            numRepeat.Visible = True

        Else
            chkRepeat.Visible = False
            lblRepeat.Visible = False
            numRepeat.Visible = False

        End If

    End Sub

    Private Sub chkRetry_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRetry.CheckedChanged

    End Sub


    ''' <summary>
    ''' Swaps the actions at the two positions after storing a list snapshot. The rows are not
    ''' touched here, so callers redraw afterwards.
    ''' </summary>
    Public Sub ReOrderActions(ByVal CurrentPos As Integer, ByVal newPos As Integer)
        Dim ClickedObject As clsAction
        Undo.UndoObject = theActions.Clone()
        Undo.UndoType = UndoTypes.ActionList
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String971")

        ' A plain swap: for positions 2 and 1 the two actions exchange places and all others stay
        ' put.
        ClickedObject = CType(theActions(newPos), clsAction)
        theActions(newPos) = theActions(CurrentPos)
        theActions(CurrentPos) = ClickedObject
    End Sub


    ''' <summary>
    ''' Moves the selected action one place up, for example from 2 to 1, and keeps it selected.
    ''' Nothing happens at the top or with fewer than two rows.
    ''' </summary>
    Private Sub btnOrderUp_Click(sender As System.Object, e As System.EventArgs) Handles btnOrderUp.Click
        Dim ptr As Integer
        If listActions.Items.Count < 2 Or listActions.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ptr = listActions.SelectedIndices(0)
        If ptr > 0 Then
            ReOrderActions(ptr, ptr - 1)
            redrawActions(ptr - 1)
        End If

    End Sub

    ''' <summary>
    ''' Mirrors btnOrderUp: moves the selected action one place down unless it is already last.
    ''' </summary>
    Private Sub btnOrderDown_Click(sender As System.Object, e As System.EventArgs) Handles btnOrderDown.Click
        Dim ptr As Integer
        If listActions.Items.Count < 2 Or listActions.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ptr = listActions.SelectedIndices(0)
        If ptr < listActions.Items.Count - 1 Then
            ReOrderActions(ptr, ptr + 1)
            redrawActions(ptr + 1)
        End If


    End Sub

    ''' <summary>
    ''' Copies the chosen sound into the project's _Files folder and stores only its file name in
    ''' txtCommand, which is the form the Add and Update existence checks expect.
    ''' </summary>
    Private Sub btnChooseSound_Click(sender As System.Object, e As System.EventArgs) Handles btnChooseSound.Click

        With OpenFileDialog1
            .Filter = "Sound Files(*.WAV;*.MP3)|*.WAV;*.MP3"
            .InitialDirectory = HOME_DIR & "Sounds\"
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                CopyProjectFile(.FileName, project.Filename & "_Files\" & Path.GetFileName(.FileName), True)
                txtCommand.Text = Path.GetFileName(.FileName)
            End If
        End With

    End Sub

    Private Sub cboNumberData_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboNumberData.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' FillInActionFields reads Command only from txtCommand, so the visible data combo mirrors
    ''' each edit into it.
    ''' </summary>
    Private Sub cboNumberData_TextChanged(sender As System.Object, e As System.EventArgs) Handles cboNumberData.TextChanged
        txtCommand.Text = cboNumberData.Text
    End Sub

    Private Sub cboLabelData_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLabelData.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same mirroring for label data, so a label action stores the chosen or typed text as Command.
    ''' </summary>
    Private Sub cboLabelData_TextChanged(sender As System.Object, e As System.EventArgs) Handles cboLabelData.TextChanged
        txtCommand.Text = cboLabelData.Text
    End Sub

    ''' <summary>
    ''' Picks a database log type the way butFlags_Click picks flags. CheckForLogTypeRename then
    ''' resets the button to None if the type no longer exists.
    ''' </summary>
    Private Sub butDatabaseLogTypes_Click(sender As System.Object, e As System.EventArgs) Handles butDatabaseLogTypes.Click
        Dim frm As New frmDatabaseLogTypes

        frm.p = Projects(CurrentProjectID)
        frm.TypeSelection = True
        frm.SelectedLogType = butDatabaseLogTypes.Text
        frm.DefaultSelection = "None"
        SetLogTypeWindowDefaults(frm)
        frm.ShowDialog()
        If frm.SelectedLogType <> "" Then
            butDatabaseLogTypes.Text = frm.SelectedLogType
            ToolTip1.SetToolTip(butDatabaseLogTypes, frm.SelectedLogType)
        End If

        CheckForLogTypeRename()

        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Opens the command picker for the first non-deleted device whose name matches the device
    ''' combo; with no match, nothing opens. Whatever the picker's TheCommand holds on return
    ''' becomes the button text, which FillInActionFields stores as CommandName.
    ''' </summary>
    Private Sub butCommand_Click(sender As System.Object, e As System.EventArgs) Handles butCommand.Click
        Dim d As clsDevice
        Dim frm As New frmSelectCommand
        For Each d In project.Devices
            If Not d.Deleted And d.Name = cboCommandDevice.Text Then
                frm.TheDevice = d
                frm.TheCommand = butCommand.Text
                frm.ShowDialog()
                butCommand.Text = frm.TheCommand
                ToolTip1.SetToolTip(butCommand, butCommand.Text)
                frm.Dispose()
                frm = Nothing
                Exit For
            End If
        Next


    End Sub

    Private Sub frmAction_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub cboLabels_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLabels.SelectedIndexChanged

    End Sub
End Class
