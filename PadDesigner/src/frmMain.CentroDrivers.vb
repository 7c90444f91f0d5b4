' Partial form code for the designer's ribbon: it handles controls that edit the selected page
' object's lighting and link settings, device processor IDs and driver component links, and also
' image search, a size preset, and expanding ribbon sections. Page-object handlers take the
' selected button's Tag and use its project, page and object IDs to find the clsPageObject, then
' write the control's value into it. Device handlers act on the object shown in AdvPropertyGrid1,
' which must be a clsDevice. Most handlers first check NotLoaded, so that filling the controls in
' code does not write values back into the model.
Imports DevComponents.DotNetBar
Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar.Rendering
Imports System.Text
Imports DevComponents.AdvTree
Imports System.IO

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Futronix Events"
    Private Sub cboFutronixScene_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFutronixScene.SelectedIndexChanged
        ' Skips the write while the form is still loading or filling controls in code, so that
        ' setting the combo's index does not change the object.
        If NotLoaded Then Exit Sub
        ' The selected button's Tag holds the IDs that find its object through Projects, pages and
        ' objects; the same lookup is repeated in each handler below.
        Dim poi As PageObjectInfo = Me.CurrentlySelectedButton.Tag                  'p
        With CType(Projects.Item(poi.ProjectID).pages(poi.PageID).objects(poi.ObjectID), clsPageObject)   'p
            ' The scene index is saved as the second parameter only for operation types 0 and 3;
            ' for any other type, changing the combo leaves the object unchanged.
            If .FutronixOperationType = 0 Or .FutronixOperationType = 3 Then
                .FutronixParam2 = cboFutronixScene.SelectedIndex
            End If
        End With
    End Sub
    Private Sub cboFutronixFunction_Click(sender As Object, e As EventArgs) Handles cboFutronixFunction.Click

    End Sub

    Private Sub numFutronixCircuitLevel_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numFutronixCircuitLevel.ValueChanged
        If NotLoaded Then Exit Sub
        Dim poi As PageObjectInfo = Me.CurrentlySelectedButton.Tag                 'p
        With CType(Projects.Item(poi.ProjectID).pages(poi.PageID).objects(poi.ObjectID), clsPageObject)  'p
            ' The level is saved as the third parameter whatever the operation type is.
            .FutronixParam3 = numFutronixCircuitLevel.Value
        End With
    End Sub

    Private Sub cboFutronixGaugeType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFutronixGaugeType.SelectedIndexChanged

        If NotLoaded Then Exit Sub
        Dim poi As PageObjectInfo = Me.CurrentlySelectedButton.Tag
        With CType(Projects.Item(poi.ProjectID).pages(poi.PageID).objects(poi.ObjectID), clsPageObject)
            ' Only gauge objects take a gauge operation type; for other objects the selection is
            ' ignored and the layout is not refreshed.
            If .ObjectType <> PageObjectType.Object_Gauge Then Exit Sub
            .FutronixOperationType = cboFutronixGaugeType.SelectedIndex

            ' Only indices 0 and 1 change the labels. For any other index the type is still saved,
            ' but the labels and visibility keep whatever they were before.
            Select Case .FutronixOperationType
                Case 0
                    Me.LabelItem84.Text = "Channel"
                    Me.cboFutronixScene.Visible = False
                    Me.LabelItem85.Visible = False
                    ' The second label gets the text "Scene" here even though it is hidden, so it
                    ' already reads correctly if another path shows it.
                    Me.LabelItem85.Text = "Scene"
                    Me.numFutronixCircuitLevel.Visible = False
                Case 1
                    Me.LabelItem84.Text = "Zone"
                    Me.cboFutronixScene.Visible = False
                    Me.LabelItem85.Visible = False
                    Me.numFutronixCircuitLevel.Visible = False
            End Select
            ' The ribbon bar's layout is recalculated and redrawn because hiding items changes its
            ' size.
            RibbonBar60.RecalcLayout()
            RibbonBar60.Refresh()
        End With
    End Sub



#End Region

    Private Sub ButtonItem146_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItem146.Click
        Dim d As clsDevice
        Dim od As clsDevice = AdvPropertyGrid1.SelectedObject
        For Each d In Projects.Item(CurrentProjectID).devices
            ' The comparison parses as (d.Name = od.Name) = False, so it skips the edited device
            ' itself by name. It also skips devices of the processor type, which may share network
            ' IDs.
            If d.Name = od.Name = False And d.DeviceType <> DeviceTypes.Crestron_Processor Then
                ' Another device already uses the requested network ID, so the change is refused
                ' and the spinner is set back to the device's current ID.
                If d.ProcessorNetworkID = numDeviceProcessorID.Value Then
                    MessageBox.Show(rm.GetString("String1179"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Hand) '"ERROR"
                    numDeviceProcessorID.Value = od.ProcessorNetworkID
                    Exit Sub
                End If

            End If
        Next

        ' The device is updated only after every other device has been checked.
        od.ProcessorNetworkID = numDeviceProcessorID.Value
    End Sub

    Private Sub ButtonItem147_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItem147.Click
        Dim od As clsDevice = AdvPropertyGrid1.SelectedObject
        Try
            ' Builds an https address from the device's IP address and a fixed port and path, and
            ' opens it with the shell. If the launch throws, the full address is shown to the user
            ' so they can open it by hand.
            Process.Start("https://" & od.IPAddress & ":8081/ui/graphs")
        Catch ex As Exception
            MessageBox.Show(rm.GetString("String438") & " https://" & od.IPAddress & ":8081/ui/graphs", rm.GetString("StringERROR"), MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub ButtonItem148_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem148.Click
        ' Adds a new processor device of this type through the form's shared add routine.
        Me.AddJalneRoProcessor(DeviceTypes.JalneRo_CentroC)
    End Sub

    ''' <summary>
    ''' CentroDriverEquipmentPos indexes the CentroDrivers templates. The handlers below pass 1 and
    ''' 2. The device's component list is first brought up to the template's length, then the link
    ''' dialog runs, and afterwards the list is emptied if nothing was linked.
    ''' </summary>
    Public Sub ConfigureCentroDriverComponents(ByVal CentroDriverEquipmentPos As Integer)
        If NotLoaded Then Exit Sub

        'now launch the new editor

        Dim od As clsDevice = AdvPropertyGrid1.SelectedObject
        Dim c As clsCentroDriverComponent

        Dim LinkExists As Boolean

        'first add missing components to od e.g. if one is added after the device is put on the page
        If od.CentroDriverComponents.Count < CentroDrivers(CentroDriverEquipmentPos).Components.count Then
            ' Only the template entries the device lacks are copied, so links already set on
            ' existing components are kept. For example, a device with 3 components and a template
            ' with 5 gets startNum 4; i runs 4 and 5 and copies template items 3 and 4
            ' (zero-based).
            Dim startNum As Integer = od.CentroDriverComponents.Count + 1
            Dim NewCopy As clsCentroDriverComponent
            For i As Integer = startNum To CentroDrivers(CentroDriverEquipmentPos).Components.count
                c = CentroDrivers(CentroDriverEquipmentPos).Components.item(i - 1)
                ' Each new entry is a copy made with Copy(False), so editing the device's
                ' component does not change the shared template.
                NewCopy = c.Copy(False)
                od.CentroDriverComponents.Add(NewCopy)
            Next
        End If

        'we need to launch the editor in any case since drivers can be amended any time too and the number available
        'to assign and to show to install need to be refreshed

        Dim newf As New frmCentroDriverLinks
        newf.projectID = CurrentProjectID
        ' The dialog gets the device's own component collection, and the link check below reads
        ' that same collection after the dialog closes.
        newf.theComponents = od.CentroDriverComponents

        newf.ShowDialog()
        ' The dialog is disposed as soon as ShowDialog returns, because a modal form is not
        ' disposed when it closes.
        newf.Dispose()

        'if none linked then get rid of all components
        LinkExists = False 'check at least one link exists
        For Each c In od.CentroDriverComponents 'deliberately not "me"
            ' A component counts as linked when its AssignedVariable is non-empty, and one such
            ' component is enough to keep the whole list.
            If c.AssignedVariable <> "" Then LinkExists = True : Exit For
        Next

        If LinkExists = False Then
            'tidyup
            od.CentroDriverComponents.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Unlike the fixed-driver version, no template components are added here. The dialog works
    ''' only with what the device already holds, and the captions for the two ID fields, and whether
    ''' the device ID is shown, come from the caller.
    ''' </summary>
    Public Sub ConfigureCentroDynamicDriverComponents(ByVal NodeIDName As String, ByVal ValueIDName As String, ByVal Caption As String, ByVal ShowHDLDeviceID As Boolean)
        If NotLoaded Then Exit Sub
        Dim od As clsDevice = AdvPropertyGrid1.SelectedObject
        Dim c As clsCentroDriverComponent
        Dim LinkExists As Boolean

        Dim newf As New frmCentroDynamicDriverLinks
        newf.Caption = Caption
        newf.NodeIDText = NodeIDName
        newf.ValueIDText = ValueIDName
        newf.projectID = CurrentProjectID
        newf.theComponents = od.CentroDriverComponents
        newf.ShowHDLDeviceID = ShowHDLDeviceID
        newf.ShowDialog()
        newf.Dispose()

        'if none linked then get rid of all components
        LinkExists = False 'check at least one link exists
        For Each c In od.CentroDriverComponents 'deliberately not "me"
            If c.AssignedVariable <> "" Then LinkExists = True : Exit For
        Next

        If LinkExists = False Then
            'tidyup
            od.CentroDriverComponents.Clear()
        End If
    End Sub
    Private Sub btnHeatmiserNeoModule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHeatmiserNeoModule.Click
        ConfigureCentroDriverComponents(2)
    End Sub

    Private Sub RibbonBar57_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar57.DialogLauncherMouseDown
        ' The dialog launcher shows or hides the extra container. The bar recalculates its own
        ' layout and the panel re-lays out the bars so that the width change takes effect.
        ItemContainer151.Visible = Not ItemContainer151.Visible
        RibbonBar57.RecalcLayout()
        RibbonPanel4.PerformLayout()
    End Sub

    Private Sub RibbonBar57_ItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonBar57.ItemClick

    End Sub

    Private Sub btnTexecomModule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTexecomModule.Click
        ConfigureCentroDriverComponents(1)
    End Sub

    Private Sub RibbonBar61_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar61.DialogLauncherMouseDown
        ItemContainer152.Visible = Not ItemContainer152.Visible
        RibbonBar61.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar61_ItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonBar61.ItemClick

    End Sub

    Private Sub chkHDL_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkHDL.CheckedChanged
        If NotLoaded Then Exit Sub
        Dim poi As PageObjectInfo = Me.CurrentlySelectedButton.Tag             'p
        With CType(Projects.Item(poi.ProjectID).pages(poi.PageID).objects(poi.ObjectID), clsPageObject) 'p
            ' Only one link technology may be enabled on an object. Clearing the checkbox here
            ' raises this handler again with Checked False, which sets the object's flag to False
            ' and disables the related controls before the message appears.
            If (.ArtnetLink Or .FutronixLink Or .LutronLink Or .RakoLink Or .MarineMagicEyeLink Or .LegoolusLink Or .CrestronLink Or .OpusLink Or .SystemlineControllerLink Or .SystemlineMusicServerLink Or .NuvoLink Or .CBusLightingLink Or chkLegrand.Checked) And chkHDL.Checked Then
                chkHDL.Checked = False
                MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation) '"Can't have multiple different linking technologies enabled on one Object", "ERROR"
                Exit Sub
            End If
            ' The object's flag follows the checkbox only after the conflict check has passed.
            .HDLLink = chkHDL.Checked

            ' The config button, device combo and their label are enabled only while the link is
            ' on.
            If chkHDL.Checked Then
                btnHDLConfig.Enabled = True
                cboHDLDevice.Enabled = True
                LabelItem87.Enabled = True
            Else
                btnHDLConfig.Enabled = False
                cboHDLDevice.Enabled = False
                LabelItem87.Enabled = False
            End If
        End With
    End Sub

    Private Sub btnHDLConfig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHDLConfig.Click
        If NotLoaded Then Exit Sub
        Dim poi As PageObjectInfo = Me.CurrentlySelectedButton.Tag            'p
        Dim po As clsPageObject = CType(Projects.Item(poi.ProjectID).pages(poi.PageID).objects(poi.ObjectID), clsPageObject)  'p
        With po
            ' Only gauges, buttons, labels and color wheels can be set up in the link dialog; any
            ' other type gets an error message instead.
            If .ObjectType = PageObjectType.Object_Gauge Or _
                .ObjectType = PageObjectType.Object_Button Or _
                .ObjectType = PageObjectType.Object_Label Or _
                .ObjectType = PageObjectType.Object_ColorWheel Then

                Dim f As New frmHDLSetup
                ' The setup dialog is handed the page object itself, so it writes its settings
                ' straight onto the object.
                f.o = po

                f.ShowDialog()
                f.Dispose()
            Else
                MessageBox.Show(rm.GetString("String1109"), rm.GetString("StringERROR"), MessageBoxButtons.OK) '"Can only control Gauges, ColorWheels, Labels or a Button (set to Direct Link) object with HDL link", "ERROR")
                Exit Sub
            End If
        End With
    End Sub

    Private Sub cboHDLDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHDLDevice.SelectedIndexChanged
        If NotLoaded Then Exit Sub

        Dim poi As PageObjectInfo = Me.CurrentlySelectedButton.Tag             'p
        ' The device combo's text is stored, not its index, so the object keeps the device name as
        ' shown.
        CType(Projects.Item(poi.ProjectID).pages(poi.PageID).objects(poi.ObjectID), clsPageObject).HDLDevice = cboHDLDevice.Text          'p
    End Sub

    Private Sub btnFindImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFindImage.Click

        Dim f As String = ""


        ' InputBox returns an empty string on Cancel as well as on blank input, and both end the
        ' search.
        f = InputBox("Please enter part of the image file name", "SEARCH IMAGES")

        If f = "" Then Exit Sub

        'build list of images containing f then load
        If Not treeObjects.SelectedNode Is Nothing Then
            ' With a tree node selected, the images under that node's Tag are searched for the
            ' text. Without one, the list is filled again with no filter and the search text is
            ' not used.
            PopulateListImages(treeObjects.SelectedNode.Tag, True, f)
        Else
            PopulateListImages("", False, "")
        End If

        If ItemPanelImages.Items.Count = 0 Then
            MessageBox.Show("No Matches Found", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The warning is based only on how many items the panel holds after the list is filled.
        If ItemPanelImages.Items.Count > 500 Then
            MessageBox.Show("Over 500 matches found, search stopped", "WARNING", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub ButtonItem151_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItem151.Click
        ' This size option acts like one choice in a radio group: it checks itself and clears the
        ' other size buttons, and it hides the retina checkbox, which does not apply to this
        ' option.
        chkRetina.Visible = False
        ButtonItem119.Checked = False
        ButtonItem151.Checked = True
        ButtonItem8.Checked = False
        ButtonItem9.Checked = False
        ButtonItem10.Checked = False
        ButtonItem11.Checked = False
        ButtonItem47.Checked = False
        ButtonItem85.Checked = False
        ButtonItem27.Checked = False
        MessageBox.Show(rm.GetString("String434"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information) '"Values entered in Sizes must be as shown in the Button on the SmartPad.  The values shown are as shown when the Retina option is OFF, although your SmartPad may be creating a Tablet with Retina ON, in which case values entered in Sizes will automatically be doubled for you.  If you wish to make the image the same size regardless of the \nRetina mode, select Tablet/others.  If you wish to scale the images to match the Retina images, select Tablet (retina scaled).", "INFORMATION")
    End Sub

    Private Sub RibbonBar62_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar62.DialogLauncherMouseDown
        ItemContainer157.Visible = Not ItemContainer157.Visible
        ' Both extra containers are toggled together, so they stay in step as long as they start
        ' with the same visibility.
        ItemContainer165.Visible = Not ItemContainer165.Visible
        RibbonBar62.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar62_ItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonBar62.ItemClick

    End Sub

    Private Sub ButtonItem152_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItem152.Click
        ' This button always shows the extra containers, while the dialog launcher toggles them.
        ItemContainer157.Visible = True
        ItemContainer165.Visible = True
        RibbonBar62.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub cboColorWheelBlue_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboColorWheelBlue.SelectedIndexChanged
        Dim poi As PageObjectInfo = Me.CurrentlySelectedButton.Tag            'p
        ' The combo's text, not its index, is stored as the blue channel number. Unlike most other
        ' handlers here, this one has no NotLoaded check.
        CType(Projects.Item(poi.ProjectID).pages(poi.PageID).objects(poi.ObjectID), clsPageObject).ColorWheelBlueNumber = cboColorWheelBlue.Text
    End Sub

    Private Sub cboColorWheelGreen_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboColorWheelGreen.SelectedIndexChanged
        Dim poi As PageObjectInfo = Me.CurrentlySelectedButton.Tag          'p
        ' Stores the green channel number from the combo's text, in the same way as blue.
        CType(Projects.Item(poi.ProjectID).pages(poi.PageID).objects(poi.ObjectID), clsPageObject).ColorWheelGreenNumber = cboColorWheelGreen.Text
    End Sub

    Private Sub cboColorWheelRed_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboColorWheelRed.SelectedIndexChanged
        Dim poi As PageObjectInfo = Me.CurrentlySelectedButton.Tag             'p
        ' Stores the red channel number from the combo's text, in the same way as blue.
        CType(Projects.Item(poi.ProjectID).pages(poi.PageID).objects(poi.ObjectID), clsPageObject).ColorWheelRedNumber = cboColorWheelRed.Text

    End Sub

    Private Sub RibbonBar63_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar63.DialogLauncherMouseDown
        ' Shows or hides the extra container, then re-lays out the bar and panel as for the other
        ' launchers.
        ItemContainer161.Visible = Not ItemContainer161.Visible
        RibbonBar63.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar63_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RibbonBar63.DragDrop

    End Sub

    Private Sub RibbonBar63_ItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonBar63.ItemClick

    End Sub

    Private Sub ButtonItem153_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItem153.Click
        ' Always shows the container, where the dialog launcher toggles it.
        ItemContainer161.Visible = True
        RibbonBar63.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

End Class
