' Devices: adding them from the ribbon, their connection fields, deleting and saving them.
Public Class DeviceTests
    <Fact>
    Public Sub AddedDeviceTakesItsConnectionFieldsFromTheRibbon()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            main.ButtonItem17.RaiseClick()
            Pump()
            Dim d As PadDesigner.clsDevice = p.Devices(0)
            Assert.Equal("Device 1", d.Name)
            Assert.Equal(PadDesigner.DeviceTypes.Generic_Device, d.DeviceType)
            Assert.Same(d, main.AdvPropertyGrid1.SelectedObject)
            Assert.True(main.ribDeviceProperties.Checked)
            Assert.Equal("D0", main.treeProjects.SelectedNode.Tag)
            ' Each box is labelled with what it holds.
            Assert.Equal("Initial Command", main.LabelItem31.Text)
            Assert.Equal("Command Suffix", main.LabelItem26.Text)

            main.txtIPAddress.Text = "127.0.0.1"
            main.numDevicePort.Value = 5001
            main.chkUDP.Checked = True
            main.txtInitialCommand.Text = "HELLO"
            main.txtCommandSuffix.Text = "\x0D"
            main.chkmaintainConnection.Checked = True
            main.chkDisconnectAfterEachCommand.Checked = True
            main.txtRemoteIPAddress.Text = "10.0.0.9"
            main.numRemotePort.Value = 6001
            Assert.Equal({"127.0.0.1", "5001", "True", "HELLO", "\x0D", "True", "True", "10.0.0.9", "6001"},
                         {d.IPAddress, d.Port.ToString(), d.UDP.ToString(), d.InitialCommand, d.CommandSuffix, d.MaintainConnection.ToString(), d.DisconnectAfterEachCommand.ToString(), d.RemoteIPAddress, d.RemotePort.ToString()})
        Finally
            main.Dispose()
        End Try
    End Sub

    ' Saving a device is a pro feature: its ribbon bar stays hidden, and the test clicks the item behind it.
    <Fact>
    Public Sub SavedDeviceIsOfferedUnderAddDeviceAndAddsACopy()
        Dim main = StartMain()
        Dim file = PadDesigner.modGeneral.HOME_DIR & "Devices/Projector" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".dcd"
        Try
            Dim p = OpenNewProject(main)
            ' The Device button is a split button: its main part adds a blank device, its arrow opens the saved ones.
            Dim device = CType(GetType(DevComponents.DotNetBar.BaseItem).GetProperty("Host", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main.ButtonItem17), Button)
            Dim clickAt = Sub(x As Integer)
                              RaiseOn(device, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, 10, 0))
                              RaiseOn(device, "OnClick", EventArgs.Empty)
                          End Sub
            clickAt(10)
            Dim d As PadDesigner.clsDevice = p.Devices.Cast(Of PadDesigner.clsDevice)().Single()
            d.IPAddress = "10.0.0.5"
            d.Commands.Add(New PadDesigner.clsCommand With {.Name = "Power", .Command = "PWR", .Group = "Commands"})
            Assert.False(main.RibbonBar42.Visible)
            AnswerFileDialog(file)
            main.ButtonItem32.RaiseClick()
            Pump()
            Assert.True(IO.File.Exists(file))

            ' Only the saved device picked from the arrow's menu (found in the list of tool strips Mono keeps) is added.
            clickAt(device.Width - 4)
            Dim menu = CType(GetType(ToolStripManager).GetField("toolstrips", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), IList).Cast(Of WeakReference)().Select(Function(w) TryCast(w.Target, ContextMenuStrip)).Single(Function(m) m IsNot Nothing AndAlso m.Visible)
            menu.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = Path.GetFileNameWithoutExtension(file)).PerformClick()
            Pump()
            Assert.Equal(2, p.Devices.Count)
            Dim copy As PadDesigner.clsDevice = p.Devices(1)
            Assert.Equal("Device 2", copy.Name)
            Assert.Equal("PWR", copy.Commands.Cast(Of PadDesigner.clsCommand)().Single().Command)
            Assert.Equal("", copy.IPAddress)   ' the address is the old site's, so it is not carried over
            Assert.Equal(1001, copy.ProcessorNetworkID)
        Finally
            main.Dispose()
            IO.File.Delete(file)
        End Try
    End Sub

    ' Processors are behind the processor feature check (ButtonItem131 stays hidden): the test adds
    ' them as the handlers of ButtonItem131 and ButtonItem148 do.
    <Fact>
    Public Sub ProcessorAndCentroCComeWithTheirRelaysAndPortFolders()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            Assert.False(main.ButtonItem131.Visible)
            main.AddJalneRoProcessor(PadDesigner.DeviceTypes.JalneRo_Processor)
            main.AddJalneRoProcessor(PadDesigner.DeviceTypes.JalneRo_CentroC)
            Dim proc As PadDesigner.clsDevice = p.Devices(0), centro As PadDesigner.clsDevice = p.Devices(1)
            Assert.Equal({5000, 7500}, {proc.Port, centro.Port})
            Assert.Equal(4 + 16 + 1, proc.CommandGroups.Count)
            Assert.Equal(16 + 1, centro.CommandGroups.Count)
            Assert.Equal("R3C", proc.Commands.Cast(Of PadDesigner.clsCommand)().Single(Function(c) c.Name = "Relay 3 Close").Command)
            Assert.Equal("$RO 12", centro.Commands.Cast(Of PadDesigner.clsCommand)().Last().Command)
            Assert.True(main.ribDeviceProperties.Checked)

            main.treeProjects.SelectedNode = main.treeProjects.Nodes.Find("D0", True).Single()
            Assert.True(main.ribProcessorProperties.Checked)
            AnswerMessage(DialogResult.Yes)
            main.ButtonItem135.RaiseClick()
            Pump()
            Assert.True(proc.Deleted)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DeleteIsRefusedWhileAButtonSendsItsCommands()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            main.ButtonItem17.RaiseClick()
            Dim d As PadDesigner.clsDevice = p.Devices(0)
            Dim button = main.CreatePageObject(10, 10, "", 100, 50, p.Filename, "Power", True)
            button.Actions(0).Add(New PadDesigner.clsAction With {.Type = PadDesigner.ActionTypes.SendCommand, .Target = d.Name, .CommandName = "Power"})
            DirectCast(p.Pages(0), PadDesigner.clsPage).Objects.Add(button)

            AnswerMessage(DialogResult.Yes)
            main.ButtonItem62.RaiseClick()
            Pump()
            Assert.False(d.Deleted)
            Assert.StartsWith(PadDesigner.modGeneral.rm.GetString("String814"), Messages.Last())

            button.Actions(0).Clear()
            AnswerMessage(DialogResult.Yes)
            main.ButtonItem62.RaiseClick()
            Pump()
            Assert.True(d.Deleted)
            Assert.Empty(main.treeProjects.Nodes.Find("D0", True))
        Finally
            main.Dispose()
        End Try
    End Sub
End Class

' Steps the tests share.
Public Module SharedSteps
    Private ReadOnly Handled As New HashSet(Of Form)

    ''' <summary>A blank tablet project made through the start screen, open in the main window.</summary>
    Public Function OpenNewProject(main As PadDesigner.frmMain) As PadDesigner.clsProject
        Dim folder = Path.Combine(Path.GetTempPath(), "devices" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(folder)
        OnNext(Of PadDesigner.frmNewProjectSelection)(Sub(f)
                                                           f.CreateNewProject("Demo", folder, 768, 1024)
                                                           f.Close()
                                                       End Sub)
        main.ButtonItem2.RaiseClick()
        PumpUntil(Function() PadDesigner.modGeneral.Projects.Cast(Of PadDesigner.clsProject)().Any(Function(x) x.Filename.StartsWith(folder)))
        Return PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID)
    End Function

    ''' <summary>
    ''' Hands the next form that opens and matches to act, from a timer of its own: so act can open
    ''' further dialogs and message boxes, which ProgramHost and other watchers answer meanwhile.
    ''' </summary>
    Public Sub WhenOpen(match As Func(Of Form, Boolean), act As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso Not Handled.Contains(x) AndAlso match(x))
                               If f Is Nothing Then Return
                               t.Dispose()
                               ' A file dialog shows the same form each time: it counts as new once hidden.
                               Handled.Add(f)
                               AddHandler f.VisibleChanged, Sub() If Not f.Visible Then Handled.Remove(f)
                               act(f)
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Runs open (which shows a dialog of type T), works the dialog with act once it is shown and
    ''' active, closes it, and passes on what act threw.
    ''' </summary>
    Public Sub InDialog(Of T As Form)(open As Action, act As Action(Of T))
        Dim failure As Exception = Nothing, ran = False
        WhenOpen(Function(f) TypeOf f Is T, Sub(f)
                                                Try
                                                    Activate(f)
                                                    act(DirectCast(f, T))
                                                Catch ex As Exception
                                                    failure = ex
                                                Finally
                                                    ran = True
                                                    f.Close()
                                                End Try
                                            End Sub)
        open()
        If failure IsNot Nothing Then Throw New Exception("In " & GetType(T).Name & ": " & failure.Message, failure)
        Assert.True(ran, GetType(T).Name & " did not open")
    End Sub

    ''' <summary>The next file dialog to open gets the file name typed in and accepted.</summary>
    Public Sub AnswerFileDialog(fileName As String)
        ' The dialog refuses every name while the folder it shows is missing, as a fresh home's Desktop is.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        WhenOpen(Function(f) f.GetType().Name = "DialogForm", Sub(f)
                                                                   ' A click while the dialog still opens is lost: again until it closes.
                                                                   For i = 1 To 20
                                                                       f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                                                                       f.AcceptButton.PerformClick()
                                                                       Pump(100)
                                                                       If Not f.Visible Then Exit For
                                                                   Next
                                                               End Sub)
    End Sub

    ''' <summary>Mono shows file and folder dialogs as a CommonDialog+DialogForm: the next one is
    ''' accepted with the name the test put in the dialog.</summary>
    Public Sub AcceptNextFileDialog()
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm")
                               If f Is Nothing Then Return
                               t.Dispose()
                               f.AcceptButton.PerformClick()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>The form becomes the active window, as a window manager makes it when it opens.</summary>
    Public Sub Activate(f As Form)
        RaiseOn(f, "OnActivated", EventArgs.Empty)
    End Sub

    ''' <summary>Calls an object's protected On... method, as the object does on the event.</summary>
    Public Sub RaiseOn(c As Object, method As String, ParamArray args As Object())
        c.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, args)
    End Sub
End Module
