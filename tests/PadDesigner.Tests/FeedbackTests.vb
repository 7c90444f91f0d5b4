' Device feedback (frmFeedback): rules for what the device sends, and the traffic viewer.
Public Class FeedbackTests
    ''' <summary>
    ''' Flattens a device's feedback rules to "name=data" strings, so a whole rule list can be
    ''' compared in one assertion.
    ''' </summary>
    Private Shared Function Rules(d As PadDesigner.clsDevice) As IEnumerable(Of String)
        Return d.ActionConditions.Cast(Of PadDesigner.clsActionCondition)().Select(Function(c) c.Name & "=" & c.Data)
    End Function

    <Fact>
    Public Sub RulesAreAddedUpdatedRemovedExportedAndImported()
        Dim main = StartMain()
        ' A fresh temp name per run, deleted in Finally whether the test passes or fails.
        Dim file = Path.Combine(Path.GetTempPath(), "rules" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".dc2")
        Try
            Dim p = OpenNewProject(main)
            main.ButtonItem17.RaiseClick()
            Dim d As PadDesigner.clsDevice = p.Devices(0)
            ' The feedback dialog is modal, so everything done to it runs inside the act passed to
            ' InDialog, which closes it afterwards.
            InDialog(Of PadDesigner.frmFeedback)(Sub() main.btnFeedbackConfigure.RaiseClick(),
                Sub(f)
                    Assert.Equal("Device 1", f.lblDevice.Text)
                    ' A new device's terminator shows as escape text, not as a raw carriage
                    ' return.
                    Assert.Equal("\x0D", f.txtTerminator.Text)
                    f.txtTerminator.Text = "\x0A"
                    For Each rule In {"Power on=PWR1", "Power off=PWR0"}
                        f.txtName.Text = rule.Split("="c)(0)
                        f.txtData.Text = rule.Split("="c)(1)
                        f.cmdAdd.PerformClick()
                    Next
                    ' A pattern rule must name the label that takes the value.
                    f.txtName.Text = "Volume"
                    ' No label is chosen for this pattern rule, so the add is refused and the list
                    ' stays at the two plain rules.
                    f.txtData.Text = "VOL"
                    f.cboCondition.SelectedIndex = 1
                    f.cmdAdd.PerformClick()
                    Assert.Equal(2, f.listActions.Items.Count)
                    ' Back to the plain condition, so the update below is not checked against the
                    ' pattern rule's needs.
                    f.cboCondition.SelectedIndex = 0

                    ' Selecting a row loads its name and data into the edit boxes.
                    f.listActions.Items(0).Selected = True
                    Assert.Equal("PWR1", f.txtData.Text)
                    f.txtData.Text = "POWER 1"
                    f.cmdUpdate.PerformClick()
                    ' Column 1 shows the String836 resource text followed by the rule's data.
                    Assert.Equal(PadDesigner.modGeneral.rm.GetString("String836") & " POWER 1", f.listActions.Items(0).SubItems(1).Text)

                    ' The file dialog answer is queued before the click, because the click does
                    ' not return until the dialog closes; WhenOpen fills it in from its timer.
                    AnswerFileDialog(file)
                    f.cmdExport.PerformClick()
                    f.listActions.Items(1).Selected = True
                    AnswerMessage(DialogResult.Yes)
                    f.cmdRemove.PerformClick()
                    ' The device's list already reflects the removal while the feedback dialog is
                    ' still open.
                    Assert.Equal({"Power on=POWER 1"}, Rules(d))
                    ' Changing the saved rule's data lets the import prove it overwrote the rule
                    ' from the file.
                    d.ActionConditions(0).Data = "changed"
                    AnswerFileDialog(file)
                    AnswerMessage(DialogResult.Yes)
                    AnswerMessage(DialogResult.Yes)   ' overwrite the rule of the same name
                    f.cmdImport.PerformClick()
                End Sub)
            ' After the import, "Power on" has its exported data back and "Power off" is added
            ' again after it.
            Assert.Equal({"Power on=POWER 1", "Power off=PWR0"}, Rules(d))
            ' The terminator typed in the dialog ends up on the device.
            Assert.Equal("\x0A", d.ResponseTerminator)
            Assert.Contains(PadDesigner.modGeneral.rm.GetString("String840"), Messages)
        Finally
            main.Dispose()
            IO.File.Delete(file)
        End Try
    End Sub

    ' A processor's feedback (ButtonItem138) keeps its rules apart from a device's own. Processors
    ' are behind their feature check: the test adds one as ButtonItem131's handler does.
    <Fact>
    Public Sub ProcessorFeedbackRulesGoIntoItsLinkedRules()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            main.AddJalneRoProcessor(PadDesigner.DeviceTypes.JalneRo_Processor)
            Dim d As PadDesigner.clsDevice = p.Devices(0)
            ' ButtonItem138 opens the same feedback dialog as a device's configure button.
            InDialog(Of PadDesigner.frmFeedback)(Sub() main.ButtonItem138.RaiseClick(),
                Sub(f)
                    f.txtName.Text = "Input 1 on"
                    f.txtData.Text = "I1ON"
                    f.cmdAdd.PerformClick()
                End Sub)
            Assert.Equal({"Input 1 on=I1ON"}, d.LinkedProcessorActionConditions.Cast(Of PadDesigner.clsActionCondition)().Select(Function(c) c.Name & "=" & c.Data))
            ' The device's own rule list stays empty.
            Assert.Empty(Rules(d))
        Finally
            main.Dispose()
        End Try
    End Sub

    ' Auto-assign is a pro and trial feature (its button stays hidden): the test clicks the button behind that check.
    <Fact>
    Public Sub AutoAssignGivesEachRuleTheOneCommandItsFilterMatches()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            main.ButtonItem17.RaiseClick()
            Dim d As PadDesigner.clsDevice = p.Devices(0)
            For Each c In {"Power On", "Power Off", "Input HDMI"}
                d.Commands.Add(New PadDesigner.clsCommand With {.Name = c, .Command = c.ToUpper(), .Group = "Commands"})
            Next
            InDialog(Of PadDesigner.frmFeedback)(Sub() main.btnFeedbackConfigure.RaiseClick(),
                Sub(f)
                    ' Each entry is name=data=filter; "On" matches only "Power On", and "HDMI"
                    ' only "Input HDMI".
                    For Each rule In {"On=PWR1=On", "Power=PWR=Power", "Input=HDMI=HDMI"}   ' "Power" matches two commands: left alone
                        f.txtName.Text = rule.Split("="c)(0)
                        f.txtData.Text = rule.Split("="c)(1)
                        f.txtAutoAssignFilter.Text = rule.Split("="c)(2)
                        f.cmdAdd.PerformClick()
                    Next
                    Assert.False(f.Button4.Visible)
                    ' Button4 is hidden, so its OnClick is raised directly.
                    InDialog(Of PadDesigner.frmSelectDeviceCommandFolder)(Sub() RaiseOn(f.Button4, "OnClick", EventArgs.Empty),
                        Sub(s)
                            ' The command picker opens on the feedback's own device and its
                            ' "Commands" folder.
                            Assert.Equal({"Device 1", "Commands"}, {s.cboCommandDevice.Text, s.cboCommandFolder.Text})
                            s.chkAdvanced.Checked = True
                            ' The delay set here becomes the delay of every assigned action, 1.5
                            ' below.
                            s.delayInput.Value = 1.5D
                            s.btnSave.PerformClick()
                        End Sub)
                    Assert.Equal("2 commands were assigned", Messages.Last())
                    ' Column 2 begins with each rule's action count: one for "On", none for the
                    ' ambiguous "Power", one for "Input".
                    Assert.Equal({"1", "0", "1"}, f.listActions.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text.Substring(0, 1)))
                End Sub)
            ' Each rule's actions as target:command:delay, joined by commas; a rule with no
            ' actions gives an empty string.
            Dim sent = d.ActionConditions.Cast(Of PadDesigner.clsActionCondition)().Select(Function(c) String.Join(",", c.Actions.Cast(Of PadDesigner.clsAction)().Select(Function(a) a.Target & ":" & a.CommandName & ":" & a.Delay)))
            Assert.Equal({"Device 1:Power On:1.5", "", "Device 1:Input HDMI:1.5"}, sent)
        Finally
            main.Dispose()
        End Try
    End Sub

    ' The traffic viewer is a pro and trial feature (its button stays hidden): the test clicks the button behind that check.
    <Fact>
    Public Sub ViewerShowsWhatTheDeviceSendsOverTcpAndUdpAsTextAndHex()
        Dim main = StartMain()
        ' Port 0 lets the system pick a free port; this listener plays the device.
        Dim device As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Try
            device.Start()
            OpenNewProject(main)
            main.ButtonItem17.RaiseClick()
            main.txtIPAddress.Text = "127.0.0.1"
            ' Opens the viewer from the feedback window, lets the device talk, and returns what the viewer shows.
            Dim viewed = Function(talk As Action(Of PadDesigner.frmFeedbackViewer)) As String()
                             Dim shown As String() = Nothing
                             InDialog(Of PadDesigner.frmFeedback)(Sub() main.btnFeedbackConfigure.RaiseClick(),
                                 Sub(f) InDialog(Of PadDesigner.frmFeedbackViewer)(Sub() RaiseOn(f.Button2, "OnClick", EventArgs.Empty),
                                     Sub(v)
                                         talk(v)
                                         ' Five received bytes show as five "\xNN" groups of four
                                         ' characters each, 20 in all, so the wait ends once the
                                         ' whole reply is in.
                                         PumpUntil(Function() v.txtHexData.Text.Length = 20, 10)
                                         shown = {v.txtData.Text, v.txtHexData.Text}
                                     End Sub))
                             Return shown
                         End Function

            main.numDevicePort.Value = DirectCast(device.LocalEndpoint, Net.IPEndPoint).Port
            Assert.Equal({"PWR1" & vbCr, "\x50\x57\x52\x31\x0D"}, viewed(Sub(v)
                                                                           ' The viewer asks; the device answers.
                                                                           v.txtSendData.Text = "PWR?\x0D"
                                                                           ' The click connects and sends, so the accept below
                                                                           ' only returns once the viewer has reached the
                                                                           ' listener.
                                                                           v.Button1.PerformClick()
                                                                           Using peer = device.AcceptTcpClient()
                                                                               ' "PWR?\x0D" arrives as five bytes: the escape
                                                                               ' becomes a single carriage return.
                                                                               Dim asked(4) As Byte
                                                                               peer.GetStream().Read(asked, 0, 5)
                                                                               Assert.Equal("PWR?" & vbCr, Text.Encoding.ASCII.GetString(asked))
                                                                               peer.GetStream().Write(Text.Encoding.ASCII.GetBytes("PWR1" & vbCr), 0, 5)
                                                                           End Using
                                                                       End Sub))

            Dim free As New Net.Sockets.UdpClient(0)
            ' The port number comes from a UDP socket that is closed at once, leaving it free for
            ' the viewer to receive on.
            main.numDevicePort.Value = DirectCast(free.Client.LocalEndPoint, Net.IPEndPoint).Port
            free.Close()
            main.chkUDP.Checked = True
            Assert.Equal({"VOL5" & vbCr, "\x56\x4F\x4C\x35\x0D"}, viewed(Sub(v)
                                                                           Using peer As New Net.Sockets.UdpClient()
                                                                               ' The device's reply is sent straight to the device
                                                                               ' port on loopback.
                                                                               peer.Send(Text.Encoding.ASCII.GetBytes("VOL5" & vbCr), 5, "127.0.0.1", CInt(main.numDevicePort.Value))
                                                                           End Using
                                                                       End Sub))
            ' Among the messages shown is the String961 resource text.
            Assert.Contains(PadDesigner.modGeneral.rm.GetString("String961"), Messages)
        Finally
            main.Dispose()
            ' Stopped in Finally so the listener's port is released even when an assertion fails.
            device.Stop()
        End Try
    End Sub
End Class
