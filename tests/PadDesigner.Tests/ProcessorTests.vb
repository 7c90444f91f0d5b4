' The processor jobs. The processor items show only when JALNERO_PROCESSOR_ENABLED is on;
' the tests begin behind that check: the processor is added as ButtonItem131's handler does, the
' forms are opened as the ribbon handlers open them. The device is a stand-in on this machine: sshd
' on 127.0.0.1:22 with the folders it is uploaded into (tests/processor-standin.sh, started before
' the tests) and its PLN port 5000 (stubs/Processor/pln_standin.py, started here with the values it
' answers).
Public Class ProcessorTests
    ''' <summary>
    ''' Folder on this machine that the uploads land in, so the tests read the device's files
    ''' straight from disk; each path below is appended to it without a separator, which is why it
    ''' ends in a slash.
    ''' </summary>
    Private Const Device As String = "/opt/helpermonkeys/"

    ''' <summary>The PLN stand-in on 127.0.0.1:5000; Record holds the lines it received.</summary>
    Private Class PlnStandIn
        Implements IDisposable
        Private ReadOnly RecordFile As String = Path.GetTempFileName()
        Private ReadOnly Server As Process

        Public Sub New(ParamArray values As String())
            ' The script is found by climbing five folders from the test binaries' folder to the
            ' repository root, so the layout of the build output must stay as it is.
            Dim script = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/Processor/pln_standin.py")
            Server = Process.Start(New ProcessStartInfo("python3", """" & script & """ 5000 """ & RecordFile & """ " & String.Join(" ", values)) With {.UseShellExecute = False})
            ' The constructor returns only once a connection to port 5000 succeeds; a refused
            ' connection counts as not ready and the probe is retried, with 10 passed to PumpUntil
            ' as its limit.
            PumpUntil(Function()
                          Try
                              Using c As New Net.Sockets.TcpClient("127.0.0.1", 5000)
                                  Return True
                              End Using
                          Catch ex As Net.Sockets.SocketException
                              Return False
                          End Try
                      End Function, 10)
            ' Emptied after the port answers, so anything written while probing is not in Record
            ' and the assertions see only what the code under test sent.
            File.WriteAllText(RecordFile, "")
        End Sub

        Public ReadOnly Property Record As String
            Get
                Return File.ReadAllText(RecordFile)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Server.Kill()
            Server.WaitForExit()
            File.Delete(RecordFile)
        End Sub
    End Class

    ' A new project with a processor (selected, as AddJalneRoProcessor leaves it), its address, key
    ' and SSH password set as a user sets them (ButtonItem128), and the device's login to match.
    Private Shared Function StartWithProcessor(ByRef proc As PadDesigner.clsDevice) As PadDesigner.frmMain
        Dim main = StartMain()
        ' TrimEnd followed by one "/" leaves exactly one trailing slash whether or not the base
        ' directory already had one, since the program's paths are built by appending to
        ' PROGRAM_DIR.
        PadDesigner.modGeneral.PROGRAM_DIR = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"   ' the program's own folder
        VariableTests.NewProject(main, "Processor")
        main.AddJalneRoProcessor(PadDesigner.DeviceTypes.JalneRo_Processor)
        ' AddJalneRoProcessor leaves the new processor selected in the property grid, so the
        ' grid's selection is the processor; the ByRef parameter hands it back to the test.
        proc = main.AdvPropertyGrid1.SelectedObject
        ' The address, key and password are entered through the configure dialog and saved, so the
        ' device receives them as a user's save would set them.
        VariableTests.InDialog(Of PadDesigner.frmConfigureProcessor)(AddressOf main.ButtonItem128.RaiseClick,
            Sub(f)
                f.txtIPAddress.Text = "127.0.0.1"
                f.txtProcessorKey.Text = "KEY-1"
                f.txtSSHPassword.Text = "pw"
                f.btnSave.PerformClick()
            End Sub)
        Dim chpasswd = Process.Start(New ProcessStartInfo("chpasswd") With {.UseShellExecute = False, .RedirectStandardInput = True})
        chpasswd.StandardInput.WriteLine(PadDesigner.modGeneral.CENTRO_USER & ":" & PadDesigner.modGeneral.GetCentroPWD(False) & "pw")
        chpasswd.StandardInput.Close()
        ' Waiting here means the password is in place before any test opens a connection.
        chpasswd.WaitForExit()
        Return main
    End Function

    ' Schedules (ButtonItem133): a daily macro on weekdays at 07:30 and a manual one.
    Private Shared Sub AddSchedules(main As PadDesigner.frmMain, Optional more As Action(Of PadDesigner.frmProcessorSchedules) = Nothing)
        ' Both macros are added in one dialog session; the second reuses the name and type fields,
        ' so "Scene" is added only after "Morning" is stored.
        VariableTests.InDialog(Of PadDesigner.frmProcessorSchedules)(AddressOf main.ButtonItem133.RaiseClick,
            Sub(f)
                f.txtName.Text = "Morning"
                f.cboMacroType.SelectedIndex = PadDesigner.MacroTypes.Daily
                ' Today at midnight plus 7.5 hours is 07:30, the time later asserted as "07:30"
                ' and uploaded as "07-30-00".
                f.dtTime.Value = Today.AddHours(7.5)
                ' Only Saturday and Sunday are unchecked, giving the weekday pattern "MTWTF--"
                ' that the schedule test asserts.
                f.chkSaturday.Checked = False
                f.chkSunday.Checked = False
                f.cmdAdd.PerformClick()
                f.txtName.Text = "Scene"
                f.cboMacroType.SelectedIndex = PadDesigner.MacroTypes.Manually
                f.cmdAdd.PerformClick()
                ' The caller's extra steps run on the same open dialog before it closes, so they
                ' see both macros already in lstSchedules.
                If more IsNot Nothing Then more(f)
                f.Close()
            End Sub)
    End Sub

    ' A new device of the given type on the processor's network, selected.
    Private Shared Function LinkedDevice(main As PadDesigner.frmMain, proc As PadDesigner.clsDevice, type As PadDesigner.DeviceTypes) As PadDesigner.clsDevice
        main.AddNewDevice("")
        ' The combo's index is set from the enum value, so the device type is chosen as a user's
        ' selection would choose it.
        main.cboDeviceType.SelectedIndex = type
        Dim d As PadDesigner.clsDevice = main.AdvPropertyGrid1.SelectedObject
        d.IndirectProcessorLink = True
        ' The link is made by the processor's name, so the processor must keep that name for the
        ' device to stay on its network.
        d.IndirectProcessor = proc.Name
        Return d
    End Function

    ' In a driver link dialog: the selected component linked to the project's flag "Heating".
    Private Shared Sub PickFlag(list As ListView)
        Dim p As PadDesigner.clsProject = PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID)
        ' The flag is added only to a project that has none, so later calls in the same test reuse
        ' the one "Heating" flag.
        If p.Flags.Count = 0 Then p.Flags.Add(New PadDesigner.clsFlagVariable With {.Name = "Heating", .GroupName = "General", .ProcessorLink = True, .ProcessorID = 1})
        ' A double-click on the list opens the flag dialog for the selected component; the
        ' selected component must be chosen before calling.
        VariableTests.InDialog(Of PadDesigner.frmFlagSetup)(Sub() RaiseOn(list, "OnDoubleClick", EventArgs.Empty),
            Sub(f)
                ' The first child of the first root node is picked: the "Heating" flag under its
                ' group "General".
                f.treeFlags.SelectedNode = f.treeFlags.Nodes(0).Nodes(0)
                f.btnExit.PerformClick()
            End Sub)
    End Sub

    ' As ButtonItem136's handler does: the project saved, then the upload dialog, worked by act.
    Private Shared Sub OpenUpload(main As PadDesigner.frmMain, act As Action(Of PadDesigner.frmProcessorUpload))
        ' The project is saved before the dialog opens, as the upload works from the saved
        ' project.
        main.SaveProject(PadDesigner.modGeneral.CurrentProjectID, True)
        Dim f As New PadDesigner.frmProcessorUpload
        ' The dialog's project must be set before ShowDialog, since the dialog reads it while the
        ' test acts on it.
        f.p = PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID)
        VariableTests.InDialog(Of PadDesigner.frmProcessorUpload)(AddressOf f.ShowDialog, act)
        f.Dispose()
    End Sub

    Private Shared Sub Upload(main As PadDesigner.frmMain, Optional fill As Action(Of PadDesigner.frmProcessorUpload) = Nothing)
        OpenUpload(main, Sub(u)
                             If fill IsNot Nothing Then fill(u)
                             ' Button1 runs the upload with whatever fill has set; the dialog is
                             ' closed afterwards, so InDialog returns.
                             u.Button1.PerformClick()
                             u.Close()
                         End Sub)
    End Sub

    <Fact>
    Public Sub ConfigureKeepsAddressKeyAndPasswordInTheDevice()
        Dim proc As PadDesigner.clsDevice = Nothing
        Dim main = StartWithProcessor(proc)
        Try
            ' The processor's address, key and SSH password are compared together as a single
            ' array.
            Assert.Equal({"127.0.0.1", "KEY-1", "pw"}, {proc.IPAddress, proc.ProcessorKey, proc.ProcessorSSHPassword})
            Assert.Equal("127.0.0.1", main.txtProcessorIPAddress.Text)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SchedulesAreKeptAndTestRunsTheMacroOverPln()
        Dim proc As PadDesigner.clsDevice = Nothing
        Dim main = StartWithProcessor(proc)
        Try
            ' A start-up action that runs "Morning", which updating a macro named "Morn" leaves alone.
            Dim run As New PadDesigner.clsAction With {.Target = proc.Name, .CommandName = "EXECUTE MACRO : Morning"}
            PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID).StartupActions.Add(run)
            Using pln As New PlnStandIn()
                AddSchedules(main, Sub(f)
                                       f.txtName.Text = "Morn"
                                       f.cmdAdd.PerformClick()
                                       ' Index 2 is "Morn", the third macro after "Morning" and
                                       ' "Scene"; updating it must leave the start-up action's
                                       ' command unchanged.
                                       f.lstSchedules.Items(2).Selected = True
                                       f.cmdUpdate.PerformClick()
                                       f.lstSchedules.Items(1).Selected = True
                                       AnswerMessage(DialogResult.Yes)
                                       f.btnTestCommand.PerformClick()
                                   End Sub)
                ' The manual macro is numbered after the timed ones.
                Assert.Contains("{2} {{""msg"": { ""type"": ""MM_ACTUATOR_REQUEST"", ""key"": ""30_0_2"", ""value_type"" :  ""VAL_STRING"", ""value"" : ""run"", ""dst"":""centro_lua""}}}", pln.Record)
            End Using
            ' String961 is the last message shown, after the test command.
            Assert.Equal(PadDesigner.modGeneral.rm.GetString("String961"), Messages.Last())
            Dim m As PadDesigner.clsTimedMacro = proc.TimedMacros(0)
            ' All months stay allowed ("JFMAMJJASOND") because only the weekend days were
            ' unchecked.
            Assert.Equal({"Morning", "MTWTF--", "JFMAMJJASOND", "07:30"}, {m.Name, m.AllowedDays, m.AllowedMonths, m.MacroTime.ToString("HH:mm")})
            Assert.Equal(PadDesigner.MacroTypes.Daily, m.MacroType)
            Assert.Equal("Scene", CType(proc.TimedMacros(1), PadDesigner.clsTimedMacro).Name)
            ' Updating "Morn" left the start-up action's "Morning" command as it was.
            Assert.Equal("EXECUTE MACRO : Morning", run.CommandName)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UploadSendsTheFilesTimersAndCommands()
        Dim proc As PadDesigner.clsDevice = Nothing
        Dim main = StartWithProcessor(proc)
        Try
            AddSchedules(main)
            ' Two devices on the processor's network: a thermostat with a driver link (as
            ' btnHeatmiserModule's handler does), and one sent a command when it connects.
            LinkedDevice(main, proc, PadDesigner.DeviceTypes.Heatmiser_Wifi)
            ' Index 0 is the Heatmiser device's component set, opened as the module button's
            ' handler opens it; its first component is linked to "Heating".
            VariableTests.InDialog(Of PadDesigner.frmCentroDriverLinks)(Sub() main.ConfigureCentroDriverComponents(0),
                Sub(f)
                    f.lstComponents.Items(0).Selected = True
                    PickFlag(f.lstComponents)
                    f.btnSave.PerformClick()
                End Sub)
            LinkedDevice(main, proc, PadDesigner.DeviceTypes.Generic_Device)
            main.txtIPAddress.Text = "192.168.1.20"
            main.txtInitialCommand.Text = "PWR"
            ' The configuration is deleted first and mongoose_acc.txt created, so the asserts
            ' after the upload show the upload wrote one and removed the other.
            File.Delete(Device & "helpermonkeys.conf")
            File.WriteAllText(Device & "mongoose_acc.txt", "")
            Using pln As New PlnStandIn("0_0_7=" & PadDesigner.modGeneral.CURRENT_PROCESSOR_FIRMWARE_VERSION)
                Upload(main, Sub(f) f.chkEnableWebServer.Checked = True)
                ' The upload first asked for 0_0_7, then sent the values under keys 10_10370_0 and
                ' 10_10370_1, and the timer at 07-30-00.
                Assert.Contains("""type"": ""MM_DATA_REQUEST"", ""key"": ""0_0_7""", pln.Record)
                Assert.Contains("""key"": ""10_10370_0"", ""value_type"" :  ""VAL_STRING"", ""value"" : ""1""", pln.Record)
                Assert.Contains("""key"": ""10_10370_1""", pln.Record)
                Assert.Contains("\""datevalue\"": \""07-30-00\""", pln.Record)
            End Using
            ' String535 is the last message once the upload has finished.
            Assert.Equal(PadDesigner.modGeneral.rm.GetString("String535"), Messages.Last())
            Dim conf = File.ReadAllText(Device & "helpermonkeys.conf")
            Assert.Contains("* LICENSEKEY KEY-1", conf)
            Assert.Contains("COM1 baudrate B9600" & vbLf & "COM1 ttymode 8N1", conf)
            ' The two linked devices are numbered in the order they were added: the thermostat
            ' 1001, the generic device 1002.
            Assert.Contains("device_1001 luafile heatmiser.lua", conf)
            Assert.Contains("device_1002 host 192.168.1.20", conf)
            Assert.Contains("device_1002 luafile device_1002.lua", conf)
            ' The generic device's initial command "PWR" is written into its Lua file with the
            ' suffix \x0D\x0A after it.
            Assert.Contains("sndIO(""PWR\\x0D\\x0A"")", File.ReadAllText(Device & "lua/device_1002.lua"))
            Assert.Contains("""id"": ""30_0_2""", File.ReadAllText(Device & "projectmacros.conf"))
            ' The web files below are checked because the fill step checked chkEnableWebServer.
            Assert.True(File.Exists(Device & "http/ui/graphs/config.json"))
            Assert.Contains("page1.html", File.ReadAllText(Device & "http/ui/index.html"))
            Assert.True(File.Exists(Device & "http/ui/files/Processor.dc7"))
            Assert.True(File.Exists(Device & "backup/project.bak"))
            Assert.False(File.Exists(Device & "mongoose_acc.txt"))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UploadIsRefusedForAnotherFirmwareVersion()
        Dim proc As PadDesigner.clsDevice = Nothing
        Dim main = StartWithProcessor(proc)
        Try
            File.Delete(Device & "helpermonkeys.conf")
            ' A version that differs from the current one must stop the upload right after the
            ' version request.
            Using pln As New PlnStandIn("0_0_7=1.0.1")
                Upload(main)
                Assert.DoesNotContain("10_10370_0", pln.Record)
            End Using
            Dim rm = PadDesigner.modGeneral.rm
            ' The refusal message is String538, then the expected version, then " - " and
            ' String539.
            Assert.Equal(rm.GetString("String538") & PadDesigner.modGeneral.CURRENT_PROCESSOR_FIRMWARE_VERSION & " - " & rm.GetString("String539"), Messages.Last())
            ' The configuration deleted before the upload is still absent, so nothing was written
            ' to the device.
            Assert.False(File.Exists(Device & "helpermonkeys.conf"))
        Finally
            main.Dispose()
        End Try
    End Sub
    <Fact>
    Public Sub RS232PortsAndTheirAlarmDriverAreKeptInTheDevice()
        Dim proc As PadDesigner.clsDevice = Nothing
        Dim main = StartWithProcessor(proc)
        Try
            VariableTests.InDialog(Of PadDesigner.frmProcessorRS232Setup)(AddressOf main.ButtonItem142.RaiseClick,
                Sub(f)
                    f.txtCom1Name.Text = "Projector"
                    f.cboCOM1Baudrate.Text = "19200"
                    f.cboCOM1Settings.Text = "7,E,1"
                    f.chkCom1DTR.Checked = True
                    ' The suffix is typed as the four characters \x0D and is expected back in the
                    ' same form in DefaultCommandSuffix.
                    f.txtCom1CommandSuffix.Text = "\x0D"
                    f.chkCom2EnableDriver.Checked = True
                    ' The Texecom button on COM2 opens the driver link dialog inside the RS232
                    ' dialog, so the dialogs are nested.
                    VariableTests.InDialog(Of PadDesigner.frmCentroDriverLinks)(AddressOf f.btnCom2Texecom.PerformClick,
                        Sub(l)
                            l.lstComponents.Items(0).Selected = True
                            PickFlag(l.lstComponents)
                            l.btnSave.PerformClick()
                        End Sub)
                    f.Close()
                End Sub)
            Dim com1 As PadDesigner.clsComPortSettings = proc.ComPortSettings(0)
            Assert.Equal({"Projector", "19200", "7,E,1", "\x0D"}, {com1.Name, com1.Baudrate, com1.Settings, com1.DefaultCommandSuffix})
            Assert.True(com1.DTR)
            Dim links = CType(proc.ComPortSettings(1), PadDesigner.clsComPortSettings).CentroDriverComponents.Cast(Of PadDesigner.clsCentroDriverComponent)()
            Assert.Equal("Heating", links.First().AssignedVariable)
            ' COM2 holds one link per component of the Texecom alarm driver, and only the first is
            ' assigned to "Heating".
            Assert.Equal(PadDesigner.modCentroDrivers.CentroDrivers(PadDesigner.CentroDeviceType.TexecomAlarm).Components.Count, links.Count())
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub InputNamesAreAppliedAndSavedWithTheProject()
        Dim proc As PadDesigner.clsDevice = Nothing
        Dim main = StartWithProcessor(proc)
        Try
            VariableTests.InDialog(Of PadDesigner.frmProcessorInputSettings)(AddressOf main.ButtonItem145.RaiseClick,
                Sub(f)
                    f.txtInput1Name.Text = "Door"
                    f.txtInput8Name.Text = "Gate"
                    f.btnExit.PerformClick()
                End Sub)
            Assert.Equal("Door", CType(proc.ProcessorInputSettings(0), PadDesigner.clsProcessorInputSettings).Name)
            Dim p As PadDesigner.clsProject = PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID)
            ' Saved with False, then read back with BinaryFormatter, so the asserts check what the
            ' file holds, not the objects in memory.
            main.SaveProject(PadDesigner.modGeneral.CurrentProjectID, False)
            Using s = File.OpenRead(p.Filename)
                Dim saved As PadDesigner.clsProject = New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(s)
                Dim d As PadDesigner.clsDevice = saved.Devices(0)
                ' Input 8 is at index 7; inputs 1 and 8 are checked from the file.
                Assert.Equal({"Door", "Gate"}, {CType(d.ProcessorInputSettings(0), PadDesigner.clsProcessorInputSettings).Name, CType(d.ProcessorInputSettings(7), PadDesigner.clsProcessorInputSettings).Name})
                Assert.Equal("KEY-1", d.ProcessorKey)
            End Using
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DynamicDriverLinksKeepSubnetDeviceAndChannel()
        Dim proc As PadDesigner.clsDevice = Nothing
        Dim main = StartWithProcessor(proc)
        Try
            Dim hdl = LinkedDevice(main, proc, PadDesigner.DeviceTypes.HDL_Gateway)
            Dim shown = ""
            ' As btnHDLCentroDriver's handler does once HDL is enabled.
            VariableTests.InDialog(Of PadDesigner.frmCentroDynamicDriverLinks)(Sub() main.ConfigureCentroDynamicDriverComponents("SubnetID", "Channel", "HDL System Configuration", True),
                Sub(f)
                    f.txtName.Text = "Hall"
                    f.cboType.SelectedIndex = PadDesigner.VariableType.Flag
                    ' Subnet 3 and device 5 are shown as "3 - 5" and stored in NodeID as 773,
                    ' which is 3 × 256 + 5; value 7 is stored in ValueID.
                    f.numNodeID.Value = 3
                    f.numHDLDeviceID.Value = 5
                    f.numValueID.Value = 7
                    f.Button4.PerformClick()
                    PickFlag(f.lstComponents)
                    ' Column 2 of the first entry shows the subnet and device, and column 4 the
                    ' flag linked by PickFlag.
                    shown = f.lstComponents.Items(0).SubItems(2).Text & " / " & f.lstComponents.Items(0).SubItems(4).Text
                    ' A second entry, then the first chosen with the keys: Update keeps the first as it is.
                    f.txtName.Text = "Porch"
                    f.numValueID.Value = 8
                    f.Button4.PerformClick()
                    f.lstComponents.Items(0).Selected = True
                    ' After the update, "Hall" is still the first entry in CentroDriverComponents,
                    ' with its value ID of 7.
                    f.Button5.PerformClick()
                    f.btnSave.PerformClick()
                End Sub)
            Assert.Equal("3 - 5 / Heating", shown)
            Dim c As PadDesigner.clsCentroDriverComponent = hdl.CentroDriverComponents(0)
            Assert.Equal({"Hall", "773", "7", "Heating"}, {c.Name, c.NodeID.ToString, c.ValueID.ToString, c.AssignedVariable})
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AdditionalFilesAreUploadedToTheFilesFolder()
        Dim proc As PadDesigner.clsDevice = Nothing
        Dim main = StartWithProcessor(proc)
        Try
            ' A GUID in the name keeps runs from colliding in the shared temp folder.
            Dim extra = Path.Combine(Path.GetTempPath(), "extra-" & Guid.NewGuid().ToString("N") & ".txt")
            File.WriteAllText(extra, "extra")
            proc.ProcessorAdditionalFiles.Add(extra)   ' as its Add button's file dialog puts it
            Dim shown = "", uploaded = ""
            OpenUpload(main, Sub(u)
                             VariableTests.InDialog(Of PadDesigner.frmProcessorAdditionalFiles)(AddressOf u.btnAdditionalFiles.PerformClick,
                                 Sub(f)
                                     ' The first entry's name is read with column 2, which shows
                                     ' 5, the byte length of "extra".
                                     shown = f.lstFiles.Items(0).Text & " " & f.lstFiles.Items(0).SubItems(2).Text
                                     f.Button1.PerformClick()
                                     ' The upload's result message is "1 " plus String634, one
                                     ' file sent.
                                     uploaded = Messages.Last()
                                     ' With the list emptied, the upload sends nothing.
                                     f.lstFiles.Items(0).Selected = True
                                     ' Button3 removes the selected file, so the second Button1
                                     ' reports "0 " plus String634.
                                     f.Button3.PerformClick()
                                     f.Button1.PerformClick()
                                     f.Close()
                                 End Sub)
                             u.Close()
                         End Sub)
            Assert.Equal(Path.GetFileName(extra) & " 5", shown)
            Assert.Equal("1 " & PadDesigner.modGeneral.rm.GetString("String634"), uploaded)
            Assert.Equal("0 " & PadDesigner.modGeneral.rm.GetString("String634"), Messages.Last())
            ' The file sent by the first upload remains in http/files with its contents.
            Assert.Equal("extra", File.ReadAllText(Device & "http/files/" & Path.GetFileName(extra)))
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
