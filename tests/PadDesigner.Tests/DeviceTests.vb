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
End Class

' Steps the device, command and feedback tests share.
Public Module DeviceSteps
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

    ''' <summary>The next form to open is a file dialog: the file name is typed into it and accepted.</summary>
    Public Sub AnswerFileDialog(fileName As String)
        OnNext(Of Form)(Sub(f)
                            Dim box = f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                            box.Text = fileName
                            DirectCast(f.AcceptButton, Button).PerformClick()
                        End Sub)
    End Sub

    ''' <summary>The form becomes the active window, as a window manager makes it when it opens.</summary>
    Public Sub Activate(f As Form)
        RaiseOn(f, "OnActivated", EventArgs.Empty)
    End Sub

    ''' <summary>Calls a control's protected On... method, as the control does on the event.</summary>
    Public Sub RaiseOn(c As Control, method As String, e As EventArgs)
        c.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub
End Module
