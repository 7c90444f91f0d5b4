' Loads the settings of the page object behind the selected designer button into the
' object-properties ribbon tab and the advanced property grid. RefreshObjectProperties finds the
' object through the button's Tag. It enables or hides ribbon groups according to the object type,
' then fills combo boxes from the project's text labels, number variables and non-deleted devices,
' selecting the entries the object names. The refresh also writes back to the object: device names
' that are unlinked or no longer found are blanked, and colour wheels are forced to keep their
' aspect ratio. The tab's Tag holds "NOUPDATE" from before the first control change until after
' the last one.
Imports QRCoder
Imports PadDesigner.BrightSignLib
Imports System.Web
Imports DevComponents.DotNetBar
Imports System.IO.Ports
Imports DevComponents.DotNetBar.Controls
Imports RenciSshNet = Renci.SshNet
Imports System.Text
Imports System.Security.Cryptography
Imports System.Data


Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' The object is found by three indexes taken from the selected button's Tag, so that Tag must
    ''' be a PageObjectInfo whose ProjectID, PageID and ObjectID are valid in Projects, its pages
    ''' and its objects. Ribbon groups are enabled or hidden first, then the lists are rebuilt, then
    ''' the device combos, and finally the tab is shown.
    ''' </summary>
    Public Sub RefreshObjectProperties()
        Dim PageObject As PageObjectInfo
        Dim PageObjectData As clsPageObject
        Dim lngCount As Integer
        Dim lngItemIndex As Integer
        Dim lngSelectedIndex As Integer
        Dim lngLutronProcessorIndex As Integer
        Dim lngRakoProcessorIndex As Integer
        Dim lngMagicEyeProcessorIndex As Integer
        Dim lngLegoolusProcessorIndex As Integer
        Dim objLabel As clsTextVariable
        Dim objNumber As clsNumberVariable
        Dim objDevice As clsDevice
        Dim lngNuvoProcessorIndex As Integer
        Dim lngOpusProcessorIndex As Integer
        Dim lngOpusTransmitProcessorIndex As Integer
        Dim lngSelectedSlideXVariableIndex As Integer
        Dim lngSelectedSlideYVariableIndex As Integer
        Dim lngSelectedBlueColorWheelIndex As Integer
        Dim lngSelectedGreenColorWheelIndex As Integer
        Dim lngSelectedRedColorWheelIndex As Integer
        Dim lngSystemlineControllerProcessorIndex As Integer
        Dim lngSystemlineMusicServerProcessorIndex As Integer
        Dim lngLegrandMyHomeProcessorIndex As Integer
        Dim lngCBusProcessorIndex As Integer
        Dim lngFutronixProcessorIndex As Integer
        Dim lngHDLProcessorIndex As Integer
        Dim lngArtnetProcessorIndex As Integer
        Dim boolUpdateRibbon As Boolean

        ' With no selection the method returns before touching anything, so the tab's Tag and
        ' every control keep their previous state.
        If CurrentlySelectedButton Is Nothing Then Exit Sub

        ' This marker is set before any control value changes and is only cleared on the last
        ' line, so anything that reads the tab's Tag sees the whole refresh as one span.
        ribObjectProperties.Tag = "NOUPDATE"

        ' The Tag gives only IDs, not the object itself; the clsPageObject is looked up through
        ' the project, page and object collections on the next line.
        PageObject = CurrentlySelectedButton.Tag
        PageObjectData = Projects(PageObject.ProjectID).pages(PageObject.PageID).objects(PageObject.ObjectID)

        ' This is a reference comparison, so the grid is rebound only when a different object is
        ' selected, not when the same object's values change.
        If AdvPropertyGrid1.SelectedObject Is PageObjectData Then
            'Don't update the advanced property list, because
            'it messes up the user's current scroll position - it's annoying when you're
            'trying to add a load of actions.
        Else
            AdvPropertyGrid1.SelectedObject = PageObjectData
            AdvPropertyGrid1.RefreshProperties()
        End If

        ' Size is copied as stored, with no check against the controls' limits, unlike the
        ' position below.
        numObjectHeight.Value = PageObjectData.Height
        numObjectWidth.Value = PageObjectData.Width
        ' Each object keeps separate coordinates for portrait and landscape layouts, and the
        ' current page orientation decides which pair is shown.
        If CurrentPageOrientationPortrait Then
            ' A coordinate below the control's Minimum is not copied, so the box keeps whatever
            ' the previously shown object had; for example, a stored Portrait_X of -5 against a
            ' Minimum of 0 leaves the old X on screen.
            If PageObjectData.Portrait_X >= numObjectX.Minimum Then numObjectX.Value = PageObjectData.Portrait_X
            If PageObjectData.Portrait_Y >= numObjectY.Minimum Then numObjectY.Value = PageObjectData.Portrait_Y
        Else
            If PageObjectData.Landscape_X >= numObjectX.Minimum Then numObjectX.Value = PageObjectData.Landscape_X
            If PageObjectData.Landscape_Y >= numObjectY.Minimum Then numObjectY.Value = PageObjectData.Landscape_Y
        End If

        ' The stretch button shows the inverse of Autosize: an autosized object shows as not
        ' stretched.
        If PageObjectData.Autosize Then
            btnStretchImage.Checked = False
        Else
            btnStretchImage.Checked = True
        End If

        chkPushHighlight.Checked = PageObjectData.PushHighlight
        chkDisableDarken.Checked = PageObjectData.DisableHighlightDarken

        txtTextLabel.Text = PageObjectData.TextLabel
        txtKeyboardCharacter.Text = PageObjectData.KeyboardCharacter
        ' The font list is rebuilt from the project as well as the object, so it can include fonts
        ' the project defines.
        RefreshFontsComboBox(PageObjectData, Projects(PageObject.ProjectID))
        numFontSize.Value = PageObjectData.TextSize
        txtAutoAssignFilter.Text = PageObjectData.AutoAssignCommandFilter
        chkSlideFlipXY.Checked = PageObjectData.SlideFlipXY
        chkSlideFlipXValue.Checked = PageObjectData.SlideFlipXValue
        chkSlideFlipYValue.Checked = PageObjectData.SlideFlipYValue
        colorText.SelectedColor = PageObjectData.TextColor

        ' Labels, sub-pages, web views, iTunes browsers and colour wheels share one set of
        ' disabled groups here and in the block below; RibbonBar62 is for colour wheels only.
        If PageObjectData.ObjectType = PageObjectType.Object_Label Or PageObjectData.ObjectType = PageObjectType.Object_SubPage Or PageObjectData.ObjectType = PageObjectType.Object_WebView Or PageObjectData.ObjectType = PageObjectType.Object_iTunesBrowser Or PageObjectData.ObjectType = PageObjectType.Object_ColorWheel Then
            RibbonBar7.Enabled = False
        Else
            RibbonBar7.Enabled = True
        End If
        If PageObjectData.ObjectType = PageObjectType.Object_ColorWheel Then
            RibbonBar62.Enabled = True
        Else
            RibbonBar62.Enabled = False
        End If

        ' RibbonBar38 is enabled in both branches, so it stays on for every object type.
        If PageObjectData.ObjectType = PageObjectType.Object_Label Or PageObjectData.ObjectType = PageObjectType.Object_SubPage Or PageObjectData.ObjectType = PageObjectType.Object_WebView Or PageObjectData.ObjectType = PageObjectType.Object_iTunesBrowser Or PageObjectData.ObjectType = PageObjectType.Object_ColorWheel Then
            RibbonBar40.Enabled = False
            RibbonBar41.Enabled = False
            RibbonBar38.Enabled = True
            RibbonBar39.Enabled = False
            RibbonBar44.Enabled = False
            RibbonBar45.Enabled = False
            RibbonBar60.Enabled = False
            ' Of the five restricted types, only colour wheels and labels keep RibbonBar61.
            If PageObjectData.ObjectType = PageObjectType.Object_ColorWheel Or PageObjectData.ObjectType = PageObjectType.Object_Label Then
                RibbonBar61.Enabled = True
            Else
                RibbonBar61.Enabled = False
            End If
        Else
            RibbonBar40.Enabled = True
            RibbonBar41.Enabled = True
            RibbonBar38.Enabled = True
            RibbonBar39.Enabled = True
            RibbonBar44.Enabled = True
            RibbonBar45.Enabled = True
            RibbonBar60.Enabled = True
            RibbonBar61.Enabled = True
            ' Images keep the general groups but lose the Systemline music-server line-number and
            ' function controls.
            If PageObjectData.ObjectType = PageObjectType.Object_Image Then
                LabelItem60.Enabled = False
                LabelItem62.Enabled = False
                numSystemlineMusicServerLineNumber.Enabled = False
                cboSystemlineMusicServerFunction.Enabled = False
            Else
                LabelItem60.Enabled = True
                LabelItem62.Enabled = True
                numSystemlineMusicServerLineNumber.Enabled = True
                cboSystemlineMusicServerFunction.Enabled = True
            End If
        End If

        ' These button-only settings are corrected for gauges further down, so this block must run
        ' before the gauge block or RibbonBar14 would end up disabled for gauges.
        If PageObjectData.ObjectType = PageObjectType.Object_Button Then
            RibbonBar9.Enabled = True
            RibbonBar14.Enabled = True
            RibbonBar33.Enabled = True
        Else
            RibbonBar9.Enabled = False
            RibbonBar14.Enabled = False
            RibbonBar33.Enabled = False
        End If

        ' For gauges and colour wheels, the Artnet channel number box takes the place of
        ' ButtonItem154.
        If PageObjectData.ObjectType = PageObjectType.Object_Gauge Or PageObjectData.ObjectType = PageObjectType.Object_ColorWheel Then
            ButtonItem154.Visible = False
            LabelItem94.Visible = True
            numArtnetChannel.Visible = True
        Else
            ButtonItem154.Visible = True
            LabelItem94.Visible = False
            numArtnetChannel.Visible = False
        End If

        If PageObjectData.ObjectType = PageObjectType.Object_Image Or PageObjectData.ObjectType = PageObjectType.Object_Gauge Or PageObjectData.ObjectType = PageObjectType.Object_SubPage Or PageObjectData.ObjectType = PageObjectType.Object_WebView Or PageObjectData.ObjectType = PageObjectType.Object_iTunesBrowser Or PageObjectData.ObjectType = PageObjectType.Object_ColorWheel Then
            RibbonBar8.Enabled = False
        Else
            RibbonBar8.Enabled = True
        End If
        If PageObjectData.ObjectType = PageObjectType.Object_WebView Then
            RibbonBar35.Visible = True
        Else
            RibbonBar35.Visible = False
        End If

        ' Futronix layout. Gauges and colour wheels swap the function combo for the gauge-type
        ' combo, and the first label reads "Channel" for operation type 0 and "Zone" otherwise.
        ' The first assignment is always overwritten by this check.
        If PageObjectData.ObjectType = PageObjectType.Object_Gauge Or PageObjectData.ObjectType = PageObjectType.Object_ColorWheel Then
            LabelItem84.Text = "Channel"
            LabelItem85.Visible = False
            cboFutronixScene.Visible = False
            cboFutronixFunction.Visible = False
            cboFutronixGaugeType.Visible = True
            numFutronixCircuitLevel.Visible = False
            If PageObjectData.FutronixOperationType = 0 Then
                LabelItem84.Text = "Channel"
            Else
                LabelItem84.Text = "Zone"
            End If
        Else
            ' For other objects the operation type picks the fields. For example, type 2 gives
            ' "Channel" plus a "Level" label with the circuit-level box, while the scene combo is
            ' hidden. Any value outside 0 to 3 leaves the labels and visibility from the previous
            ' object unchanged.
            Select Case PageObjectData.FutronixOperationType
                Case 0, 3
                    LabelItem84.Text = "Zone"
                    LabelItem85.Visible = True
                    cboFutronixScene.Visible = True
                    LabelItem85.Text = "Scene"
                    numFutronixCircuitLevel.Visible = False
                Case 1
                    LabelItem84.Text = "Channel"
                    LabelItem85.Visible = False
                    cboFutronixScene.Visible = False
                    numFutronixCircuitLevel.Visible = False
                Case 2
                    LabelItem84.Text = "Channel"
                    LabelItem85.Text = "Level"
                    LabelItem85.Visible = True
                    cboFutronixScene.Visible = False
                    numFutronixCircuitLevel.Visible = True
            End Select
            cboFutronixFunction.Visible = True
            cboFutronixGaugeType.Visible = False
        End If

        ' This gauge block overrides the earlier type checks: RibbonBar14 is re-enabled for gauges
        ' after the button check turned it off. The selected-state flag and selected text are
        ' editable only for non-gauges.
        If PageObjectData.ObjectType = PageObjectType.Object_Gauge Then
            RibbonBar43.Enabled = True
            RibbonBar37.Enabled = True
            RibbonBar9.Enabled = False
            RibbonBar14.Enabled = True
            butFlagSelected.Enabled = False
            txtSelectedTextLabel.Enabled = False
            LabelItem14.Enabled = False
            LabelItem15.Enabled = False
        Else
            ItemContainer116.Visible = False
            RibbonBar43.Enabled = False
            butFlagSelected.Enabled = True
            txtSelectedTextLabel.Enabled = True
            LabelItem14.Enabled = True
            LabelItem15.Enabled = True
            RibbonBar37.Enabled = False
        End If

        ' The enabled states above change without a relayout, so these bars are redrawn
        ' explicitly.
        RibbonBar7.Refresh()
        RibbonBar60.RecalcLayout()
        RibbonBar60.Refresh()

        ' boolUpdateRibbon is set only when LabelItem61 actually changes visibility. The costly
        ' relayout of RibbonBar40 and RibbonPanel3 then runs only on a real switch between gauge
        ' and non-gauge layouts.
        boolUpdateRibbon = False
        If PageObjectData.ObjectType = PageObjectType.Object_Gauge Then
            LabelItem21.Enabled = True
            cboOpusGaugeItem.Visible = True
            cboOpusItem.Visible = False
            If LabelItem61.Visible = True Then boolUpdateRibbon = True
            LabelItem61.Visible = False
            numSystemlineSource.Visible = False
        Else
            cboOpusGaugeItem.Visible = False
            cboOpusItem.Visible = True
            If LabelItem61.Visible = False Then boolUpdateRibbon = True
            LabelItem61.Visible = True
            numSystemlineSource.Visible = True
            LabelItem21.Enabled = False
        End If
        If boolUpdateRibbon Then
            RibbonBar40.RecalcLayout()
            RibbonPanel3.PerformLayout()
        End If

        If PageObjectData.ObjectType = PageObjectType.Object_SubPage Or PageObjectData.ObjectType = PageObjectType.Object_WebView Or PageObjectData.ObjectType = PageObjectType.Object_iTunesBrowser Or PageObjectData.ObjectType = PageObjectType.Object_ColorWheel Then
            RibbonBar15.Enabled = False
        Else
            RibbonBar15.Enabled = True
        End If

        ' Colour wheels are excluded here, but the next block turns RibbonBar29 back on for them
        ' and re-enables RibbonBar60, which the restricted-type block disabled. Keep that block
        ' after this one.
        If PageObjectData.ObjectType = PageObjectType.Object_Button Or PageObjectData.ObjectType = PageObjectType.Object_Gauge Then
            RibbonBar21.Enabled = True
            RibbonBar29.Enabled = True
            RibbonBar34.Enabled = True
        Else
            RibbonBar21.Enabled = False
            RibbonBar29.Enabled = False
            RibbonBar34.Enabled = False
        End If
        If PageObjectData.ObjectType = PageObjectType.Object_ColorWheel Then
            RibbonBar29.Enabled = True
            RibbonBar60.Enabled = True
        End If

        ' This reassigns RibbonBar44 after the earlier blocks set it, and labels end up enabled
        ' here even though the restricted-type block disabled them.
        If PageObjectData.ObjectType = PageObjectType.Object_Button Or PageObjectData.ObjectType = PageObjectType.Object_Gauge Or PageObjectData.ObjectType = PageObjectType.Object_Label Then
            RibbonBar44.Enabled = True
        Else
            RibbonBar44.Enabled = False
        End If

        If PageObjectData.DisableButton Then
            chkDisableButton.Checked = True
        Else
            chkDisableButton.Checked = False
        End If

        ' One stored flag drives the constant-actions checkboxes for gauges, slides and colour
        ' wheels alike.
        If PageObjectData.GaugeConstantActions Then
            chkGaugeConstantActions.Checked = True
            chkSlideConstantActions.Checked = True
            chkColorWheelConstantActions.Checked = True
        Else
            chkGaugeConstantActions.Checked = False
            chkColorWheelConstantActions.Checked = False
            chkSlideConstantActions.Checked = False
        End If

        numGaugeMinOffset.Value = PageObjectData.GaugeMinDisplayOffset

        ' An alignment outside these three cases leaves the buttons as the previous object left
        ' them.
        Select Case PageObjectData.TextAlignment
            Case PageObjectAlignment.Align_Center
                btnAlignLeft.Checked = False
                btnAlignCenter.Checked = True
                btnAlignRight.Checked = False
            Case PageObjectAlignment.Align_Left
                btnAlignLeft.Checked = True
                btnAlignCenter.Checked = False
                btnAlignRight.Checked = False
            Case PageObjectAlignment.Align_Right
                btnAlignLeft.Checked = False
                btnAlignCenter.Checked = False
                btnAlignRight.Checked = True
        End Select

        ' These counters are reset again before each list is built below, so their values here and
        ' at the next reset are never read.
        lngCount = 1
        lngSelectedIndex = 0
        lngItemIndex = 0

        butFlags.Text = PageObjectData.DisplayFlag
        ' DisplayTransition is used directly as a list position, so it must be a valid index into
        ' cboTransition's items.
        cboTransition.SelectedIndex = PageObjectData.DisplayTransition
        butDependentFlag.Text = PageObjectData.ActionEnableFlag
        ' The dependent-flag combo maps True to its first entry and False to its second.
        If PageObjectData.ActionEnableFlagValue Then
            cboDependentFlagValue.SelectedIndex = 0
        Else
            cboDependentFlagValue.SelectedIndex = 1
        End If

        lngCount = 1
        lngSelectedIndex = 0
        butFlagSelected.Text = PageObjectData.SelectedFlag

        chkKeyClickSupress.Checked = PageObjectData.KeyClickSupress
        chkFlipImageVertically.Checked = PageObjectData.FlipImageVertically
        chkHorizontalGauge.Checked = PageObjectData.HorizontalGauge
        chkLocalWebViewFile.Checked = PageObjectData.WebViewLocalFile
        chkWebViewDisbaleUI.Checked = PageObjectData.WebViewDisableUI
        btnMaintainAspectRatio.Checked = PageObjectData.MaintainAspectRatio
        ' For colour wheels this changes the object itself, not just the display, and locks the
        ' button so the ratio cannot be unticked.
        If PageObjectData.ObjectType = PageObjectType.Object_ColorWheel Then
            PageObjectData.MaintainAspectRatio = True
            btnMaintainAspectRatio.Checked = True
            btnMaintainAspectRatio.Enabled = False
        Else
            btnMaintainAspectRatio.Enabled = True
        End If

        'Set up image labels combo box
        lngCount = 1
        ' Each variable list puts "None" at index 0 and the names from index 1. Because the
        ' counter starts at 1, a match gives the combo index directly. For example, with labels A,
        ' B and C and ImageLabelVariable "B", the result is index 2. If nothing matches, "None"
        ' stays selected; if a name repeats, the last match wins.
        lngSelectedIndex = 0
        cboImageLabels.Items.Clear()
        cboImageLabels.Items.Add("None")
        For Each objLabel In Projects(PageObject.ProjectID).labels
            cboImageLabels.Items.Add(objLabel.Name)
            If objLabel.Name = PageObjectData.ImageLabelVariable Then lngSelectedIndex = lngCount
            lngCount = lngCount + 1
        Next
        cboImageLabels.SelectedIndex = lngSelectedIndex
        ' This reset is what cboGaugeNumber relies on, because the number loop below does not
        ' reset lngSelectedIndex itself.
        lngSelectedIndex = 0

        'Set up user setable variable combo box
        lngCount = 1
        ' The gauge, colour-wheel red/green/blue and slide X/Y combos all list the same number
        ' variables in one pass. Each has its own index variable, so they share positions but keep
        ' separate selections.
        cboGaugeNumber.Items.Clear()
        cboGaugeNumber.Items.Add("None")
        lngSelectedRedColorWheelIndex = 0
        lngSelectedGreenColorWheelIndex = 0
        lngSelectedBlueColorWheelIndex = 0
        lngSelectedSlideXVariableIndex = 0
        lngSelectedSlideYVariableIndex = 0
        cboColorWheelBlue.Items.Clear()
        cboColorWheelBlue.Items.Add("None")
        cboColorWheelGreen.Items.Clear()
        cboColorWheelGreen.Items.Add("None")
        cboColorWheelRed.Items.Clear()
        cboColorWheelRed.Items.Add("None")
        cboSlideNumberX.Items.Clear()
        cboSlideNumberX.Items.Add("None")
        cboSlideNumberY.Items.Clear()
        cboSlideNumberY.Items.Add("None")
        For Each objNumber In Projects(PageObject.ProjectID).numbers
            cboGaugeNumber.Items.Add(objNumber.Name)
            cboColorWheelBlue.Items.Add(objNumber.Name)
            cboColorWheelGreen.Items.Add(objNumber.Name)
            cboColorWheelRed.Items.Add(objNumber.Name)
            cboSlideNumberX.Items.Add(objNumber.Name)
            cboSlideNumberY.Items.Add(objNumber.Name)
            If objNumber.Name = PageObjectData.SlideNumberX Then lngSelectedSlideXVariableIndex = lngCount
            If objNumber.Name = PageObjectData.SlideNumberY Then lngSelectedSlideYVariableIndex = lngCount
            If objNumber.Name = PageObjectData.NumberVariable Then lngSelectedIndex = lngCount
            If objNumber.Name = PageObjectData.ColorWheelBlueNumber Then lngSelectedBlueColorWheelIndex = lngCount
            If objNumber.Name = PageObjectData.ColorWheelGreenNumber Then lngSelectedGreenColorWheelIndex = lngCount
            If objNumber.Name = PageObjectData.ColorWheelRedNumber Then lngSelectedRedColorWheelIndex = lngCount
            lngCount = lngCount + 1
        Next
        cboGaugeNumber.SelectedIndex = lngSelectedIndex
        cboColorWheelBlue.SelectedIndex = lngSelectedBlueColorWheelIndex
        cboColorWheelGreen.SelectedIndex = lngSelectedGreenColorWheelIndex
        cboColorWheelRed.SelectedIndex = lngSelectedRedColorWheelIndex
        cboSlideNumberX.SelectedIndex = lngSelectedSlideXVariableIndex
        cboSlideNumberY.SelectedIndex = lngSelectedSlideYVariableIndex

        'Set up text-variable combo box
        lngCount = 1
        ' The text-variable combo uses the same "None"-first scheme over the project labels as the
        ' image-label combo.
        lngSelectedIndex = 0
        cboTextLabels.Items.Clear()
        cboTextLabels.Items.Add("None")
        For Each objLabel In Projects(PageObject.ProjectID).labels
            cboTextLabels.Items.Add(objLabel.Name)
            If objLabel.Name = PageObjectData.TextLabelVariable Then lngSelectedIndex = lngCount
            lngCount = lngCount + 1
        Next
        cboTextLabels.SelectedIndex = lngSelectedIndex

        'Set up web view label configuration
        lngCount = 1
        ' The web-view label combo is built from the same project labels with the same
        ' "None"-first indexing.
        lngSelectedIndex = 0
        cboWebViewLabel.Items.Clear()
        cboWebViewLabel.Items.Add("None")
        For Each objLabel In Projects(PageObject.ProjectID).labels
            cboWebViewLabel.Items.Add(objLabel.Name)
            If objLabel.Name = PageObjectData.WebViewLabelVariable Then lngSelectedIndex = lngCount
            lngCount = lngCount + 1
        Next
        cboWebViewLabel.SelectedIndex = lngSelectedIndex

        txtSelectedTextLabel.Text = PageObjectData.SelectedText

        chkImageRefresh.Checked = PageObjectData.ImageRefresh
        numImageRefreshRate.Value = PageObjectData.ImageRefreshRate

        ' Actions are refreshed here with the object already resolved; this call does not depend
        ' on the combos filled below.
        RefreshObjectActions(PageObjectData)

        'Update the processor combo box
        cboCrestronProcessor.Items.Clear()
        ' All device combos are cleared together and refilled from one device loop, so their
        ' positions line up across every protocol.
        cboLutronProcessor.Items.Clear()
        cboRakoProcessor.Items.Clear()
        cboMagicEyeProcessor.Items.Clear()
        cboLegoolusProcessor.Items.Clear()
        cboNuvoDevice.Items.Clear()
        cboOpusDevice.Items.Clear()
        cboOpusTransmitDevice.Items.Clear()
        cboSystemlineDevice.Items.Clear()
        cboSystemlineMusicServerDevice.Items.Clear()
        cboLegrandDevice.Items.Clear()
        cboCBusDevice.Items.Clear()
        cboFutronixDevice.Items.Clear()
        cboHDLDevice.Items.Clear()
        cboArtnetDevice.Items.Clear()

        ' Unlike the variable lists, device combos have no "None" entry. The counter starts at 0
        ' and is incremented before use, so a stored match is 1-based and is later shifted down by
        ' one; 0 means not found.
        lngCount = 0
        lngSelectedIndex = 0
        lngLutronProcessorIndex = 0
        lngRakoProcessorIndex = 0
        lngMagicEyeProcessorIndex = 0
        lngLegoolusProcessorIndex = 0
        lngNuvoProcessorIndex = 0
        lngOpusProcessorIndex = 0
        lngOpusTransmitProcessorIndex = 0
        lngSystemlineControllerProcessorIndex = 0
        lngSystemlineMusicServerProcessorIndex = 0
        lngLegrandMyHomeProcessorIndex = 0
        lngCBusProcessorIndex = 0
        lngFutronixProcessorIndex = 0
        lngHDLProcessorIndex = 0
        lngArtnetProcessorIndex = 0

        For Each objDevice In Projects(PageObject.ProjectID).devices
            ' Deleted devices are skipped before the counter moves, so they take no combo
            ' position. For example, with Hall (deleted), Kitchen and Lounge and CrestronDevice
            ' "Lounge", Kitchen counts 1 and Lounge counts 2, which selects combo index 1.
            If objDevice.Deleted Then Continue For
            lngCount = lngCount + 1
            cboCrestronProcessor.Items.Add(objDevice.Name)
            cboLutronProcessor.Items.Add(objDevice.Name)
            cboRakoProcessor.Items.Add(objDevice.Name)
            cboMagicEyeProcessor.Items.Add(objDevice.Name)
            cboLegoolusProcessor.Items.Add(objDevice.Name)
            cboNuvoDevice.Items.Add(objDevice.Name)
            cboOpusDevice.Items.Add(objDevice.Name)
            cboOpusTransmitDevice.Items.Add(objDevice.Name)
            cboSystemlineDevice.Items.Add(objDevice.Name)
            cboSystemlineMusicServerDevice.Items.Add(objDevice.Name)
            cboLegrandDevice.Items.Add(objDevice.Name)
            cboCBusDevice.Items.Add(objDevice.Name)
            cboFutronixDevice.Items.Add(objDevice.Name)
            cboHDLDevice.Items.Add(objDevice.Name)
            cboArtnetDevice.Items.Add(objDevice.Name)

            If objDevice.Name = PageObjectData.LutronDevice Then lngLutronProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.CrestronDevice Then lngSelectedIndex = lngCount
            If objDevice.Name = PageObjectData.RakoDevice Then lngRakoProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.MarineMagicEyeDevice Then lngMagicEyeProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.LegoolusDevice Then lngLegoolusProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.NuvoDevice Then lngNuvoProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.OpusDevice Then lngOpusProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.OpusServerTransmitID Then lngOpusTransmitProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.SystemlineControllerDevice Then lngSystemlineControllerProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.SystemlineMusicServerDevice Then lngSystemlineMusicServerProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.LegrandMyHomeDevice Then lngLegrandMyHomeProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.CBusLightingDevice Then lngCBusProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.FutronixDevice Then lngFutronixProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.HDLDevice Then lngHDLProcessorIndex = lngCount
            If objDevice.Name = PageObjectData.ArtnetDevice Then lngArtnetProcessorIndex = lngCount
        Next

        ' When the link flag is off or the named device was not found among non-deleted devices,
        ' the object's stored device name is erased rather than just left unselected. Opening an
        ' object therefore changes its data.
        If lngSelectedIndex > 0 And PageObjectData.CrestronLink Then
            cboCrestronProcessor.SelectedIndex = lngSelectedIndex - 1
        Else
            PageObjectData.CrestronDevice = ""
        End If

        If lngLutronProcessorIndex > 0 And PageObjectData.LutronLink Then
            cboLutronProcessor.SelectedIndex = lngLutronProcessorIndex - 1
        Else
            PageObjectData.LutronDevice = ""
        End If

        If lngRakoProcessorIndex > 0 And PageObjectData.RakoLink Then
            cboRakoProcessor.SelectedIndex = lngRakoProcessorIndex - 1
        Else
            PageObjectData.RakoDevice = ""
        End If

        If lngMagicEyeProcessorIndex > 0 And PageObjectData.MarineMagicEyeLink Then
            cboMagicEyeProcessor.SelectedIndex = lngMagicEyeProcessorIndex - 1
        Else
            PageObjectData.MarineMagicEyeDevice = ""
        End If

        If lngLegoolusProcessorIndex > 0 And PageObjectData.LegoolusLink Then
            cboLegoolusProcessor.SelectedIndex = lngLegoolusProcessorIndex - 1
        Else
            PageObjectData.LegoolusDevice = ""
        End If

        If lngNuvoProcessorIndex > 0 And PageObjectData.NuvoLink Then
            cboNuvoDevice.SelectedIndex = lngNuvoProcessorIndex - 1
        Else
            PageObjectData.NuvoDevice = ""
        End If

        If lngOpusProcessorIndex > 0 And PageObjectData.OpusLink Then
            cboOpusDevice.SelectedIndex = lngOpusProcessorIndex - 1
        Else
            PageObjectData.OpusDevice = ""
        End If

        ' The Opus transmit device is gated by the same OpusLink flag as the Opus device, so
        ' turning Opus off clears both names.
        If lngOpusTransmitProcessorIndex > 0 And PageObjectData.OpusLink Then
            cboOpusTransmitDevice.SelectedIndex = lngOpusTransmitProcessorIndex - 1
        Else
            PageObjectData.OpusServerTransmitID = ""
        End If

        If lngSystemlineControllerProcessorIndex > 0 And PageObjectData.SystemlineControllerLink Then
            cboSystemlineDevice.SelectedIndex = lngSystemlineControllerProcessorIndex - 1
        Else
            PageObjectData.SystemlineControllerDevice = ""
        End If

        If lngSystemlineMusicServerProcessorIndex > 0 And PageObjectData.SystemlineMusicServerLink Then
            cboSystemlineMusicServerDevice.SelectedIndex = lngSystemlineMusicServerProcessorIndex - 1
        Else
            PageObjectData.SystemlineMusicServerDevice = ""
        End If

        If lngLegrandMyHomeProcessorIndex > 0 And PageObjectData.LegrandMyHomeLink Then
            cboLegrandDevice.SelectedIndex = lngLegrandMyHomeProcessorIndex - 1
        Else
            PageObjectData.LegrandMyHomeDevice = ""
        End If

        If lngCBusProcessorIndex > 0 And PageObjectData.CBusLightingLink Then
            cboCBusDevice.SelectedIndex = lngCBusProcessorIndex - 1
        Else
            PageObjectData.CBusLightingDevice = ""
        End If

        If lngFutronixProcessorIndex > 0 And PageObjectData.FutronixLink Then
            cboFutronixDevice.SelectedIndex = lngFutronixProcessorIndex - 1
        Else
            PageObjectData.FutronixDevice = ""
        End If

        If lngHDLProcessorIndex > 0 And PageObjectData.HDLLink Then
            cboHDLDevice.SelectedIndex = lngHDLProcessorIndex - 1
        Else
            PageObjectData.HDLDevice = ""
        End If

        If lngArtnetProcessorIndex > 0 And PageObjectData.ArtnetLink Then
            cboArtnetDevice.SelectedIndex = lngArtnetProcessorIndex - 1
        Else
            PageObjectData.ArtnetDevice = ""
        End If

        chkHDL.Checked = PageObjectData.HDLLink
        chkArtnet.Checked = PageObjectData.ArtnetLink
        chkCrestron.Checked = PageObjectData.CrestronLink
        ' This reads the checkbox just set from CrestronLink, so button hold is editable only for
        ' buttons linked to Crestron; its value is still loaded for every object.
        If chkCrestron.Checked And PageObjectData.ObjectType = PageObjectType.Object_Button Then
            chkCrestronButtonHold.Enabled = True
        Else
            chkCrestronButtonHold.Enabled = False
        End If
        chkCrestronRequestFeedback.Checked = PageObjectData.CrestronRequestFeedback
        chkCrestronButtonHold.Checked = PageObjectData.CrestronButtonHold
        chkLegrand.Checked = PageObjectData.LegrandMyHomeLink
        numCrestronJoin.Value = PageObjectData.CrestronDigitalJoin
        numCestronSerialJoin.Value = PageObjectData.CrestronSerialJoin

        numArtnetChannel.Value = PageObjectData.ArtnetDMXChannel
        numArtnetSubnet.Value = PageObjectData.ArtnetDMXSubnet
        numArtnetUniverse.Value = PageObjectData.ArtnetDMXUniverse

        'Update Lutron Button settings
        chkLutron.Checked = PageObjectData.LutronLink
        ' The Lutron button number is editable only on linked buttons, but its value is loaded for
        ' every object.
        If PageObjectData.ObjectType = PageObjectType.Object_Button And PageObjectData.LutronLink Then
            lblLutronButton.Enabled = True
            numLutronButton.Enabled = True
        Else
            lblLutronButton.Enabled = False
            numLutronButton.Enabled = False
        End If
        numLutronButton.Value = PageObjectData.LutronButton

        numRakoRoom.Value = PageObjectData.RakoRoom
        numRakoSceneChannel.Value = PageObjectData.RakoSceneChannel
        ' Gauges and colour wheels use resource String219 for both Rako labels and hide the Rako
        ' and MagicEye button-type controls; other objects use String210 and show them.
        If PageObjectData.ObjectType = PageObjectType.Object_Gauge Or PageObjectData.ObjectType = PageObjectType.Object_ColorWheel Then
            lblRakoSceneChannel.Text = rm.GetString("String219")
            LabelItem41.Text = rm.GetString("String219")
            cboRakoButtonType.Visible = False
            cboMarineMagicEyeButtonType.Visible = False
            LabelItem42.Visible = False
            txtMarineMagicEyeChannels.Visible = False
        Else
            lblRakoSceneChannel.Text = rm.GetString("String210")
            cboRakoButtonType.Visible = True
            cboRakoButtonType.Enabled = True
            cboMarineMagicEyeButtonType.Visible = True
            cboMarineMagicEyeButtonType.Enabled = True
            LabelItem42.Visible = True
            txtMarineMagicEyeChannels.Visible = True
            LabelItem41.Text = rm.GetString("String210")
        End If
        ' The scene channel is disabled first and re-enabled only in the plain case below. The
        ' flags are tested in order, so with both RakoSceneSave and RakoFadeUp set, index 1 is
        ' chosen and the channel stays disabled.
        lblRakoSceneChannel.Enabled = False
        numRakoSceneChannel.Enabled = False

        If PageObjectData.RakoSceneSave Then
            cboRakoButtonType.SelectedIndex = 1
        ElseIf PageObjectData.RakoFadeUp Then
            cboRakoButtonType.SelectedIndex = 2
        ElseIf PageObjectData.RakoFadeDown Then
            cboRakoButtonType.SelectedIndex = 3
        Else
            cboRakoButtonType.SelectedIndex = 0
            lblRakoSceneChannel.Enabled = True
            numRakoSceneChannel.Enabled = True
        End If
        chkRako.Checked = PageObjectData.RakoLink
        numMagicEye.Value = PageObjectData.MarineMagicEyeSceneChannel
        cboMarineMagicEyeButtonType.SelectedIndex = PageObjectData.MarineMagicEyeButtonType
        txtMarineMagicEyeChannels.Text = PageObjectData.MarineMagicEyeSceneChannels
        chkMarineMagicEye.Checked = PageObjectData.MarineMagicEyeLink
        chkLegoolus.Checked = PageObjectData.LegoolusLink
        numLegoolus.Value = PageObjectData.LegoolusChannel
        chkNuvo.Checked = PageObjectData.NuvoLink
        numNuvoSource.Value = PageObjectData.NuvoSource
        numNuvoZone.Value = PageObjectData.NuvoZone
        ' The Nuvo command list must be filled before its index is set. A negative stored command
        ' leaves whatever selection the fill produced.
        FillinNuvoCommands()
        If PageObjectData.NuvoCommand >= 0 Then cboNuvoCommand.SelectedIndex = PageObjectData.NuvoCommand
        chkFutronix.Checked = PageObjectData.FutronixLink
        numFutronixAddress.Value = PageObjectData.FutronixAddress
        numFutronixParam1.Value = PageObjectData.FutronixParam1
        ' The scene combo takes FutronixParam2 for every object type, even when it is hidden.
        cboFutronixScene.SelectedIndex = PageObjectData.FutronixParam2
        ' FutronixOperationType feeds the function combo only for buttons and the gauge-type combo
        ' only for gauges. Colour wheels show the gauge-type combo, but it is not set from the
        ' object here.
        If PageObjectData.ObjectType = PageObjectType.Object_Button Then
            cboFutronixFunction.SelectedIndex = PageObjectData.FutronixOperationType
        End If
        If PageObjectData.ObjectType = PageObjectType.Object_Gauge Then
            cboFutronixGaugeType.SelectedIndex = PageObjectData.FutronixOperationType
        End If
        numFutronixCircuitLevel.Value = PageObjectData.FutronixParam3
        chkCBusLighting.Checked = PageObjectData.CBusLightingLink
        cboCBusFunction.SelectedIndex = PageObjectData.CBusLightingFunction
        numCBusGroup.Value = PageObjectData.CBusLightingGroup
        ' The C-Bus function is editable only on a button linked to C-Bus; the group number is
        ' loaded regardless.
        If PageObjectData.CBusLightingLink And PageObjectData.ObjectType = PageObjectType.Object_Button Then
            LabelItem69.Enabled = True
            cboCBusFunction.Enabled = True
        Else
            LabelItem69.Enabled = False
            cboCBusFunction.Enabled = False
        End If

        chkOpus.Checked = CBool(PageObjectData.OpusLink)
        numOpusMCU.Value = PageObjectData.OpusMCU
        numOpusZone.Value = PageObjectData.OpusZone
        numOpusMaxVolume.Value = PageObjectData.OpusGaugeMax

        'Systemline
        chkSystemlineController.Checked = PageObjectData.SystemlineControllerLink
        numSystemlineSource.Value = PageObjectData.SystemlineControllerSource
        numSystemlineZone.Value = PageObjectData.SystemlineControllerZone
        cboSystemlineFunction.SelectedIndex = PageObjectData.SystemlineControllerFunction
        chkSystemlineMusicServer.Checked = PageObjectData.SystemlineMusicServerLink
        cboSystemlineMusicServerFunction.SelectedIndex = PageObjectData.SystemlineMusicServerFunction
        numSystemlineMusicServerZone.Value = PageObjectData.SystemlineMusicServerZone
        numSystemlineMusicServerLineNumber.Value = PageObjectData.SystemlineMusicServerLineNumber
        'Opus
        boolUpdateRibbon = False

        ' A negative OpusItem skips selection entirely. For gauges, item 0 shows the transmit
        ' device and maximum volume controls, and any other item hides them. For example, a gauge
        ' with OpusItem 0 while LabelItem56 is hidden shows all four controls and flags a
        ' relayout.
        If PageObjectData.OpusItem >= 0 Then
            If PageObjectData.ObjectType = PageObjectType.Object_Gauge Then
                cboOpusGaugeItem.SelectedIndex = PageObjectData.OpusItem
                If PageObjectData.OpusItem = 0 Then
                    If Not LabelItem56.Visible Then
                        LabelItem56.Visible = True
                        LabelItem57.Visible = True
                        cboOpusTransmitDevice.Visible = True
                        numOpusMaxVolume.Visible = True
                        boolUpdateRibbon = True
                    End If
                Else
                    ' Visibility is only toggled when it differs from what is wanted, so the
                    ' relayout flag marks real changes only.
                    If LabelItem56.Visible Then
                        LabelItem56.Visible = False
                        LabelItem57.Visible = False
                        cboOpusTransmitDevice.Visible = False
                        numOpusMaxVolume.Visible = False
                        boolUpdateRibbon = True
                    End If
                End If
            Else
                cboOpusItem.SelectedIndex = PageObjectData.OpusItem
            End If
        End If

        ' Non-gauge objects always end with the Opus transmit and volume controls hidden, covering
        ' a switch from a gauge showing them.
        If PageObjectData.ObjectType <> PageObjectType.Object_Gauge Then
            If LabelItem56.Visible = True Then
                LabelItem56.Visible = False
                LabelItem57.Visible = False
                cboOpusTransmitDevice.Visible = False
                numOpusMaxVolume.Visible = False
                boolUpdateRibbon = True
            End If
        End If
        If boolUpdateRibbon = True Then
            RibbonBar39.RecalcLayout()
            RibbonPanel3.PerformLayout()
        End If

        txtWebViewAddress.Text = PageObjectData.WebViewAddress
        chkWebViewRefreshPageLoad.Checked = PageObjectData.WebViewPageLoadRefresh

        ' RibbonBar34 and RibbonBar21 changed enablement earlier, so they are laid out again
        ' unconditionally before the panel relayout.
        RibbonBar34.RecalcLayout()
        RibbonBar21.RecalcLayout()
        RibbonPanel3.PerformLayout()

        cboLutronProcessor.Refresh()
        txtLutronAddress.Text = PageObjectData.LutronAddress

        RibbonBar13.Refresh()
        RibbonBar14.Refresh()

        ' The object tab is shown and checked while the device and processor tabs are hidden. The
        ' Tag is cleared only after this, the last control change of the refresh.
        ribObjectProperties.Visible = True
        ribDeviceProperties.Visible = False
        ribProcessorProperties.Visible = False
        ribObjectProperties.Checked = True
        ribObjectProperties.Tag = ""

    End Sub

End Class
