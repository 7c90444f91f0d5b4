''' <summary>
''' A dialog for choosing a device and one of that device's command groups, with optional delay,
''' append and dependent-flag settings, whose choices the caller reads from the public Return fields
''' after it closes. The caller sets p and ShowAdvancedOptions before showing it. The first
''' activation sizes the form and fills the device list. Selecting the first device fills the group
''' list, so the two combo boxes are always filled in that order. Only Save copies the selections
''' into the Return fields, and the advanced ones only when chkAdvanced is checked.
''' </summary>
Public Class frmSelectDeviceCommandFolder
	''' <summary>
	''' Must be set before the form is first activated, because both combo boxes are filled from
	''' p.Devices.
	''' </summary>
	Public p As clsProject
	''' <summary>
	''' The Return fields keep these defaults when the dialog is closed with Button1 instead of
	''' Save.
	''' </summary>
	Public ReturnDeviceName As String = ""
	Public ReturnCommandFolder As String = ""
    Public ReturnCommandDelay As Double = 0
    Public ReturnAppendCommands As Boolean = False
    Public ReturnDependentFlag As String = ""
    Public ReturnDependentFlagValue As Boolean = True
	''' <summary>
	''' Read only on the first activation, so changing it afterwards has no effect.
	''' </summary>
	Public ShowAdvancedOptions As Boolean = False
	''' <summary>
	''' Activated fires every time the form regains focus, so this flag keeps the setup from running
	''' again and adding duplicate devices.
	''' </summary>
	Private FirstTime As Boolean = True

    Private Sub frmDisplayAdvanced_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstTime Then
            FirstTime = False
            If ShowAdvancedOptions Then
                'setup form to show advanced options
                chkAdvanced.Visible = True
                grpAdvanced.Visible = True
            Else
                'setup form to not show advanced options
                MinimumSize = New Size(Me.Width, Me.Height - 150)
                MaximumSize = MinimumSize
                Refresh()
            End If
            ' Index 0 is the choice that Save maps to True.
            cboDependantFlagValue.SelectedIndex = 0
			' Selecting the first device here raises cboCommandDevice_SelectedIndexChanged, which
			' fills the group list.
			FillinDevices()
		End If
	End Sub

	Public Sub FillinDevices()
		For Each d As clsDevice In p.Devices
			' A device is listed only if it is not deleted and has at least one command, so
			' selecting it always yields at least one group.
			If Not d.Deleted AndAlso d.Commands.Count > 0 Then cboCommandDevice.Items.Add(d.Name)
		Next
		' With no devices nothing is selected, and the group list stays empty.
		If cboCommandDevice.Items.Count > 0 Then cboCommandDevice.SelectedIndex = 0
	End Sub

	Public Sub SetFormLanguage()
		Text = rm.GetString("String564")
		Label2.Text = rm.GetString("String565")
		Label3.Text = rm.GetString("Device")
		Label5.Text = rm.GetString("String566")
	End Sub

    Private Sub frmDisplayAdvanced_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Undo.Clear()
        SetFormLanguage()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' SelectedItem is Nothing when nothing is selected, so the returned name can then be
        ' Nothing rather than an empty string.
        ReturnDeviceName = cboCommandDevice.SelectedItem
        ReturnCommandFolder = cboCommandFolder.SelectedItem
        If chkAdvanced.Checked Then
            ReturnCommandDelay = Convert.ToDouble(delayInput.Value)
            ReturnAppendCommands = chkAppendCommands.Checked
            ReturnDependentFlag = butDependantFlags.Text
            ' Index 0 gives True and any other index gives False.
            If cboDependantFlagValue.SelectedIndex = 0 Then
                ReturnDependentFlagValue = True
            Else
                ReturnDependentFlagValue = False
            End If
        End If
        Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

    Private Sub cboCommandFolder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCommandFolder.SelectedIndexChanged

    End Sub

    Private Sub cboCommandDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCommandDevice.SelectedIndexChanged
        Dim found As Boolean

        ' Cleared first so groups from the previously selected device never remain.
        cboCommandFolder.Items.Clear()

        If cboCommandDevice.SelectedIndex = -1 Then Exit Sub

        For Each d As clsDevice In p.Devices
            ' Only the first non-deleted device with this name is used, because of the Exit For
            ' below.
            If Not d.Deleted And d.Name = cboCommandDevice.Text Then
                For Each c As clsCommand In d.Commands
                    ' found means the group is not listed yet; for commands in groups A, B, A the
                    ' list becomes A, B.
                    found = True
                    For n As Integer = 0 To cboCommandFolder.Items.Count - 1
                        If cboCommandFolder.Items(n) = c.Group Then
                            found = False
                            Exit For
                        End If
                    Next
                    If found Then cboCommandFolder.Items.Add(c.Group)
                Next
                Exit For
            End If
        Next
        ' This assumes at least one group was added, which holds for the devices FillinDevices
        ' lists.
        cboCommandFolder.SelectedIndex = 0
    End Sub

    Private Sub chkAdvanced_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAdvanced.CheckedChanged
        ' Enables or disables all advanced controls together; Save reads them only while this box
        ' is checked.
        If chkAdvanced.Checked Then
            Label4.Enabled = True
            Label6.Enabled = True
            Label7.Enabled = True
            chkAppendCommands.Enabled = True
            butDependantFlags.Enabled = True
            delayInput.Enabled = True
            Label1.Enabled = True
            cboDependantFlagValue.Enabled = True
        Else
            Label4.Enabled = False
            Label6.Enabled = False
            Label7.Enabled = False
            chkAppendCommands.Enabled = False
            butDependantFlags.Enabled = False
            delayInput.Enabled = False
            Label1.Enabled = False
            cboDependantFlagValue.Enabled = False
        End If
    End Sub

    Private Sub butDependantFlags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDependantFlags.Click
        Dim setflag As New frmFlagSetup
        ' The flag picker is given the current project from Projects, not p.
        setflag.p = Projects(CurrentProjectID)
        setflag.FlagSelection = True
        setflag.SelectedFlag = butDependantFlags.Text
        setflag.DefaultSelection = "None"
        SetFlagWindowDefaults(setflag)
        setflag.ShowDialog()
        ' An empty selection leaves the current flag text unchanged.
        If setflag.SelectedFlag <> "" Then
            butDependantFlags.Text = setflag.SelectedFlag
            ToolTip1.SetToolTip(butDependantFlags, setflag.SelectedFlag)
        End If
        setflag.Dispose()
    End Sub

    Private Sub butDependantFlags_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDependantFlags.TextChanged
        ' With no dependent flag there is no value to test, so the True/False chooser is hidden.
        If butDependantFlags.Text = "None" Then
            Label1.Visible = False
            cboDependantFlagValue.Visible = False
        Else
            Label1.Visible = True
            cboDependantFlagValue.Visible = True
        End If
    End Sub
End Class
