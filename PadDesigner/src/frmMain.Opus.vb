' These handlers tie the Opus and Systemline controller ribbon controls to the page object behind
' the currently selected designer button. Every handler that touches data first returns while
' NotLoaded is true. It then finds the object through the PageObjectInfo held in that button's
' Tag, indexed as Projects, pages, objects, and writes one control's value into one property at
' once. The two link checkboxes turn on only when no other link flag is set on the object;
' otherwise they store the flag and enable or disable the inputs that belong to it. Dialog
' launcher clicks show or hide a container, and the gauge-item combo shows or hides the volume
' fields; both then recompute the ribbon layout.
Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " DRAG DROP "
    ''' <summary>
    ''' Turns the Opus link on or off for the selected object, but refuses to combine it with any
    ''' other protocol link on the same object.
    ''' </summary>
    Private Sub chkOpus_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkOpus.CheckedChanged
        ' The guard stops control changes made while NotLoaded is true from being written into the
        ' selected object.
        If NotLoaded Then Exit Sub

        ' Tag must hold a PageObjectInfo whose three IDs index an existing project, page and
        ' object, or the lookup below fails.
        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)

        ' For example, if the object already has NuvoLink set and the user ticks Opus, the box is
        ' reset to unchecked and a warning is shown. OpusLink is not assigned in that branch.
        ' SystemlineControllerLink is in this list and OpusLink is in the Systemline check below,
        ' so each of the two blocks the other.
        If chkOpus.Checked And (pobj.ArtnetLink Or pobj.FutronixLink Or pobj.HDLLink Or pobj.CrestronLink Or pobj.LutronLink Or pobj.RakoLink Or pobj.MarineMagicEyeLink Or pobj.NuvoLink Or pobj.LegoolusLink Or pobj.SystemlineControllerLink Or pobj.SystemlineMusicServerLink Or pobj.LegrandMyHomeLink Or pobj.CBusLightingLink) Then
            chkOpus.Checked = False
            MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' The flag is stored whether the box was ticked or cleared, so clearing it drops the
            ' Opus link straight away.
            pobj.OpusLink = chkOpus.Checked
            If chkOpus.Checked Then

                ' The Opus inputs and their labels are enabled exactly when the link is on; the
                ' block below is the same set switched off.
                numOpusMCU.Enabled = True
                numOpusZone.Enabled = True
                cboOpusDevice.Enabled = True
                cboOpusItem.Enabled = True
                cboOpusGaugeItem.Enabled = True
                LabelItem52.Enabled = True
                LabelItem53.Enabled = True
                LabelItem54.Enabled = True
                LabelItem55.Enabled = True
                LabelItem56.Enabled = True
                LabelItem57.Enabled = True
                cboOpusTransmitDevice.Enabled = True
                numOpusMaxVolume.Enabled = True

            Else

                numOpusMCU.Enabled = False
                numOpusZone.Enabled = False
                cboOpusDevice.Enabled = False
                cboOpusItem.Enabled = False
                cboOpusGaugeItem.Enabled = False
                LabelItem52.Enabled = False
                LabelItem53.Enabled = False
                LabelItem54.Enabled = False
                LabelItem55.Enabled = False
                LabelItem56.Enabled = False
                LabelItem57.Enabled = False
                cboOpusTransmitDevice.Enabled = False
                numOpusMaxVolume.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' The launcher button shows or hides the extra Opus container. RecalcLayout resizes the bar
    ''' first, and then the panel re-lays out around the bar's new size.
    ''' </summary>
    Private Sub RibbonBar39_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar39.DialogLauncherMouseDown
        ItemContainer100.Visible = Not ItemContainer100.Visible
        RibbonBar39.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub
    Private Sub RibbonBar39_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonBar39.ItemClick

    End Sub
    Private Sub cboOpusDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOpusDevice.SelectedIndexChanged
        If NotLoaded Then Exit Sub

        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)
        ' Stores the displayed text rather than the selected index.
        pobj.OpusDevice = cboOpusDevice.Text
    End Sub
    Private Sub numOpusMCU_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOpusMCU.ValueChanged
        If NotLoaded Then Exit Sub
        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)

        ' Each change is written straight into the object, with no separate apply step.
        pobj.OpusMCU = numOpusMCU.Value
    End Sub
    Private Sub numOpusZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOpusZone.ValueChanged
        If NotLoaded Then Exit Sub
        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)

        pobj.OpusZone = numOpusZone.Value
    End Sub
    Private Sub cboNuvoCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNuvoCommand.Click

    End Sub
    Private Sub cboOpusItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOpusItem.SelectedIndexChanged
        ' Both this combo and cboOpusGaugeItem write OpusItem, so the hidden one is skipped to
        ' stop its index changes from overwriting the value chosen in the visible one.
        If NotLoaded Or cboOpusItem.Visible = False Then Exit Sub
        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)
        pobj.OpusItem = cboOpusItem.SelectedIndex

    End Sub
    Private Sub ButtonItem91_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem91.Click

    End Sub
    Private Sub ButtonItem90_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem90.Click

    End Sub
    Private Sub cboOpusGaugeItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOpusGaugeItem.SelectedIndexChanged
        If NotLoaded Or cboOpusGaugeItem.Visible = False Then Exit Sub
        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)
        ' Shares OpusItem with cboOpusItem, so the index means whatever the visible combo's list
        ' defines.
        pobj.OpusItem = cboOpusGaugeItem.SelectedIndex

        Dim NeedsRedraw As Boolean = False
        ' Index 0 shows the transmit device and max volume fields and any other index hides them.
        ' For example, going from 0 to 2 hides four items and sets NeedsRedraw.
        If cboOpusGaugeItem.SelectedIndex = 0 Then
            ' The fields are changed only when their visibility actually flips, which limits
            ' layout recalculation to real changes.
            If LabelItem56.Visible = False Then
                LabelItem56.Visible = True
                LabelItem57.Visible = True
                cboOpusTransmitDevice.Visible = True
                numOpusMaxVolume.Visible = True
                NeedsRedraw = True
            End If
        Else
            If LabelItem56.Visible Then
                LabelItem56.Visible = False
                LabelItem57.Visible = False
                cboOpusTransmitDevice.Visible = False
                numOpusMaxVolume.Visible = False
                NeedsRedraw = True
            End If
        End If
        ' RecalcLayout runs before PerformLayout, so the panel sees the bar's new size.
        If NeedsRedraw Then
            RibbonBar39.RecalcLayout()
            RibbonPanel3.PerformLayout()
        End If
    End Sub
    Private Sub chkOpus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOpus.Click

    End Sub
    Private Sub numOpusMaxVolume_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOpusMaxVolume.ValueChanged
        If NotLoaded Then Exit Sub
        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)

        ' The max volume spinner feeds OpusGaugeMax.
        pobj.OpusGaugeMax = numOpusMaxVolume.Value
    End Sub
    Private Sub cboOpusTransmitDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOpusTransmitDevice.SelectedIndexChanged
        If NotLoaded Then Exit Sub
        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)
        ' Stores the transmit device's displayed text as OpusServerTransmitID.
        pobj.OpusServerTransmitID = cboOpusTransmitDevice.Text
    End Sub
    ''' <summary>
    ''' Same toggle-and-relayout pattern as RibbonBar39, here for ItemContainer104.
    ''' </summary>
    Private Sub RibbonBar40_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar40.DialogLauncherMouseDown
        ItemContainer104.Visible = Not ItemContainer104.Visible
        RibbonBar40.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub
    Private Sub RibbonBar40_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonBar40.ItemClick

    End Sub
    ''' <summary>
    ''' Turns the Systemline controller link on or off, with the same exclusivity rule as the Opus
    ''' checkbox.
    ''' </summary>
    Private Sub chkSystemlineController_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkSystemlineController.CheckedChanged
        If NotLoaded Then Exit Sub

        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)

        ' The list holds every other link flag, including OpusLink and SystemlineMusicServerLink,
        ' and leaves out SystemlineControllerLink itself. If any of them is set, a tick is undone
        ' and a warning is shown.
        If (chkSystemlineController.Checked And ((pobj.ArtnetLink Or pobj.FutronixLink Or pobj.HDLLink Or pobj.CrestronLink Or pobj.LutronLink Or pobj.RakoLink Or pobj.MarineMagicEyeLink Or pobj.NuvoLink Or pobj.LegoolusLink) Or pobj.OpusLink Or pobj.SystemlineMusicServerLink Or pobj.LegrandMyHomeLink Or pobj.CBusLightingLink)) Then
            chkSystemlineController.Checked = False
            MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' The checkbox state is stored either way, and the three labels and three inputs
            ' follow it.
            pobj.SystemlineControllerLink = chkSystemlineController.Checked
            If chkSystemlineController.Checked Then
                LabelItem59.Enabled = True
                LabelItem64.Enabled = True
                LabelItem61.Enabled = True
                cboSystemlineDevice.Enabled = True
                numSystemlineSource.Enabled = True
                numSystemlineZone.Enabled = True
            Else
                LabelItem59.Enabled = False
                LabelItem64.Enabled = False
                LabelItem61.Enabled = False
                cboSystemlineDevice.Enabled = False
                numSystemlineSource.Enabled = False
                numSystemlineZone.Enabled = False
            End If
        End If
    End Sub
    Private Sub cboSystemlineDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSystemlineDevice.SelectedIndexChanged
        If NotLoaded Then Exit Sub
        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)

        ' Stores the device combo's displayed text.
        pobj.SystemlineControllerDevice = cboSystemlineDevice.Text
    End Sub
    Private Sub numSystemlineSource_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSystemlineSource.ValueChanged
        If NotLoaded Then Exit Sub
        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)

        ' The source spinner writes SystemlineControllerSource on every value change while loaded.
        pobj.SystemlineControllerSource = numSystemlineSource.Value
    End Sub
    Private Sub numSystemlineZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSystemlineZone.ValueChanged
        If NotLoaded Then Exit Sub
        Dim bi As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim pobj As clsPageObject = Projects(bi.ProjectID).pages(bi.PageID).objects(bi.ObjectID)

        ' The zone spinner writes SystemlineControllerZone in the same way.
        pobj.SystemlineControllerZone = numSystemlineZone.Value
    End Sub
    ''' <summary>
    ''' Shows or hides ItemContainer109 and then recomputes the layout of the bar and the panel, in
    ''' that order.
    ''' </summary>
    Private Sub RibbonBar41_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar41.DialogLauncherMouseDown
        ItemContainer109.Visible = Not ItemContainer109.Visible
        RibbonBar41.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub
    Private Sub RibbonBar41_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonBar41.ItemClick

    End Sub
#End Region

End Class
