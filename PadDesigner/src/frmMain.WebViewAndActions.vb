' Event handlers that write ribbon control values into the model behind the designer, and open
' dialogs that edit it. Page-object handlers read the PageObjectInfo stored in
' CurrentlySelectedButton.Tag and use its ProjectID, PageID and ObjectID to index Projects, pages
' and objects. Device handlers instead cast AdvPropertyGrid1.SelectedObject to clsDevice. Most
' handlers return early while NotLoaded is set, so control values written during form population
' do not flow back into the model. One handler strips SendCommand actions from a whole page after
' saving a copy of it into Undo.
Imports DevComponents.DotNetBar

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Acts as one member of a radio-style group: it clears the other listed button items and
    ''' checks itself. It also hides chkRetina and shows an informational message.
    ''' </summary>
    Private Sub ButtonItem85_Click(sender As Object, e As EventArgs) Handles ButtonItem85.Click
        chkRetina.Visible = False
        ButtonItem119.Checked = False
        ButtonItem151.Checked = False
        ButtonItem8.Checked = False
        ButtonItem9.Checked = False
        ButtonItem10.Checked = False

        ButtonItem11.Checked = False
        ButtonItem47.Checked = False
        ButtonItem85.Checked = True
        ButtonItem27.Checked = False

        MessageBox.Show(rm.GetString("String1097"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub txtWebViewAddress_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtWebViewAddress.TextChanged
        ' The tooltip is updated before the NotLoaded guard, so it follows the text even while the
        ' form is loading.
        txtWebViewAddress.Tooltip = txtWebViewAddress.Text
        If NotLoaded Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim Info As PageObjectInfo
        Info = CurrentlySelectedButton.Tag

        ' The Tag triple resolves the same clsPageObject that the other page-object handlers edit,
        ' and the address is stored on it directly.
        Dim theObject As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)
        theObject.WebViewAddress = txtWebViewAddress.Text

    End Sub

    Private Sub RibbonBar35_DialogLauncherMouseDown(sender As Object, e As MouseEventArgs) Handles RibbonBar35.DialogLauncherMouseDown
        ' Toggles the extra options container. RecalcLayout and PerformLayout then resize the
        ' ribbon bar and panel, so the change shows at once; ButtonItem86 does the same toggle.
        ItemContainer79.Visible = Not ItemContainer79.Visible
        RibbonBar35.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar35_DialogLauncherMouseLeave(sender As Object, e As EventArgs) Handles RibbonBar35.DialogLauncherMouseLeave

    End Sub

    Private Sub RibbonBar35_ItemClick(sender As Object, e As EventArgs) Handles RibbonBar35.ItemClick

    End Sub

    Private Sub ButtonItem86_Click(sender As Object, e As EventArgs) Handles ButtonItem86.Click
        ItemContainer79.Visible = Not ItemContainer79.Visible
        RibbonBar35.RecalcLayout()
        RibbonPanel3.PerformLayout()

    End Sub

    Private Sub chkWebViewRefreshPageLoad_CheckedChanged(sender As Object, e As CheckBoxChangeEventArgs) Handles chkWebViewRefreshPageLoad.CheckedChanged
        If NotLoaded Then Exit Sub
        Dim Info As PageObjectInfo
        ' Unlike its neighbours, this handler goes straight to the Tag after the NotLoaded check,
        ' so it depends on a page object being selected.
        Info = CurrentlySelectedButton.Tag

        Dim theObject As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)
        theObject.WebViewPageLoadRefresh = chkWebViewRefreshPageLoad.Checked
    End Sub

    Private Sub chkFlipImageVertically_CheckedChanged(sender As Object, e As CheckBoxChangeEventArgs)
        If NotLoaded Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim Info As PageObjectInfo
        Info = CurrentlySelectedButton.Tag

        Dim theObject As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)
        theObject.FlipImageVertically = chkFlipImageVertically.Checked
    End Sub

    Private Sub cboWebViewLabel_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboWebViewLabel.SelectedIndexChanged
        If NotLoaded Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim Info As PageObjectInfo
        Info = CurrentlySelectedButton.Tag

        Dim theObject As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)
        ' Stores the combo's Text, not its index, so the object keeps the variable name.
        theObject.WebViewLabelVariable = cboWebViewLabel.Text

    End Sub

    Private Sub ButtonItem87_Click_1(sender As System.Object, e As System.EventArgs) Handles ButtonItem87.Click
        ' A CurrentPageID of -1 means no page is active, so there is nothing to clean.
        If CurrentPageID = -1 Then
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim Landscape As Boolean = False
        ' The first character of the selected tree node's Tag picks the scope. With "O", objects
        ' whose PortraitVisible is set are processed; with "A", objects whose LandscapeVisible is
        ' set. Any other prefix stops with the same error as having no page.
        If treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "O" Then
            Landscape = True
        ElseIf treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "A" Then
            ' All
        Else
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only Yes continues; No, Cancel and closing the box all leave the page untouched.
        If MessageBox.Show(rm.GetString("String1098"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Dim p As clsProject = Projects(CurrentProjectID)
        Dim pg As clsPage = p.Pages(CurrentPageID)
        ' A full copy of the page is saved as a page-type undo before any action is removed, so
        ' the whole cleanup can be undone as one step. The page ID goes into UndoObjectID.
        Undo.UndoProjectID = CurrentProjectID
        Undo.UndoObjectID = CurrentPageID
        Undo.UndoType = UndoTypes.Page
        Undo.UndoObject = pg.Copy(True)
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String1099")

        Dim count As Integer = 0

        ' The count is summed across every matching object and all eight action lists.
        For Each button As clsPageObject In pg.Objects
            Dim doit As Boolean = False
            If Landscape = True Then
                If button.PortraitVisible = True Then
                    doit = True
                End If
            Else
                If button.LandscapeVisible = True Then
                    doit = True
                End If
            End If

            If doit = True Then
RedoButton:
                ' Action lists 0 to 7 are scanned. Index 0 holds release actions and index 1 holds
                ' press actions, as the two action buttons below show.
                For iCount As Integer = 0 To 7
                    For Each a As clsAction In button.Actions(iCount)
                        If a.Type = ActionTypes.SendCommand Then
                            ' Removing an item invalidates the running For Each enumerator. The
                            ' GoTo therefore restarts the scan of this object from list 0 after
                            ' each removal. For example, a list holding [SendCommand, Delay,
                            ' SendCommand] takes two restarts, leaves [Delay], and adds 2 to
                            ' count.
                            button.Actions(iCount).Remove(a)
                            count += 1
                            GoTo RedoButton
                        End If
                    Next
                Next
            End If
        Next

        ' Reports the number of actions removed, including zero, after the loops finish.
        MessageBox.Show(count.ToString & " " & rm.GetString("String1100"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub RibbonBar28_DialogLauncherMouseDown(sender As Object, e As MouseEventArgs) Handles RibbonBar28.DialogLauncherMouseDown
        ItemContainer84.Visible = Not ItemContainer84.Visible
        RibbonBar28.RecalcLayout()
        RibbonPanel2.PerformLayout()
    End Sub

    Private Sub RibbonBar28_ItemClick(sender As Object, e As EventArgs) Handles RibbonBar28.ItemClick

    End Sub

    ''' <summary>
    ''' Opens the action editor on the selected object's release list.
    ''' </summary>
    Private Sub btnReleaseActions_Click(sender As System.Object, e As System.EventArgs) Handles btnReleaseActions.Click
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim Info As PageObjectInfo
        Info = CurrentlySelectedButton.Tag

        Dim theObject As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)

        Dim f As frmAction
        f = New frmAction
        ' SetActionWindowDefaults runs before the handler's own settings, so the list, type,
        ' project and caption set here take precedence over any defaults.
        SetActionWindowDefaults(f)
        f.theActions = theObject.Actions(0)
        f.ActionType = ActionClassTypes.Release
        f.project = Projects(Info.ProjectID)
        f.Caption = rm.GetString("String1101")
        f.ShowDialog()
        ' The edited list is assigned back to Actions(0) only when the dialog reports UndoUsed. In
        ' every case RefreshObjectActions then redraws the object's action display from the model.
        If f.UndoUsed Then
            theObject.Actions(0) = f.theActions
        End If
        f.Dispose()

        RefreshObjectActions(theObject)
    End Sub

    ''' <summary>
    ''' Mirrors the release handler, but works on Actions(1) with the Press action type and its own
    ''' caption.
    ''' </summary>
    Private Sub btnPushActions_Click(sender As System.Object, e As System.EventArgs) Handles btnPushActions.Click
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim Info As PageObjectInfo
        Info = CurrentlySelectedButton.Tag

        Dim theObject As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)

        Dim f As frmAction
        f = New frmAction
        SetActionWindowDefaults(f)
        f.theActions = theObject.Actions(1)
        f.ActionType = ActionClassTypes.Press
        f.project = Projects(Info.ProjectID)
        f.Caption = rm.GetString("String1102")
        f.ShowDialog()
        If f.UndoUsed Then
            theObject.Actions(1) = f.theActions
        End If
        f.Dispose()

        RefreshObjectActions(theObject)
    End Sub

    ''' <summary>
    ''' The three alignment handlers store the alignment on the object, keep exactly one of the
    ''' three buttons checked, and call ConfigurePageObject so the designer control is redrawn with
    ''' the new alignment.
    ''' </summary>
    Private Sub btnAlignLeft_Click(sender As System.Object, e As System.EventArgs) Handles btnAlignLeft.Click
        If NotLoaded Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim Info As PageObjectInfo
        Info = CurrentlySelectedButton.Tag

        Dim theObject As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)
        theObject.TextAlignment = PageObjectAlignment.Align_Left
        btnAlignLeft.Checked = True
        btnAlignCenter.Checked = False
        btnAlignRight.Checked = False
        ConfigurePageObject(CurrentlySelectedButton, theObject, Info.ProjectID, False, False)
    End Sub

    Private Sub btnAlignCenter_Click(sender As System.Object, e As System.EventArgs) Handles btnAlignCenter.Click
        If NotLoaded Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim Info As PageObjectInfo
        Info = CurrentlySelectedButton.Tag

        Dim theObject As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)
        theObject.TextAlignment = PageObjectAlignment.Align_Center
        btnAlignLeft.Checked = False
        btnAlignCenter.Checked = True
        btnAlignRight.Checked = False
        ConfigurePageObject(CurrentlySelectedButton, theObject, Info.ProjectID, False, False)
    End Sub

    Private Sub btnAlignRight_Click(sender As System.Object, e As System.EventArgs) Handles btnAlignRight.Click
        If NotLoaded Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim Info As PageObjectInfo
        Info = CurrentlySelectedButton.Tag

        Dim theObject As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)
        theObject.TextAlignment = PageObjectAlignment.Align_Right
        btnAlignLeft.Checked = False
        btnAlignCenter.Checked = False
        btnAlignRight.Checked = True
        ConfigurePageObject(CurrentlySelectedButton, theObject, Info.ProjectID, False, False)
    End Sub

    Private Sub chkDisableButton_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkDisableButton.CheckedChanged
        If NotLoaded Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim Info As PageObjectInfo
        Info = CurrentlySelectedButton.Tag

        Dim theObject As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)
        ' Stores the disable flag only; the designer control is not reconfigured here.
        theObject.DisableButton = chkDisableButton.Checked
    End Sub

    Private Sub LabelItem5_Click(sender As Object, e As EventArgs) Handles LabelItem5.Click

    End Sub

    Private Sub ribSubPageProperties_Click(sender As Object, e As EventArgs) Handles ribSubPageProperties.Click


    End Sub

    ''' <summary>
    ''' Casts the property grid's current selection to clsDevice, so a device must be selected in
    ''' the grid when this button is clicked.
    ''' </summary>
    Private Sub btnFeedbackConfigure_Click(sender As Object, e As EventArgs) Handles btnFeedbackConfigure.Click

        Dim dev As clsDevice = AdvPropertyGrid1.SelectedObject
        Dim f As frmFeedback
        f = New frmFeedback
        ' The device's connection details are handed to the feedback dialog for this project,
        ' together with its ActionConditions.
        f.DeviceName = dev.Name
        f.ResponseTerminator = dev.ResponseTerminator
        f.IPAddress = dev.IPAddress
        f.Port = dev.Port
        f.UDP = dev.UDP
        f.ProjectID = CurrentProjectID
        f.theActionConditions = dev.ActionConditions
        f.ShowDialog()
        ' Of the values passed in, only ResponseTerminator is read back from the dialog. It is
        ' copied after ShowDialog returns and before the form is disposed.
        dev.ResponseTerminator = f.ResponseTerminator
        f.Dispose()

        Dim n As TreeNode
        n = treeProjects.SelectedNode
        Dim nodeTag As String
        nodeTag = n.Tag
        ' Steps up the project tree from the selected node: one level for a "G" tag, two levels
        ' for a "C" tag.
        If nodeTag.Substring(0, 1) = "G" Then
            n = n.Parent
        End If
        If nodeTag.Substring(0, 1) = "C" Then
            n = n.Parent.Parent
        End If

    End Sub

    Private Sub chkUDP_Click(sender As Object, e As EventArgs) Handles chkUDP.Click

    End Sub

    Private Sub chkDisconnectAfterEachCommand_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkDisconnectAfterEachCommand.CheckedChanged
        If NotLoaded Then Exit Sub
        Dim dev As clsDevice = AdvPropertyGrid1.SelectedObject
        ' Writes straight to the device object shown in the property grid; the NotLoaded guard
        ' keeps form population from echoing values back.
        dev.DisconnectAfterEachCommand = chkDisconnectAfterEachCommand.Checked

    End Sub

    Private Sub RibbonBar36_DialogLauncherMouseDown(sender As Object, e As MouseEventArgs) Handles RibbonBar36.DialogLauncherMouseDown
        ' Same show-or-hide pattern as the other dialog launchers, here for the RibbonPanel4
        ' layout.
        ItemContainer86.Visible = Not ItemContainer86.Visible
        RibbonBar36.RecalcLayout()
        RibbonPanel4.PerformLayout()
    End Sub

    Private Sub RibbonBar36_ItemClick(sender As Object, e As EventArgs) Handles RibbonBar36.ItemClick

    End Sub

    Private Sub txtResponseTerminator_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub chkmaintainConnection_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs)
        If NotLoaded Then Exit Sub
        Dim dev As clsDevice = AdvPropertyGrid1.SelectedObject
        ' Copies the maintain-connection checkbox onto the device under the same NotLoaded guard
        ' as the disconnect option above.
        dev.MaintainConnection = chkmaintainConnection.Checked
    End Sub

    Private Sub ButtonItem71_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem71.Click

    End Sub

    Private Sub chkMarineMagicEye_Click(sender As System.Object, e As System.EventArgs) Handles chkMarineMagicEye.Click

    End Sub
End Class
