' Handles ribbon and property-panel events of the main designer form for the selected page object,
' the selected device and the current project. Most object handlers find the page object through
' the PageObjectInfo in CurrentlySelectedButton.Tag, which holds project, page and object indices
' into Projects, and write the control's value into it. They return early while NotLoaded is set,
' so filling the controls doesn't write values back. Two handlers reorder a page's objects list
' and then rebuild the page with RefreshPage. Others save a device with BinaryFormatter, open a
' device's web page, run setup dialogs, or show and hide the Futronix controls.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Edits the Y coordinate of whichever orientation the page is currently shown in, and moves
    ''' the on-screen button to match.
    ''' </summary>
    Private Sub numObjectY_ValueChanged(sender As Object, e As System.EventArgs) Handles numObjectY.ValueChanged
        If NotLoaded = True Then Exit Sub
        Dim pi As PageObjectInfo = DirectCast(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim DeltaY As Int32 = 0
        Dim p As clsPageObject = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)
        If CurrentPageOrientationPortrait Then
            ' The delta must be taken before the stored value is overwritten. For example,
            ' Portrait_Y 100 with a new value of 130 gives DeltaY 30.
            DeltaY = numObjectY.Value - p.Portrait_Y
            p.Portrait_Y = numObjectY.Value
            AdvPropertyGrid1.UpdatePropertyValue("Portrait_Y")
        Else
            DeltaY = numObjectY.Value - p.Landscape_Y
            p.Landscape_Y = numObjectY.Value
            AdvPropertyGrid1.UpdatePropertyValue("Landscape_Y")
        End If
        ' Shifts the button by the same amount the stored coordinate changed, rather than
        ' assigning the value to Top.
        CurrentlySelectedButton.Top += DeltaY
    End Sub

    Private Sub chkDisableDarken_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkDisableDarken.CheckedChanged
        If NotLoaded Then Exit Sub
        If CurrentlySelectedButton Is Nothing = True Then Exit Sub
        Dim pi As PageObjectInfo = DirectCast(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim p As clsPageObject = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)
        p.DisableHighlightDarken = chkDisableDarken.Checked
    End Sub


    ''' <summary>
    ''' Moves the selected object to the end of its page's objects list. For example, [A,B,C] with B
    ''' selected (index 1) becomes [A,C,B].
    ''' </summary>
    Private Sub ButtonItem94_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem94.Click
        If NotLoaded = True Then Exit Sub
        If CurrentlySelectedButton Is Nothing = True Then Exit Sub

        Dim pi As PageObjectInfo = DirectCast(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim p As clsPageObject
        Dim LinkedObject As ArrayList
        LinkedObject = Projects(pi.ProjectID).pages(pi.PageID).objects
        p = LinkedObject(pi.ObjectID)
        ' The list is the page's own ArrayList, so removing and re-adding changes the page in
        ' place. After the move, the ObjectID held in button tags no longer matches positions,
        ' which is why RefreshPage rebuilds the page before the ribbon returns to the page layout
        ' tab.
        LinkedObject.RemoveAt(pi.ObjectID)
        LinkedObject.Add(p)
        RefreshPage(pi.ProjectID, pi.PageID)
        ribPageLayout.Checked = True

        ribObjectProperties.Visible = False
    End Sub

    ''' <summary>
    ''' Moves the selected object to the front of its page's objects list. Every object, the
    ''' selected one included, is replaced by o.Copy(True), and the page receives the new list. For
    ''' example, [A,B,C] with C selected becomes [C',A',B'].
    ''' </summary>
    Private Sub ButtonItem40_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem40.Click
        If NotLoaded = True Then Exit Sub
        If CurrentlySelectedButton Is Nothing = True Then Exit Sub

        Dim l As ArrayList
        Dim o As clsPageObject
        Dim pi As PageObjectInfo = DirectCast(CurrentlySelectedButton.Tag, PageObjectInfo)
        o = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)

        l = New ArrayList()
        l.Add(o.Copy(True))
        'remove the original object and add back in copy of selected object + remaining objects
        Projects(pi.ProjectID).pages(pi.PageID).objects.RemoveAt(pi.ObjectID)
        ' This loop reuses o. Because the selected object was removed just before, it is not
        ' copied a second time.
        For Each o In Projects(pi.ProjectID).pages(pi.PageID).objects
            l.Add(o.Copy(True))
        Next
        Projects(pi.ProjectID).pages(pi.PageID).objects = l

        RefreshPage(pi.ProjectID, pi.PageID)
        ribPageLayout.Checked = True

        ribObjectProperties.Visible = False
    End Sub

    ''' <summary>
    ''' Serializes the device selected in the property grid into a .dcd file, starting in the
    ''' Devices folder under HOME_DIR. FileMode.Create overwrites an existing file of the same name.
    ''' The saved-devices list is then repopulated so it includes the new file.
    ''' </summary>
    Private Sub ButtonItem32_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem32.Click

        Dim d As clsDevice = DirectCast(AdvPropertyGrid1.SelectedObject, clsDevice)
        With SaveFileDialog1
            .Filter = rm.GetString("String2") + "|*.dcd"
            .InitialDirectory = HOME_DIR + "Devices"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim ms As New FileStream(.FileName, FileMode.Create)
                Dim formatter As New BinaryFormatter
                formatter.Serialize(ms, d)
                ms.Close()
                PopulateSavedDevices()
            End If
        End With
    End Sub

    Private Sub ButtonItem100_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem100.Click
        Dim i As clsDevice = DirectCast(AdvPropertyGrid1.SelectedObject, clsDevice)
        Try
            Process.Start("https://" & i.IPAddress & ":8081/ui")
        Catch ex As Exception
            ' If Process.Start throws, the error message shows the same URL.
            MessageBox.Show(rm.GetString("String438") & " https://" & i.IPAddress & ":8081/ui", rm.GetString("StringERROR"), Windows.Forms.MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub ButtonItem96_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub ButtonItem95_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem95.Click

    End Sub

    Private Sub ButtonItem96_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ButtonItem132_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem132.Click

    End Sub


    ''' <summary>
    ''' Shows the Pebble setup dialog modally for the current project and disposes it once it
    ''' closes.
    ''' </summary>
    Private Sub ButtonItem44_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem44.Click
        Dim frm As New frmPebbleSetup
        frm.project = Projects(CurrentProjectID)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the UI wizard on the current project. It then rebuilds that project's page list in the
    ''' tree, because the wizard may have changed its pages.
    ''' </summary>
    Private Sub ButtonItem96_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem96.Click
        Dim f As New frmUIWizard
        f.p = Projects(CurrentProjectID)
        f.ShowDialog()
        f.Dispose()

        For Each projectNode As TreeNode In treeProjects.Nodes
            For Each child As TreeNode In projectNode.Nodes
                ' Page nodes are found by tag. For example, CurrentProjectID 2 matches
                ' "_P2_Pages". Exit Sub leaves both loops at the first match. If no node matches,
                ' the tree is left unchanged.
                If child.Tag = "_P" & CurrentProjectID.ToString & "_Pages" Then
                    child.Nodes.Clear()
                    AddProjectPagesToPageNode(Projects(CurrentProjectID), CurrentProjectID, child)
                    Exit Sub
                End If
            Next
        Next
    End Sub

    Private Sub chkStatusBarLight_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkStatusBarLight.CheckedChanged
        If NotLoaded Then Exit Sub
        Projects(CurrentProjectID).statusbarlightcontent = chkStatusBarLight.Checked
    End Sub

    Private Sub butPreview_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles butPreview.PreviewKeyDown

    End Sub

    Private Sub numProcessorRemotePort_ValueChanged(sender As Object, e As System.EventArgs) Handles numProcessorRemotePort.ValueChanged
        If NotLoaded Then Exit Sub
        Dim d As clsDevice = DirectCast(AdvPropertyGrid1.SelectedObject, clsDevice)
        ' UpdatePropertyValue makes the property grid show the new port, since the grid does not
        ' see changes made through this control.
        d.RemotePort = numProcessorRemotePort.Value
        AdvPropertyGrid1.UpdatePropertyValue("RemotePort")
    End Sub

    Private Sub btnHeatmiserModule_Click(sender As System.Object, e As System.EventArgs) Handles btnHeatmiserModule.Click
        ' Passes 0 to ConfigureCentroDriverComponents.
        ConfigureCentroDriverComponents(0)
    End Sub

    Private Sub chkFutronix_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkFutronix.CheckedChanged
        If NotLoaded Then Exit Sub
        Dim pi As PageObjectInfo = DirectCast(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim p As clsPageObject = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)

        ' A Futronix link is refused when any other lighting or control link is already set on the
        ' object. The box is unchecked and an error is shown. In that case this call returns
        ' before FutronixLink is changed.
        If chkFutronix.Checked AndAlso (p.CBusLightingLink Or p.CrestronLink Or p.OpusLink Or p.LutronLink Or p.RakoLink Or p.SystemlineControllerLink Or p.LegrandMyHomeLink Or p.MarineMagicEyeLink Or p.NuvoLink Or p.SystemlineMusicServerLink Or p.LegoolusLink Or p.HDLLink Or p.ArtnetLink) Then
            chkFutronix.Checked = False
            MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        p.FutronixLink = chkFutronix.Checked

        ' The Futronix labels and inputs are enabled only while the link is on, so they always
        ' follow the checkbox state.
        If chkFutronix.Checked Then
            LabelItem82.Enabled = True
            LabelItem83.Enabled = True
            LabelItem84.Enabled = True
            LabelItem85.Enabled = True

            cboFutronixDevice.Enabled = True
            numFutronixAddress.Enabled = True

            numFutronixParam1.Enabled = True
            cboFutronixFunction.Enabled = True
            cboFutronixGaugeType.Enabled = True
        Else
            LabelItem82.Enabled = False
            LabelItem83.Enabled = False
            LabelItem84.Enabled = False
            LabelItem85.Enabled = False

            cboFutronixDevice.Enabled = False
            numFutronixAddress.Enabled = False

            numFutronixParam1.Enabled = False
            cboFutronixFunction.Enabled = False
            cboFutronixGaugeType.Enabled = False
        End If
    End Sub

    Private Sub ButtonItem144_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem144.Click
        ' Both this button and the ribbon bar's dialog launcher toggle the same container.
        ' RecalcLayout and PerformLayout make the ribbon resize for the shown or hidden items.
        ItemContainer147.Visible = Not ItemContainer147.Visible
        RibbonBar60.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar60_DialogLauncherMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar60.DialogLauncherMouseDown
        ItemContainer147.Visible = Not ItemContainer147.Visible
        RibbonBar60.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar60_ItemClick(sender As System.Object, e As System.EventArgs) Handles RibbonBar60.ItemClick

    End Sub

    Private Sub cboFutronixDevice_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboFutronixDevice.SelectedIndexChanged
        If NotLoaded Then Exit Sub
        Dim pi As PageObjectInfo = DirectCast(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim p As clsPageObject = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)
        ' Stores the combo's text, not its index.
        p.FutronixDevice = cboFutronixDevice.Text
    End Sub

    Private Sub cboFutronixFunction_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboFutronixFunction.SelectedIndexChanged
        If NotLoaded Then Exit Sub
        Dim pi As PageObjectInfo = DirectCast(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim p As clsPageObject = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)
        ' Only button objects take a Futronix operation type. For other object types, the stored
        ' value and the labels stay unchanged.
        If p.ObjectType <> PageObjectType.Object_Button Then Exit Sub

        ' Stores the selected index, so the order of the combo's items defines what each number
        ' means.
        p.FutronixOperationType = cboFutronixFunction.SelectedIndex
        ' Indices 0 and 3 show Zone and a scene list, 1 shows Channel alone, 2 shows Channel with
        ' a numeric level, and 4 shows Zone alone. Any other index, such as -1 when nothing is
        ' selected, leaves the labels and visibility as they were.
        Select Case p.FutronixOperationType
            Case 0, 3
                LabelItem84.Text = "Zone"
                cboFutronixScene.Visible = True
                LabelItem85.Visible = True
                LabelItem85.Text = "Scene"
                numFutronixCircuitLevel.Visible = False
            Case 1
                LabelItem84.Text = "Channel"
                cboFutronixScene.Visible = False
                LabelItem85.Visible = False
                numFutronixCircuitLevel.Visible = False
            Case 2
                LabelItem85.Text = "Level"
                LabelItem84.Text = "Channel"
                cboFutronixScene.Visible = False
                LabelItem85.Visible = True
                numFutronixCircuitLevel.Visible = True
            Case 4
                LabelItem84.Text = "Zone"
                cboFutronixScene.Visible = False
                LabelItem85.Visible = False
                LabelItem85.Text = "Scene"
                numFutronixCircuitLevel.Visible = False
        End Select

        ' The visibility changes above alter the bar's contents, so it is laid out again and
        ' redrawn.
        RibbonBar60.RecalcLayout()
        RibbonBar60.Refresh()
    End Sub

    Private Sub numFutronixAddress_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numFutronixAddress.ValueChanged
        If NotLoaded Then Exit Sub
        Dim pi As PageObjectInfo = DirectCast(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim p As clsPageObject = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)
        ' Copies the numeric address onto the object. Like the other Futronix handlers, it relies
        ' on CurrentlySelectedButton being set once loading is done.
        p.FutronixAddress = numFutronixAddress.Value
    End Sub

    Private Sub numFutronixParam1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numFutronixParam1.ValueChanged
        If NotLoaded Then Exit Sub
        Dim pi As PageObjectInfo = DirectCast(CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim p As clsPageObject = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)
        ' Copies the first Futronix parameter onto the object unchanged.
        p.FutronixParam1 = numFutronixParam1.Value
    End Sub

End Class
