' Handles ribbon commands on the main designer form that edit the current project, page, subpage
' or selected page object. Most handlers return at once while NotLoaded is True, so they write
' nothing into the model while it is set. Otherwise they find their target and copy the control's
' value straight into it. The target comes either from Projects(CurrentProjectID) and
' CurrentPageID, or from the PageObjectInfo indices stored in CurrentlySelectedButton.Tag. The
' four flag buttons share one flow: open frmFlagSetup modally, copy back a non-empty choice,
' reload the button captions from the model and lay out the ribbon again. Grid settings are stored
' per page and redrawn through RefreshPageGrids.
Option Strict Off
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports JalneRoControlLibrary

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


#Region "Ribbon Bar Events"
    Private Sub ButtonItem80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem80.Click
        'Open User Manual
        Try
            ' Process.Start hands the URL to the shell's default handler. Any failure, such as no
            ' handler being registered, is caught and shown as a localized error instead of
            ' escaping the click handler.
            System.Diagnostics.Process.Start("http://www.vendor.example/designmanual.pdf")
        Catch ex As Exception
            MessageBox.Show(rm.GetString("String957"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub ButtonItem81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem81.Click
        'Quick Start Guide
        Try
            ' This uses the same shell launch and localized error message as the manual button
            ' above.
            System.Diagnostics.Process.Start("http://www.vendor.example/quickstart.pdf")
        Catch ex As Exception
            MessageBox.Show(rm.GetString("String957"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub ButtonItem82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem82.Click
        'Go to Technical Support Website
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/support.php")
        Catch ex As Exception
            MessageBox.Show(rm.GetString("String957"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub ButtonItem83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Lets the user pick the flag that decides whether the subpage selected in the project tree is
    ''' shown.
    ''' </summary>
    Private Sub butSubPageTransitionFlag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSubPageTransitionFlag.Click
        'Display flag list.  The subpage transition flag connects to the main page "Always Visible" flag

        If NotLoaded = True Then Exit Sub

        Dim f As New frmFlagSetup
        f.p = Projects(CurrentProjectID)
        f.FlagSelection = True
        ' Seeding SelectedFlag with the current caption lets the dialog start on the flag already
        ' in use. An empty SelectedFlag after it closes is treated as no change.
        f.SelectedFlag = butSubPageTransitionFlag.Text
        f.DefaultSelection = "Always Visible"
        SetFlagWindowDefaults(f)
        ' ShowDialog blocks until the dialog closes. The form object stays readable afterwards,
        ' which is why it is disposed only after its SelectedFlag has been copied.
        f.ShowDialog()

        ' Subpages are matched by name against the text of the selected tree node, and the loop
        ' stops at the first match. If no subpage of the current page has that name, nothing is
        ' stored and the caption keeps its old text.
        For Each sp As clsSubPage In Projects(CurrentProjectID).pages(CurrentPageID).subpages
            If sp.Name = treeProjects.SelectedNode.Text Then
                If f.SelectedFlag <> "" Then
                    sp.DisplayFlag = f.SelectedFlag
                End If
                butSubPageTransitionFlag.Text = sp.DisplayFlag
                butSubPageTransitionFlag.Tooltip = sp.DisplayFlag
                ' The caption width can change with the flag name, so the bar recalculates its
                ' layout and the panel lays out again.
                RibbonBar18.RecalcLayout()
                RibbonBar18.Refresh()
                RibbonPanel7.PerformLayout()
                Exit For
            End If
        Next

        f.Dispose()

    End Sub

    ''' <summary>
    ''' Sets the display flag of the selected page object. When no button is selected, it shows an
    ''' error and opens no dialog.
    ''' </summary>
    Private Sub butFlags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFlags.Click
        'Display flag list.  The button page maintains the display flag.  Subpages also have a display flag.

        Dim o As clsPageObject
        If CurrentlySelectedButton Is Nothing Then
            MessageBox.Show(rm.GetString("String1096"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim f As New frmFlagSetup
        f.p = Projects(CurrentProjectID)
        f.FlagSelection = True
        f.SelectedFlag = butFlags.Text
        f.DefaultSelection = "Always Visible"
        SetFlagWindowDefaults(f)
        f.ShowDialog()

        ' The button's Tag carries the project, page and object indices that locate the model
        ' object behind the selected button.
        Dim opi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        o = Projects(opi.ProjectID).pages(opi.PageID).objects(opi.ObjectID)

        If f.SelectedFlag <> "" Then
            o.DisplayFlag = f.SelectedFlag
        End If
        ' All three flag captions are reloaded from the object, not only the one edited, so after
        ' any of the three flag dialogs the ribbon matches the model.
        butDependentFlag.Text = o.ActionEnableFlag
        butFlags.Text = o.DisplayFlag
        butFlagSelected.Text = o.SelectedFlag
        RibbonBar13.RecalcLayout()
        RibbonBar13.Refresh()
        RibbonPanel3.PerformLayout()

        f.Dispose()

    End Sub

    ''' <summary>
    ''' This follows the same flow as butFlags_Click, but it writes the object's SelectedFlag and
    ''' passes "None" as DefaultSelection instead of "Always Visible".
    ''' </summary>
    Private Sub butFlagSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFlagSelected.Click
        'Display flag list.  Icon displays when a feedback input is a match

        Dim o As clsPageObject
        If CurrentlySelectedButton Is Nothing Then
            MessageBox.Show(rm.GetString("String1096"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim f As New frmFlagSetup
        f.p = Projects(CurrentProjectID)
        f.FlagSelection = True
        f.SelectedFlag = butFlagSelected.Text
        f.DefaultSelection = "None"
        SetFlagWindowDefaults(f)
        f.ShowDialog()

        Dim opi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        o = Projects(opi.ProjectID).pages(opi.PageID).objects(opi.ObjectID)

        If f.SelectedFlag <> "" Then
            o.SelectedFlag = f.SelectedFlag
        End If
        butDependentFlag.Text = o.ActionEnableFlag
        butFlags.Text = o.DisplayFlag
        butFlagSelected.Text = o.SelectedFlag
        RibbonBar14.RecalcLayout()
        RibbonBar14.Refresh()
        RibbonPanel3.PerformLayout()

        f.Dispose()
    End Sub

    ''' <summary>
    ''' Sets the action enable flag of the selected object and shows or hides the dependent value
    ''' inputs to match.
    ''' </summary>
    Private Sub butDependentFlag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDependentFlag.Click
        'Display flag list.  Object is only displayed when the action enable flag is true

        Dim o As clsPageObject
        If CurrentlySelectedButton Is Nothing Then
            MessageBox.Show(rm.GetString("String1096"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim f As New frmFlagSetup
        f.p = Projects(CurrentProjectID)
        f.FlagSelection = True
        f.SelectedFlag = butDependentFlag.Text
        f.DefaultSelection = "None"
        SetFlagWindowDefaults(f)
        f.ShowDialog()

        Dim opi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        o = Projects(opi.ProjectID).pages(opi.PageID).objects(opi.ObjectID)

        If f.SelectedFlag <> "" Then
            o.ActionEnableFlag = f.SelectedFlag
        End If
        butDependentFlag.Text = o.ActionEnableFlag
        butFlags.Text = o.DisplayFlag
        butFlagSelected.Text = o.SelectedFlag
        ' The value combo and its label are shown only when an enable flag is set. For example,
        ' choosing "None" hides both, and any other flag name shows them.
        If o.ActionEnableFlag = "None" Then
            LabelItem38.Visible = False
            cboDependentFlagValue.Visible = False
        Else
            LabelItem38.Visible = True
            cboDependentFlagValue.Visible = True
        End If
        RibbonBar9.RecalcLayout()
        RibbonPanel3.PerformLayout()

        f.Dispose()
    End Sub

    ''' <summary>
    ''' Grid snap is stored on the current page. A CurrentProjectID of -1 is skipped because it
    ''' cannot index Projects.
    ''' </summary>
    Private Sub chkSnapToGrid_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkSnapToGrid.CheckedChanged
        'Enable or disable grid snap
        If NotLoaded = True Then Exit Sub
        If CurrentProjectID = -1 Then Exit Sub
        Projects(CurrentProjectID).pages(CurrentPageID).gridsnap = chkSnapToGrid.Checked
    End Sub

    Private Sub CheckBoxItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSnapToGrid.Click

    End Sub

    ''' <summary>
    ''' Each click on the dialog launcher toggles ItemContainer19 between shown and hidden. The bar
    ''' and panel then lay out again so the ribbon resizes.
    ''' </summary>
    Private Sub RibbonBar31_DialogLauncherMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar31.DialogLauncherMouseDown
        ItemContainer19.Visible = Not ItemContainer19.Visible
        RibbonBar31.RecalcLayout()
        RibbonPanel2.PerformLayout()
    End Sub

    Private Sub RibbonBar31_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar31.ItemClick

    End Sub

    Private Sub btnGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrid.Click
        ' The button works as a toggle by flipping its own Checked state before the page grids are
        ' redrawn.
        btnGrid.Checked = Not btnGrid.Checked
        RefreshPageGrids()
    End Sub

    Private Sub colourGrid_SelectedColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub numGridSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numGridSize.ValueChanged
        'update grid size
        If NotLoaded = True Then Exit Sub
        If CurrentProjectID = -1 Then Exit Sub
        ' The size is written to the page before RefreshPageGrids, so the redraw uses the new
        ' value.
        Projects(CurrentProjectID).pages(CurrentPageID).gridsize = numGridSize.Value
        RefreshPageGrids()
    End Sub

    Private Sub colourGrid_SelectedColorChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colourGrid.SelectedColorChanged
        'Update grid color
        If NotLoaded = True Then Exit Sub
        If CurrentProjectID = -1 Then Exit Sub
        ' The colour follows the same order as the size: store it on the page first, then redraw.
        Projects(CurrentProjectID).pages(CurrentPageID).gridcolor = colourGrid.SelectedColor
        RefreshPageGrids()
    End Sub

    Private Sub RibbonBar33_DialogLauncherMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar33.DialogLauncherMouseDown
        ' This works like the launcher on RibbonBar31, but it toggles ItemContainer72 inside
        ' RibbonPanel3.
        ItemContainer72.Visible = Not ItemContainer72.Visible
        RibbonBar33.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar33_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar33.ItemClick

    End Sub

    Private Sub chkKeyClickSupress_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkKeyClickSupress.CheckedChanged
        'Key Click Supress
        'Used to disable key click sounds when pressing the screen
        If NotLoaded = True Then Exit Sub

        'Get Button Reference
        Dim o As clsPageObject
        ' The model object is found through the selected button's Tag indices, in the same way as
        ' for the flag buttons.
        Dim opi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        o = Projects(opi.ProjectID).pages(opi.PageID).objects(opi.ObjectID)

        o.KeyClickSupress = chkKeyClickSupress.Checked
    End Sub

    ''' <summary>
    ''' Turns this link option on or off for the selected object and enables or disables its related
    ''' inputs.
    ''' </summary>
    Private Sub chkMarineMagicEye_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkMarineMagicEye.CheckedChanged
        'Marine Magic Eye 
        If NotLoaded = True Then Exit Sub

        Dim o As clsPageObject
        Dim opi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        o = Projects(opi.ProjectID).pages(opi.PageID).objects(opi.ObjectID)

        ' This link cannot be combined with the others. If any other link property on the object
        ' is set, the check is undone and a warning is shown before anything is stored. Unchecking
        ' always passes this test.
        If chkMarineMagicEye.Checked = True And (o.ArtnetLink = True Or o.FutronixLink = True Or o.HDLLink = True Or o.CrestronLink = True Or o.LutronLink = True Or o.RakoLink = True Or o.LegoolusLink = True Or o.OpusLink = True Or o.NuvoLink = True Or o.CBusLightingLink = True Or o.SystemlineControllerLink Or o.SystemlineMusicServerLink = True Or o.LegrandMyHomeLink = True) Then
            chkMarineMagicEye.Checked = False
            MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The value is stored before the inputs are updated, so the model changes even though the
        ' controls below only reflect it.
        o.MarineMagicEyeLink = chkMarineMagicEye.Checked

        If chkMarineMagicEye.Checked = True Then
            cboMagicEyeProcessor.Enabled = True
            LabelItem40.Enabled = True
            LabelItem41.Enabled = True
            numMagicEye.Enabled = True
            LabelItem42.Enabled = True
            txtMarineMagicEyeChannels.Enabled = True
            ' For gauge objects the label gets a different localized caption and the button-type
            ' combo stays disabled. For all other object types the combo is enabled.
            If o.ObjectType = PageObjectType.Object_Gauge Then
                LabelItem41.Text = rm.GetString("String219")
                cboMarineMagicEyeButtonType.Enabled = False
            Else
                LabelItem41.Text = rm.GetString("String210")
                cboMarineMagicEyeButtonType.Enabled = True
            End If
        Else
            ' Unchecking disables every related input but leaves the values already stored on the
            ' object unchanged.
            cboMagicEyeProcessor.Enabled = False
            LabelItem40.Enabled = False
            LabelItem41.Enabled = False
            LabelItem42.Enabled = False
            txtMarineMagicEyeChannels.Enabled = False
            numMagicEye.Enabled = False
            cboMarineMagicEyeButtonType.Enabled = False
        End If
    End Sub

    Private Sub cboMarineMagicEyeButtonType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMarineMagicEyeButtonType.SelectedIndexChanged
        'Navigation or Preset - Marine Magic Eye
        If NotLoaded = True Then Exit Sub

        Dim o As clsPageObject
        Dim opi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        o = Projects(opi.ProjectID).pages(opi.PageID).objects(opi.ObjectID)

        ' The combo's SelectedIndex is stored directly, so the order of its items defines the
        ' stored values. Reordering the items would change what existing objects mean.
        o.MarineMagicEyeButtonType = cboMarineMagicEyeButtonType.SelectedIndex
    End Sub

    Private Sub cboMagicEyeProcessor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMagicEyeProcessor.SelectedIndexChanged
        'Processor to manage sending scenes
        If NotLoaded = True Then Exit Sub

        Dim o As clsPageObject
        Dim opi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        o = Projects(opi.ProjectID).pages(opi.PageID).objects(opi.ObjectID)
        ' The processor is stored by its displayed text, not by its index, so renaming a device in
        ' the list breaks the match with objects that already use it.
        o.MarineMagicEyeDevice = cboMagicEyeProcessor.Text
    End Sub

    Private Sub numMagicEye_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numMagicEye.ValueChanged
        'Scene group
        If NotLoaded = True Then Exit Sub

        Dim o As clsPageObject
        Dim opi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        o = Projects(opi.ProjectID).pages(opi.PageID).objects(opi.ObjectID)
        ' Convert.ToInt32 rounds the Decimal value to the nearest integer, with ties going to the
        ' even number. For example, 2.5 becomes 2 and 3.5 becomes 4.
        o.MarineMagicEyeSceneChannel = Convert.ToInt32(numMagicEye.Value)
    End Sub

    Private Sub txtMarineMagicEyeChannels_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMarineMagicEyeChannels.TextChanged
        'Scene channels
        If NotLoaded = True Then Exit Sub

        Dim o As clsPageObject
        Dim opi As PageObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        o = Projects(opi.ProjectID).pages(opi.PageID).objects(opi.ObjectID)
        ' The channel text is stored exactly as typed, on every change of the box, with no parsing
        ' or validation in this handler.
        o.MarineMagicEyeSceneChannels = txtMarineMagicEyeChannels.Text
    End Sub

#End Region

End Class
