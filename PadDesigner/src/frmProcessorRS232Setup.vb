Imports System.Resources
Public Class frmProcessorRS232Setup
    ''' <summary>
    ''' Device whose ComPortSettings entries this form edits. It must be assigned before the form is
    ''' shown, and it needs entries at indexes 0 to 3, one for each of the four ports.
    ''' </summary>
    Public d As clsDevice
    ''' <summary>
    ''' Activated fires every time the form regains focus, for example after a feedback or link
    ''' dialog closes. This flag limits the control fill-in to the first activation, so later
    ''' activations do not overwrite what the user has changed.
    ''' </summary>
    Private FirstTime As Boolean = True
    ''' <summary>
    ''' Copies the four port settings into their control rows. The change handlers further down may
    ''' fire during these assignments, but they only write the same values back into the same
    ''' entries.
    ''' </summary>
    Private Sub frmProcessorRS232Setup_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstTime Then
            FirstTime = False
            Dim acs As clsComPortSettings
            ' Port index 0 feeds the COM1 row of controls. Indexes 1, 2 and 3 feed COM2 to COM4 in
            ' the blocks below.
            acs = d.ComPortSettings(0)
            Me.cboCOM1Baudrate.Text = acs.Baudrate
            Me.cboCOM1Settings.Text = acs.Settings
            Me.txtCom1Name.Text = acs.Name
            Me.chkCom1FlowControl.Checked = acs.FlowControl
            Me.chkCom1DTR.Checked = acs.DTR
            Me.chkCom1RTS.Checked = acs.RTS
            Me.txtCom1CommandSuffix.Text = acs.DefaultCommandSuffix
            ' This line can only tick the box, never clear it. A port whose component list is
            ' empty leaves the checkbox in its existing state. Ticking it fires
            ' chkCom1EnableDriver_CheckedChanged, which enables that port's driver button.
            If acs.CentroDriverComponents.Count > 0 Then Me.chkCom1EnableDriver.Checked = True


            acs = d.ComPortSettings(1)
            Me.cboCOM2Baudrate.Text = acs.Baudrate
            Me.cboCOM2Settings.Text = acs.Settings
            Me.txtCom2Name.Text = acs.Name
            Me.chkCom2FlowControl.Checked = acs.FlowControl
            Me.chkCom2DTR.Checked = acs.DTR
            Me.chkCom2RTS.Checked = acs.RTS
            Me.txtCom2CommandSuffix.Text = acs.DefaultCommandSuffix
            If acs.CentroDriverComponents.Count > 0 Then Me.chkCom2EnableDriver.Checked = True

            acs = d.ComPortSettings(2)
            Me.cboCOM3Baudrate.Text = acs.Baudrate
            Me.cboCOM3Settings.Text = acs.Settings
            Me.txtCom3Name.Text = acs.Name
            Me.chkCom3FlowControl.Checked = acs.FlowControl
            Me.chkCom3DTR.Checked = acs.DTR
            Me.chkCom3RTS.Checked = acs.RTS
            Me.txtCom3CommandSuffix.Text = acs.DefaultCommandSuffix
            If acs.CentroDriverComponents.Count > 0 Then Me.chkCom3EnableDriver.Checked = True

            ' Index 3 is the highest entry the form reads, which is why d needs at least four port
            ' settings.
            acs = d.ComPortSettings(3)
            Me.cboCOM4Baudrate.Text = acs.Baudrate
            Me.cboCOM4Settings.Text = acs.Settings
            Me.txtCom4Name.Text = acs.Name
            Me.chkCom4FlowControl.Checked = acs.FlowControl
            Me.chkCom4DTR.Checked = acs.DTR
            Me.chkCom4RTS.Checked = acs.RTS
            Me.txtCom4CommandSuffix.Text = acs.DefaultCommandSuffix
            If acs.CentroDriverComponents.Count > 0 Then Me.chkCom4EnableDriver.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Closes the form on Escape only. Because the edits are already written into the port
    ''' settings, closing does not undo anything.
    ''' </summary>
    Private Sub frmProcessorRS232Setup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills every caption from the resource strings through rm. Controls repeated across the four
    ''' ports get the same string, so a wording change for one resource key changes all four.
    ''' </summary>
    Public Sub SetFormLanguage()

        Me.Text = rm.GetString("String613")
        Me.Label1.Text = rm.GetString("String613")
        ' Each port heading joins two resources with a space: String614, then the port number
        ' string N1 to N4.
        Me.label23.Text = rm.GetString("String614") & " " & rm.GetString("N1")
        Me.Label4.Text = rm.GetString("String614") & " " & rm.GetString("N2")
        Me.Label6.Text = rm.GetString("String614") & " " & rm.GetString("N3")
        Me.Label8.Text = rm.GetString("String614") & " " & rm.GetString("N4")

        ' Each of these groups of four labels gets one shared resource string, one label per port.
        Me.Label17.Text = rm.GetString("Name")
        Me.Label18.Text = rm.GetString("Name")
        Me.Label19.Text = rm.GetString("Name")
        Me.Label20.Text = rm.GetString("Name")

        Me.Label16.Text = rm.GetString("String615")
        Me.Label15.Text = rm.GetString("String615")
        Me.Label14.Text = rm.GetString("String615")
        Me.Label13.Text = rm.GetString("String615")

        Me.Label9.Text = rm.GetString("String616")
        Me.Label10.Text = rm.GetString("String616")
        Me.Label11.Text = rm.GetString("String616")
        Me.Label12.Text = rm.GetString("String616")

        Me.Label2.Text = rm.GetString("String617")
        Me.Label3.Text = rm.GetString("String617")
        Me.Label5.Text = rm.GetString("String617")
        Me.Label7.Text = rm.GetString("String617")

        Me.chkCom1FlowControl.Text = rm.GetString("String618")
        Me.chkCom2FlowControl.Text = rm.GetString("String618")
        Me.chkCom3FlowControl.Text = rm.GetString("String618")
        Me.chkCom4FlowControl.Text = rm.GetString("String618")

        Me.chkCom1RTS.Text = rm.GetString("String619")
        Me.chkCom2RTS.Text = rm.GetString("String619")
        Me.chkCom3RTS.Text = rm.GetString("String619")
        Me.chkCom4RTS.Text = rm.GetString("String619")
        Me.chkCom1DTR.Text = rm.GetString("String620")
        Me.chkCom2DTR.Text = rm.GetString("String620")
        Me.chkCom3DTR.Text = rm.GetString("String620")
        Me.chkCom4DTR.Text = rm.GetString("String620")


        ' Button1 to Button4 open the feedback dialog for ports 1 to 4, and all four share caption
        ' String621.
        Me.Button1.Text = rm.GetString("String621")
        Me.Button2.Text = rm.GetString("String621")
        Me.Button3.Text = rm.GetString("String621")
        Me.Button4.Text = rm.GetString("String621")

    End Sub

    ''' <summary>
    ''' Captions are set on Load. The values are loaded later, in the first Activated.
    ''' </summary>
    Private Sub frmProcessorRS232Setup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormLanguage()

    End Sub

    ''' <summary>
    ''' All of the handlers in this form follow this pattern. Each one writes a control's value
    ''' straight into the matching port entry, and the form has no separate apply or cancel step.
    ''' </summary>
    Private Sub cboCOM1Settings_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCOM1Settings.SelectedIndexChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(0)
        ' SelectedIndexChanged fires on a list selection, not on free typing. If the combo box
        ' allows typing, text that is only typed is not stored by this handler.
        acs.Settings = Me.cboCOM1Settings.Text
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' TextChanged runs on every keystroke, so the stored name always matches the box. The name
    ''' also appears in the feedback dialog title built in Button1_Click.
    ''' </summary>
    Private Sub txtCom1Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCom1Name.TextChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(0)
        acs.Name = Me.txtCom1Name.Text
    End Sub

    Private Sub btnFeedback1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the feedback editor modally for port index 0. It passes in the port's action
    ''' conditions and response terminator, then copies the terminator back.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frm As frmFeedback
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(0)
        frm = New frmFeedback
        ' For example, a port named "Projector" is shown as "COM 1 - Projector".
        frm.DeviceName = "COM 1 - " & acs.Name
        frm.ProjectID = CurrentProjectID
        frm.theActionConditions = acs.ActionConditions
        frm.ResponseTerminator = acs.ResponseTerminator
        frm.ShowDialog()
        ' The terminator is read back without checking how the dialog was closed. Whatever value
        ' the dialog holds when it closes is stored.
        acs.ResponseTerminator = frm.ResponseTerminator
        ' A form shown with ShowDialog is not disposed when it closes. It is disposed here, after
        ' its value has been read.
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The baud rate is stored as the combo box text, so the port keeps the same text the Activated
    ''' handler displayed.
    ''' </summary>
    Private Sub cboCOM1Baudrate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCOM1Baudrate.SelectedIndexChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(0)
        acs.Baudrate = Me.cboCOM1Baudrate.Text
    End Sub

    ''' <summary>
    ''' Flow control, DTR and RTS follow the checkbox state on every toggle, including toggles made
    ''' by the Activated fill-in.
    ''' </summary>
    Private Sub chkCom1FlowControl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom1FlowControl.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(0)
        acs.FlowControl = Me.chkCom1FlowControl.Checked
    End Sub

    Private Sub chkCom1DTR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom1DTR.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(0)
        acs.DTR = Me.chkCom1DTR.Checked
    End Sub

    Private Sub chkCom1RTS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom1RTS.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(0)
        acs.RTS = Me.chkCom1RTS.Checked
    End Sub

    ''' <summary>
    ''' Handlers from here to chkCom2RTS_CheckedChanged repeat the COM1 set for index 1.
    ''' </summary>
    Private Sub txtCom2Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCom2Name.TextChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(1)
        acs.Name = Me.txtCom2Name.Text

    End Sub

    Private Sub cboCOM2Baudrate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCOM2Baudrate.SelectedIndexChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(1)
        acs.Baudrate = Me.cboCOM2Baudrate.Text

    End Sub

    Private Sub cboCOM2Settings_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCOM2Settings.SelectedIndexChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(1)
        acs.Settings = Me.cboCOM2Settings.Text
    End Sub

    Private Sub chkCom2FlowControl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom2FlowControl.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(1)
        acs.FlowControl = Me.chkCom2FlowControl.Checked
    End Sub

    Private Sub chkCom2DTR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom2DTR.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(1)
        acs.DTR = Me.chkCom2DTR.Checked
    End Sub

    Private Sub chkCom2RTS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom2RTS.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(1)
        acs.RTS = Me.chkCom2RTS.Checked

    End Sub

    ''' <summary>
    ''' Handlers from here to chkCom3RTS_CheckedChanged repeat the COM1 set for index 2.
    ''' </summary>
    Private Sub txtCom3Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCom3Name.TextChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(2)
        acs.Name = Me.txtCom3Name.Text
    End Sub

    Private Sub cboCOM3Baudrate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCOM3Baudrate.SelectedIndexChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(2)
        acs.Baudrate = Me.cboCOM3Baudrate.Text
    End Sub

    Private Sub cboCOM3Settings_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCOM3Settings.SelectedIndexChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(2)
        acs.Settings = Me.cboCOM3Settings.Text
    End Sub

    Private Sub chkCom3FlowControl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom3FlowControl.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(2)
        acs.FlowControl = Me.chkCom3FlowControl.Checked
    End Sub

    Private Sub chkCom3DTR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom3DTR.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(2)
        acs.DTR = Me.chkCom3DTR.Checked
    End Sub

    Private Sub chkCom3RTS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom3RTS.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(2)
        acs.RTS = Me.chkCom3RTS.Checked
    End Sub

    ''' <summary>
    ''' Handlers from here to chkCom4RTS_CheckedChanged repeat the COM1 set for index 3.
    ''' </summary>
    Private Sub txtCom4Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCom4Name.TextChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(3)
        acs.Name = Me.txtCom4Name.Text
    End Sub

    Private Sub cboCOM4Baudrate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCOM4Baudrate.SelectedIndexChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(3)
        acs.Baudrate = Me.cboCOM4Baudrate.Text
    End Sub

    Private Sub cboCOM4Settings_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCOM4Settings.SelectedIndexChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(3)
        acs.Settings = Me.cboCOM4Settings.Text
    End Sub

    Private Sub chkCom4FlowControl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom4FlowControl.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(3)
        acs.FlowControl = Me.chkCom4FlowControl.Checked
    End Sub

    Private Sub chkCom4DTR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom4DTR.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(3)
        acs.DTR = Me.chkCom4DTR.Checked
    End Sub

    Private Sub chkCom4RTS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom4RTS.CheckedChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(3)
        acs.RTS = Me.chkCom4RTS.Checked
    End Sub

    ''' <summary>
    ''' Same sequence as Button1_Click, for index 1, with the title prefix "COM 2 - ".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As frmFeedback
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(1)
        frm = New frmFeedback
        frm.DeviceName = "COM 2 - " & acs.Name
        frm.ProjectID = CurrentProjectID
        frm.theActionConditions = acs.ActionConditions
        frm.ResponseTerminator = acs.ResponseTerminator
        frm.ShowDialog()
        acs.ResponseTerminator = frm.ResponseTerminator
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Same sequence as Button1_Click, for index 2, with the title prefix "COM 3 - ".
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As frmFeedback
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(2)
        frm = New frmFeedback
        frm.DeviceName = "COM 3 - " & acs.Name
        frm.ProjectID = CurrentProjectID
        frm.theActionConditions = acs.ActionConditions
        frm.ResponseTerminator = acs.ResponseTerminator
        frm.ShowDialog()
        acs.ResponseTerminator = frm.ResponseTerminator
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Same sequence as Button1_Click, for index 3, with the title prefix "COM 4 - ".
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm As frmFeedback
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(3)
        frm = New frmFeedback
        frm.DeviceName = "COM 4 - " & acs.Name
        frm.ProjectID = CurrentProjectID
        frm.theActionConditions = acs.ActionConditions
        frm.ResponseTerminator = acs.ResponseTerminator
        frm.ShowDialog()
        acs.ResponseTerminator = frm.ResponseTerminator
        frm.Dispose()
    End Sub


    ''' <summary>
    ''' Despite its name, this handler is bound to txtCom3CommandSuffix and writes to index 2.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCom3CommandSuffix.TextChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(2)
        acs.DefaultCommandSuffix = txtCom3CommandSuffix.Text
    End Sub

    ''' <summary>
    ''' The command suffix text is stored on every keystroke, like the port name.
    ''' </summary>
    Private Sub txtCom4CommandSuffix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCom4CommandSuffix.TextChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(3)
        acs.DefaultCommandSuffix = txtCom4CommandSuffix.Text
    End Sub

    Private Sub txtCom2CommandSuffix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCom2CommandSuffix.TextChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(1)
        acs.DefaultCommandSuffix = txtCom2CommandSuffix.Text
    End Sub

    ''' <summary>
    ''' COM1's suffix goes to index 0. The handlers for the four ports are listed out of port order.
    ''' </summary>
    Private Sub txtCom1CommandSuffix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCom1CommandSuffix.TextChanged
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(0)
        acs.DefaultCommandSuffix = txtCom1CommandSuffix.Text
    End Sub

    ''' <summary>
    ''' This only enables or disables the driver button. Unticking it leaves any existing driver
    ''' components on the port. The list is emptied only by the link check at the end of
    ''' DoTexecomDriver.
    ''' </summary>
    Private Sub chkCom1EnableDriver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom1EnableDriver.CheckedChanged
        If chkCom1EnableDriver.Checked Then
            btnCom1Texecom.Enabled = True
        Else
            btnCom1Texecom.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' COM2 version of the driver toggle.
    ''' </summary>
    Private Sub chkCom2EnableDriver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom2EnableDriver.CheckedChanged
        If chkCom2EnableDriver.Checked Then
            btnCom2Texecom.Enabled = True
        Else
            btnCom2Texecom.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' COM3 version of the driver toggle.
    ''' </summary>
    Private Sub chkCom3EnableDriver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom3EnableDriver.CheckedChanged
        If chkCom3EnableDriver.Checked Then
            btnCom3Texecom.Enabled = True
        Else
            btnCom3Texecom.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' COM4 version of the driver toggle.
    ''' </summary>
    Private Sub chkCom4EnableDriver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom4EnableDriver.CheckedChanged
        If chkCom4EnableDriver.Checked Then
            btnCom4Texecom.Enabled = True
        Else
            btnCom4Texecom.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the driver link setup on port index 0. The button is clickable only while
    ''' chkCom1EnableDriver is ticked.
    ''' </summary>
    Private Sub btnCom1Texecom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCom1Texecom.Click
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(0)
        DoTexecomDriver(acs)
    End Sub
    ''' <summary>
    ''' Pads the port's component list from the CentroDrivers(CentroDeviceType.TexecomAlarm) template, opens the link editor,
    ''' then drops the whole list if nothing was linked. An unused driver is therefore never kept on
    ''' the port.
    ''' </summary>
    Public Sub DoTexecomDriver(ByRef o As clsComPortSettings)

        ' Pads by position. Components the port already holds are kept as they are, and only
        ' template entries past the port's current count are added. If the port already has as
        ' many as the template, or more, nothing is added.
        If o.CentroDriverComponents.Count < CentroDrivers(CentroDeviceType.TexecomAlarm).Components.count Then
            For I As Integer = o.CentroDriverComponents.Count + 1 To CentroDrivers(CentroDeviceType.TexecomAlarm).Components.count Step 1
                Dim acdc As clsCentroDriverComponent
                acdc = CentroDrivers(CentroDeviceType.TexecomAlarm).Components.item(I - 1)
                Dim acdcNew As clsCentroDriverComponent
                ' Each added item is made with Copy(False) from the template component, not by
                ' adding the template component itself.
                acdcNew = acdc.Copy(False)
                o.CentroDriverComponents.Add(acdcNew)
            Next
        End If
        Dim frmLinks As frmCentroDriverLinks
        frmLinks = New frmCentroDriverLinks
        frmLinks.projectID = CurrentProjectID
        ' The link form receives the port's own list, so whatever it changes in those components
        ' is what the check below inspects.
        frmLinks.theComponents = o.CentroDriverComponents
        ' Blocks until the link editor closes. The keep-or-drop decision below depends on the
        ' links set there.
        frmLinks.ShowDialog()
        frmLinks.Dispose()
        ' One component with an assigned variable is enough to keep the whole list. The loop stops
        ' at the first one found.
        Dim bLinks As Boolean = False
        For Each adc As clsCentroDriverComponent In o.CentroDriverComponents
            If adc.AssignedVariable <> "" Then
                bLinks = True
                Exit For
            End If
        Next

        If bLinks = False Then
            ' After clearing, the port holds no components, but the enable checkbox stays ticked
            ' until the form is reopened. On reopening, the Activated fill-in does not tick it for
            ' an empty list.
            o.CentroDriverComponents.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Driver link setup for port index 1.
    ''' </summary>
    Private Sub btnCom2Texecom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCom2Texecom.Click
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(1)
        DoTexecomDriver(acs)
    End Sub

    ''' <summary>
    ''' Driver link setup for port index 2.
    ''' </summary>
    Private Sub btnCom3Texecom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCom3Texecom.Click
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(2)
        DoTexecomDriver(acs)

    End Sub


    ''' <summary>
    ''' Driver link setup for port index 3.
    ''' </summary>
    Private Sub btnCom4Texecom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCom4Texecom.Click
        Dim acs As clsComPortSettings
        acs = d.ComPortSettings(3)
        DoTexecomDriver(acs)

    End Sub
End Class
