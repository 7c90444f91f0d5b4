' The action lists of a project, its pages and buttons, edited with frmAction; database logging.
Public Class ActionTests
    ''' <summary>A project with a device, a flag, a label, a number and a log type to aim actions at.</summary>
    Private Shared Function ProjectToAct(main As frmMain, name As String) As clsProject
        ' Builds on the shared new-project helper and adds one item of each kind an action can
        ' point at, so every action type in frmAction has a target to pick. Each variable sits in
        ' the General group on processor 1.
        Dim p = VariableTests.NewProject(main, name)
        Dim tv As New clsDevice With {.Name = "TV"}
        tv.Commands.Add(New clsCommand With {.Name = "ON", .Group = "Commands", .Command = "P1"})
        p.Devices.Add(tv)
        p.Flags.Add(New clsFlagVariable With {.Name = "Night", .GroupName = "General", .ProcessorID = 1})
        p.Labels.Add(New clsTextVariable With {.Name = "Title", .GroupName = "General", .ProcessorID = 1})
        p.Numbers.Add(New clsNumberVariable With {.Name = "Level", .GroupName = "General", .ProcessorID = 1})
        ' Visit is the project's only log type, which is why the log action saved later targets it
        ' without a choice being made.
        p.DatabaseLogTypes.Add(New clsDatabaseLogType With {.Name = "Visit", .GroupName = "General"})
        Return p
    End Function

    <Fact>
    Public Sub EveryActionTypeIsStoredWithItsNumberAndShownAgain()
        Dim main = StartMain()
        Try
            Dim p = ProjectToAct(main, "Actions")
            Dim sound = Path.Combine(Path.GetDirectoryName(p.Filename), "ding.wav")
            ' A small file beside the project gives the sound action a real path to copy; the test
            ' later finds the copy in the project's _Files folder.
            File.WriteAllBytes(sound, {82, 73, 70, 70})
            Dim kinds As New List(Of String)
            VariableTests.InDialog(Of frmAction)(AddressOf main.ButtonItem70.RaiseClick,
                Sub(f)
                    ' Walks the action-type combo from top to bottom, so the combo's order decides
                    ' which type each Case sets up. The delay is set to the row index so each
                    ' stored action differs.
                    For i = 0 To f.cboActionList.Items.Count - 1
                        kinds.Add(f.cboActionList.Items(i))
                        f.cboActionList.SelectedIndex = i
                        f.delayInput.Value = i
                        Select Case i
                            Case 0
                                ' Row 0 needs a command picked through the command selector. Node
                                ' 1 of its tree holds the TV device added above and its first
                                ' child is ON, which is stored as Target TV and CommandName ON
                                ' with an empty Command.
                                VariableTests.InDialog(Of frmSelectCommand)(AddressOf f.butCommand.PerformClick,
                                    Sub(s)
                                        s.treeCommands.SelectedNode = s.treeCommands.Nodes(1).Nodes(0)
                                        s.btnSave.PerformClick()
                                    End Sub)
                            Case 2 : f.cboLabelData.Text = "Hello"
                            Case 3, 4, 13 : f.txtCommand.Text = "50"
                            Case 5 : f.cboPages.SelectedIndex = 1
                            Case 7 : f.cboNumberData.Text = "[+]"
                            Case 10
                                f.OpenFileDialog1.FileName = sound
                                ' The file dialog's answer is arranged before the click that opens
                                ' it, with FileName already pointing at the sound file.
                                AcceptNextFileDialog()
                                f.btnChooseSound.PerformClick()
                            Case 14 : f.txtCommand.Text = "{Level}"
                        End Select
                        ' Button4 appends the current settings as a new row, so by the end the
                        ' list holds one action per type, in combo order.
                        f.Button4.PerformClick()
                    Next
                    f.btnSave.PerformClick()
                End Sub)
            Assert.Equal(15, kinds.Count)
            Assert.Equal("Log to Database", kinds(14))
            Dim types = p.StartupActions.Cast(Of clsAction).Select(Function(a) CInt(a.Type)).ToArray()
            ' The stored type numbers follow the combo rows except the last. Row 14, Log to
            ' Database, is stored as 16, so no row gives 15.
            Assert.Equal({1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 16}, types)
            Dim first As clsAction = p.StartupActions(0)
            Assert.Equal({"TV", "ON", ""}, {first.Target, first.CommandName, first.Command})
            Assert.True(File.Exists(p.Filename & "_Files/ding.wav"))
            ' Row 14 is the log action; with Visit as the only log type, Visit becomes its target.
            Assert.Equal("Visit", CType(p.StartupActions(14), clsAction).Target)

            ' Each row clicked loads back as the type it was saved with.
            VariableTests.InDialog(Of frmAction)(AddressOf main.ButtonItem70.RaiseClick,
                Sub(f)
                    ' Row 0 is visited last so that every selection moves the combo away from the
                    ' type chosen just before. Each row must set the combo back to its own index.
                    For Each i In {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 0}
                        f.listActions.Items(i).Selected = True
                        Assert.Equal(i, f.cboActionList.SelectedIndex)
                    Next
                    f.btnSave.PerformClick()
                End Sub)
        Finally
            main.Dispose()
        End Try
    End Sub
    <Fact>
    Public Sub WakeUpActionsAreTypedUpdatedReorderedAndRemoved()
        Dim main = StartMain()
        Try
            Dim p = ProjectToAct(main, "WakeUp")
            ' ButtonItem121 opens frmAction on the wake-up list, which is the list asserted
            ' afterwards.
            VariableTests.InDialog(Of frmAction)(AddressOf main.ButtonItem121.RaiseClick,
                Sub(f)
                    f.cboActionList.SelectedIndex = 0
                    f.txtCommand.Text = "PWR"
                    f.delayInput.Value = 1.5D
                    f.Button4.PerformClick()
                    f.cboActionList.SelectedIndex = 1
                    ' Index 3 of the flag's command combo is stored as the CommandName Toggle,
                    ' checked at the end.
                    f.cboDeviceCommands.SelectedIndex = 3
                    f.Button4.PerformClick()
                    f.cboActionList.SelectedIndex = 14
                    f.Button4.PerformClick()
                    f.listActions.Items(0).Selected = True
                    f.txtCommand.Text = "PWR2"
                    ' Button5 rewrites the selected row in place rather than adding one.
                    f.Button5.PerformClick()
                    f.listActions.Items(2).Selected = True
                    f.btnOrderUp.PerformClick()
                    ' The flag row, then the log row: the flag picker keeps its flag.
                    f.listActions.Items(2).Selected = True
                    f.listActions.Items(1).Selected = True
                    f.cboActionList.SelectedIndex = 1
                    f.Button4.PerformClick()
                    ' The new row shows the flag combo still held Night after passing through the
                    ' log row.
                    Assert.Equal("Night", CType(p.WakeUpActions(3), clsAction).Target)
                    f.listActions.Items(3).Selected = True
                    ' Button3 removes the selected row, leaving the three rows checked below.
                    f.Button3.PerformClick()
                    f.btnSave.PerformClick()
                End Sub)
            ' Trace: after adding, the rows are SendCommand, flag, log. Button5 turns row 0's
            ' command into PWR2, and btnOrderUp moves log above flag. The flag row added at index
            ' 3 is then removed. The 1.5 delay stays on every row, and the empty Command of the
            ' log and flag rows gives the double spaces.
            Assert.Equal("SendCommand TV PWR2 1.5,LogToDatabase Visit  1.5,SendVirtualCommand Night  1.5",
                         String.Join(",", p.WakeUpActions.Cast(Of clsAction).Select(Function(a) a.Type.ToString() & " " & a.Target & " " & a.Command & " " & a.Delay)))
            ' A command typed into txtCommand is recorded with the CommandName Enter Manually.
            Assert.Equal({"Enter Manually", "Toggle"}, {CType(p.WakeUpActions(0), clsAction).CommandName, CType(p.WakeUpActions(2), clsAction).CommandName})
        Finally
            main.Dispose()
        End Try
    End Sub
    <Fact>
    Public Sub PageLoadAndButtonActionsGoIntoTheirOwnLists()
        Dim main = StartMain()
        Try
            Dim p = ProjectToAct(main, "Buttons")
            Dim home As clsPage = p.Pages(0)
            ' Clicking the portrait node of the current project opens its first page, so the load
            ' actions saved through ButtonItem72 land in home.StartupActions.
            Dim portrait = main.treeProjects.Nodes("P" & PadDesigner.modGeneral.CurrentProjectID).Nodes.Find("O0", True).Single()
            RaiseOn(main.treeProjects, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(portrait, MouseButtons.Left, 1, 0, 0))
            VariableTests.InDialog(Of frmAction)(AddressOf main.ButtonItem72.RaiseClick,
                Sub(f)
                    f.cboActionList.SelectedIndex = 7
                    f.cboNumberData.Text = "[+]"
                    f.chkRepeat.Checked = True
                    ' With chkRepeat set, the numeric value is kept as RepeatSeconds, 5.0.
                    f.numRepeat.Value = 5
                    f.Button4.PerformClick()
                    f.btnSave.PerformClick()
                End Sub)
            Assert.Equal(5.0, CType(home.StartupActions(0), clsAction).RepeatSeconds)

            ' A button placed on the page, as a drop from the object bar places it, then clicked.
            main.ButtonItem9.RaiseClick()
            ' The object is created at 10,10, sized 100 by 50. It is added to the page before
            ' AddObjectToPanel, so the index passed, Count - 1, is its position in Objects.
            Dim o = main.CreatePageObject(10, 10, "", 100, 50, p.Filename, "Go", True)
            o.PortraitVisible = True
            home.Objects.Add(o)
            Dim b = main.AddObjectToPanel(main.docBar.SelectedDockContainerItem.Control, o, True, home.Objects.Count - 1, 10, 10, PadDesigner.modGeneral.CurrentProjectID, 0, True)
            ' A press and release over the new control selects it, so the ribbon's action buttons
            ' work on it.
            RaiseOn(b, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            RaiseOn(b, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            For Each item In {main.btnPushActions, main.btnReleaseActions, main.btnGestureActions}
                VariableTests.InDialog(Of frmAction)(AddressOf item.RaiseClick,
                    Sub(f)
                        ' The class combo is set only when shown. Index 1 in the gesture dialog
                        ' ends up as SwipeDown in list 3.
                        If f.cboActionClass.Visible Then f.cboActionClass.SelectedIndex = 1
                        f.cboActionList.SelectedIndex = 5
                        f.Button4.PerformClick()
                        f.btnSave.PerformClick()
                    End Sub)
            Next
            ' The action lists are indexed by class. List 1 gets the push action as Press, list 0
            ' the release action as Release, list 3 the gesture as SwipeDown, and list 2 stays
            ' empty.
            Assert.Equal({1, 1, 0, 1}, {o.Actions(1).Count, o.Actions(0).Count, o.Actions(2).Count, o.Actions(3).Count})
            Assert.Equal({ActionClassTypes.Press, ActionClassTypes.Release, ActionClassTypes.SwipeDown},
                         {CType(o.Actions(1)(0), clsAction).ActionClassType, CType(o.Actions(0)(0), clsAction).ActionClassType, CType(o.Actions(3)(0), clsAction).ActionClassType})
            ' The gesture button's caption starts with its action count.
            Assert.StartsWith("1 ", main.btnGestureActions.Text)
        Finally
            main.Dispose()
        End Try
    End Sub
    <Fact>
    Public Sub LogTypesAndDatabaseSettingsAreKeptInTheProject()
        Dim main = StartMain()
        Try
            Dim p = VariableTests.NewProject(main, "Logging")
            VariableTests.InDialog(Of frmDatabaseLogTypes)(AddressOf main.ButtonItem126.RaiseClick,
                Sub(f)
                    Dim tree = f.treeFlags
                    ' Button3 adds a group, named Doors. After the first group is selected, each
                    ' Button2 adds a type under it: Entry, then Leave, then one whose edit ends
                    ' empty and so keeps the name New Type 0.
                    f.Button3.PerformClick()
                    EndEdit(tree, "Doors")
                    tree.SelectedNode = tree.Nodes(0)
                    f.Button2.PerformClick()
                    EndEdit(tree, "Entry")
                    f.Button2.PerformClick()
                    EndEdit(tree, "Leave")
                    f.Button2.PerformClick()
                    EndEdit(tree, "")
                    ' Dragging Leave onto the Doors node moves it into that group, giving the
                    ' names and groups asserted below.
                    VariableTests.Drag(tree, tree.Nodes(0).Nodes(1), tree.Nodes(1))
                    f.btnExit.PerformClick()
                End Sub)
            Assert.Equal("Entry@General,Leave@Doors,New Type 0@General", String.Join(",", p.DatabaseLogTypes.Cast(Of clsDatabaseLogType).Select(Function(t) t.Name & "@" & t.GroupName)))

            ' Picked for a start-up action, then renamed and kept while in use.
            VariableTests.InDialog(Of frmAction)(AddressOf main.ButtonItem70.RaiseClick,
                Sub(f)
                    f.cboActionList.SelectedIndex = 14
                    VariableTests.InDialog(Of frmDatabaseLogTypes)(AddressOf f.butDatabaseLogTypes.PerformClick,
                        Sub(s)
                            ' Nodes(1).Nodes(0) is Leave in Doors; leaving the dialog with it
                            ' selected makes it the action's target.
                            s.treeFlags.SelectedNode = s.treeFlags.Nodes(1).Nodes(0)
                            s.btnExit.PerformClick()
                        End Sub)
                    f.Button4.PerformClick()
                    f.btnSave.PerformClick()
                End Sub)
            Dim a As clsAction = p.StartupActions(0)
            Assert.Equal({"LogToDatabase", "Leave"}, {a.Type.ToString(), a.Target})
            VariableTests.InDialog(Of frmDatabaseLogTypes)(AddressOf main.ButtonItem126.RaiseClick,
                Sub(f)
                    Dim tree = f.treeFlags
                    tree.SelectedNode = tree.Nodes(1).Nodes(0)
                    ' Renaming through Button4 also changes the Target of the action already
                    ' saved, the same object a. Button1 then tries to remove the type and is
                    ' refused while a start-up action uses it.
                    f.Button4.PerformClick()
                    EndEdit(tree, "Exit")
                    AnswerMessage(DialogResult.Yes)
                    f.Button1.PerformClick()
                    f.btnExit.PerformClick()
                End Sub)
            Assert.Equal("Exit", a.Target)
            Assert.Contains("Cannot remove - log type is currently in use in an action when the app starts", Messages)

            VariableTests.InDialog(Of frmDatabaseSettings)(AddressOf main.ButtonItem127.RaiseClick,
                Sub(f)
                    f.txtDatabaseName.Text = "panel"
                    f.txtDatabaseUsername.Text = "logger"
                    f.txtLogScriptLocation.Text = "http://127.0.0.1/log.php"
                    f.chkEnable.Checked = True
                    ' The first save is tried without a password and is refused with the message
                    ' checked below; the second, with every field filled, is kept.
                    f.Button1.PerformClick()
                    f.txtDatabasePassword.Text = "secret"
                    f.Button1.PerformClick()
                End Sub)
            Assert.Contains("You must enter a value for each field", Messages)

            ' ButtonItem4 has to write the project, because the reopened copy in a new main form
            ' is expected to hold the settings and log types.
            main.ButtonItem4.RaiseClick()
            main.Dispose()
            main = StartMain()
            main.OpenProjectFile(p.Filename)
            Dim p2 As clsProject = PadDesigner.modGeneral.Projects(0)
            Assert.Equal({"panel", "logger", "secret", "http://127.0.0.1/log.php"}, {p2.DatabaseName, p2.DatabaseUsername, p2.DatabasePassword, p2.DatabaseLogScriptLocation})
            Assert.True(p2.DatabaseLoggingEnabled)
            Assert.Equal("Entry,Exit,New Type 0", String.Join(",", p2.DatabaseLogTypes.Cast(Of clsDatabaseLogType).Select(Function(t) t.Name)))
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
