''' <summary>
''' Edits the list of timed macros for one processor device in a project, and lets the user add,
''' update, remove and test macros and attach actions to them. The list view rows follow
''' processor.TimedMacros in the same order, so a row's Index is used directly as the index into
''' that collection. Selecting a row copies the macro into the edit controls through UpdateCurrent.
''' Add and Update copy the controls back into a clsTimedMacro through FillInTimedMacroFields, which
''' first rewrites every project action that calls the macro by its old name. The caller must set p
''' and processor before the form is shown, because Load and the first Activated event read both.
''' </summary>
Public Class frmProcessorSchedules

    ''' <summary>
    ''' Project searched by RenameMacro for calls to this processor's macros, and by FillInVariables
    ''' for processor-linked flags, labels and numbers.
    ''' </summary>
    Public p As clsProject
    ''' <summary>
    ''' Processor whose TimedMacros, ProcessorInputSettings, Name and IPAddress this form reads and
    ''' edits.
    ''' </summary>
    Public processor As clsDevice

    ''' <summary>
    ''' Activated fires each time the form regains focus, and this flag limits the one-time setup in
    ''' that handler to the first activation.
    ''' </summary>
    Dim FirstTime As Boolean = True

    ''' <summary>
    ''' Opens the flag picker in selection mode with the flag named on the button preselected. The
    ''' button text itself holds the current choice, and FillInTimedMacroFields later reads it from
    ''' there.
    ''' </summary>
    Private Sub butDependantFlags_Click(sender As System.Object, e As System.EventArgs) Handles butDependantFlags.Click
        Dim f As New frmFlagSetup

        f.p = p
        f.FlagSelection = True
        f.SelectedFlag = butDependantFlags.Text
        ' "None" is the sentinel text that FillInTimedMacroFields stores as no dependent flag.
        f.DefaultSelection = "None"
        SetFlagWindowDefaults(f)

        f.ShowDialog()
        ' An empty selection keeps the current choice. Any other value, including "None", replaces
        ' the button text, which raises TextChanged to show or hide the ON/OFF combo.
        If f.SelectedFlag <> "" Then
            butDependantFlags.Text = f.SelectedFlag
            ToolTip1.SetToolTip(butDependantFlags, f.SelectedFlag)
        End If

        f.Dispose()
    End Sub

    ''' <summary>
    ''' Rewrites every action that targets this processor with the command "EXECUTE MACRO : " plus
    ''' OldName so that it names NewName instead. It walks the project's startup, pebble menu and
    ''' wake-up actions, then each device's action conditions, linked processor conditions and
    ''' serial port conditions, then each number's custom actions, and finally each page's startup
    ''' and object actions. A match needs both Target equal to processor.Name and the exact command
    ''' text. For example, renaming Lights to Dim turns "EXECUTE MACRO : Lights" into "EXECUTE MACRO
    ''' : Dim" but leaves that command alone when it is aimed at another processor.
    ''' </summary>
    Public Sub RenameMacro(ByVal OldName As String, ByVal NewName As String)
        Dim d As clsDevice
        Dim a, sa As clsAction
        Dim nv As clsNumberVariable
        Dim pg As clsPage
        Dim po As clsPageObject
        Dim pm As clsPebbleMenuItem
        Dim ac As clsActionCondition
        Dim cp As clsComPortSettings
        ' These loop variables are declared As Object, so member access on them is resolved at run
        ' time.
        Dim lac, cac, ca As Object

        'Rename references to the macro within the device itself
        For Each pm In processor.ProcessorPebbleMenus
            ' The processor's own pebble menu items hold the bare macro name in Command, without
            ' the EXECUTE MACRO prefix used by the actions below.
            If pm.Command = OldName Then pm.Command = NewName
        Next

        'Rename references to the macro in Startup actions
        For Each sa In p.StartupActions
            If sa.Target = processor.Name And sa.CommandName = "EXECUTE MACRO : " & OldName Then sa.CommandName = "EXECUTE MACRO : " & NewName
        Next

        'Go through PebbleMenus of the project
        For Each pm In p.PebbleMenus
            For Each sa In pm.Actions
                If sa.Target = processor.Name And sa.CommandName = "EXECUTE MACRO : " & OldName Then sa.CommandName = "EXECUTE MACRO : " & NewName
            Next
        Next

        'Go through Wakeup actions for the project
        For Each sa In p.WakeUpActions
            If sa.Target = processor.Name And sa.CommandName = "EXECUTE MACRO : " & OldName Then sa.CommandName = "EXECUTE MACRO : " & NewName
        Next

        'Go through all devices
        For Each d In p.Devices
            'Go through their action conditions
            For Each ac In d.ActionConditions
                'Go through the actions of that action condition
                For Each a In ac.Actions
                    If a.Target = processor.Name And a.CommandName = "EXECUTE MACRO : " & OldName Then a.CommandName = "EXECUTE MACRO : " & NewName
                Next
            Next

            'Deal also with LinkedProcessorActionConditions for generic devices
            For Each lac In d.LinkedProcessorActionConditions
                For Each a In lac.Actions
                    If a.Target = processor.Name And a.CommandName = "EXECUTE MACRO : " & OldName Then a.CommandName = "EXECUTE MACRO : " & NewName
                Next
            Next

            'Deal also with serial port action conditions
            For Each cp In d.ComPortSettings
                For Each cac In cp.ActionConditions
                    For Each a In cac.Actions
                        If a.Target = processor.Name And a.CommandName = "EXECUTE MACRO : " & OldName Then a.CommandName = "EXECUTE MACRO : " & NewName
                    Next
                Next
            Next
        Next

        'Go through all numbers
        For Each nv In p.Numbers
            'Go through their custom actions
            For Each ca In nv.CustomActions
                'Go through the actions of that custom action
                For Each a In ca.Actions
                    If a.Target = processor.Name And a.CommandName = "EXECUTE MACRO : " & OldName Then a.CommandName = "EXECUTE MACRO : " & NewName
                Next
            Next
        Next

        'Go through each page
        For Each pg In p.Pages
            For Each sa In pg.StartupActions
                If sa.Target = processor.Name And sa.CommandName = "EXECUTE MACRO : " & OldName Then sa.CommandName = "EXECUTE MACRO : " & NewName
            Next

            For Each po In pg.Objects
                ' Each page object keeps eight separate action lists, indexes 0 to 7, and all of
                ' them are scanned.
                For x As Integer = 0 To 7
                    For Each sa In po.Actions(x)
                        If sa.Target = processor.Name And sa.CommandName = "EXECUTE MACRO : " & OldName Then sa.CommandName = "EXECUTE MACRO : " & NewName
                    Next
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Copies the edit controls into c and serves both a new macro and the selected existing one.
    ''' Renaming runs first, while c.Name still holds the old name, and is skipped for a new macro
    ''' whose Name is still Nothing.
    ''' </summary>
    Public Sub FillInTimedMacroFields(ByVal c As clsTimedMacro)
        Dim s As String
        Dim n As TreeNode
        Dim v As clsVariableCondition

        If c.Name IsNot Nothing Then RenameMacro(c.Name, txtName.Text)

        c.Name = txtName.Text
        ' The combo index is stored as the macro type, and UpdateCurrent restores it the same way,
        ' so the item order built in SetFormLanguage must match the MacroTypes numbering.
        c.MacroType = cboMacroType.SelectedIndex
        c.InputNumber = cboInput.SelectedIndex
        c.IRCodeEnabled = chkIRCode.Checked
        c.IRCode = txtIRCode.Text
        c.IRCodeLengthMustMatch = chkIRCodeLengthMatch.Checked

        ' "None" on the button means no dependent flag and is stored as an empty string with value
        ' False. Otherwise, combo index 0 means the flag must be True and any other index means
        ' False.
        If butDependantFlags.Text = "None" Then
            c.DependantFlag = ""
            c.DependantFlagValue = False
        Else
            c.DependantFlag = butDependantFlags.Text
            If cboDependantFlagValue.SelectedIndex = 0 Then c.DependantFlagValue = True Else c.DependantFlagValue = False
        End If

        c.MacroTime = dtTime.Value
        c.MacroDay = dtDay.Value
        ' Also stored as the raw combo index: 0 absolute time, 1 after sunset, 2 before sunset, 3
        ' after sunrise, 4 before sunrise.
        c.MacroTimeType = cboTimeType.SelectedIndex


        ' The stored conditions are always rebuilt from scratch, so a macro of any type other than
        ' VariableChange ends up with no conditions.
        c.VariableConditions.Clear()
        ' Index 0 of the and/or combo means any single condition may match; index 1 means all must
        ' match.
        If cboVariableAndOr.SelectedIndex = 0 Then
            c.VariableConditionAllMustMatch = False
        Else
            c.VariableConditionAllMustMatch = True
        End If
        If c.MacroType = MacroTypes.VariableChange Then
            ' This key differs in case from the "_Flags" key used when the node was added, and
            ' TreeNodeCollection key lookup ignores case, so the node is still found. Only nodes
            ' with a non-empty Condition are kept, and the result of v.Copy is stored rather than
            ' the tag object.
            For Each n In treeVariables.Nodes("_FLAGS").Nodes
                v = n.Tag
                If v.Condition <> "" Then c.VariableConditions.Add(v.Copy)
            Next
            For Each n In treeVariables.Nodes("_LABELS").Nodes
                v = n.Tag
                If v.Condition <> "" Then c.VariableConditions.Add(v.Copy)
            Next
            For Each n In treeVariables.Nodes("_NUMBERS").Nodes
                v = n.Tag
                If v.Condition <> "" Then c.VariableConditions.Add(v.Copy)
            Next
        End If

        ' Builds a fixed seven-character day mask from Monday to Sunday, with a letter for an
        ' allowed day and a dash otherwise; Monday and Friday alone give "M---F--". UpdateCurrent
        ' reads the mask back by position, so its length and order must stay fixed.
        s = ""
        If chkMonday.Checked Then s = s & "M" Else s = s & "-"
        If chkTuesday.Checked Then s = s & "T" Else s = s & "-"
        If chkWednesday.Checked Then s = s & "W" Else s = s & "-"
        If chkThu.Checked Then s = s & "T" Else s = s & "-"
        If chkFriday.Checked Then s = s & "F" Else s = s & "-"
        If chkSaturday.Checked Then s = s & "S" Else s = s & "-"
        If chkSunday.Checked Then s = s & "S" Else s = s & "-"
        c.AllowedDays = s

        ' Same scheme for a twelve-character month mask from January to December; January and
        ' December alone give "J----------D".
        s = ""
        If chkJanuary.Checked Then s = s & "J" Else s = s & "-"
        If chkFebruary.Checked Then s = s & "F" Else s = s & "-"
        If chkMarch.Checked Then s = s & "M" Else s = s & "-"
        If chkApril.Checked Then s = s & "A" Else s = s & "-"
        If chkMay.Checked Then s = s & "M" Else s = s & "-"
        If chkJune.Checked Then s = s & "J" Else s = s & "-"
        If chkJuly.Checked Then s = s & "J" Else s = s & "-"
        If chkAugust.Checked Then s = s & "A" Else s = s & "-"
        If chkSeptember.Checked Then s = s & "S" Else s = s & "-"
        If chkOctober.Checked Then s = s & "O" Else s = s & "-"
        If chkNovember.Checked Then s = s & "N" Else s = s & "-"
        If chkDecember.Checked Then s = s & "D" Else s = s & "-"
        c.AllowedMonths = s
    End Sub

    ''' <summary>
    ''' Writes a row's name, a readable description of when the macro runs, and its action count.
    ''' The row must already have sub-items 1 and 2.
    ''' </summary>
    Public Sub UpdateListItem(ByVal c As clsTimedMacro, ByVal l As ListViewItem)
        l.Text = c.Name

        Select Case c.MacroType
            Case MacroTypes.Daily
                ' Daily shows the time of day, and appends the sunrise or sunset wording when the
                ' time type is not absolute.
                l.SubItems(1).Text = "Daily at " & c.MacroTime.ToString("HH:mm:ss")
                Select Case c.MacroTimeType
                    Case MacroTimeTypes.AfterSunrise
                        l.SubItems(1).Text = l.SubItems(1).Text & " after sunrise"
                    Case MacroTimeTypes.AfterSunset
                        l.SubItems(1).Text = l.SubItems(1).Text & " after sunset"
                    Case MacroTimeTypes.BeforeSunrise
                        l.SubItems(1).Text = l.SubItems(1).Text & " before sunrise"
                    Case MacroTimeTypes.BeforeSunset
                        l.SubItems(1).Text = l.SubItems(1).Text & " before sunset"
                End Select
            Case MacroTypes.Manually
                l.SubItems(1).Text = "Manually"
            Case MacroTypes.Relative
                l.SubItems(1).Text = c.MacroTime.ToString("HH:mm:ss") & " in the future"
            Case MacroTypes.Repeated
                ' MacroTime holds the interval as a time of day, so the seconds since that day's
                ' midnight give the period; 00:05:30 shows as every 330 seconds.
                l.SubItems(1).Text = "Repeatedly, every " & DateDiff(DateInterval.Second, c.MacroTime.Date, c.MacroTime).ToString & " seconds"
            Case MacroTypes.SpecificDateTime
                ' Only here is MacroDay shown, because only this type uses a calendar date.
                l.SubItems(1).Text = "Once, at " & c.MacroDay.ToString("dddd dd MMM yyyy") & " " & c.MacroTime.ToString("HH:mm:ss")

            Case MacroTypes.InputActivated
                ' InputNumber is zero-based while the text is one-based, so input 0 shows as input
                ' 1, followed by that input's configured name.
                l.SubItems(1).Text = "When input " + (c.InputNumber + 1).ToString + " (" + processor.ProcessorInputSettings.Item(c.InputNumber).name + ") activates"
            Case MacroTypes.InputDeactivated
                l.SubItems(1).Text = "When input " + (c.InputNumber + 1).ToString + " (" + processor.ProcessorInputSettings.Item(c.InputNumber).name + ") deactivates"

            Case MacroTypes.VariableChange
                l.SubItems(1).Text = "Variable Activated"
        End Select

        l.SubItems(2).Text = c.Actions.Count.ToString & " " & rm.GetString("String690")
    End Sub

    ''' <summary>
    ''' Validates the form, then creates a macro, appends it to processor.TimedMacros and adds a
    ''' matching row at the end of the list, which keeps row order equal to collection order.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim c As clsTimedMacro
        Dim l As ListViewItem

        ' A name is required because actions call macros by name.
        If txtName.Text = "" Then
            MessageBox.Show(rm.GetString("String10"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Combo indexes 2 and 4 are the repeated and relative types, whose time is a duration, and
        ' a duration of 00:00:00 is refused.
        If dtTime.Value.ToString("HH-mm-ss") = "00-00-00" AndAlso (cboMacroType.SelectedIndex = 2 Or cboMacroType.SelectedIndex = 4) Then
            MessageBox.Show(rm.GetString("String11"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Names must be unique within this processor, because EXECUTE MACRO commands pick a macro
        ' by name alone.
        For Each c In processor.TimedMacros
            If c.Name = txtName.Text Then
                MessageBox.Show(rm.GetString("String12"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next

        c = New clsTimedMacro
        FillInTimedMacroFields(c)
        processor.TimedMacros.Add(c)

        ' The item text becomes sub-item 0, and two more sub-items are added so UpdateListItem can
        ' write columns 1 and 2.
        l = lstSchedules.Items.Add("key", c.Name, "")
        l.SubItems.Add(New ListViewItem.ListViewSubItem)
        l.SubItems.Add(New ListViewItem.ListViewSubItem)
        UpdateListItem(c, l)

        ' Selecting the new row raises SelectedIndexChanged, which reloads the edit controls from
        ' the new macro.
        l.Selected = True
        cmdUpdate.Visible = True
    End Sub

    ''' <summary>
    ''' Load runs before the first Activated, so the combos that SetFormLanguage fills there already
    ''' hold items when their SelectedIndex is set to 0 here.
    ''' </summary>
    Private Sub frmProcessorSchedules_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        If FirstTime Then
            If DEBUG_VERSION Then chkIRCode.Visible = True
            FirstTime = False
            ' Setting index 0 raises the type combo's change handler, which hides the controls
            ' that the manual type does not use.
            cboMacroType.SelectedIndex = 0
            cboTimeType.SelectedIndex = 0
            cboDependantFlagValue.SelectedIndex = 0

            ' Adds one entry for each processor input from 0 to 7, so ProcessorInputSettings must
            ' hold at least eight items. The entry index equals the InputNumber that is stored.
            For x As Integer = 0 To 7
                Dim i As clsProcessorInputSettings
                i = processor.ProcessorInputSettings.Item(x)
                cboInput.Items.Add(rm.GetString("N" & (x + 1).ToString) & " - " & i.Name)
            Next
            cboInput.SelectedIndex = 0
            cboVariableAndOr.SelectedIndex = 0
            ' Passing Nothing builds the variable tree with every variable shown as ignored.
            FillInVariables(Nothing)

            ' Rebuilds the list and selects the first macro, if there is one, which loads it into
            ' the controls.
            redrawMacros(0)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the variable tree with three root nodes, Flags, Labels and Numbers, each holding
    ''' one child for every processor-linked variable of that kind. Each child carries a
    ''' clsVariableCondition in its Tag. The tag starts as a fresh, empty condition shown as
    ''' ignored. It is replaced by the first entry in conditions with the same type and name, which
    ''' is then shown as "name is condition" with its group expanded.
    ''' </summary>
    Public Sub FillInVariables(ByVal conditions As ArrayList)
        'Fill in the flag variables (if any)
        Dim f As clsFlagVariable
        Dim l As clsTextVariable
        Dim nu As clsNumberVariable
        Dim n As TreeNode
        Dim c As clsVariableCondition

        treeVariables.Nodes.Clear()
        ' Root nodes use image 0, and the double-click handler relies on this to skip them. Child
        ' nodes use images 1, 2 and 3.
        n = treeVariables.Nodes.Add("_Flags", "Flags", 0, 0)
        n = treeVariables.Nodes.Add("_Labels", "Labels", 0, 0)
        n = treeVariables.Nodes.Add("_Numbers", "Numbers", 0, 0)

        For Each f In p.Flags
            If f.ProcessorLink Then
                n = treeVariables.Nodes("_Flags").Nodes.Add("F_" & f.ProcessorID.ToString, f.Name, 1, 1)
                c = New clsVariableCondition
                c.Name = f.Name
                c.TypeOfVariable = VariableType.Flag
                ' An empty Condition means the variable is ignored, and FillInTimedMacroFields
                ' keeps only non-empty ones.
                c.Condition = ""
                n.Tag = c
                n.Text = n.Text & " (ignored)"

                ' On a match, the tag becomes the object from conditions itself, so later edits
                ' made in the tree change that object.
                If Not conditions Is Nothing Then
                    For Each c In conditions
                        If c.TypeOfVariable = VariableType.Flag And c.Name = f.Name Then
                            n.Tag = c
                            n.Text = c.Name & " is " & c.Condition
                            n.Parent.Expand()
                            ' Only the first stored condition with a matching type and name is
                            ' used.
                            Exit For
                        End If
                    Next
                End If
            End If
        Next
        For Each l In p.Labels
            If l.ProcessorLink Then
                n = treeVariables.Nodes("_Labels").Nodes.Add("L_" & l.ProcessorID.ToString, l.Name, 2, 2)
                c = New clsVariableCondition
                c.Name = l.Name
                c.TypeOfVariable = VariableType.Label
                c.Condition = ""
                n.Tag = c
                n.Text = n.Text & " (ignored)"

                If Not conditions Is Nothing Then
                    For Each c In conditions
                        If c.TypeOfVariable = VariableType.Label And c.Name = l.Name Then
                            n.Tag = c
                            n.Text = c.Name & " is " & c.Condition
                            n.Parent.Expand()
                            Exit For
                        End If
                    Next
                End If
            End If
        Next
        For Each nu In p.Numbers
            If nu.ProcessorLink Then
                n = treeVariables.Nodes("_Numbers").Nodes.Add("N_" & nu.ProcessorID.ToString, nu.Name, 3, 3)
                c = New clsVariableCondition
                c.Name = nu.Name
                c.TypeOfVariable = VariableType.Number
                c.Condition = ""
                n.Tag = c
                n.Text = n.Text & " (ignored)"

                If Not conditions Is Nothing Then
                    For Each c In conditions
                        If c.TypeOfVariable = VariableType.Number And c.Name = nu.Name Then
                            n.Tag = c
                            n.Text = c.Name & " is " & c.Condition
                            n.Parent.Expand()
                            Exit For
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds every row from processor.TimedMacros in order and selects row selectedPos. It falls
    ''' back to row 0 when that position no longer exists, and selects nothing when the list is
    ''' empty.
    ''' </summary>
    Public Sub redrawMacros(ByVal selectedPos As Integer)
        Dim c As clsTimedMacro
        Dim l As ListViewItem

        lstSchedules.Items.Clear()
        For Each c In processor.TimedMacros
            l = lstSchedules.Items.Add("key", c.Name, "")
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            UpdateListItem(c, l)
            ' The update button becomes visible only once at least one macro is listed.
            cmdUpdate.Visible = True
        Next

        If lstSchedules.Items.Count > selectedPos Then
            lstSchedules.Items(selectedPos).Selected = True
        ElseIf lstSchedules.Items.Count > 0 Then
            lstSchedules.Items(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Loads every caption from the resource manager and refills the macro type and time type
    ''' combos. The item order of these combos defines the index values stored in each macro.
    ''' </summary>
    Sub SetFormLanguage()
        Me.Text = rm.GetString("String582")
        Label5.Text = rm.GetString("String582")
        Label2.Text = rm.GetString("Name")      'Name
        Label6.Text = rm.GetString("String583") 'Executed
        Label9.Text = rm.GetString("String584") 'Time:
        Label10.Text = rm.GetString("String585") 'Input
        Label4.Text = rm.GetString("String586") 'macro only valid

        chkMonday.Text = rm.GetString("String587")
        chkTuesday.Text = rm.GetString("String588")
        chkWednesday.Text = rm.GetString("String589")
        chkThu.Text = rm.GetString("String590")
        chkFriday.Text = rm.GetString("String591")
        chkSaturday.Text = rm.GetString("String592")
        chkSunday.Text = rm.GetString("String593")

        chkJanuary.Text = rm.GetString("String594")
        chkFebruary.Text = rm.GetString("String595")
        chkMarch.Text = rm.GetString("String596")
        chkApril.Text = rm.GetString("String597")
        chkMay.Text = rm.GetString("String598")
        chkJune.Text = rm.GetString("String599")
        chkJuly.Text = rm.GetString("String600")
        chkAugust.Text = rm.GetString("String601")
        chkSeptember.Text = rm.GetString("String602")
        chkOctober.Text = rm.GetString("String603")
        chkNovember.Text = rm.GetString("String604")
        chkDecember.Text = rm.GetString("String605")

        Label8.Text = rm.GetString("String606")
        chkIRCode.Text = rm.GetString("String607")
        cmdAdd.Text = rm.GetString("Add")
        cmdUpdate.Text = rm.GetString("Update")
        btnTestCommand.Text = rm.GetString("String608")
        Button1.Text = rm.GetString("Remove")
        Label7.Text = rm.GetString("String612")
        ColumnHeader1.Text = rm.GetString("Name")
        ColumnHeader2.Text = rm.GetString("Type")
        ColumnHeader3.Text = rm.GetString("Actions")

        cboMacroType.Items.Clear()
        ' This order must match the cases in cboMacroType_SelectedIndexChanged, where index 0 is
        ' manual, 2 repeated, 4 relative and 7 variable change.
        cboMacroType.Items.Add(rm.GetString("String709"))
        cboMacroType.Items.Add(rm.GetString("String710"))
        cboMacroType.Items.Add(rm.GetString("String711"))
        cboMacroType.Items.Add(rm.GetString("String712"))
        cboMacroType.Items.Add(rm.GetString("String713"))
        cboMacroType.Items.Add(rm.GetString("String714"))
        cboMacroType.Items.Add(rm.GetString("String715"))
        cboMacroType.Items.Add(rm.GetString("String1178"))

        cboTimeType.Items.Clear()
        cboTimeType.Items.Add(rm.GetString("String1135")) 'Absolute Time
        cboTimeType.Items.Add(rm.GetString("String1136")) 'After Sunset
        cboTimeType.Items.Add(rm.GetString("String1137")) 'Before Sunset
        cboTimeType.Items.Add(rm.GetString("String1138")) 'After Sunrise
        cboTimeType.Items.Add(rm.GetString("String1139")) 'Before Sunrise

        chkIRCodeLengthMatch.Text = rm.GetString("String1174")
    End Sub

    ''' <summary>
    ''' Moves controls that belong to different macro types onto shared positions, such as the day
    ''' picker onto the time type combo and the input combo onto the time row. The type handler
    ''' shows only one of these groups at a time.
    ''' </summary>
    Private Sub frmProcessorSchedules_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Undo.Clear()
        dtDay.Left = cboTimeType.Left
        dtDay.Top = cboTimeType.Top
        cboInput.Top = dtTime.Top
        Label10.Top = Label9.Top
        Label1.Top = Label9.Top
        cboVariableAndOr.Top = Label9.Top
        treeVariables.Top = Label9.Top + 30
        treeVariables.Left = cboVariableAndOr.Left
        ' Fills the combos now, so they hold items before Activated sets their selection.
        SetFormLanguage()
    End Sub

    ''' <summary>
    ''' Writes the controls back into the selected macro after the same checks as Add, and renames
    ''' project references to the macro when its name changes.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        If lstSchedules.Items.Count = 0 Or lstSchedules.SelectedItems.Count = 0 Then
            MessageBox.Show(rm.GetString("String13"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If

        If txtName.Text = "" Then
            MessageBox.Show(rm.GetString("String10"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If dtTime.Value.ToString("HH-mm-ss") = "00-00-00" AndAlso (cboMacroType.SelectedIndex = 2 Or cboMacroType.SelectedIndex = 4) Then
            MessageBox.Show(rm.GetString("String14"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Ensure the new name of the macro doesn't soon conflict with an existing macro
        Dim x As Integer = 0
        ' The selected row's index doubles as the collection index.
        Dim m As clsTimedMacro = processor.TimedMacros.Item(lstSchedules.SelectedItems(0).Index)
        Dim m2 As clsTimedMacro

        ' Uniqueness is checked against every other macro, and the selected macro is skipped by
        ' reference, so keeping its own name passes.
        For Each m2 In processor.TimedMacros
            If txtName.Text = m2.Name Then
                If m Is m2 Then Continue For
                MessageBox.Show(rm.GetString("String12"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next

        ' This must come after the name check, because it renames references across the project
        ' before storing the new name.
        FillInTimedMacroFields(m)
        UpdateListItem(m, lstSchedules.SelectedItems(0))

        MessageBox.Show(rm.GetString("String609"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Shows the flag value combo and its label only when a real dependent flag is chosen.
    ''' </summary>
    Private Sub butDependantFlags_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles butDependantFlags.TextChanged
        If butDependantFlags.Text = "None" Then
            Label7.Visible = False
            cboDependantFlagValue.Visible = False
        Else
            Label7.Visible = True
            cboDependantFlagValue.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default, then deletes the selected macro and redraws
    ''' the list. The row above the removed one is selected afterwards: removing row 3 selects row
    ''' 2, and removing row 0 selects the new row 0, which was row 1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If lstSchedules.Items.Count = 0 Or lstSchedules.SelectedItems.Count = 0 Then
            MessageBox.Show(rm.GetString("String13"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If

        If MessageBox.Show(rm.GetString("String610"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim selectedIndex As Integer = lstSchedules.SelectedIndices.Item(0) - 1
            If selectedIndex < 0 Then selectedIndex = 0
            processor.TimedMacros.RemoveAt(lstSchedules.SelectedIndices.Item(0))
            redrawMacros(selectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Resets the colours of every row to the list's own colours and paints the selected row light
    ''' blue with black text, then loads that macro into the controls. It runs on click,
    ''' double-click and selection change, and stops early when the list is empty or nothing is
    ''' selected.
    ''' </summary>
    Sub ClickedOnList()
        Dim x As Integer

        If lstSchedules.Items.Count = 0 Then Exit Sub

        For x = 0 To lstSchedules.Items.Count - 1
            Dim lvi As ListViewItem = lstSchedules.Items(x)
            lvi.BackColor = lstSchedules.BackColor
            lvi.ForeColor = lstSchedules.ForeColor

            lvi.SubItems(0).BackColor = lstSchedules.BackColor
            lvi.SubItems(0).ForeColor = lstSchedules.ForeColor
            lvi.SubItems(1).BackColor = lstSchedules.BackColor
            lvi.SubItems(1).ForeColor = lstSchedules.ForeColor
            lvi.SubItems(2).BackColor = lstSchedules.BackColor
            lvi.SubItems(2).ForeColor = lstSchedules.ForeColor
        Next

        If lstSchedules.SelectedItems.Count = 0 Then Exit Sub
        Dim selectedItem As ListViewItem = lstSchedules.SelectedItems.Item(0)
        selectedItem.BackColor = Color.LightBlue
        selectedItem.ForeColor = Color.Black
        selectedItem.SubItems(0).BackColor = Color.LightBlue
        selectedItem.SubItems(0).ForeColor = Color.Black
        selectedItem.SubItems(1).BackColor = Color.LightBlue
        selectedItem.SubItems(1).ForeColor = Color.Black
        selectedItem.SubItems(2).BackColor = Color.LightBlue
        selectedItem.SubItems(2).ForeColor = Color.Black

        UpdateCurrent()
    End Sub

    ''' <summary>
    ''' Loads the selected macro into the edit controls, reversing what FillInTimedMacroFields
    ''' stores.
    ''' </summary>
    Sub UpdateCurrent()
        If lstSchedules.SelectedItems.Count = 0 Then Exit Sub
        Dim c As clsTimedMacro = processor.TimedMacros.Item(lstSchedules.SelectedItems(0).Index)

        txtName.Text = c.Name
        ' Setting the type raises its change handler, which may reset dtTime to now or to
        ' midnight. The macro's own time is assigned further down so that this reset does not
        ' overwrite it.
        cboMacroType.SelectedIndex = c.MacroType
        chkIRCode.Checked = c.IRCodeEnabled
        txtIRCode.Text = c.IRCode
        chkIRCodeLengthMatch.Checked = c.IRCodeLengthMustMatch

        ' Changing the button text raises TextChanged, which shows or hides the flag value combo.
        butDependantFlags.Text = c.DependantFlag
        If c.DependantFlag = "" Then
            butDependantFlags.Text = "None"
            ToolTip1.SetToolTip(butDependantFlags, "None")
        Else
            butDependantFlags.Text = c.DependantFlag
            ToolTip1.SetToolTip(butDependantFlags, c.DependantFlag)
            If c.DependantFlagValue = True Then
                SetComboboxText(cboDependantFlagValue, "ON")
            Else
                SetComboboxText(cboDependantFlagValue, "OFF")
            End If
        End If

        dtTime.Value = c.MacroTime
        dtDay.Value = c.MacroDay
        cboTimeType.SelectedIndex = c.MacroTimeType
        cboInput.SelectedIndex = c.InputNumber
        If c.VariableConditionAllMustMatch = True Then
            cboVariableAndOr.SelectedIndex = 1
        Else
            cboVariableAndOr.SelectedIndex = 0
        End If
        ' The macro's stored condition objects become the tags of the matching tree nodes.
        FillInVariables(c.VariableConditions)

        ' Reads the seven-character day mask by position; a string shorter than seven characters
        ' makes Substring throw.
        If c.AllowedDays.Substring(0, 1) = "M" Then
            chkMonday.Checked = True
        Else
            chkMonday.Checked = False
        End If
        If c.AllowedDays.Substring(1, 1) = "T" Then
            chkTuesday.Checked = True
        Else
            chkTuesday.Checked = False
        End If
        If c.AllowedDays.Substring(2, 1) = "W" Then
            chkWednesday.Checked = True
        Else
            chkWednesday.Checked = False
        End If
        If c.AllowedDays.Substring(3, 1) = "T" Then
            chkThu.Checked = True
        Else
            chkThu.Checked = False
        End If
        If c.AllowedDays.Substring(4, 1) = "F" Then
            chkFriday.Checked = True
        Else
            chkFriday.Checked = False
        End If
        If c.AllowedDays.Substring(5, 1) = "S" Then
            chkSaturday.Checked = True
        Else
            chkSaturday.Checked = False
        End If
        If c.AllowedDays.Substring(6, 1) = "S" Then
            chkSunday.Checked = True
        Else
            chkSunday.Checked = False
        End If

        ' Same positional read of the twelve-character month mask, with January at position 0 and
        ' December at 11.
        If c.AllowedMonths.Substring(0, 1) = "J" Then
            chkJanuary.Checked = True
        Else
            chkJanuary.Checked = False
        End If
        If c.AllowedMonths.Substring(1, 1) = "F" Then
            chkFebruary.Checked = True
        Else
            chkFebruary.Checked = False
        End If
        If c.AllowedMonths.Substring(2, 1) = "M" Then
            chkMarch.Checked = True
        Else
            chkMarch.Checked = False
        End If
        If c.AllowedMonths.Substring(3, 1) = "A" Then
            chkApril.Checked = True
        Else
            chkApril.Checked = False
        End If
        If c.AllowedMonths.Substring(4, 1) = "M" Then
            chkMay.Checked = True
        Else
            chkMay.Checked = False
        End If
        If c.AllowedMonths.Substring(5, 1) = "J" Then
            chkJune.Checked = True
        Else
            chkJune.Checked = False
        End If
        If c.AllowedMonths.Substring(6, 1) = "J" Then
            chkJuly.Checked = True
        Else
            chkJuly.Checked = False
        End If
        If c.AllowedMonths.Substring(7, 1) = "A" Then
            chkAugust.Checked = True
        Else
            chkAugust.Checked = False
        End If
        If c.AllowedMonths.Substring(8, 1) = "S" Then
            chkSeptember.Checked = True
        Else
            chkSeptember.Checked = False
        End If
        If c.AllowedMonths.Substring(9, 1) = "O" Then
            chkOctober.Checked = True
        Else
            chkOctober.Checked = False
        End If
        If c.AllowedMonths.Substring(10, 1) = "N" Then
            chkNovember.Checked = True
        Else
            chkNovember.Checked = False
        End If
        If c.AllowedMonths.Substring(11, 1) = "D" Then
            chkDecember.Checked = True
        Else
            chkDecember.Checked = False
        End If
    End Sub

    Private Sub lstSchedules_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSchedules.Click
        ClickedOnList()
    End Sub

    ''' <summary>
    ''' Opens the action editor on the selected macro's action list. The macro's list is replaced by
    ''' the editor's only when the editor reports UndoUsed, and the row is then refreshed so its
    ''' action count is current.
    ''' </summary>
    Private Sub lstSchedules_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSchedules.DoubleClick
        ClickedOnList()

        If lstSchedules.Items.Count = 0 Then Exit Sub
        Dim f As New frmAction

        SetActionWindowDefaults(f)
        Dim c As clsTimedMacro = processor.TimedMacros.Item(lstSchedules.SelectedItems(0).Index)
        f.theActions = c.Actions
        f.ActionType = ActionClassTypes.TimedMacro
        f.project = p

        f.Caption = "Processor Macro Actions"
        f.ShowDialog()

        If f.UndoUsed Then c.Actions = f.theActions
        f.Dispose()

        UpdateListItem(c, lstSchedules.SelectedItems(0))
    End Sub

    Private Sub lstSchedules_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSchedules.Enter
    End Sub

    Private Sub lstSchedules_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSchedules.SelectedIndexChanged
        ClickedOnList()
    End Sub

    ''' <summary>
    ''' Shows only the controls that the chosen macro type uses, and resets the time for the types
    ''' that use one.
    ''' </summary>
    Private Sub cboMacroType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMacroType.SelectedIndexChanged

        Select Case cboMacroType.SelectedIndex
            Case 0 'Manual
                dtTime.Visible = False
                dtDay.Visible = False
                cboTimeType.Visible = False
                Label9.Visible = False
                Label10.Visible = False
                cboInput.Visible = False
                Label1.Visible = False
                treeVariables.Visible = False
                cboVariableAndOr.Visible = False

            Case 1 'Daily
                dtTime.Visible = True
                dtDay.Visible = False
                cboTimeType.Visible = True
                Label9.Visible = True
                Label10.Visible = False
                cboInput.Visible = False
                ' Daily and specific date types start from the current time.
                dtTime.Value = Date.Now
                Label1.Visible = False
                treeVariables.Visible = False
                cboVariableAndOr.Visible = False

            Case 3 'Specific Date/Time
                dtTime.Visible = True
                dtDay.Visible = True
                Label9.Visible = True
                cboTimeType.Visible = False
                Label10.Visible = False
                cboInput.Visible = False
                dtTime.Value = Date.Now
                Label1.Visible = False
                treeVariables.Visible = False
                cboVariableAndOr.Visible = False

            Case 2 'Repeated
                dtTime.Visible = True
                dtDay.Visible = False
                Label9.Visible = True
                cboTimeType.Visible = False
                Label10.Visible = False
                cboInput.Visible = False
                ' Repeated and relative types treat the time as a duration, so they start at zero.
                ' Add and Update refuse that value until a non-zero duration is entered.
                dtTime.Value = New DateTime(Date.Now.Year, Date.Now.Month, Date.Now.Day, 0, 0, 0)
                Label1.Visible = False
                treeVariables.Visible = False
                cboVariableAndOr.Visible = False

            Case 4 'Relative
                dtTime.Visible = True
                dtDay.Visible = False
                Label9.Visible = True
                cboTimeType.Visible = False
                Label10.Visible = False
                cboInput.Visible = False
                dtTime.Value = New DateTime(Date.Now.Year, Date.Now.Month, Date.Now.Day, 0, 0, 0)
                Label1.Visible = False
                treeVariables.Visible = False
                cboVariableAndOr.Visible = False

            Case 5, 6 'Input Activated / Input Deactivated
                dtTime.Visible = False
                dtDay.Visible = False
                Label9.Visible = False
                cboTimeType.Visible = False
                Label10.Visible = True
                cboInput.Visible = True
                Label1.Visible = False
                treeVariables.Visible = False
                cboVariableAndOr.Visible = False

            ' Only the variable type shows the condition tree and the and/or combo.
            Case 7 'Variable
                dtTime.Visible = False
                dtDay.Visible = False
                Label9.Visible = False
                cboTimeType.Visible = False
                Label10.Visible = False
                cboInput.Visible = False
                Label1.Visible = True
                treeVariables.Visible = True
                cboVariableAndOr.Visible = True
        End Select
    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    ''' <summary>
    ''' The IR code box and the length option appear only while IR codes are enabled. Activated
    ''' makes the checkbox itself visible when DEBUG_VERSION is set.
    ''' </summary>
    Private Sub chkIRCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIRCode.CheckedChanged
        If chkIRCode.Checked Then
            txtIRCode.Visible = True
            chkIRCodeLengthMatch.Visible = True
        Else
            txtIRCode.Visible = False
            chkIRCodeLengthMatch.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, builds the processor command that runs the selected macro by name and
    ''' sends it to the processor's IP address. The row text is the macro name, and the command uses
    ''' the same EXECUTE MACRO form that RenameMacro searches for.
    ''' </summary>
    Private Sub btnTestCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestCommand.Click
        Dim theCommand As String

        If lstSchedules.Items.Count = 0 Or lstSchedules.SelectedItems.Count = 0 Then
            MessageBox.Show(rm.GetString("String13"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If

        If MessageBox.Show(rm.GetString("String611"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            theCommand = GetProcessorCommandForApp("", 30, processor, "EXECUTE MACRO : " & lstSchedules.SelectedItems(0).Text)
        Else
            Exit Sub
        End If

        TestProcessorCommand(theCommand, processor.IPAddress)
    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lblMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub treeVariables_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles treeVariables.AfterSelect

    End Sub

    ''' <summary>
    ''' Edits the condition of a variable node through an input box that starts with the node's
    ''' current condition. Root group nodes, which use image 0, are skipped.
    ''' </summary>
    Private Sub treeVariables_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeVariables.NodeMouseDoubleClick
        If e.Node.ImageIndex = 0 Then Exit Sub

        Dim e1 As String
        Dim v As clsVariableCondition

        v = e.Node.Tag
        e1 = ""
        Select Case v.TypeOfVariable
            Case VariableType.Flag
                e1 = "ON" & vbCrLf & "OFF"
            Case VariableType.Label
                e1 = "power=on" & vbCrLf & "off"
            Case VariableType.Number
                e1 = "=10" & vbCrLf & ">5" & vbCrLf & "<3"
        End Select

        'Get the value for the flag
        Dim value As String = InputBox("Please enter the condition for the variable, or type ignore. Examples are:" & vbCrLf & vbCrLf & e1, v.Name, v.Condition)
        ' InputBox returns an empty string on Cancel, so an empty answer leaves the condition
        ' unchanged. Typing ignore turns into an empty value and clears it.
        If value = "" Then Exit Sub
        If value = "ignore" Then value = ""

        ' Any answer shorter than two characters clears the condition, so a single "5" becomes
        ' ignored.
        If value = "" Or value.Length < 2 Then
            v.Condition = ""
            e.Node.Text = v.Name & " (ignored)"
        Else
            Select Case v.TypeOfVariable
                Case VariableType.Flag
                    ' Flags accept only exactly ON or OFF, and any other answer leaves the node
                    ' unchanged.
                    If value = "ON" Or value = "OFF" Then
                        v.Condition = value
                        e.Node.Text = v.Name & " is " & value
                    End If
                Case VariableType.Label
                    v.Condition = value
                    e.Node.Text = v.Name & " is " & value
                Case VariableType.Number
                    ' Numbers need a leading =, > or <, so ">5" is kept while "10" clears the
                    ' condition.
                    If value.Substring(0, 1) = "=" Or value.Substring(0, 1) = ">" Or value.Substring(0, 1) = "<" Then
                        v.Condition = value
                        e.Node.Text = v.Name & " is " & value
                    Else
                        v.Condition = ""
                        e.Node.Text = v.Name & " (ignored)"
                    End If
            End Select
        End If
    End Sub
End Class
