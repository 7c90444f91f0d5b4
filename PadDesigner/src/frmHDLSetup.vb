''' <summary>
''' Edits the HDL settings stored on the page object o and builds a text command from them for a
''' chosen destination. The first Activated event copies o's values into the controls. After that,
''' each control's change handler writes its value back to o, and several pairs of controls on
''' different tabs share one property of o and mirror each other. The selected tab is stored in o as
''' a 1-based function type. Destinations are kept in o as a comma-separated string of subnet-device
''' pairs and shown in lstDestination. Selecting one makes RefreshCommand pack the current tab's
''' fields into a byte array, and WrapHDLCommand turns that array into escaped text with a trailing
''' checksum.
''' </summary>
Public Class frmHDLSetup
    ''' <summary>
    ''' Stays True until the first Activated event. Until then every change handler and Button3 exit
    ''' early, so control changes raised while the form is being built do not write into o or clear
    ''' the destinations.
    ''' </summary>
    Dim FirstTime As Boolean = True
    ''' <summary>
    ''' The caller must assign this before the form is first activated, because Activated reads
    ''' every setting from it and the handlers write back to it.
    ''' </summary>
    Public o As clsPageObject
    ''' <summary>
    ''' Has 256 entries, one for each value of a Byte index. WrapHDLCommand uses it as the lookup
    ''' table for its byte-at-a-time 16-bit checksum.
    ''' </summary>
    Public CRCTable() As Long = { _
        0, 4129, 8258, 12387, 16516, 20645, 24774, 28903, 33032, 37161, 41290, 45419, 49548, 53677, 57806, 61935, _
        4657, 528, 12915, 8786, 21173, 17044, 29431, 25302, 37689, 33560, 45947, 41818, 54205, 50076, 62463, 58334, _
        9314, 13379, 1056, 5121, 25830, 29895, 17572, 21637, 42346, 46411, 34088, 38153, 58862, 62927, 50604, 54669, _
        13907, 9842, 5649, 1584, 30423, 26358, 22165, 18100, 46939, 42874, 38681, 34616, 63455, 59390, 55197, 51132, _
        18628, 22757, 26758, 30887, 2112, 6241, 10242, 14371, 51660, 55789, 59790, 63919, 35144, 39273, 43274, 47403, _
        23285, 19156, 31415, 27286, 6769, 2640, 14899, 10770, 56317, 52188, 64447, 60318, 39801, 35672, 47931, 43802, _
        27814, 31879, 19684, 23749, 11298, 15363, 3168, 7233, 60846, 64911, 52716, 56781, 44330, 48395, 36200, 40265, _
        32407, 28342, 24277, 20212, 15891, 11826, 7761, 3696, 65439, 61374, 57309, 53244, 48923, 44858, 40793, 36728, _
        37256, 33193, 45514, 41451, 53516, 49453, 61774, 57711, 4224, 161, 12482, 8419, 20484, 16421, 28742, 24679, _
        33721, 37784, 41979, 46042, 49981, 54044, 58239, 62302, 689, 4752, 8947, 13010, 16949, 21012, 25207, 29270, _
        46570, 42443, 38312, 34185, 62830, 58703, 54572, 50445, 13538, 9411, 5280, 1153, 29798, 25671, 21540, 17413, _
        42971, 47098, 34713, 38840, 59231, 63358, 50973, 55100, 9939, 14066, 1681, 5808, 26199, 30326, 17941, 22068, _
        55628, 51565, 63758, 59695, 39368, 35305, 47498, 43435, 22596, 18533, 30726, 26663, 6336, 2273, 14466, 10403, _
        52093, 56156, 60223, 64286, 35833, 39896, 43963, 48026, 19061, 23124, 27191, 31254, 2801, 6864, 10931, 14994, _
        64814, 60687, 56684, 52557, 48554, 44427, 40424, 36297, 31782, 27655, 23652, 19525, 15522, 11395, 7392, 3265, _
        61215, 65342, 53085, 57212, 44955, 49082, 36825, 40952, 28183, 32310, 20053, 24180, 11923, 16050, 3793, 7920}

    Public Sub New()

        InitializeComponent()

    End Sub
    Public Sub SetFormLanguage()

    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub


    ''' <summary>
    ''' Returns text, not bytes. VB does not process backslash escapes, so the prefix and each
    ''' appended \xNN are literal characters, with every byte written as two uppercase hex digits.
    ''' The checksum covers only the command bytes, including the leading length byte, and not the
    ''' fixed prefix. Example: command {15, 3} gives the prefix, then \x0F\x03, then the checksum's
    ''' high and low bytes. The result therefore grows by four characters per command byte, plus
    ''' eight.
    ''' </summary>
    Function WrapHDLCommand(ByVal command As Byte()) As String
        Dim CRC As UInteger
        Dim CRCHigh As Byte = 0
        Dim CRCLow As Byte = 0
        Dim DighCRC As Byte = 0
        Dim i As Integer
        Dim PacketString As String

        PacketString = "\xC0\xA8\x01\x64HDLMIRACLE\xAA\xAA"

        CRCLow = 0
        CRCHigh = 0
        DighCRC = 0
        CRC = 0

        ' Each step XORs the checksum's current high byte with the next data byte to pick a table
        ' entry, then XORs the checksum, shifted left by 8, with that entry. CRC is a UInteger, so
        ' bits pushed above bit 15 stay in it, but they are never read back: both the index and
        ' the final output mask to the low 16 bits.
        For i = 0 To command.Length - 1
            DighCRC = CRC >> 8 And 255
            CRC = CRC << 8
            CRCLow = command(i)
            CRC = CRC Xor CRCTable(DighCRC Xor CRCLow)

            PacketString = PacketString & "\x" & command(i).ToString("X2")

        Next
        ' Only the low 16 bits form the result, and the high byte is emitted first.
        CRCHigh = CRC >> 8 And 255
        CRCLow = CRC And 255

        PacketString = PacketString & "\x" & CRCHigh.ToString("X2")
        PacketString = PacketString & "\x" & CRCLow.ToString("X2")

        Return PacketString

    End Function

    ''' <summary>
    ''' The body runs only on the first activation, so switching back to the form does not overwrite
    ''' edits. FirstTime is cleared before the controls are filled, so every control whose value
    ''' actually changes raises its handler. Paired controls get mirrored, o receives the same
    ''' values back, and the cboHeatingCommands handler sets the temperature field's visibility. It
    ''' also turns heating command 7 back into 0 when the channel index is 0.
    ''' </summary>
    Private Sub frmLegrandMyHomeSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstTime = True Then
            FirstTime = False
            FillInDestinations()
            Me.numSingleLightingChannel.Value = o.HDLSingleLightingChannel
            ' The relay and curtain channel fields have no property of their own and show
            ' o.HDLSingleLightingChannel. In the same way, the relay delay shows o.HDLFadeTime and
            ' the relay command shows o.HDLSwitchStatus.
            Me.numRelayChannel.Value = o.HDLSingleLightingChannel
            Me.numSingleLightingChannelLevel.Value = o.HDLSingleLightingChannelLevel
            Me.numSceneArea.Value = o.HDLArea
            Me.numSingleChannelLightingArea.Value = o.HDLArea
            Me.numSingleChannelLightingAreaChannel.Value = o.HDLAreaChannel
            Me.numScene.Value = o.HDLScene
            Me.numSaveSceneScene.Value = o.HDLScene
            Me.numSaveSceneArea.Value = o.HDLArea
            Me.numFadeTime.Value = o.HDLFadeTime
            Me.numRelayDelay.Value = o.HDLFadeTime

            Me.numSequence.Value = o.HDLSequence
            Me.numSequenceArea.Value = o.HDLSequenceArea
            Me.numSwitchID.Value = o.HDLSwitchID

            Me.cboSwitchStatus.SelectedIndex = o.HDLSwitchStatus
            Me.cboRelayCommand.SelectedIndex = o.HDLSwitchStatus
            Me.numTemperatureReadingChannel.Value = o.HDLSensorChannel
            Me.numCurtainChannel.Value = o.HDLSingleLightingChannel
            Me.cboCurtainCommand.SelectedIndex = o.HDLCurtainCommand

            Me.cboHeatingChannels.SelectedIndex = o.HDLHeatingChannel
            Me.cboHeatingCommands.SelectedIndex = o.HDLHeatingCommand
            Me.numTemperature.Value = o.HDLHeatingTemperature
            ' o.HDLFunctionType is 1-based while tab indexes start at 0. A stored value below 1,
            ' such as 0, is written back as 1 and opens the first tab.
            Dim tab As Integer = 0
            tab = o.HDLFunctionType
            If tab < 1 Then
                tab = 1
                o.HDLFunctionType = 1
            End If

            Me.TabControl1.SelectedIndex = tab - 1
        End If
    End Sub

    Private Sub frmLegrandMyHomeSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyData = Keys.Escape Then
            Close()
        End If

    End Sub

    Private Sub frmLegrandMyHomeSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Undo.Clear()
        SetFormLanguage()

    End Sub

    ''' <summary>
    ''' Clears all destinations, both in o and in the list. The click is ignored before the first
    ''' activation.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If FirstTime = True Then
            Exit Sub
        End If

        o.HDLDestinations = ""
        lstDestination.Items.Clear()

    End Sub

    ''' <summary>
    ''' Builds an entry such as "1-2" from subnet 1 and device 2 and appends it only if the same
    ''' text is not already present. On an empty string, Split yields one empty element that matches
    ''' nothing, and the empty case is handled on its own so no leading comma is written. The new
    ''' item is added without being selected, so the command text is not rebuilt here.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim newitem As String

        newitem = Me.numDestinationSubnetID.Value.ToString + "-" + Me.numDestinationDeviceID.Value.ToString

        For Each f As String In o.HDLDestinations.Split(",")
            If f = newitem Then
                Exit Sub
            End If
        Next

        If o.HDLDestinations = "" Then
            o.HDLDestinations = newitem
        Else
            o.HDLDestinations = o.HDLDestinations + "," + newitem
        End If

        lstDestination.Items.Add(newitem)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If IsNothing(lstDestination.SelectedItem) Then Exit Sub

        ' Only the first selected entry is removed. Example: "1-2,3-4,5-6" becomes "1-2,5-6".
        ' The lines below collapse a double comma and trim a comma left at either end.
        Dim parts As New List(Of String)(o.HDLDestinations.Split(","))
        parts.Remove(lstDestination.SelectedItems(0).ToString)
        o.HDLDestinations = String.Join(",", parts)
        o.HDLDestinations = o.HDLDestinations.Replace(",,", ",")

        If o.HDLDestinations.Length > 0 Then If o.HDLDestinations.Substring(o.HDLDestinations.Length - 1, 1) = "," Then o.HDLDestinations = o.HDLDestinations.Substring(0, o.HDLDestinations.Length - 1)
        If o.HDLDestinations.Length > 0 Then If o.HDLDestinations.Substring(0, 1) = "," Then o.HDLDestinations = o.HDLDestinations.Substring(1)


        ' Rebuilding the list drops the selection, so the command box keeps its last text until
        ' another entry is picked.
        FillInDestinations()


    End Sub

    ''' <summary>
    ''' Skips empty segments, so an empty string or stray commas add no blank rows.
    ''' </summary>
    Sub FillInDestinations()

        lstDestination.Items.Clear()

        For Each f As String In o.HDLDestinations.Split(",")
            If f <> "" Then
                lstDestination.Items.Add(f)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Mirrors the value into numRelayChannel. That control's handler sets this one back to the
    ''' same value, which raises no further ValueChanged, so the pair does not loop.
    ''' </summary>
    Private Sub numSingleLightingChannel_ValueChanged(sender As Object, e As EventArgs) Handles numSingleLightingChannel.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLSingleLightingChannel = Me.numSingleLightingChannel.Value
        Me.numRelayChannel.Value = Me.numSingleLightingChannel.Value

    End Sub

    Private Sub numSingleLightingChannelLevel_ValueChanged(sender As Object, e As EventArgs) Handles numSingleLightingChannelLevel.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLSingleLightingChannelLevel = Me.numSingleLightingChannelLevel.Value

    End Sub

    ''' <summary>
    ''' Stores the tab as a 1-based function type, the inverse of the mapping used on activation.
    ''' </summary>
    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLFunctionType = e.TabPageIndex + 1
    End Sub

    Private Sub TabControl1_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.TabIndexChanged

    End Sub



    ''' <summary>
    ''' numSceneArea, numSaveSceneArea and numSingleChannelLightingArea all write o.HDLArea without
    ''' updating each other. The last one edited wins, while the others keep showing older values.
    ''' </summary>
    Private Sub numSceneArea_ValueChanged(sender As Object, e As EventArgs) Handles numSceneArea.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLArea = Me.numSceneArea.Value

    End Sub

    ''' <summary>
    ''' Shares o.HDLScene with numSaveSceneScene, and neither updates the other.
    ''' </summary>
    Private Sub numScene_ValueChanged(sender As Object, e As EventArgs) Handles numScene.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLScene = Me.numScene.Value
    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click

    End Sub

    ''' <summary>
    ''' Mirrors into numRelayDelay, which writes the same o.HDLFadeTime.
    ''' </summary>
    Private Sub numFadeTime_ValueChanged(sender As Object, e As EventArgs) Handles numFadeTime.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLFadeTime = Me.numFadeTime.Value
        Me.numRelayDelay.Value = Me.numFadeTime.Value

    End Sub

    Private Sub numSequenceArea_ValueChanged(sender As Object, e As EventArgs) Handles numSequenceArea.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLSequenceArea = Me.numSequenceArea.Value
    End Sub

    Private Sub numSequence_ValueChanged(sender As Object, e As EventArgs) Handles numSequence.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLSequence = Me.numSequence.Value
    End Sub

    Private Sub numSwitchID_ValueChanged(sender As Object, e As EventArgs) Handles numSwitchID.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLSwitchID = Me.numSwitchID.Value
    End Sub

    ''' <summary>
    ''' Mirrors into cboRelayCommand, since both stand for o.HDLSwitchStatus.
    ''' </summary>
    Private Sub cboSwitchStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSwitchStatus.SelectedIndexChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLSwitchStatus = Me.cboSwitchStatus.SelectedIndex
        Me.cboRelayCommand.SelectedIndex = Me.cboSwitchStatus.SelectedIndex
    End Sub

    ''' <summary>
    ''' Clipboard.SetText rejects an empty string, so an empty command box is skipped.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If txtCommand.Text = "" Then Exit Sub
        Clipboard.SetText(txtCommand.Text)
    End Sub

    ''' <summary>
    ''' Editing a field does not rebuild txtCommand on its own. The text is regenerated here, when
    ''' the selected destination changes.
    ''' </summary>
    Private Sub lstDestination_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDestination.SelectedIndexChanged
        RefreshCommand()
    End Sub

    ''' <summary>
    ''' Packs the fields of the tab currently shown, addressed to the selected destination, into a
    ''' byte array and hands it to WrapHDLCommand. Each array element is converted to Byte, so every
    ''' control value used must lie between 0 and 255.
    ''' </summary>
    Sub RefreshCommand()
        Dim seps() As String
        Dim decSubNetID As Byte
        Dim decDeviceID As Byte
        Dim decCommand As Byte()
        Dim workstr As String
        Dim b As Byte

        If IsNothing(lstDestination.SelectedItem) Then Exit Sub

        workstr = lstDestination.SelectedItem.ToString

        ' Entries come from Button1 in the form "subnet-device", so "1-2" gives subnet 1 and
        ' device 2, each text part converted to a Byte.
        seps = workstr.Split("-")

        decSubNetID = seps(0)
        decDeviceID = seps(1)

        ' Uses the visible tab index directly. In every branch, bytes 1 to 4 are the fixed values
        ' 3, 254, 255, 254, bytes 5 and 6 vary by case, and bytes 7 and 8 carry the subnet and
        ' device.
        Select Case Me.TabControl1.SelectedIndex

            Case 0 'Single Lighting Channel
                ' The leading 15 equals this array's 13 bytes plus the 2 CRC bytes that
                ' WrapHDLCommand appends. Cases 1–5 and 7–9 keep the same sum, so changing the
                ' field count means changing the first byte.
                decCommand = New Byte() {15, 3, 254, 255, 254, 0, 49, decSubNetID, decDeviceID, Me.numSingleLightingChannel.Value, Me.numSingleLightingChannelLevel.Value, 0, Me.numFadeTime.Value}
                txtCommand.Text = WrapHDLCommand(decCommand)

            Case 1 'recall scene
                decCommand = New Byte() {13, 3, 254, 255, 254, 0, 2, decSubNetID, decDeviceID, Me.numSceneArea.Value, Me.numScene.Value}
                txtCommand.Text = WrapHDLCommand(decCommand)

            Case 2 'Sequence
                decCommand = New Byte() {13, 3, 254, 255, 254, 0, 26, decSubNetID, decDeviceID, Me.numSequenceArea.Value, Me.numSequence.Value}
                txtCommand.Text = WrapHDLCommand(decCommand)

            Case 3 'Universal Switch Status
                ' Index 0 sends 0. Any other index, including -1 when nothing is chosen, sends
                ' 255.
                If Me.cboSwitchStatus.SelectedIndex = 0 Then
                    b = 0
                Else
                    b = 255
                End If
                decCommand = New Byte() {13, 3, 254, 255, 254, 224, 28, decSubNetID, decDeviceID, Me.numSwitchID.Value, b}
                txtCommand.Text = WrapHDLCommand(decCommand)

            Case 4 'Channel Feedback
                ' Carries only the destination and no tab fields.
                decCommand = New Byte() {11, 3, 254, 255, 254, 0, 51, decSubNetID, decDeviceID}
                txtCommand.Text = WrapHDLCommand(decCommand)

            Case 5 'Relay Control
                Dim OnOff As Integer
                ' Reuses the layout of case 0, with the level fixed at 0 or 100 and numFadeTime as
                ' the last byte.
                If Me.cboRelayCommand.SelectedIndex = 0 Then
                    OnOff = 0
                Else
                    OnOff = 100
                End If
                decCommand = New Byte() {15, 3, 254, 255, 254, 0, 49, decSubNetID, decDeviceID, Me.numRelayChannel.Value, OnOff, 0, Me.numFadeTime.Value}
                txtCommand.Text = WrapHDLCommand(decCommand)

            Case 7
                decCommand = New Byte() {12, 3, 254, 255, 254, 227, 231, decSubNetID, decDeviceID, Me.numTemperatureReadingChannel.Value}
                txtCommand.Text = WrapHDLCommand(decCommand)


            Case 8
                ' The curtain command byte is the combo index itself.
                decCommand = New Byte() {13, 3, 254, 255, 254, 227, 224, decSubNetID, decDeviceID, Me.numCurtainChannel.Value, Me.cboCurtainCommand.SelectedIndex}
                txtCommand.Text = WrapHDLCommand(decCommand)

            Case 9
                Dim OnOff As Integer
                Dim commandbyte As Byte

                ' Only command index 0 yields 0. Every other command, including 7, sends 255 as
                ' the last byte.
                If Me.cboHeatingCommands.SelectedIndex = 0 Then
                    OnOff = 0
                Else
                    OnOff = 255
                End If

                ' The switch number starts as the channel index times 10, plus an offset that
                ' depends on the command. Examples: channel index 1 with command 0 or 1 gives 11.
                ' Channel index 2 with command 3 gives 23. Command 7 replaces this value with 64 +
                ' temperature + 25 × (channel − 1), so channel index 2 with temperature 20 gives
                ' 109.
                commandbyte = Me.cboHeatingChannels.SelectedIndex * 10

                Select Case cboHeatingCommands.SelectedIndex
                    Case 0, 1
                        commandbyte = commandbyte + 1
                    Case 2, 3, 4, 5, 6
                        commandbyte = commandbyte + cboHeatingCommands.SelectedIndex
                    Case 7
                        commandbyte = 64 + numTemperature.Value + 25 * (cboHeatingChannels.SelectedIndex - 1)
                End Select

                ' Uses the same type bytes and layout as case 3, with the computed number in the
                ' switch ID position.
                decCommand = New Byte() {13, 3, 254, 255, 254, 224, 28, decSubNetID, decDeviceID, commandbyte, OnOff}
                txtCommand.Text = WrapHDLCommand(decCommand)


        End Select
    End Sub


    ''' <summary>
    ''' Mirrors the value back into numSingleLightingChannel, since both write
    ''' o.HDLSingleLightingChannel.
    ''' </summary>
    Private Sub numRelayChannel_ValueChanged(sender As Object, e As EventArgs) Handles numRelayChannel.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLSingleLightingChannel = Me.numRelayChannel.Value
        Me.numSingleLightingChannel.Value = Me.numRelayChannel.Value
    End Sub

    ''' <summary>
    ''' Mirrors into numFadeTime, so both always show o.HDLFadeTime.
    ''' </summary>
    Private Sub numRelayDelay_ValueChanged(sender As Object, e As EventArgs) Handles numRelayDelay.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLFadeTime = Me.numRelayDelay.Value
        Me.numFadeTime.Value = Me.numRelayDelay.Value
    End Sub

    ''' <summary>
    ''' Mirrors into cboSwitchStatus, and setting the same index there raises no further event.
    ''' </summary>
    Private Sub cboRelayCommand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRelayCommand.SelectedIndexChanged
        If FirstTime = True Then
            Exit Sub
        End If

        o.HDLSwitchStatus = Me.cboRelayCommand.SelectedIndex
        Me.cboSwitchStatus.SelectedIndex = Me.cboRelayCommand.SelectedIndex


    End Sub

    ''' <summary>
    ''' Shares o.HDLArea with the scene-recall and single-channel area fields, without updating
    ''' them.
    ''' </summary>
    Private Sub numSaveSceneArea_ValueChanged(sender As Object, e As EventArgs) Handles numSaveSceneArea.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLArea = Me.numSaveSceneArea.Value

    End Sub

    ''' <summary>
    ''' Shares o.HDLScene with numScene, without updating it.
    ''' </summary>
    Private Sub numSaveSceneScene_ValueChanged(sender As Object, e As EventArgs) Handles numSaveSceneScene.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLScene = Me.numSaveSceneScene.Value

    End Sub



    Private Sub numSingleChannelLightingArea_ValueChanged(sender As Object, e As EventArgs) Handles numSingleChannelLightingArea.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLArea = Me.numSingleChannelLightingArea.Value

    End Sub

    Private Sub numSingleChannelLightingAreaChannel_ValueChanged(sender As Object, e As EventArgs) Handles numSingleChannelLightingAreaChannel.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLAreaChannel = Me.numSingleChannelLightingAreaChannel.Value

    End Sub

    Private Sub numTemperatureReadingChannel_ValueChanged(sender As Object, e As EventArgs) Handles numTemperatureReadingChannel.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLSensorChannel = Me.numTemperatureReadingChannel.Value
    End Sub

    ''' <summary>
    ''' Writes o.HDLSingleLightingChannel like the lighting and relay fields, but does not mirror
    ''' into them. Those fields keep their old value until the form is reopened.
    ''' </summary>
    Private Sub numCurtainChannel_ValueChanged(sender As Object, e As EventArgs) Handles numCurtainChannel.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLSingleLightingChannel = Me.numCurtainChannel.Value

    End Sub

    Private Sub cboCurtainCommand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCurtainCommand.SelectedIndexChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLCurtainCommand = Me.cboCurtainCommand.SelectedIndex
    End Sub

    Private Sub TabPage5_Click(sender As Object, e As EventArgs) Handles TabPage5.Click

    End Sub

    ''' <summary>
    ''' Channel index 0 cannot be combined with command 7. Setting the command back to 0 raises the
    ''' cboHeatingCommands handler, which then stores 0 and hides the temperature field.
    ''' </summary>
    Private Sub cboHeatingChannels_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboHeatingChannels.SelectedIndexChanged
        If FirstTime = True Then
            Exit Sub
        End If

        o.HDLHeatingChannel = Me.cboHeatingChannels.SelectedIndex
        If Me.cboHeatingChannels.SelectedIndex = 0 And Me.cboHeatingCommands.SelectedIndex = 7 Then
            Me.cboHeatingCommands.SelectedIndex = 0
        End If
    End Sub


    ''' <summary>
    ''' Rejects command 7 on channel index 0 by resetting the command to 0. That reset raises this
    ''' handler again, which stores 0 and hides the temperature controls, so the outer call exits
    ''' without storing. Otherwise the temperature field is shown only for command 7, the only
    ''' heating command in RefreshCommand that reads it.
    ''' </summary>
    Private Sub cboHeatingCommands_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboHeatingCommands.SelectedIndexChanged
        If FirstTime = True Then
            Exit Sub
        End If
        If Me.cboHeatingChannels.SelectedIndex = 0 And Me.cboHeatingCommands.SelectedIndex = 7 Then
            Me.cboHeatingCommands.SelectedIndex = 0
            Exit Sub
        End If
        o.HDLHeatingCommand = Me.cboHeatingCommands.SelectedIndex
        Select Case Me.cboHeatingCommands.SelectedIndex
            Case 7
                Me.Label38.Visible = True
                Me.numTemperature.Visible = True
            Case Else
                Me.Label38.Visible = False
                Me.numTemperature.Visible = False

        End Select

    End Sub

    ''' <summary>
    ''' Read only by heating command 7 in RefreshCommand, where 64 + temperature + 25 × (channel −
    ''' 1) has to fit in a byte.
    ''' </summary>
    Private Sub numTemperature_ValueChanged(sender As Object, e As EventArgs) Handles numTemperature.ValueChanged
        If FirstTime = True Then
            Exit Sub
        End If
        o.HDLHeatingTemperature = Me.numTemperature.Value
    End Sub
End Class
