' Serialises one designer page object into a single XML element string for the build output. The
' element name comes from the object type, followed by quoted attributes for geometry, text,
' images, variables and each enabled device link. Shared resources such as images, colours, fonts,
' flags, labels, numbers, sounds and log types are passed with the caller's temp lists to the Add*
' helpers, and the values those helpers return are written as attribute values. The gauge range is
' held in two local strings that successive link blocks may overwrite, so the last applicable
' block decides the min and max that are emitted. Buttons become open elements with their actions
' nested inside, and every other type self-closes.
Imports PadDesigner.General
Imports PadDesigner.Custom
Partial Module modBuild

    ''' <summary>
    ''' Returns an empty string when the object is hidden in both orientations. DisplayFlag and
    ''' subPageLink come from the caller rather than from the object. When subPageLink is supplied,
    ''' its transition settings replace the object's own. CurrentPageName is passed on to the image
    ''' and action helpers.
    ''' </summary>
    Function AddPageObject(ByRef p As clsProject, ByRef pa_o As clsPageObject, ByRef tempImages As ArrayList, ByRef tempColors As ArrayList, ByRef tempFlags As ArrayList, ByRef tempLabels As ArrayList, ByVal DisplayFlag As String, ByRef tempFonts As ArrayList, ByVal CurrentPageName As String, ByVal subPageLink As clsSubPage, ByRef tempNumbers As ArrayList, ByRef tempSounds As ArrayList, ByRef tempDatabaseLogTypes As ArrayList) As String
        Dim result As String = ""
        Dim a As clsAction
        Dim UrlAddress As String = ""
        ' Reused by every link block that builds a server command string, not only the NuvoLink
        ' block.
        Dim NuvoCmd As String = ""
        Dim GaugeMin As String = ""
        Dim GaugeMax As String = ""
        ' Only gauges start with a default 0..100 range. For other types GaugeMin stays empty
        ' unless a link block assigns it, and an empty GaugeMin means no min or max attributes are
        ' written near the end.
        If pa_o.ObjectType = PageObjectType.Object_Gauge Then
            GaugeMin = "0"
            GaugeMax = "100"
        End If
        Dim z As Integer

        ' Every attribute is appended as name="value" plus a trailing space, with Chr(34)
        ' supplying the quotes, so the element is built as one flat string in a fixed attribute
        ' order.
        If pa_o.PortraitVisible = True Or pa_o.LandscapeVisible = True Then
            'get object type
            Select Case pa_o.ObjectType
                Case PageObjectType.Object_Button
                    result = result & "<button "
                Case PageObjectType.Object_Image
                    result = result & "<image "
                Case PageObjectType.Object_Label
                    result = result & "<label "
                Case PageObjectType.Object_Gauge
                    result = result & "<gauge "
                Case PageObjectType.Object_WebView
                    result = result & "<webview "
                Case PageObjectType.Object_iTunesBrowser
                    result = result & "<itunes "
                Case PageObjectType.Object_ColorWheel
                    result = result & "<colorwheel "
            End Select
            'portrait X and Y

            If pa_o.PortraitVisible = True Then

                ' Coordinates are written per orientation. An orientation in which the object is
                ' hidden gets -1 for both values, so an object shown only in landscape writes
                ' x="-1" y="-1" followed by its real lx and ly.
                result = result & "x=" & Chr(34) & pa_o.Portrait_X.ToString() & Chr(34) & " y=" & Chr(34) & pa_o.Portrait_Y.ToString() & Chr(34) & " "
            Else
                result = result & "x=" & Chr(34) & "-1" & Chr(34) & " y=" & Chr(34) & "-1" & Chr(34) & " "
            End If

            If pa_o.LandscapeVisible = True Then
                result = result & "lx=" & Chr(34) & pa_o.Landscape_X.ToString() & Chr(34) & " ly=" & Chr(34) & pa_o.Landscape_Y.ToString() & Chr(34) & " "
            Else
                result = result & "lx=" & Chr(34) & "-1" & Chr(34) & " ly=" & Chr(34) & "-1" & Chr(34) & " "
            End If

            result = result & "w=" & Chr(34) & pa_o.Width.ToString() & Chr(34) & " h=" & Chr(34) & pa_o.Height.ToString() & Chr(34) & " "

            If pa_o.BringToFrontWhenRevealed = True Then result = result & "btfwr=" & Chr(34) & "1" & Chr(34) & " "

            ' Shared by the slide X, slide Y and gauge number lookups below.
            Dim NumberOutput As clsNumberVariable

            If pa_o.ObjectType = PageObjectType.Object_WebView Then
                ' The address starts as the typed WebViewAddress. If a label variable is chosen,
                ' the label's default text replaces it and the label is also bound as wvl, so the
                ' element carries both a starting address and the label it follows.
                UrlAddress = pa_o.WebViewAddress

                If pa_o.WebViewPageLoadRefresh = True Then result = result & "wvpl=" & Chr(34) & "1" & Chr(34) & " "

                ' Here and throughout, both "None" and an empty string mean that no variable was
                ' chosen.
                If (pa_o.WebViewLabelVariable <> "None") And (pa_o.WebViewLabelVariable <> "") Then
                    result = result & "wvl=" & Chr(34) & AddLabel(tempLabels, GetLabelFromName(pa_o.WebViewLabelVariable, p)).ToString & Chr(34) & " "
                    UrlAddress = GetLabelDefault(pa_o.WebViewLabelVariable, p)
                End If
                ' wvadd is written in both branches; a local file only adds wvlf in front of it.
                If pa_o.WebViewLocalFile = True Then
                    result = result & "wvlf=" & Chr(34) & "1" & Chr(34) & " "
                    result = result & "wvadd=" & Chr(34) & ReturnXMlText(UrlAddress) & Chr(34) & " "
                Else
                    result = result & "wvadd=" & Chr(34) & ReturnXMlText(UrlAddress) & Chr(34) & " "
                End If
                If pa_o.WebViewDisableUI = True Then result = result & "disablewebui=" & Chr(34) & "1" & Chr(34) & " "
            End If

            If pa_o.ObjectType = PageObjectType.Object_Button Then
                If pa_o.PageJump <> "" Then
                    ' The page jump is stored by name and is written as the number
                    ' ReturnPageNumberFromName finds for it in p.Pages.
                    result = result & "pageid=" & Chr(34) & modGeneral.ReturnPageNumberFromName(p.Pages, pa_o.PageJump).ToString & Chr(34) & " "
                End If

                If pa_o.CrestronButtonHold = True Then result = result & "hold=" & Chr(34) & "1" & Chr(34) & " "
                ' Double quotes in the key character are written as the escape \x22 so they cannot
                ' end the attribute value early.
                If pa_o.KeyboardCharacter <> "" Then result = result & "kc=" & Chr(34) & pa_o.KeyboardCharacter.Replace("""", "\x22") & Chr(34) & " "
            End If

            If pa_o.ObjectType = PageObjectType.Object_ColorWheel Then
                ' Each colour channel is written only when a number variable is chosen for it, so
                ' a wheel may carry any subset of bluenum, greennum and rednum.
                If (pa_o.ColorWheelBlueNumber <> "None") And (pa_o.ColorWheelBlueNumber <> "") Then result = result & "bluenum=" & Chr(34) & AddNumber(tempNumbers, GetNumberFromName(pa_o.ColorWheelBlueNumber, p)).ToString & Chr(34) & " "

                If (pa_o.ColorWheelGreenNumber <> "None") And (pa_o.ColorWheelGreenNumber <> "") Then result = result & "greennum=" & Chr(34) & AddNumber(tempNumbers, GetNumberFromName(pa_o.ColorWheelGreenNumber, p)).ToString & Chr(34) & " "

                If (pa_o.ColorWheelRedNumber <> "None") And (pa_o.ColorWheelRedNumber <> "") Then _
            result = result & "rednum=" & Chr(34) & AddNumber(tempNumbers, GetNumberFromName(pa_o.ColorWheelRedNumber, p)).ToString & Chr(34) & " "

            End If

            ' Types not excluded here, such as buttons, images and gauges, get an image reference.
            ' Only the file-name part of the stored path is passed to AddImage.
            If (pa_o.ObjectType <> PageObjectType.Object_Label) And (pa_o.ObjectType <> PageObjectType.Object_SubPage) And (pa_o.ObjectType <> PageObjectType.Object_WebView) And (pa_o.ObjectType <> PageObjectType.Object_iTunesBrowser) And (pa_o.ObjectType <> PageObjectType.Object_ColorWheel) Then
                result = result & "image=" & Chr(34) & AddImage(tempImages, IO.Path.GetFileName(pa_o.Image_Filename), CurrentPageName).ToString & Chr(34) & " "

            End If

            ' For colour wheels and gauges the flag is tested inside the block. For buttons the
            ' outer test already requires it, so gca appears whenever GaugeConstantActions is set
            ' on any of these three types.
            If pa_o.ObjectType = PageObjectType.Object_ColorWheel Or pa_o.ObjectType = PageObjectType.Object_Gauge Or (pa_o.ObjectType = PageObjectType.Object_Button AndAlso pa_o.GaugeConstantActions = True) Then
                If pa_o.GaugeConstantActions = True Then result = result & "gca=" & Chr(34) & "1" & Chr(34) & " "
            End If

            ' Slide X and Y bindings are written for any object type, not only gauges.
            If (pa_o.SlideNumberX <> "None") And (pa_o.SlideNumberX <> "") Then
                NumberOutput = GetNumberFromName(pa_o.SlideNumberX, p)

                result = result & "vnumx=" & Chr(34) & AddNumber(tempNumbers, NumberOutput).ToString & Chr(34) & " "

            End If

            If (pa_o.SlideNumberY <> "None") And (pa_o.SlideNumberY <> "") Then
                NumberOutput = GetNumberFromName(pa_o.SlideNumberY, p)

                result = result & "vnumy=" & Chr(34) & AddNumber(tempNumbers, NumberOutput).ToString & Chr(34) & " "

            End If
            ' The slide flip options are written whether or not any slide variable was set.
            If pa_o.SlideFlipXY = True Then result = result & "slideflipxy=" & Chr(34) & "1" & Chr(34) & " "
            If pa_o.SlideFlipXValue = True Then result = result & "slideflipxvalue=" & Chr(34) & "1" & Chr(34) & " "
            If pa_o.SlideFlipYValue = True Then result = result & "slideflipyvalue=" & Chr(34) & "1" & Chr(34) & " "

            If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                If pa_o.FlipImageVertically = True Then result = result & "fiv=" & Chr(34) & "1" & Chr(34) & " "
                If pa_o.HorizontalGauge = True Then result = result & "hg=" & Chr(34) & "1" & Chr(34) & " "
                ' A chosen number variable both binds the gauge and supplies its range. CInt
                ' rounds the variable's bounds, so MinimumValue 0 and MaximumValue 99.6 give min 0
                ' and max 100. Link blocks further down can still replace these values.
                If pa_o.NumberVariable <> "None" Then
                    NumberOutput = GetNumberFromName(pa_o.NumberVariable, p)
                    result = result & "vnum=" & Chr(34) & AddNumber(tempNumbers, NumberOutput).ToString & Chr(34) & " "

                    GaugeMax = CInt(NumberOutput.MaximumValue).ToString
                    GaugeMin = CInt(NumberOutput.MinimumValue).ToString
                End If
            End If

            ' Every visible object gets a font reference, including types that show no text.
            result = result & "font=" & Chr(34) & AddFont(tempFonts, pa_o.FontName, pa_o.TextFont, pa_o.TextSize).ToString & Chr(34) & " "

            ' When a text label variable is set, the title is that label's default text and the
            ' typed TextLabel is ignored. The variable itself is bound later through vserialjoin.
            If (pa_o.TextLabelVariable <> "None") And (pa_o.TextLabelVariable <> "") Then
                result = result & "title=" & Chr(34) & ReturnXMlText(GetLabelDefault(pa_o.TextLabelVariable, p)) & Chr(34) & " "
            Else
                result = result & "title=" & Chr(34) & ReturnXMlText(pa_o.TextLabel) & Chr(34) & " "
            End If

            If pa_o.DisableButton = True Then result = result & "disableui=" & Chr(34) & "1" & Chr(34) & " "
            ' Centre alignment writes nothing. Left writes 1, right writes 2, and any other value
            ' also writes nothing.
            If pa_o.TextAlignment <> PageObjectAlignment.Align_Center Then
                Select Case pa_o.TextAlignment
                    Case PageObjectAlignment.Align_Left
                        result = result & "align=" & Chr(34) & "1" & Chr(34) & " "
                    Case PageObjectAlignment.Align_Right
                        result = result & "align=" & Chr(34) & "2" & Chr(34) & " "
                End Select
            End If

            result = result & "titlecolor=" & Chr(34) & AddColor(tempColors, pa_o.TextColor).ToString & Chr(34) & " "

            ' The highlight colour is written only when it differs from the normal text colour, so
            ' identical colours produce just titlecolor.
            If pa_o.TextColor <> pa_o.TextHighlightColor Then
                result = result & "titlecolora=" & Chr(34) & AddColor(tempColors, pa_o.TextHighlightColor).ToString & Chr(34) & " "
            End If
            ' The alternate title is escaped through ReturnXMlText in the same way as the main
            ' title.
            If pa_o.SelectedText <> "" Then result = result & "title_a=" & Chr(34) & ReturnXMlText(pa_o.SelectedText) & Chr(34) & " "

            If (pa_o.SelectedFlag <> "None") And (pa_o.SelectedFlag <> "") Then
                ' AddFlag receives p.Flags to resolve the flag name. The display flag and the
                ' action-enable flag further down use the same call shape.
                result = result & "vjoin=" & Chr(34) & AddFlag(tempFlags, pa_o.SelectedFlag, p.Flags, True).ToString & Chr(34) & " "
            End If

            If pa_o.RakoLink = True Then
                ' Each enabled link block from here on writes its own server attribute, from
                ' ReturnDeviceID over p.Devices, followed by that link's own fields.
                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.RakoDevice, p.Devices).ToString & Chr(34) & " "
                result = result & "rkr=" & Chr(34) & pa_o.RakoRoom.ToString & Chr(34) & " "
                result = result & "rks=" & Chr(34) & pa_o.RakoSceneChannel.ToString & Chr(34) & " "
                If pa_o.RakoSceneSave = True Then result = result & "rksc=" & Chr(34) & "1" & Chr(34) & " "
                If pa_o.RakoFadeUp = True Then result = result & "rkfu=" & Chr(34) & "1" & Chr(34) & " "
                If pa_o.RakoFadeDown = True Then result = result & "rkfd=" & Chr(34) & "1" & Chr(34) & " "

                ' This is the first of several per-link range overrides. Later link blocks run
                ' afterwards and take precedence when they are also enabled.
                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    GaugeMin = "0"
                    GaugeMax = "255"
                End If

            End If

            If pa_o.ArtnetLink = True Then
                ' Only colour wheels, gauges and buttons carry these fields, and the action string
                ' is added for buttons alone.
                If pa_o.ObjectType = PageObjectType.Object_ColorWheel Or pa_o.ObjectType = PageObjectType.Object_Gauge Or pa_o.ObjectType = PageObjectType.Object_Button Then
                    result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.ArtnetDevice, p.Devices).ToString & Chr(34) & " "
                    result = result & "artnetuniverse=" & Chr(34) & pa_o.ArtnetDMXUniverse.ToString & Chr(34) & " "
                    result = result & "artnetsubnet=" & Chr(34) & pa_o.ArtnetDMXSubnet.ToString & Chr(34) & " "
                    result = result & "artnetchannel=" & Chr(34) & pa_o.ArtnetDMXChannel.ToString & Chr(34) & " "
                    If pa_o.ObjectType = PageObjectType.Object_Button Then
                        result = result & "artnetactionstring=" & Chr(34) & pa_o.ArtnetDMXActionString & Chr(34) & " "
                    End If
                End If

            End If

            If pa_o.HDLLink = True Then
                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.HDLDevice, p.Devices).ToString & Chr(34) & " "
                result = result & "hdldestinations=" & Chr(34) & pa_o.HDLDestinations & Chr(34) & " "
                result = result & "hdltype=" & Chr(34) & pa_o.HDLFunctionType.ToString & Chr(34) & " "
                ' HDLFunctionType selects which properties fill the numbered hdlparam slots, and
                ' the same slot means different things per type: hdlparam1 is a channel for type 1
                ' but an area for type 2. Type 5 writes no parameters, and an unlisted type writes
                ' only server, hdldestinations and hdltype.
                Select Case pa_o.HDLFunctionType
                    Case 1 'lighting
                        result = result & "hdlparam1=" & Chr(34) & pa_o.HDLSingleLightingChannel.ToString & Chr(34) & " "
                        result = result & "hdlparam2=" & Chr(34) & pa_o.HDLSingleLightingChannelLevel.ToString & Chr(34) & " "
                        ' A zero fade time is left out rather than written.
                        If pa_o.HDLFadeTime <> 0 Then result = result & "hdlparam3=" & Chr(34) & pa_o.HDLFadeTime.ToString & Chr(34) & " "
                        result = result & "hdlparam4=" & Chr(34) & pa_o.HDLArea.ToString & Chr(34) & " "
                        result = result & "hdlparam5=" & Chr(34) & pa_o.HDLAreaChannel.ToString & Chr(34) & " "
                    Case 2 'scenario
                        result = result & "hdlparam1=" & Chr(34) & pa_o.HDLArea.ToString & Chr(34) & " "
                        result = result & "hdlparam2=" & Chr(34) & pa_o.HDLScene.ToString & Chr(34) & " "
                    Case 3 'lighting effect
                        result = result & "hdlparam1=" & Chr(34) & pa_o.HDLSequenceArea.ToString & Chr(34) & " "
                        result = result & "hdlparam2=" & Chr(34) & pa_o.HDLSequence.ToString & Chr(34) & " "
                    Case 4 'indicator light
                        result = result & "hdlparam1=" & Chr(34) & pa_o.HDLSwitchID.ToString & Chr(34) & " "
                        ' Status 0 is written as 0, and any other status is written as 255.
                        If pa_o.HDLSwitchStatus = 0 Then 'on
                            result = result & "hdlparam2=" & Chr(34) & "0" & Chr(34) & " "
                        Else
                            result = result & "hdlparam2=" & Chr(34) & "255" & Chr(34) & " "
                        End If
                    Case 5 'security panel
                    Case 6 'specified lighting concurrent
                        result = result & "hdlparam1=" & Chr(34) & pa_o.HDLSingleLightingChannel.ToString & Chr(34) & " "
                        If pa_o.HDLSwitchStatus = 0 Then 'on
                            result = result & "hdlparam2=" & Chr(34) & "0" & Chr(34) & " "
                        Else
                            result = result & "hdlparam2=" & Chr(34) & "255" & Chr(34) & " "
                        End If
                        If pa_o.HDLFadeTime <> 0 Then result = result & "hdlparam3=" & Chr(34) & pa_o.HDLFadeTime.ToString & Chr(34) & " "
                    Case 7 'lighting on/off control
                        result = result & "hdlparam1=" & Chr(34) & pa_o.HDLArea.ToString & Chr(34) & " "
                        result = result & "hdlparam2=" & Chr(34) & pa_o.HDLScene.ToString & Chr(34) & " "
                    Case 8 'sensor.
                        result = result & "hdlparam1=" & Chr(34) & pa_o.HDLSensorChannel.ToString & Chr(34) & " "
                    Case 9 'control of curtains
                        result = result & "hdlparam1=" & Chr(34) & pa_o.HDLSingleLightingChannel.ToString & Chr(34) & " "
                        result = result & "hdlparam2=" & Chr(34) & pa_o.HDLCurtainCommand.ToString & Chr(34) & " "
                    Case 10 'floor heating
                        Dim FloorHeatingSwitchCode As String
                        Dim FloorHeatingChannelCode As Integer
                        ' The switch code is 0 only for command 0; every other command gets 255.
                        If pa_o.HDLHeatingCommand = 0 Then
                            FloorHeatingSwitchCode = "0"
                        Else
                            FloorHeatingSwitchCode = "255"
                        End If
                        ' The channel code is the heating channel times ten plus a per-command
                        ' offset: channel 2 with command 3 gives 20 + 3 = 23. Commands 0 and 1
                        ' both add 1 and differ only in the switch code. Command 7 discards that
                        ' base and uses 64 + temperature + 25 × (channel − 1), so channel 2 at
                        ' temperature 22 gives 64 + 22 + 25 = 111. An unlisted command leaves just
                        ' channel × 10.
                        FloorHeatingChannelCode = pa_o.HDLHeatingChannel * 10
                        Select Case pa_o.HDLHeatingCommand
                            Case 0 'turn off
                                FloorHeatingChannelCode = FloorHeatingChannelCode + 1
                            Case 1 'turn on
                                FloorHeatingChannelCode = FloorHeatingChannelCode + 1
                            Case 2 'temp up
                                FloorHeatingChannelCode = FloorHeatingChannelCode + 2
                            Case 3 'temp down
                                FloorHeatingChannelCode = FloorHeatingChannelCode + 3
                            Case 4 'time up
                                FloorHeatingChannelCode = FloorHeatingChannelCode + 4
                            Case 5 'time down
                                FloorHeatingChannelCode = FloorHeatingChannelCode + 5
                            Case 6 ' temp hold
                                FloorHeatingChannelCode = FloorHeatingChannelCode + 6
                            Case 7 'set temp
                                FloorHeatingChannelCode = 64 + pa_o.HDLHeatingTemperature + (25 * (pa_o.HDLHeatingChannel - 1))
                        End Select
                        result = result & "hdlparam1=" & Chr(34) & FloorHeatingChannelCode.ToString & Chr(34) & " "
                        result = result & "hdlparam2=" & Chr(34) & FloorHeatingSwitchCode & Chr(34) & " "
                End Select
            End If
            If pa_o.FutronixLink = True Then
                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.FutronixDevice, p.Devices).ToString & Chr(34) & " "
                ' The stored address is written plus one, so address 0 is emitted as 1.
                result = result & "ftxadd=" & Chr(34) & (pa_o.FutronixAddress + 1).ToString & Chr(34) & " "
                result = result & "ftxparam1=" & Chr(34) & pa_o.FutronixParam1.ToString & Chr(34) & " "

                ' Operation type 4 forces ftxparam2 to 0. Otherwise the stored values 20 and 21
                ' are written as 255 and 254, and any other value is written as is.
                If pa_o.FutronixOperationType = 4 Then
                    result = result & "ftxparam2=" & Chr(34) & "0" & Chr(34) & " "
                Else
                    Select Case pa_o.FutronixParam2
                        Case 20
                            result = result & "ftxparam2=" & Chr(34) & "255" & Chr(34) & " "
                        Case 21
                            result = result & "ftxparam2=" & Chr(34) & "254" & Chr(34) & " "
                        Case Else
                            result = result & "ftxparam2=" & Chr(34) & pa_o.FutronixParam2.ToString & Chr(34) & " "
                    End Select
                End If

                result = result & "ftxparam3=" & Chr(34) & pa_o.FutronixParam3.ToString & Chr(34) & " "
                result = result & "ftxtype=" & Chr(34) & pa_o.FutronixOperationType.ToString & Chr(34) & " "
                ' Operation type 0 gives a 0..99 gauge. Any other type gives -99..90 and marks the
                ' gauge with ftxgaugetype.
                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    If pa_o.FutronixOperationType = 0 Then
                        GaugeMin = "0"
                        GaugeMax = "99"
                    Else
                        GaugeMin = "-99"
                        GaugeMax = "90"
                        result = result & "ftxgaugetype=" & Chr(34) & "1" & Chr(34) & " "
                    End If

                End If
            End If

            If pa_o.LegrandMyHomeLink Then
                ' This block sets the range for every object type, not only gauges, so a non-gauge
                ' object with this link also emits min and max.
                GaugeMin = "0"
                GaugeMax = "100"
                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.LegrandMyHomeDevice, p.Devices).ToString & Chr(34) & " "

                Dim tempstring As String = ""
                ' Categories 0, 1 and 2 are written as 1, 2 and 4. Any other category leaves
                ' lgrcat empty.
                Select Case pa_o.LegrandMyHomeCategory
                    Case 0
                        tempstring = "1"

                    Case 1
                        tempstring = "2"
                    Case 2
                        tempstring = 4

                End Select
                result = result & "lgrcat=" & Chr(34) & tempstring & Chr(34) & " "
                result = result & "lgrwhe=" & Chr(34) & GetLegrandMyHomeWhereString(pa_o) & Chr(34) & " "
                ' For buttons in the category written as 1, function numbers 0 and 1 pass through
                ' and higher ones become 10 × (n − 1), so function 3 is written as 20. Buttons in
                ' the category written as 4 take their number from GetLegrandFunctionNumber, and
                ' everything else writes the stored number.
                If (pa_o.ObjectType = PageObjectType.Object_Button) And tempstring = 1 Then
                    Select Case pa_o.LegrandMyHomeFunctionNumber
                        Case 0, 1
                            result = result & "lgrfun=" & Chr(34) & pa_o.LegrandMyHomeFunctionNumber.ToString & Chr(34) & " "
                        Case Else
                            result = result & "lgrfun=" & Chr(34) & (10 * (pa_o.LegrandMyHomeFunctionNumber - 1)).ToString & Chr(34) & " "
                    End Select
                ElseIf (pa_o.ObjectType = PageObjectType.Object_Button) And tempstring = 4 Then
                    result = result & "lgrfun=" & Chr(34) & GetLegrandFunctionNumber(pa_o) & Chr(34) & " "
                Else
                    result = result & "lgrfun=" & Chr(34) & pa_o.LegrandMyHomeFunctionNumber.ToString & Chr(34) & " "
                End If

            End If
            If pa_o.MarineMagicEyeLink = True Then
                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.MarineMagicEyeDevice, p.Devices).ToString & Chr(34) & " "
                result = result & "mme=" & Chr(34) & pa_o.MarineMagicEyeSceneChannel.ToString & Chr(34) & " "
                ' Gauges only get a fixed 0..100 range. Other types get mmess when the button type
                ' is 1, and they always get the scene channel list.
                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    GaugeMin = "0"
                    GaugeMax = "100"
                Else
                    If pa_o.MarineMagicEyeButtonType = 1 Then result = result & "mmess=" & Chr(34) & "1" & Chr(34) & " "
                    result = result & "mmescl=" & Chr(34) & pa_o.MarineMagicEyeSceneChannels & Chr(34) & " "
                End If
            End If

            If pa_o.LegoolusLink = True Then
                ' Only gauges write anything for this link; other types with it enabled emit
                ' nothing from this block.
                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.LegoolusDevice, p.Devices).ToString & Chr(34) & " "
                    result = result & "lgoo=" & Chr(34) & pa_o.LegoolusChannel.ToString & Chr(34) & " "
                    GaugeMin = "0"
                    GaugeMax = "100"
                End If

            End If

            If pa_o.NuvoLink = True Then
                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.NuvoDevice, p.Devices).ToString & Chr(34) & " "
                result = result & "nvz=" & Chr(34) & pa_o.NuvoZone.ToString & Chr(34) & " "
                result = result & "nvs=" & Chr(34) & pa_o.NuvoSource.ToString & Chr(34) & " "
                result = result & "nvc=" & Chr(34) & pa_o.NuvoCommand.ToString & Chr(34) & " "

                ' For buttons, ReturnNuvoCommand builds the server command. It is written only
                ' when non-empty and is escaped through ReturnXMlText.
                If pa_o.ObjectType = PageObjectType.Object_Button Then
                    NuvoCmd = modBuild.ReturnNuvoCommand(pa_o)
                    If NuvoCmd <> "" Then result = result & "servercmd=" & Chr(34) & ReturnXMlText(NuvoCmd) & Chr(34) & " "
                End If
                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    GaugeMin = "0"
                    GaugeMax = "79"
                End If
            End If

            If pa_o.SystemlineControllerLink = True Then
                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.SystemlineControllerDevice, p.Devices).ToString & Chr(34) & " "
                result = result & "slz=" & Chr(34) & pa_o.SystemlineControllerZone.ToString & Chr(34) & " "
                result = result & "sls=" & Chr(34) & pa_o.SystemlineControllerSource.ToString & Chr(34) & " "
                result = result & "slf=" & Chr(34) & pa_o.SystemlineControllerFunction.ToString & Chr(34) & " "
                If pa_o.ObjectType = PageObjectType.Object_Button Then

                    ' NuvoCmd is reused here to hold this link's command.
                    NuvoCmd = modBuild.ReturnSystemlineControllerCommand(pa_o)
                    If NuvoCmd <> "" Then result = result & "servercmd=" & Chr(34) & ReturnXMlText(NuvoCmd) & Chr(34) & " "
                End If
                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    GaugeMin = "0"
                    GaugeMax = "30"

                End If
            End If
            If pa_o.SystemlineMusicServerLink = True Then
                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.SystemlineMusicServerDevice, p.Devices).ToString & Chr(34) & " "
                result = result & "slmz=" & Chr(34) & pa_o.SystemlineMusicServerZone.ToString & Chr(34) & " "
                result = result & "slmf=" & Chr(34) & pa_o.SystemlineMusicServerFunction.ToString & Chr(34) & " "
                ' The line number is written only for function 0. Unlike the two blocks above,
                ' this block writes its server command for any object type.
                If pa_o.SystemlineMusicServerFunction = 0 Then result = result & "slml=" & Chr(34) & pa_o.SystemlineMusicServerLineNumber.ToString & Chr(34) & " "
                NuvoCmd = modBuild.ReturnSystemlineMusicServerCommand(pa_o)
                If NuvoCmd <> "" Then result = result & "servercmd=" & Chr(34) & ReturnXMlText(NuvoCmd) & Chr(34) & " "

            End If

            If pa_o.CBusLightingLink = True Then
                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.CBusLightingDevice, p.Devices).ToString & Chr(34) & " "
                result = result & "cblg=" & Chr(34) & pa_o.CBusLightingGroup.ToString & Chr(34) & " "
                ' The function is stored zero-based and written one-based, so stored 0 becomes 1.
                result = result & "cblf=" & Chr(34) & (pa_o.CBusLightingFunction + 1).ToString & Chr(34) & " "
                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    GaugeMin = "0"
                    GaugeMax = "255"
                End If
            End If

            If pa_o.OpusLink <> Nothing Then

                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.OpusDevice, p.Devices).ToString & Chr(34) & " "
                result = result & "opz=" & Chr(34) & pa_o.OpusZone.ToString & Chr(34) & " "
                result = result & "opm=" & Chr(34) & pa_o.OpusMCU.ToString & Chr(34) & " "
                Dim opEventItemID As String = ""

                ' opi starts from a per-item code for non-gauge objects, and gauges overwrite it
                ' with their own two-digit code below. An OpusItem outside 0..2 leaves opi empty.
                Select Case pa_o.OpusItem
                    Case 0
                        opEventItemID = "1"
                    Case 1
                        opEventItemID = "42"
                    Case 2
                        opEventItemID = "44"
                End Select

                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    ' A separate transmit device is used only for item 0 and only when one is
                    ' named. Otherwise gauges transmit through the same device written as server.
                    If pa_o.OpusServerTransmitID <> "" And pa_o.OpusItem = 0 Then
                        result = result & "servertransmit=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.OpusServerTransmitID, p.Devices).ToString & Chr(34) & " "
                    Else
                        result = result & "servertransmit=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.OpusDevice, p.Devices).ToString & Chr(34) & " "
                    End If
                    Select Case pa_o.OpusItem
                        Case 0
                            opEventItemID = "03"
                        Case 1
                            opEventItemID = "05"
                        Case 2
                            opEventItemID = "06"
                    End Select
                End If

                result = result & "opi=" & Chr(34) & ReturnXMlText(opEventItemID) & Chr(34) & " "

                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    Select Case pa_o.OpusItem
                        Case 0
                            GaugeMin = "1"
                            ' For item 0 the gauge range starts at 1. Its top is OpusGaugeMax
                            ' divided by 3.333 and rounded by CInt, so 50 gives 15. The value 100
                            ' is written directly as 30, which the division would also give.
                            If pa_o.OpusGaugeMax = 100 Then
                                GaugeMax = "30"
                            Else
                                GaugeMax = CInt(pa_o.OpusGaugeMax / 3.333).ToString
                            End If

                        Case 1
                            GaugeMin = "0"
                            GaugeMax = "24"
                        Case 2
                            GaugeMin = "0"
                            GaugeMax = "24"
                    End Select

                End If

            End If

            If pa_o.KeyClickSupress = True Then result = result & "kcs=" & Chr(34) & "1" & Chr(34) & " "

            If pa_o.CrestronLink = True Then
                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.CrestronDevice, p.Devices).ToString & Chr(34) & " "
                ' The digital join is always written. Gauges take a 0..65535 range instead of a
                ' serial join, and other types write the serial join only when it is non-zero.
                result = result & "join=" & Chr(34) & pa_o.CrestronDigitalJoin.ToString & Chr(34) & " "

                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    GaugeMin = "0"
                    GaugeMax = "65535"
                Else
                    If pa_o.CrestronSerialJoin <> 0 Then result = result & "serialjoin=" & Chr(34) & pa_o.CrestronSerialJoin.ToString & Chr(34) & " "
                End If
            End If

            If pa_o.LutronLink = True Then
                result = result & "server=" & Chr(34) & modGeneral.ReturnDeviceID(pa_o.LutronDevice, p.Devices).ToString & Chr(34) & " "
                ' The address is written as stored. lbutton is added only for buttons, and gauges
                ' get 0..100.
                result = result & "laddress=" & Chr(34) & pa_o.LutronAddress & Chr(34) & " "
                If pa_o.ObjectType = PageObjectType.Object_Button Then
                    result = result & "lbutton=" & Chr(34) & pa_o.LutronButton.ToString & Chr(34) & " "
                End If
                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    GaugeMin = "0"
                    GaugeMax = "100"
                End If
            End If

            If (pa_o.ObjectType <> PageObjectType.Object_Label) And (pa_o.ObjectType <> PageObjectType.Object_SubPage) And (pa_o.ObjectType <> PageObjectType.Object_WebView) And (pa_o.ObjectType <> PageObjectType.Object_iTunesBrowser) And (pa_o.ObjectType <> PageObjectType.Object_ColorWheel) Then

                'go through each object and find image name
                If pa_o.SelectedImage_Filename = "" Then
                    ' With no selected image, buttons and images reuse their normal image as the
                    ' selected one, while gauges write no image_a at all.
                    If pa_o.ObjectType <> PageObjectType.Object_Gauge Then

                        result = result & "image_a=" & Chr(34) & AddImage(tempImages, IO.Path.GetFileName(pa_o.Image_Filename), CurrentPageName).ToString & Chr(34) & " "
                    End If
                Else
                    result = result & "image_a=" & Chr(34) & AddImage(tempImages, IO.Path.GetFileName(pa_o.SelectedImage_Filename), CurrentPageName).ToString & Chr(34) & " "
                End If
            End If

            ' Written once, using whatever range the last applicable block left. For a gauge with
            ' a number variable and CrestronLink, the 0..65535 range replaces the variable's
            ' bounds.
            If (GaugeMin <> "") Then
                result = result & "min=" & Chr(34) & GaugeMin & Chr(34) & " "
                result = result & "max=" & Chr(34) & GaugeMax & Chr(34) & " "
            End If

            ' The display offset is written only for gauges and is omitted when zero.
            If (pa_o.GaugeMinDisplayOffset <> 0) And (pa_o.ObjectType = PageObjectType.Object_Gauge) Then result = result & "gaugedisplayminoffset=" & Chr(34) & pa_o.GaugeMinDisplayOffset.ToString & Chr(34) & " "

            If pa_o.Autosize = True Then result = result & "centreimg=" & Chr(34) & "1" & Chr(34) & " "
            Dim jointransition As Integer
            Dim jointransitionPixels As Integer
            Dim jointransitiontime As Double
            Dim jointransitionFadeOut As Boolean
            ' When a sub page link is passed, objects shown through that sub page take its
            ' transition settings instead of their own.
            If subPageLink Is Nothing = True Then
                jointransition = pa_o.DisplayTransition
                jointransitiontime = pa_o.DisplayTransitionTime
                jointransitionPixels = pa_o.DisplayTransitionPixels
                jointransitionFadeOut = pa_o.DisplayTransitionFadeOut
            Else
                jointransition = subPageLink.DisplayTransition
                jointransitiontime = subPageLink.DisplayTransitionTime
                jointransitionPixels = subPageLink.DisplayTransitionPixels
                jointransitionFadeOut = subPageLink.DisplayTransitionFadeOut
            End If
            ' An empty display flag or "Always Visible" writes no display binding, and therefore
            ' none of the transition attributes. Otherwise each transition value is written only
            ' when it differs from 0 transition, 0.01 time, 25 pixels and no fade-out.
            If (DisplayFlag <> "Always Visible") And (DisplayFlag <> "") Then
                result = result & "vdisplayjoin=" & Chr(34) & AddFlag(tempFlags, DisplayFlag, p.Flags, True).ToString & Chr(34) & " "
                If jointransition <> 0 Then result = result & "vdt=" & Chr(34) & jointransition.ToString & Chr(34) & " "
                ' InvariantCulture keeps a dot as the decimal separator, so 0.25 is written as
                ' 0.25 even under a locale that uses a comma.
                If jointransitiontime <> 0.01 Then result = result & "ts=" & Chr(34) & jointransitiontime.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(34) & " "
                If jointransitionPixels <> 25 Then result = result & "tp=" & Chr(34) & jointransitionPixels.ToString & Chr(34) & " "
                If jointransitionFadeOut = True Then result = result & "fo=" & Chr(34) & "1" & Chr(34) & " "
            End If

            If pa_o.PushHighlight = True Then result = result & "pushhighlight=" & Chr(34) & "1" & Chr(34) & " "

            If pa_o.DisableHighlightDarken = True Then result = result & "disabledarken=" & Chr(34) & "1" & Chr(34) & " "
            ' Images prefer their image label variable. Otherwise any object with a text label
            ' variable is bound through that variable, so at most one vserialjoin is written.
            If (pa_o.ObjectType = PageObjectType.Object_Image) And (pa_o.ImageLabelVariable <> "None") And (pa_o.ImageLabelVariable <> "") Then
                result = result & "vserialjoin=" & Chr(34) & AddLabel(tempLabels, GetLabelFromName(pa_o.ImageLabelVariable, p)).ToString & Chr(34) & " "
            ElseIf (pa_o.TextLabelVariable <> "None") And (pa_o.TextLabelVariable <> "") Then
                result = result & "vserialjoin=" & Chr(34) & AddLabel(tempLabels, GetLabelFromName(pa_o.TextLabelVariable, p)).ToString & Chr(34) & " "
            End If
            'update the button tag to include the vistext info

            If ((pa_o.ObjectType = PageObjectType.Object_Image) Or (pa_o.ObjectType = PageObjectType.Object_Button)) And ((pa_o.ImageLabelVariable <> "None") And (pa_o.ImageLabelVariable <> "")) Then
                ' Buttons also bind the image label as viserialjoin; images already received it as
                ' vserialjoin above.
                If pa_o.ObjectType = PageObjectType.Object_Button Then
                    result = result & "viserialjoin=" & Chr(34) & AddLabel(tempLabels, GetLabelFromName(pa_o.ImageLabelVariable, p)).ToString & Chr(34) & " "
                End If
                ' The label's default text becomes the starting image URL, with quotes escaped as
                ' \x22. refresh needs both a non-zero rate and ImageRefresh enabled.
                result = result & "imageurl=" & Chr(34) & Replace(GetLabelDefault(pa_o.ImageLabelVariable, p), """", "\x22") & Chr(34) & " "
                If (pa_o.ImageRefreshRate <> 0) And (pa_o.ImageRefresh = True) Then
                    result = result & "refresh=" & Chr(34) & (pa_o.ImageRefreshRate.ToString) & Chr(34) & " "
                End If
            End If

            If pa_o.ObjectType = PageObjectType.Object_Button Then
                ' The action-enable flag is written only for buttons, and dfv records which flag
                ' value, 1 or 0, enables the actions.
                If (pa_o.ActionEnableFlag <> "") And (pa_o.ActionEnableFlag <> "None") Then
                    result = result & "df=" & Chr(34) & AddFlag(tempFlags, pa_o.ActionEnableFlag, p.Flags, True).ToString & Chr(34) & " "
                    If pa_o.ActionEnableFlagValue = True Then
                        result = result & "dfv=" & Chr(34) & "1" & Chr(34) & " "
                    Else
                        result = result & "dfv=" & Chr(34) & "0" & Chr(34) & " "
                    End If
                End If


                ' Buttons close the start tag here so that their actions can be nested as child
                ' content.
                result = result & ">"

                ' Actions are held in eight slots, Actions(0) through Actions(7). They are
                ' appended slot by slot in that order, and within each slot in collection order.
                For z = 0 To 7
                    For Each a In pa_o.Actions(z)
                        AddActionToXML(result, a, p, tempFlags, tempNumbers, tempLabels, tempSounds, tempDatabaseLogTypes, CurrentPageName)
                    Next
                Next

                ' For LegrandMyHomeLink buttons, extra release actions are generated after the
                ' user's own actions. They are built as clsAction objects and serialised through
                ' AddAction like any other action.
                If pa_o.LegrandMyHomeLink Then
                    If (pa_o.ObjectType = PageObjectType.Object_Button) And (pa_o.LegrandMyHomeCategory = 2) Then
                        Dim tempWhereString As String = modBuild.GetLegrandMyHomeWhereString(pa_o)
                        ' Function numbers below 2 with a where string other than "#0" get a
                        ' command delayed 0.7 seconds with the *14 suffix. Every other button in
                        ' this category gets a command delayed 2 seconds without that suffix.
                        If pa_o.LegrandMyHomeFunctionNumber < 2 And tempWhereString <> "#0" Then
                            Dim saveA As New clsAction

                            saveA.ActionClassType = ActionClassTypes.Release
                            saveA.Type = ActionTypes.SendCommand
                            saveA.Target = pa_o.LegrandMyHomeDevice


                            saveA.RepeatSeconds = 0
                            saveA.DependantFlagValue = False
                            saveA.DependantFlag = ""
                            saveA.Delay = 0.7
                            saveA.Comment = ""
                            saveA.CommandName = "Enter Manually"
                            saveA.CancelSendRetry = False
                            saveA.Command = "*#4*" & GetLegrandMyHomeWhereString(pa_o) & "*14##"


                            result = result & modBuild.AddAction(saveA, p.Devices, tempFlags, tempLabels, p, CurrentPageName, tempNumbers, tempSounds, tempDatabaseLogTypes)
                        Else


                            Dim saveA As New clsAction

                            saveA.Type = ActionTypes.SendCommand
                            saveA.ActionClassType = ActionClassTypes.Release
                            saveA.Target = pa_o.LegrandMyHomeDevice

                            saveA.RepeatSeconds = 0
                            saveA.DependantFlagValue = False
                            saveA.DependantFlag = ""
                            saveA.Delay = 2
                            saveA.Comment = ""
                            saveA.CommandName = "Enter Manually"
                            saveA.CancelSendRetry = False
                            saveA.Command = "*#4*" & GetLegrandMyHomeWhereString(pa_o) & "##"
                            result = result & modBuild.AddAction(saveA, p.Devices, tempFlags, tempLabels, p, CurrentPageName, tempNumbers, tempSounds, tempDatabaseLogTypes)

                        End If
                    End If

                    ' Category 0 buttons with function 1 get one more release action, delayed 0.5
                    ' seconds.
                    If (pa_o.ObjectType = PageObjectType.Object_Button) And (pa_o.LegrandMyHomeCategory = 0) And (pa_o.LegrandMyHomeFunctionNumber = 1) Then
                        Dim saveA As New clsAction


                        saveA.Type = ActionTypes.SendCommand
                        saveA.ActionClassType = ActionClassTypes.Release
                        saveA.Target = pa_o.LegrandMyHomeDevice

                        saveA.RepeatSeconds = 0
                        saveA.DependantFlagValue = False
                        saveA.DependantFlag = ""
                        saveA.Delay = 0.5
                        saveA.Comment = ""
                        saveA.CommandName = "Enter Manually"
                        saveA.CancelSendRetry = False
                        saveA.Command = "*#1*" & GetLegrandMyHomeWhereString(pa_o) & "*1##"
                        result = result & modBuild.AddAction(saveA, p.Devices, tempFlags, tempLabels, p, CurrentPageName, tempNumbers, tempSounds, tempDatabaseLogTypes)
                    End If
                End If

                result = result & "</button>"
            Else
                ' Every non-button object self-closes, so none of them carries nested actions.
                result = result & "/>"
            End If
        End If
        ' Holds only this object's element, or an empty string if the object is hidden in both
        ' orientations.
        Return result
    End Function

End Module
