' Handles the main designer form's ribbon events: restoring a page from the undo snapshot, C-Bus
' lighting settings, gauge offset and font choices for the selected page object, a device's
' connection flag, the project orientation, and showing or hiding collapsible ribbon groups. Most
' object handlers share one pattern: they return while NotLoaded is True, read the PageObjectInfo
' stored in CurrentlySelectedButton.Tag, and use its ProjectID, PageID and ObjectID to index
' Projects, pages and objects before writing the control's value. The font handlers then call
' ConfigurePageObject so the on-screen button matches the model. Undo relies on the shared Undo
' state holding a page snapshot, and it clears that state after the restore.
Option Strict Off
Option Explicit On

Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports DevComponents
Imports DevComponents.DotNetBar
Imports clsIRDatabase

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Restores a whole page from the Undo snapshot. Both checks must pass: an UndoObject must
    ''' exist and UndoType must be Page. Any other undo kind, or none at all, only shows the error
    ''' message.
    ''' </summary>
    Private Sub btnUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        Dim ProceedWithUndo As Boolean

        ProceedWithUndo = True

        'Check we have a valid undo
        If Undo.UndoObject Is Nothing Then
            ProceedWithUndo = False
        End If
        If Undo.UndoType <> UndoTypes.Page Then
            ProceedWithUndo = False
        End If

        If ProceedWithUndo = False Then
            MessageBox.Show(rm.GetString("String905"), "ERROR")
            Exit Sub
        End If

        ' The prompt shows the snapshot's description and time. "hh:mm" is a 12-hour format with
        ' no AM/PM marker, so 14:05 shows as 02:05. Choosing No, Cancel or closing the dialog all
        ' abort, because only Yes continues.
        If MessageBox.Show(rm.GetString("String906") & " " & _
                            Undo.UndoDescription & " " & rm.GetString("String906a") & " " & _
                            Undo.UndoDateTime.ToString("hh:mm") & "?", rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Dim thisPage As clsPage

        thisPage = CType(Undo.UndoObject, clsPage)

        ' Replaces the page in place at index UndoObjectID of project UndoProjectID with the
        ' result of Copy(True), not with the stored object itself. This must happen before
        ' RefreshPage so the redraw reads the restored data.
        Projects(Undo.UndoProjectID).pages(Undo.UndoObjectID) = thisPage.Copy(True)

        RefreshPage(Undo.UndoProjectID, Undo.UndoObjectID)

        ' The undo state is cleared only after the page has been replaced and redrawn.
        Undo.Clear()
    End Sub

    Private Sub ButtonItem93_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem93.Click
    End Sub

    Private Sub RibbonBar45_ContextMenuChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar45.ContextMenuChanged

    End Sub

    ''' <summary>
    ''' Shows or hides ItemContainer125, the same toggle as ButtonItem106. RecalcLayout re-measures
    ''' the ribbon bar first, so RibbonPanel3 then lays out using the bar's new size.
    ''' </summary>
    Private Sub RibbonBar45_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar45.DialogLauncherMouseDown
        ItemContainer125.Visible = Not (ItemContainer125.Visible)
        RibbonBar45.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar45_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonBar45.ItemClick

    End Sub

    Private Sub ButtonItem106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem106.Click
        ItemContainer125.Visible = Not (ItemContainer125.Visible)
        RibbonBar45.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub


    ''' <summary>
    ''' Turns the C-Bus lighting link on or off for the selected page object. The link is exclusive:
    ''' it cannot be switched on while any of the listed other system links is set.
    ''' </summary>
    Private Sub chkCBusLighting_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkCBusLighting.CheckedChanged

        If NotLoaded = True Then
            Exit Sub
        End If

        Dim ThisPOI As PageObjectInfo
        ThisPOI = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        Dim CurrentObject As clsPageObject
        CurrentObject = Projects(ThisPOI.ProjectID).pages(ThisPOI.PageID).objects(ThisPOI.ObjectID)

        'Check to see if we can add cbus
        If chkCBusLighting.Checked = True Then
            ' VB's Or does not short-circuit, so every link flag is read here. If any flag is
            ' True, the checkbox is put back to False and the handler exits before
            ' CBusLightingLink is written.
            If CurrentObject.ArtnetLink Or _
                CurrentObject.FutronixLink Or _
                CurrentObject.HDLLink Or _
                CurrentObject.CrestronLink Or _
                CurrentObject.LutronLink Or _
                CurrentObject.OpusLink Or _
                CurrentObject.RakoLink Or _
                CurrentObject.MarineMagicEyeLink Or _
                CurrentObject.NuvoLink Or _
                CurrentObject.SystemlineControllerLink Or _
                CurrentObject.LegrandMyHomeLink Or _
                CurrentObject.LegoolusLink Or _
                CurrentObject.SystemlineMusicServerLink Then
                chkCBusLighting.Checked = False
                MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        CurrentObject.CBusLightingLink = chkCBusLighting.Checked
        ' Device and group apply to any linked object. The function combo is enabled only for
        ' objects of type Object_Button, and unchecking disables all five controls.
        If chkCBusLighting.Checked Then
            LabelItem67.Enabled = True
            cboCBusDevice.Enabled = True
            numCBusGroup.Enabled = True
            If CurrentObject.ObjectType = PageObjectType.Object_Button Then
                LabelItem69.Enabled = True
                cboCBusFunction.Enabled = True
            Else
                LabelItem69.Enabled = False
                cboCBusFunction.Enabled = False
            End If
        Else
            LabelItem67.Enabled = False
            cboCBusDevice.Enabled = False
            numCBusGroup.Enabled = False
            LabelItem69.Enabled = False
            cboCBusFunction.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Stores the C-Bus group number on the selected object. Convert.ToInt32 rounds a fractional
    ''' value to the nearest integer with halves going to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private Sub numCBusGroup_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numCBusGroup.ValueChanged
        If NotLoaded = True Then
            Exit Sub
        End If

        Dim ThisPOI As PageObjectInfo
        ThisPOI = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        Dim CurrentObject As clsPageObject
        CurrentObject = Projects(ThisPOI.ProjectID).pages(ThisPOI.PageID).objects(ThisPOI.ObjectID)

        CurrentObject.CBusLightingGroup = Convert.ToInt32(numCBusGroup.Value)
    End Sub

    ''' <summary>
    ''' Stores the device as the combo's display text, not its index, so the saved value follows the
    ''' item's wording.
    ''' </summary>
    Private Sub cboCBusDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCBusDevice.SelectedIndexChanged
        If NotLoaded = True Then
            Exit Sub
        End If

        Dim ThisPOI As PageObjectInfo
        ThisPOI = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        Dim CurrentObject As clsPageObject
        CurrentObject = Projects(ThisPOI.ProjectID).pages(ThisPOI.PageID).objects(ThisPOI.ObjectID)

        CurrentObject.CBusLightingDevice = cboCBusDevice.Text
    End Sub

    ''' <summary>
    ''' Stores the function as the selected index. An empty selection gives -1, and reordering the
    ''' combo items changes what the stored numbers mean.
    ''' </summary>
    Private Sub cboCBusFunction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCBusFunction.SelectedIndexChanged
        If NotLoaded = True Then
            Exit Sub
        End If

        Dim ThisPOI As PageObjectInfo
        ThisPOI = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        Dim CurrentObject As clsPageObject
        CurrentObject = Projects(ThisPOI.ProjectID).pages(ThisPOI.PageID).objects(ThisPOI.ObjectID)

        CurrentObject.CBusLightingFunction = cboCBusFunction.SelectedIndex
    End Sub


    ''' <summary>
    ''' Orientation is a project-level setting, so it is written to Projects(CurrentProjectID)
    ''' rather than to the selected object.
    ''' </summary>
    Private Sub cboOrientations_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOrientations.SelectedIndexChanged

        If NotLoaded = True Then
            Exit Sub
        End If

        Projects(CurrentProjectID).Orientations = cboOrientations.SelectedIndex

    End Sub

    ''' <summary>
    ''' Shows or hides ItemContainer130, the same toggle as ButtonItem108. It re-lays out
    ''' RibbonBar46 and then RibbonPanel1.
    ''' </summary>
    Private Sub RibbonBar46_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar46.DialogLauncherMouseDown
        ItemContainer130.Visible = Not (ItemContainer130.Visible)
        RibbonBar46.RecalcLayout()
        RibbonPanel1.PerformLayout()
    End Sub

    Private Sub RibbonBar46_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonBar46.DoubleClick

    End Sub

    Private Sub RibbonBar46_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonBar46.ItemClick

    End Sub

    Private Sub ButtonItem108_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem108.Click
        ItemContainer130.Visible = Not (ItemContainer130.Visible)
        RibbonBar46.RecalcLayout()
        RibbonPanel1.PerformLayout()
    End Sub


    ''' <summary>
    ''' Writes the gauge's minimum display offset, with the same Convert.ToInt32 rounding as the
    ''' C-Bus group.
    ''' </summary>
    Private Sub numGaugeMinOffset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numGaugeMinOffset.ValueChanged
        If NotLoaded = True Then
            Exit Sub
        End If

        Dim ThisPOI As PageObjectInfo
        ThisPOI = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        Dim CurrentObject As clsPageObject
        CurrentObject = Projects(ThisPOI.ProjectID).pages(ThisPOI.PageID).objects(ThisPOI.ObjectID)

        CurrentObject.GaugeMinDisplayOffset = Convert.ToInt32(numGaugeMinOffset.Value)

    End Sub

    ''' <summary>
    ''' Unlike the page-object handlers, this one edits the device shown in AdvPropertyGrid1. It
    ''' assumes SelectedObject currently holds a clsDevice.
    ''' </summary>
    Private Sub chkmaintainConnection_CheckedChanged1(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkmaintainConnection.CheckedChanged

        If Me.NotLoaded = True Then Exit Sub

        Dim ThisDevice As clsDevice
        ThisDevice = CType(AdvPropertyGrid1.SelectedObject, clsDevice)

        ThisDevice.MaintainConnection = chkmaintainConnection.Checked

    End Sub

    Private Sub chkmaintainConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmaintainConnection.Click

    End Sub

    ''' <summary>
    ''' Maps the font box text to the object's font fields. FontName is reset to empty first, so
    ''' only a name outside the four known ones keeps a custom FontName.
    ''' </summary>
    Private Sub cboFont_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFont.TextChanged
        If NotLoaded = True Then
            Exit Sub
        End If

        Dim ThisPOI As PageObjectInfo
        ThisPOI = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        Dim CurrentObject As clsPageObject
        CurrentObject = Projects(ThisPOI.ProjectID).pages(ThisPOI.PageID).objects(ThisPOI.ObjectID)

        CurrentObject.FontName = ""

        ' Known names map to TextFont 0 to 3, and empty text counts as the default 0. Any other
        ' name, for example "Tahoma", sets FontName to "Tahoma" with TextFont 0. Because this runs
        ' on every text change, partly typed names are also stored as custom names.
        Select Case cboFont.Text
            Case "Arial-BoldMT", ""
                CurrentObject.TextFont = 0
            Case "Courier"
                CurrentObject.TextFont = 1
            Case "Helvetica"
                CurrentObject.TextFont = 2
            Case "Verdana"
                CurrentObject.TextFont = 3
            Case Else
                CurrentObject.FontName = cboFont.Text
                CurrentObject.TextFont = 0
        End Select

        ' Redraws the selected button from the updated object so the new font is visible at once.
        ConfigurePageObject(CurrentlySelectedButton, CurrentObject, ThisPOI.ProjectID, False, False)

    End Sub

    ''' <summary>
    ''' Each of these info buttons only shows one localized message from rm under the INFORMATION
    ''' caption.
    ''' </summary>
    Private Sub ButtonItem109_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem109.Click
        MessageBox.Show(rm.GetString("String284"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ButtonItem110_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem110.Click
        MessageBox.Show(rm.GetString("String285"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ButtonItem111_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem111.Click
        MessageBox.Show(rm.GetString("String283"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ButtonItem112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem112.Click
        MessageBox.Show(rm.GetString("String281"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ButtonItem113_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem113.Click
        MessageBox.Show(rm.GetString("String282"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ButtonItem114_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem114.Click
        MessageBox.Show(rm.GetString("String408"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ButtonItem115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem115.Click
        MessageBox.Show(rm.GetString("String404"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cboFontSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Stores the new text size, redraws the selected button, and then refreshes the TextSize entry
    ''' in AdvPropertyGrid1 so the grid does not show the old value.
    ''' </summary>
    Private Sub numFontSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numFontSize.ValueChanged
        If NotLoaded = True Then
            Exit Sub
        End If

        Dim ThisPOI As PageObjectInfo
        ThisPOI = CType(CurrentlySelectedButton.Tag, PageObjectInfo)

        Dim CurrentObject As clsPageObject
        CurrentObject = Projects(ThisPOI.ProjectID).pages(ThisPOI.PageID).objects(ThisPOI.ObjectID)

        CurrentObject.TextSize = Convert.ToInt32(numFontSize.Value)

        ConfigurePageObject(CurrentlySelectedButton, CurrentObject, ThisPOI.ProjectID, False, False)

        AdvPropertyGrid1.UpdatePropertyValue("TextSize")

    End Sub

    Private Sub RibbonBar47_CursorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar47.CursorChanged

    End Sub

    ''' <summary>
    ''' Same toggle as btnScrollingSubpage, for ItemContainer14. RibbonPanel2 is also refreshed
    ''' after layout to force a repaint.
    ''' </summary>
    Private Sub RibbonBar47_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar47.DialogLauncherMouseDown
        ItemContainer14.Visible = Not (ItemContainer14.Visible)
        RibbonBar47.RecalcLayout()
        RibbonPanel2.PerformLayout()
        RibbonPanel2.Refresh()
    End Sub

    Private Sub RibbonBar47_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonBar47.ItemClick

    End Sub

    Private Sub btnScrollingSubpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScrollingSubpage.Click
        ItemContainer14.Visible = Not (ItemContainer14.Visible)
        RibbonBar47.RecalcLayout()
        RibbonPanel2.PerformLayout()
        RibbonPanel2.Refresh()
    End Sub

    Private Sub ButtonItem116_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem116.Click
        MessageBox.Show(rm.GetString("String402"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Only enables or disables the scroll size, scroll bar and scroll page inputs to match the
    ''' checkbox. Nothing is written to the model here, and the handler runs even while NotLoaded is
    ''' True.
    ''' </summary>
    Private Sub chkScrollingSubpage_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkScrollingSubpage.CheckedChanged
        LabelItem74.Enabled = chkScrollingSubpage.Checked
        LabelItem75.Enabled = chkScrollingSubpage.Checked
        txtSCrollHeight.Enabled = chkScrollingSubpage.Checked
        txtScrollWidth.Enabled = chkScrollingSubpage.Checked
        chkScrollShowBars.Enabled = chkScrollingSubpage.Checked
        chkScrollPage.Enabled = chkScrollingSubpage.Checked
    End Sub

    Private Sub chkScrollingSubpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScrollingSubpage.Click
    End Sub

End Class
