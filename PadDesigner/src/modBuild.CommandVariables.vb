' Resolves project variables and page objects into the text a build writes out. It maps flag,
' label and number variables to underscore-joined ID strings by scanning devices, and emits a "<pl
' .../>" page-link element with its visibility, transition and hidden-position attributes. It
' gathers per-device feedback request strings for page objects, computing Futronix and
' MarineMagicEye check values along the way. It substitutes bracketed variable names inside
' command text and looks up device commands, suffixes and network IDs by name. Flag, label and
' number IDs come from AddFlag, AddLabel and AddNumber, which receive the caller's temp lists by
' reference, so every call for one build must share the same lists.
Option Strict Off
Option Explicit On
Imports System.IO.File
Imports System.Math
Imports System.Text.RegularExpressions

Partial Module modBuild

    ''' <summary>
    ''' Devices are searched in project order and the first match returns. Within a device, its own
    ''' Centro components are checked before its four COM ports, so an earlier device's port match
    ''' still beats a later device's direct match.
    ''' </summary>
    Function GetFlagNetworkNodeValueID(ByVal f As clsFlagVariable, ByVal p As clsProject) As String

        ' Assigning to the function name sets the result returned when no device matches, e.g.
        ' ProcessorID 7 gives "10_10365_7".
        GetFlagNetworkNodeValueID = "10_10365_" & f.ProcessorID.ToString

        'Loop through devices
        For Each d As clsDevice In p.Devices
            ' Deleted devices are skipped entirely, including their COM port components.
            If d.Deleted = False Then
                'Check if the device has a Centro component assigned to the variable
                For Each c As clsCentroDriverComponent In d.CentroDriverComponents
                    If c.Type = VariableType.Flag And c.AssignedVariable = f.Name Then
                        ' On a JalneRo processor the prefix is fixed at 3000; on any other device
                        ' it is that device's ProcessorNetworkID, e.g. network 12, node 5, value 2
                        ' gives "12_5_2".
                        If d.DeviceType = DeviceTypes.JalneRo_Processor Then
                            Return "3000_" & c.NodeID.ToString & "_" & c.ValueID.ToString
                        Else
                            Return d.ProcessorNetworkID.ToString & "_" & c.NodeID.ToString & "_" & c.ValueID.ToString
                        End If
                    End If
                Next
                'Check interfaces
                If d.DeviceType = DeviceTypes.JalneRo_Processor Then
                    ' COM port components are only consulted on JalneRo processors, and
                    ' ComPortSettings must hold at least four entries because indexes 0 to 3 are
                    ' read.
                    For i As Integer = 1 To 4
                        Dim CP As clsComPortSettings = d.ComPortSettings(i - 1)
                        For Each c As clsCentroDriverComponent In CP.CentroDriverComponents
                            ' The prefix is the port number plus 100, so node 5 value 2 on port 3
                            ' yields "103_5_2", matching the 101 to 104 IDs returned by
                            ' GetProcessorNetworkIDFromCommandName.
                            If c.Type = VariableType.Flag And c.AssignedVariable = f.Name Then
                                'Found one..
                                Return (i + 100).ToString & "_" & c.NodeID.ToString & "_" & c.ValueID.ToString
                            End If
                        Next
                    Next
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Same search as the flag version but matches Label components, and the default ID uses 10366
    ''' instead of 10365.
    ''' </summary>
    Function GetLabelNetworkNodeValueID(ByVal l As clsTextVariable, ByVal p As clsProject) As String

        GetLabelNetworkNodeValueID = "10_10366_" & l.ProcessorID.ToString

        'Loop through devices
        For Each d As clsDevice In p.Devices
            If d.Deleted = False Then
                'Check if the device has a Centro component assigned to the variable
                For Each c As clsCentroDriverComponent In d.CentroDriverComponents
                    If c.Type = VariableType.Label And c.AssignedVariable = l.Name Then
                        If d.DeviceType = DeviceTypes.JalneRo_Processor Then
                            Return "3000_" & c.NodeID.ToString & "_" & c.ValueID.ToString
                        Else
                            Return d.ProcessorNetworkID.ToString & "_" & c.NodeID.ToString & "_" & c.ValueID.ToString
                        End If
                    End If
                Next
                If d.DeviceType = DeviceTypes.JalneRo_Processor Then
                    'Check interfaces
                    For i As Integer = 1 To 4
                        Dim CP As clsComPortSettings = d.ComPortSettings(i - 1)
                        For Each c As clsCentroDriverComponent In CP.CentroDriverComponents
                            If c.Type = VariableType.Label And c.AssignedVariable = l.Name Then
                                Return (i + 100).ToString & "_" & c.NodeID.ToString & "_" & c.ValueID.ToString
                            End If
                        Next
                    Next
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Same search as the flag version but matches Number components, and the default ID uses
    ''' 10367.
    ''' </summary>
    Function GetNumberNetworkNodeValueID(ByVal n As clsNumberVariable, ByVal p As clsProject) As String

        GetNumberNetworkNodeValueID = "10_10367_" & n.ProcessorID.ToString

        'Loop through devices
        For Each d As clsDevice In p.Devices
            If d.Deleted = False Then
                'Check if the device has a Centro component assigned to the variable
                For Each c As clsCentroDriverComponent In d.CentroDriverComponents
                    If c.Type = VariableType.Number And c.AssignedVariable = n.Name Then
                        If d.DeviceType = DeviceTypes.JalneRo_Processor Then
                            Return "3000_" & c.NodeID.ToString & "_" & c.ValueID.ToString
                        Else
                            Return d.ProcessorNetworkID.ToString & "_" & c.NodeID.ToString & "_" & c.ValueID.ToString
                        End If
                    End If
                Next
                If d.DeviceType = DeviceTypes.JalneRo_Processor Then
                    'Check interfaces
                    For i As Integer = 1 To 4
                        Dim CP As clsComPortSettings = d.ComPortSettings(i - 1)
                        For Each c As clsCentroDriverComponent In CP.CentroDriverComponents
                            If c.Type = VariableType.Number And c.AssignedVariable = n.Name Then
                                Return (i + 100).ToString & "_" & c.NodeID.ToString & "_" & c.ValueID.ToString
                            End If
                        Next
                    Next
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Builds one self-closing element string for a subpage link. Optional attributes are left out
    ''' when they equal a default, so the reader of this markup must apply the same defaults: no
    ''' flag means always visible, 0.005 seconds, 25 pixels, no fade-out, no bring-to-front.
    ''' </summary>
    Function AddPageLink(ByRef p As clsProject, ByVal lnkpage As clsPage, ByRef tempFlags As ArrayList, ByRef o As clsPageObject) As String

        AddPageLink = "<pl "
        ' pid is the page number looked up by the linked page's name in the project's page list.
        AddPageLink = AddPageLink & "pid=" & Chr(34) & ReturnPageNumberFromName(p.Pages, lnkpage.Name).ToString & Chr(34) & " "

        ' A visibility flag is only written when one is named. The transition type vdt is tied to
        ' it, so without a flag the transition type is never emitted, although ts and tp below
        ' still can be.
        If o.DisplayFlag <> "Always Visible" And o.DisplayFlag <> "" Then
            AddPageLink = AddPageLink & "vdj=" & Chr(34) & AddFlag(tempFlags, o.DisplayFlag, p.Flags, True).ToString & Chr(34) & " "
            If o.DisplayTransition <> DisplayTransitions.None Then
                ' The enum's member name is written, not its numeric value.
                AddPageLink = AddPageLink & "vdt=" & Chr(34) & o.DisplayTransition.ToString & Chr(34) & " "
            End If
        End If
        ' The time is compared against the default 1/200 and formatted with the invariant culture
        ' so the decimal separator is always a dot.
        If o.DisplayTransitionTime <> 1 / 200 Then
            AddPageLink = AddPageLink & "ts=" & Chr(34) & o.DisplayTransitionTime.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(34) & " "
        End If
        If o.DisplayTransitionPixels <> 25 Then
            AddPageLink = AddPageLink & "tp=" & Chr(34) & o.DisplayTransitionPixels.ToString & Chr(34) & " "
        End If

        If o.DisplayTransitionFadeOut = True Then
            AddPageLink = AddPageLink & "fo=" & Chr(34) & "1" & Chr(34) & " "
        End If
        If o.BringToFrontWhenRevealed = True Then
            AddPageLink = AddPageLink & "btfwr=" & Chr(34) & "1" & Chr(34) & " "
        End If

        ' A visible orientation writes its shown position plus a hidden start position that
        ' depends on the transition. A transition value not listed in the Select writes no hidden
        ' position.
        If o.LandscapeVisible = True Then
            AddPageLink = AddPageLink & "lx=" & Chr(34) & o.Landscape_X.ToString & Chr(34) & " "
            AddPageLink = AddPageLink & "ly=" & Chr(34) & o.Landscape_Y.ToString & Chr(34) & " "
            Select Case o.DisplayTransition
                Case modGeneral.DisplayTransitions.None
                    AddPageLink = AddPageLink & "lhx=" & Chr(34) & o.Landscape_X.ToString & Chr(34) & " "
                    ' The project dimensions come from modGeneral's current project, not from the
                    ' p argument. The landscape branch uses the project width for lhy and the
                    ' height for lhx, while the portrait branch does the reverse.
                    AddPageLink = AddPageLink & "lhy=" & Chr(34) & (modGeneral.Projects(modGeneral.CurrentProjectID).width + 1).ToString & Chr(34) & " "
                Case modGeneral.DisplayTransitions.SlideUp
                    AddPageLink = AddPageLink & "lhx=" & Chr(34) & o.Landscape_X.ToString & Chr(34) & " "
                    If lnkpage.ScrollingSubpage = True Then
                        ' The hidden position is the linked page's size plus one, negated, e.g.
                        ' LandscapeHeight 300 gives lhy="-301". Scrolling subpages use their
                        ' scrolling height instead.
                        AddPageLink = AddPageLink & "lhy=" & Chr(34) & ((lnkpage.ScrollingLandscapeHeight + 1) * -1).ToString & Chr(34) & " "
                    Else
                        AddPageLink = AddPageLink & "lhy=" & Chr(34) & ((lnkpage.LandscapeHeight + 1) * -1).ToString & Chr(34) & " "
                    End If
                Case modGeneral.DisplayTransitions.SlideLeft
                    If lnkpage.ScrollingSubpage = True Then
                        AddPageLink = AddPageLink & "lhx=" & Chr(34) & ((lnkpage.ScrollingLandscapeWidth + 1) * -1).ToString & Chr(34) & " "
                    Else
                        AddPageLink = AddPageLink & "lhx=" & Chr(34) & ((lnkpage.LandscapeWidth + 1) * -1).ToString & Chr(34) & " "
                    End If
                    AddPageLink = AddPageLink & "lhy=" & Chr(34) & o.Landscape_Y.ToString & Chr(34) & " "
                Case modGeneral.DisplayTransitions.SlideRight
                    AddPageLink = AddPageLink & "lhx=" & Chr(34) & (modGeneral.Projects(modGeneral.CurrentProjectID).height + 1).ToString & Chr(34) & " "
                    AddPageLink = AddPageLink & "lhy=" & Chr(34) & o.Landscape_Y.ToString & Chr(34) & " "
                Case modGeneral.DisplayTransitions.SlideDown
                    AddPageLink = AddPageLink & "lhx=" & Chr(34) & o.Landscape_X.ToString & Chr(34) & " "
                    AddPageLink = AddPageLink & "lhy=" & Chr(34) & (modGeneral.Projects(modGeneral.CurrentProjectID).width + 1).ToString & Chr(34) & " "
            End Select
        Else
            ' -999 in both coordinates marks the orientation as not shown, and no hidden
            ' coordinates are written.
            AddPageLink = AddPageLink & "lx=" & Chr(34) & "-999" & Chr(34) & " "
            AddPageLink = AddPageLink & "ly=" & Chr(34) & "-999" & Chr(34) & " "
        End If

        If o.PortraitVisible = True Then
            AddPageLink = AddPageLink & "px=" & Chr(34) & o.Portrait_X.ToString & Chr(34) & " "
            AddPageLink = AddPageLink & "py=" & Chr(34) & o.Portrait_Y.ToString & Chr(34) & " "
            Select Case o.DisplayTransition
                Case modGeneral.DisplayTransitions.None
                    AddPageLink = AddPageLink & "phx=" & Chr(34) & o.Portrait_X.ToString & Chr(34) & " "
                    AddPageLink = AddPageLink & "phy=" & Chr(34) & (modGeneral.Projects(modGeneral.CurrentProjectID).height + 1).ToString & Chr(34) & " "
                Case modGeneral.DisplayTransitions.SlideUp
                    AddPageLink = AddPageLink & "phx=" & Chr(34) & o.Portrait_X.ToString & Chr(34) & " "
                    If lnkpage.ScrollingSubpage = True Then
                        AddPageLink = AddPageLink & "phy=" & Chr(34) & ((lnkpage.ScrollingPortraitHeight + 1) * -1).ToString & Chr(34) & " "
                    Else
                        AddPageLink = AddPageLink & "phy=" & Chr(34) & ((lnkpage.PortraitHeight + 1) * -1).ToString & Chr(34) & " "
                    End If
                Case modGeneral.DisplayTransitions.SlideLeft
                    If lnkpage.ScrollingSubpage = True Then
                        AddPageLink = AddPageLink & "phx=" & Chr(34) & ((lnkpage.ScrollingPortraitWidth + 1) * -1).ToString & Chr(34) & " "
                    Else
                        AddPageLink = AddPageLink & "phx=" & Chr(34) & ((lnkpage.PortraitWidth + 1) * -1).ToString & Chr(34) & " "
                    End If
                    AddPageLink = AddPageLink & "phy=" & Chr(34) & o.Portrait_Y.ToString & Chr(34) & " "
                Case modGeneral.DisplayTransitions.SlideRight
                    AddPageLink = AddPageLink & "phx=" & Chr(34) & (modGeneral.Projects(modGeneral.CurrentProjectID).width + 1).ToString & Chr(34) & " "
                    AddPageLink = AddPageLink & "phy=" & Chr(34) & o.Portrait_Y.ToString & Chr(34) & " "
                Case modGeneral.DisplayTransitions.SlideDown
                    AddPageLink = AddPageLink & "phx=" & Chr(34) & o.Portrait_X.ToString & Chr(34) & " "
                    AddPageLink = AddPageLink & "phy=" & Chr(34) & (modGeneral.Projects(modGeneral.CurrentProjectID).height + 1).ToString & Chr(34) & " "
            End Select
        Else
            AddPageLink = AddPageLink & "px=" & Chr(34) & "-999" & Chr(34) & " "
            AddPageLink = AddPageLink & "py=" & Chr(34) & "-999" & Chr(34) & " "
        End If
        AddPageLink = AddPageLink & "/>"


    End Function

    ''' <summary>
    ''' Adds at most one feedback request string for a page object to the slot of its target device.
    ''' Each protocol block below overwrites both Command and DeviceInProject, so when an object
    ''' links several protocols, the last matching block decides the result. Futronix is last.
    ''' </summary>
    Sub GetObjectDeviceRequestCommand(ByVal pa_o As clsPageObject, ByRef PageDeviceRequest() As String, ByVal p As clsProject)

        Dim DeviceInProject As Integer
        Dim Command As String

        ' Subpages and objects hidden in both orientations request nothing.
        If pa_o.ObjectType = PageObjectType.Object_SubPage Then Exit Sub
        If pa_o.LandscapeVisible = False And pa_o.PortraitVisible = False Then Exit Sub

        Command = ""
        DeviceInProject = 0


        'Centro Commands
        If pa_o.CrestronLink = True And pa_o.CrestronRequestFeedback = True Then
            'Find a Device ID first
            DeviceInProject = ReturnDeviceID(pa_o.CrestronDevice, p.Devices)
            If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                ' The text "\x0D" is written as literal characters because VB strings have no
                ' escapes. Joins are padded to four digits, e.g. serial join 12 gives "E0012\x0D".
                Command = "W" & pa_o.CrestronDigitalJoin.ToString("0000") & "\x0D"
            Else
                ' For non-gauges the serial and digital requests are concatenated, and when both
                ' joins are 0 Command stays empty.
                If pa_o.CrestronSerialJoin <> 0 Then
                    Command = "E" & pa_o.CrestronSerialJoin.ToString("0000") & "\x0D"
                End If
                If pa_o.CrestronDigitalJoin <> 0 Then
                    Command = Command & "Q" & pa_o.CrestronDigitalJoin.ToString("0000") & "\x0D"
                End If
            End If
        End If


        'Lutron Commands
        If pa_o.LutronLink = True Then
            'Find a Device ID first
            DeviceInProject = ReturnDeviceID(pa_o.LutronDevice, p.Devices)
            ' Only gauges and buttons get a Lutron request. Other object types keep any Command
            ' set by an earlier block while the device ID still switches to the Lutron device.
            If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                Command = "RDL, " & pa_o.LutronAddress & "\x0D\x0A"
            End If
            If pa_o.ObjectType = PageObjectType.Object_Button Then
                Command = "RKLS, " & pa_o.LutronAddress & "\x0D\x0A"
            End If
        End If


        'MarineLEDEye Commands
        If pa_o.MarineMagicEyeLink = True And pa_o.ObjectType = PageObjectType.Object_Gauge Then
            'Find a Device ID first
            DeviceInProject = ReturnDeviceID(pa_o.MarineMagicEyeDevice, p.Devices)
            ' The check byte is 63 plus the ASCII codes of the two channel digits. Channel 5 gives
            ' "05", so 63+48+53 = 164 = &HA4 and the command is "?05*A4\x0D\x0A".
            Dim bl As Byte = CByte(63 + Asc(pa_o.MarineMagicEyeSceneChannel.ToString("00").Substring(0, 1)) + Asc(pa_o.MarineMagicEyeSceneChannel.ToString("00").Substring(1, 1)))
            Dim h As String = Hex(bl)
            ' Hex drops leading zeros, so a single digit is padded to keep the check two
            ' characters wide.
            If h.Length = 1 Then h = "0" & h
            Command = "?" & pa_o.MarineMagicEyeSceneChannel.ToString("00") & "*" & h & "\x0D\x0A"
        End If


        'Opus Commands
        If pa_o.OpusLink And pa_o.ObjectType = PageObjectType.Object_Gauge Then
            'Find a Device ID first
            DeviceInProject = ReturnDeviceID(pa_o.OpusDevice, p.Devices)
            ' Only ShadeGroup produces a command. Macro and Room leave Command as it was.
            Select Case pa_o.OpusItem
                Case clsPageObject.OpusItemType.Macro
                Case clsPageObject.OpusItemType.Room
                Case clsPageObject.OpusItemType.ShadeGroup
                    ' MCU and zone are written without padding, e.g. MCU 1 and zone 4 give
                    ' "#14G03!".
                    Command = "#" & pa_o.OpusMCU.ToString & pa_o.OpusZone.ToString & "G03!"
            End Select

        End If

        'Legrand/MyHome Commands
        If pa_o.LegrandMyHomeLink = True And pa_o.LegrandMyHomeAutoFeedback = True Then
            'Find a Device ID first
            DeviceInProject = ReturnDeviceID(pa_o.LegrandMyHomeDevice, p.Devices)
            Dim WhereString As String = GetLegrandMyHomeWhereString(pa_o)
            Select Case pa_o.LegrandMyHomeCategory
                Case clsPageObject.MyHomeDeviceCategory.Automation
                    Command = "*#1*" & WhereString & "*1##"
                Case clsPageObject.MyHomeDeviceCategory.Light
                    Command = "*#2*" & WhereString & "##"
                Case clsPageObject.MyHomeDeviceCategory.Alarm
                    ' For alarms, the "#0" where string and buttons with function 2 or more
                    ' request plain status. The label checks below run afterwards and override
                    ' that for functions 0 and 1.
                    If WhereString = "#0" Then
                        Command = "*#4*" & WhereString & "##"
                    ElseIf pa_o.ObjectType = PageObjectType.Object_Button And pa_o.LegrandMyHomeFunctionNumber >= 2 Then
                        Command = "*#4*" & WhereString & "##"
                    End If
                    If pa_o.ObjectType = PageObjectType.Object_Label And pa_o.LegrandMyHomeFunctionNumber = 0 Then
                        Command = "*#4*" & WhereString & "*14##"
                    End If
                    If pa_o.ObjectType = PageObjectType.Object_Label And pa_o.LegrandMyHomeFunctionNumber = 1 Then
                        Command = "*#4*" & WhereString & "*0##"
                    End If
            End Select
        End If
        If pa_o.FutronixLink = True Then
            'Find a Device ID first
            DeviceInProject = ReturnDeviceID(pa_o.FutronixDevice, p.Devices)
            ' Gauges always ask for channel feedback; other objects choose by operation type, and
            ' any other operation type leaves Command unchanged.
            If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                Command = GetFutronixChannelFeedbackCommand(pa_o)
            Else
                Select Case pa_o.FutronixOperationType
                    Case PageObjectOperationType.Scene
                        Command = GetFutronixSceneFeedbackCommand(pa_o)
                    Case PageObjectOperationType.Channel
                        Command = GetFutronixChannelFeedbackCommand(pa_o)
                End Select
            End If
        End If

        ' A device ID of -1 is skipped. Each slot of PageDeviceRequest must already hold a string,
        ' because IndexOf is called on it.
        If Command <> "" And DeviceInProject <> -1 Then
            ' Duplicates are detected by substring search, so a command already contained anywhere
            ' in the slot, even inside a longer command, is not appended again.
            If PageDeviceRequest(DeviceInProject).IndexOf(Command) < 0 Then PageDeviceRequest(DeviceInProject) &= Command
        End If

    End Sub
    ''' <summary>
    ''' Returns a Futronix request of the form "#", module byte, "01", check byte, ":". Every value
    ''' is formatted as two uppercase hex digits.
    ''' </summary>
    Function GetFutronixChannelFeedbackCommand(ByVal pa_o As clsPageObject) As String
        ' Channels are grouped sixteen per module. For FutronixParam1 17 and address 2, (17-1)\16
        ' = 1, shifted left by 5 gives 32, and adding 2 gives 34 (&H22).
        Dim ModuleNumber As Integer = (pa_o.FutronixParam1 - 1) \ 16
        ModuleNumber = ModuleNumber << 5
        ModuleNumber += pa_o.FutronixAddress  'ModuleNumber is now in Futronix notation
        'In a FutronixXA or XP activating the relay with ModuleNumber+1 will request on/off and level feedback for that relay
        Dim Command As Integer = ModuleNumber + 1
        ' The check byte makes ModuleNumber + &H01 + check add up to 0 mod 256. Continuing the
        ' example: 34 + 1 = 35, and &H100 - 35 = &HDD, so the output is "#2201DD:". If the masked
        ' value is 0 the check is 00.
        Command = Command And &HFF
        Command = (&H100 - Command) And &HFF
        ' X2 is a minimum width, so a module value above 255 prints more than two hex digits.
        Return "#" & ModuleNumber.ToString("X2") & "01" & Command.ToString("X2") & ":"
    End Function

    ''' <summary>
    ''' Uses the address directly, without the module shift the channel version applies, and "03" as
    ''' the function byte.
    ''' </summary>
    Function GetFutronixSceneFeedbackCommand(ByVal pa_o As clsPageObject) As String
        'In a FutronixXA or XP activating the relay with ModuleNumber+3 will request feedback for the scene count
        Dim Command As Integer = pa_o.FutronixAddress + 3
        Command = Command And &HFF
        ' Unlike the channel version, no mask follows the subtraction. Address 2 gives 5 and
        ' &H100-5 = &HFB, so "#0203FB:", but if address+3 masks to 0 the check prints as "100".
        Command = &H100 - Command
        Return "#" & pa_o.FutronixAddress.ToString("X2") & "03" & Command.ToString("X2") & ":"
    End Function

    ''' <summary>
    ''' Rewrites variable names in command text to the same network-node-value IDs the
    ''' Get...NetworkNodeValueID functions build. For example, "SET [Vol]" with hex number Vol
    ''' resolving to "10_10367_7" becomes "SET [&lt;*-*x10_10367_7&gt;]". The return type is
    ''' undeclared, so the string comes back as Object.
    ''' </summary>
    Function ReplaceCommandVariablesWithProcessorIDs(ByVal command As String, ByRef p As clsProject)

        Dim NewCommand As String = command

        'Text Variables
        For Each v As clsTextVariable In p.Labels
            ' Labels are replaced only in square-bracket form and are handled before numbers, so a
            ' label sharing a number's name takes the [name] form. The number can then still claim
            ' {name}.
            If NewCommand.Contains("[" & v.Name & "]") Then
                NewCommand = NewCommand.Replace("[" & v.Name & "]", "[<*-*l" & modBuild.GetLabelNetworkNodeValueID(v, p) & ">]")
            End If
        Next

        'Number Variables
        For Each v As clsNumberVariable In p.Numbers
            ' Numbers match either bracket style, but both are rewritten to square-bracket tokens,
            ' and the tag letter is x for hex insertion and n otherwise.
            If NewCommand.Contains("[" & v.Name & "]") Or NewCommand.Contains("{" & v.Name & "}") Then
                Dim t As String = "n"
                If v.InsertAsHex = True Then t = "x"
                NewCommand = NewCommand.Replace("[" & v.Name & "]", "[<*-*" & t & modBuild.GetNumberNetworkNodeValueID(v, p) & ">]")
                NewCommand = NewCommand.Replace("{" & v.Name & "}", "[<*-*" & t & modBuild.GetNumberNetworkNodeValueID(v, p) & ">]")
            End If
        Next
        Return NewCommand
    End Function

    ''' <summary>
    ''' Same substitution as ReplaceCommandVariablesWithProcessorIDs, but the IDs are indexes
    ''' returned by AddLabel and AddNumber for the caller's temp lists instead of network IDs.
    ''' </summary>
    Function ReplaceCommandVariables(ByVal command As String, ByRef tempLabels As ArrayList, ByRef tempNumbers As ArrayList, ByRef p As clsProject)

        Dim NewCommand As String = command

        'Text Variables
        For Each v As clsTextVariable In p.Labels
            If NewCommand.Contains("[" & v.Name & "]") Then
                NewCommand = NewCommand.Replace("[" & v.Name & "]", "[<*-*l" & AddLabel(tempLabels, v).ToString & ">]")
            End If
        Next

        'Number Variables
        For Each v As clsNumberVariable In p.Numbers
            If NewCommand.Contains("[" & v.Name & "]") Or NewCommand.Contains("{" & v.Name & "}") Then
                Dim t As String = "n"
                If v.InsertAsHex = True Then t = "x"
                ' The arguments are evaluated before Replace runs, so AddNumber is called for both
                ' bracket forms whenever either form appears in the text.
                NewCommand = NewCommand.Replace("[" & v.Name & "]", "[<*-*" & t & AddNumber(tempNumbers, v).ToString & ">]")
                NewCommand = NewCommand.Replace("{" & v.Name & "}", "[<*-*" & t & AddNumber(tempNumbers, v).ToString & ">]")
            End If
        Next
        Return NewCommand
    End Function


    ''' <summary>
    ''' The first device whose name matches exactly supplies the suffix.
    ''' </summary>
    Function GetCommandSuffix(ByVal device As String, ByVal devices As ArrayList) As String
        For Each d As clsDevice In devices
            If d.Name = device Then Return d.CommandSuffix
        Next
        Return "" 'Return blank if not found
    End Function

    ''' <summary>
    ''' Any command name containing "EXECUTE MACRO : " returns 30 without checking the device.
    ''' Otherwise the first command with that name on the named device is classified by its group
    ''' text.
    ''' </summary>
    Function GetProcessorNetworkIDFromCommandName(ByVal device As String, ByVal commandname As String, ByVal devices As ArrayList) As Integer
        'Returns the network ID of an infrared port device
        If commandname.Contains("EXECUTE MACRO : ") Then Return 30
        For Each d As clsDevice In devices
            If d.Name = device Then
                For Each c As clsCommand In d.Commands
                    If c.Name = commandname Then
                        If c.Group = "Relays" Then Return 100
                        For i As Integer = 1 To 4
                            ' Group text needs a two-digit port number followed by a space, e.g.
                            ' "COM Port 02 ..." returns 102. Relays and IR ports 01 to 16 all
                            ' return 100.
                            If c.Group.Contains("COM Port " & i.ToString("00") & " ") Then Return 100 + i
                        Next
                        For i As Integer = 1 To 16
                            If c.Group.Contains("IR Port " & i.ToString("00") & " ") Then Return 100
                        Next
                    End If
                Next
            End If
        Next
        ' Also reached when a matching command's group fits none of the patterns, after the
        ' remaining commands have been checked.
        Return -1
    End Function
    ''' <summary>
    ''' Returns the command text of the first exact device and command name match.
    ''' </summary>
    Function GetCommandFromName(ByVal device As String, ByVal commandname As String, ByVal devices As ArrayList) As String
        For Each d As clsDevice In devices
            If d.Name = device Then
                For Each c As clsCommand In d.Commands
                    If c.Name = commandname Then Return c.Command
                Next
            End If
        Next
        Return "" 'Return blank if not found
    End Function

    ''' <summary>
    ''' Builds a letter plus a four-digit flag ID, e.g. "Toggle" with flag ID 12 gives "T0012".
    ''' </summary>
    Function GetVirtualCommand(ByVal name As String, ByVal flag As String, ByRef tempFlags As ArrayList, ByRef flags As ArrayList) As String
        Dim Command As String = ""
        Dim ID As Integer
        ' The flag is passed to AddFlag before the name is checked, so it is handed over even when
        ' the name is not recognised, and an unrecognised name yields only the digits.
        ID = AddFlag(tempFlags, flag, flags, True)
        Select Case name
            Case "ON"
                Command &= "X"
            Case "OFF"
                Command &= "Y"
            ' "Exclusively ON" produces the same "X" code as "ON".
            Case "Exclusively ON"
                Command &= "X"
            Case "Toggle"
                Command &= "T"
        End Select
        Command &= ID.ToString("0000")
        Return Command
    End Function
    ''' <summary>
    ''' Prefixes "S" and the label's four-digit ID to the given text, e.g. ID 3 with "Hello" gives
    ''' "S0003Hello". IDs above 9999 print more digits.
    ''' </summary>
    Function GetVirtualLabelCommand(ByVal command As String, ByVal label As clsTextVariable, ByRef tempLabels As ArrayList) As String
        Dim LabelCommand As String = ""
        Dim ID As Integer
        ID = AddLabel(tempLabels, label)
        LabelCommand = "S" & ID.ToString("0000") & command
        Return LabelCommand
    End Function


End Module
