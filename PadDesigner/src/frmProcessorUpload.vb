' Builds the processor's configuration, macro and graph files from the open project and uploads
' them, with the project's sound, script, web and backup files, to a chosen processor device. It
' then runs shell commands over SSH to restart its services. Button1_Click drives the upload in
' order: it generates the in-memory files, checks the firmware over TCP, writes timer records to
' the processor database, transfers files by SFTP, then runs the shell commands. The macro writers
' hand-build JSON line by line, so each caller owns the braces and commas around what its callees
' write. The checkbox and text handlers write their values straight back into the device whose
' name matches the combo box text.
Imports Renci.SshNet
Imports Ionic
Imports Ionic.Zip
Imports System.IO
Imports System.Net.Sockets
Imports System.Globalization
''' <summary>
''' Form that manages uploading from Pad Designer to the Processor software
''' </summary>
''' <remarks></remarks>
Public Class frmProcessorUpload
	''' <summary>
	''' Project whose devices, flags, variables and pages every method reads and the handlers
	''' modify; it must be assigned before the form is shown, since Activated dereferences it at
	''' once.
	''' </summary>
	Public p As clsProject
	''' <summary>
	''' Stays True until the first Activated event starts setup, so setup runs once; it also stops
	''' numPort22_ValueChanged from writing to a device before that setup has begun.
	''' </summary>
	Private FirstTime As Boolean = True

	''' <summary>
	''' Activated fires every time the form regains focus, which is why the one-time setup is
	''' wrapped in the FirstTime check rather than placed here directly.
	''' </summary>
	Private Sub frmProcessorUpload_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		If FirstTime = True Then
			FirstTime = False
			'Create a generic error image
			If File.Exists(p.Filename & "_Files\Generic_Image_Error.png") = False Then
				Using fs As New FileStream(p.Filename & "_Files\Generic_Image_Error.png", FileMode.Create) ' through a stream, so the path is mapped as in the other file calls
					picError.Image.Save(fs, Drawing.Imaging.ImageFormat.Png)
				End Using
			End If
			If File.Exists(p.Filename & "_Files\defaultsound.wav") = False Then
				' Seeded from the program folder on first use only; an existing file in the
				' project is never overwritten, and the web upload later opens this file
				' unconditionally.
				File.Copy(PROGRAM_DIR & "\defaultsound.wav", p.Filename & "_Files\defaultsound.wav")
			End If

			For Each d As clsDevice In p.Devices
				' Only processor devices that are not marked deleted are offered; the selected
				' name is later the sole key every handler uses to find its device, and each
				' lookup stops at the first device with that name.
				If d.DeviceType = DeviceTypes.JalneRo_Processor And d.Deleted = False Then
					cboProcessor.Items.Add(d.Name)
				End If
			Next

			' Without a processor there is nothing to upload to, so the form reports it and closes
			' before any handler can run against an empty selection.
			If cboProcessor.Items.Count = 0 Then
				MessageBox.Show(rm.GetString("String540"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Me.Close()
				Exit Sub
			End If

			' Selecting the first entry fires cboProcessor_SelectedIndexChanged, which copies that
			' device's stored web credentials, remote address, ports and checkbox states into the
			' controls; those controls' own change handlers then write the same values back to the
			' device.
			cboProcessor.SelectedIndex = 0

			' The logging checkbox appears in debug builds or when the marker file sits in the
			' project folder; its state decides whether CreateHelperMonkeysConfFile emits the
			' LOG_LEVEL and LOG_TARGET lines.
			If DEBUG_VERSION Or File.Exists(p.Filename & "_Files\enablecentrologging.dat") Then
				chkEnableLogging.Visible = True
				If DEBUG_VERSION = True Then
					chkEnableLogging.Checked = True
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Sets the language in the form according to the current language set for the program
	''' </summary>
	''' <remarks></remarks>
	Public Sub SetFormLanguage()
		' All captions come from the rm resource manager by key, so the form follows the program's
		' current language each time this runs.
		Me.Label2.Text = rm.GetString("String513")
		Me.Text = rm.GetString("String513")
		Me.chkTime.Text = rm.GetString("String514")
		Me.chkEnableCustomBackgrounds.Text = rm.GetString("String515")
		Me.chkEnableWebServer.Text = rm.GetString("String516")
		Me.ToolTip1.SetToolTip(Me.Button3, rm.GetString("String517"))
		Me.Label4.Text = rm.GetString("Username")
		Me.Label5.Text = rm.GetString("Password")
		Me.chkUploadWebFiles.Text = rm.GetString("String518")
		Me.ToolTip1.SetToolTip(Me.Button2, rm.GetString("String519"))
		Me.chkEnableLogging.Text = rm.GetString("String520")
		Me.lblProgress.Text = rm.GetString("521")
		Me.btnAdditionalFiles.Text = rm.GetString("String522")
		Me.Button1.Text = rm.GetString("String523")


	End Sub

	''' <summary>
	''' Load runs before the first Activated event, so captions are localised before the processor
	''' list is filled.
	''' </summary>
	Private Sub frmProcessorUpload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		'Clear the Undo buffer
		Undo.Clear()

		SetFormLanguage()
	End Sub
	''' <summary>
	''' Replaces quotation marks line feeds and carriage returns with \x22 \x0A and \x0D
	''' </summary>
	''' <param name="cmd"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReplaceQuotationMarksLineFeedsCarriageReturnsWithSlashX(ByVal cmd As String) As String
		' Line feeds go first, so a CRLF pair becomes the CR followed by \x0A and then \x0D\x0A;
		' for example the text say "hi" plus CRLF becomes say \x22hi\x22\x0D\x0A, which keeps the
		' value on one JSON or Lua line without breaking its quotes.
		cmd = cmd.Replace(vbLf, "\x0A")
		cmd = cmd.Replace(vbCr, "\x0D")
		cmd = cmd.Replace("""", "\x22")
		Return cmd
	End Function
	''' <summary>
	''' Replaces all the x's with \\x
	''' </summary>
	''' <param name="cmd"></param>
	''' <returns></returns>
	''' <remarks>some commands on the devices pass the characters \x0D with only one \ - this makes it two to get them through helpermonkeys</remarks>
	Public Function DoubleEscapeHexCodes(ByVal cmd As String) As String
		' Doubles the backslash of each hex escape so a single-backslash escape survives one more
		' level of unescaping on the processor side.
		Dim i As Integer

		' Every two-digit code 00 to FF is tried, in uppercase only because of the X2 format, so
		' \x0D becomes \\x0D while a lowercase \x0d is left as it is; the function must be applied
		' once only, since a second pass would add another backslash.
		For i = 0 To 255
			cmd = cmd.Replace("\x" & String.Format("{0:X2}", i), "\\x" & String.Format("{0:X2}", i))
		Next
		Return cmd
	End Function
	''' <summary>
	''' Returns the correct movie playing command
	''' </summary>
	''' <param name="instring"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Function GetPlayMovieCommand(ByVal instring As String) As String
		' Text after " Position:" is split into a separate quoted segment preceded by --win; for
		' example clip.mp4 Position:0 0 640 480 becomes clip.mp4\" --win \"0 0 640 480, and the
		' quotes are already escaped for the JSON line the caller writes.
		If instring.Contains(" Position:") Then
			instring = instring.Replace(" Position:", "\"" --win \""")
		End If

		If instring.ToUpper.Contains("HTTP://") Then
			Return instring
		Else
			Return "/opt/helpermonkeys/http/files/" & instring
		End If


	End Function
	''' <summary>
	''' Adds the parameters of a programmed action to the JSON macro file
	''' </summary>
	''' <param name="f1"></param>
	''' <param name="ac"></param>
	''' <remarks></remarks>
	Sub AddActionJSONParameters(ByRef f1 As StreamWriter, ByVal ac As clsAction, ByVal AdditionalDelay As Integer)
		' Writes the key/value lines of one action object without its braces; WriteMacroAction
		' adds those. Every line except the last one of each type branch ends with a comma, so the
		' type-specific branch must stay last. The delay is the action's own delay plus the extra
		' seconds, formatted with invariant culture to two decimals: a 1.5 second delay with 3600
		' extra gives "3601.50". A total of zero or less leaves the key out.
		Dim delay As Double = ac.Delay
		delay = delay + AdditionalDelay
		If delay > 0 Then
			f1.WriteLine("""delay"": """ & delay.ToString("0.00", CultureInfo.InvariantCulture) & """,")
		End If

		' An empty or "None" dependent flag adds nothing; otherwise the flag's processor id and
		' the required state, as 1 or 0, make the action conditional.
		If ac.DependantFlag <> "" And ac.DependantFlag <> "None" Then
			f1.WriteLine("""df"": """ & GetFlagFromName(ac.DependantFlag, p).ProcessorID.ToString & """,")

			If ac.DependantFlagValue = True Then
				f1.WriteLine("""dfv"": ""1"",")
			Else
				f1.WriteLine("""dfv"": ""0"",")
			End If
		End If

		Dim i As Integer = -1
		' Each action type maps to a numeric code the processor reads: 6 exit, 5 page jump, 4
		' website, 3 send data to web, 1 or 50 or 14 device and processor commands, 2 virtual
		' variables, 8 and 9 auto-lock, 10 sound, 11 and 12 disconnect and connect, 13 brightness.
		Select Case ac.Type
			Case ActionTypes.ExitApp
				f1.WriteLine("""type"": ""6"" ")

			Case ActionTypes.PageJump
				f1.WriteLine("""type"": ""5"",")
				f1.WriteLine("""cmd"": """ & ac.Target & """ ")

			Case ActionTypes.LaunchWebsite
				f1.WriteLine("""type"": ""4"", ")
				Dim s As String = ReplaceCommandVariablesWithProcessorIDs(ac.Command, p)
				' A full http or https address is opened as given, an empty command opens a fixed
				' local page, and any other text is treated as a picture file shown through the
				' processor's own web server on port 8080.
				If s.ToUpper.Contains("HTTP://") Or s.ToUpper.Contains("HTTPS://") Then
					f1.WriteLine("""cmd"": ""DISPLAY=\"":0\"" midori -c /opt/helpermonkeys/midori-config/ " & s & """")
				Else
					If s = "" Then
						f1.WriteLine("""cmd"": ""DISPLAY=\"":0\"" midori -c /opt/helpermonkeys/midori-config/ /opt/helpermonkeys/getip.html""")
					Else
						f1.WriteLine("""cmd"": ""DISPLAY=\"":0\"" midori -c /opt/helpermonkeys/midori-config/ http://localhost:8080/viewPic.lp?pic=files/" & s & """")
					End If
				End If

			Case ActionTypes.SendDataToWeb
				f1.WriteLine("""type"": ""3"", ")
				f1.WriteLine("""cmd"": """ + ReplaceCommandVariablesWithProcessorIDs(ac.Command, p) + """ ")

			Case ActionTypes.SendCommand
				' pordev becomes the "dev" value written at the end of this case; it stays -1 for
				' a device that is neither routed through another processor nor a processor
				' itself.
				Dim pordev As Integer = -1
				Dim outstring As String
				i = ReturnDeviceID(ac.Target, p.Devices)
				Dim dev As clsDevice = p.Devices(i)

				'This code should only run if the device is a processor linked device on a different processor
				If dev.IndirectProcessorLink = True And dev.IndirectProcessorRouteCommands = True Then
					pordev = dev.ProcessorNetworkID
					i = ReturnDeviceID(dev.IndirectProcessor, p.Devices)
				ElseIf dev.DeviceType = DeviceTypes.JalneRo_Processor Then
					pordev = GetProcessorNetworkIDFromCommandName(ac.Target, ac.CommandName, p.Devices)
				End If

				' Inside the parentheses And binds before Or, so this branch is taken for
				' processor targets whose command name carries the macro prefix, or whose command
				' name and command text both match the localized play-movie strings.
				If dev.DeviceType = DeviceTypes.JalneRo_Processor And (ac.CommandName.Contains("EXECUTE MACRO : ") Or ac.CommandName = rm.GetString("String570") And ac.Command.Contains(rm.GetString("String572"))) Then
					'Run Processor Macro
					If ac.CommandName.Contains("EXECUTE MACRO : ") Then
						f1.WriteLine("""type"": ""50"", ")
						' Substring(16) strips the 16-character prefix "EXECUTE MACRO : ", so
						' "EXECUTE MACRO : Evening" looks up the macro named Evening in that
						' processor's list.
						f1.WriteLine("""cmd"": """ & GetProcessorMacroIndex(dev.TimedMacros, ac.CommandName.Substring(16)) & """, ")
					End If

					'Play movie
					If ac.Command.Contains("PLAYMOVIE:") Then
						f1.WriteLine("""type"": ""14"", ")
						f1.WriteLine("""cmd"": """ + GetPlayMovieCommand(ac.Command.Substring(10)) & """, ")
					End If


				Else
					' Any other command, including every non-processor device, is sent as type 1
					' with a command string built from the device's command list.
					f1.WriteLine("""type"": ""1"", ")
					'Lua can handle it. Just send the string
					If ac.CommandName = "Enter Manually" Then
						' Manual text is escaped in a fixed order: quotes and line breaks become
						' \xNN codes first, so the doubling step also covers them, then variables
						' are substituted. For example PWR ON" plus CR becomes PWR ON\\x22\\x0D,
						' and the device's escaped suffix is appended after it.
						f1.WriteLine("""cmd"": " & """" & ReplaceCommandVariablesWithProcessorIDs(DoubleEscapeHexCodes(ReplaceQuotationMarksLineFeedsCarriageReturnsWithSlashX(ac.Command)), p) & DoubleEscapeHexCodes(ReplaceQuotationMarksLineFeedsCarriageReturnsWithSlashX(GetCommandSuffix(ac.Target, p.Devices))) & """, ")
					Else
						' A missing command only warns; writing continues with an empty command so
						' the rest of the file is still produced.
						If GetCommandFromName(ac.Target, ac.CommandName, p.Devices) = "" Then
							MessageBox.Show(rm.GetString("String541") & ac.Target & ":" & ac.CommandName, rm.GetString("WARNING"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						End If
						If dev.DeviceType = DeviceTypes.JalneRo_Processor Then
							' Processor targets get the processor-specific conversion between the
							' first escaping and the doubling step, and no suffix is appended;
							' other devices get their command suffix, with its hex codes doubled.
							outstring = ReplaceCommandVariablesWithProcessorIDs(DoubleEscapeHexCodes(GetProcessorCommandForCentro(ReplaceQuotationMarksLineFeedsCarriageReturnsWithSlashX(GetCommandFromName(ac.Target, ac.CommandName, p.Devices)), pordev, dev, ac.CommandName)), p)
						Else
							outstring = ReplaceCommandVariablesWithProcessorIDs(DoubleEscapeHexCodes(ReplaceQuotationMarksLineFeedsCarriageReturnsWithSlashX(GetCommandFromName(ac.Target, ac.CommandName, p.Devices))), p) & DoubleEscapeHexCodes(GetCommandSuffix(ac.Target, p.Devices))
						End If
						f1.WriteLine("""cmd"": """ & outstring & """, ")
					End If
				End If

				' "dev" is the last key of this case, so it carries no trailing comma.
				f1.WriteLine("""dev"": """ + pordev.ToString + """ ")

			Case ActionTypes.SendVirtualCommand
				f1.WriteLine("""type"": ""2"",")
				' Flags take X for ON, Y for OFF and T for Toggle; "Exclusively ON" never reaches
				' here unchanged, because WriteMacroAction first expands it into ON and OFF
				' actions.
				Dim f As clsFlagVariable = GetFlagFromName(ac.Target, p)
				Select Case ac.CommandName
					Case "ON"
						f1.WriteLine("""cmd"": ""X"", ")
						f1.WriteLine("""dev"": """ + GetFlagNetworkNodeValueID(f, p) + """ ")

					Case "OFF"
						f1.WriteLine("""cmd"": ""Y"", ")
						f1.WriteLine("""dev"": """ + GetFlagNetworkNodeValueID(f, p) + """ ")

					Case "Toggle"
						f1.WriteLine("""cmd"": ""T"", ")
						f1.WriteLine("""dev"": """ + GetFlagNetworkNodeValueID(f, p) + """ ")
				End Select

			Case ActionTypes.SendVirtualLabelCommand
				Dim f As clsTextVariable = GetLabelFromName(ac.Target, p)
				f1.WriteLine("""type"": ""2"",")
				' Label values are sent with an S prefix and number values with an N prefix in
				' front of the command text, after variable names in it are replaced by processor
				' ids.
				f1.WriteLine("""cmd"": ""S" & ReplaceCommandVariablesWithProcessorIDs(ac.Command, p) & """, ")
				f1.WriteLine("""dev"": """ + GetLabelNetworkNodeValueID(f, p) + """ ")

			Case ActionTypes.SendVirtualNumberCommand
				Dim f As clsNumberVariable = GetNumberFromName(ac.Target, p)
				f1.WriteLine("""type"": ""2"",")
				f1.WriteLine("""cmd"": ""N" & ReplaceCommandVariablesWithProcessorIDs(ac.Command, p) & """, ")
				f1.WriteLine("""dev"": """ + GetNumberNetworkNodeValueID(f, p) + """ ")
			Case ActionTypes.DisableAutoLock
				f1.WriteLine("""type"": ""8"" ")

			Case ActionTypes.EnableAutoLock
				f1.WriteLine("""type"": ""9"" ")

			Case ActionTypes.PlaySound
				f1.WriteLine("""type"": ""10"",")
				f1.WriteLine("""cmd"": """ & ReplaceCommandVariablesWithProcessorIDs(ac.Command, p) & """ ")

			Case ActionTypes.DisconnectFromDevice
				f1.WriteLine("""type"": ""11"",")
				' Connect and disconnect address the target device by its processor network id;
				' the target name must resolve to a device, because the index is used directly.
				f1.WriteLine("""dev"": """ & p.Devices(ReturnDeviceID(ac.Target, p.Devices)).ProcessorNetworkID.ToString & """ ")

			Case ActionTypes.ConnectToDevice
				f1.WriteLine("""type"": ""12"",")
				f1.WriteLine("""dev"": """ & p.Devices(ReturnDeviceID(ac.Target, p.Devices)).ProcessorNetworkID.ToString & """ ")

			Case ActionTypes.ScreenBrightness
				f1.WriteLine("""type"": ""13"",")
				f1.WriteLine("""cmd"": """ & ReplaceCommandVariablesWithProcessorIDs(ac.Command, p) & """ ")

		End Select

	End Sub
	''' <summary>
	''' Writes a Macro Action to the JSON File
	''' </summary>
	''' <param name="f1"></param>
	''' <param name="a"></param>
	''' <remarks></remarks>
	Public Sub WriteMacroAction(ByRef f1 As StreamWriter, ByVal a As clsAction, AdditionalDelay As Integer)
		' Expands group and exclusive flag actions into one action per flag. For flags A, B and C
		' in group G, "Exclusively ON" on B writes A OFF, B ON and C OFF, while ON with target
		' "Group:G" writes every flag in G as ON. A flag equal to the action's own dependent flag
		' is held back and written after the others. Each object is written with "}," even when
		' last, so callers must close the array with a final object.
		Dim GroupName As String
		Dim dependantAction As clsAction
		Dim x As Object

		'Code to handle exclusive on and Group commands
		If a.Type = ActionTypes.SendVirtualCommand And (a.Target.IndexOf("Group:") = 0 Or a.CommandName = "Exclusively ON") Then

			' IndexOf equal to 0 means the target starts with "Group:", and Substring(6) removes
			' those six characters to leave the group name.
			If a.Target.IndexOf("Group:") = 0 Then
				GroupName = a.Target.Substring(6)
			Else
				GroupName = GetFlagFromName(a.Target, p).GroupName
			End If

			dependantAction = Nothing
			' One copy is retargeted for each flag and written out immediately, so reusing it is
			' enough; the held-back dependent action needs its own copy because this one keeps
			' changing.
			Dim exclusiveOnAction As clsAction = a.Copy(True)

			' x is late-bound, so each flag entry must expose GroupName and Name at run time.
			For Each x In p.Flags
				If x.GroupName = GroupName Then
					exclusiveOnAction.Target = x.Name
					If a.CommandName = "Exclusively ON" Then
						If exclusiveOnAction.Target = a.Target Then
							exclusiveOnAction.CommandName = "ON"
						Else
							exclusiveOnAction.CommandName = "OFF"
						End If
					End If

					If exclusiveOnAction.Target = exclusiveOnAction.DependantFlag Then
						dependantAction = exclusiveOnAction.Copy(True)
					Else
						f1.WriteLine("{")
						AddActionJSONParameters(f1, exclusiveOnAction, AdditionalDelay)
						f1.WriteLine("},")
					End If
				End If
			Next

			' At most one action is held back; if several flags matched, only the last one is kept
			' and written here.
			If IsNothing(dependantAction) = False Then
				f1.WriteLine("{")
				AddActionJSONParameters(f1, dependantAction, AdditionalDelay)
				f1.WriteLine("},")
			End If
		Else
			f1.WriteLine("{")
			AddActionJSONParameters(f1, a, AdditionalDelay)
			f1.WriteLine("},")
		End If
	End Sub
	''' <summary>
	''' Writes the contents of a timed macro
	''' </summary>
	''' <param name="f1"></param>
	''' <param name="m"></param>
	''' <remarks></remarks>
	Public Sub WriteTimedMacroContent(ByRef f1 As StreamWriter, ByVal m As clsTimedMacro, ByVal ID As String)

		' Writes the body of one scheduled or manual macro: its id, optional dependent flag,
		' allowed days and months, optional IR trigger, then the action array. The caller writes
		' the enclosing braces.
		f1.WriteLine("""id"": """ & ID & """, ")
		If m.DependantFlag <> "" And m.DependantFlag <> "None" Then
			f1.WriteLine("""df"": """ & GetFlagFromName(m.DependantFlag, p).ProcessorID.ToString & """, ")

			If m.DependantFlagValue = True Then
				f1.WriteLine("""dfv"": ""1"", ")
			Else
				f1.WriteLine("""dfv"": ""0"", ")
			End If
		End If

		f1.WriteLine("""validdays"": """ & m.AllowedDays & """, ")
		f1.WriteLine("""validmonths"": """ & m.AllowedMonths & """, ")

		' "-1" marks a macro with no IR trigger, whether the code is disabled or empty; the
		' length-match key is only written alongside a real code.
		If m.IRCodeEnabled = True And m.IRCode <> "" Then
			f1.WriteLine("""IRCode"": """ & m.IRCode & """, ")

			If m.IRCodeLengthMustMatch = True Then
				f1.WriteLine("""IRCodeLengthMustMatch"": ""1"", ")
			End If
		Else
			f1.WriteLine("""IRCode"": ""-1"", ")
		End If


		f1.WriteLine("""a"": [")

		For Each a As clsAction In m.Actions
			' For relative macros the macro's time of day, in seconds since midnight, is added to
			' every action's delay, so 00:05:30 adds 330 seconds; the Double is converted to the
			' Integer parameter and rounded to whole seconds.
			If m.MacroType = MacroTypes.Relative Then
				WriteMacroAction(f1, a, (m.MacroTime - m.MacroTime.Date).TotalSeconds)
			Else
				WriteMacroAction(f1, a, 0)
			End If
		Next
		' The closing object of type 99 absorbs the trailing comma left by the last action and
		' also makes an empty action list a valid array.
		f1.WriteLine("{")
		f1.WriteLine("""type"": ""99"" ")
		f1.WriteLine("}")

		f1.WriteLine("]")
	End Sub
	''' <summary>
	''' Writes the contents of macro for the case array of actions
	''' </summary>
	''' <param name="f1"></param>
	''' <param name="theActions"></param>
	''' <remarks></remarks>
	Sub WriteMacroContent(ByRef f1 As StreamWriter, ByVal theActions As ArrayList, ByVal ID As String)
		' Same layout as WriteTimedMacroContent without any schedule fields, and delays are not
		' shifted; the action list is used for device and COM-port conditions.
		f1.WriteLine("""id"": """ & ID & """, ")

		f1.WriteLine("""a"": [")
		For Each a As clsAction In theActions
			WriteMacroAction(f1, a, 0)
		Next
		f1.WriteLine("{")
		f1.WriteLine("""type"": ""99"" ")
		f1.WriteLine("}")

		f1.WriteLine("]")

	End Sub
	''' <summary>
	''' Creates the macro file needed by helpermonkeys and returns it as a stream
	''' </summary>
	''' <param name="destinationDirectory"></param>
	''' <remarks></remarks>
	Function CreateHelperMonkeysMacroFile(ByVal destinationDirectory As String, ByVal Processor As clsDevice) As MemoryStream
		' Produces the macro file as one JSON object: scheduled macros first, then manual ones,
		' numbered consecutively as 30_0_1, 30_0_2 and so on. Two daily macros and one manual
		' macro give 30_0_1, 30_0_2 and 30_0_3. WriteTimersToHelpermonkeysDatabase numbers the
		' same non-manual macros 1, 2 and so on in the same TimedMacros order, so both loops must
		' keep that order.
		Dim t As Integer
		Dim theDevice As clsDevice
		Dim m As clsTimedMacro
		Dim c As Integer
		Dim s As MemoryStream = New MemoryStream()
		Dim ID As Integer
		Dim DoneOne As Boolean = False

		' AutoFlush keeps the memory stream complete after each line; Close at the end also closes
		' the memory stream, which is why Button1_Click reads it with ToArray, and that still
		' works on a closed MemoryStream.
		Dim f1 As New StreamWriter(s)
		f1.AutoFlush = True
		' The processor reads Unix line endings, so the default Windows CRLF is replaced for every
		' line this writer emits.
		f1.NewLine = vbLf	'Need unix style line feeds - not windows
		f1.WriteLine("{")
		f1.WriteLine("""macros"": {")
		f1.WriteLine("""macro"": [")

		ID = 0
		'Now write the Macros
		c = 0
		For Each m In Processor.TimedMacros
			If m.MacroType <> MacroTypes.Manually Then
				ID = ID + 1
				' DoneOne puts a comma before every macro object except the very first one
				' written, across all four loops.
				If DoneOne = True Then
					f1.WriteLine(",{")
				Else
					f1.WriteLine("{")
				End If

				WriteTimedMacroContent(f1, m, "30_0_" & ID.ToString)
				DoneOne = True
				f1.WriteLine("}")

			End If
		Next

		For Each m In Processor.TimedMacros
			If m.MacroType = MacroTypes.Manually Then
				ID = ID + 1
				If DoneOne = True Then
					f1.WriteLine(",{")
				Else
					f1.WriteLine("{")
				End If

				WriteTimedMacroContent(f1, m, "30_0_" & ID.ToString)
				DoneOne = True
				f1.WriteLine("}")

			End If
		Next

		'Now write the macros associated with the processor devices
		c = 1
		' Device macros get ids 30_<device network id>_<n>, where n counts every action condition,
		' including empty ones that are skipped, so the ids match the regin lines
		' CreateHelperMonkeysConfFile writes for the same conditions.
		For Each theDevice In p.Devices
			If theDevice.Deleted = False Then
				If theDevice.IndirectProcessorLink = True And theDevice.IndirectProcessor = Processor.Name Then
					c = 1
					For Each a As clsActionCondition In theDevice.LinkedProcessorActionConditions
						If a.Actions.Count > 0 Then
							If DoneOne = True Then
								f1.WriteLine(",{")
							Else
								f1.WriteLine("{")
							End If
							WriteMacroContent(f1, a.Actions, "30_" & theDevice.ProcessorNetworkID.ToString & "_" & c.ToString)
							DoneOne = True
							f1.WriteLine("}")
						End If
						c = c + 1
					Next

				End If
			End If

		Next

		'Now write the macros for the com ports (rs232 devices)
		c = 1
		' Ports 0 to 3 give ids starting 30_101 to 30_104, matching the network ids 101 to 104 in
		' the configuration file; for example the third condition of the second port is 30_102_3.
		For t = 0 To 3
			Dim cp As clsComPortSettings = Processor.ComPortSettings(t)

			c = 1
			For Each a As clsActionCondition In cp.ActionConditions
				If a.Actions.Count > 0 Then
					If DoneOne = True Then
						f1.WriteLine(",{")
					Else
						f1.WriteLine("{")
					End If
					WriteMacroContent(f1, a.Actions, "30_" & (101 + t).ToString & "_" & c.ToString)
					DoneOne = True
					f1.WriteLine("}")
				End If

				c = c + 1
			Next
		Next

		f1.WriteLine("]")
		f1.WriteLine("}")
		f1.WriteLine("}")

		f1.Close()

		Return s
	End Function
	''' <summary>
	''' Creates the initial command in a LUA file
	''' </summary>
	''' <param name="destinationDirectory"></param>
	''' <param name="theDevice"></param>
	''' <remarks></remarks>
	Public Sub CreateInitialCommandLuaFile(ByVal destinationDirectory As String, ByVal theDevice As clsDevice, ByVal DeviceNetworkID As Integer)
		' Writes a Lua script to disk, not to memory, named device_<id>.lua in
		' destinationDirectory, which must end with a path separator. It overwrites any existing
		' file. Button1_Click later uploads every .lua file in that folder.
		Dim f1 As New StreamWriter(destinationDirectory & "device_" & DeviceNetworkID.ToString & ".lua", False)
		f1.NewLine = vbLf
		f1.WriteLine("dofile (INSTROOT .. ""/lua/monkey.lua"")")
		f1.WriteLine()
		f1.WriteLine("function MONKEY_RCVIO(buf)")
		f1.WriteLine("end")
		f1.WriteLine()
		f1.WriteLine("function MONKEY_RCVOPEN()")
		' The device's initial command, with its hex codes doubled and variables replaced, is sent
		' together with the doubled suffix when the connection opens; the other hook functions
		' only clear state or do nothing.
		Dim s As String = ReplaceCommandVariablesWithProcessorIDs(DoubleEscapeHexCodes(theDevice.InitialCommand), p) & DoubleEscapeHexCodes(theDevice.CommandSuffix)
		f1.WriteLine("sndIO(""" & s & """)")
		f1.WriteLine("end")

		f1.WriteLine()
		f1.WriteLine("function MONKEY_PROCESS()")
		f1.WriteLine("  mm_data_last = nil")
		f1.WriteLine("  mm_actuator_request = nil")
		f1.WriteLine("  mm_data_request = nil")
		f1.WriteLine("end")
		f1.WriteLine()
		f1.WriteLine("function MONKEY_INIT_LOCAL()")
		f1.WriteLine("end")

		f1.Close()
	End Sub
	''' <summary>
	''' Creates the x-window config file needed by helpermonkeys and returns it as a stream
	''' </summary>
	''' <param name="CustomHDMI"></param>
	''' <remarks></remarks>
	Function CreateHelperMonkeysXWindowFile(ByVal CustomHDMI As Boolean) As MemoryStream
		' Returns a Unix shell script that disables screen blanking and power saving, waits 20
		' seconds and appends the network interface details to a text file in the web folder. It
		' then relaunches the browser in an endless loop, so the browser starts again whenever it
		' exits.
		Dim s As MemoryStream = New MemoryStream()

		Dim f1 As New StreamWriter(s)
		f1.AutoFlush = True
		f1.NewLine = vbLf	'Need unix style line feeds - not windows

		f1.WriteLine("#!/bin/sh")
		f1.WriteLine("matchbox-window-manager -use_cursor no -use_titlebar no &")
		f1.WriteLine()
		f1.WriteLine("setterm -blank 0")
		f1.WriteLine("setterm -powerdown 0")
		f1.WriteLine("setterm -foreground black")
		f1.WriteLine("xset s off")
		f1.WriteLine("xset -dpms")
		f1.WriteLine("sleep 20")

		f1.WriteLine("ifconfig eth0 | grep netmask >> ./http/ipaddress.txt")

		f1.WriteLine("while true")
		f1.WriteLine("do")
		f1.WriteLine("sudo -H -u centro bash -c 'midori -c /opt/helpermonkeys/midori-config/'")
		f1.WriteLine("done")

		f1.Close()
		Return s
	End Function
	''' <summary>
	''' Creates the graph config file needed by helpermonkeys and returns it as a stream
	''' </summary>
	''' <param name="destinationDirectory"></param>
	''' <remarks></remarks>
	Function CreateHelperMonkeysGraphConfigFile(ByVal destinationDirectory As String) As MemoryStream
		' Builds a dataSources JSON object keyed by variable node id, for example
		' {"<id>":{"name":"Hall","type":"flag"}}, covering only flags, numbers and labels that are
		' both processor-linked and graphable. Numbers also carry their minimum and maximum.
		' lineEnd is empty for the first entry and a comma afterwards.
		Dim s As MemoryStream = New MemoryStream()

		Dim f1 As New StreamWriter(s)
		f1.AutoFlush = True
		f1.NewLine = vbLf	'Need unix style line feeds - not windows

		f1.WriteLine("{""dataSources"":{")


		Dim lineEnd As String = ""
		Dim s1 As String = ""
		For Each f As clsFlagVariable In p.Flags
			If f.ProcessorLink = True And f.Graphable = True Then
				s1 = s1 & lineEnd & """" & GetFlagNetworkNodeValueID(f, p) & """:{" & """name"":""" & f.Name & """,""type"":""flag""}"
				lineEnd = ","
			End If
		Next

		For Each n As clsNumberVariable In p.Numbers
			If n.ProcessorLink = True And n.Graphable = True Then
				s1 = s1 & lineEnd & """" & GetNumberNetworkNodeValueID(n, p) & """:{" & """name"":""" & n.Name & """,""type"":""number"",""max"":" & n.MaximumValue.ToString & ",""min"":" & n.MinimumValue.ToString & ",""valType"":""VAL_FLOAT""}"
				lineEnd = ","
			End If
		Next

		For Each t As clsTextVariable In p.Labels
			If t.ProcessorLink = True And t.Graphable = True Then
				s1 = s1 & lineEnd & """" & GetLabelNetworkNodeValueID(t, p) & """:{" & """name"":""" & t.Name & """,""type"":""label""}"
				lineEnd = ","
			End If
		Next


		f1.WriteLine(s1)
		f1.WriteLine("}")
		f1.WriteLine("}")
		' The writer is not closed here; AutoFlush has already pushed every line into the stream
		' that is returned.
		Return s
	End Function


	''' <summary>
	''' Replaces each sequence of four backslashes, X and two uppercase hex digits from 20 to 7E
	''' with the printable character it encodes, so \\\\X41 becomes A; codes outside that printable
	''' range are left as they are for the regex engine.
	''' </summary>
	Function ReplaceHexWithAsciiForRegex(ByVal theString As String)
		For k = 32 To 126
			theString = theString.Replace("\\\\X" & k.ToString("X2"), Chr(k))
		Next
		Return theString
	End Function
	''' <summary>
	''' Creates the helpermonkeys configuration file needed by helpermonkeys and returns it as a stream
	''' </summary>
	''' <param name="destinationDirectory"></param>
	''' <remarks></remarks>
	Function CreateHelperMonkeysConfFile(ByVal destinationDirectory As String, ByVal processorDevice As clsDevice) As MemoryStream
		' Writes the processor's main configuration file. Each module is loaded with a "* load
		' <name> <module>" line followed by "<name> <setting> <value>" lines. It emits database
		' and command modules, optional debug shell, script, integration, IR parser and web
		' modules, the TCP listener on port 5000, sound, the IO board, four COM ports and each
		' device linked through this processor. As a side effect it creates or deletes device Lua
		' files in destinationDirectory.
		Dim t As Integer
		Dim a As clsActionCondition
		Dim cp As clsComPortSettings
		Dim theDevice As clsDevice
		Dim c As Integer
		Dim s As MemoryStream = New MemoryStream()


		Dim f1 As New StreamWriter(s)
		f1.AutoFlush = True
		f1.NewLine = vbLf	'Need unix style line feeds - not windows

		'Declarations
		f1.WriteLine("* INSTROOT /opt/helpermonkeys/")
		f1.WriteLine()
		' Button1_Click rejects an empty processor key before calling here, so this line always
		' carries a key.
		f1.WriteLine("* LICENSEKEY " & processorDevice.ProcessorKey)
		f1.WriteLine()
		If chkEnableLogging.Checked = True Then
			f1.WriteLine("* LOG_LEVEL 4")
			f1.WriteLine("* LOG_TARGET 2")
			f1.WriteLine()
		End If

		f1.WriteLine("* load database file_db")
		f1.WriteLine("database network_id 10")
		f1.WriteLine("database open")
		f1.WriteLine()


		' The fixed rtl lines are written only in debug builds for one specific project name, and
		' their values are passed through unchanged.
		If DEBUG_VERSION And Projects(CurrentProjectID).name = "ise" Then
			f1.WriteLine("* load rtl rtl")
			f1.WriteLine("rtl network_id 7")
			f1.WriteLine("rtl sig 475.650,475.525,350.270,475.400,350.525,")
			f1.WriteLine("rtl sig 475.650,475.525,475.270,350.400,350.525,")
			f1.WriteLine("rtl sig 475.650,475.525,475.270,475.400,250.525,")
			f1.WriteLine("rtl sig 600.650,250.525,350.270,475.400,475.525,")
			f1.WriteLine("rtl sig 300.650,250.525,475.270,350.400,475.525,")
			f1.WriteLine("rtl sig 575.650,225.525,475.270,475.400,350.525,")
			f1.WriteLine("rtl sig 600.650,250.525,600.270,250.400,474.525,")
			f1.WriteLine("rtl sig 600.650,350.525,250.270,474.400,474.525,")
			f1.WriteLine("rtl sig 600.650,350.525,350.270,350.400,474.525,")
			f1.WriteLine("rtl sig 600.650,350.530,350.270,480.400,350.530,")

		End If


		f1.WriteLine("* load command command")
		f1.WriteLine("command network_id 11")
		f1.WriteLine("command cmd 0 {/bin/curl} {---} {$$} {$$}")
		f1.WriteLine("command cmd 1 {omxplayer -o hdmi} {---} {$$} {$$}")
		f1.WriteLine("command cmd 2 {/bin/curl -ss -L -X GET} {---} {$$} {$$}")
		f1.WriteLine("command cmd 3 {/bin/curl -ss -L -X PUT -d} {---} {$$} {$$}")
		f1.WriteLine()
		f1.WriteLine("* load auxcommand command")
		f1.WriteLine("auxcommand network_id 12")
		f1.WriteLine("auxcommand cmd 0 {sudo killall -SIGKILL} {---} {$$} {$$}")
		f1.WriteLine("auxcommand cmd 1 {sudo -H -u centro bash -c} {---} {$$} {$$}")
		f1.WriteLine()

		If DEBUG_VERSION Then
			f1.WriteLine("* load shell IP_con")
			f1.WriteLine("shell port 5555")
			f1.WriteLine("shell handler shell")
			f1.WriteLine("shell open")
			f1.WriteLine()
		End If

		f1.WriteLine("* load centro_lua lua")
		f1.WriteLine("centro_lua luafile centro.lua")
		f1.WriteLine("centro_lua luaopen")
		f1.WriteLine()

		If processorDevice.ProcessorNestIntegration = True And processorDevice.ProcessorNestKey <> "" Then
			f1.WriteLine("* load nest generic_net")
			f1.WriteLine("nest network_id 3000")
			f1.WriteLine("nest luafile nest.lua")
			f1.WriteLine("nest luaopen")
			f1.WriteLine()
		End If


		' The IR parser module is loaded once if any macro has an enabled, non-empty IR code; Exit
		' For stops a second load block from being written.
		For Each m As clsTimedMacro In processorDevice.TimedMacros
			If m.IRCodeEnabled = True And m.IRCode <> "" Then
				f1.WriteLine("* load irparser_lua lua")
				f1.WriteLine("irparser_lua luafile irparser.lua")
				f1.WriteLine("irparser_lua luaopen")
				f1.WriteLine()
				Exit For
			End If
		Next

		If chkEnableWebServer.Checked = True Then
			f1.WriteLine("* load http mongoose")
			' An empty username is written as "ignore"; Button1_Click has already refused a
			' username without a password and a password without a username.
			If txtUsername.Text = "" Then
				f1.WriteLine("http username ignore")
			Else
				f1.WriteLine("http username " & txtUsername.Text)
				f1.WriteLine("http password " & txtPassword.Text)
			End If
			f1.WriteLine("http open")
			f1.WriteLine()
		End If


		f1.WriteLine("* load tcp IP_con")
		f1.WriteLine("tcp proto tcp")
		' Port 5000 here matches the default remotePort that Button1_Click uses for its firmware
		' check and database writes.
		f1.WriteLine("tcp port 5000")
		f1.WriteLine("tcp json on")
		f1.WriteLine("tcp addeol on")
		f1.WriteLine("tcp mac off")
		f1.WriteLine("tcp enc off")
		f1.WriteLine("tcp open")
		f1.WriteLine()

		f1.WriteLine("* load sound sound")
		f1.WriteLine("sound network_id 15")
		f1.WriteLine()

		f1.WriteLine("* load IOBOARD generic_net")
		f1.WriteLine("IOBOARD network_id 100")
		f1.WriteLine("IOBOARD mode tty")
		f1.WriteLine("IOBOARD tty /dev/ttyUSB0")
		f1.WriteLine("IOBOARD baudrate B115200")
		f1.WriteLine("IOBOARD ttymode 8N1")
		f1.WriteLine("IOBOARD persist on")
		f1.WriteLine("IOBOARD reconnect on")
		f1.WriteLine("IOBOARD open")
		f1.WriteLine()

		Dim regexstring As String = ""

		' t runs from 1 to 4 so the names read COM1 to COM4, while the settings index, the tty
		' suffix and the network id are derived from it; COM2 uses ComPortSettings(1), the device
		' ending 0 plus 1, and network id 102.
		For t = 1 To 4

			cp = processorDevice.ComPortSettings(t - 1)

			f1.WriteLine("* load COM" & CStr(t) & " generic_net")
			f1.WriteLine("COM" & CStr(t) & " network_id " & (100 + t).ToString)
			f1.WriteLine("COM" & CStr(t) & " mode tty")
			f1.WriteLine("COM" & CStr(t) & " tty /dev/ttyRUSB" & (t - 1).ToString)
			f1.WriteLine("COM" & CStr(t) & " baudrate B" & cp.Baudrate)
			' Commas are stripped from the serial settings, so "8,N,1" becomes 8N1.
			f1.WriteLine("COM" & CStr(t) & " ttymode " & cp.Settings.Replace(",", ""))
			f1.WriteLine("COM" & CStr(t) & " chopeol on")
			If cp.FlowControl = True Then
				f1.WriteLine("COM" & CStr(t) & " fclmode SW")
			End If

			' An empty terminator is written as {} so that the line still has a value field.
			If cp.ResponseTerminator = "" Then
				f1.WriteLine("COM" & CStr(t) & " eolin {}")
			Else
				f1.WriteLine("COM" & CStr(t) & " eolin " & cp.ResponseTerminator)
			End If

			If cp.ActionConditions.Count > 0 Then
				f1.WriteLine("COM" & CStr(t) & " reg on")
				c = 1
				For Each a In cp.ActionConditions
					' Each "\x" in the condition data is rewritten to backslash, backslash, X
					' before ReplaceHexWithAsciiForRegex turns matching printable codes back into
					' plain characters.
					regexstring = a.Data.Replace("\x", "\\X")
					regexstring = ReplaceHexWithAsciiForRegex(regexstring)

					' A regex condition writes two rules: one sends the match to macro 30_<port
					' id>_<n>, and one stores it in the chosen label, or in the number when no
					' label is set. Any other condition is wrapped in a capture group and only
					' triggers the macro. c advances for every condition, keeping n in step with
					' the macro file.
					If a.ConditionType = ActionConditionTypes.Regex Then
						f1.WriteLine("COM" & CStr(t) & " regin 30_" & (100 + t).ToString & "_" & c.ToString & " {" & regexstring & "} {$0}")
						If a.Label = "" Then
							Dim n As clsNumberVariable = GetNumberFromName(a.Number, p)
							f1.WriteLine("COM" & CStr(t) & " regin " & GetNumberNetworkNodeValueID(n, p) & " {" & regexstring & "} {$0}")
						Else
							Dim n As clsTextVariable = GetLabelFromName(a.Label, p)
							f1.WriteLine("COM" & CStr(t) & " regin " & GetLabelNetworkNodeValueID(n, p) & " {" & regexstring & "} {$0}")
						End If
					Else
						f1.WriteLine("COM" & CStr(t) & " regin 30_" & (100 + t).ToString & "_" & c.ToString & " {(" & regexstring & ")} {$0}")
					End If
					c = c + 1
				Next
			End If

			If cp.CentroDriverComponents.Count > 0 Then
				f1.WriteLine("COM" & CStr(t) & " luafile texecom.lua")
				f1.WriteLine("COM" & CStr(t) & " luaopen")
			End If

			f1.WriteLine("COM" & CStr(t) & " persist on")
			f1.WriteLine("COM" & CStr(t) & " reconnect on")
			f1.WriteLine("COM" & CStr(t) & " open")


			' RTS is only ever switched on, while DTR is always written explicitly as on or off;
			' both lines come after open.
			If cp.RTS = True Then
				f1.WriteLine("COM" & CStr(t) & " rts on")
			End If

			If cp.DTR = True Then
				f1.WriteLine("COM" & CStr(t) & " dtr on")
			Else
				f1.WriteLine("COM" & CStr(t) & " dtr off")
			End If

			f1.WriteLine()

		Next


		For Each theDevice In p.Devices
			If theDevice.Deleted = False Then
				' Only devices that are not deleted and are linked through this processor get a
				' network module here, named and numbered by their processor network id.
				If theDevice.IndirectProcessorLink = True And theDevice.IndirectProcessor = processorDevice.Name Then
					f1.WriteLine("* load device_" & theDevice.ProcessorNetworkID.ToString & " generic_net ")
					If theDevice.UDP = True Then
						f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " mode udp")

					Else
						f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " mode tcp")
					End If


					f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " port " & theDevice.Port.ToString)
					f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " host " & theDevice.IPAddress)
					f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " network_id " & theDevice.ProcessorNetworkID.ToString)

					If theDevice.CommandSuffix = "" Then
						f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " eolout {}")
					Else
						f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " eolout " & theDevice.CommandSuffix)
					End If
					If theDevice.ResponseTerminator = "" Then
						f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " eolin {}")
					Else
						f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " eolin " & theDevice.ResponseTerminator)
					End If

					' These two device types keep their line terminators (chopeol off); every
					' other device has them removed.
					If theDevice.DeviceType = DeviceTypes.Rako_Processor Or theDevice.DeviceType = DeviceTypes.Lutron_Processor Then
						f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " chopeol off")
					Else
						f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " chopeol on")
					End If


					If theDevice.LinkedProcessorActionConditions.Count > 0 Then
						f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " reg on")
						c = 1
						For Each a In theDevice.LinkedProcessorActionConditions
							regexstring = a.Data.Replace("\x", "\\X")
							regexstring = ReplaceHexWithAsciiForRegex(regexstring)

							If a.ConditionType = ActionConditionTypes.Regex Then
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " regin 30_" & theDevice.ProcessorNetworkID.ToString & "_" & c.ToString & " {" & regexstring & "} {$0}")
								If a.Label = "" Then
									Dim n As clsNumberVariable = GetNumberFromName(a.Number, p)
									f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " regin " & GetNumberNetworkNodeValueID(n, p) & " {" & regexstring & "} {$0}")
								Else
									Dim n As clsTextVariable = GetLabelFromName(a.Label, p)
									f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " regin " & GetLabelNetworkNodeValueID(n, p) & " {" & regexstring & "} {$0}")
								End If
							Else
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " regin 30_" & theDevice.ProcessorNetworkID.ToString & "_" & c.ToString & " {(" & regexstring & ")} {$0}")
							End If
							c = c + 1
						Next
					End If

					' With an initial command a Lua file is generated and attached. Without one,
					' an existing file of the same name is deleted so the .lua upload in
					' Button1_Click does not send it. Deletion errors are ignored.
					If theDevice.InitialCommand <> "" Then
						CreateInitialCommandLuaFile(destinationDirectory, theDevice, theDevice.ProcessorNetworkID)
						f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luafile device_" & theDevice.ProcessorNetworkID.ToString & ".lua")
						f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luaopen")

					Else
						If File.Exists(destinationDirectory & "device_" & theDevice.ProcessorNetworkID.ToString & ".lua") Then
							Try
								File.Delete(destinationDirectory & "device_" & theDevice.ProcessorNetworkID.ToString & ".lua")

							Catch ex As Exception

							End Try
						End If
					End If

					' Devices with driver components get a driver script chosen by device type;
					' some types also switch on raw mode or add end-of-line output, and types not
					' listed get no script.
					If theDevice.CentroDriverComponents.Count > 0 Then
						'Centro Driver
						Select Case theDevice.DeviceType
							Case DeviceTypes.Heatmiser_Wifi
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luafile heatmiser.lua")
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luaopen")
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " raw on")
							Case DeviceTypes.Texecom_Alarm
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luafile texecom.lua")
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luaopen")

							Case DeviceTypes.Heatmiser_Neo_Hub
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " addeol on")
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luafile heatmiserneo.lua")
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luaopen")


							Case DeviceTypes.Rako_Processor
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luafile rako.lua")
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luaopen")
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " raw on")

							Case DeviceTypes.Artnet_DMX
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luafile artnet.lua")
								f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " luaopen")

						End Select
					End If


					f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " persist on")
					f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " reconnect on")
					f1.WriteLine("device_" & theDevice.ProcessorNetworkID.ToString & " open")

					f1.WriteLine()
				End If
			End If
		Next

		Return s
	End Function
	''' <summary>
	''' Returns the string to add to the timed macro config file that checks for variable change
	''' </summary>
	''' <param name="conditions"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Function ReturnVariableChangeConditions(ByVal conditions As ArrayList) As String
		' Returns a JSON fragment "variables": [ ... ], ending with a comma because the caller
		' continues the same object. Flags compare as equal to 1 for ON and 0 otherwise, and
		' labels as equal to the text. A number condition's first character is its operator, so
		' "<25" gives value "25" with lessthan. Each entry starts with lastmatch 0 and lastvalue
		' -1.
		Dim s As String

		s = """variables"": ["
		Dim x As String = ""
		For Each v As clsVariableCondition In conditions
			s = s & x
			Select Case v.TypeOfVariable
				Case VariableType.Flag
					s = s & "{""id"":""" & GetFlagNetworkNodeValueID(GetFlagFromName(v.Name, p), p) & """, "
					If v.Condition = "ON" Then
						s = s & """value"":""1"", "
					Else
						s = s & """value"":""0"", "
					End If
					s = s & """comparison"":""equals"", "

				Case VariableType.Label
					s = s & "{""id"":""" & GetLabelNetworkNodeValueID(GetLabelFromName(v.Name, p), p) & """, "

					s += """value"":""" + ReplaceCommandVariablesWithProcessorIDs(v.Condition, p) + """, "
					s = s & """comparison"":""equals"", "

				Case VariableType.Number
					s = s & "{""id"":""" & GetNumberNetworkNodeValueID(GetNumberFromName(v.Name, p), p) & """, "

					' Number conditions must hold at least one character, because the operator is
					' cut off with Substring(1) before the value is read; a first character other
					' than =, < or > writes no comparison key.
					s += """value"":""" + ReplaceCommandVariablesWithProcessorIDs((v.Condition.Substring(1)), p) + """, "
					Select Case v.Condition.Substring(0, 1)
						Case "="
							s = s & """comparison"":""equals"", "
						Case "<"
							s = s & """comparison"":""lessthan"", "
						Case ">"
							s = s & """comparison"":""greaterthan"", "
					End Select

			End Select

			s = s & """lastmatch"":""0"", "
			s = s & """lastvalue"":""-1""}"

			x = ", "
		Next

		s = s & "],"
		Return s
	End Function

	''' <summary>
	''' Write the timers to the helpermonkeys database
	''' </summary>
	''' <param name="theDevice"></param>
	''' <remarks></remarks>
	Public Sub WriteTimersToHelpermonkeysDatabase(ByVal theDevice As clsDevice, ByVal IPAddress As String, ByVal Port As Integer)
		' Sends the schedule records to the processor database over a plain TCP connection. A
		' count record with key 10_10370_0 comes first, then one record per non-manual macro with
		' key 10_10370_<n>, where n is its position among non-manual macros. Each message is
		' wrapped, terminated with \x0A and followed by a 300 ms pause. The message counter starts
		' at 3; the count record uses 3, and the first macro uses 5.
		Dim connectSuccesful As Boolean = False
		Dim TimedMacro As clsTimedMacro
		Dim client As TcpClient
		Dim stream As NetworkStream
		connectSuccesful = False
		Try
			client = New TcpClient(IPAddress, Port)
			stream = client.GetStream()
			connectSuccesful = True
		Catch ex As Exception
		End Try
		Dim result As String = ""
		Dim centroIDConnection As Integer = 3
		Try
		If connectSuccesful = True Then
			' The flag is cleared and only set again after every record has been written, so any
			' failure from here on ends with the error dialog and skips the integration key below.
			connectSuccesful = False

			result = GetProcessorConnectionIDFromResponse(stream, client)


			' An empty connection id from the processor's response means no records are sent and
			' the error dialog is shown.
			If stream.CanWrite = True And result <> "" Then
				Dim s As String = ""
				Dim DBCount As Integer = 0

				'Number of macros
				Dim totalMacros As Integer = 0
				For Each TimedMacro In theDevice.TimedMacros
					If TimedMacro.MacroType <> MacroTypes.Manually Then
						totalMacros = totalMacros + 1
					End If
				Next

				s = "{PLN} {" & result & "} {" & centroIDConnection.ToString & "} {{""msg"": { ""type"": ""MM_ACTUATOR_REQUEST"", ""key"": ""10_10370_0"", ""value_type"" :  ""VAL_STRING"", ""value"" : """ & totalMacros.ToString & """, ""dst"":""database""}}}"
				Dim data() As Byte = ReplaceHexCodesInCommand(WrapPLNCommand(s) & "\x0A")
				stream.Write(data, 0, data.Length)
				System.Threading.Thread.Sleep(300)
				centroIDConnection = centroIDConnection + 1

				'Go through the timed macros					
				DBCount = 0
				For Each TimedMacro In theDevice.TimedMacros
					If TimedMacro.MacroType <> MacroTypes.Manually Then
						DBCount = DBCount + 1
						centroIDConnection = centroIDConnection + 1

						s = "{"

						' Absolute daily times are sent as HH-mm-ss text, while sunrise, sunset,
						' repeat and relative offsets are seconds since midnight, so 07:30:00
						' gives "07-30-00" or 27000. A specific date is sent as
						' yyyy-MM-dd-HH-mm-ss. Input triggers send the zero-based input number
						' plus one.
						Select Case TimedMacro.MacroType
							Case MacroTypes.Manually
							Case MacroTypes.Daily
								Select Case TimedMacro.MacroTimeType
									Case MacroTimeTypes.Absolute
										s = s & """modifier"": ""daily"","
										s = s & """inputnumber"": ""null"","
										s = s & """date"": {""datevalue"": """ & TimedMacro.MacroTime.ToString("HH-mm-ss") & ""","
									Case MacroTimeTypes.AfterSunrise
										s = s & """modifier"": ""aftersunrise"","
										s = s & """inputnumber"": ""null"","
										s = s & """date"": {""datevalue"": """ & (TimedMacro.MacroTime - TimedMacro.MacroTime.Date).TotalSeconds.ToString & ""","
									Case MacroTimeTypes.AfterSunset
										s = s & """modifier"": ""aftersunset"","
										s = s & """inputnumber"": ""null"","
										s = s & """date"": {""datevalue"": """ & (TimedMacro.MacroTime - TimedMacro.MacroTime.Date).TotalSeconds.ToString & ""","
									Case MacroTimeTypes.BeforeSunrise
										s = s & """modifier"": ""beforesunrise"","
										s = s & """inputnumber"": ""null"","
										s = s & """date"": {""datevalue"": """ & (TimedMacro.MacroTime - TimedMacro.MacroTime.Date).TotalSeconds.ToString & ""","
									Case MacroTimeTypes.BeforeSunset
										s = s & """modifier"": ""beforesunset"","
										s = s & """inputnumber"": ""null"","
										s = s & """date"": {""datevalue"": """ & (TimedMacro.MacroTime - TimedMacro.MacroTime.Date).TotalSeconds.ToString & ""","
								End Select
							Case MacroTypes.Repeated
								s = s & """modifier"": ""repeat"","
								s = s & """inputnumber"": ""null"","
								s = s & """date"": {""datevalue"": """ & (TimedMacro.MacroTime - TimedMacro.MacroTime.Date).TotalSeconds.ToString & ""","
							Case MacroTypes.SpecificDateTime
								s = s & """modifier"": ""absolute"","
								s = s & """inputnumber"": ""null"","
								s = s & """date"": {""datevalue"": """ & TimedMacro.MacroDay.ToString("yyyy-MM-dd") & TimedMacro.MacroTime.ToString("-HH-mm-ss") & ""","
							Case MacroTypes.Relative
								s = s & """modifier"": ""relative"","
								s = s & """inputnumber"": ""null"","
								s = s & """date"": {""datevalue"": """ & (TimedMacro.MacroTime - TimedMacro.MacroTime.Date).TotalSeconds.ToString & ""","
							Case MacroTypes.InputActivated
								s = s & """modifier"": ""inputactivated"","
								s = s & """inputnumber"": """ & (TimedMacro.InputNumber + 1).ToString & ""","
								s = s & """date"": {""datevalue"": """","
							Case MacroTypes.InputDeactivated
								s = s & """modifier"": ""inputdeactivated"","
								s = s & """inputnumber"": """ & (TimedMacro.InputNumber + 1).ToString & ""","
								s = s & """date"": {""datevalue"": """","

							Case MacroTypes.VariableChange
								s = s & """modifier"": ""variablechange"","
								s = s & """inputnumber"": ""null"","
								If TimedMacro.VariableConditionAllMustMatch = True Then
									s = s & """matchtype"": ""and"","
								Else
									s = s & """matchtype"": ""or"","
								End If
								s = s & """valid"": ""1"","

								s = s & ReturnVariableChangeConditions(TimedMacro.VariableConditions)

								' The "date" object opened by each branch stays open and is closed
								' by the validdays and validmonths lines below, so those two
								' fields sit inside it.
								s = s & """date"": {""datevalue"": """","

						End Select

						s = s & """validdays"": """ & TimedMacro.AllowedDays & ""","
						s = s & """validmonths"": """ & TimedMacro.AllowedMonths & """},"
						s = s & """func_name"" : ""runMacro"", "
						s = s & """parameters"": [""" & DBCount.ToString & """] "

						s = s & "}"

						' Every quote in the record is escaped so that the whole record can sit as
						' a single string value inside the outer message.
						s = s.Replace("""", "\""")

						s = "{PLN} {" & result & "} {" & centroIDConnection.ToString & "} {{""msg"": { ""type"": ""MM_ACTUATOR_REQUEST"", ""key"": ""10_10370_" & DBCount.ToString & """, ""value_type"" :  ""VAL_STRING"", ""value"" : """ & s & """, ""dst"":""database""}}}"
						data = ReplaceHexCodesInCommand(WrapPLNCommand(s) & "\x0A")
						stream.Write(data, 0, data.Length)
						System.Threading.Thread.Sleep(300)
					End If
				Next

				connectSuccesful = True
			End If
		End If

		' The integration key is sent only when the optional integration is enabled, its key is
		' set and every timer record has already been written.
		If theDevice.ProcessorNestIntegration = True And theDevice.ProcessorNestKey <> "" And connectSuccesful = True Then
			centroIDConnection = centroIDConnection + 1
			Dim s As String = "{PLN} {" & result & "} {" & centroIDConnection.ToString & "} {{""msg"": { ""type"": ""MM_DATA"", ""key"": ""3000_9999_0"", ""value_type"" :  ""VAL_STRING"", ""value"" : """ & theDevice.ProcessorNestKey & """, ""dst"":""database""}}}"
			Dim data() As Byte = ReplaceHexCodesInCommand(WrapPLNCommand(s) & "\x0A")
			stream.Write(data, 0, data.Length)
		End If
		Catch ex As Exception
			connectSuccesful = False
		End Try

		' The stream and client may never have been created if the connection failed, so closing
		' each one is wrapped and any error is ignored.
		Try
			'Catch in case it has disconnected already
			stream.Close()
		Catch ex As Exception

		End Try
		Try
			'Catch in case it has disconnected already
			client.Close()
		Catch ex As Exception

		End Try
		If connectSuccesful = False Then
			MessageBox.Show(rm.GetString("String542"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End If
	End Sub
	''' <summary>
	''' Checks that the result that it gets back is in fact a firmare value
	''' </summary>
	''' <param name="result"></param>
	''' <returns></returns>
	''' <remarks>Checks for a string with a full stop and a number in it. At the moment we could be expecting 
	''' it to fail if the firmware ever goes from 1.x.x to 10, but that would need caring of in future </remarks>
	Public Function IsValidFirmwareValue(ByVal result As String)
		' A value counts as firmware if it contains a full stop and at least one digit from 1 to
		' 9: "1.2.3" passes, while "0.0" and an empty string fail.
		If result = "" Then
			Return False
		End If
		If result.Contains(".") = False Then
			Return False
		End If
		For i As Integer = 1 To 9
			If result.Contains(i.ToString) = True Then
				Return True
			End If
		Next

		Return False
	End Function

	''' <summary>
	''' Runs the whole upload for the selected processor. It generates the web files, checks the
	''' credential pairing, builds the three in-memory files and checks the firmware. It then writes
	''' the timers and uploads the configuration, scripts, sounds, web files and backup by SFTP.
	''' Finally it sets the clock if requested and stops services over SSH. A firmware mismatch
	''' stops the upload except in debug builds.
	''' </summary>
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		If chkEnableWebServer.Checked Then
			Dim result As String = ""
			' Web files are generated before anything else, and a graphics failure closes the form
			' before any connection is made.
			result = GenerateBuildFiles(p)
			If result = "GRAPHICSERROR" Then
				MessageBox.Show(rm.GetString("String543"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Me.Close()
				Exit Sub
			End If

		End If

		If chkEnableWebServer.Checked = True And txtUsername.Text <> "" And txtPassword.Text = "" Then
			MessageBox.Show(rm.GetString("String544"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
		End If

		If chkEnableWebServer.Checked = True And txtUsername.Text = "" And txtPassword.Text <> "" Then
			MessageBox.Show(rm.GetString("String545"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
		End If

		Dim theDevice As clsDevice
		Dim IPAddress As String = ""
		Dim sshPassword As String = ""
		Dim sshPort As Integer = 22
		Dim remotePort As Integer = 5000
		Dim s1 As MemoryStream = Nothing
		Dim y As MemoryStream = Nothing
		Dim z As MemoryStream = Nothing

		For Each theDevice In p.Devices
			If theDevice.Name = cboProcessor.Text Then
				If chkEnableWebServer.Checked = True Then
					GenerateWebInterfaceFiles(p, theDevice)
				End If

				IPAddress = theDevice.IPAddress

				' Remote upload replaces the device address and both ports with the values typed
				' into the form, so the firmware check, the database writes, SFTP and SSH all go
				' to that address.
				If chkRemoteUpload.Checked = True Then
					IPAddress = txtRemoteIPAddress.Text
					sshPort = numPort22.Value
					remotePort = numPort5000.Value
				End If

				sshPassword = theDevice.ProcessorSSHPassword

				If IPAddress = "" Then
					MessageBox.Show(rm.GetString("String536"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
					Me.Close()
					Exit Sub
				End If

				If theDevice.ProcessorKey = "" Then
					MessageBox.Show(rm.GetString("String537"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
					Me.Close()
					Exit Sub
				End If

				lblProgress.Text = rm.GetString("String524")
				lblProgress.Visible = True

				ProgressBar1.Value = 10
				ProgressBar1.Visible = True
				ProgressBar1.Refresh()
				Me.Refresh()

				' The configuration must be built before the .lua upload below, because building
				' it is what creates or deletes the device Lua files in the project folder.
				s1 = CreateHelperMonkeysConfFile(p.Filename & "_Files\", theDevice)
				y = CreateHelperMonkeysMacroFile(p.Filename & "_Files\", theDevice)
				z = CreateHelperMonkeysGraphConfigFile(p.Filename & "_Files\")

				lblProgress.Text = rm.GetString("String525")

				' A response that is not a valid firmware value skips the version comparison, and
				' the upload continues.
				Dim result As String = GetProcessorMMData(IPAddress, remotePort, "0_0_7")
				If IsValidFirmwareValue(result) Then
					If result <> CURRENT_PROCESSOR_FIRMWARE_VERSION Then
						MessageBox.Show(rm.GetString("String538") & CURRENT_PROCESSOR_FIRMWARE_VERSION & " - " & rm.GetString("String539"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
						If DEBUG_VERSION = False Then
							Me.Close()
							Exit Sub
						End If
					End If
				End If

				lblProgress.Text = rm.GetString("String526")
				ProgressBar1.Value = 15
				Me.Refresh()

				WriteTimersToHelpermonkeysDatabase(theDevice, IPAddress, remotePort)

				Exit For
			End If
		Next

		'Upload all the files
		lblProgress.Text = rm.GetString("String527")
		ProgressBar1.Value = 20
		Me.Refresh()

		' The SFTP password is the value GetCentroPWD returns joined to the device's own SSH
		' password; the SSH session below uses the same credentials.
		Dim sftp = New SftpClient(IPAddress, sshPort, "centro", GetCentroPWD(False) & sshPassword)
		Dim connectSuccessful As Boolean = False

		Try

			sftp.Connect()
			connectSuccessful = True
		Catch ex As Exception
		End Try

		If connectSuccessful = False Then
			MessageBox.Show(rm.GetString("String499"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
			lblProgress.Visible = False
			lblProgress.Text = rm.GetString("String521")
			ProgressBar1.Visible = False
			ProgressBar1.Value = 0
			Exit Sub
		End If

		sftp.ChangeDirectory("/opt/helpermonkeys/")
		' The macro stream was closed by its writer, so each upload sends a new stream built from
		' ToArray rather than the original one.
		sftp.UploadFile(New MemoryStream(s1.ToArray), "helpermonkeys.conf", True, Nothing)
		s1.Close()
		s1.Dispose()

		lblProgress.Text = rm.GetString("String528")
		ProgressBar1.Value = 25
		Me.Refresh()
		sftp.UploadFile(New MemoryStream(y.ToArray), "projectmacros.conf", True, Nothing)
		y.Close()
		y.Dispose()

		lblProgress.Text = rm.GetString("String529")
		ProgressBar1.Value = 30
		Me.Refresh()

		' di is the project's _Files folder; all .lua, .wav and .mp3 files directly in it are
		' uploaded, whatever created them.
		Dim di As New DirectoryInfo(p.Filename & "_Files\")


		'Upload the lua files in the LUA directory
		sftp.ChangeDirectory("/opt/helpermonkeys/lua")
		Dim sa As FileStream
		For Each filei As FileInfo In di.GetFiles("*.lua")
			sa = File.OpenRead(filei.FullName)
			sftp.UploadFile(sa, filei.Name, True, Nothing)
			sa.Dispose()
		Next

		lblProgress.Text = rm.GetString("String530")
		ProgressBar1.Value = 40
		Me.Refresh()

		'Upload the Sound and voice library
		sftp.ChangeDirectory("/opt/helpermonkeys/sound")
		' Each sound file moves the bar up by one, capped at 50, so large libraries do not push it
		' past the next stage.
		Dim files() As FileInfo = di.GetFiles("*.wav")
		Dim files2() As FileInfo = di.GetFiles("*.mp3")

		For Each filei As FileInfo In files
			sa = File.OpenRead(filei.FullName)
			sftp.UploadFile(sa, filei.Name, True, Nothing)
			ProgressBar1.Value = ProgressBar1.Value + 1
			If ProgressBar1.Value >= 50 Then ProgressBar1.Value = 50

			Me.Refresh()
			sa.Dispose()
		Next

		For Each filei As FileInfo In files2
			sa = File.OpenRead(filei.FullName)
			sftp.UploadFile(sa, filei.Name, True, Nothing)
			ProgressBar1.Value = ProgressBar1.Value + 1
			If ProgressBar1.Value >= 50 Then ProgressBar1.Value = 50
			Me.Refresh()

			sa.Dispose()

		Next

		'Graph file

		If chkEnableWebServer.Checked = True Then
			lblProgress.Text = rm.GetString("String531")
			ProgressBar1.Value = 50
			ProgressBar1.Refresh()
			Me.Refresh()
			' The graph configuration and the web pages are uploaded only when the web server is
			' enabled; page1 to pageN.html must already exist from GenerateWebInterfaceFiles, one
			' for each page.
			sftp.ChangeDirectory("/opt/helpermonkeys/http/ui/graphs")
			sftp.UploadFile(New MemoryStream(z.ToArray), "config.json", True, Nothing)

			'Other files
			sftp.ChangeDirectory("/opt/helpermonkeys/http/ui")

			sa = File.OpenRead(p.Filename & "_Files\WebUI\generated.css")
			sftp.UploadFile(sa, "generated.css", True, Nothing)
			sa.Dispose()
			sa = File.OpenRead(p.Filename & "_Files\WebUI\index.html")
			sftp.UploadFile(sa, "index.html", True, Nothing)
			sa.Dispose()
			For i As Integer = 1 To p.Pages.Count
				sa = File.OpenRead(p.Filename & "_Files\WebUI\page" & i.ToString & ".html")
				sftp.UploadFile(sa, "page" & i.ToString & ".html", True, Nothing)
				sa.Dispose()
			Next

			sftp.ChangeDirectory("/opt/helpermonkeys/http/ui/files")

			sa = File.OpenRead(p.Filename & "_Files\" & p.Name & ".dc7")
			sftp.UploadFile(sa, p.Name & ".dc7", True, Nothing)
			sa.Dispose()

			sa = File.OpenRead(p.Filename & "_Files\defaultsound.wav")
			sftp.UploadFile(sa, "defaultsound.wav", True, Nothing)
			sa.Dispose()
			sa = File.OpenRead(p.Filename & "_Files\Generic_Image_Error.png")
			sftp.UploadFile(sa, "Generic_Image_Error.png", True, Nothing)
			sa.Dispose()

			If chkUploadWebFiles.Checked = True Then

				Dim ms As MemoryStream
				lblProgress.Text = rm.GetString("String532")
				ProgressBar1.Value = 55
				Me.Refresh()
				For Each lpage As clsPage In p.Pages
					If lpage.Landscape_Image_Filename <> "" Then
						ms = GetWebInterfaceImageFileStream(p.Filename & "_Files\", lpage.Landscape_Image_Filename, p)

						If ms Is Nothing = False Then
							lblProgress.Text = rm.GetString("String532") & lpage.Landscape_Image_Filename
							ProgressBar1.Value = ProgressBar1.Value + 1
							If ProgressBar1.Value > 80 Then ProgressBar1.Value = 80
							Me.Refresh()

							' The last three characters of the name decide the upload. For DCI or
							' DI1 to DI9 the converted stream is uploaded under the same name
							' ending in PNG and the original file too, so logo.DI3 gives logo.PNG
							' and logo.DI3. Any other name uploads only the stream under its own
							' name.
							Dim filecode As String = lpage.Landscape_Image_Filename.Substring(lpage.Landscape_Image_Filename.Length - 3, 3).ToUpper

							If filecode = "DCI" OrElse filecode = "DI1" OrElse filecode = "DI2" OrElse filecode = "DI3" OrElse filecode = "DI4" OrElse filecode = "DI5" OrElse filecode = "DI6" OrElse filecode = "DI7" OrElse filecode = "DI8" OrElse filecode = "DI9" Then
								sftp.UploadFile(ms, lpage.Landscape_Image_Filename.Substring(0, lpage.Landscape_Image_Filename.Length - 3) & "PNG", True, Nothing)
								sa = File.OpenRead(p.Filename & "_Files\" & lpage.Landscape_Image_Filename)
								sftp.UploadFile(sa, lpage.Landscape_Image_Filename, True, Nothing)
								sa.Dispose()
							Else
								sftp.UploadFile(ms, lpage.Landscape_Image_Filename, True, Nothing)
							End If
							ms.Dispose()
						End If
					End If

					If lpage.Portrait_Image_Filename <> "" Then
						ms = GetWebInterfaceImageFileStream(p.Filename & "_Files\", lpage.Portrait_Image_Filename, p)

						If ms Is Nothing = False Then
							lblProgress.Text = rm.GetString("String532") & lpage.Portrait_Image_Filename
							ProgressBar1.Value = ProgressBar1.Value + 1
							If ProgressBar1.Value > 80 Then ProgressBar1.Value = 80
							Me.Refresh()

							Dim filecode As String = lpage.Portrait_Image_Filename.Substring(lpage.Portrait_Image_Filename.Length - 3, 3).ToUpper

							If filecode = "DCI" OrElse filecode = "DI1" OrElse filecode = "DI2" OrElse filecode = "DI3" OrElse filecode = "DI4" OrElse filecode = "DI5" OrElse filecode = "DI6" OrElse filecode = "DI7" OrElse filecode = "DI8" OrElse filecode = "DI9" Then
								sftp.UploadFile(ms, lpage.Portrait_Image_Filename.Substring(0, lpage.Portrait_Image_Filename.Length - 3) & "PNG", True, Nothing)
								sa = File.OpenRead(p.Filename & "_Files\" & lpage.Portrait_Image_Filename)
								sftp.UploadFile(sa, lpage.Portrait_Image_Filename, True, Nothing)
								sa.Dispose()
							Else
								sftp.UploadFile(ms, lpage.Portrait_Image_Filename, True, Nothing)
							End If
							ms.Dispose()
						End If
					End If

					' Only buttons, images and gauges are scanned, and both their normal and
					' selected images are uploaded with the same extension rule used for page
					' backgrounds.
					For Each o As clsPageObject In lpage.Objects
						If o.ObjectType = PageObjectType.Object_Button Or o.ObjectType = PageObjectType.Object_Image Or o.ObjectType = PageObjectType.Object_Gauge Then
							If o.Image_Filename <> "" Then
								ms = GetWebInterfaceImageFileStream(p.Filename & "_Files\", o.Image_Filename, p)

								If ms Is Nothing = False Then
									lblProgress.Text = rm.GetString("String532") & o.Image_Filename
									ProgressBar1.Value = ProgressBar1.Value + 1
									If ProgressBar1.Value > 80 Then ProgressBar1.Value = 80
									Me.Refresh()

									Dim filecode As String = o.Image_Filename.Substring(o.Image_Filename.Length - 3, 3).ToUpper

									If filecode = "DCI" OrElse filecode = "DI1" OrElse filecode = "DI2" OrElse filecode = "DI3" OrElse filecode = "DI4" OrElse filecode = "DI5" OrElse filecode = "DI6" OrElse filecode = "DI7" OrElse filecode = "DI8" OrElse filecode = "DI9" Then
										sftp.UploadFile(ms, o.Image_Filename.Substring(0, o.Image_Filename.Length - 3) & "PNG", True, Nothing)
										sa = File.OpenRead(p.Filename & "_Files\" & o.Image_Filename)
										sftp.UploadFile(sa, o.Image_Filename, True, Nothing)
										sa.Dispose()
									Else
										sftp.UploadFile(ms, o.Image_Filename, True, Nothing)
									End If
									ms.Dispose()
								End If
							End If

							If o.SelectedImage_Filename <> "" Then
								ms = GetWebInterfaceImageFileStream(p.Filename & "_Files\", o.SelectedImage_Filename, p)

								If ms Is Nothing = False Then
									lblProgress.Text = rm.GetString("String532") & o.SelectedImage_Filename
									ProgressBar1.Value = ProgressBar1.Value + 1
									If ProgressBar1.Value > 80 Then ProgressBar1.Value = 80
									Me.Refresh()

									Dim filecode As String = o.SelectedImage_Filename.Substring(o.SelectedImage_Filename.Length - 3, 3).ToUpper

									If filecode = "DCI" OrElse filecode = "DI1" OrElse filecode = "DI2" OrElse filecode = "DI3" OrElse filecode = "DI4" OrElse filecode = "DI5" OrElse filecode = "DI6" OrElse filecode = "DI7" OrElse filecode = "DI8" OrElse filecode = "DI9" Then
										sftp.UploadFile(ms, o.SelectedImage_Filename.Substring(0, o.SelectedImage_Filename.Length - 3) & "PNG", True, Nothing)
										sa = File.OpenRead(p.Filename & "_Files\" & o.SelectedImage_Filename)
										sftp.UploadFile(sa, o.SelectedImage_Filename, True, Nothing)
										sa.Dispose()
									Else
										sftp.UploadFile(ms, o.SelectedImage_Filename, True, Nothing)
									End If
									ms.Dispose()
								End If
							End If
						End If
					Next
				Next

			End If
		End If


		'Upload the Centro Database
		sftp.ChangeDirectory("/opt/helpermonkeys/backup")

		' The .bak file stored next to the project file is uploaded under the fixed name
		' project.bak.
		sa = File.OpenRead(p.Filename & ".bak")
		lblProgress.Text = rm.GetString("String533")

		ProgressBar1.Value = ProgressBar1.Value + 1
		If ProgressBar1.Value >= 90 Then ProgressBar1.Value = 90
		Me.Refresh()

		sftp.UploadFile(sa, "project.bak", True, Nothing)
		sa.Dispose()

		Dim sshc As New SshClient(IPAddress, sshPort, "centro", GetCentroPWD(False) & sshPassword)
		connectSuccessful = False

		Try
			sshc.Connect()
			connectSuccessful = True
		Catch ex As Exception
		End Try

		' If SSH fails, the SFTP session is closed and the progress controls are reset; the files
		' uploaded so far stay on the processor.
		If connectSuccessful = False Then
			sftp.Disconnect()
			sftp.Dispose()
			MessageBox.Show(rm.GetString("String499"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
			lblProgress.Visible = False
			lblProgress.Text = rm.GetString("String521")
			ProgressBar1.Visible = False
			ProgressBar1.Value = 0
			Exit Sub
		End If

		sftp.Disconnect()
		sftp.Dispose()

		lblProgress.Text = rm.GetString("String534")

		ProgressBar1.Value = 95
		ProgressBar1.Refresh()
		Me.Refresh()

		If chkTime.Checked = True Then
			' The processor clock is set to this PC's local time, and the command output is not
			' checked.
			Dim cmd2 As SshCommand = sshc.CreateCommand("sudo timedatectl set-time """ & System.DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & """")
			cmd2.CommandTimeout = TimeSpan.FromSeconds(20)
			Dim result As String = cmd2.Execute
			cmd2.Dispose()
			System.Threading.Thread.Sleep(500)
		End If
		System.Threading.Thread.Sleep(2000)
		' The fixed pauses give each command time to finish; the media player is stopped and the
		' access file removed before the runtime is force-killed, as the last step after all files
		' are in place. Command results are read but not checked.
		Dim cmd4 As SshCommand = sshc.CreateCommand("sudo killall -SIGTERM omxplayer.bin")
		cmd4.CommandTimeout = TimeSpan.FromSeconds(20)
		Dim result4 As String = cmd4.Execute
		cmd4.Dispose()
		System.Threading.Thread.Sleep(500)

		Dim cmd6 As SshCommand = sshc.CreateCommand("rm /opt/helpermonkeys/mongoose_acc.txt")
		cmd6.CommandTimeout = TimeSpan.FromSeconds(10)
		Dim result6 As String = cmd6.Execute
		cmd6.Dispose()
		System.Threading.Thread.Sleep(4000)

		Dim cmd7 As SshCommand = sshc.CreateCommand("sudo killall -SIGKILL helpermonkeys")
		cmd7.CommandTimeout = TimeSpan.FromSeconds(20)
		Dim result7 As String = cmd7.Execute
		cmd7.Dispose()

		System.Threading.Thread.Sleep(1000)
		sshc.Disconnect()
		sshc.Dispose()

		lblProgress.Text = rm.GetString("String535")

		ProgressBar1.Value = 100
		MessageBox.Show(rm.GetString("String535"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)

		' The controls are reset after the call to Close returns, so they are left in their idle
		' state.
		Me.Close()

		lblProgress.Visible = False
		lblProgress.Text = rm.GetString("String521")
		ProgressBar1.Visible = False
		ProgressBar1.Value = 0

	End Sub

	Private Sub chkManualIPAddress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub

	''' <summary>
	''' Enables the web credential controls together with the web server option and stores the
	''' choice on the selected device, so it is saved with the project and restored the next time
	''' that processor is chosen.
	''' </summary>
	Private Sub chkEnableWebServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableWebServer.CheckedChanged
		If chkEnableWebServer.Checked = True Then
			Label4.Enabled = True
			Label5.Enabled = True
			txtUsername.Enabled = True
			txtPassword.Enabled = True
			chkUploadWebFiles.Enabled = True
		Else
			Label4.Enabled = False
			Label5.Enabled = False
			txtUsername.Enabled = False
			txtPassword.Enabled = False
			chkUploadWebFiles.Enabled = False
		End If

		For Each d As clsDevice In p.Devices
			If d.Name = cboProcessor.Text Then
				If chkEnableWebServer.Checked = True Then
					d.ProcessorEnableWebServer = True
				Else
					d.ProcessorEnableWebServer = False
				End If
				Exit Sub
			End If
		Next

	End Sub

	''' <summary>
	''' Copies the chosen device's stored settings into the controls; each assignment fires the
	''' matching change handler, which writes the same value straight back to the device.
	''' </summary>
	Private Sub cboProcessor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProcessor.SelectedIndexChanged
		For Each d As clsDevice In p.Devices
			If d.Name = cboProcessor.Text Then
				txtUsername.Text = d.ProcessorWebUsername
				txtPassword.Text = d.ProcessorWebPassword

				txtRemoteIPAddress.Text = d.RemoteIPAddress
				numPort22.Value = d.ProcessorRemoteSSHPort
				numPort5000.Value = d.RemotePort

				lblProjectLocation.Text = rm.GetString("String546") & " http://" & d.IPAddress & ":8080/files/project"

				If d.ProcessorEnableWebServer = True Then
					chkEnableWebServer.Checked = True
				Else
					chkEnableWebServer.Checked = False
				End If

				If d.ProcessorEnableCustomHDMIOutput = True Then
					chkEnableCustomBackgrounds.Checked = True
				Else
					chkEnableCustomBackgrounds.Checked = False
				End If

				Exit Sub
			End If
		Next
	End Sub

	''' <summary>
	''' Every keystroke is stored on the selected device, so the credentials persist without any
	''' separate save step.
	''' </summary>
	Private Sub txtUsername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsername.TextChanged
		For Each d As clsDevice In p.Devices
			If d.Name = cboProcessor.Text Then
				d.ProcessorWebUsername = txtUsername.Text
				Exit Sub
			End If
		Next
	End Sub

	Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
		For Each d As clsDevice In p.Devices
			If d.Name = cboProcessor.Text Then
				d.ProcessorWebPassword = txtPassword.Text
				Exit Sub
			End If
		Next

	End Sub

	''' <summary>
	''' Opens the additional files dialog with the device, address and SSH port the upload would
	''' use, including the remote overrides when remote upload is checked.
	''' </summary>
	Private Sub btnAdditionalFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdditionalFiles.Click
		Dim IPAddress As String = ""
		Dim port As Integer = 22
		For Each d As clsDevice In p.Devices
			If d.Name = cboProcessor.Text Then
				IPAddress = d.IPAddress

				If chkRemoteUpload.Checked = True Then
					IPAddress = txtRemoteIPAddress.Text
					port = numPort22.Value
				End If


				Dim pauf As New frmProcessorAdditionalFiles()
				pauf.theDevice = d
				pauf.IP = IPAddress
				pauf.Port = port
				pauf.ShowDialog()
				pauf.Dispose()
				Exit Sub
			End If
		Next
	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
	End Sub

	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
	End Sub


	''' <summary>
	''' Stores the custom background choice on the selected device so it is saved with the project
	''' and restored the next time that processor is chosen.
	''' </summary>
	Private Sub chkEnableCustomBackgrounds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableCustomBackgrounds.CheckedChanged
		For Each d As clsDevice In p.Devices
			If d.Name = cboProcessor.Text Then
				If chkEnableCustomBackgrounds.Checked = True Then
					d.ProcessorEnableCustomHDMIOutput = True
				Else
					d.ProcessorEnableCustomHDMIOutput = False
				End If
				Exit Sub
			End If
		Next
	End Sub

	''' <summary>
	''' Shows the remote address and port fields only while remote upload is checked; their values
	''' are read only when this box is checked.
	''' </summary>
	Private Sub chkRemoteUpload_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRemoteUpload.CheckedChanged
		Dim b As Boolean = False

		If chkRemoteUpload.Checked = True Then b = True
		Label1.Visible = b
		Label3.Visible = b
		Label6.Visible = b
		numPort22.Visible = b
		numPort5000.Visible = b
		txtRemoteIPAddress.Visible = b

	End Sub

	Private Sub numPort22_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPort22.ValueChanged
		' Ignored until setup starts, so values set while the form is built are not written into a
		' device.
		If FirstTime = True Then Exit Sub
		For Each d As clsDevice In p.Devices
			If d.Name = cboProcessor.Text Then
				d.ProcessorRemoteSSHPort = numPort22.Value
				Exit Sub
			End If
		Next
	End Sub

	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub
End Class
