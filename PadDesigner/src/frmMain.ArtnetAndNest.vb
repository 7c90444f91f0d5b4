' Event handlers on the main ribbon form copy editor control values into the model object for the
' current selection, and switch related controls on or off to match. Page-object handlers find
' their target by reading the PageObjectInfo stored in CurrentlySelectedButton.Tag and indexing
' Projects, then pages, then objects with its three IDs. The device handlers instead take the
' clsDevice shown in AdvPropertyGrid1. Most handlers that write to the model return at once while
' NotLoaded is True, so control changes made during that time are not copied into the model. The
' remaining handlers open configuration dialogs or show and hide ribbon containers, recalculating
' layout after each toggle.
Imports System.Text
Imports Renci.SshNet
Imports Renci.SshNet.Common

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Keeps the Artnet link exclusive of the other link types on the selected page object, and
    ''' enables the Artnet detail controls only while the link is on.
    ''' </summary>
    Private Sub chkArtnet_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkArtnet.CheckedChanged
        If NotLoaded = True Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        ' Only a change to checked is tested against the other links; unchecking always skips this
        ' block and clears ArtnetLink below. And and Or do not short-circuit in Visual Basic, so
        ' every link property is read each time, and any single True among them rejects the
        ' change.
        If chkArtnet.Checked = True And (PageObject.CBusLightingLink = True Or PageObject.OpusLink Or
                                        PageObject.FutronixLink = True Or PageObject.HDLLink = True Or
                                        PageObject.CrestronLink = True Or PageObject.LutronLink = True Or PageObject.RakoLink = True Or
                                        PageObject.MarineMagicEyeLink = True Or
                                        PageObject.NuvoLink = True Or
                                        PageObject.LegoolusLink = True Or
                                        PageObject.LegrandMyHomeLink = True Or
                                        PageObject.SystemlineMusicServerLink = True Or
                                        PageObject.SystemlineControllerLink = True) Then

            ' The box is unticked before the message so the control matches the model again, whose
            ' ArtnetLink stays untouched because the handler exits before the assignment below. If
            ' setting Checked raises this event again, the nested call sees False, stores False
            ' and disables the detail controls.
            chkArtnet.Checked = False
            MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        PageObject.ArtnetLink = chkArtnet.Checked

        ' The nine detail controls (four labels, the device list, three numeric fields and the
        ' levels button) follow the stored flag, so after this handler they are active only while
        ' the object has the link.
        If chkArtnet.Checked Then
            LabelItem91.Enabled = True
            LabelItem92.Enabled = True
            LabelItem93.Enabled = True
            LabelItem94.Enabled = True
            cboArtnetDevice.Enabled = True
            numArtnetChannel.Enabled = True
            numArtnetUniverse.Enabled = True
            numArtnetSubnet.Enabled = True
            ButtonItem154.Enabled = True
        Else
            LabelItem91.Enabled = False
            LabelItem92.Enabled = False
            LabelItem93.Enabled = False
            LabelItem94.Enabled = False
            cboArtnetDevice.Enabled = False
            numArtnetChannel.Enabled = False
            numArtnetUniverse.Enabled = False
            numArtnetSubnet.Enabled = False
            ButtonItem154.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Stores the displayed text rather than the selected index, so the model keeps the device name
    ''' itself.
    ''' </summary>
    Private Sub cboArtnetDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboArtnetDevice.SelectedIndexChanged
        If NotLoaded = True Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        PageObject.ArtnetDevice = cboArtnetDevice.Text

    End Sub

    ''' <summary>
    ''' Convert.ToInt32 on the control's Decimal value rounds to the nearest integer with ties going
    ''' to even, so 2.5 would be stored as 2 and 3.5 as 4; the subnet and universe handlers below
    ''' convert the same way.
    ''' </summary>
    Private Sub numArtnetChannel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numArtnetChannel.ValueChanged
        If NotLoaded = True Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        PageObject.ArtnetDMXChannel = Convert.ToInt32(numArtnetChannel.Value)
    End Sub

    Private Sub numArtnetSubnet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numArtnetSubnet.ValueChanged
        If NotLoaded = True Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        PageObject.ArtnetDMXSubnet = Convert.ToInt32(numArtnetSubnet.Value)
    End Sub

    Private Sub numArtnetUniverse_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numArtnetUniverse.ValueChanged
        If NotLoaded = True Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        PageObject.ArtnetDMXUniverse = Convert.ToInt32(numArtnetUniverse.Value)
    End Sub

    ''' <summary>
    ''' Writes GaugeConstantActions, the same property chkSlideConstantActions sets further down, so
    ''' whichever of the two boxes changed last decides the stored value.
    ''' </summary>
    Private Sub chkColorWheelConstantActions_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkColorWheelConstantActions.CheckedChanged
        If NotLoaded = True Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        PageObject.GaugeConstantActions = chkColorWheelConstantActions.Checked
    End Sub

    ''' <summary>
    ''' Hands the object's current action string to the levels dialog, waits for it to close, then
    ''' copies its Command back. DialogResult is not tested, so whatever the dialog leaves in
    ''' Command is stored however the dialog was closed.
    ''' </summary>
    Private Sub ButtonItem154_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem154.Click
        If NotLoaded = True Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        Dim ConfigureArtnetDMXLevels As New frmArtnetDMXChannelLevels
        ConfigureArtnetDMXLevels.Command = PageObject.ArtnetDMXActionString
        ConfigureArtnetDMXLevels.ShowDialog()
        ConfigureArtnetDMXLevels.Dispose()

        PageObject.ArtnetDMXActionString = ConfigureArtnetDMXLevels.Command
    End Sub

    ''' <summary>
    ''' This handler and btnArtnetModule_Click share ConfigureCentroDynamicDriverComponents and
    ''' differ only in the first caption and the title they pass, Room versus Subnet; Channel and
    ''' False are the same for both.
    ''' </summary>
    Private Sub ButtonItem155_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRakoCentroModule.Click
        ConfigureCentroDynamicDriverComponents("Room", "Channel", "Rako Module Configuration", False)
    End Sub

    Private Sub btnArtnetModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArtnetModule.Click
        ConfigureCentroDynamicDriverComponents("Subnet", "Channel", "Artnet DMX Configuration", False)
    End Sub

    ''' <summary>
    ''' Resets the selected-state settings of every object on the current page, not just the
    ''' selected one. Only Yes in the confirmation proceeds; No and Cancel both leave the page
    ''' unchanged.
    ''' </summary>
    Private Sub ButtonItem155_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem155.Click
        If MessageBox.Show(rm.GetString("String429"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag

        ' Clearing the selected image filename, push highlight and darken suppression removes each
        ' object's selected-state look. The btnShowSelectedState reset sits inside the loop, so it
        ' runs once per object and does not run at all on a page with no objects.
        For Each PageObject As clsPageObject In Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects
            PageObject.SelectedImage_Filename = ""
            PageObject.PushHighlight = False
            PageObject.DisableHighlightDarken = False

            btnShowSelectedState.Checked = False
            btnShowSelectedState.Text = rm.GetString("String180")
        Next
    End Sub

    Private Sub txtKeyboardCharacter_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyboardCharacter.LostFocus

    End Sub

    ''' <summary>
    ''' Stores the whole box text on each change, with no length check, so the model may hold
    ''' several characters.
    ''' </summary>
    Private Sub txtKeyboardCharacter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyboardCharacter.TextChanged
        If NotLoaded = True Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        PageObject.KeyboardCharacter = txtKeyboardCharacter.Text
    End Sub

    ''' <summary>
    ''' Shows or hides ItemContainer171. The bar recalculates its own layout first and the panel
    ''' then lays out again, so the container's new visibility shows on screen.
    ''' </summary>
    Private Sub ButtonItem158_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem158.Click

        ItemContainer171.Visible = Not ItemContainer171.Visible
        RibbonBar64.RecalcLayout()
        RibbonPanel8.PerformLayout()

    End Sub

    ''' <summary>
    ''' Unlike the page-object handlers, these device handlers act on the clsDevice selected in
    ''' AdvPropertyGrid1. The stored flag, the key box, its label and the configuration button all
    ''' follow the checkbox together.
    ''' </summary>
    Private Sub chkNestIntegration_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkNestIntegration.CheckedChanged
        If NotLoaded = True Then Exit Sub

        Dim Device As clsDevice = AdvPropertyGrid1.SelectedObject

        ' Only JalneRo_Processor devices hold the integration settings. For any other type the
        ' box changes nothing and the related controls keep their state.
        If Device.DeviceType <> DeviceTypes.JalneRo_Processor Then Exit Sub

        If chkNestIntegration.Checked Then
            Device.ProcessorNestIntegration = True

            btnNestConfiguration.Enabled = True
            txtNestKey.Enabled = True
            LabelItem97.Enabled = True
        Else
            Device.ProcessorNestIntegration = False

            btnNestConfiguration.Enabled = False
            txtNestKey.Enabled = False
            LabelItem97.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The key is stored as typed on each change, behind the same device-type filter as the
    ''' checkbox above, so typing while another device type is selected changes nothing in the
    ''' model.
    ''' </summary>
    Private Sub txtNestKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNestKey.TextChanged
        If NotLoaded = True Then Exit Sub

        Dim Device As clsDevice = AdvPropertyGrid1.SelectedObject

        If Device.DeviceType <> DeviceTypes.JalneRo_Processor Then Exit Sub
        Device.ProcessorNestKey = txtNestKey.Text
    End Sub

    Private Sub btnNestConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNestConfiguration.Click
        ConfigureCentroDriverComponents(3)
    End Sub

    ''' <summary>
    ''' The ribbon bar's dialog launcher toggles the same container as ButtonItem158, so either
    ''' control flips the current state rather than setting a fixed one.
    ''' </summary>
    Private Sub RibbonBar64_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs) Handles RibbonBar64.DialogLauncherMouseDown
        ItemContainer171.Visible = Not ItemContainer171.Visible
        RibbonBar64.RecalcLayout()
        RibbonPanel8.PerformLayout()
    End Sub

    Private Sub RibbonBar64_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar64.ItemClick

    End Sub

    ''' <summary>
    ''' RibbonBar65's launcher and ButtonItem159 pair the same way for ItemContainer175 inside
    ''' RibbonPanel3.
    ''' </summary>
    Private Sub RibbonBar65_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs) Handles RibbonBar65.DialogLauncherMouseDown
        ItemContainer175.Visible = Not ItemContainer175.Visible
        RibbonBar65.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar65_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar65.ItemClick

    End Sub

    Private Sub ButtonItem159_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem159.Click

        ItemContainer175.Visible = Not ItemContainer175.Visible
        RibbonBar65.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    ''' <summary>
    ''' The slide X and Y choices are stored as the combo box text rather than the selected index.
    ''' </summary>
    Private Sub cboSlideNumberX_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSlideNumberX.SelectedIndexChanged
        If NotLoaded = True Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        PageObject.SlideNumberX = cboSlideNumberX.Text
    End Sub

    Private Sub cboSlideNumberY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSlideNumberY.SelectedIndexChanged
        If NotLoaded = True Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        PageObject.SlideNumberY = cboSlideNumberY.Text
    End Sub

    Private Sub chkSlideConstantActions_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkSlideConstantActions.CheckedChanged
        If NotLoaded = True Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        PageObject.GaugeConstantActions = chkSlideConstantActions.Checked
    End Sub

    Private Sub chkSlideConstantActions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSlideConstantActions.Click

    End Sub

    ''' <summary>
    ''' Copies the checkbox state straight into SlideFlipXValue on the selected page object.
    ''' </summary>
    Private Sub chkSlideFlipXValue_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkSlideFlipXValue.CheckedChanged
        If NotLoaded = True Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim InfoObj As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim PageObject As clsPageObject = Projects(InfoObj.ProjectID).pages(InfoObj.PageID).objects(InfoObj.ObjectID)

        PageObject.SlideFlipXValue = chkSlideFlipXValue.Checked
    End Sub
End Class
