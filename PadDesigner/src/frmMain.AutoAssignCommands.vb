' Handles ribbon actions on the main designer form. These clear a button's selected-state image,
' toggle project display flags, open the registration and database dialogs, and find or fill
' buttons on the current page that have no send-command actions. The highlight and auto-assign
' paths walk the same structure: visible dock bars, then the one container whose PageInfo tag
' matches the current project, page and orientation, then each visible control, whose
' PageObjectInfo tag locates its clsPageObject in Projects. Auto-assign reads its choices from a
' dialog, stores a page copy for undo, and adds a SendCommand action to each button whose filter
' text matches exactly one command. A helper fills a processor device with relay, COM and IR port
' groups and relay commands.
Imports System.Net.Mail
Imports System.Text
Imports clsIRDatabase
Imports System.Text.RegularExpressions
Imports QRCode
Imports QRCode.QRCodeEncoder
Imports System.Runtime.InteropServices
Imports System.Data.SQLite
Imports Renci.SshNet
Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Looks up the model object through the selected control's tag, clears its selected-state
    ''' image, resets the toggle, then rebuilds the control from the changed model.
    ''' </summary>
    Private Sub ButtonItem122_Click(sender As Object, e As EventArgs) Handles ButtonItem122.Click

        ' Only Yes acts; No and Cancel both leave everything unchanged.
        If MessageBox.Show(rm.GetString("String429"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim pgInfo As PageObjectInfo = CurrentlySelectedButton.Tag
            Dim myReturnObject As clsPageObject = Projects(pgInfo.ProjectID).pages(pgInfo.PageID).objects(pgInfo.ObjectID)
            myReturnObject.SelectedImage_Filename = ""
            btnShowSelectedState.Checked = False
            btnShowSelectedState.Text = rm.GetString("String180")

            'reconfigure the button based on the new profile
            ConfigurePageObject(CurrentlySelectedButton, myReturnObject, pgInfo.ProjectID, False, False)
            ' Refreshes the grid row, otherwise the grid keeps showing the old filename.
            AdvPropertyGrid1.UpdatePropertyValue("SelectedImage_Filename")
        End If

    End Sub

    Private Sub chkHideStatusBar_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkHideStatusBar.CheckedChanged
        ' While NotLoaded is True, changes to the checkbox are ignored and not copied into the
        ' project.
        If Me.NotLoaded = True Then Exit Sub

        Projects(CurrentProjectID).hidestatusbar = chkHideStatusBar.Checked
    End Sub

    Private Sub btnMakeProjectFitScreen_Click(sender As Object, e As EventArgs) Handles btnMakeProjectFitScreen.Click
        If Me.NotLoaded = True Then Exit Sub

        ' The button toggles its own Checked state on each click and then mirrors it into the
        ' project, with the caption following the new state.
        Me.btnMakeProjectFitScreen.Checked = Not Me.btnMakeProjectFitScreen.Checked
        Projects(CurrentProjectID).makeprojectfitscreen = Me.btnMakeProjectFitScreen.Checked
        If Me.btnMakeProjectFitScreen.Checked = True Then
            btnMakeProjectFitScreen.Text = rm.GetString("Enabled")
        Else
            btnMakeProjectFitScreen.Text = rm.GetString("Disabled")
        End If
    End Sub

    Private Sub ButtonItem123_Click(sender As Object, e As EventArgs) Handles ButtonItem123.Click

        ' ShowDialog does not dispose a form when it closes, so it is disposed here.
        Dim f As New frmRegisterSoftware
        f.ShowDialog()
        f.Dispose()

    End Sub

    ''' <summary>
    ''' Marks with a border every button on the current page that has no SendCommand action in any
    ''' of its eight action lists. It returns at once when no page is selected (-1).
    ''' </summary>
    Private Sub ButtonItem124_Click(sender As Object, e As EventArgs) Handles ButtonItem124.Click
        If CurrentPageID = -1 Then Exit Sub
        Dim myProject As clsProject = Projects(CurrentProjectID)
        Dim myPage As clsPage = myProject.Pages(CurrentPageID)
        Dim myaction As clsAction

        Dim changed As Boolean = False
        ' Earlier highlights are cleared first so only this run's results remain visible.
        ClearObjectHighlighting(False)
        For Each bar As DevComponents.DotNetBar.Bar In DotNetBarManager1.Bars
            If bar.Visible Then
                For Each container As DevComponents.DotNetBar.DockContainerItem In bar.Items
                    If container.Visible Then
                        Dim info As PageInfo = container.Tag
                        ' Only the container showing the current page in the current orientation
                        ' is processed.
                        If info.ProjectID = CurrentProjectID And info.PageID = CurrentPageID And info.Portrait = CurrentPageOrientationPortrait Then
                            Dim groupbox As PictureBox = container.Control.Controls("GROUPOBJECTBOX")
                            Dim mov As Integer = 0 - container.Control.Controls("LIMIT").Left
                            For Each c As Object In container.Control.Controls
                                ' Helper controls and hidden controls are skipped; every other
                                ' control must carry a PageObjectInfo tag. Members are late-bound
                                ' because c is typed Object.
                                If c.name = "BORDER" Or c.name = "LIMIT" Or c.name = "GROUPOBJECTBOX" Or c.visible = False Then Continue For
                                Dim pginfo As PageObjectInfo = c.tag

                                Dim myobject As clsPageObject = Projects(pginfo.ProjectID).Pages(pginfo.PageID).Objects(pginfo.ObjectID)

                                'looking for objects with commands in them
                                Dim foundCommands As Boolean = False
                                ' The inner Exit For leaves only the action list, so the outer
                                ' check is needed to stop scanning the remaining lists once one
                                ' SendCommand is found.
                                For p As Integer = 0 To 7
                                    For Each myaction2 As clsAction In myobject.Actions(p)
                                        If myaction2.Type = ActionTypes.SendCommand Then foundCommands = True : Exit For
                                    Next
                                    If foundCommands = True Then Exit For
                                Next

                                ' Only buttons are marked; other object types are ignored even
                                ' without commands.
                                If foundCommands = False And myobject.ObjectType = PageObjectType.Object_Button Then
                                    c.FlatAppearance.BorderSize = 1
                                    c.FlatAppearance.BorderColor = colorObjectHighlight.SelectedColor
                                    changed = True
                                End If


                            Next
                            ' Leaves both outer loops once the matching container is done, so at
                            ' most one container is handled.
                            GoTo HighlightDone
                        End If
                    End If
                Next
            End If
        Next
HighlightDone:

        ' The notice appears only when no button was marked.
        If changed = False Then MessageBox.Show(rm.GetString("String430"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Stores the filter text on the selected object as it is typed; nothing happens before loading
    ''' ends or with no selection.
    ''' </summary>
    Private Sub txtAutoAssignFilter_TextChanged(sender As Object, e As EventArgs) Handles txtAutoAssignFilter.TextChanged
        If Me.NotLoaded = True Then Exit Sub
        If Me.CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim pgInfo As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim myReturnObject As clsPageObject = Projects(pgInfo.ProjectID).pages(pgInfo.PageID).objects(pgInfo.ObjectID)
        myReturnObject.AutoAssignCommandFilter = txtAutoAssignFilter.Text

    End Sub


    ''' <summary>
    ''' Adds a SendCommand action to buttons on the current page whose filter text picks out a
    ''' single command in the chosen device folder. Buttons that already send a command are skipped
    ''' unless append mode is chosen in the dialog.
    ''' </summary>
    Public Sub AutoAssignCommandsToHighlightedButtons()
        Dim deviceName As String
        Dim CommandFolderName As String
        Dim CommandDelay As Double
        Dim AppendCommands As Boolean
        Dim DependentFlag As String
        Dim DependentFlagValue As Boolean

        If CurrentPageID = -1 Then Exit Sub

        Dim f As New frmSelectDeviceCommandFolder
        f.p = Projects(CurrentProjectID)
        f.ShowAdvancedOptions = True
        ' The dialog's return values are read after it closes and before it is disposed.
        f.ShowDialog()

        deviceName = f.ReturnDeviceName
        CommandFolderName = f.ReturnCommandFolder
        CommandDelay = f.ReturnCommandDelay
        AppendCommands = f.ReturnAppendCommands
        DependentFlag = f.ReturnDependentFlag
        DependentFlagValue = f.ReturnDependentFlagValue
        f.Dispose()

        ' An empty device or folder name ends the method before any undo record or change is made.
        If deviceName = "" Or CommandFolderName = "" Then Exit Sub

        'for each button on the page and subpages (if enabled)
        'see if the button contains the text defined in the autoassign filter
        'if so, sent that command

        Dim alCommands As New ArrayList
        ' The loop does not stop at a match, so if several devices share the name the last one's
        ' commands are used. If none matches, the list stays empty and no action is added.
        For Each devs As clsDevice In Projects(CurrentProjectID).devices
            If devs.Name = deviceName Then
                alCommands = devs.Commands
            End If
        Next
        Dim myProject As clsProject = Projects(CurrentProjectID)
        Dim myPage As clsPage = myProject.Pages(CurrentPageID)
        Dim myaction As clsAction
        Dim cmd As clsCommand

        Dim totalcount As Integer = 0
        ' The whole page is copied before any change so one undo restores every assignment. The
        ' page id goes into UndoObjectID because the undo type is Page. The record is stored even
        ' when nothing is assigned.
        Undo.UndoProjectID = CurrentProjectID
        Undo.UndoObjectID = CurrentPageID
        Undo.UndoType = UndoTypes.Page
        Undo.UndoObject = myPage.Copy(True)
        Undo.UndoDateTime = Now()
        Undo.UndoDescription = rm.GetString("String1127")

        ClearObjectHighlighting(False)
        For Each bar As DevComponents.DotNetBar.Bar In DotNetBarManager1.Bars
            If bar.Visible Then
                For Each container As DevComponents.DotNetBar.DockContainerItem In bar.Items
                    If container.Visible Then
                        Dim info As PageInfo = container.Tag
                        If info.ProjectID = CurrentProjectID And info.PageID = CurrentPageID And info.Portrait = CurrentPageOrientationPortrait Then
                            Dim groupbox As PictureBox = container.Control.Controls("GROUPOBJECTBOX")
                            Dim mov As Integer = 0 - container.Control.Controls("LIMIT").Left
                            For Each c As Object In container.Control.Controls
                                If c.name = "BORDER" Or c.name = "LIMIT" Or c.name = "GROUPOBJECTBOX" Or c.visible = False Then Continue For
                                Dim pginfo As PageObjectInfo = c.tag

                                Dim myobject As clsPageObject = Projects(pginfo.ProjectID).Pages(pginfo.PageID).Objects(pginfo.ObjectID)

                                'looking for objects with commands in them
                                Dim foundCommands As Boolean = False
                                For p As Integer = 0 To 7
                                    For Each myaction2 As clsAction In myobject.Actions(p)
                                        If myaction2.Type = ActionTypes.SendCommand Then foundCommands = True : Exit For
                                    Next
                                    If foundCommands = True Then Exit For
                                Next

                                ' Append mode treats a button that already sends a command as if
                                ' it had none, so it can receive another.
                                If foundCommands = True And AppendCommands = True Then foundCommands = False

                                ' A button with an empty filter is never assigned.
                                If foundCommands = False And myobject.ObjectType = PageObjectType.Object_Button And myobject.AutoAssignCommandFilter <> "" Then
                                    'look for commands which contain the AutoAssignCommandFilter for this object


                                    Dim cmdname As String = ""
                                    ' Counts matching commands in the chosen folder with a
                                    ' case-sensitive Contains. With filter "Vol", "Vol Up" and
                                    ' "Vol Down" give a count of 2 and the button is skipped; with
                                    ' filter "Vol Up" the count is 1 and that command is used.
                                    Dim cmdcount As Integer = 0
                                    For Each cmd In alCommands
                                        If cmd.Name.Contains(myobject.AutoAssignCommandFilter) And cmd.Group = CommandFolderName Then
                                            cmdcount = cmdcount + 1
                                            cmdname = cmd.Name
                                        End If
                                    Next
                                    If cmdcount = 1 Then
                                        Dim list As ArrayList
                                        ' The checkbox selects action list 1 with a Press action
                                        ' or list 0 with a Release action; the list and the action
                                        ' type must agree.
                                        If chkCommandDragToPushEvent.Checked = True Then
                                            list = myobject.Actions.Item(1)
                                        Else
                                            list = myobject.Actions.Item(0)
                                        End If


                                        myaction = New clsAction
                                        If chkCommandDragToPushEvent.Checked = True Then
                                            myaction.ActionClassType = ActionClassTypes.Press
                                        Else
                                            myaction.ActionClassType = ActionClassTypes.Release
                                        End If
                                        myaction.Type = ActionTypes.SendCommand
                                        myaction.CommandName = cmdname
                                        myaction.Target = deviceName
                                        myaction.Delay = CommandDelay
                                        ' "NONE" in any letter case means no dependency, so the
                                        ' flag fields are left at their defaults.
                                        If DependentFlag.ToUpper <> "NONE" Then
                                            myaction.DependantFlag = DependentFlag
                                            myaction.DependantFlagValue = DependentFlagValue
                                        End If
                                        ' The list is the object's own action list, so adding to
                                        ' it changes the page object directly.
                                        list.Add(myaction)
                                        totalcount = totalcount + 1
                                    End If
                                End If
                            Next
                            ' Like the highlight routine, only the first matching container is
                            ' processed.
                            GoTo AssignDone
                        End If
                    End If
                Next
            End If
        Next
AssignDone:

        ' The count is reported even when it is zero.
        MessageBox.Show(totalcount.ToString & " " & rm.GetString("String431"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ButtonItem125_Click(sender As Object, e As EventArgs) Handles ButtonItem125.Click
        AutoAssignCommandsToHighlightedButtons()
    End Sub

    Private Sub ButtonItem36_Click(sender As Object, e As EventArgs) Handles ButtonItem36.Click
    End Sub


    ''' <summary>
    ''' Both dialogs below need a current project, so a warning is shown and nothing opens when
    ''' there is none.
    ''' </summary>
    Private Sub ButtonItem126_Click(sender As Object, e As EventArgs) Handles ButtonItem126.Click
        If Projects.Count = 0 Or CurrentProjectID = -1 Then
            MessageBox.Show(rm.GetString("String432"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim f As New frmDatabaseLogTypes
        f.p = Projects(CurrentProjectID)
        ' Defaults are applied before ShowDialog so the window opens with them.
        SetLogTypeWindowDefaults(f)
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ButtonItem127_Click(sender As Object, e As EventArgs) Handles ButtonItem127.Click
        If Projects.Count = 0 Or CurrentProjectID = -1 Then
            MessageBox.Show(rm.GetString("String432"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim f As New frmDatabaseSettings
        f.p = Projects(CurrentProjectID)
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ButtonItem27_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Refused on subpages. Otherwise the listed ribbon items are unchecked so only ButtonItem27
    ''' shows checked, and chkRetina is hidden.
    ''' </summary>
    Private Sub ButtonItem27_Click_1(sender As Object, e As EventArgs) Handles ButtonItem27.Click
        If CurrentPageID = -1 Then Exit Sub
        Dim myPage As clsPage = Projects(CurrentProjectID).pages(CurrentPageID)
        If myPage.Subpage = True Then
            MessageBox.Show(rm.GetString("String433"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        chkRetina.Visible = False



        ButtonItem119.Checked = False
        ButtonItem151.Checked = False
        ButtonItem8.Checked = False
        ButtonItem9.Checked = False
        ButtonItem10.Checked = False
        ButtonItem11.Checked = False
        ButtonItem47.Checked = False
        ButtonItem85.Checked = False
        ButtonItem27.Checked = True

        MessageBox.Show(rm.GetString("String434"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Reuses the device's first command group by renaming it "Relays", so d.CommandGroups must
    ''' already hold at least one group. The default is 4 relays and 4 COM groups; JalneRo_CentroC
    ''' gets 12 relays and no COM groups. Sixteen IR groups are always added.
    ''' </summary>
    Public Sub AddProcessorCommandGroups(ByVal d As clsDevice)
        '//add groups here

        Dim nextGroup As clsCommandGroup = d.CommandGroups(0)
        nextGroup.Name = "Relays"
        Dim myCmd As clsCommand
        Dim relayCount As Integer = 4
        Dim comPortCount As Integer = 4
        If d.DeviceType = DeviceTypes.JalneRo_CentroC Then
            relayCount = 12
            comPortCount = 0
        End If

        ' All close commands are added before any open command. For relay 3, JalneRo_Processor
        ' gives "R3C" and JalneRo_CentroC gives "$RC 03". Other device types still get the named
        ' command, with its Command text left unset.
        For i As Integer = 1 To relayCount
            myCmd = New clsCommand
            myCmd.Name = rm.GetString("Relay") & " " & i.ToString & " " & rm.GetString("Close")
            If d.DeviceType = DeviceTypes.JalneRo_Processor Then
                myCmd.Command = "R" & i.ToString & "C"
            ElseIf d.DeviceType = DeviceTypes.JalneRo_CentroC Then
                myCmd.Command = "$RC " & i.ToString("00")
            End If
            myCmd.Group = "Relays"
            d.Commands.Add(myCmd)
        Next

        ' Same pattern for opening: relay 3 gives "R3O" or "$RO 03".
        For i As Integer = 1 To relayCount
            myCmd = New clsCommand
            myCmd.Name = rm.GetString("Relay") & " " & i.ToString & " " & rm.GetString("Open")
            If d.DeviceType = DeviceTypes.JalneRo_Processor Then
                myCmd.Command = "R" & i.ToString & "O"
            ElseIf d.DeviceType = DeviceTypes.JalneRo_CentroC Then
                myCmd.Command = "$RO " & i.ToString("00")
            End If
            myCmd.Group = "Relays"
            d.Commands.Add(myCmd)
        Next

        For i As Integer = 1 To comPortCount
            nextGroup = New clsCommandGroup

            ' Names are padded to two digits and end in a space, for example "COM Port 01 ".
            ' Command folders are matched by exact string equality, so the space is part of the
            ' name.
            nextGroup.Name = "COM Port " & i.ToString("00") & " "
            d.CommandGroups.Add(nextGroup)
        Next


        ' IR groups "IR Port 01 " through "IR Port 16 " are added for every device type, after any
        ' COM groups.
        For i As Integer = 1 To 16
            nextGroup = New clsCommandGroup

            nextGroup.Name = "IR Port " & i.ToString("00") & " "
            d.CommandGroups.Add(nextGroup)
        Next
    End Sub

End Class
