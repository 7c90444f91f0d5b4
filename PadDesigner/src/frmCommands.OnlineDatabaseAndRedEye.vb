' Imports commands onto Device from two sources and sends test commands. The first source is a
' networked controller's HTTP interface under /redeye, walked room by room down to each device's
' commands. The second is an online IR code database, walked manufacturer, device type, codeset,
' then codes through cascading combo boxes. Each cascade handler downloads JSON, scans it with
' IndexOf rather than a parser, and fills a combo box plus a GCDB_ list at matching indices, which
' later handlers and ImportAll read by SelectedIndex. Both import paths save Device.Commands into
' Undo first, and every import goes through AddCommandToDevice, which merges by command name.
Partial Public Class frmCommands
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports the controller's whole command set. The rooms list drives one activities fetch and
    ''' one devices fetch per room, and each device in turn drives a commands fetch, all over the
    ''' one WebClient. An exception from any nested download lands in the Catch here, so commands
    ''' already added stay on Device and the undo entry is the way back.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        Dim i As Integer

        'Add device to undo list
        Undo.UndoType = UndoTypes.CommandList
        ' Taken before any network call, so the undo entry holds the list as it stood before the
        ' import, however far the import gets.
        Undo.UndoObject = New ArrayList((From c As clsCommand In Device.Commands Select c.Copy()).ToArray())
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String861")

        Dim wc As New Net.WebClient

        'Get the list of rooms
        Dim theReply As String = "", thisRoomID As String = "", thisRoomName As String = "", checkRoomName As String = ""
        Try
            theReply = wc.DownloadString("http://" & Device.IPAddress & ":" & Device.Port.ToString & "/redeye/rooms")
            If theReply <> "" Then
                ' i starts at 0 and the loop runs while a match is found. 12 is the length of
                ' <room name=" so i + 12 is the first character of the room name, and j is its
                ' closing quote.
                i = theReply.IndexOf("<room name=""", i)
                While i > 0
                    Dim j As Integer = theReply.IndexOf("""", i + 12)
                    checkRoomName = theReply.Substring(i + 12, j - i - 12)

                    'Find the roomID
                    Dim k As Integer = theReply.IndexOf("roomId=""", j)
                    ' roomId=" is 8 characters long. The search starts at the name's closing
                    ' quote, so it takes the first roomId after this room's name.
                    Dim l As Integer = theReply.IndexOf("""", k + 8)
                    thisRoomID = theReply.Substring(k + 8, l - k - 8)

                    If thisRoomID = "-1" Or True Then
                        'Retrieve this room's activities and devices
                        GetRedEyeActivitiesCommands(checkRoomName, thisRoomID, wc)
                        GetRedEyeDevicesCommands(checkRoomName, thisRoomID, wc)
                    End If
                    ' Searching from i + 1 moves past the current match; IndexOf returns -1 when
                    ' none remain, which ends the loop.
                    i = theReply.IndexOf("<room name=""", i + 1)
                End While
                MessageBox.Show(rm.GetString("OK"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(rm.GetString("String954"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(rm.GetString("String954"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        wc.Dispose()
        ' Runs on success and on failure alike, since a failed import may still have added
        ' commands.
        RefreshCommandList()
    End Sub

    ''' <summary>
    ''' Fetches one room's activities and turns each into a launch command in the shared Activities
    ''' group. Download errors are not caught here and propagate to Button13_Click.
    ''' </summary>
    Sub GetRedEyeActivitiesCommands(ByVal CurrentRoomName As String, ByVal CurrentRoomID As String, ByRef wc As Net.WebClient)
        Dim thisCommand As clsCommand, thisActivityID As String
        Dim thisGroup As clsCommandGroup, alreadyExists As Boolean
        Dim thisActivityName As String = "", theReply As String = ""

        'Get this room's activities
        theReply = wc.DownloadString("http://" & Device.IPAddress & ":" & Device.Port.ToString & "/redeye/rooms/" & CurrentRoomID & "/activities")

        If theReply <> "" Then
            Dim m As Integer
            ' name=" is 6 characters long; activityId=" is 12 and is searched from the name's
            ' closing quote.
            m = theReply.IndexOf("name=""", m)
            While m > 0
                'Find the activity name
                Dim n As Integer = theReply.IndexOf("""", m + 6)
                thisActivityName = theReply.Substring(m + 6, n - m - 6)

                'Find the activityID
                Dim o As Integer = theReply.IndexOf("activityId=""", n)
                Dim p As Integer = theReply.IndexOf("""", o + 12)
                thisActivityID = theReply.Substring(o + 12, p - o - 12)

                'Add to the command database
                alreadyExists = False
                ' The group is created on the first activity found; every later activity, in this
                ' room or another, finds it by name.
                For Each cg As clsCommandGroup In Device.CommandGroups
                    If cg.Name = "Activities" Then
                        alreadyExists = True
                        Exit For
                    End If
                Next
                If Not alreadyExists Then
                    thisGroup = New clsCommandGroup
                    thisGroup.Name = "Activities"
                    Device.CommandGroups.Add(thisGroup)
                End If

                thisCommand = New clsCommand
                ' Activities from every room share the single Activities group. Their names are
                ' prefixed with the room ID and room name, as device commands are with their
                ' device's, so an activity named the same in another room does not overwrite this one.
                thisCommand.Group = "Activities"
                ' Visual Basic strings have no escape sequences, so \x0D\x0A is stored as eight
                ' literal characters in the command text.
                thisCommand.Command = "GET /redeye/rooms/" & CurrentRoomID & "/activities/launch?activityId=" & thisActivityID & " HTTP/1.0\x0D\x0A"
                thisCommand.Name = CurrentRoomID & "_" & CurrentRoomName & "_" & thisActivityName
                ' Overwrite is True, so importing again replaces a same-named command instead of
                ' adding a duplicate.
                AddCommandToDevice(thisCommand, Device, True)

                m = theReply.IndexOf("name=""", m + 1)
            End While
        End If
    End Sub


    ''' <summary>
    ''' Fetches one room's devices and calls GetRedEyeCommands for each, passing the device ID and
    ''' display name that form its group and command names.
    ''' </summary>
    Sub GetRedEyeDevicesCommands(ByVal CurrentRoomName As String, ByVal CurrentRoomID As String, ByRef wc As Net.WebClient)
        Dim thisDeviceID As String, thisDeviceName As String

        'Get this room's devices
        Dim theReply As String = ""
        theReply = wc.DownloadString("http://" & Device.IPAddress & ":" & Device.Port.ToString & "/redeye/rooms/" & CurrentRoomID & "/devices")

        If theReply <> "" Then
            Dim k As Integer
            k = theReply.IndexOf("displayName=""", k)
            While k > 0
                'Get this device's name
                Dim l As Integer = theReply.IndexOf("""", k + 13)
                ' displayName=" is 13 characters and deviceId=" 10; the ID taken is the first
                ' deviceId after the display name's closing quote.
                Dim m As Integer = theReply.IndexOf("deviceId=""", l)
                Dim n As Integer = theReply.IndexOf("""", m + 10)
                thisDeviceID = theReply.Substring(m + 10, n - m - 10)
                thisDeviceName = theReply.Substring(k + 13, l - k - 13)

                'Get this device's commands
                GetRedEyeCommands(CurrentRoomName, CurrentRoomID, thisDeviceName, thisDeviceID, wc)
                k = theReply.IndexOf("displayName=""", k + 1)
            End While
        End If
    End Sub

    ''' <summary>
    ''' Adds one send command per commandId in the device's commands reply, plus one sendToggle
    ''' command per toggle value. Example: device 7 named TV with command Power gives group 7_TV and
    ''' command 7_TV_Power, and a toggle value On adds 7_TV_Power_Toggle_On.
    ''' </summary>
    Sub GetRedEyeCommands(ByVal CurrentRoomName As String, ByVal CurrentRoomID As String, ByVal CurrentDeviceName As String, ByVal CurrentDeviceID As String, ByRef wc As Net.WebClient)
        Dim theReply As String = "", thisCommand As clsCommand, thisCommandName As String, thisCommandID As String
        Dim thisGroup As clsCommandGroup, alreadyExists As Boolean
        Dim i As Integer, j As Integer, thisActivityName As String, nextCommandTag As Integer

        'Make sure this device's command group exists
        alreadyExists = False
        For Each cg As clsCommandGroup In Device.CommandGroups
            If cg.Name = CurrentDeviceID & "_" & CurrentDeviceName Then
                alreadyExists = True
                Exit For
            End If
        Next
        If Not alreadyExists Then
            thisGroup = New clsCommandGroup
            thisGroup.Name = CurrentDeviceID & "_" & CurrentDeviceName
            Device.CommandGroups.Add(thisGroup)
        End If

        ' The group is created before this download, so it stays on Device even when the reply is
        ' empty or the download throws.
        theReply = wc.DownloadString("http://" & Device.IPAddress & ":" & Device.Port.ToString & "/redeye/rooms/" & CurrentRoomID & "/devices/" & CurrentDeviceID & "/commands")

        If theReply <> "" Then
            Dim k As Integer, ActivityID As Integer
            ' commandId=" is 11 characters; the name is the first name=" (6 characters) after the
            ' ID's closing quote.
            k = theReply.IndexOf("commandId=""", k)
            While k > 0
                'Find the command ID
                j = theReply.IndexOf("""", k + 11)
                thisCommandID = theReply.Substring(k + 11, j - k - 11)

                'Find the command name
                i = theReply.IndexOf("name=""", j)
                ' ActivityID here holds the index of the name's closing quote; it bounds the
                ' toggles search and is then reused for each toggle value's closing quote.
                ActivityID = theReply.IndexOf("""", i + 6)
                thisCommandName = theReply.Substring(i + 6, ActivityID - i - 6)

                'Add to the command database
                thisCommand = New clsCommand
                thisCommand.Group = CurrentDeviceID & "_" & CurrentDeviceName
                thisCommand.Command = "GET /redeye/rooms/" & CurrentRoomID & "/devices/" & CurrentDeviceID & "/commands/send?commandId=" & thisCommandID & " HTTP/1.0\x0D\x0A"
                thisCommand.Name = CurrentDeviceID & "_" & CurrentDeviceName & "_" & thisCommandName
                AddCommandToDevice(thisCommand, Device, True)

                'Find any 'toggling' options
                If theReply.IndexOf("toggles=""yes""", k + 1, ActivityID - k) > 0 Then
                    'Find the next command tag so that we don't overflow
                    nextCommandTag = theReply.IndexOf("</command>", k)

                    'Find all toggle values between [k] and nextCommandTag
                    i = theReply.IndexOf("<toggleValue name=""", i + 1)
                    ' toggles="yes" is only looked for within ActivityID - k characters from k +
                    ' 1: with k = 100 and ActivityID = 140, positions 101 to 140, between
                    ' commandId and the name's end. Toggle values are then read from after the
                    ' name up to the next </command>. If no </command> follows, nextCommandTag is
                    ' -1 and the loop does not run. <toggleValue name=" is 19 characters.
                    While i > 0 And i < nextCommandTag
                        'Find the toggleValue name
                        ActivityID = theReply.IndexOf("""", i + 19)
                        thisActivityName = theReply.Substring(i + 19, ActivityID - i - 19)

                        'Add to the command database
                        thisCommand = New clsCommand
                        thisCommand.Group = CurrentDeviceID & "_" & CurrentDeviceName
                        ' The value name and command ID go into the query string exactly as they
                        ' appear in the reply.
                        thisCommand.Command = "GET /redeye/rooms/" & CurrentRoomID & "/devices/" & CurrentDeviceID & "/commands/sendToggle?toggleValueName=" & thisActivityName & "&commandId=" & thisCommandID & " HTTP/1.0\x0D\x0A"
                        thisCommand.Name = CurrentDeviceID & "_" & CurrentDeviceName & "_" & thisCommandName & "_Toggle_" & thisActivityName
                        AddCommandToDevice(thisCommand, Device, True)
                        i = theReply.IndexOf("<toggleValue name=""", i + 1)
                    End While
                End If

                ' Advances past the current commandId; -1 ends the loop.
                k = theReply.IndexOf("commandId=""", k + 1)
            End While
        End If
    End Sub

    ''' <summary>
    ''' Merges by exact Name. On the first same-named command with Overwrite True, every listed
    ''' field except Name is copied from theCommand and True is returned. With Overwrite False it
    ''' returns False and leaves the device unchanged. With no match, theCommand itself is appended
    ''' and True returned.
    ''' </summary>
    Function AddCommandToDevice(ByRef theCommand As clsCommand, ByRef theDevice As clsDevice, ByVal Overwrite As Boolean) As Boolean
        'Add [theCommand] to [theDevice]
        'Set [Overwrite] to true and this command will overwrite any similarly named command
        For Each cmd As clsCommand In theDevice.Commands
            If cmd.Name = theCommand.Name Then
                'Use [Overwrite] to decide whether to add this command
                If Overwrite Then
                    'Simply copy the data over and return
                    cmd.DatabaseCode = theCommand.DatabaseCode
                    cmd.DatabaseFormat = theCommand.DatabaseFormat
                    cmd.DatabaseModule = theCommand.DatabaseModule
                    cmd.DatabaseRepeat = theCommand.DatabaseRepeat
                    cmd.DatabaseToggle = theCommand.DatabaseToggle
                    cmd.Group = theCommand.Group
                    cmd.Terminator = theCommand.Terminator
                    cmd.Command = theCommand.Command
                    Return True
                Else
                    Return False
                End If
            End If
        Next
        'If we got here then we need to add the command to the device
        theDevice.Commands.Add(theCommand)
        Return True
    End Function



    ''' <summary>
    ''' Clears every list below the manufacturer first, so each combo and its GCDB_ key list stay
    ''' the same length and index. Any download error leaves theReply empty, which shows the failure
    ''' status and brings back the Connect button.
    ''' </summary>
    Private Sub cboManufacturer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboManufacturer.SelectedIndexChanged
        cboDeviceType.Items.Clear()
        cboCodeset.Items.Clear()
        cboCodes.Items.Clear()
        GCDB_DeviceTypes.Clear()
        GCDB_Codesets.Clear()
        GCDB_Codes.Clear()
        If cboManufacturer.Items.Count = 0 Then Exit Sub

        radOnlineDatabase.Text = rm.GetString("String901")

        Dim wc As New Net.WebClient
        Dim theReply As String = ""
        Try
            ' The manufacturer key is looked up at the combo's selected index, so
            ' GCDB_Manufacturers must hold its keys in the same order as cboManufacturer's items.
            theReply = wc.DownloadString("http://irdatabase.globalcache.com/api/v1/YOUR_API_KEY/Manufacturers/" + GCDB_Manufacturers(cboManufacturer.SelectedIndex) + "/devicetypes")
            wc.Dispose()
        Catch ex As Exception
            wc.Dispose()
        End Try

        If theReply = "" Then
            radOnlineDatabase.Text = rm.GetString("String902")
            radOnlineDatabase.ForeColor = Color.DarkRed
            btnConnect.Visible = True
            Exit Sub
        End If

        'OK, we've got a found some data
        Dim i As Integer, j As Integer
        ' Each pass adds one key to GCDB_DeviceTypes and one display name to cboDeviceType, in
        ' reply order. The loop ends when no "Key": follows the last value read.
        i = theReply.IndexOf("""Key"":", 0)
        While i > 0
            ' The value starts after the first quote that follows the 6 characters of "Key":,
            ' with or without a space after the colon. DeviceType below (13 characters) follows
            ' the same rule.
            i = theReply.IndexOf("""", i + 6) + 1
            j = theReply.IndexOf("""", i)
            GCDB_DeviceTypes.Add(theReply.Substring(i, j - i))
            i = theReply.IndexOf("""DeviceType"":", j)
            i = theReply.IndexOf("""", i + 13) + 1
            j = theReply.IndexOf("""", i)
            cboDeviceType.Items.Add(theReply.Substring(i, j - i))
            i = theReply.IndexOf("""Key"":", j)
        End While

        radOnlineDatabase.Text = rm.GetString("String903")
        radOnlineDatabase.ForeColor = Color.DarkGreen
    End Sub


    ''' <summary>
    ''' Only a Yes answer proceeds. The manufacturer and device type lists are cleared before
    ''' RetrieveGCDatabaseManufacturers refills them, and the button stays hidden until a later
    ''' fetch fails.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        If MessageBox.Show(rm.GetString("String955"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        cboManufacturer.Items.Clear()
        cboDeviceType.Items.Clear()
        RetrieveGCDatabaseManufacturers()
        btnConnect.Visible = False
        btnConnect.Refresh()
    End Sub

    ''' <summary>
    ''' Same pattern one level down: the URL joins the selected manufacturer and device type keys.
    ''' Clearing the codeset and code lists first keeps GCDB_Codesets and GCDB_Codes aligned with
    ''' their combos.
    ''' </summary>
    Private Sub cboDeviceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeviceType.SelectedIndexChanged
        cboCodeset.Items.Clear()
        cboCodes.Items.Clear()
        GCDB_Codesets.Clear()
        GCDB_Codes.Clear()
        If cboDeviceType.Items.Count = 0 Then Exit Sub

        radOnlineDatabase.Text = rm.GetString("String901")

        Dim wc As New Net.WebClient
        Dim theReply As String = ""
        Try
            theReply = wc.DownloadString("http://irdatabase.globalcache.com/api/v1/YOUR_API_KEY/Manufacturers/" + GCDB_Manufacturers(cboManufacturer.SelectedIndex) + "/devicetypes/" + GCDB_DeviceTypes(cboDeviceType.SelectedIndex) + "/codesets")
            wc.Dispose()
        Catch ex As Exception
            wc.Dispose()
        End Try

        If theReply = "" Then
            radOnlineDatabase.Text = rm.GetString("String902")
            radOnlineDatabase.ForeColor = Color.DarkRed
            btnConnect.Visible = True
            Exit Sub
        End If

        'OK, we've got a found some data
        Dim i As Integer, j As Integer
        i = theReply.IndexOf("""Key"":", 0)
        While i > 0
            ' "Codeset": is 10 characters long, and its value is found as the key's is. The key
            ' and the display name are added in step, which keeps both lists at the same index.
            i = theReply.IndexOf("""", i + 6) + 1
            j = theReply.IndexOf("""", i)
            GCDB_Codesets.Add(theReply.Substring(i, j - i))
            i = theReply.IndexOf("""Codeset"":", j)
            i = theReply.IndexOf("""", i + 10) + 1
            j = theReply.IndexOf("""", i)
            cboCodeset.Items.Add(theReply.Substring(i, j - i))
            i = theReply.IndexOf("""Key"":", j)
        End While

        radOnlineDatabase.Text = rm.GetString("String903")
        radOnlineDatabase.ForeColor = Color.DarkGreen
    End Sub

    ''' <summary>
    ''' cboCodes gets an Import All Codes entry at index 0 but GCDB_Codes gets no matching entry. So
    ''' cboCodes index n pairs with GCDB_Codes(n - 1), which ImportAll relies on.
    ''' </summary>
    Private Sub cboCodeset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCodeset.SelectedIndexChanged
        cboCodes.Items.Clear()
        GCDB_Codes.Clear()
        If cboCodeset.Items.Count = 0 Then Exit Sub

        radOnlineDatabase.Text = rm.GetString("String901")

        Dim wc As New Net.WebClient
        Dim theReply As String = ""
        Try
            theReply = wc.DownloadString("http://irdatabase.globalcache.com/api/v1/YOUR_API_KEY/Manufacturers/" + GCDB_Manufacturers(cboManufacturer.SelectedIndex) + "/devicetypes/" + GCDB_DeviceTypes(cboDeviceType.SelectedIndex) + "/codesets/" + GCDB_Codesets(cboCodeset.SelectedIndex))
            wc.Dispose()
        Catch ex As Exception
            wc.Dispose()
        End Try

        If theReply = "" Then
            radOnlineDatabase.Text = rm.GetString("String902")
            radOnlineDatabase.ForeColor = Color.DarkRed
            btnConnect.Visible = True
            Exit Sub
        End If

        'OK, we've got a found some data
        Dim i As Integer, j As Integer
        i = theReply.IndexOf("""KeyName"":", 0)
        While i > 0
            i = theReply.IndexOf("""", i + 10) + 1
            j = theReply.IndexOf("""", i)
            ' Added only when the first code is found, so an empty codeset leaves cboCodes empty.
            If cboCodes.Items.Count = 0 Then cboCodes.Items.Add("Import All Codes")
            cboCodes.Items.Add(theReply.Substring(i, j - i))
            i = theReply.IndexOf("""IRCode"":", j)
            ' "KeyName": above is 10 characters long and "IRCode": 9; each value starts after the
            ' next quote, with or without a space after the colon.
            i = theReply.IndexOf("""", i + 9) + 1
            j = theReply.IndexOf("""", i)
            GCDB_Codes.Add(theReply.Substring(i, j - i))
            i = theReply.IndexOf("""KeyName"":", j)
        End While

        radOnlineDatabase.Text = rm.GetString("String903")
        radOnlineDatabase.ForeColor = Color.DarkGreen

        ' Whenever any code was found, this selects the Import All Codes entry.
        If cboCodes.Items.Count > 0 Then cboCodes.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shows either the local tree or the online cascade controls, never both. The Connect button
    ''' appears with the online controls so the manufacturer list can be fetched.
    ''' </summary>
    Private Sub radOnlineDatabase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOnlineDatabase.CheckedChanged
        If radOnlineDatabase.Checked Then
            treeDatabase.Visible = False
            lblManufacturer.Visible = True
            cboManufacturer.Visible = True
            lblDeviceType.Visible = True
            cboDeviceType.Visible = True
            lblCodeset.Visible = True
            cboCodeset.Visible = True
            lblCode.Visible = True
            cboCodes.Visible = True
            btnCodesetHelp.Visible = True
            btnConnect.Visible = True
        Else
            treeDatabase.Visible = True
            lblManufacturer.Visible = False
            cboManufacturer.Visible = False
            lblDeviceType.Visible = False
            cboDeviceType.Visible = False
            lblCodeset.Visible = False
            cboCodeset.Visible = False
            lblCode.Visible = False
            cboCodes.Visible = False
            btnCodesetHelp.Visible = False
            btnConnect.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Drives the cascade by setting SelectedIndex on each combo, whose handler refills the next
    ''' combo before the inner loop reads its Count. For each codeset of every manufacturer whose
    ''' name starts with T through Y, it builds a sendir command per code. It writes that list as a
    ''' binary-serialized ArrayList to a .dc1 file under c:\db, replacing any file of the same name.
    ''' </summary>
    Sub ImportAll()
        Dim bfCommands As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim fileStreamOutput As System.IO.FileStream
        Dim c As clsCommand, Commands As New ArrayList, i As Integer, manufacturer As String, j As Integer, k As Integer
        For k = 0 To cboManufacturer.Items.Count - 1
            If cboManufacturer.Items(k).ToString.Substring(0, 1).ToUpper = "T" Or cboManufacturer.Items(k).ToString.Substring(0, 1).ToUpper = "U" Or cboManufacturer.Items(k).ToString.Substring(0, 1).ToUpper = "V" Or cboManufacturer.Items(k).ToString.Substring(0, 1).ToUpper = "W" Or cboManufacturer.Items(k).ToString.Substring(0, 1).ToUpper = "X" Or cboManufacturer.Items(k).ToString.Substring(0, 1).ToUpper = "Y" Then
                cboManufacturer.SelectedIndex = k
                For i = 0 To cboDeviceType.Items.Count - 1
                    cboDeviceType.SelectedIndex = i
                    For j = 0 To cboCodeset.Items.Count - 1
                        cboCodeset.SelectedIndex = j
                        Commands.Clear()
                        Dim l As Integer, m As Integer
                        ' Starts at 1 to skip Import All Codes and reads GCDB_Codes(l - 1) for the
                        ' same entry.
                        For l = 1 To cboCodes.Items.Count - 1
                            cboCodes.SelectedIndex = l
                            c = New clsCommand
                            manufacturer = GCDB_Codes(l - 1)
                            m = manufacturer.IndexOf(",")
                            Dim theSecondComma = manufacturer.IndexOf(",", m + 1)
                            ' Replaces the code's second field with the repeat count. With
                            ' 38000,1,1,343,... and a repeat of 3: 38000, then ,3, then text from
                            ' the second comma on, giving 38000,3,1,343,...
                            manufacturer = manufacturer.Substring(0, m) & "," & numImportRepeat.Value.ToString & manufacturer.Substring(theSecondComma)
                            ' With module 1 and port 2 the example becomes
                            ' sendir,1:2,38000,3,1,343,...
                            c.Command = "sendir," & numImportModule.Value.ToString & ":" & numImportPort.Value.ToString & "," & manufacturer
                            c.Name = cboCodes.Items(l)
                            Commands.Add(c)
                        Next
                        manufacturer = cboManufacturer.Text
                        ' Slashes become spaces here and CleanFileNamePart replaces any other
                        ' invalid characters, so a name like A/V stays within one file name.
                        manufacturer = manufacturer.Replace("/", " ")
                        fileStreamOutput = New System.IO.FileStream("c:\db\" & CleanFileNamePart(manufacturer) & "_" & CleanFileNamePart(cboDeviceType.Text) & "_" & CleanFileNamePart(cboCodeset.Text) & ".dc1", IO.FileMode.Create)
                        bfCommands.Serialize(fileStreamOutput, Commands)
                        fileStreamOutput.Close()
                    Next j
                Next i
            End If
        Next k
        MessageBox.Show(rm.GetString("OK"))
    End Sub

    ''' <summary>
    ''' Replaces each character listed by Path.GetInvalidFileNameChars with a space, keeping the
    ''' length; Up:Down becomes Up Down.
    ''' </summary>
    Private Function CleanFileNamePart(ByVal thePart As String) As String
        For Each ch As Char In IO.Path.GetInvalidFileNameChars()
            thePart = thePart.Replace(ch, " "c)
        Next
        Return thePart
    End Function

    ''' <summary>
    ''' Saves the command list for undo before either import runs. It then imports from the local
    ''' database when radDatabase is checked, and from the online cascade otherwise.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        'Add device to undo list
        Undo.UndoType = UndoTypes.CommandList
        Undo.UndoObject = New ArrayList((From c As clsCommand In Device.Commands Select c.Copy()).ToArray())
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String956")

        If radDatabase.Checked Then
            ImportProntoDatabaseCodes()
        Else
            ImportOnlineDatabaseCodes()
        End If

    End Sub

    Private Sub btnCodesetHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCodesetHelp.Click
        MessageBox.Show(rm.GetString("String877"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cboCodes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboCodes.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' An exception from ConvertGlobalCacheToProntoRaw is treated like an empty result, shown as an
    ''' error, and leaves txtData unchanged.
    ''' </summary>
    Private Sub Button8_Click_1(sender As System.Object, e As System.EventArgs)
        'Old feature no longer needed. I'll leave the code here just in case
        Dim c As New clsIRDatabase.clsConverter
        Dim result As String = ""
        Try
            result = c.ConvertGlobalCacheToProntoRaw(txtData.Text, 1)
        Catch ex As Exception
            result = ""
        End Try
        If result <> "" Then
            txtData.Text = result
        Else
            MessageBox.Show(rm.GetString("String944"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Process.Start opens the forum address with the system's default handler; any failure is
    ''' reported in a message box instead of thrown.
    ''' </summary>
    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        Try
            Process.Start("http://www.jalnero.com/forum/viewforum.php?f=26")
        Catch ex As Exception
            MessageBox.Show(rm.GetString("String957"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Needs both command text and an IP address before sending. Processor devices get their
    ''' command built by GetProcessorCommandForApp and sent through TestProcessorCommand. For the
    ''' next device type, GetCentroCCommand wraps the text plus CommandSuffix for TCP. Any other
    ''' device sends text plus suffix over UDP or TCP as Device.UDP says.
    ''' </summary>
    Private Sub btnTestCommand_Click(sender As System.Object, e As System.EventArgs) Handles btnTestCommand.Click
        If txtData.Text = "" Then
            MessageBox.Show(rm.GetString("String958"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If

        If Device.IPAddress = "" Then
            MessageBox.Show(rm.GetString("String959"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If

        'Send the command
        If Device.DeviceType = DeviceTypes.JalneRo_Processor Then
            Dim PCode As String

            'Get the commands
            PCode = GetProcessorCommandForApp(txtData.Text, 100, Device, txtPrefix.Text & txtName.Text)

            'Send whether processor comms or recipe
            TestProcessorCommand(PCode, Device.IPAddress)
            Exit Sub
        ElseIf Device.DeviceType = DeviceTypes.JalneRo_CentroC Then
            TestTCPCommand(GetCentroCCommand(txtPrefix.Text & txtName.Text, txtData.Text & Device.CommandSuffix, Device))
        Else
            If Device.UDP Then
                TestUDPCommand(txtData.Text & Device.CommandSuffix)
            Else
                TestTCPCommand(txtData.Text & Device.CommandSuffix)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds bytes with ReplaceHexCodesInCommand from txtData plus CommandSuffix and sends them as
    ''' one datagram to the device's address and port. Success means only that Send returned without
    ''' an exception, since UDP gives no delivery confirmation.
    ''' </summary>
    Public Sub TestUDPCommand(ByVal TheCommand As String)
        Dim success As Boolean
        Dim udpClient As New Net.Sockets.UdpClient()
        Dim barrTheCommand() As Byte

        success = False
        barrTheCommand = ReplaceHexCodesInCommand(txtData.Text & Device.CommandSuffix)
        Try
            udpClient.Send(barrTheCommand, barrTheCommand.Length, Device.IPAddress, Device.Port)
            success = True
        Catch ex As Exception
        End Try

        If Not success Then
            MessageBox.Show(rm.GetString("String960"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            MessageBox.Show(rm.GetString("String961"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Closed after the message box on both paths.
        udpClient.Close()
    End Sub

End Class
