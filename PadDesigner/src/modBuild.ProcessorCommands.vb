Partial Module modBuild

    Public Function GetVirtualNumberCommand(ByVal command As String, ByVal number As clsNumberVariable, ByRef tempNumbers As ArrayList) As String
        Dim Temp As String = ""
        Dim NumIndex As Integer

        NumIndex = AddNumber(tempNumbers, number)

        ' The number index is zero-padded to four digits. Index 7 with command "=5" gives
        ' "N0007=5".
        Temp = "N" & NumIndex.ToString("0000") & command

        Return Temp
    End Function

    Public Function GetLabelFromName(ByVal s As String, ByVal p As clsProject) As clsTextVariable
        For Each l As clsTextVariable In p.Labels
            If l.Name = s Then
                Return l
            End If
        Next

        ' An unknown name returns an empty, unnamed label rather than Nothing, so callers never
        ' get a null. With duplicate names, the first one wins.
        Dim newL As New clsTextVariable
        newL.Name = ""
        newL.DefaultValue = ""
        Return newL
    End Function

    Public Function GetFlagFromName(ByVal s As String, ByVal p As clsProject) As clsFlagVariable

        For Each f As clsFlagVariable In p.Flags
            If f.Name = s Then
                Return f
            End If
        Next

        Dim newf As New clsFlagVariable
        newf.Name = ""
        Return newf

    End Function

    Public Function GetNumberFromName(ByVal s As String, ByVal p As clsProject) As clsNumberVariable
        For Each l As clsNumberVariable In p.Numbers
            If l.Name = s Then
                Return l
            End If
        Next

        ' The fallback number has a default of 0 and a range of 0 to 100.
        Dim newL As New clsNumberVariable
        newL.Name = ""
        newL.DefaultValue = 0
        newL.MaximumValue = 100
        newL.MinimumValue = 0
        Return newL
    End Function

    ' this returns the default value of a label
    Public Function GetLabelDefault(ByVal s As String, ByVal p As clsProject) As String
        For Each l As clsTextVariable In p.Labels
            If l.Name = s Then
                Return l.DefaultValue
            End If
        Next

        Return ""

    End Function

    Public Function GetNumberDefault(ByVal s As String, ByVal p As clsProject) As Double
        For Each l As clsNumberVariable In p.Numbers
            If l.Name = s Then
                Return l.DefaultValue
            End If
        Next

        Return 0


    End Function

    Public Function GetProcessorIRCommand(ByVal Command As String, ByVal Port As Integer, ByVal DeviceType As DeviceTypes) As String
        ' first we look at the current command, if starts with 0000, its pronto, if starts with sendir, its global cache, if starts with K then its Keene

        Dim OriginalCommand As String = Command
        Dim Con As New clsIRDatabase.clsConverter
        ' CentroC devices use port ID 4 in the converted code. All other types use 3.
        Dim portID As Integer = 3

        If DeviceType = DeviceTypes.JalneRo_CentroC Then
            portID = 4
        End If

        Command = Command.Replace(Chr(10), "")
        Command = Command.Replace(Chr(13), "")
        ' The double-backslash forms are stripped before the single ones. Removing \x0D first
        ' would leave a stray backslash behind from \\x0D.
        Command = Command.Replace("\\x0D", "")
        Command = Command.Replace("\\x0A", "")
        Command = Command.Replace("\x0D", "")
        Command = Command.Replace("\x0A", "")

        ' The length check keeps Substring(0, 6) from throwing. Commands of ten characters or
        ' fewer are never converted. When no prefix matches, the caller's unstripped text is
        ' returned, not the cleaned copy.
        If Command.Length > 10 Then
            ' The prefix checks are case-sensitive and mutually exclusive, so at most one
            ' conversion runs.
            If Command.Substring(0, 4) = "0000" Then
                OriginalCommand = Con.ReturnConvertedIRCode(Command, 1, portID, Port, Port.ToString)
            End If

            If Command.Substring(0, 6) = "sendir" Then
                OriginalCommand = Con.ReturnConvertedIRCode(Con.ConvertGlobalCacheToProntoRaw(Command, 1), CInt(Con.GetRepeatFromGlobalCacheCode(Command)), portID, Port, Port.ToString)
            End If

            If Command.Substring(0, 2) = "K " Then
                OriginalCommand = Con.ReturnConvertedIRCode(Con.ConvertKeeneToProntoRaw(Command, 1), CInt(Con.GetRepeatFromKeeneCode(Command)), portID, Port, Port.ToString)
            End If
        End If
        ' add the \x0D to the end
        OriginalCommand = OriginalCommand & "\x0D"
        Return OriginalCommand
    End Function

    Public Function GetProcessorCommandForCentro(ByVal Command As String, ByVal NetworkID As Integer, ByVal TargetDevice As clsDevice, ByVal CommandName As String) As String

        If TargetDevice.DeviceType = DeviceTypes.JalneRo_Processor Then

            ' if we are not entering a manual command then we need to find out how to send it

            If CommandName = "Enter Manually" Then
                Return Command
            End If

            ' Substring(16) drops the 16-character "EXECUTE MACRO : " marker, so the marker must
            ' sit at the start of the name. If no macro matches, the name is looked up among the
            ' device's commands instead.
            If CommandName.Contains("EXECUTE MACRO : ") Then
                Dim i As Integer = 0
                For Each m As clsTimedMacro In TargetDevice.TimedMacros
                    i += 1
                    If m.Name = CommandName.Substring(16) Then
                        Command = "run"
                        Return Command
                    End If
                Next
            End If

            For Each c As clsCommand In TargetDevice.Commands
                If c.Name = CommandName Then

                    ' Relay commands leave the loop here, so the COM and IR checks never apply to
                    ' them.
                    If c.Group = "Relays" Then
                        ' add the \x0D to the end of this
                        Command = Command + "\x0D"
                        ' and then exit
                        Exit For
                    End If

                    ' look for COM Port commands
                    Dim i As Integer
                    For i = 1 To 4

                        ' Group names must contain the port number as two digits followed by a
                        ' space, for example "COM Port 01 ". Without the padding, port 1 would
                        ' also match port 10.
                        If c.Group.Contains("COM Port " & i.ToString("00") & " ") Then
                            Command = Command + TargetDevice.ComPortSettings(i - 1).defaultcommandsuffix
                            Exit For
                        End If
                    Next

                    ' look for IR Port commands
                    For i = 1 To 16
                        If c.Group.Contains("IR Port " & i.ToString("00") & " ") Then
                            Command = GetProcessorIRCommand(Command, i, TargetDevice.DeviceType)
                            Exit For
                        End If
                    Next

                    ' if the command is not a com port command or a relay command, or an IR command, then just send it as is
                    Exit For
                End If
            Next
            Return Command
        Else
            ' if we are sending it to another device connected to the processor then add the network address identifier

            If NetworkID < 0 Then
                Return Command
            End If

            Return Command
        End If

    End Function

    ' this function returns the index of the virtual macro within the list of virtual macros that are kept on the processor as label
    ' variables. This is obscure, I know, but let me explain some background here.
    ' NON-manual macros (the gold ones with the green arrow) are stored in two global text (label) variables. PAD_UI_MACROS_CACHE_1 and PAD_UI_MACROS_CACHE_2
    ' when there is only one of these, it stores a + separated list of gold macros. if there are two, it stores one in the first label, and the rest in the second.
    ' the manual ones, however, are stored in item 5 of the Jet Browser's local storage, stored as a + separated list. THEY DO NOT EXIST ANYWHERE ELSE ON THE SYSTEM.
    ' this is important for a couple of reasons. firstly, to execute a manual one we send EXC:5:x where x is its INDEX within the string in Item 5. That is, a list of macros, one after the other.
    ' to execute a NON-manual macro we send EX:x where x is its index in the string containing only non manual macros. that is, both lists combined into one big list, but excluding the manual ones.
    Public Function GetProcessorMacroIndex(ByVal theMacros As ArrayList, ByVal MacroName As String) As String
        ' Indices are 1-based and manual macros are numbered after all non-manual ones. For gold
        ' A, manual B, gold C, manual D: A gives 1, C gives 2, B gives 3 and D gives 4. The first
        ' name match wins.
        Dim NonManualCount As Integer = 0
        Dim NonManualCounter As Integer = 0
        Dim ManualCounter As Integer = 0

        ' so first we need to find out how many gold macros there are
        For Each tm As clsTimedMacro In theMacros
            If tm.MacroType <> MacroTypes.Manually Then
                NonManualCount += 1
            End If
        Next

        ' then we look through the list, looking for our macro and counting as we go

        For Each tm As clsTimedMacro In theMacros
            If tm.MacroType = MacroTypes.Manually Then
                ManualCounter += 1
            Else
                NonManualCounter += 1
            End If
            If tm.Name = MacroName Then
                If tm.MacroType = MacroTypes.Manually Then
                    ' A manual macro's index is its position among manual macros plus the total
                    ' number of non-manual macros.
                    Return CStr(ManualCounter + NonManualCount)
                Else
                    Return CStr(NonManualCounter)
                End If
            End If
        Next

        ' the macro doesnt exist
        Return CStr(-1)
    End Function

    Public Function GetCentroCCommand(ByVal CommandName As String, ByVal Command As String, ByVal theDevice As clsDevice) As String
        ' Only IR port groups are converted here. Any other command is returned as given.
        For Each c As Object In theDevice.Commands
            If c.Name = CommandName Then
                ' look for the IR Port Numbers
                Dim j As Integer
                For j = 1 To 16
                    ' if found then convert it to prtonHex with the current port number set by j
                    If c.Group.Contains("IR Port " & j.ToString("00") & " ") Then
                        Command = GetProcessorIRCommand(Command, j, theDevice.DeviceType)
                        Exit For
                    End If
                Next
                Exit For
            End If
        Next
        Return Command
    End Function

    Public Function GetProcessorCommandForApp(ByVal Command As String, ByVal NetworkID As Integer, ByVal TargetDevice As clsDevice, ByVal CommandName As String) As String

        ' this function differs from the above formatting function
        ' in that it formats commands for sending
        ' rather than sorting what to do with it.

        Command = Command.Replace(vbLf, "\x0A")
        ' CR and LF become literal escape text here. This puts them inside the JSON value as text
        ' and lets the double escaping below process them like any other code.
        Command = Command.Replace(vbCr, "\x0D")

        If TargetDevice.DeviceType = DeviceTypes.JalneRo_Processor Then
            If CommandName = "Enter Manually" Then
                Return Command + "\x0A"
            End If

            If CommandName.Contains("EXECUTE MACRO : ") Then
                Dim i As Integer = 0
                ' An unknown macro name gives -1, so the key becomes "30_0_-1". Index 4 gives
                ' "30_0_4".
                Dim m As Integer = CInt(GetProcessorMacroIndex(TargetDevice.TimedMacros, CommandName.Substring(16)))
                Command = "{""msg"": { ""type"": ""MM_ACTUATOR_REQUEST"", ""key"": ""30_0_" & m.ToString & """, ""value_type"" :  ""VAL_STRING"", ""value"" : ""run"", ""dst"":""centro_lua""}}"
                ' with this one, we do not double double escape anything, because we have no \x0D on the end!
                Return (Command)
            End If

            For Each c As clsCommand In TargetDevice.Commands
                If c.Name = CommandName Then

                    If c.Group = "Relays" Then
                        Command = "{""msg"": { ""type"": ""MM_ACTUATOR_REQUEST"", ""key"": ""100_0_0"", ""value_type"" :  ""VAL_STRING"", ""value"" : """ & Command & "\x0D"", ""dst"":""IOBOARD""}}"
                        Command = DoubleDoubleEscapeSlashXCodes(Command)
                        Exit For
                    End If

                    ' look for COM Port commands
                    Dim i As Integer
                    For i = 1 To 4

                        If c.Group.Contains("COM Port " & i.ToString("00") & " ") Then
                            ' For COM port 2 the key is "102_0_0" and dst is "COM2".
                            ' ComPortSettings is zero-based and must hold at least four entries.
                            Command = "{""msg"": { ""type"": ""MM_ACTUATOR_REQUEST"", ""key"": ""10" + i.ToString + "_0_0"", ""value_type"" :  ""VAL_STRING"", ""value"" : """ + Command + TargetDevice.ComPortSettings(i - 1).defaultcommandsuffix + """, ""dst"":""COM" + i.ToString + """}}"
                            Command = DoubleDoubleEscapeSlashXCodes(Command)
                            Exit For
                        End If
                    Next

                    ' look for IR Port commands
                    For i = 1 To 16

                        If c.Group.Contains("IR Port " & i.ToString("00") & " ") Then
                            ' The IR code returned already ends in \x0D, and it is double escaped
                            ' together with the rest of the JSON.
                            Command = "{""msg"": { ""type"": ""MM_ACTUATOR_REQUEST"", ""key"": ""100_0_0"", ""value_type"" :  ""VAL_STRING"", ""value"" : """ & GetProcessorIRCommand(Command, i, TargetDevice.DeviceType) & """, ""dst"":""IOBOARD""}}"
                            Command = DoubleDoubleEscapeSlashXCodes(Command)

                            Exit For
                        End If
                    Next

                    Exit For
                End If
            Next
            ' Processor commands return here, so they never get the device_ wrapper below. They
            ' are also escaped only once.
            Return Command

        ElseIf TargetDevice.DeviceType = DeviceTypes.JalneRo_CentroC Then
            For Each c As clsCommand In TargetDevice.Commands
                If c.Name = CommandName Then

                    For j = 1 To 16
                        ' if found then convert it to prtonHex with the current port number set by j
                        If c.Group.Contains("IR Port " & j.ToString("00") & " ") Then
                            Command = GetProcessorIRCommand(Command, j, TargetDevice.DeviceType)
                            Exit For
                        End If
                    Next

                    Exit For
                End If
            Next
        End If

        ' A negative NetworkID means the command goes straight to the device, so it is returned
        ' without the JSON wrapper.
        If NetworkID < 0 Then
            Return Command
        End If

        ' if we are sending it to another device connected to the processor then add the network address identifier
        Command = Command.Replace("""", "\x22")
        Command = DoubleDoubleEscapeSlashXCodes(Command)


        ' is a messy way of entering this long string. could possibly do with a redo!
        Command = "{""msg"": { ""type"": ""MM_ACTUATOR_REQUEST"", ""key"": """ + NetworkID.ToString + "_0_0" + """, ""value_type"" :  ""VAL_STRING"", ""value"" : """ + Command + """, ""dst"":""device_" + NetworkID.ToString + """}}"
        Return Command
    End Function


    ''' <summary>
    ''' Each literal \xHH with uppercase hex from 00 to FF becomes four backslashes then xHH, so
    ''' \x0D turns into \\\\x0D. A lowercase \x0d is left as it is. This is not idempotent: a second
    ''' pass turns four backslashes into seven, so each string must go through here exactly once.
    ''' </summary>
    Public Function DoubleDoubleEscapeSlashXCodes(ByVal command As String) As String
        Dim i As Integer

        For i = 0 To 255
            ' ToString("X") gives one digit below 16, so the leading zero is written out to match
            ' two-digit codes such as \x0D.
            If i <= 15 Then
                command = command.Replace("\x0" & i.ToString("X"), "\\\\x0" & i.ToString("X"))
            Else
                command = command.Replace("\x" & i.ToString("X"), "\\\\x" & i.ToString("X"))
            End If
        Next
        Return command
    End Function


    Public Function AddAction(ByVal ac As clsAction, ByVal devices As ArrayList, ByRef tempFlags As ArrayList, ByRef tempLabels As ArrayList, ByVal p As clsProject, ByVal CurrentPageName As String, ByRef tempNumbers As ArrayList, ByRef tempSounds As ArrayList, ByRef tempDatabaseLogTypes As ArrayList) As String

        Dim baseString As String
        Dim temp As String = ""
        Dim doubleDelay As Double

        Dim tempInt As Integer
        Dim deviceintValue As Integer

        ' Action types not listed leave temp empty, so the element carries only the optional
        ' attributes added below.
        Select Case ac.Type
            Case ActionTypes.ExitApp
                temp = "type=""6"" "

            Case ActionTypes.PageJump
                ' Page numbers come from the current project's pages. cmd holds the page the
                ' action is on and dev holds the target page.
                tempInt = modGeneral.ReturnPageNumberFromName(Projects(CurrentProjectID).pages, CurrentPageName)
                deviceintValue = modGeneral.ReturnPageNumberFromName(Projects(CurrentProjectID).pages, ac.Target)
                temp = "type=""5"" cmd=""" & tempInt.ToString & """ dev=""" & deviceintValue.ToString & """ "

            Case ActionTypes.LaunchWebsite
                temp = "type=""4"" cmd=""" & modBuild.ReturnXMLText(ReplaceCommandVariables(ac.Command, tempLabels, tempNumbers, p)) & """ "
            Case ActionTypes.SendDataToWeb
                temp = "type=""3"" cmd=""" & modBuild.ReturnXMLText(ReplaceCommandVariables(ac.Command, tempLabels, tempNumbers, p)) & """ "
            Case ActionTypes.SendCommand
                Dim ConnectionDeviceNetworkID As Integer = -1
                Dim ProcessorNetworkID As Integer = -1
                ' when the ProcessorNetworkID is not -1 then we use this in our sending commands
                ' and it will mean that the target device is an indirect device. 
                ConnectionDeviceNetworkID = modGeneral.ReturnDeviceID(ac.Target, devices)
                Dim d As clsDevice = devices(ConnectionDeviceNetworkID)

                ' The action is rerouted only when both flags are set. In that case dev becomes
                ' the processor's ID, and ProcessorNetworkID makes the formatter wrap the command
                ' for the indirect device.
                If d.IndirectProcessorLink And d.IndirectProcessorRouteCommands Then
                    ProcessorNetworkID = d.ProcessorNetworkID
                    ConnectionDeviceNetworkID = modGeneral.ReturnDeviceID(d.IndirectProcessor, devices)
                End If

                ' we need to know what type of command this is
                ' it might be a com command, in which case we need to add c= to the xml
                ' or it might be an IR command, in which case we need to convert it to pronto hex, and then add i=
                ' if an advanced command, we do nothing


                If ac.CommandName = "Enter Manually" Then
                    ' The command suffix is appended before formatting, so it ends up inside the
                    ' JSON value and gets escaped with it.
                    temp = "type=""1"" cmd=""" & modBuild.ReturnXMLText(GetProcessorCommandForApp(ReplaceCommandVariables(ac.Command, tempLabels, tempNumbers, p) + GetCommandSuffix(ac.Target, devices), ProcessorNetworkID, d, ac.CommandName)) _
                     & """ dev=""" & ConnectionDeviceNetworkID.ToString & """ "

                ElseIf ac.CommandName.Contains("EXECUTE MACRO : ") Then
                    temp = "type=""1"" cmd=""" & modBuild.ReturnXMLText(GetProcessorCommandForApp(ReplaceCommandVariables(ac.Command, tempLabels, tempNumbers, p) + GetCommandSuffix(ac.Target, devices), ProcessorNetworkID, d, ac.CommandName)) _
                    & """ dev=""" & ConnectionDeviceNetworkID.ToString & """ "
                Else


                    ' A command that cannot be found only raises a warning. The build still
                    ' carries on with an empty command.
                    If GetCommandFromName(ac.Target, ac.CommandName, devices) = "" Then
                        MessageBox.Show(modGeneral.rm.GetString("String541") & " " & ac.Target & " : " & ac.CommandName, modGeneral.rm.GetString("WARNING"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    temp = "type=""1"" cmd=""" & modBuild.ReturnXMLText(GetProcessorCommandForApp(ReplaceCommandVariables(GetCommandFromName(ac.Target, ac.CommandName, devices), tempLabels, tempNumbers, p) + GetCommandSuffix(ac.Target, devices), ProcessorNetworkID, d, ac.CommandName)) _
                       & """ dev=""" & ConnectionDeviceNetworkID.ToString & """ "
                End If

                If ac.CancelSendRetry Then
                    temp = temp & "cr=""1"" "
                End If

            Case ActionTypes.SendVirtualCommand
                temp = "type=""2"" cmd=""" & GetVirtualCommand(ac.CommandName, ac.Target, tempFlags, p.Flags) & """ "

            Case ActionTypes.SendVirtualLabelCommand
                temp = "type=""2"" cmd=""" & ReturnXMlText(GetVirtualLabelCommand(ReplaceCommandVariables(ac.Command, tempLabels, tempNumbers, p), GetLabelFromName(ac.Target, p), tempLabels)) & """ "

            Case ActionTypes.SendVirtualNumberCommand
                temp = "type=""2"" cmd=""" & ReturnXMlText(GetVirtualNumberCommand(ReplaceCommandVariables(ac.Command, tempLabels, tempNumbers, p), GetNumberFromName(ac.Target, p), tempNumbers)) & """ "

            Case ActionTypes.DisableAutoLock
                temp = "type=""8"" "
            Case ActionTypes.EnableAutoLock
                temp = "type=""9"" "

            Case ActionTypes.PlaySound
                temp = "type=""10"" dev=""" & AddSound(tempSounds, ac.Command).ToString & """ "

            Case ActionTypes.DisconnectFromDevice
                ' This uses the target's own device ID and never its indirect processor.
                temp = "type=""11"" dev=""" & modGeneral.ReturnDeviceID(ac.Target, devices).ToString & """ "
            Case ActionTypes.ConnectToDevice
                temp = "type=""12"" dev=""" & modGeneral.ReturnDeviceID(ac.Target, devices).ToString & """ "
            Case ActionTypes.ScreenBrightness
                temp = "type=""13"" cmd=""" & modBuild.ReturnXMLText(ReplaceCommandVariables(ac.Command, tempLabels, tempNumbers, p)) & """ "
            Case ActionTypes.LogToDatabase
                temp = "type=""14"" logtype=""" & modBuild.ReturnXMLText(ac.Target) & """ cmd=""" & modBuild.ReturnXMLText(ReplaceCommandVariables(ac.Command, tempLabels, tempNumbers, p)) & """ "

        End Select

        Select Case ac.ActionClassType
            Case ActionClassTypes.Press
                baseString = "<pa "
            Case ActionClassTypes.SwipeUp
                baseString = "<gesta class=""3"" "
            Case ActionClassTypes.SwipeDown
                baseString = "<gesta class=""4"" "
            Case ActionClassTypes.SwipeLeft
                baseString = "<gesta class=""5"" "
            Case ActionClassTypes.SwipeRight
                baseString = "<gesta class=""6"" "
            Case ActionClassTypes.DoubleTap
                baseString = "<gesta class=""7"" "
            Case ActionClassTypes.PressHold
                baseString = "<gesta class=""8"" "
            Case ActionClassTypes.AppWakeUp
                baseString = "<wua "
            Case Else
                baseString = "<a "
        End Select

        baseString = baseString & temp

        doubleDelay = ac.Delay
        If doubleDelay > 0 Then
            ' The invariant culture keeps "." as the decimal separator, so 1.5 is written as
            ' "1.50" on every system locale.
            baseString = baseString & "delay=""" & doubleDelay.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & """ "
        End If

        ' An empty flag or "None" both mean the action has no flag dependency.
        If ac.DependantFlag <> "" And ac.DependantFlag <> "None" Then
            baseString = baseString & "df=""" & AddFlag(tempFlags, ac.DependantFlag, p.Flags, True).ToString & """ "
            If ac.DependantFlagValue = True Then
                baseString = baseString & "dfv=""1"" "
            Else
                baseString = baseString & "dfv=""0"" "
            End If
        End If

        If ac.RepeatSeconds > 0 Then
            baseString = baseString & "repeat=""" & ac.RepeatSeconds.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & """ "
        End If

        ' temp already ends in a space, so the element closes with two spaces. A press that plays
        ' sound 2 with a 0.5 second delay gives <pa type="10" dev="2" delay="0.50"  />.
        baseString = baseString & " />"

        Return baseString
    End Function


End Module
