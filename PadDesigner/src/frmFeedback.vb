Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO

Public Class frmFeedback
    ''' <summary>
    ''' Index into Projects, used to list the project's number and text variables in the two combo
    ''' boxes.
    ''' </summary>
    Public ProjectID As Integer
    ''' <summary>
    ''' Every button edits this list in place. The row index in listActions is used directly as the
    ''' index into this list, so the two must stay in the same order.
    ''' </summary>
    Public theActionConditions As ArrayList
    Public DeviceName As String
    ''' <summary>
    ''' Shown in txtTerminator on first activation and written back on every edit of that box, so
    ''' the edited value is available from this field.
    ''' </summary>
    Public ResponseTerminator As String
    ''' <summary>
    ''' These three connection values are passed only to the feedback viewer that Button2 opens.
    ''' </summary>
    Public IPAddress As String
    Public UDP As Boolean
    Public Port As Integer
    Public Caption As String
    ''' <summary>
    ''' Cleared on the first Activated event so the setup there runs only once, although Activated
    ''' fires each time the form regains focus.
    ''' </summary>
    Private FirstTime As Boolean = True

    ''' <summary>
    ''' Rebuilds every row from theActionConditions, giving each row three empty subitems so
    ''' UpdateListItem can fill subitems 1 to 3. The row at selectedPos is then selected, or row 0
    ''' when selectedPos is past the end; an empty list leaves nothing selected.
    ''' </summary>
    Sub redrawActions(ByVal selectedPos As Integer)
        listActions.Items.Clear()
        For Each theActionCondition As clsActionCondition In theActionConditions
            Dim x As ListViewItem
            x = listActions.Items.Add((theActionConditions.Count - 1).ToString, theActionCondition.Name, "")
            x.SubItems.Add(New ListViewItem.ListViewSubItem)
            x.SubItems.Add(New ListViewItem.ListViewSubItem)
            x.SubItems.Add(New ListViewItem.ListViewSubItem)
            UpdateListItem(theActionCondition, x)
            ' The Update button is revealed as soon as any row exists.
            cmdUpdate.Visible = True
        Next
        If listActions.Items.Count > selectedPos Then
            listActions.Items(selectedPos).Selected = True
        ElseIf listActions.Items.Count > 0 Then
            listActions.Items(0).Selected = True
        End If
    End Sub
    ''' <summary>
    ''' Entry 0 is "None", so a project variable at position k appears at index k + 1. cmdAdd and
    ''' cmdUpdate treat index 0 as no choice made.
    ''' </summary>
    Public Sub FillInNumbers()
        cboNumbers.Items.Clear()
        cboNumbers.Items.Add("None")
        Dim theNumber As clsNumberVariable
        For Each theNumber In Projects(ProjectID).numbers
            cboNumbers.Items.Add(theNumber.Name)
        Next
        cboNumbers.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Same layout as FillInNumbers: "None" at index 0, followed by the project's text variables.
    ''' </summary>
    Public Sub FillInLabels()
        cboLabels.Items.Clear()
        cboLabels.Items.Add("None")
        Dim theString As clsTextVariable
        For Each theString In Projects(ProjectID).labels
            cboLabels.Items.Add(theString.Name)
        Next
        cboLabels.SelectedIndex = 0
    End Sub
    Private Sub frmFeedback_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Load runs before the first Activated, and SetFormLanguage there refills cboCondition, so
        ' setting SelectedIndex to 0 here has entries to select.
        If FirstTime Then
            ' Places Remove directly to the left of Export.
            cmdRemove.Left = cmdExport.Left - cmdRemove.Width
            FirstTime = False
            txtTerminator.Text = ResponseTerminator
            lblDevice.Text = DeviceName
            cboCondition.SelectedIndex = 0
            FillInNumbers()
            FillInLabels()
            ' Selecting row 0 raises SelectedIndexChanged, which copies the first condition into
            ' the edit fields.
            redrawActions(0)
            txtName.Focus()
        End If
    End Sub

    Private Sub frmFeedback_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, Ctrl+A clicks Add and Ctrl+U clicks Update, so the shortcuts
        ' pass through the same checks as the buttons.
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyData = (Keys.A Or Keys.Control) Then
            cmdAdd.PerformClick()
        End If
        If e.KeyData = (Keys.U Or Keys.Control) Then
            cmdUpdate.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Sets every caption from resource strings looked up by key through rm.GetString.
    ''' </summary>
    Public Sub SetFormLanguage()

        Me.Text = rm.GetString("String820")
        Label5.Text = rm.GetString("String820")
        Label4.Text = rm.GetString("String821")
        cmdImport.Text = rm.GetString("String822")
        Label8.Text = rm.GetString("String823")
        ToolTip1.SetToolTip(Button1, rm.GetString("String824"))
        Label2.Text = rm.GetString("Name")
        Label1.Text = rm.GetString("String825")
        Label3.Text = rm.GetString("Data")
        Label6.Text = rm.GetString("String827")
        radLabel.Text = rm.GetString("Label")
        radNumber.Text = rm.GetString("Number")
        cmdAdd.Text = rm.GetString("Add")
        cmdUpdate.Text = rm.GetString("Update")
        cmdRemove.Text = rm.GetString("Remove")
        cmdExport.Text = rm.GetString("String828")
        ColumnHeader1.Text = rm.GetString("Name")
        ColumnHeader2.Text = rm.GetString("Condition")
        ColumnHeader3.Text = rm.GetString("Actions")
        lblDevice.Text = rm.GetString("Device")

        ' cboCondition is cleared and refilled with two entries. Their order fixes the mapping
        ' ConditionType = SelectedIndex + 1 used when saving and loading a condition.
        cboCondition.Items.Clear()
        cboCondition.Items.Add(rm.GetString("String1140"))
        cboCondition.Items.Add(rm.GetString("String1141"))

    End Sub

    Private Sub frmFeedback_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Undo.Clear()
        ' Both variable lists sit at the same position, and radLabel decides which of the two is
        ' visible.
        cboLabels.Top = cboNumbers.Top
        SetFormLanguage()
        If DEBUG_VERSION Then Button2.Visible = True
        ' Button4 (auto-assign) and Button2 (feedback viewer) stay hidden unless one of these
        ' build flags is set.
        If PRO_VERSION Or TRIAL_VERSION Or DEBUG_VERSION Then
            Button4.Visible = True
            Button2.Visible = True
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Merges imported conditions into theActionConditions by name. A first pass only counts names
    ''' that already exist and, if any do, asks before changing anything; any answer but Yes leaves
    ''' the list untouched. Example: importing A, B and C into a list that holds B gives a count of
    ''' 1 and a prompt.
    ''' </summary>
    Sub ImportFromArrayList(ByRef temp As ArrayList)
        Dim DuplicatesFound As Integer = 0
        Dim theCommand As clsActionCondition
        Dim theExisting As clsActionCondition
        Dim DeviceFound As Boolean
        Dim AddedDevice As Boolean
        Dim UpdatedDevices As Integer
        Dim StillPresent As Boolean

        For Each theCommand In temp
            DeviceFound = True
            For Each theExisting In theActionConditions
                If theExisting.Name = theCommand.Name Then
                    DuplicatesFound = DuplicatesFound + 1
                    Exit For
                End If
            Next
        Next
        If DuplicatesFound > 0 Then
            If MessageBox.Show(rm.GetString("String829") & " " & DuplicatesFound.ToString & " " & rm.GetString("String829a"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        End If
        DuplicatesFound = 0
        UpdatedDevices = 0
        Dim DoEvents As Boolean = False

        For Each theCommand In temp
            ' A missing filter becomes an empty string, so the comparison below and the later
            ' Contains checks never meet Nothing.
            If theCommand.AutoAssignFilter Is Nothing Then theCommand.AutoAssignFilter = ""
            If theCommand.AutoAssignFilter <> "" Then
                ' Remembered here so auto-assign runs once at the end rather than once per
                ' condition.
                DoEvents = True
            End If
            ' Imported conditions arrive with no actions, because the list is emptied before the
            ' condition is merged or added.
            While theCommand.Actions.Count > 0
                theCommand.Actions.RemoveAt(0)
            End While
            StillPresent = True
            For Each theExisting In theActionConditions
                ' On a name match only ConditionType and Data of the existing entry are replaced.
                ' Its actions, number, label and filter stay as they were, and the imported object
                ' is dropped.
                If theExisting.Name = theCommand.Name Then
                    'overwrite
                    theExisting.ConditionType = theCommand.ConditionType
                    theExisting.Data = theCommand.Data

                    StillPresent = False
                    DuplicatesFound = DuplicatesFound + 1

                    Exit For
                End If
            Next
            'end command loop
            If StillPresent Then
                theActionConditions.Add(theCommand)
            End If
        Next

        RedrawActions(0)
        MessageBox.Show(rm.GetString("String830") & " " & temp.Count.ToString & ", " & rm.GetString("String831") & " " & DuplicatesFound.ToString, rm.GetString("OK"), MessageBoxButtons.OK)
        ' When any imported condition carried a filter, the auto-assign button is clicked so the
        ' device and folder prompt follows the import.
        If DoEvents Then Button4.PerformClick()

    End Sub


    ''' <summary>
    ''' Reads an ArrayList of conditions from a .dc2 file with a SavedFileBinder attached to the
    ''' formatter. Any exception while deserializing shows an error and skips the import. The stream
    ''' is closed in both cases, and on success the count is shown for confirmation.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        Dim ok As Boolean = False
        With OpenFileDialog1
            .Filter = rm.GetString("String832") & "|*.dc2"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim tempStream As New FileStream(.FileName, FileMode.Open)
                Dim tempFormatter As New BinaryFormatter
                tempFormatter.Binder = New SavedFileBinder
                Dim tempArray As New ArrayList
                Try
                    tempArray = tempFormatter.Deserialize(tempStream)
                    ok = True
                Catch ex As Exception
                    MessageBox.Show(rm.GetString("String449"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                End Try
                tempStream.Close()
                If ok = True Then
                    If MessageBox.Show(rm.GetString("String834") & " (" & tempArray.Count.ToString & ") " & rm.GetString("String833"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ImportFromArrayList(tempArray)
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Column 1 shows the condition data behind a prefix that depends on whether the type is Regex,
    ''' column 2 the action count and column 3 the auto-assign filter. The row must already hold
    ''' three subitems.
    ''' </summary>
    Public Sub UpdateListItem(c As clsActionCondition, l As ListViewItem)
        l.Text = c.Name
        If c.ConditionType = ActionConditionTypes.Regex Then
            l.SubItems(1).Text = rm.GetString("String835") & " " & c.Data
        Else
            l.SubItems(1).Text = rm.GetString("String836") & " " & c.Data
        End If
        l.SubItems(2).Text = c.Actions.Count.ToString & rm.GetString("String837")
        l.SubItems(3).Text = c.AutoAssignFilter
    End Sub
    ''' <summary>
    ''' Copies the edit controls into c. ConditionType is SelectedIndex + 1, so the second choice
    ''' gives 2, and only that choice keeps a number or label. It takes the name shown for whichever
    ''' radio is checked and clears the other; with neither radio checked both keep their old
    ''' values. Any other choice clears both.
    ''' </summary>
    Public Sub FillInActionConditionFields(c As clsActionCondition)
        c.Name = txtName.Text
        c.Data = txtData.Text
        c.AutoAssignFilter = txtAutoAssignFilter.Text
        c.ConditionType = cboCondition.SelectedIndex + 1
        If cboCondition.SelectedIndex = 2 - 1 Then 'number and label options 
            If radNumber.Checked Then
                c.Number = cboNumbers.Text
                c.Label = ""
            End If
            If radLabel.Checked Then
                c.Label = cboLabels.Text
                c.Number = ""
            End If
        Else
            c.Number = ""
            c.Label = ""
        End If
    End Sub
    ''' <summary>
    ''' Validates the input and rejects a name already in use, then appends a new condition and a
    ''' matching row at the end, so row index and list position stay aligned.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        If txtName.Text = "" Then
            MessageBox.Show(rm.GetString("String838"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If txtData.Text = "" Then
            MessageBox.Show(rm.GetString("String839"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' For the second condition type a variable must be chosen (index 0 is "None"), and the
        ' data must pass the bracket test below.
        If cboCondition.SelectedIndex = 1 Then
            If radLabel.Checked And cboLabels.SelectedIndex = 0 Then
                MessageBox.Show(rm.GetString("String840"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If radNumber.Checked And cboNumbers.SelectedIndex = 0 Then
                MessageBox.Show(rm.GetString("String841"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The data needs both brackets; "(" alone or ")" alone fails.
            If (txtData.Text.Contains("(") And txtData.Text.Contains(")")) = False Then
                MessageBox.Show(rm.GetString("String842"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        For Each theActionCondition As clsActionCondition In theActionConditions
            If theActionCondition.Name = txtName.Text Then
                MessageBox.Show(rm.GetString("String843"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next
        Dim Action As New clsActionCondition
        FillInActionConditionFields(Action)
        theActionConditions.Add(Action)
        Dim x As ListViewItem
        x = listActions.Items.Add((theActionConditions.Count - 1).ToString, Action.Name, "")
        x.SubItems.Add(New ListViewItem.ListViewSubItem)
        x.SubItems.Add(New ListViewItem.ListViewSubItem)
        x.SubItems.Add(New ListViewItem.ListViewSubItem)
        UpdateListItem(Action, x)
        x.Selected = True
        ' Only name and data are cleared, so the type, filter and variable choices carry over to
        ' the next entry.
        txtName.Text = ""
        txtData.Text = ""
        txtName.Focus()
        cmdUpdate.Visible = True
    End Sub

    Private Sub PanelEx3_Click(sender As Object, e As EventArgs) Handles PanelEx3.Click

    End Sub

    ''' <summary>
    ''' Runs the same checks as Add except the bracket test, then edits the selected condition in
    ''' place.
    ''' </summary>
    Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click
        If listActions.Items.Count = 0 Or listActions.SelectedItems.Count = 0 Then
            MessageBox.Show(rm.GetString("String844"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If
        If txtName.Text = "" Then
            MessageBox.Show(rm.GetString("String838"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If txtData.Text = "" Then
            MessageBox.Show(rm.GetString("String845"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If cboCondition.SelectedIndex = 1 Then
            If radLabel.Checked And cboLabels.SelectedIndex = 0 Then
                MessageBox.Show(rm.GetString("String840"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If radNumber.Checked And cboNumbers.SelectedIndex = 0 Then
                MessageBox.Show(rm.GetString("String841"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' i walks the list in step with the rows, so a condition may keep its own name but cannot
        ' take a name used by any other row.
        Dim i As Integer = 0
        For Each theActionCondition As clsActionCondition In theActionConditions
            If theActionCondition.Name = txtName.Text And i <> listActions.SelectedItems(0).Index Then
                MessageBox.Show(rm.GetString("String843"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            i += 1
        Next
        ' The selected row's index picks the condition to overwrite, and the same row is then
        ' refreshed from it.
        Dim theAction As clsActionCondition = theActionConditions(listActions.SelectedItems(0).Index)
        FillInActionConditionFields(theAction)
        UpdateListItem(theAction, listActions.SelectedItems(0))
        MessageBox.Show("Updated", rm.GetString("OK"), MessageBoxButtons.OK)
    End Sub
    ''' <summary>
    ''' Loads the selected condition into the edit controls, the reverse of
    ''' FillInActionConditionFields, so ConditionType 2 becomes index 1. The variable combo boxes
    ''' and radios change only when the stored number or label is non-empty.
    ''' </summary>
    Public Sub UpdateCurrent()
        If listActions.SelectedItems.Count = 0 Then Exit Sub
        Dim theAction As clsActionCondition = theActionConditions(listActions.SelectedItems(0).Index)
        txtName.Text = theAction.Name
        txtData.Text = theAction.Data
        txtAutoAssignFilter.Text = theAction.AutoAssignFilter
        cboCondition.SelectedIndex = theAction.ConditionType - 1
        If theAction.Number <> "" Then
            cboNumbers.Text = theAction.Number
            radNumber.Checked = True
        End If
        If theAction.Label <> "" Then
            cboLabels.Text = theAction.Label
            radLabel.Checked = True
        End If
    End Sub
    Private Sub listActions_Click(sender As Object, e As EventArgs) Handles listActions.Click
        ClickedOnList()
    End Sub
    ''' <summary>
    ''' Opens frmAction on the selected condition's action list. The list is written back only when
    ''' the dialog reports UndoUsed, and the row's action count is refreshed either way.
    ''' </summary>
    Private Sub listActions_DoubleClick(sender As Object, e As EventArgs) Handles listActions.DoubleClick
        ClickedOnList()
        If listActions.Items.Count = 0 Then Exit Sub

        Dim theAction As clsActionCondition = theActionConditions(listActions.SelectedItems(0).Index)

        Dim x As New frmAction
        SetActionWindowDefaults(x)
        x.theActions = theAction.Actions
        x.ActionType = ActionClassTypes.DeviceFeedback
        x.project = Projects(ProjectID)
        x.Caption = rm.GetString("String846")
        x.ShowDialog()
        If x.UndoUsed Then
            theAction.Actions = x.theActions
        End If
        x.Dispose()
        UpdateListItem(theAction, listActions.SelectedItems(0))

    End Sub

    Private Sub listActions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listActions.SelectedIndexChanged
        ClickedOnList()
    End Sub
    ''' <summary>
    ''' Returns every row to the list's own colours, then paints the selected row light blue with
    ''' black text and loads it into the edit controls. Click, double click and selection change all
    ''' run it.
    ''' </summary>
    Public Sub ClickedOnList()
        If listActions.Items.Count = 0 Then Exit Sub
        Dim x As ListViewItem
        For i = 0 To listActions.Items.Count - 1
            x = listActions.Items(i)
            x.BackColor = listActions.BackColor
            x.ForeColor = listActions.ForeColor
            x.SubItems(0).BackColor = listActions.BackColor
            x.SubItems(0).ForeColor = listActions.ForeColor
            x.SubItems(1).BackColor = listActions.BackColor
            x.SubItems(1).ForeColor = listActions.ForeColor
            x.SubItems(2).BackColor = listActions.BackColor
            x.SubItems(2).ForeColor = listActions.ForeColor
        Next i
        If listActions.SelectedItems.Count = 0 Then Exit Sub
        x = listActions.SelectedItems(0)
        x.BackColor = Color.LightBlue
        x.ForeColor = Color.Black
        x.SubItems(0).BackColor = Color.LightBlue
        x.SubItems(0).ForeColor = Color.Black
        x.SubItems(1).BackColor = Color.LightBlue
        x.SubItems(1).ForeColor = Color.Black
        x.SubItems(2).BackColor = Color.LightBlue
        x.SubItems(2).ForeColor = Color.Black
        UpdateCurrent()
    End Sub

    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        If listActions.Items.Count = 0 Or listActions.SelectedItems.Count = 0 Then
            MessageBox.Show(rm.GetString("String844"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If
        If MessageBox.Show(rm.GetString("String847"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
        ' Picks the row above the removed one to select afterwards, clamped to 0. Removing row 3
        ' selects row 2, and removing row 0 selects the new row 0.
        Dim NewIndex As Integer = listActions.SelectedIndices(0) - 1
        If NewIndex < 0 Then NewIndex = 0
        theActionConditions.RemoveAt(listActions.SelectedIndices(0))
        redrawActions(NewIndex)
    End Sub

    ''' <summary>
    ''' Writes the given list to the chosen file with BinaryFormatter, in the form Button12_Click
    ''' reads back. FileMode.Create replaces an existing file, and cancelling the dialog writes
    ''' nothing.
    ''' </summary>
    Sub SaveCommands(ByRef NewCommands As ArrayList)

        Dim tempStream As FileStream
        Dim tempFormatter As BinaryFormatter

        With SaveFileDialog1
            .Filter = rm.GetString("String832") & "|*.dc2"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                tempStream = New FileStream(.FileName, FileMode.Create)
                tempFormatter = New BinaryFormatter
                tempFormatter.Serialize(tempStream, NewCommands)
                tempStream.Close()
            End If
        End With

    End Sub

    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click

        If listActions.Items.Count = 0 Then
            MessageBox.Show(rm.GetString("String848"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        SaveCommands(theActionConditions)
    End Sub

    Private Sub radLabel_CheckedChanged(sender As Object, e As EventArgs) Handles radLabel.CheckedChanged
        If radLabel.Checked Then
            cboLabels.Visible = True
            cboNumbers.Visible = False
        Else
            cboLabels.Visible = False
            cboNumbers.Visible = True
        End If
    End Sub

    Private Sub radNumber_CheckedChanged(sender As Object, e As EventArgs) Handles radNumber.CheckedChanged

    End Sub

    ''' <summary>
    ''' Index 0 hides all variable controls. Index 1 shows the radios and only the list that matches
    ''' the checked radio.
    ''' </summary>
    Private Sub cboCondition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCondition.SelectedIndexChanged
        If cboCondition.SelectedIndex = 0 Then
            Label6.Visible = False
            Label7.Visible = False
            cboNumbers.Visible = False
            cboLabels.Visible = False
            radLabel.Visible = False
            radNumber.Visible = False
        ElseIf cboCondition.SelectedIndex = 1 Then
            Label6.Visible = True
            Label7.Visible = True
            radLabel.Visible = True
            radNumber.Visible = True
            If radLabel.Checked Then cboLabels.Visible = True
            If radNumber.Checked Then cboNumbers.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps ResponseTerminator current on every keystroke.
    ''' </summary>
    Private Sub txtTerminator_TextChanged(sender As Object, e As EventArgs) Handles txtTerminator.TextChanged
        ResponseTerminator = txtTerminator.Text
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MessageBox.Show(rm.GetString("String824"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim FeedBackViewer As New frmFeedbackViewer
        FeedBackViewer.IPAddress = IPAddress
        FeedBackViewer.UDP = UDP
        FeedBackViewer.Port = Port
        FeedBackViewer.ShowDialog()
        FeedBackViewer.Dispose()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        MessageBox.Show("Can be used to auto assign commands to the feedback conditions", rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click

    End Sub

    Private Sub txtAutoAssignFilter_TextChanged(sender As Object, e As EventArgs) Handles txtAutoAssignFilter.TextChanged

    End Sub

    ''' <summary>
    ''' The rows are rebuilt afterwards so the action counts include the new actions, and row 0 is
    ''' selected.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        AutoAssignCommandsToFeedback()
        redrawActions(0)
    End Sub
    ''' <summary>
    ''' Asks for a device, a command folder and options, then gives each condition with a non-empty
    ''' filter at most one new SendCommand action. A blank device or folder from the dialog leaves
    ''' everything unchanged.
    ''' </summary>
    Public Sub AutoAssignCommandsToFeedback()
        If theActionConditions.Count = 0 Then Exit Sub
        Dim theAction As clsAction, theCondition As clsActionCondition, theCommand As clsCommand
        Dim theDevice As clsDevice, C As Integer, AssignedFlag As Boolean, CommandFound As String, CommandCount As Integer
        Dim filteredcommands As New ArrayList
        Dim theProject As clsProject
        Dim frm As New frmSelectDeviceCommandFolder
        frm.p = Projects(CurrentProjectID)
        frm.ShowAdvancedOptions = True
        frm.ShowDialog()
        Dim theDeviceName As String = frm.ReturnDeviceName
        Dim theCommandFolder As String = frm.ReturnCommandFolder
        Dim theCommandDelay As Double = frm.ReturnCommandDelay
        Dim theAppendCommands As Boolean = frm.ReturnAppendCommands
        Dim theDependentFlag As String = frm.ReturnDependentFlag
        Dim theDependentFlagValue As Boolean = frm.ReturnDependentFlagValue
        frm.Dispose()
        If theDeviceName = "" Or theCommandFolder = "" Then Exit Sub
        ' If several devices share the name, the last one's commands are used. If none matches,
        ' the list stays empty and nothing is assigned.
        For Each theDevice In Projects(CurrentProjectID).devices
            If theDevice.Name = theDeviceName Then filteredcommands = theDevice.Commands
        Next
        theProject = Projects(CurrentProjectID)
        C = 0
        For Each theCondition In theActionConditions
            AssignedFlag = False
            For Each theAction In theCondition.Actions
                If theAction.Type = ActionTypes.SendCommand Then AssignedFlag = True : Exit For
            Next
            ' A condition that already sends a command is skipped unless the append option was
            ' chosen.
            If AssignedFlag And theAppendCommands Then
                AssignedFlag = False
            End If
            If Not AssignedFlag And theCondition.AutoAssignFilter <> "" Then
                CommandFound = ""
                CommandCount = 0
                For Each theCommand In filteredcommands
                    ' Counts commands in the chosen folder whose names contain the filter, with a
                    ' case-sensitive match.
                    If theCommand.Name.Contains(theCondition.AutoAssignFilter) And theCommand.Group = theCommandFolder Then
                        CommandCount = CommandCount + 1
                        CommandFound = theCommand.Name
                    End If
                Next
                ' Only an unambiguous match is assigned. With filter VOL, the commands VOL UP and
                ' VOL DOWN in the folder give a count of 2 and nothing is added.
                If CommandCount = 1 Then
                    theAction = New clsAction
                    theAction.ActionClassType = ActionClassTypes.DeviceFeedback
                    theAction.Type = ActionTypes.SendCommand
                    theAction.CommandName = CommandFound
                    theAction.Target = theDeviceName
                    theAction.Delay = theCommandDelay
                    ' The dependent flag is copied unless the chosen value is "None", in any
                    ' letter case.
                    If theDependentFlag.ToUpper <> "NONE" Then
                        theAction.DependantFlag = theDependentFlag
                        theAction.DependantFlagValue = theDependentFlagValue
                    End If
                    theCondition.Actions.Add(theAction)
                    C = C + 1
                End If
            End If
        Next

        ' C counts the conditions that received a new action.
        MessageBox.Show(C.ToString & " commands were assigned", rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
