' Builds text for exported project outputs: a quoted, JSON-like menu description with matching
' action XML, a comma list of processor-linked variable IDs, and web interface HTML and CSS
' fragments. Most web interface generators read a template from PROGRAM_DIR\WebInterface\elements,
' swap its ~[token]~ placeholders for each item, and join the results. The caller's ArrayLists
' (flags, labels, numbers, colors, fonts) are passed down and shared, so IDs written into the
' markup refer to positions in those lists. Text objects grow the color and font lists through
' AddColor and AddFont, and GenerateWebInterfaceColors and GenerateWebInterfaceFonts number their
' CSS rules by list position.
Imports System.Text.RegularExpressions
Imports System.Text, System.IO
Imports System.Globalization, System.Reflection
Imports Ionic.Zip


Partial Module modBuild


    Function ReturnSystemLineMusicServerLineCount(p As clsProject, d As clsDevice) As String
        Dim pa As clsPage
        Dim o As clsPageObject
        Dim MaxNumber As Integer = 0

        For Each pa In p.Pages
            For Each o In pa.Objects
                If o.SystemlineMusicServerDevice = d.Name Then
                    If o.SystemlineMusicServerFunction = 0 Then
                        If o.LandscapeVisible Or o.PortraitVisible Then
                            If MaxNumber < o.SystemlineMusicServerLineNumber Then
                                MaxNumber = o.SystemlineMusicServerLineNumber
                            End If
                        End If
                    End If
                End If
            Next
        Next
        Return MaxNumber.ToString()

    End Function


#Region "Pebble Project Output File"

    ''' <summary>
    ''' Builds the quoted, JSON-like menu text. Each distinct Parent value becomes one level, in the
    ''' order it is first seen in PebbleMenus. Each item in a level gets an escaped title and
    ''' subtitle, a macro number if it has actions, and a nextlevel that points to the level whose
    ''' parent is the item's own ID. For example, A(ID 1, Parent 0) and B(ID 2, Parent 1) give
    ''' levels [0,1]. A sits in level 0 with nextlevel 1, and B sits in level 1 with nextlevel null.
    ''' </summary>
    Function CreatePebbleFile(ByVal PebbleMenus As ArrayList, ByRef PebbleActions As String, ByRef tempFlags As ArrayList,
                         ByRef tempLabels As ArrayList, p As clsProject, ByRef tempNumbers As ArrayList,
                         ByRef tempSounds As ArrayList, ByRef tempDatabaseLogTypes As ArrayList) As String
        Dim Output As String = ""
        Dim ParentIDs As New ArrayList
        Dim action As clsAction
        Dim NewParentID As Boolean

        Dim hasChildren As Boolean
        Dim pmi, pmi2 As clsPebbleMenuItem
        Dim p1, i, LevelNumber, ItemCount, ItemAdded As Integer


        ' Macro numbers run across the whole menu, not per level. Each numbered item also appends
        ' one <pma> block to PebbleActions, so macro n refers to the n-th block.
        Dim MacroNumber As Integer = 0

        Output = "{"

        ' Generation time, formatted as day/month/year and 24-hour time.
        Output += "'dateGenerated':'" & Now.ToString("dd/MM/yyyy HH:mm") & "',"

        Output += "'menu':{"

        If p.AppleWatchEnabled Then
            ' Color channels are scaled to the 0 to 1 range and formatted with the invariant
            ' culture so the decimal separator is always a dot. For example, R=255 gives "1" and
            ' R=0 gives "0".
            Output += "'red':'" & (p.AppleWatchMenuColor.R / 255).ToString(CultureInfo.InvariantCulture) & "','green':'" & (p.AppleWatchMenuColor.G / 255).ToString(CultureInfo.InvariantCulture) & "','blue':'" & (p.AppleWatchMenuColor.B / 255).ToString(CultureInfo.InvariantCulture) & "',"
        End If


        Output += "'levels':["


        ' Collects distinct parent IDs in first-seen order. A level's position in ParentIDs later
        ' serves as its id and as the nextlevel target.
        For Each pmi In PebbleMenus
            'get distinct Parent IDs
            NewParentID = True
            For Each p1 In ParentIDs
                If p1 = pmi.Parent Then
                    NewParentID = False
                End If
            Next
            If NewParentID = True Then
                ParentIDs.Add(pmi.Parent)
            End If
        Next

        LevelNumber = 0

        For Each p1 In ParentIDs

            Output += "{"
            Output += "'id':" & LevelNumber.ToString & ","
            Output += "'items':["
            ItemCount = 0
            ItemAdded = 0
            ' Items are counted first so the last item in a level can be written without a
            ' trailing comma.
            For Each pmi In PebbleMenus
                If pmi.Parent = p1 Then
                    ItemCount += 1
                End If
            Next

            For Each pmi In PebbleMenus
                If pmi.Parent = p1 Then
                    Output += "{"
                    ' Backslashes are doubled before quotes are escaped. Reversing the order would
                    ' double the backslash added in front of each quote.
                    Output += "'title':'" & Replace(Replace(pmi.Name, "\", "\\"), "'", "\'") & "',"
                    Output += "'subtitle':'" & Replace(Replace(pmi.AdditionalText, "\", "\\"), "'", "\'") & "',"

                    If pmi.Actions.Count = 0 Then
                        Output += "'macro':null,"
                    Else
                        Output += "'macro':'" & MacroNumber.ToString & "',"
                        MacroNumber += 1

                        PebbleActions += "<pma>"
                        For Each action In pmi.Actions
                            AddActionToXML(PebbleActions, action, p, tempFlags, tempNumbers, tempLabels, tempSounds, tempDatabaseLogTypes, "")
                        Next
                        PebbleActions += "</pma>"

                    End If

                    'check for child
                    hasChildren = False
                    For Each pmi2 In PebbleMenus
                        If pmi2.Parent = pmi.ID Then
                            hasChildren = True
                            Exit For
                        End If
                    Next
                    If hasChildren Then
                        ' The position i in ParentIDs equals the level id written above, because
                        ' levels are emitted in ParentIDs order.
                        For i = 0 To ParentIDs.Count - 1
                            If ParentIDs.Item(i) = pmi.ID Then
                                Output += "'nextlevel':" & i.ToString
                                Exit For
                            End If
                        Next

                    Else
                        Output += "'nextlevel':null"
                    End If


                    ItemAdded += 1
                    If ItemAdded < ItemCount Then
                        Output += "},"
                    Else
                        Output += "}"
                    End If

                End If
            Next


            Output += "]"
            LevelNumber += 1
            ' Levels are separated by commas, except after the last one.
            If LevelNumber < ParentIDs.Count Then
                Output += "},"
            Else
                Output += "}"
            End If
        Next

        Output += "]"

        Output += "}"

        Output += "}"

        Return Output

    End Function



#End Region

#Region "Network Functions"

    ''' <summary>
    ''' Returns the network IDs of processor-linked flags, then labels, then numbers, each followed
    ''' by a comma. A closing "-1" ends the list, so it never ends in a comma and is "-1" when
    ''' nothing is linked. For example, two linked flags give "id1,id2,-1".
    ''' </summary>
    Public Function GetProcessorFlagNumberLabelIDs(p As clsProject)
        Dim fv As clsFlagVariable
        Dim tv As clsTextVariable
        Dim nv As clsNumberVariable
        Dim outstr As String = ""
        For Each fv In p.Flags
            If fv.ProcessorLink Then
                outstr = outstr & GetFlagNetworkNodeValueID(fv, p) & ","
            End If
        Next

        For Each tv In p.Labels
            If tv.ProcessorLink = True Then
                outstr = outstr & GetLabelNetworkNodeValueID(tv, p) & ","
            End If
        Next

        For Each nv In p.Numbers
            If nv.ProcessorLink = True Then
                outstr = outstr & GetNumberNetworkNodeValueID(nv, p) & ","
            End If
        Next


        outstr = outstr & "-1"
        Return outstr

    End Function

#End Region

#Region "Web Interface Project File Generation"
    ''' <summary>
    ''' Emits one CSS rule per color in tempcolors, with IDs starting at 0 in list order. Alpha is
    ''' scaled to 0 to 1 with a dot decimal, so A=255 gives "1".
    ''' </summary>
    Function GenerateWebInterfaceColors(ByRef tempcolors As ArrayList) As String


        Dim tempStr As String = ""
        Dim currCol As Color
        Dim filecontent As String
        Dim Count As Integer

        filecontent = File.ReadAllText(PROGRAM_DIR & "WebInterface\elements\color.css")
        Count = 0
        For Each color As Color In tempcolors
            currCol = color
            ' The R, G, B and A replacements run on the whole accumulated string. They only affect
            ' the newest block, because earlier blocks no longer contain tokens.
            tempStr = tempStr & filecontent.Replace("~[colorID]~", Count.ToString)
            tempStr = tempStr.Replace("~[R]~", currCol.R.ToString)
            tempStr = tempStr.Replace("~[G]~", currCol.G.ToString)
            tempStr = tempStr.Replace("~[B]~", currCol.B.ToString)
            tempStr = tempStr.Replace("~[A]~", (currCol.A / 255).ToString(CultureInfo.InvariantCulture))
            Count = Count + 1
        Next
        Return (tempStr)

    End Function

    ''' <summary>
    ''' Emits one flags.html block per project flag, with flagID starting at 1. A processor-linked
    ''' flag gets the processor store and its network ID. Any other flag gets dev "-1" and an empty
    ''' pid.
    ''' </summary>
    Function GenerateWebInterfaceFlags(ByRef p As clsProject, TheProcessorStore As String) As String

        Dim tempstr As String = ""
        Dim fv As clsFlagVariable
        Dim Filecontent As String
        Dim TheCount As Integer


        Filecontent = File.ReadAllText(PROGRAM_DIR & "WebInterface\elements\flags.html")
        TheCount = 1

        For Each fv In p.Flags
            ' The dev and pid replacements below act on the whole accumulated text. Only the block
            ' just appended still holds those tokens.
            tempstr += Filecontent.Replace("~[flagID]~", TheCount.ToString)
            If fv.ProcessorLink Then
                tempstr = tempstr.Replace("~[dev]~", TheProcessorStore.ToString)
                tempstr = tempstr.Replace("~[pid]~", GetFlagNetworkNodeValueID(fv, p))

            Else
                tempstr = tempstr.Replace("~[dev]~", "-1")
                tempstr = tempstr.Replace("~[pid]~", "")
            End If
            TheCount += 1
        Next

        Return tempstr

    End Function

    ''' <summary>
    ''' Emits one labels.html block per text variable, with IDs from 1 and its default text.
    ''' Unlinked labels get an empty dev, unlike unlinked flags, which get "-1".
    ''' </summary>
    Function GenerateWebInterfaceLabels(ByRef p As clsProject, TheProcessorStore As String) As String

        Dim tempstr As String = ""
        Dim fv As clsTextVariable
        Dim Filecontent As String
        Dim TheCount As Integer


        Filecontent = File.ReadAllText(PROGRAM_DIR & "WebInterface\elements\labels.html")
        TheCount = 1
        For Each fv In p.Labels
            tempstr += Filecontent.Replace("~[labelID]~", TheCount.ToString)

            tempstr = tempstr.Replace("~[def]~", fv.DefaultValue)
            If fv.ProcessorLink Then
                tempstr = tempstr.Replace("~[dev]~", TheProcessorStore.ToString)
                tempstr = tempstr.Replace("~[pid]~", GetLabelNetworkNodeValueID(fv, p))

            Else
                tempstr = tempstr.Replace("~[dev]~", "")
                tempstr = tempstr.Replace("~[pid]~", "")
            End If
            TheCount += 1
        Next


        Return tempstr

    End Function

    ''' <summary>
    ''' Emits one numbers.html block per number variable, with IDs from 1, the default, minimum and
    ''' maximum values, and processor link details. The block also embeds that number's custom range
    ''' actions.
    ''' </summary>
    Function GenerateWebInterfaceNumbers(ByRef p As clsProject, TheProcessorStore As String, ByRef tempflags As ArrayList, ByRef templabels As ArrayList, ByRef tempnumbers As ArrayList) As String

        Dim tempstr As String = ""
        Dim fv As clsNumberVariable
        Dim Filecontent As String
        Dim TheCount As Integer


        Filecontent = File.ReadAllText(PROGRAM_DIR & "WebInterface\elements\numbers.html")
        TheCount = 1
        For Each fv In p.Numbers
            tempstr += Filecontent.Replace("~[numberID]~", TheCount.ToString)
            tempstr = tempstr.Replace("~[def]~", fv.DefaultValue.ToString)
            tempstr = tempstr.Replace("~[min]~", fv.MinimumValue.ToString)
            tempstr = tempstr.Replace("~[max]~", fv.MaximumValue.ToString)
            If fv.ProcessorLink Then
                tempstr = tempstr.Replace("~[dev]~", TheProcessorStore.ToString)
                tempstr = tempstr.Replace("~[pid]~", GetNumberNetworkNodeValueID(fv, p))


            Else
                tempstr = tempstr.Replace("~[dev]~", "")
                tempstr = tempstr.Replace("~[pid]~", "")
            End If
            ' Nested range blocks come from GenerateWebInterfaceCustomNumberActions. They are
            ' built with the same shared variable lists, so their flag and label references match
            ' this export.
            tempstr = tempstr.Replace("~[numberActions]~", GenerateWebInterfaceCustomNumberActions(p, fv, tempflags, templabels, tempnumbers))

            TheCount += 1
        Next


        Return tempstr

    End Function

    ''' <summary>
    ''' Emits one CSS rule per font entry, with IDs from 0. Only Courier and Verdana get their own
    ''' font-family stacks. Arial-BoldMT, Helvetica and any unrecognized name all get the same
    ''' rounded sans-serif stack.
    ''' </summary>
    Function GenerateWebInterfaceFonts(ByRef tempfonts As ArrayList) As String


        Dim tempStr As String = ""
        Dim currFont As clsFont
        Dim filecontent As String
        Dim Count As Integer


        filecontent = File.ReadAllText(PROGRAM_DIR & "WebInterface\elements\font.css")
        Count = 0
        For Each font As clsFont In tempfonts
            currFont = font
            tempStr = tempStr & filecontent.Replace("~[fontID]~", Count.ToString)

            tempStr = tempStr.Replace("~[size]~", currFont.Size.ToString)
            Select Case currFont.Name

                Case "Arial-BoldMT"
                    tempStr = tempStr.Replace("~[font-family]~", """Arial Rounded MT Bold"", ""Helvetica Rounded"", Arial, sans-serif")

                Case "Courier"
                    tempStr = tempStr.Replace("~[font-family]~", "Courier, ""Lucida Sans Typewriter"", ""Lucida Typewriter"", monospace")
                Case "Helvetica"
                    tempStr = tempStr.Replace("~[font-family]~", """Arial Rounded MT Bold"", ""Helvetica Rounded"", Arial, sans-serif")

                Case "Verdana"
                    tempStr = tempStr.Replace("~[font-family]~", "Verdana, Geneva, sans-serif")
                Case Else
                    tempStr = tempStr.Replace("~[font-family]~", """Arial Rounded MT Bold"", ""Helvetica Rounded"", Arial, sans-serif")

            End Select
            Count = Count + 1
        Next
        Return (tempStr)

    End Function

    ''' <summary>
    ''' Builds label.html markup for each label object on the page that is visible in landscape.
    ''' Landscape coordinates are used, and portrait-only labels produce nothing. The text color and
    ''' font are added to the shared lists, and their returned indices are written as IDs.
    ''' </summary>
    Function GenerateWebInterfaceTextObjects(ByRef pa As clsPage, ByRef tempFlags As ArrayList,
                                             ByRef tempcolors As ArrayList, ByRef templabels As ArrayList, ByRef tempfonts As ArrayList, ByRef p As clsProject)

        Dim tempstr As String = ""
        Dim Filecontent As String = ""
        Dim pa2 As clsPageObject

        Filecontent = File.ReadAllText(PROGRAM_DIR & "WebInterface\elements\label.html")


        For Each pa2 In pa.Objects

            If pa2.ObjectType = PageObjectType.Object_Label And pa2.LandscapeVisible Then

                ' The display flag reference is resolved against the shared flag list.
                tempstr += Filecontent.Replace("~[vdisplayjoin]~", ReturnWebInterfaceFlag(tempFlags, pa2.DisplayFlag))
                tempstr = tempstr.Replace("~[x]~", pa2.Landscape_X.ToString)
                tempstr = tempstr.Replace("~[y]~", pa2.Landscape_Y.ToString)
                ' A label with no display flag is static. Its off position equals its on position,
                ' and animation and hide speed are 0.
                If pa2.DisplayFlag = "" Or pa2.DisplayFlag = "None" Or pa2.DisplayFlag = "Always Visible" Then
                    tempstr = tempstr.Replace("~[offX]~", pa2.Landscape_X.ToString)
                    tempstr = tempstr.Replace("~[offY]~", pa2.Landscape_Y.ToString)
                    tempstr = tempstr.Replace("~[doesAnimate]~", "0")
                    tempstr = tempstr.Replace("~[doesAnimateOff]~", "0")
                    tempstr = tempstr.Replace("~[hideSpeed]~", "0")

                Else
                    ' For a flag-controlled label, offX/offY is the position it animates from.
                    ' Flash hides instantly (speed 0), and every other transition uses 2000.
                    tempstr = tempstr.Replace("~[doesAnimate]~", "1")
                    If pa2.DisplayTransition = TransitionTypes.Transition_Flash Then
                        tempstr = tempstr.Replace("~[hideSpeed]~", "0")
                    Else
                        tempstr = tempstr.Replace("~[hideSpeed]~", "2000")
                    End If
                    If pa2.DisplayTransitionFadeOut Then
                        tempstr = tempstr.Replace("~[doesAnimateOff]~", "1")
                    Else
                        tempstr = tempstr.Replace("~[doesAnimateOff]~", "0")
                    End If
                    Select Case pa2.DisplayTransition
                        Case TransitionTypes.Transition_Bottom
                            tempstr = tempstr.Replace("~[offX]~", pa2.Landscape_X.ToString)
                            ' Vertical slides offset Y by the project's Width, and horizontal
                            ' slides offset X by its Height. For example, with Y=100 and
                            ' Width=768, Bottom gives offY 868.
                            tempstr = tempstr.Replace("~[offY]~", (pa2.Landscape_Y + p.Width).ToString)
                        Case TransitionTypes.Transition_Top
                            tempstr = tempstr.Replace("~[offX]~", pa2.Landscape_X.ToString)
                            tempstr = tempstr.Replace("~[offY]~", (pa2.Landscape_Y - p.Width).ToString)
                        Case TransitionTypes.Transition_Left
                            tempstr = tempstr.Replace("~[offX]~", (pa2.Landscape_X - p.Height).ToString)
                            tempstr = tempstr.Replace("~[offY]~", pa2.Landscape_Y.ToString)
                        Case TransitionTypes.Transition_Right
                            tempstr = tempstr.Replace("~[offX]~", (pa2.Landscape_X + p.Height).ToString)
                            tempstr = tempstr.Replace("~[offY]~", pa2.Landscape_Y.ToString)
                        ' Flash uses the same off position as a left slide, but the hide speed set
                        ' above is 0.
                        Case TransitionTypes.Transition_Flash
                            tempstr = tempstr.Replace("~[offX]~", (pa2.Landscape_X - p.Height).ToString)
                            tempstr = tempstr.Replace("~[offY]~", pa2.Landscape_Y.ToString)
                    End Select

                End If

                tempstr = tempstr.Replace("~[height]~", pa2.Height.ToString)
                tempstr = tempstr.Replace("~[width]~", pa2.Width.ToString)
                tempstr = tempstr.Replace("~[colorID]~", AddColor(tempcolors, pa2.TextColor).ToString)
                ' The label variable is looked up by name and turned into its index in the shared
                ' label list.
                tempstr = tempstr.Replace("~[vserialjoin]~", ReturnWebInterfaceLabel(templabels, GetLabelFromName(pa2.TextLabelVariable, p)).ToString)
                tempstr = tempstr.Replace("~[labelText]~", pa2.TextLabel)
                tempstr = tempstr.Replace("~[fontID]~", AddFont(tempfonts, pa2.FontName, pa2.TextFont, pa2.TextSize).ToString)

                Select Case pa2.TextAlignment
                    Case PageObjectAlignment.Align_Center
                        tempstr = tempstr.Replace("~[textAlign]~", "center")
                    Case PageObjectAlignment.Align_Left
                        tempstr = tempstr.Replace("~[textAlign]~", "left")
                    Case PageObjectAlignment.Align_Right
                        tempstr = tempstr.Replace("~[textAlign]~", "right")
                End Select


            End If
        Next
        Return tempstr

    End Function

    ''' <summary>
    ''' Builds one action.html block. The delay and repeat are written with two decimals and a dot
    ''' separator, so 1.5 becomes "1.50". A value of 0 gives "0" for delay and an empty string for
    ''' repeat. Trigger types map to numeric codes. When InitialVariableRequest is True, the class
    ''' type is forced to 7 and a send command becomes a request for all processor-linked variable
    ''' values.
    ''' </summary>
    Function AddWebInterfaceAction(ByRef a As clsAction, ByRef p As clsProject,
                                   ByRef tempflags As ArrayList, ByRef templabels As ArrayList, ByRef tempnumbers As ArrayList, InitialVariableRequest As Boolean) As String

        Dim tempStr As String = ""
        Dim Filecontent As String = ""
        Dim cmd As String

        Filecontent = File.ReadAllText(PROGRAM_DIR & "WebInterface\elements\action.html")

        If a.Delay = 0 Then
            tempStr = Filecontent.Replace("~[delay]~", "0")
        Else
            tempStr = Filecontent.Replace("~[delay]~", a.Delay.ToString("0.00", CultureInfo.InvariantCulture))
        End If
        tempStr = tempStr.Replace("~[dependentFlag]~", ReturnWebInterfaceFlag(tempflags, a.DependantFlag))
        ' DependantFlagValue is converted through its string form to a Boolean, then written as 1
        ' or 0.
        If CBool(a.DependantFlagValue.ToString) = True Then
            tempStr = tempStr.Replace("~[dependentFlagValue]~", "1")
        Else
            tempStr = tempStr.Replace("~[dependentFlagValue]~", "0")
        End If


        If a.RepeatSeconds = 0 Then
            tempStr = tempStr.Replace("~[repeat]~", "")
        Else
            tempStr = tempStr.Replace("~[repeat]~", a.RepeatSeconds.ToString("0.00", CultureInfo.InvariantCulture))
        End If

        If InitialVariableRequest = True Then
            tempStr = tempStr.Replace("~[actionClassType]~", "7")
        Else
            Select Case a.ActionClassType
                Case ActionClassTypes.Release
                    tempStr = tempStr.Replace("~[actionClassType]~", "1")
                Case ActionClassTypes.Press
                    tempStr = tempStr.Replace("~[actionClassType]~", "2")
                Case ActionClassTypes.PressHold
                    tempStr = tempStr.Replace("~[actionClassType]~", "3")
                Case ActionClassTypes.DoubleTap
                    tempStr = tempStr.Replace("~[actionClassType]~", "4")
                Case ActionClassTypes.AppLoad
                    tempStr = tempStr.Replace("~[actionClassType]~", "6")
                ' The numbering is not in enum order: PageLoad maps to 5 and AppLoad maps to 6.
                Case ActionClassTypes.PageLoad
                    tempStr = tempStr.Replace("~[actionClassType]~", "5")
                Case ActionClassTypes.NumberChange
                    tempStr = tempStr.Replace("~[actionClassType]~", "8")
                Case Else
                    tempStr = tempStr.Replace("~[actionClassType]~", "")
            End Select
        End If

        cmd = ""


        ' Only page jumps (5), send command (1) and the three virtual command kinds (2) fill in a
        ' type and command. The other listed action types leave cmd empty.
        Select Case a.Type
            Case ActionTypes.PageJump
                tempStr = tempStr.Replace("~[type]~", "5")
                ' The page number comes from the project at CurrentProjectid in
                ' modGeneral.projects, not from p. The cmd token is filled here, so the later
                ' replacement with the empty cmd has nothing to act on.
                tempStr = tempStr.Replace("~[cmd]~", ReturnPageNumberFromName(modGeneral.projects.Item(CurrentProjectid).pages, a.Target).ToString)



            Case ActionTypes.LaunchWebsite
            Case ActionTypes.SendDataToWeb

            Case ActionTypes.SendCommand
                tempStr = tempStr.Replace("~[type]~", "1")

                If InitialVariableRequest = False Then

                    Dim theIndex As Integer = -1
                    Dim theRoute As Integer = -1
                    theIndex = ReturnDeviceID(a.Target, p.Devices)


                    Dim d As clsDevice = p.Devices.Item(theIndex)
                    ' When the device routes through an indirect processor, the route becomes the
                    ' device's processor network ID and theIndex points at the processor device. d
                    ' still refers to the original device.
                    If d.IndirectProcessorLink And d.IndirectProcessorRouteCommands Then       'update the indexes to use the IP IDS
                        theRoute = d.ProcessorNetworkID

                        theIndex = ReturnDeviceID(d.IndirectProcessor, p.Devices)

                    End If


                    ' A manually entered command or a macro uses the action's own Command text.
                    ' Any other command is looked up by name on the target device. In every case,
                    ' label and number variables are substituted, the device suffix is appended,
                    ' and the result is wrapped for the processor and escaped for XML.
                    If a.CommandName = "Enter Manually" Then


                        cmd = ReturnXMlText(GetProcessorCommandForApp(ReplaceCommandVariables(a.Command, templabels, tempnumbers, p) + GetCommandSuffix(a.Target, p.Devices), theRoute, d, a.CommandName))
                    Else
                        If a.CommandName.Contains("EXECUTE MACRO : ") Then

                            cmd = ReturnXMlText(GetProcessorCommandForApp(ReplaceCommandVariables(a.Command, templabels, tempnumbers, p) + GetCommandSuffix(a.Target, p.Devices), theRoute, d, a.CommandName))
                        Else
                            ' If the named command is empty, a warning is shown, but output
                            ' continues with the empty command plus suffix.
                            If GetCommandFromName(a.Target, a.CommandName, p.Devices) = "" Then
                                MessageBox.Show(modGeneral.rm.GetString("String541") & a.Target & ":" & a.CommandName,
                                                rm.GetString("WARNING"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If


                            cmd = ReturnXMlText(GetProcessorCommandForApp(ReplaceCommandVariables(GetCommandFromName(a.Target, a.CommandName, p.Devices), templabels, tempnumbers, p) + GetCommandSuffix(a.Target, p.Devices), theRoute, d, a.CommandName))

                        End If
                    End If
                Else
                    ' Builds a JSON actuator request whose value is the comma list of
                    ' processor-linked IDs ending in -1. Chr(34) supplies each double quote.
                    cmd = ReturnXMlText(("{" & Chr(34) & "msg" & Chr(34) & ": { " & Chr(34) & "type" & Chr(34) & ": " & Chr(34) & "MM_ACTUATOR_REQUEST" & Chr(34) & ", " & Chr(34) & "key" & Chr(34) & ": " & Chr(34) & "30_9999_0" & Chr(34) & ", " & Chr(34) & "value_type" & Chr(34) & " :  " & Chr(34) & "VAL_STRING" & Chr(34) & ", " & Chr(34) & "value" & Chr(34) & " : " & Chr(34)) + GetProcessorFlagNumberLabelIDs(p) + (Chr(34) & ", " & Chr(34) & "dst" & Chr(34) & ":" & Chr(34) & "centro_lua" & Chr(34) & "}}"))

                End If
            Case ActionTypes.SendVirtualCommand

                tempStr = tempStr.Replace("~[type]~", "2")

                ' Virtual flag commands are resolved against the shared flag list and are not
                ' XML-escaped here, unlike the label and number variants.
                cmd = GetVirtualCommand(a.CommandName, a.Target, tempflags, p.Flags)

            Case ActionTypes.SendVirtualLabelCommand

                tempStr = tempStr.Replace("~[type]~", "2")
                cmd = ReturnXMlText(GetVirtualLabelCommand(ReplaceCommandVariables(a.Command, templabels, tempnumbers, p), GetLabelFromName(a.Target, p), templabels))


            Case ActionTypes.SendVirtualNumberCommand

                tempStr = tempStr.Replace("~[type]~", "2")
                cmd = ReturnXMlText(GetVirtualNumberCommand(ReplaceCommandVariables(a.Command, templabels, tempnumbers, p), GetNumberFromName(a.Target, p), tempnumbers))


            Case ActionTypes.PlaySound

            Case ActionTypes.DisconnectFromDevice

            Case ActionTypes.ConnectToDevice


            Case ActionTypes.ScreenBrightness

            Case ActionTypes.Delay

            Case ActionTypes.LogToDatabase

        End Select

        tempStr = tempStr.Replace("~[cmd]~", cmd)

        Return tempStr


    End Function

    ''' <summary>
    ''' Builds one numberActions.html block per custom range of the number, with its minimum,
    ''' maximum and actions. A virtual flag command aimed at "Group:name", or using "Exclusively
    ''' ON", is expanded into one copy per flag in that group.
    ''' </summary>
    Function GenerateWebInterfaceCustomNumberActions(ByRef p As clsProject, num As clsNumberVariable, ByRef tempflags As ArrayList, ByRef templabels As ArrayList, ByRef tempnumbers As ArrayList)

        Dim a, a2 As clsAction
        Dim tempStr As String
        Dim nca As clsNumberCustomAction
        Dim tempgroup, tempstr2 As String
        Dim currElem


        Dim tempStrOut As String = ""
        Dim tempActions As String = ""
        tempstr2 = ""

        For Each nca In num.CustomActions
            ' The template is re-read for every range, and ~[action]~ is filled at the end of each
            ' pass. This keeps one range's actions from landing in another range's block.
            tempStr = File.ReadAllText(PROGRAM_DIR & "WebInterface\elements\numberActions.html")
            tempStrOut += tempStr.Replace("~[min]~", nca.Minimum.ToString)
            tempStrOut = tempStrOut.Replace("~[max]~", nca.Maximum.ToString)


            tempActions = ""
            For Each a In nca.Actions
                If a.Type() = ActionTypes.SendVirtualCommand And (a.Target.IndexOf("Group:") = 0 Or a.CommandName = "Exclusively ON") Then
                    tempstr2 = ""
                    If a.Target.IndexOf("Group:") = 0 Then
                        ' Substring(6) removes the six-character "Group:" prefix, so
                        ' "Group:Lights" becomes "Lights". With Exclusively ON, the group is taken
                        ' from the target flag instead.
                        tempgroup = a.Target.Substring(6)
                    Else
                        tempgroup = GetFlagFromName(a.Target, p).GroupName
                    End If
                    ' Each group member gets a copy of the action. The original is never changed,
                    ' so its Target and CommandName stay the same for later comparisons.
                    a2 = a.Copy(True)

                    For Each currElem In p.Flags
                        If currElem.GroupName = tempgroup Then
                            a2.Target = currElem.Name
                            ' With Exclusively ON, the action's own target flag is switched ON and
                            ' every other flag in the group is switched OFF.
                            If a.CommandName = "Exclusively ON" Then
                                If a2.Target = a.Target Then
                                    a2.CommandName = "ON"
                                Else
                                    a2.CommandName = "OFF"
                                End If
                            End If
                            ' A copy whose target is its own dependent flag is held back and
                            ' appended after the rest of the group. If several copies qualify,
                            ' only the last one is kept.
                            If a2.Target = a2.DependantFlag Then
                                tempstr2 = AddWebInterfaceAction(a2, p, tempflags, templabels, tempnumbers, False)
                            Else
                                tempActions += AddWebInterfaceAction(a2, p, tempflags, templabels, tempnumbers, False)
                            End If

                        End If
                    Next

                    tempActions += tempstr2
                Else
                    ' Any other action is emitted as it is, in its original order.
                    tempActions += AddWebInterfaceAction(a, p, tempflags, templabels, tempnumbers, False)
                End If
            Next

            tempStrOut = tempStrOut.Replace("~[action]~", tempActions)
        Next
        Return tempStrOut

    End Function


#End Region

End Module
