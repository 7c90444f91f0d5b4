' Links of page objects to other systems, set through their ribbon items and dialogs as a user
' would (their bars stay hidden behind the feature checks), then built as the transfer builds.
Public Class IntegrationTests
    ''' <summary>
    ''' OnNodeMouseClick, OnMouseDown and OnMouseUp are protected members, so reflection reaches
    ''' them only with non-public instance binding flags.
    ''' </summary>
    Private Const Instance = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    ''' <summary>
    ''' Holds an exception thrown inside a dialog that Fill drives. Build rethrows it, so a failure
    ''' inside a modal loop fails the test instead of being swallowed by the dialog. Every test here
    ''' that uses Fill calls Build afterwards.
    ''' </summary>
    Private Failure As Exception

    ' A new project with one device of the given type, opened in the main window.
    Private Function NewProject(main As frmMain, type As DeviceTypes) As clsProject
        Dim p = OpenNewProject(main)
        main.ButtonItem17.RaiseClick()
        ' The enum value is used directly as the combo index, so the order of DeviceTypes must
        ' match the order of the combo's items.
        main.cboDeviceType.SelectedIndex = type
        Return p
    End Function

    ' Puts buttons (False) and gauges (True) on the home page as drops of an image do, opens the
    ' page and clicks the first of them.
    Private Sub PlaceObjects(main As frmMain, ParamArray gauges() As Boolean)
        ' Reads the current project the same way Build does, so objects added here are the ones
        ' that get built.
        Dim p As clsProject = modGeneral.Projects(modGeneral.CurrentProjectID)
        Dim img = Path.Combine(Path.GetDirectoryName(p.Filename), "go.png")
        ' A blank image of the same 120 by 50 size that is passed to CreatePageObject, saved
        ' beside the project file.
        Using bmp As New Drawing.Bitmap(120, 50)
            bmp.Save(img)
        End Using
        For Each gauge In gauges
            ' The ribbon click chooses the kind of object before CreatePageObject makes it, as a
            ' user's choice before dropping an image would.
            If gauge Then main.ButtonItem47.RaiseClick() Else main.ButtonItem9.RaiseClick()
            ' Objects are stacked 60 pixels apart because Objects.Count grows after each Add. The
            ' first object sits at y 20 and the second at y 80, leaving a 10 pixel gap under each
            ' 50 pixel object.
            Dim o = main.CreatePageObject(20, 20 + 60 * p.Pages(0).Objects.Count, img, 120, 50, p.Filename, "Go", True)
            o.PortraitVisible = True
            p.Pages(0).Objects.Add(o)
        Next
        ' Setting SelectedNode would raise only the selection events, not NodeMouseClick. The
        ' protected handler is therefore invoked directly, as a real left click on the home page's
        ' node tagged O0 would invoke it.
        GetType(TreeView).GetMethod("OnNodeMouseClick", Instance).Invoke(main.treeProjects, {New TreeNodeMouseClickEventArgs(Node(main, "O0"), MouseButtons.Left, 1, 0, 0)})
        ' The page's controls must exist before ClickObject searches for them, and First throws if
        ' none is found.
        Pump()
        ' Each test's later link settings apply to whichever object was clicked last, which is why
        ' some tests call ClickObject again before setting up a second object.
        ClickObject(main, 0)
    End Sub

    ''' <summary>
    ''' Finds the page button whose PageObjectInfo tag carries the given ObjectID. First throws if
    ''' the index names no placed object, for example 1 when only one object was placed.
    ''' </summary>
    Private Sub ClickObject(main As frmMain, index As Integer)
        ' The TypeOf check comes before CType, so controls with another tag, or with no tag, are
        ' skipped instead of failing the cast.
        Dim b = FindControls(main).OfType(Of clsButton)().First(Function(c) TypeOf c.Tag Is PageObjectInfo AndAlso CType(c.Tag, PageObjectInfo).ObjectID = index)
        ' Down comes before up, as in a real click. The point (5, 5) lies inside the 120 by 50
        ' control.
        For Each m In {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(m, Instance).Invoke(b, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Next
        Pump()
    End Sub

    ''' <summary>
    ''' Searches every level of the project tree for the node whose Tag, as a string, equals tag.
    ''' First throws if no node matches, and nodes without a tag never match a non-empty tag.
    ''' </summary>
    Private Function Node(main As frmMain, tag As String) As TreeNode
        ' The lambda is declared with an explicit Func type so that it can call itself. It lists
        ' each node before its children, giving a depth-first, pre-order walk.
        Dim all As Func(Of TreeNodeCollection, IEnumerable(Of TreeNode)) = Function(ns) ns.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(all(n.Nodes)))
        Return all(main.treeProjects.Nodes).First(Function(n) CStr(n.Tag) = tag)
    End Function

    ''' <summary>
    ''' A lazy, pre-order walk over every nested control, so the buttons on an opened page are found
    ''' however deeply they are nested.
    ''' </summary>
    Private Iterator Function FindControls(c As Control) As IEnumerable(Of Control)
        For Each x As Control In c.Controls
            Yield x
            For Each y In FindControls(x)
                Yield y
            Next
        Next
    End Function

    ' Builds the project as the transfer does and reads back the panel file it wrote.
    Private Function Build() As String
        ' Surfaces a failure recorded by Fill before building, so the test reports the dialog's
        ' exception rather than a later, misleading assertion.
        If Failure IsNot Nothing Then Throw Failure
        Dim p As clsProject = modGeneral.Projects(modGeneral.CurrentProjectID)
        modBuild.GenerateBuildFiles(p)
        ' The panel file is read from the folder that GenerateBuildFiles writes into, named after
        ' the project's file name and project name.
        Return clsEncryption.Decrypt(p.Filename & "_Files\" & p.Name & ".dc7")
    End Function

    ' Fills in the next dialog of type T in its own modal loop, after the activation no window
    ' manager gives here, so that the dialogs and messages it opens in turn are answered too.
    Private Sub Fill(Of T As Form)(act As Action(Of T))
        ' The handler runs when the next form of type T appears. BeginInvoke defers the work until
        ' that form's own message loop is running, so ShowDialog has started and any dialog that
        ' act opens nests inside it. OnNext must therefore be registered before the click that
        ' opens the dialog.
        OnNext(Of T)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                Try
                                                                    Activate(f)
                                                                    act(f)
                                                                Catch ex As Exception
                                                                    ' The exception is recorded and the dialog is
                                                                    ' closed, so ShowDialog returns and the caller
                                                                    ' carries on; Build then rethrows the exception.
                                                                    Failure = ex
                                                                    f.Close()
                                                                End Try
                                                            End Sub)))
    End Sub

    ' In the number picker: a new number, linked to the processor, chosen.
    Private Sub PickNewLinkedNumber()
        ' The tick acts on SelectedNode, so Button2 must leave the new number selected. If nothing
        ' is selected, the resulting exception is caught by Fill and surfaced by Build.
        Fill(Of frmNumberSetup)(Sub(f)
                                      f.Button2.PerformClick()
                                      f.treeNumbers.SelectedNode.Checked = True
                                      f.btnExit.PerformClick()
                                  End Sub)
    End Sub

    <Fact>
    Public Sub Crestron()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.Crestron_Processor)
            PlaceObjects(main, False)
            ' The link is set on the button that PlaceObjects clicked. The asserted command shows
            ' join 12 written as Q0012.
            main.chkCrestron.Checked = True
            main.cboCrestronProcessor.SelectedIndex = 0
            main.numCrestronJoin.Value = 12
            main.chkCrestronButtonHold.Checked = True
            main.chkCrestronRequestFeedback.Checked = True
            Dim xml = Build()
            Assert.Contains("hold=""1""", xml)
            Assert.Contains("server=""0"" join=""12""", xml)
            Assert.Contains("<dr id=""0"" cmd=""Q0012\x0D""", xml)
        Finally
            main.Dispose()
        End Try
    End Sub

    ' An object takes one link: with any link on, ticking any other is refused.
    <Fact>
    Public Sub AnObjectTakesOneLinkOnly()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.Generic_Device)
            PlaceObjects(main, False)
            ' Every link checkbox on the object panel. That is 14 boxes, giving 182 ordered pairs
            ' to try.
            Dim boxes = {main.chkCrestron, main.chkLutron, main.chkRako, main.chkMarineMagicEye, main.chkLegoolus, main.chkNuvo, main.chkOpus,
                         main.chkSystemlineController, main.chkSystemlineMusicServer, main.chkLegrand, main.chkCBusLighting, main.chkFutronix, main.chkHDL, main.chkArtnet}
            For Each a In boxes
                a.Checked = True
                For Each b In boxes.Where(Function(x) x IsNot a)
                    b.Checked = True
                    ' The program must untick the second box itself. The message names the pair
                    ' that broke the rule.
                    Assert.False(b.Checked, a.Name & " then " & b.Name)
                Next
                ' Unticking the first box before the next round leaves no link on, so each pair
                ' starts from a single link.
                a.Checked = False
            Next
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Lutron()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.Lutron_Processor)
            PlaceObjects(main, False)
            main.chkLutron.Checked = True
            main.cboLutronProcessor.SelectedIndex = 0
            ' The address text appears verbatim both in laddress and inside the generated command.
            main.txtLutronAddress.Text = "[1:2:3]"
            main.numLutronButton.Value = 4
            Dim xml = Build()
            Assert.Contains("server=""0"" laddress=""[1:2:3]"" lbutton=""4""", xml)
            Assert.Contains("cmd=""RKLS, [1:2:3]\x0D\x0A""", xml)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RakoAndItsModule()
        Dim main = StartMain()
        Try
            Dim p = NewProject(main, DeviceTypes.Rako_Processor)
            PlaceObjects(main, False)
            main.chkRako.Checked = True
            main.cboRakoProcessor.SelectedIndex = 0
            main.numRakoRoom.Value = 2
            main.numRakoSceneChannel.Value = 3
            ' The module: the device linked to a processor, one of its channels linked to a number.
            main.ButtonItem131.RaiseClick()
            ' D0 is the project's first device, the one NewProject created. The processor link is
            ' set on it before its module dialog opens.
            main.treeProjects.SelectedNode = Node(main, "D0")
            main.chkProcessorLink.Checked = True
            Fill(Of frmCentroDynamicDriverLinks)(Sub(f)
                                                       f.numNodeID.Value = 0
                                                       f.numValueID.Value = 0
                                                       ' Room and channel both 0 are refused. The message
                                                       ' this raises is checked after the dialog closes, at
                                                       ' the Messages.Last assertion.
                                                       f.Button4.PerformClick()   ' room and channel 0: refused
                                                       f.txtName.Text = "Lounge"
                                                       f.numNodeID.Value = 2
                                                       f.numValueID.Value = 3
                                                       f.Button4.PerformClick()
                                                       ' The number picker's handler is queued before the
                                                       ' double-click that opens it, so the picker is
                                                       ' answered inside this dialog's loop.
                                                       PickNewLinkedNumber()
                                                       RaiseOn(f.lstComponents, "OnDoubleClick", EventArgs.Empty)
                                                       f.btnSave.PerformClick()
                                                   End Sub)
            ' Opens the module dialog, which the Fill queued above then drives to completion
            ' before this call returns.
            main.btnRakoCentroModule.RaiseClick()
            Assert.Contains("Invalid Room and Channel values", Messages.Last())
            Dim xml = Build()
            Assert.Contains("rkr=""2"" rks=""3""", xml)
            ' The node combines the processor network ID with room 2 and channel 3; for an ID of 5
            ' it would read 5_2_3.
            Assert.Contains("pnetworknode=""" & p.Devices(0).ProcessorNetworkID & "_2_3""", xml)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub MarineMagicEye()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.MarineMagicEye_Processor)
            PlaceObjects(main, False)
            main.chkMarineMagicEye.Checked = True
            main.cboMagicEyeProcessor.SelectedIndex = 0
            main.numMagicEye.Value = 5
            main.cboMarineMagicEyeButtonType.SelectedIndex = 1
            main.txtMarineMagicEyeChannels.Text = "1,2"
            ' Button type index 1 is written as mmess 1, and the channel text 1,2 is copied
            ' unchanged into mmescl.
            Assert.Contains("mme=""5"" mmess=""1"" mmescl=""1,2""", Build())
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Legoolus()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.Generic_Device)
            ' A single gauge, so the asserted range min 0 to max 100 comes from a gauge object.
            PlaceObjects(main, True)
            main.chkLegoolus.Checked = True
            main.cboLegoolusProcessor.SelectedIndex = 0
            main.numLegoolus.Value = 7
            Dim xml = Build()
            Assert.Contains("server=""0"" lgoo=""7""", xml)
            Assert.Contains("min=""0"" max=""100""", xml)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Nuvo()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.Nuvo_System)
            PlaceObjects(main, False)
            main.chkNuvo.Checked = True
            main.cboNuvoDevice.SelectedIndex = 0
            main.numNuvoZone.Value = 2
            main.numNuvoSource.Value = 4
            ' The command is chosen by its text, so the test does not depend on the item order;
            ' the build writes it as nvc 3 with zone 2 and source 4 in the command.
            main.cboNuvoCommand.SelectedItem = "Select Source"
            Assert.Contains("nvz=""2"" nvs=""4"" nvc=""3"" servercmd=""*Z2SRC4\x0D""", Build())
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Opus()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.Opus_System)
            main.ButtonItem17.RaiseClick()
            ' Object 0 is a button and object 1 is a gauge. The first set of settings goes to the
            ' button, which PlaceObjects has already clicked.
            PlaceObjects(main, False, True)
            main.chkOpus.Checked = True
            main.cboOpusDevice.SelectedIndex = 0
            main.numOpusMCU.Value = 2
            main.numOpusZone.Value = 3
            main.cboOpusItem.SelectedItem = "Shade Group"
            ' Switches to the gauge, whose link uses the gauge item and transmit device combos
            ' instead of the button's item combo.
            ClickObject(main, 1)
            main.chkOpus.Checked = True
            main.cboOpusDevice.SelectedIndex = 0
            main.cboOpusGaugeItem.SelectedIndex = 0
            main.cboOpusTransmitDevice.SelectedIndex = 1
            Dim xml = Build()
            Assert.Contains("server=""0"" opz=""3"" opm=""2"" opi=""44""", xml)
            Assert.Contains("servertransmit=""1"" opi=""03""", xml)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SystemlineControllerAndMusicServer()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.Systemline_Controller)
            PlaceObjects(main, False, False)
            main.chkSystemlineController.Checked = True
            main.cboSystemlineDevice.SelectedIndex = 0
            main.numSystemlineZone.Value = 2
            main.cboSystemlineFunction.SelectedIndex = 0
            main.numSystemlineSource.Value = 3
            ' The second button takes the music server link, so each of the two Systemline links
            ' is checked on its own object.
            ClickObject(main, 1)
            main.chkSystemlineMusicServer.Checked = True
            main.cboSystemlineMusicServerDevice.SelectedIndex = 0
            main.numSystemlineMusicServerZone.Value = 4
            main.cboSystemlineMusicServerFunction.SelectedIndex = 8
            Dim xml = Build()
            Assert.Contains("slz=""2"" sls=""3"" slf=""0"" servercmd=""$s2src3\x0D\x0A""", xml)
            Assert.Contains("slmz=""4"" slmf=""8"" servercmd=""$4001001CAA\x0D""", xml)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CBus()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.CBus)
            PlaceObjects(main, False)
            main.chkCBusLighting.Checked = True
            main.cboCBusDevice.SelectedIndex = 0
            main.numCBusGroup.Value = 9
            ' In this case function index 1 is written as cblf 2.
            main.cboCBusFunction.SelectedIndex = 1
            Assert.Contains("server=""0"" cblg=""9"" cblf=""2""", Build())
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Futronix()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.Futronix_Lighting)
            PlaceObjects(main, False, False)
            main.chkFutronix.Checked = True
            main.cboFutronixDevice.SelectedIndex = 0
            ' The address combo value 2 is written as ftxadd 3, and scene index 3 below is written
            ' as ftxparam2 3.
            main.numFutronixAddress.Value = 2
            main.cboFutronixFunction.SelectedIndex = 0   ' a scene
            main.numFutronixParam1.Value = 1
            main.cboFutronixScene.SelectedIndex = 3
            ' The second object takes a channel function with parameter 20; the first keeps its
            ' scene.
            ClickObject(main, 1)
            main.chkFutronix.Checked = True
            main.cboFutronixDevice.SelectedIndex = 0
            main.numFutronixAddress.Value = 2
            main.cboFutronixFunction.SelectedIndex = 1   ' a channel
            main.numFutronixParam1.Value = 20
            Dim xml = Build()
            Assert.Contains("ftxadd=""3"" ftxparam1=""1"" ftxparam2=""3"" ftxparam3=""0"" ftxtype=""0""", xml)
            Assert.Contains("ftxadd=""3"" ftxparam1=""20"" ftxparam2=""0"" ftxparam3=""0"" ftxtype=""1""", xml)
            Assert.Contains("cmd=""#0203FB:""", xml)
            Assert.Contains("cmd=""#2201DD:""", xml)
            ' The last module at the last address: the check byte wraps round to 00.
            main.numFutronixAddress.Value = 31
            main.numFutronixParam1.Value = 120
            Assert.Contains("cmd=""#FF0100:""", Build())
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LegrandMyHome()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.LegrandMyHome)
            ' Object 0 is a gauge and object 1 a button, so the first configuration is tried on
            ' the gauge.
            PlaceObjects(main, True, False)
            main.chkLegrand.Checked = True
            Fill(Of frmLegrandMyHomeSetup)(Sub(f)
                                                 f.cboWhat.SelectedIndex = 1   ' a motor: buttons only
                                                 f.btnExit.PerformClick()
                                             End Sub)
            ' With a motor chosen for a gauge, closing the dialog raises the message checked next,
            ' String722 from the language resource.
            main.btnLegrandConfig.RaiseClick()
            Assert.Equal(modGeneral.rm.GetString("String722"), Messages.Last())
            ClickObject(main, 1)
            main.chkLegrand.Checked = True
            main.cboLegrandDevice.SelectedIndex = 0
            Fill(Of frmLegrandMyHomeSetup)(Sub(f)
                                                 f.cboArea.SelectedIndex = 2
                                                 f.cboPL.SelectedIndex = 6
                                                 f.cboFunction.SelectedIndex = 3
                                                 f.chkAutoFeedback.Checked = True
                                                 f.btnExit.PerformClick()
                                             End Sub)
            main.btnLegrandConfig.RaiseClick()
            Dim xml = Build()
            ' These values come from the second object's dialog choices.
            Assert.Contains("server=""0"" lgrcat=""1"" lgrwhe=""15"" lgrfun=""20""", xml)
            Assert.Contains("cmd=""*#1*15*1##""", xml)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub HDL()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.HDL_Gateway)
            PlaceObjects(main, False)
            main.chkHDL.Checked = True
            main.cboHDLDevice.SelectedIndex = 0
            ' Values are read inside the dialog because its controls are gone once it closes.
            ' heating starts at -1, so a handler that never ran fails the check that expects 0.
            Dim packet = "", heating = -1
            Fill(Of frmHDLSetup)(Sub(f)
                                       f.numDestinationSubnetID.Value = 1
                                       f.numDestinationDeviceID.Value = 2
                                       f.Button1.PerformClick()
                                       f.numSingleLightingChannel.Value = 3
                                       f.numSingleLightingChannelLevel.Value = 100
                                       f.lstDestination.SelectedIndex = 0
                                       packet = f.txtCommand.Text
                                       ' Index 7 is refused and the combo falls back to index 0,
                                       ' which the assertion after the dialog checks.
                                       f.cboHeatingCommands.SelectedIndex = 7   ' set temperature of all channels: refused
                                       heating = f.cboHeatingCommands.SelectedIndex
                                       f.btnExit.PerformClick()
                                   End Sub)
            main.btnHDLConfig.RaiseClick()
            ' The assertions run only after RaiseClick returns, which is when the modal dialog has
            ' closed.
            Assert.Equal(0, heating)
            ' The whole packet text built by the dialog is compared exactly.
            Assert.Equal("\xC0\xA8\x01\x64HDLMIRACLE\xAA\xAA\x0F\x03\xFE\xFF\xFE\x00\x31\x01\x02\x03\x64\x00\x00\x93\x2D", packet)
            Assert.Contains("server=""0"" hdldestinations=""1-2"" hdltype=""1"" hdlparam1=""3"" hdlparam2=""100""", Build())
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ArtnetChannelLevels()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.Artnet_DMX)
            PlaceObjects(main, False)
            main.chkArtnet.Checked = True
            main.cboArtnetDevice.SelectedIndex = 0
            main.numArtnetSubnet.Value = 1
            main.numArtnetUniverse.Value = 2
            Fill(Of frmArtnetDMXChannelLevels)(Sub(f)
                                                     ' Saving with no channel ticked is refused, and the
                                                     ' message is checked after the dialog closes.
                                                     f.Button1.PerformClick()   ' no channel ticked: refused
                                                     f.lstLevels.Items(2).Selected = True
                                                     f.radSetChannelLevel.Checked = True
                                                     f.numLevel.Value = 200
                                                     f.Button5.PerformClick()
                                                     f.btnSave.PerformClick()
                                                 End Sub)
            main.ButtonItem154.RaiseClick()
            Assert.Equal("Please tick at least one channel first", Messages.Last())
            ' The level 200 appears in the action string as its hex value, C8.
            Assert.Contains("artnetuniverse=""2"" artnetsubnet=""1"" artnetchannel=""0"" artnetactionstring=""----C8""", Build())
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ProcessorModulesAndNest()
        Dim main = StartMain()
        Try
            Dim p = NewProject(main, DeviceTypes.Generic_Device)
            main.ButtonItem131.RaiseClick()
            ' After the ButtonItem131 click, the test treats the second device as the processor
            ' that the Nest settings and module links belong to.
            Dim processor As clsDevice = p.Devices(1)
            main.chkNestIntegration.Checked = True
            main.txtNestKey.Text = "nest-key"
            ' The Nest settings reach the processor device as soon as the controls change, with no
            ' save step.
            Assert.True(processor.ProcessorNestIntegration)
            Assert.Equal("nest-key", processor.ProcessorNestKey)
            ' Each module links its first number to a new number through the number picker.
            For Each m In {(main.btnHeatmiserModule, DeviceTypes.Heatmiser_Wifi), (main.btnHeatmiserNeoModule, DeviceTypes.Heatmiser_Neo_Hub), (main.btnNestConfiguration, DeviceTypes.JalneRo_Processor)}
                ' JalneRo_Processor marks the Nest entry: no device is added, and the processor
                ' node D1 is selected instead. The other entries each add a module device linked
                ' to the processor.
                If m.Item2 = DeviceTypes.JalneRo_Processor Then
                    main.treeProjects.SelectedNode = Node(main, "D1")
                Else
                    main.ButtonItem17.RaiseClick()
                    main.cboDeviceType.SelectedIndex = m.Item2
                    main.chkProcessorLink.Checked = True
                End If
                Fill(Of frmCentroDriverLinks)(Sub(f)
                                                  ' Picks the first Number component. FindIndex gives
                                                  ' -1 if there is none, and Items(-1) would then
                                                  ' throw inside Fill.
                                                  Dim i = f.theComponents.Cast(Of clsCentroDriverComponent)().ToList().FindIndex(Function(c) c.Type = VariableType.Number)
                                                  f.lstComponents.Items(i).Selected = True
                                                  PickNewLinkedNumber()
                                                  RaiseOn(f.lstComponents, "OnDoubleClick", EventArgs.Empty)
                                                  f.btnSave.PerformClick()
                                              End Sub)
                ' Opens the dialog that the Fill above then drives.
                m.Item1.RaiseClick()
            Next
            ' The alarm module offers its own list; closed with nothing linked, the list is dropped.
            main.ButtonItem17.RaiseClick()
            main.cboDeviceType.SelectedIndex = DeviceTypes.Texecom_Alarm
            main.chkProcessorLink.Checked = True
            Dim first = ""
            Fill(Of frmCentroDriverLinks)(Sub(f)
                                              first = f.lstComponents.Items(0).Text
                                              f.btnSave.PerformClick()
                                          End Sub)
            main.btnTexecomModule.RaiseClick()
            Assert.Equal("Alarm Set Area 1", first)
            ' The devices are now the first device, the processor, two Heatmiser modules and the
            ' alarm, so index 4 is the alarm. Its list is empty after a save with nothing linked.
            Assert.Empty(p.Devices(4).CentroDriverComponents)
            Dim xml = Build()
            ' Devices 1 to 3: the processor and the two modules.
            For Each d As clsDevice In p.Devices.Cast(Of clsDevice).Take(4).Skip(1)
                ' Single requires exactly one linked component per device.
                Dim c = d.CentroDriverComponents.Cast(Of clsCentroDriverComponent)().Single(Function(x) x.AssignedVariable <> "")
                ' The processor's own link uses network 3000 rather than its ProcessorNetworkID. A
                ' module with network ID 7, node 1 and value 2 would give 7_1_2.
                Dim net = If(d Is processor, "3000", d.ProcessorNetworkID.ToString)
                Assert.Contains("pnetworknode=""" & net & "_" & c.NodeID & "_" & c.ValueID & """", xml)
            Next
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PebbleMenus()
        Dim main = StartMain()
        Try
            NewProject(main, DeviceTypes.Generic_Device)
            Fill(Of frmPebbleSetup)(Sub(f)
                                          f.chkEnablePebble.Checked = True
                                          f.Button3.PerformClick()
                                          f.txtName.Text = ""
                                          ' The save with an empty name is refused. Its message is
                                          ' the first one shown during the ButtonItem44 click.
                                          f.Button5.PerformClick()   ' no name: refused
                                          f.txtName.Text = "Lights"
                                          f.Button5.PerformClick()
                                          ' A name with an apostrophe, and an item not saved yet (no subtitle).
                                          f.Button3.PerformClick()
                                          f.txtName.Text = "Kid's room"
                                          f.Button5.PerformClick()
                                          f.Button3.PerformClick()
                                          f.btnExit.PerformClick()
                                      End Sub)
            ' Messages(before) is the first message raised during the click, the empty-name
            ' refusal, not whichever message came last.
            Dim before = Messages.Count
            main.ButtonItem44.RaiseClick()
            Assert.Equal(modGeneral.rm.GetString("String644"), Messages(before))
            Dim xml = Build()
            Assert.Contains("pebble=""1""", xml)
            Assert.Contains("'title':'Lights'", xml)
            ' The apostrophe is escaped with a backslash inside the single-quoted title.
            Assert.Contains("'title':'Kid\'s room'", xml)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UIWizardRebuildsThePagesFromItsTemplate()
        Dim main = StartMain()
        ' Kept so that Finally can remove the files the test puts under the shared home folder.
        Dim home = modGeneral.HOME_DIR
        Try
            Dim p = NewProject(main, DeviceTypes.Generic_Device)
            main.ButtonItem96.RaiseClick()   ' no template graphics yet: refused
            Assert.Equal("No wizard templates were found.", Messages.Last())
            ' The template's graphics, where the graphics set download unpacks them.
            Dim png = Path.Combine(Path.GetDirectoryName(p.Filename), "t.png")
            Using bmp As New Drawing.Bitmap(60, 40)
                bmp.Save(png)
            End Using
            For Each f In {"Background Images\blue-tunnel-landscape-main-S1", "Background Images\blue-tunnel-portrait-main-S1", "Images\Pro Set 1\logo\Jalnero-logo-dark-portrait(400x200)",
                           "Images\Pro Set 1\activity icons\home-large-o", "Images\Pro Set 1\activity icons\lights-large-o", "Images\Pro Set 1\activity icons\security-large-o",
                           "Images\Pro Set 1\source icons\tv-large-o", "Images\Pro Set 1\simple buttons\large-button-o",
                           "Images\Pro Set 1\panels\curved\landscape\main-panel-curved-landscape-S1", "Images\Pro Set 1\panels\curved\portrait\centre-panel-portrait-S1"}
                Directory.CreateDirectory(Path.GetDirectoryName(home & f))
                If f.Contains("logo") Then File.Copy(png, home & f & ".png", True)
                ' Names ending in -o get two files; for example home-large-o becomes
                ' home-large-off-S1 and home-large-on-S1. Other names keep a single file.
                For Each name In If(f.EndsWith("-o"), {f & "ff-S1", f & "n-S1"}, {f})
                    clsEncryption.EncryptFile(png, home & name & ".dci")
                Next
            Next
            ' Queued before the click so that the confirmation to replace the pages is answered
            ' Yes.
            AnswerMessage(DialogResult.Yes)   ' replace the pages
            Fill(Of frmUIWizard)(Sub(f)
                                     f.numMaximumZones.Value = 1   ' pulls the current zones down with it
                                     f.numCurrentSources.Value = 3
                                     f.Button2.PerformClick()
                                 End Sub)
            main.ButtonItem96.RaiseClick()
            Assert.Equal({"Home", "Zone", "Source:1", "Source:2", "Source:3", "Source:4", "Source:5", "Source:6", "Source:7", "Source:8", "Source Select", "Main", "Menu"},
                         p.Pages.Cast(Of clsPage)().Select(Function(x) x.Name))
            ' Pages(1) is the Zone page in the list above, and it holds exactly one button.
            Assert.Equal(1, CType(p.Pages(1), clsPage).Objects.Cast(Of clsPageObject)().Count(Function(x) x.ObjectType = PageObjectType.Object_Button))
            Dim xml = Build()
            Assert.Contains("name=""Main""", xml)
            Assert.Contains("title=""Source: 3""", xml)
            ' The tree node tagged _P<id>_Pages must list the new Main page, so the tree has been
            ' rebuilt too.
            Assert.Contains("Main", Node(main, "_P" & modGeneral.CurrentProjectID & "_Pages").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        Finally
            main.Dispose()
            ' The whole Pro Set 1 tree is removed, but in Background Images only the blue-tunnel
            ' files are deleted, so the folder that start-up creates remains. Without this
            ' cleanup, a later run would no longer see the "No wizard templates were found."
            ' refusal.
            If Directory.Exists(home & "Images\Pro Set 1") Then Directory.Delete(home & "Images\Pro Set 1", True)
            For Each f In Directory.GetFiles(home & "Background Images", "blue-tunnel-*")
                File.Delete(f)
            Next
        End Try
    End Sub
End Class
