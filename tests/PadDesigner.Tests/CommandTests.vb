' The command manager (frmCommands) of a device, opened from the device ribbon.
Public Class CommandTests
    <Fact>
    Public Sub CommandsAndFoldersAreAddedEditedReplacedUndoneAndRemoved()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            ' ButtonItem17 adds a device to the open project, shown as Device 1.
            main.ButtonItem17.RaiseClick()
            Dim d As PadDesigner.clsDevice = p.Devices(0)
            InDialog(Of PadDesigner.frmCommands)(Sub() main.ButtonItem34.RaiseClick(),
                Sub(f)
                    Assert.Equal("Device 1", f.lblDevice.Text)
                    AddCommand(f, "Power", "PWR ON")
                    ' Button3 adds a folder. Once it is named Lounge, the next command added goes
                    ' into it.
                    f.Button3.PerformClick()
                    EndEdit(f.treeCommand, "Lounge")
                    Assert.Equal({"Commands", "Lounge"}, d.CommandGroups.Cast(Of PadDesigner.clsCommandGroup)().Select(Function(g) g.Name))
                    AddCommand(f, "Volume", "VOL 10")
                    Assert.Equal("Lounge", Cmd(d, "Volume").Group)

                    ' Edit and rename the selected command.
                    f.treeCommand.SelectedNode = CmdNode(f, "Power")
                    ' Selecting a command node loads its data into txtData; cmdUpdateCommand
                    ' writes the edited name and data back to the same command.
                    Assert.Equal("PWR ON", f.txtData.Text)
                    f.txtName.Text = "Power On"
                    f.txtData.Text = "PWR 1"
                    f.cmdUpdateCommand.PerformClick()
                    Assert.Equal("PWR 1", Cmd(d, "Power On").Command)

                    ' Find and replace in the checked commands, then undo it.
                    CmdNode(f, "Volume").Checked = True
                    ' The answers are set in the order find and replace asks for them: confirm,
                    ' text to find, replacement, confirm. Only the checked Volume command changes,
                    ' from VOL 10 to VOL 20.
                    AnswerMessage(DialogResult.Yes)
                    AnswerInputBox("10")
                    AnswerInputBox("20")
                    AnswerMessage(DialogResult.Yes)
                    f.Button2.PerformClick()
                    Assert.Equal("VOL 20", Cmd(d, "Volume").Command)
                    ' Ctrl+Z, once confirmed, brings back the command text from before the
                    ' replace.
                    AnswerMessage(DialogResult.Yes)
                    RaiseOn(f, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.Z))
                    Assert.Equal("VOL 10", Cmd(d, "Volume").Command)

                    ' Remove the command, then its emptied folder.
                    CmdNode(f, "Volume").Checked = False
                    f.treeCommand.SelectedNode = CmdNode(f, "Volume")
                    AnswerMessage(DialogResult.Yes)
                    f.Button1.PerformClick()
                    f.treeCommand.SelectedNode = f.treeCommand.Nodes(1)
                    AnswerMessage(DialogResult.Yes)
                    f.Button1.PerformClick()
                End Sub)
            Assert.Equal({"Power On"}, d.Commands.Cast(Of PadDesigner.clsCommand)().Select(Function(c) c.Name))
            Assert.Single(d.CommandGroups)
            ' The device's tree shows its folders and commands, and the ribbon their count.
            Dim node = main.treeProjects.Nodes.Find("D0", True).Single()
            Assert.Equal("Power On", node.Nodes(0).Nodes(0).Text)
            Assert.Equal("C", node.Nodes(0).Nodes(0).Tag)
            ' LabelItem11 ends with the number of commands left, one.
            Assert.EndsWith(" 1", main.LabelItem11.Text)
        Finally
            main.Dispose()
        End Try
    End Sub

    ' Export writes .dc1 (the tab separated .txt export is for pro, trial and debug builds only and
    ' is not offered here); .dc1, .txt and .xml files import into the selected folder. The .xml
    ' import's button is hidden in the form's design, so the test raises its click.
    <Fact>
    Public Sub CommandsExportToDc1AndImportFromDc1TxtAndXml()
        Dim main = StartMain()
        ' A randomly named temp folder holds the files and is deleted in Finally.
        Dim folder = Path.Combine(Path.GetTempPath(), "cmdfiles" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(folder)
        Try
            Dim p = OpenNewProject(main)
            main.ButtonItem17.RaiseClick()
            Dim d As PadDesigner.clsDevice = p.Devices(0)
            d.Commands.Add(New PadDesigner.clsCommand With {.Name = "Power", .Command = "PWR", .Group = "Commands"})
            d.Commands.Add(New PadDesigner.clsCommand With {.Name = "Input", .Command = "IN 1", .Group = "Commands"})
            ' The text file has one tab-separated line, whose bracketed name comes in as Mute, and
            ' one line with no tab, which adds nothing.
            IO.File.WriteAllText(Path.Combine(folder, "codes.txt"), "[Mute]" & vbTab & "MUTE" & vbCrLf & "no command here" & vbCrLf)
            IO.File.WriteAllText(Path.Combine(folder, "codes.xml"), "<Codes><Code name=""Tv On"">0000 006D 0000 0002 0015 0040 0015 0BB8</Code></Codes>")
            InDialog(Of PadDesigner.frmCommands)(Sub() main.ButtonItem34.RaiseClick(),
                Sub(f)
                    AnswerMessage(DialogResult.Yes)
                    AnswerFileDialog(Path.Combine(folder, "tv.dc1"))
                    ' Button9 exports both commands to tv.dc1 after the confirmation.
                    f.Button9.PerformClick()
                    ' Changing Power after the export lets the import show the file's value, PWR,
                    ' coming back.
                    Cmd(d, "Power").Command = "changed"

                    AnswerFileDialog(Path.Combine(folder, "tv.dc1"))
                    AnswerMessage(DialogResult.Yes)
                    AnswerMessage(DialogResult.Yes)   ' overwrite the two commands of the same name
                    ' Button12 imports tv.dc1. Power and Input already exist, and the two Yes
                    ' answers let the file's copies replace them, so the final list has no
                    ' duplicates.
                    f.Button12.PerformClick()
                    AnswerFileDialog(Path.Combine(folder, "codes.txt"))
                    AnswerMessage(DialogResult.Yes)
                    ' Button6 reads codes.txt. Button7 then reads codes.xml, whose code text ends
                    ' up as the sendir text asserted at the end.
                    f.Button6.PerformClick()
                    AnswerFileDialog(Path.Combine(folder, "codes.xml"))
                    AnswerMessage(DialogResult.Yes)
                    RaiseOn(f.Button7, "OnClick", EventArgs.Empty)

                    ' A code file cut off inside a code's name ends the reading; nothing is imported.
                    IO.File.WriteAllText(Path.Combine(folder, "cut.xml"), "<Codes><Code name=""Tv Off""")
                    AnswerFileDialog(Path.Combine(folder, "cut.xml"))
                    RaiseOn(f.Button7, "OnClick", EventArgs.Empty)
                    ' A command file that holds an object of another kind is not read.
                    Using s = File.Create(Path.Combine(folder, "other.dc1"))
                        ' The file holds an ArrayList of a command and a Version written with
                        ' BinaryFormatter. Button12 rejects it with the message checked next, and
                        ' the command named Other is not added.
                        Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(s, New ArrayList From {New PadDesigner.clsCommand With {.Name = "Other"}, New Version(1, 0)})
                    End Using
                    AnswerFileDialog(Path.Combine(folder, "other.dc1"))
                    f.Button12.PerformClick()
                    Assert.Contains("The file could not be read.", Messages)
                End Sub)
            ' The expected list reflects each step: the exported pair is back in place with their
            ' file values, Mute and Tv On are appended, and neither Tv Off nor Other appears. All
            ' commands stay in the Commands folder.
            Assert.Equal({"Power=PWR", "Input=IN 1", "Mute=MUTE", "Tv On=sendir,1:1,1,38000,1,1,21,64,21,3000"},
                         d.Commands.Cast(Of PadDesigner.clsCommand)().Select(Function(c) c.Name & "=" & c.Command))
            Assert.True(d.Commands.Cast(Of PadDesigner.clsCommand)().All(Function(c) c.Group = "Commands"))
        Finally
            main.Dispose()
            Directory.Delete(folder, True)
        End Try
    End Sub

    ' Test Command sends the command box's text to the device: over TCP after the initial command,
    ' over UDP, and to a processor wrapped in the PLN protocol on port 5000.
    <Fact>
    Public Sub TestCommandReachesTcpUdpAndProcessorPeers()
        Dim main = StartMain()
        ' Port 0 lets the system give the device listener a free port; the processor listener is
        ' bound to a fixed port.
        Dim tcp As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0), processor As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 5000)
        Dim udp As New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Loopback, 0))
        Try
            tcp.Start()
            processor.Start()
            Dim p = OpenNewProject(main)
            main.ButtonItem17.RaiseClick()
            main.txtIPAddress.Text = "127.0.0.1"
            ' The device is pointed at the listener's actual port, read back from its endpoint.
            main.numDevicePort.Value = DirectCast(tcp.LocalEndpoint, Net.IPEndPoint).Port
            main.txtInitialCommand.Text = "HELLO"
            InDialog(Of PadDesigner.frmCommands)(Sub() main.ButtonItem34.RaiseClick(),
                Sub(f)
                    ' The \x20 escape in the command box is sent as a space, as the line PWR ON
                    ' read below shows.
                    f.txtData.Text = "PWR\x20ON"
                    f.btnTestCommand.PerformClick()
                End Sub)
            ' ReadToEnd returns only when the sender closes the connection, so the whole exchange
            ' is read at once: the initial command first, each line ended by CRLF.
            Using peer = tcp.AcceptTcpClient(), reader As New StreamReader(peer.GetStream())
                Assert.Equal("HELLO" & vbCrLf & "PWR ON" & vbCrLf, reader.ReadToEnd())
            End Using

            main.numDevicePort.Value = DirectCast(udp.Client.LocalEndPoint, Net.IPEndPoint).Port
            ' With chkUDP checked, the same port field now names the UDP client's port, and one
            ' datagram carries MUTE with CRLF.
            main.chkUDP.Checked = True
            InDialog(Of PadDesigner.frmCommands)(Sub() main.ButtonItem34.RaiseClick(),
                Sub(f)
                    f.txtData.Text = "MUTE"
                    f.btnTestCommand.PerformClick()
                End Sub)
            Assert.Equal("MUTE" & vbCrLf, Text.Encoding.ASCII.GetString(udp.Receive(Nothing)))

            ' The processor greets with the connection's ID, which the command then carries.
            Dim greeted = Threading.Tasks.Task.Run(Function()
                                                       Using peer = processor.AcceptTcpClient(), stream = peer.GetStream()
                                                           stream.Write(Text.Encoding.ASCII.GetBytes("{PLN} {42}" & vbLf), 0, 11)
                                                           Return New StreamReader(stream).ReadLine()
                                                       End Using
                                                   End Function)
            ' The processor becomes the project's second device, Devices(1), which ButtonItem134
            ' opens the commands for.
            main.AddJalneRoProcessor(PadDesigner.DeviceTypes.JalneRo_Processor)
            DirectCast(p.Devices(1), PadDesigner.clsDevice).IPAddress = "127.0.0.1"
            InDialog(Of PadDesigner.frmCommands)(Sub() main.ButtonItem134.RaiseClick(),
                Sub(f)
                    f.treeCommand.SelectedNode = CmdNode(f, "Relay 1 Close")
                    f.btnTestCommand.PerformClick()
                End Sub)
            ' The received line starts with the greeting's {42}, followed by {2} and a JSON
            ' message whose value field holds the relay command.
            Assert.Equal("{PLN} {42} {2} {{""msg"": { ""type"": ""MM_ACTUATOR_REQUEST"", ""key"": ""100_0_0"", ""value_type"" :  ""VAL_STRING"", ""value"" : ""R1C\\x0D"", ""dst"":""IOBOARD""}}}", greeted.Result)
            ' String961 is counted against the three Test Command clicks made in this test.
            Assert.Equal(3, Messages.Where(Function(m) m = PadDesigner.modGeneral.rm.GetString("String961")).Count())
        Finally
            main.Dispose()
            tcp.Stop()
            processor.Stop()
            udp.Close()
        End Try
    End Sub

    ' With another project opened first, the open project is not the first in the list.
    <Fact>
    Public Sub RenameAndRemoveLookAtTheButtonsOfTheOpenProject()
        Dim main = StartMain()
        Try
            ' The first project is opened only so that the project under test is second in the
            ' list.
            OpenNewProject(main)
            Dim p = OpenNewProject(main)
            main.ButtonItem17.RaiseClick()
            Dim d As PadDesigner.clsDevice = p.Devices(0)
            d.Commands.Add(New PadDesigner.clsCommand With {.Name = "Power", .Command = "PWR", .Group = "Commands"})
            ' The action names Power on Device 1 and is put in the button's list 1; the same
            ' object is read after the rename.
            Dim action As New PadDesigner.clsAction With {.Type = PadDesigner.ActionTypes.SendCommand, .Target = d.Name, .CommandName = "Power"}
            Dim button = main.CreatePageObject(10, 10, "", 100, 50, p.Filename, "Power", True)
            button.Actions(1).Add(action)
            DirectCast(p.Pages(0), PadDesigner.clsPage).Objects.Add(button)
            InDialog(Of PadDesigner.frmCommands)(Sub() main.ButtonItem34.RaiseClick(),
                Sub(f)
                    f.treeCommand.SelectedNode = CmdNode(f, "Power")
                    f.txtName.Text = "Power On"
                    ' Renaming updates the CommandName of the action on the open project's button.
                    f.cmdUpdateCommand.PerformClick()
                    Assert.Equal("Power On", action.CommandName)
                    AnswerMessage(DialogResult.Yes)
                    ' Removal is refused while the command is in use. The last message is
                    ' String912 followed by the page name Home, and the command is still there
                    ' after the dialog.
                    f.Button1.PerformClick()
                    Assert.Equal(PadDesigner.modGeneral.rm.GetString("String912") & " Home", Messages.Last())
                End Sub)
            Assert.Single(d.Commands)
        Finally
            main.Dispose()
        End Try
    End Sub

    Private Shared Function Cmd(d As PadDesigner.clsDevice, name As String) As PadDesigner.clsCommand
        ' Single throws when no command or more than one has the name, so a missing or doubled
        ' command fails the test.
        Return d.Commands.Cast(Of PadDesigner.clsCommand)().Single(Function(c) c.Name = name)
    End Function

    Private Shared Function CmdNode(f As PadDesigner.frmCommands, name As String) As TreeNode
        ' Looks only two levels deep, folders and then their commands; a name found in more than
        ' one folder throws.
        Return f.treeCommand.Nodes.Cast(Of TreeNode)().SelectMany(Function(g) g.Nodes.Cast(Of TreeNode)()).Single(Function(n) n.Text = name)
    End Function

    Private Shared Sub AddCommand(f As PadDesigner.frmCommands, name As String, data As String)
        f.txtName.Text = name
        f.txtData.Text = data
        ' Button4 adds the command to the folder selected in the tree.
        f.Button4.PerformClick()
    End Sub

End Class

' IR and serial codes imported into the command manager from code databases and a RedEye unit.
Public Class IRCodeTests
    Private Const Pronto As String = "0000 006D 0000 0002 0015 0040 0015 0BB8"

    <Fact>
    Public Sub LocalDatabaseCodesAreConvertedAndProtectedOnesAreNotAdded()
        Dim main = StartMain()
        ' The file goes into HOME_DIR's Databases folder under a random name, so it can be found
        ' in treeDatabase by that name. It is deleted in Finally.
        Dim db = PadDesigner.modGeneral.HOME_DIR & "Databases\codes" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".db"
        Try
            Using conn As New System.Data.SQLite.SQLiteConnection("Data Source=" & db)
                conn.Open()
                For Each statement In {"CREATE TABLE M_Brands (BrandID INTEGER, BrandName TEXT)",
                                 "CREATE TABLE M_DeviceTypes (TypeID INTEGER, TypeName TEXT)",
                                 "CREATE TABLE M_SetOfCodes (SetOfCodesID INTEGER, ModelName TEXT, TypeID INTEGER, BrandID INTEGER, ControlType TEXT)",
                                 "CREATE TABLE M_CodeLink (SetOfCodesID INTEGER, FunctionName TEXT, CodeID INTEGER)",
                                 "CREATE TABLE M_Codes (CodeID INTEGER, IRCode TEXT, SerialCode TEXT, SerialCodeType INTEGER)",
                                 "INSERT INTO M_Brands VALUES (1, 'Acme')", "INSERT INTO M_DeviceTypes VALUES (4, 'TV')",
                                 "INSERT INTO M_SetOfCodes VALUES (10, 'T100', 4, 1, 'IR')", "INSERT INTO M_SetOfCodes VALUES (11, 'T100 serial', 4, 1, 'RS')",
                                 "INSERT INTO M_CodeLink VALUES (10, 'Power', 1)", "INSERT INTO M_CodeLink VALUES (10, 'Secret', 2)", "INSERT INTO M_CodeLink VALUES (11, 'Input', 3)", "INSERT INTO M_CodeLink VALUES (11, 'Hex', 4)",
                                 "INSERT INTO M_Codes VALUES (1, '" & Pronto & "', '', 0)", "INSERT INTO M_Codes VALUES (2, 'EECF 0011 2233', '', 0)",
                                 "INSERT INTO M_Codes VALUES (3, '', 'IN\r', 1)", "INSERT INTO M_Codes VALUES (4, '', 'A', 0)"}
                    ' ExecuteReader runs each statement, and the reader is closed at once so the
                    ' next statement can use the connection. The rows give one model with two code
                    ' sets, IR and RS, and code 2 holds the protected IR code.
                    Call New System.Data.SQLite.SQLiteCommand(statement, conn).ExecuteReader().Close()
                Next
            End Using
            Dim p = OpenNewProject(main)
            main.ButtonItem17.RaiseClick()
            Dim d As PadDesigner.clsDevice = p.Devices(0)
            InDialog(Of PadDesigner.frmCommands)(Sub() main.ButtonItem34.RaiseClick(),
                Sub(f)
                    f.chkShowIRDatabase.Checked = True
                    f.radDatabase.Checked = True
                    ' Below the file node, the first brand and first device type lead to the TV
                    ' node, whose children are the two code sets in insertion order.
                    Dim tv = f.treeDatabase.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = Path.GetFileName(db)).Nodes(0).Nodes(0)
                    Dim ir = tv.Nodes(0), serial = tv.Nodes(1)
                    ' Shown unconverted (Pronto target), the protected code is masked and cannot be added.
                    f.cboTargetEmitter.SelectedIndex = 2
                    f.treeDatabase.SelectedNode = ir.Nodes(1)
                    Assert.Equal("*** ENCRYPTED DATABASE CODE ***", f.txtData.Text)
                    f.txtName.Text = "Secret"
                    f.Button4.PerformClick()
                    f.cboTargetEmitter.SelectedIndex = 0
                    ' The whole IR set holds the protected code, which converts to nothing: refused.
                    f.treeDatabase.SelectedNode = ir
                    AnswerMessage(DialogResult.Yes)
                    f.btnImport.PerformClick()
                    Assert.Empty(d.Commands)
                    ' With target 0, the single Power code shows converted and is imported on its
                    ' own.
                    f.treeDatabase.SelectedNode = ir.Nodes(0)
                    Assert.Equal("sendir,1:1,1,38000,1,1,21,64,21,3000", f.txtData.Text)
                    AnswerMessage(DialogResult.Yes)
                    f.btnImport.PerformClick()
                    ' The serial set imports both codes: IN\r with type 1 comes in as IN\x0D, and
                    ' A with type 0 as \x0A.
                    f.treeDatabase.SelectedNode = serial
                    AnswerMessage(DialogResult.Yes)
                    f.btnImport.PerformClick()
                End Sub)
            Assert.Equal({"Power=sendir,1:1,1,38000,1,1,21,64,21,3000", "Input=IN\x0D", "Hex=\x0A"}, d.Commands.Cast(Of PadDesigner.clsCommand)().Select(Function(c) c.Name & "=" & c.Command))
            Assert.Contains(PadDesigner.modGeneral.rm.GetString("String920"), Messages)
        Finally
            main.Dispose()
            IO.File.Delete(db)
        End Try
    End Sub
    ' The online code database's host points at this machine, where a stand-in web server answers
    ' with its manufacturers, device types, code sets and codes.
    <Fact>
    Public Sub OnlineDatabaseCodesImportAsTheChosenEmitterSends()
        Dim main = StartMain()
        Try
            Using web As New WebStandIn
                ' Fixed JSON is served under the API root. Each index lists one manufacturer,
                ' device type and code set, and the code set holds Power and Mute.
                Dim api = "/api/v1/YOUR_API_KEY/Manufacturers"
                ' Compact JSON, with no space after the colons.
                web.Serve(api & "/index.html", Text.Encoding.UTF8.GetBytes("[{""Key"":""acme"",""Manufacturer"":""Acme""}]"))
                web.Serve(api & "/acme/devicetypes/index.html", Text.Encoding.UTF8.GetBytes("[{""Key"":""tv"",""DeviceType"":""TV""}]"))
                web.Serve(api & "/acme/devicetypes/tv/codesets/index.html", Text.Encoding.UTF8.GetBytes("[{""Key"":""c1"",""Codeset"":""T100""}]"))
                web.Serve(api & "/acme/devicetypes/tv/codesets/c1", Text.Encoding.UTF8.GetBytes("[{""KeyName"":""Power"",""IRCode"":""38000,1,1,21,64,21,3000""}, {""KeyName"":""Mute"",""IRCode"":""38000,1,1,21,21,21,3000""}]"))
                Dim p = OpenNewProject(main)
                main.ButtonItem17.RaiseClick()
                Dim d As PadDesigner.clsDevice = p.Devices(0)
                InDialog(Of PadDesigner.frmCommands)(Sub() main.ButtonItem34.RaiseClick(),
                    Sub(f)
                        f.chkShowIRDatabase.Checked = True
                        f.radOnlineDatabase.Checked = True
                        AnswerMessage(DialogResult.Yes)
                        f.btnConnect.PerformClick()
                        f.cboManufacturer.SelectedIndex = 0
                        f.cboDeviceType.SelectedIndex = 0
                        f.cboCodeset.SelectedIndex = 0
                        ' The code combo starts with Import All Codes, the selection used by the
                        ' first import.
                        Assert.Equal({"Import All Codes", "Power", "Mute"}, f.cboCodes.Items.Cast(Of String)())
                        ' numImportRepeat 2 replaces the repeat count in the imported code:
                        ' 38000,1,1 in the source becomes 38000,2,1 in both commands.
                        f.numImportRepeat.Value = 2
                        AnswerMessage(DialogResult.Yes)
                        f.btnImport.PerformClick()
                        ' For the Keene emitter the code is converted.
                        f.cboTargetEmitter.SelectedIndex = 1
                        f.cboCodes.SelectedIndex = 1
                        f.txtPrefix.Text = "K_"
                        AnswerMessage(DialogResult.Yes)
                        f.btnImport.PerformClick()
                    End Sub)
                Assert.Equal({"Power=sendir,1:1,1,38000,2,1,21,64,21,3000", "Mute=sendir,1:1,1,38000,2,1,21,21,21,3000", "K_Power=K 2602 0222 0680 0222 2000 00 130B0 1"},
                             d.Commands.Cast(Of PadDesigner.clsCommand)().Select(Function(c) c.Name & "=" & c.Command))
                ' The server log shows the codes came from a GET of the code set's path.
                Assert.Contains("GET " & api & "/acme/devicetypes/tv/codesets/c1 ", web.Log)
            End Using
        Finally
            main.Dispose()
        End Try
    End Sub

    ' A RedEye unit answers at its own address and port: here the stand-in web server on port 80.
    <Fact>
    Public Sub RedEyeActivitiesAndDeviceCommandsImportIntoFolders()
        Dim main = StartMain()
        Try
            Using web As New WebStandIn
                ' Two rooms are served, Den (1) and Kitchen (2). Kitchen has an activity and an
                ' empty device list; Den has an activity and a TV with one command.
                web.Serve("/redeye/rooms/index.html", Text.Encoding.UTF8.GetBytes("<rooms><room name=""Den"" roomId=""1"" /><room name=""Kitchen"" roomId=""2"" /></rooms>"))
                web.Serve("/redeye/rooms/2/activities", Text.Encoding.UTF8.GetBytes("<activities><activity name=""Watch TV"" activityId=""8"" /></activities>"))
                web.Serve("/redeye/rooms/2/devices", Text.Encoding.UTF8.GetBytes("<devices></devices>"))
                web.Serve("/redeye/rooms/1/activities", Text.Encoding.UTF8.GetBytes("<activities><activity name=""Watch TV"" activityId=""7"" /></activities>"))
                web.Serve("/redeye/rooms/1/devices/index.html", Text.Encoding.UTF8.GetBytes("<devices><device displayName=""TV"" deviceId=""5"" /></devices>"))
                web.Serve("/redeye/rooms/1/devices/5/commands", Text.Encoding.UTF8.GetBytes("<commands><command commandId=""9"" name=""Power"" toggles=""no""></command></commands>"))
                Dim p = OpenNewProject(main)
                main.ButtonItem17.RaiseClick()
                main.cboDeviceType.SelectedIndex = PadDesigner.DeviceTypes.RedEye_Unit
                main.txtIPAddress.Text = "127.0.0.1"
                main.numDevicePort.Value = 80
                Dim d As PadDesigner.clsDevice = p.Devices(0)
                InDialog(Of PadDesigner.frmCommands)(Sub() main.ButtonItem34.RaiseClick(),
                    Sub(f)
                        Assert.True(f.Button13.Visible)
                        f.Button13.PerformClick()
                    End Sub)
                ' Activities share one Activities folder, and each device gets a folder named
                ' deviceId_displayName. The two Watch TV activities stay apart because each name
                ' starts with its room's id and name, such as 1_Den_Watch TV launching activityId
                ' 7. Commands come room by room: Den's activity and device command, then Kitchen's
                ' activity.
                Assert.Equal({"Commands", "Activities", "5_TV"}, d.CommandGroups.Cast(Of PadDesigner.clsCommandGroup)().Select(Function(g) g.Name))
                ' An activity of the same name in another room is a command of its own.
                Assert.Equal({"Activities:1_Den_Watch TV=GET /redeye/rooms/1/activities/launch?activityId=7 HTTP/1.0\x0D\x0A", "5_TV:5_TV_Power=GET /redeye/rooms/1/devices/5/commands/send?commandId=9 HTTP/1.0\x0D\x0A",
                              "Activities:2_Kitchen_Watch TV=GET /redeye/rooms/2/activities/launch?activityId=8 HTTP/1.0\x0D\x0A"},
                             d.Commands.Cast(Of PadDesigner.clsCommand)().Select(Function(c) c.Group & ":" & c.Name & "=" & c.Command))
            End Using
        Finally
            main.Dispose()
        End Try
    End Sub
End Class

' Commands on the buttons of a page: dragged from the project tree, highlighted, auto-assigned, stripped.
Public Class ButtonCommandTests
    ''' <summary>A device with the commands, a page with the buttons (by their text), the page open in portrait.</summary>
    Private Shared Function PageWithButtons(main As PadDesigner.frmMain, commands As String(), buttons As String()) As PadDesigner.clsPage
        Dim p = OpenNewProject(main)
        main.ButtonItem17.RaiseClick()
        Dim d As PadDesigner.clsDevice = p.Devices(0)
        For Each c In commands
            ' Each command's text is its name upper-cased, all in the Commands folder of Device 1.
            d.Commands.Add(New PadDesigner.clsCommand With {.Name = c, .Command = c.ToUpper(), .Group = "Commands"})
        Next
        InDialog(Of PadDesigner.frmCommands)(Sub() main.ButtonItem34.RaiseClick(), Sub(f)
                                                                                    End Sub)
        Dim page As PadDesigner.clsPage = p.Pages(0)
        For i = 0 To buttons.Length - 1
            ' Buttons are stacked 80 pixels apart at x 20, each 120 by 60, so they do not overlap.
            page.Objects.Add(main.CreatePageObject(20, 20 + 80 * i, "", 120, 60, p.Filename, buttons(i), True))
        Next
        Dim portrait = main.treeProjects.Nodes.Find("O0", True).Single()
        main.treeProjects.SelectedNode = portrait
        RaiseOn(main.treeProjects, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(portrait, MouseButtons.Left, 1, 0, 0))
        Pump()
        Return page
    End Function

    ''' <summary>The controls that show the page's objects, in the page's order.</summary>
    Private Shared Function PageControls(main As PadDesigner.frmMain) As List(Of Button)
        ' Exactly one bar must be visible or Single throws. Controls without a PageObjectInfo tag
        ' are skipped, and the rest are sorted by ObjectID so the list follows page.Objects.
        Dim bar = main.DotNetBarManager1.Bars.Cast(Of DevComponents.DotNetBar.Bar)().Single(Function(b) b.Visible)
        Return bar.SelectedDockContainerItem.Control.Controls.OfType(Of Button)().Where(Function(b) TypeOf b.Tag Is PadDesigner.PageObjectInfo).OrderBy(Function(b) DirectCast(b.Tag, PadDesigner.PageObjectInfo).ObjectID).ToList()
    End Function

    <Fact>
    Public Sub CommandDraggedFromTheTreeOntoAButtonIsSentByIt()
        Dim main = StartMain()
        Try
            Dim page = PageWithButtons(main, {"Power"}, {"On"})
            Dim target = PageControls(main).Single()
            ' The first child of D0's first folder is the Power command node.
            Dim node = main.treeProjects.Nodes.Find("D0", True).Single().Nodes(0).Nodes(0)
            ' Hover over the command, press on its preview, move it over the button and let go.
            RaiseOn(main.treeProjects, "OnNodeMouseHover", New TreeNodeMouseHoverEventArgs(node))
            Assert.True(main.butPreview.Visible)
            RaiseOn(main.butPreview, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            ' The target's centre is converted from its own coordinates to the main form's client
            ' coordinates. The preview is placed 24 pixels up and left of that point, so the point
            ' falls inside the preview.
            Dim at = main.PointToClient(target.PointToScreen(New Drawing.Point(target.Width \ 2, target.Height \ 2)))
            main.butPreview.Location = New Drawing.Point(at.X - 24, at.Y - 24)
            ' CheckForButtonUnderneath gives the button under the preview a border of 1.
            main.CheckForButtonUnderneath()
            Assert.Equal(1, target.FlatAppearance.BorderSize)
            RaiseOn(main.butPreview, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            ' Dropping onto the button adds one SendCommand action to list 0 with the Release
            ' class and hides the preview.
            Dim action As PadDesigner.clsAction = DirectCast(DirectCast(page.Objects(0), PadDesigner.clsPageObject).Actions(0), ArrayList).Cast(Of PadDesigner.clsAction)().Single()
            Assert.Equal({"Device 1", "Power", PadDesigner.ActionTypes.SendCommand.ToString(), PadDesigner.ActionClassTypes.Release.ToString()},
                         {action.Target, action.CommandName, action.Type.ToString(), action.ActionClassType.ToString()})
            Assert.False(main.butPreview.Visible)
        Finally
            main.Dispose()
        End Try
    End Sub
    ' Highlighting and auto-assign are pro and trial features (their items stay hidden): the test
    ' clicks the items behind that check.
    <Fact>
    Public Sub ButtonsWithoutCommandsAreHighlightedAutoAssignedAndStripped()
        Dim main = StartMain()
        Try
            Dim page = PageWithButtons(main, {"Power", "Volume Up", "Volume Down"}, {"Power", "Volume", "Lights"})
            Dim objects = page.Objects.Cast(Of PadDesigner.clsPageObject)().ToList()
            ' Pow matches only Power. Volume matches both volume commands. Object 2 already holds
            ' an action before auto-assign runs.
            objects(0).AutoAssignCommandFilter = "Pow"
            objects(1).AutoAssignCommandFilter = "Volume"   ' matches two commands: left alone
            objects(2).AutoAssignCommandFilter = "Pow"
            DirectCast(objects(2).Actions(1), ArrayList).Add(New PadDesigner.clsAction With {.Type = PadDesigner.ActionTypes.SendCommand, .Target = "Device 1", .CommandName = "Volume Up"})
            Assert.False(main.ButtonItem124.Visible Or main.ButtonItem125.Visible)

            main.ButtonItem124.RaiseClick()
            ' Highlighting gives border 1 to buttons without actions, the first two; Lights
            ' already sends Volume Up.
            Assert.Equal({1, 1, 0}, PageControls(main).Select(Function(b) b.FlatAppearance.BorderSize))

            InDialog(Of PadDesigner.frmSelectDeviceCommandFolder)(Sub() main.ButtonItem125.RaiseClick(),
                Sub(f)
                    ' The folder dialog opens on Device 1 and its Commands folder.
                    Assert.Equal("Device 1", f.cboCommandDevice.Text)
                    Assert.Equal("Commands", f.cboCommandFolder.Text)
                    f.btnSave.PerformClick()
                End Sub)
            ' Only the Power button is assigned, so the count is 1. Volume matches two commands
            ' and stays empty, and Lights keeps its own action.
            Assert.Equal("1 " & PadDesigner.modGeneral.rm.GetString("String431"), Messages.Last())
            Assert.Equal("Power", DirectCast(objects(0).Actions(0), ArrayList).Cast(Of PadDesigner.clsAction)().Single().CommandName)
            Assert.Empty(DirectCast(objects(1).Actions(0), ArrayList))

            AnswerMessage(DialogResult.Yes)
            ' Stripping, once confirmed, reports 2, the Power and Lights buttons. Afterwards all
            ' eight action lists of every object are empty.
            main.ButtonItem87.RaiseClick()
            Assert.Equal("2 " & PadDesigner.modGeneral.rm.GetString("String1100"), Messages.Last())
            Assert.True(objects.All(Function(o) Enumerable.Range(0, 8).All(Function(i) DirectCast(o.Actions(i), ArrayList).Count = 0)))
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
