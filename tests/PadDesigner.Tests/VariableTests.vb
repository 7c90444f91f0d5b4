' Flags, labels and numbers of a project made with the program, through their setup dialogs.
Public Class VariableTests
    ''' <summary>A blank tablet project made by the start-up screen in a fresh folder, open in the main window.</summary>
    Friend Shared Function NewProject(main As PadDesigner.frmMain, name As String) As PadDesigner.clsProject
        ' A fixed folder under HOME is named after the project and emptied first, so a rerun
        ' starts clean. The flags test later reopens the project from this path.
        Dim folder = Path.Combine(Environment.GetEnvironmentVariable("HOME"), name)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        ' Registered before ButtonItem2 is clicked, because that click does not return while the
        ' selection dialog is open.
        OnNext(Of PadDesigner.frmNewProjectSelection)(Sub(f)
                                                          f.CreateNewProject(name, folder, 768, 1024)
                                                          f.Close()
                                                      End Sub)
        main.ButtonItem2.RaiseClick()
        Return PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID)
    End Function

    ''' <summary>
    ''' Works the next dialog of type T from its own modal loop, where the message boxes its handlers
    ''' raise are answered, after the set-up its Activated handler does (no window manager activates
    ''' it here). open shows it; a failure inside is thrown here.
    ''' </summary>
    Friend Shared Sub InDialog(Of T As Form)(open As Action, act As Action(Of T))
        ' Act runs inside the dialog's own message loop, where an exception would not reach the
        ' test. It is caught there, the dialog is closed so open() can return, and the exception
        ' is rethrown here wrapped under the dialog's type name.
        Dim failure As Exception = Nothing
        ' BeginInvoke defers act until the dialog's modal loop is pumping, so the message boxes
        ' its handlers raise are answered in that loop.
        OnNext(Of T)(Sub(f) f.BeginInvoke(Sub()
                                              Try
                                                  Activate(f)
                                                  act(f)
                                              Catch ex As Exception
                                                  failure = ex
                                                  f.Close()
                                              End Try
                                          End Sub))
        open()
        If failure IsNot Nothing Then Throw New Exception(GetType(T).Name, failure)
    End Sub

    ''' <summary>Drags node onto target as the mouse would: over it, then dropped.</summary>
    Friend Shared Sub Drag(tree As TreeView, node As TreeNode, target As TreeNode)
        ' Node bounds are client coordinates, while DragEventArgs expects screen coordinates. The
        ' point is 5 pixels inside the target node.
        Dim at = tree.PointToScreen(New Drawing.Point(target.Bounds.X + 5, target.Bounds.Y + 5))
        Dim e As New DragEventArgs(New DataObject(node), 0, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.None)
        RaiseOn(tree, "OnDragOver", e)
        ' As with a real mouse, the drop happens only if DragOver set an effect; a refused drag
        ' leaves the tree unchanged.
        If e.Effect <> DragDropEffects.None Then RaiseOn(tree, "OnDragDrop", e)
    End Sub

    Private Shared Function Names(items As ArrayList) As String
        ' The items are read late-bound, giving for example "Lamp@General,Fan@Rooms".
        Return String.Join(",", items.Cast(Of Object).Select(Function(i) i.Name & "@" & i.GroupName))
    End Function

    <Fact>
    Public Sub FlagsAreAddedRenamedMovedPickedAndKeptWhileInUse()
        Dim main = StartMain()
        Try
            Dim p = NewProject(main, "Flags")
            InDialog(Of PadDesigner.frmFlagSetup)(AddressOf main.ButtonItem35.RaiseClick,
                Sub(f)
                    Dim tree = f.treeFlags
                    ' Nodes(0) becomes the group the new flags go into. The expected group list
                    ' "General,Rooms" shows that it is General and that the new group is second.
                    f.Button3.PerformClick()
                    EndEdit(tree, "Rooms")
                    tree.SelectedNode = tree.Nodes(0)
                    f.Button2.PerformClick()
                    EndEdit(tree, "Lamp")
                    f.Button2.PerformClick()
                    EndEdit(tree, "Fan")
                    f.Button2.PerformClick()
                    ' Ending the edit with no text leaves the default name, which the expected
                    ' list shows as "Flag 0".
                    EndEdit(tree, "")
                    ' Moves the second child of General (Fan) onto Rooms. The flag list keeps its
                    ' order; only Fan's group changes.
                    Drag(tree, tree.Nodes(0).Nodes(1), tree.Nodes(1))
                    f.btnExit.PerformClick()
                End Sub)
            Assert.Equal("Lamp@General,Fan@Rooms,Flag 0@General", Names(p.Flags))
            Assert.Equal("General,Rooms", String.Join(",", p.FlagGroups.Cast(Of PadDesigner.clsFlagGroup).Select(Function(g) g.Name)))

            ' A start-up action sets the flag picked from the flag dialog.
            InDialog(Of PadDesigner.frmAction)(AddressOf main.ButtonItem70.RaiseClick,
                Sub(f)
                    f.cboActionList.SelectedIndex = 1
                    InDialog(Of PadDesigner.frmFlagSetup)(AddressOf f.butFlags.PerformClick,
                        Sub(s)
                            s.treeFlags.SelectedNode = s.treeFlags.Nodes(0).Nodes(0)
                            s.btnExit.PerformClick()
                        End Sub)
                    f.Button4.PerformClick()
                    f.btnSave.PerformClick()
                End Sub)
            ' The same action object is checked again after the rename, so the rename must update
            ' the target in place.
            Dim a As PadDesigner.clsAction = p.StartupActions(0)
            Assert.Equal("Lamp", a.Target)

            ' Renaming follows into the action; the flag in use is kept, the unused one goes.
            InDialog(Of PadDesigner.frmFlagSetup)(AddressOf main.ButtonItem35.RaiseClick,
                Sub(f)
                    Dim tree = f.treeFlags
                    tree.SelectedNode = tree.Nodes(0).Nodes(0)
                    ' The rename to Light comes first. The delete that follows must then be
                    ' refused because the start-up action uses the flag.
                    f.Button4.PerformClick()
                    EndEdit(tree, "Light")
                    AnswerMessage(DialogResult.Yes)
                    f.Button1.PerformClick()
                    ' After Fan moved, the second child of General is Flag 0. It is unused and is
                    ' removed.
                    tree.SelectedNode = tree.Nodes(0).Nodes(1)
                    AnswerMessage(DialogResult.Yes)
                    f.Button1.PerformClick()
                    f.btnExit.PerformClick()
                End Sub)
            Assert.Equal("Light", a.Target)
            Assert.Contains("Cannot remove - in use within the project startup actions.", Messages)
            Assert.Equal("Light@General,Fan@Rooms", Names(p.Flags))

            ' The reopened project must show the rename and the deletion, so those changes must
            ' reach the project file before the window is disposed.
            main.ButtonItem4.RaiseClick()
            main.Dispose()
            main = StartMain()
            main.OpenProjectFile(p.Filename)
            ' The new window has opened only this project, so it is at index 0.
            Dim p2 As PadDesigner.clsProject = PadDesigner.modGeneral.Projects(0)
            Assert.Equal("Light@General,Fan@Rooms", Names(p2.Flags))
            Assert.Equal("Light", CType(p2.StartupActions(0), PadDesigner.clsAction).Target)
        Finally
            main.Dispose()
        End Try
    End Sub
    <Fact>
    Public Sub LabelsKeepDefaultValuesProcessorLinksAndTheirUse()
        Dim main = StartMain()
        Try
            Dim p = NewProject(main, "Labels")
            InDialog(Of PadDesigner.frmLabelSetup)(AddressOf main.ButtonItem140.RaiseClick,
                Sub(f)
                    Dim tree = f.treeLabels
                    tree.CheckBoxes = True   ' as with a processor in the project
                    f.Button3.PerformClick()
                    EndEdit(tree, "Texts")
                    tree.SelectedNode = tree.Nodes(0)
                    f.Button2.PerformClick()
                    EndEdit(tree, "Title")
                    f.txtDefaultValue.Text = "Welcome"
                    f.Button2.PerformClick()
                    EndEdit(tree, "Status")
                    f.Button2.PerformClick()
                    EndEdit(tree, "")
                    Drag(tree, tree.Nodes(0).Nodes(1), tree.Nodes(1))
                    ' Checking General and then unchecking its second child (Label 0, after Status
                    ' moved) leaves Title linked and Label 0 unlinked.
                    tree.Nodes(0).Checked = True
                    tree.Nodes(0).Nodes(1).Checked = False
                    f.btnExit.PerformClick()
                End Sub)
            Assert.Equal("Title@General,Status@Texts,Label 0@General", Names(p.Labels))
            Dim title As PadDesigner.clsTextVariable = p.Labels(0)
            Assert.Equal("Welcome", title.DefaultValue)
            Assert.True(title.ProcessorLink)
            Assert.False(CType(p.Labels(2), PadDesigner.clsTextVariable).ProcessorLink)

            ' The home page's load action sets the label chosen in the action dialog.
            Dim portrait = main.treeProjects.Nodes("P" & PadDesigner.modGeneral.CurrentProjectID).Nodes.Find("O0", True).Single()
            ' This node is clicked before ButtonItem72, and the resulting action is then read from
            ' the home page's StartupActions.
            RaiseOn(main.treeProjects, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(portrait, MouseButtons.Left, 1, 0, 0))
            InDialog(Of PadDesigner.frmAction)(AddressOf main.ButtonItem72.RaiseClick,
                Sub(f)
                    f.cboActionList.SelectedIndex = 2
                    f.cboLabels.SelectedItem = "Title"
                    f.cboLabelData.Text = "#CURRENTTIME"
                    f.Button4.PerformClick()
                    f.btnSave.PerformClick()
                End Sub)
            Dim a As PadDesigner.clsAction = CType(p.Pages(0), PadDesigner.clsPage).StartupActions(0)
            Assert.Equal(PadDesigner.ActionTypes.SendVirtualLabelCommand, a.Type)
            ' p.Devices(0) is read next, so this click must leave a device in the project.
            main.ButtonItem17.RaiseClick()
            ' The link already names "Heading", the name Title is about to get. The later check
            ' therefore shows the refused delete left the link alone.
            Dim link As New PadDesigner.clsCentroDriverComponent With {.Type = PadDesigner.VariableType.Label, .AssignedVariable = "Heading"}
            CType(p.Devices(0), PadDesigner.clsDevice).CentroDriverComponents.Add(link)

            InDialog(Of PadDesigner.frmLabelSetup)(AddressOf main.ButtonItem140.RaiseClick,
                Sub(f)
                    Dim tree = f.treeLabels
                    tree.SelectedNode = tree.Nodes(0).Nodes(0)
                    f.Button4.PerformClick()
                    ' The rename must reach the page's load action, and the delete after it must
                    ' be refused because that action uses the label.
                    EndEdit(tree, "Heading")
                    AnswerMessage(DialogResult.Yes)
                    f.Button1.PerformClick()
                    f.btnExit.PerformClick()
                End Sub)
            Assert.Equal("Heading", a.Target)
            Assert.Contains("Cannot remove - in use within the startup actions of page Home", Messages)
            Assert.Equal("Heading", link.AssignedVariable)   ' a refused delete leaves the driver's link
            Assert.Equal("Heading@General,Status@Texts,Label 0@General", Names(p.Labels))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub NumbersKeepTheirRangeAndDefaultAndAreDuplicated()
        Dim main = StartMain()
        Try
            Dim p = NewProject(main, "Numbers")
            InDialog(Of PadDesigner.frmNumberSetup)(AddressOf main.ButtonItem141.RaiseClick,
                Sub(f)
                    Dim tree = f.treeNumbers
                    f.Button2.PerformClick()
                    EndEdit(tree, "Volume")
                    f.txtMinimum.Text = "-10"
                    f.txtMaximum.Text = "50"
                    ' 60 lies outside -10..50, so applying it must raise the range message and
                    ' leave the default unset until 5 is applied.
                    f.txtDefault.Text = "60"
                    f.Button6.PerformClick()
                    f.txtDefault.Text = "5"
                    f.Button6.PerformClick()
                    ' Added directly to the stored number while the dialog is open, before
                    ' duplicating. The copy is then expected to carry the same "Quiet" custom
                    ' action.
                    CType(p.Numbers(0), PadDesigner.clsNumberVariable).CustomActions.Add(New PadDesigner.clsNumberCustomAction With {.Notes = "Quiet"})
                    ' Duplicates the selected number, and the copy is renamed Bass. Both entries
                    ' are then expected to have -10, 50 and 5.
                    f.Button8.PerformClick()
                    EndEdit(tree, "Bass")
                    ' An empty-named number is added and then deleted with Yes, leaving only
                    ' Volume and Bass.
                    f.Button2.PerformClick()
                    EndEdit(tree, "")
                    AnswerMessage(DialogResult.Yes)
                    f.Button1.PerformClick()
                    f.btnExit.PerformClick()
                End Sub)
            Assert.Contains("The default value must be between the minimum and maximum values.", Messages)
            Assert.Equal("Volume@General,Bass@General", Names(p.Numbers))
            For Each n As PadDesigner.clsNumberVariable In p.Numbers
                Assert.Equal({-10.0, 50.0, 5.0}, {n.MinimumValue, n.MaximumValue, n.DefaultValue})
                Assert.Equal("Quiet", CType(n.CustomActions(0), PadDesigner.clsNumberCustomAction).Notes)
            Next

            ' Picked in a caller's number selection.
            Dim pick As New PadDesigner.frmNumberSetup With {.p = p, .NumberSelection = True, .SelectedNumber = "Bass", .DefaultSelection = "None"}
            InDialog(Of PadDesigner.frmNumberSetup)(Sub() pick.ShowDialog(), Sub(f) f.btnExit.PerformClick())
            Assert.Equal("Bass", pick.SelectedNumber)
        Finally
            main.Dispose()
        End Try
    End Sub
    <Fact>
    Public Sub NumberRangesAreAddedExportedImportedAndAutoAssigned()
        Dim main = StartMain()
        Try
            Dim p = NewProject(main, "Ranges")
            Dim tv As New PadDesigner.clsDevice With {.Name = "TV"}
            ' Both commands are in the Volume group, and their names contain the filter words LOW
            ' and HIGH set on the ranges below.
            tv.Commands.Add(New PadDesigner.clsCommand With {.Name = "VOL LOW", .Group = "Volume", .Command = "V1"})
            tv.Commands.Add(New PadDesigner.clsCommand With {.Name = "VOL HIGH", .Group = "Volume", .Command = "V9"})
            p.Devices.Add(tv)
            Dim file = Path.Combine(Path.GetDirectoryName(p.Filename), "ranges.dc3")
            Dim n As PadDesigner.clsNumberVariable = Nothing
            InDialog(Of PadDesigner.frmNumberSetup)(AddressOf main.ButtonItem141.RaiseClick,
                Sub(f)
                    f.Button2.PerformClick()
                    EndEdit(f.treeNumbers, "Level")
                    n = p.Numbers(0)
                    InDialog(Of PadDesigner.frmNumberCustomActions)(AddressOf f.Button7.PerformClick,
                        Sub(c)
                            c.numMinimum.Value = 0 : c.numMaximum.Value = 10 : c.txtComment.Text = "Low" : c.txtAutoAssignFilter.Text = "LOW"
                            c.cmdAdd.PerformClick()
                            ' The minimum above the maximum must be refused with a message, and
                            ' nothing is added.
                            c.numMinimum.Value = 20 : c.numMaximum.Value = 5
                            c.cmdAdd.PerformClick()
                            c.numMinimum.Value = 11 : c.numMaximum.Value = 100 : c.txtComment.Text = "Loud" : c.txtAutoAssignFilter.Text = "HIGH"
                            c.cmdAdd.PerformClick()
                            ' Renames the first range from Low to Quiet in place.
                            c.listActions.Items(0).Selected = True
                            c.txtComment.Text = "Quiet"
                            c.cmdUpdate.PerformClick()
                            ' The range's own actions.
                            InDialog(Of PadDesigner.frmAction)(Sub() RaiseOn(c.listActions, "OnDoubleClick", EventArgs.Empty),
                                Sub(a)
                                    ' The test expects DisableAutoLock as this range's first
                                    ' action.
                                    a.cboActionList.SelectedIndex = 8
                                    a.Button4.PerformClick()
                                    a.btnSave.PerformClick()
                                End Sub)
                            ' Export saves both ranges with the file name preset; the dialog
                            ' itself is accepted without showing.
                            c.SaveFileDialog1.FileName = file
                            AcceptNextFileDialog()
                            c.cmdExport.PerformClick()
                            ' The Loud range is removed so the import has one range to restore and
                            ' one to overwrite, giving "imported: 2, overwritten: 1".
                            c.listActions.Items(1).Selected = True
                            AnswerMessage(DialogResult.Yes)
                            c.cmdRemove.PerformClick()
                            c.OpenFileDialog1.FileName = file
                            AcceptNextFileDialog()
                            AnswerMessage(DialogResult.Yes)
                            AnswerMessage(DialogResult.Yes)
                            c.cmdImport.PerformClick()
                            ' Auto-assign is a pro feature (its button is hidden): its sub, as the button calls it.
                            OnNext(Of PadDesigner.frmSelectDeviceCommandFolder)(Sub(s)
                                                                                     Activate(s)
                                                                                     s.btnSave.PerformClick()
                                                                                 End Sub)
                            c.AutoAssignCommandsToCustomNumberActions()
                            c.Close()
                        End Sub)
                    f.btnExit.PerformClick()
                End Sub)
            Assert.Contains("The minimum value cannot be greater than the maximum value.", Messages)
            Assert.Contains("Entries imported: 2, entries overwritten: 1", Messages)
            ' Quiet keeps DisableAutoLock and gains one assigned command, for 2 actions. Loud,
            ' restored by the import, gains one, for 1 action.
            Assert.Equal("0-10 Quiet 2,11-100 Loud 1", String.Join(",", n.CustomActions.Cast(Of PadDesigner.clsNumberCustomAction).Select(Function(c) c.Minimum & "-" & c.Maximum & " " & c.Notes & " " & c.Actions.Count)))
            Dim low As PadDesigner.clsNumberCustomAction = n.CustomActions(0)
            Assert.Equal(PadDesigner.ActionTypes.DisableAutoLock, CType(low.Actions(0), PadDesigner.clsAction).Type)
            Dim assigned As PadDesigner.clsAction = CType(n.CustomActions(1), PadDesigner.clsNumberCustomAction).Actions(0)
            ' The HIGH filter on the 11-100 range matched the command VOL HIGH of the TV device.
            Assert.Equal({"TV", "VOL HIGH"}, {assigned.Target, assigned.CommandName})
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
