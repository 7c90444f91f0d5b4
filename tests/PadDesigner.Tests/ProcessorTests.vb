' The processor jobs (issue 12). The processor items show only when JALNERO_PROCESSOR_ENABLED is on;
' the tests begin behind that check: the processor is added as ButtonItem131's handler does, and the
' forms are opened as the ribbon handlers open them. The device is a stand-in on this machine: sshd
' on 127.0.0.1:22 (tests/processor-standin.sh, started before the tests) and the PLN port 5000
' (stubs/Processor/pln_standin.py, started by the test with the values it answers).
Public Class ProcessorTests
    Private Const Device As String = "/opt/helpermonkeys/"

    ''' <summary>The PLN stand-in on 127.0.0.1:5000; Record holds the lines it received.</summary>
    Private Class PlnStandIn
        Implements IDisposable
        Public ReadOnly RecordFile As String = Path.GetTempFileName()
        Private ReadOnly Server As Process

        Public Sub New(ParamArray values As String())
            Dim script = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/Processor/pln_standin.py")
            Server = Process.Start(New ProcessStartInfo("python3", """" & script & """ 5000 """ & RecordFile & """ " & String.Join(" ", values)) With {.UseShellExecute = False})
            PumpUntil(Function()
                          Try
                              Using c As New Net.Sockets.TcpClient("127.0.0.1", 5000)
                                  Return True
                              End Using
                          Catch ex As Net.Sockets.SocketException
                              Return False
                          End Try
                      End Function, 10)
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

    ' Xvfb has no window manager, so no window is ever activated: the forms that set themselves up
    ' in Activated get that event as a window manager would give it.
    Private Shared Sub Activate(f As Form)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
    End Sub

    ' A new project with a processor, selected as AddJalneRoProcessor leaves it.
    Private Shared Function StartWithProcessor(ByRef proc As PadDesigner.clsDevice) As PadDesigner.frmMain
        Dim main = StartMain()
        PadDesigner.modGeneral.PROGRAM_DIR = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"   ' the program's own folder
        Dim dir = Path.Combine(Path.GetTempPath(), "proc-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        OnNext(Of PadDesigner.frmNewProjectSelection)(Sub(f)
                                                           f.CreateNewProject("Home", dir, 1024, 768)
                                                           f.Close()
                                                       End Sub)
        main.ButtonItem2.RaiseClick()
        PumpUntil(Function() PadDesigner.modGeneral.CurrentProjectID >= 0)
        main.AddJalneRoProcessor(PadDesigner.DeviceTypes.JalneRo_Processor)
        Pump()
        proc = main.AdvPropertyGrid1.SelectedObject
        Return main
    End Function

    ' The processor's address, key and SSH password as a user sets them (ButtonItem128), and the
    ' device's login password set to match.
    Private Shared Sub Configure(main As PadDesigner.frmMain)
        OnNext(Of PadDesigner.frmConfigureProcessor)(Sub(f)
                                                          f.txtIPAddress.Text = "127.0.0.1"
                                                          f.txtProcessorKey.Text = "KEY-1"
                                                          f.txtSSHPassword.Text = "pw"
                                                          f.btnSave.PerformClick()
                                                      End Sub)
        main.ButtonItem128.RaiseClick()
        Pump()
        Dim chpasswd = Process.Start(New ProcessStartInfo("chpasswd") With {.UseShellExecute = False, .RedirectStandardInput = True})
        chpasswd.StandardInput.WriteLine("centro:" & PadDesigner.modGeneral.GetCentroPWD(False) & "pw")
        chpasswd.StandardInput.Close()
        chpasswd.WaitForExit()
    End Sub

    ' As ButtonItem136's handler does: save the project, then the upload dialog. The upload runs its
    ' own message boxes, so it is started after the watcher has returned.
    Private Shared Sub Upload(main As PadDesigner.frmMain, fill As Action(Of PadDesigner.frmProcessorUpload))
        main.SaveProject(PadDesigner.modGeneral.CurrentProjectID, True)
        Dim failure As Exception = Nothing
        OnNext(Of PadDesigner.frmProcessorUpload)(Sub(f) f.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    Activate(f)
                    fill(f)
                    f.Button1.PerformClick()
                Catch ex As Exception
                    failure = ex
                Finally
                    f.Close()
                End Try
            End Sub)))
        Dim u As New PadDesigner.frmProcessorUpload
        u.p = PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID)
        u.ShowDialog()
        u.Dispose()
        If failure IsNot Nothing Then Throw New Exception("The upload failed", failure)
    End Sub

    <Fact>
    Public Sub ConfigureKeepsAddressKeyAndPasswordInTheDevice()
        Dim proc As PadDesigner.clsDevice = Nothing
        Dim main = StartWithProcessor(proc)
        Try
            Configure(main)
            Assert.Equal("127.0.0.1", proc.IPAddress)
            Assert.Equal("KEY-1", proc.ProcessorKey)
            Assert.Equal("pw", proc.ProcessorSSHPassword)
            Assert.Equal("127.0.0.1", main.txtProcessorIPAddress.Text)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UploadSendsTheFilesTimersAndCommands()
        Dim proc As PadDesigner.clsDevice = Nothing
        Dim main = StartWithProcessor(proc)
        Try
            Configure(main)
            Dim m As New PadDesigner.clsTimedMacro With {.Name = "Morning", .MacroType = PadDesigner.MacroTypes.Daily, .MacroTime = New Date(2020, 1, 1, 7, 30, 0)}
            proc.TimedMacros.Add(m)
            File.Delete(Device & "helpermonkeys.conf")
            File.WriteAllText(Device & "mongoose_acc.txt", "")
            Using pln As New PlnStandIn("0_0_7=" & PadDesigner.modGeneral.CURRENT_PROCESSOR_FIRMWARE_VERSION)
                Upload(main, Sub(f) f.chkEnableWebServer.Checked = True)
                Assert.Contains("""key"": ""0_0_7""", pln.Record)
                Assert.Contains("""key"": ""10_10370_1""", pln.Record)
            End Using
            Assert.Contains("* LICENSEKEY KEY-1", File.ReadAllText(Device & "helpermonkeys.conf"))
            Assert.Contains("""30_0_1""", File.ReadAllText(Device & "projectmacros.conf"))
            Assert.True(File.Exists(Device & "http/ui/graphs/config.json"))
            Assert.Contains("page1.html", File.ReadAllText(Device & "http/ui/index.html"))
            Assert.True(File.Exists(Device & "backup/project.bak"))
            Assert.False(File.Exists(Device & "mongoose_acc.txt"))
            Assert.Equal(PadDesigner.modGeneral.rm.GetString("String535"), Messages.Last())
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
