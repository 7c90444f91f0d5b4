' Binds ribbon property controls to the page object behind the currently selected designer button,
' and handles a few other ribbon actions. Each binding handler reads the button's Tag as a
' PageObjectInfo, looks up the clsPageObject under
' Projects(ProjectID).pages(PageID).objects(ObjectID), and writes the control's value straight
' onto it. The shared NotLoaded flag must be True while the panel is being filled from an object,
' so those programmatic changes are not written back. The link checkboxes refuse to turn on while
' any other integration link flag is already set on the object. The remaining handlers clear
' action lists with an undo snapshot, toggle click-edit buttons, and resize a sub-page to its
' background image.
Imports System.Text
Imports System.Security.Cryptography
Imports DevComponents.DotNetBar
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Legoolus Code"
    ''' <summary>
    ''' Turns the Legoolus link on or off for the selected object and enables or disables its
    ''' processor, channel and label controls to match.
    ''' </summary>
    Private Sub chkLegoolus_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkLegoolus.CheckedChanged

        'Exit sub if we are populating the properties box:
        If NotLoaded = True Then
            Exit Sub
        End If

        ' Unlike the other handlers in this region, this one also runs when nothing is selected,
        ' so it returns here instead of reading a missing Tag.
        If CurrentlySelectedButton Is Nothing Then
            Exit Sub
        End If

        Dim ButtonTag As PageObjectInfo = CurrentlySelectedButton.Tag

        'Now add the action to the specific button:
        Dim b As clsPageObject = Projects(ButtonTag.ProjectID).pages(ButtonTag.PageID).objects(ButtonTag.ObjectID)

        'Check to see if another link is checked:
        With b
            If chkLegoolus.Checked Then
                Dim c As Integer
                ' Converting a Boolean to Integer gives -1 for True and 0 for False, so c ends up
                ' as minus the number of other links that are set. For example, with Opus and
                ' C-Bus both set, c = 0 + -1 + -1 = -2.
                c = (.ArtnetLink Or .FutronixLink Or .HDLLink Or .CrestronLink Or .LutronLink Or _
                .RakoLink Or .MarineMagicEyeLink Or .NuvoLink) And -1
                c += (.OpusLink) And -1
                c += (.SystemlineControllerLink) And -1
                c += (.SystemlineMusicServerLink) And -1
                c += (.LegrandMyHomeLink) And -1
                c += (.CBusLightingLink) And -1

                If c Then
                    'At least one link is already selected:
                    chkLegoolus.Checked = False
                    MessageBox.Show(rm.GetString("String1070") & vbNewLine & rm.GetString("String1101"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Exit Sub
                End If
            End If

            ' This is reached on a valid check and on every uncheck, so unchecking always clears
            ' the flag.
            b.LegoolusLink = chkLegoolus.Checked

            If chkLegoolus.Checked Then
                cboLegoolusProcessor.Enabled = True
                LabelItem46.Enabled = True
                LabelItem47.Enabled = True
                numLegoolus.Enabled = True
            Else
                cboLegoolusProcessor.Enabled = False
                LabelItem46.Enabled = False
                LabelItem47.Enabled = False
                numLegoolus.Enabled = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stores the combo's displayed Text rather than its index, so the saved device is the item's
    ''' wording.
    ''' </summary>
    Private Sub cboLegoolusProcessor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLegoolusProcessor.SelectedIndexChanged
        'Exit sub if we are populating the properties box:
        If NotLoaded = True Then
            Exit Sub
        End If

        Dim ButtonTag As PageObjectInfo = CurrentlySelectedButton.Tag

        'Now add the action to the specific button:
        Dim b As clsPageObject = Projects(ButtonTag.ProjectID).pages(ButtonTag.PageID).objects(ButtonTag.ObjectID)

        b.LegoolusDevice = cboLegoolusProcessor.Text
    End Sub

    ''' <summary>
    ''' The channel is stored as an Integer converted from the numeric control's value.
    ''' </summary>
    Private Sub numLegoolus_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numLegoolus.ValueChanged
        If NotLoaded = True Then
            Exit Sub
        End If

        Dim ButtonTag As PageObjectInfo = CurrentlySelectedButton.Tag

        ' Now add the action to the button
        Dim b As clsPageObject = Projects(ButtonTag.ProjectID).pages(ButtonTag.PageID).objects(ButtonTag.ObjectID)

        b.LegoolusChannel = Convert.ToInt32(numLegoolus.Value)
    End Sub
#End Region

    Private Sub ButtonItem58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem58.Click
    End Sub

    ''' <summary>
    ''' Clears the selected object's first action list, Actions(0), after the user confirms.
    ''' </summary>
    Private Sub ButtonItem60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem60.Click
        Dim b As clsPageObject

        If CurrentlySelectedButton Is Nothing Then Exit Sub
        ' The object is resolved from the button's Tag. The undo snapshot below uses
        ' CurrentProjectID and CurrentPageID instead.
        With CType(CurrentlySelectedButton.Tag, PageObjectInfo)

            'Now add the action to the specific button:
            b = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)

        End With

        ' With an empty list there is no prompt and nothing is cleared. Only the refresh at the
        ' end runs.
        If b.Actions(0).Count > 0 Then
            ' Only Yes clears the list. No and Cancel both leave it untouched.
            If MessageBox.Show(rm.GetString("String1103"), rm.GetString("WARNING"), _
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                'Create an undo:
                Undo.UndoProjectID = CurrentProjectID
                ' The page is copied before Clear so the snapshot still holds the actions being
                ' removed. The page ID is stored in UndoObjectID, and the undo type is Page.
                Undo.UndoObjectID = CurrentPageID
                Undo.UndoType = UndoTypes.Page
                Undo.UndoObject = Projects(CurrentProjectID).pages(CurrentPageID).Copy(True)
                Undo.UndoDateTime = Now()
                Undo.UndoDescription = rm.GetString("String1104")

                b.Actions(0).Clear()
            End If
        End If

        ' Runs on every path, so the action display is redrawn even when nothing changed.
        RefreshObjectActions(b)

    End Sub

    ''' <summary>
    ''' Same flow as ButtonItem60_Click, but for the second action list, Actions(1), with its own
    ''' prompt and undo text.
    ''' </summary>
    Private Sub ButtonItem88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem88.Click
        Dim b As clsPageObject

        If CurrentlySelectedButton Is Nothing Then Exit Sub
        With CType(CurrentlySelectedButton.Tag, PageObjectInfo)

            'Now add the action to the specific button:
            b = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)

        End With

        If b.Actions(1).Count > 0 Then
            If MessageBox.Show(rm.GetString("String1105"), rm.GetString("WARNING"), _
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                'Create an undo:
                Undo.UndoProjectID = CurrentProjectID
                Undo.UndoObjectID = CurrentPageID
                Undo.UndoType = UndoTypes.Page
                Undo.UndoObject = Projects(CurrentProjectID).pages(CurrentPageID).Copy(True)
                Undo.UndoDateTime = Now()
                Undo.UndoDescription = rm.GetString("String1106")

                b.Actions(1).Clear()
            End If
        End If

        RefreshObjectActions(b)

    End Sub

    ''' <summary>
    ''' Shows or hides the extra item container. RecalcLayout and PerformLayout are needed so the
    ''' ribbon bar and its panel resize to fit the new set of items.
    ''' </summary>
    Private Sub RibbonBar38_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar38.DialogLauncherMouseDown
        ItemContainer96.Visible = Not ItemContainer96.Visible
        RibbonBar38.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar38_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar38.ItemClick

    End Sub

#Region "Nuvo Code"
    ''' <summary>
    ''' Nuvo counterpart of the Legoolus handler. The mutual-exclusion check lists LegoolusLink
    ''' among the other links, and on success it enables the command, device, zone and source
    ''' controls.
    ''' </summary>
    Private Sub chkNuvo_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkNuvo.CheckedChanged
        'Exit sub if we are populating the properties box:
        If NotLoaded = True Then Exit Sub

        If CurrentlySelectedButton Is Nothing Then Exit Sub

        Dim ButtonTag As PageObjectInfo = CurrentlySelectedButton.Tag

        'Now add the action to the specific button:
        Dim b As clsPageObject = Projects(ButtonTag.ProjectID).pages(ButtonTag.PageID).objects(ButtonTag.ObjectID)

        'Check to see if another link is checked:
        With b
            If chkNuvo.Checked Then
                Dim c As Integer
                ' Same counting as in the Legoolus handler: each set link contributes -1, so c is
                ' minus the number of conflicting links.
                c = (.ArtnetLink Or .FutronixLink Or .HDLLink Or .LutronLink Or _
                .RakoLink Or .MarineMagicEyeLink Or .LegoolusLink Or .CrestronLink) And -1
                c += (.OpusLink) And -1
                c += (.SystemlineControllerLink) And -1
                c += (.SystemlineMusicServerLink) And -1
                c += (.LegrandMyHomeLink) And -1
                c += (.CBusLightingLink) And -1
                ' This line only runs while the box is checked, and True converts to -1. ANDing
                ' with -1 keeps every bit, so c is unchanged.
                c = c And chkNuvo.Checked

                If c Then
                    'At least one link is already selected:
                    chkNuvo.Checked = False
                    MessageBox.Show(rm.GetString("String1070") & vbNewLine & rm.GetString("String1071"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Exit Sub
                End If
            End If

            ' Reached on a valid check or on any uncheck, so the stored flag always matches the
            ' checkbox here.
            b.NuvoLink = chkNuvo.Checked

            If chkNuvo.Checked Then
                cboNuvoCommand.Enabled = True
                cboNuvoDevice.Enabled = True
                numNuvoZone.Enabled = True
                numNuvoSource.Enabled = True
            Else
                cboNuvoCommand.Enabled = False
                cboNuvoDevice.Enabled = False
                numNuvoZone.Enabled = False
                numNuvoSource.Enabled = False
            End If
        End With
    End Sub

    Private Sub cboNuvoDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNuvoDevice.SelectedIndexChanged
        'Exit sub if we are populating the properties box:
        If NotLoaded = True Then Exit Sub

        Dim ButtonTag As PageObjectInfo = CurrentlySelectedButton.Tag

        'Now add the action to the specific button:
        Dim b As clsPageObject = Projects(ButtonTag.ProjectID).pages(ButtonTag.PageID).objects(ButtonTag.ObjectID)

        ' Saves the combo's visible text as the device name.
        b.NuvoDevice = cboNuvoDevice.Text
    End Sub

    ''' <summary>
    ''' Stores the zone as an Integer taken from the numeric control.
    ''' </summary>
    Private Sub numNuvoZone_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numNuvoZone.ValueChanged
        'Exit sub if we are populating the properties box:
        If NotLoaded = True Then Exit Sub

        Dim ButtonTag As PageObjectInfo = CurrentlySelectedButton.Tag

        'Now add the action to the specific button:
        Dim b As clsPageObject = Projects(ButtonTag.ProjectID).pages(ButtonTag.PageID).objects(ButtonTag.ObjectID)

        b.NuvoZone = Convert.ToInt32(numNuvoZone.Value)
    End Sub

    ''' <summary>
    ''' Stores the source as an Integer taken from the numeric control.
    ''' </summary>
    Private Sub numNuvoSource_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numNuvoSource.ValueChanged
        'Exit sub if we are populating the properties box:
        If NotLoaded = True Then Exit Sub

        Dim ButtonTag As PageObjectInfo = CurrentlySelectedButton.Tag

        'Now add the action to the specific button:
        Dim b As clsPageObject = Projects(ButtonTag.ProjectID).pages(ButtonTag.PageID).objects(ButtonTag.ObjectID)

        b.NuvoSource = Convert.ToInt32(numNuvoSource.Value)
    End Sub

    ''' <summary>
    ''' Stores the position of the chosen item, not its text. Reordering the list's items changes
    ''' what saved values mean, and -1 is stored when nothing is selected.
    ''' </summary>
    Private Sub cboNuvoCommand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNuvoCommand.SelectedIndexChanged
        'Exit sub if we are populating the properties box:
        If NotLoaded = True Then Exit Sub

        Dim ButtonTag As PageObjectInfo = CurrentlySelectedButton.Tag

        'Now add the action to the specific button:
        Dim b As clsPageObject = Projects(ButtonTag.ProjectID).pages(ButtonTag.PageID).objects(ButtonTag.ObjectID)

        b.NuvoCommand = cboNuvoCommand.SelectedIndex
    End Sub
#End Region

    ''' <summary>
    ''' Unchecks both click-edit toggles. The click handlers below use this to keep at most one
    ''' toggle checked.
    ''' </summary>
    Sub ClearAllClickEditButtons()
        btnClickEditText.Checked = False
        btnClickEditCrestronJoin.Checked = False
    End Sub


    ''' <summary>
    ''' Behaves like a radio button that can also be switched off. If Text was on, clicking it
    ''' leaves both off. If Text was off, it becomes the only checked toggle.
    ''' </summary>
    Private Sub btnClickEditText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClickEditText.Click
        Dim WasChecked As Boolean

        WasChecked = btnClickEditText.Checked
        ClearAllClickEditButtons()
        If WasChecked = False Then btnClickEditText.Checked = True
    End Sub

    ''' <summary>
    ''' Same toggle rule as btnClickEditText_Click, applied to the Crestron join button.
    ''' </summary>
    Private Sub btnClickEditCrestronJoin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClickEditCrestronJoin.Click
        Dim WasChecked As Boolean

        WasChecked = btnClickEditCrestronJoin.Checked
        ClearAllClickEditButtons()
        If WasChecked = False Then btnClickEditCrestronJoin.Checked = True
    End Sub

    ''' <summary>
    ''' Sets the current page's size for the current orientation to the pixel size of that
    ''' orientation's background image, halved when Retina is True. It then resizes the page's
    ''' BORDER control and refreshes the background and the property grid.
    ''' </summary>
    Sub ResizeSubPageToImageSize(ByVal Retina As Boolean)
        Dim clsProject As clsProject = CType(Projects(CurrentProjectID), clsProject)
        Dim bar As DevComponents.DotNetBar.Bar
        Dim temp As DevComponents.DotNetBar.DockContainerItem
        Dim Page As clsPage = CType(clsProject.Pages(CurrentPageID), clsPage)
        Dim Panel As Panel
        Dim PI As PageInfo
        Dim Portrait As Boolean = CurrentPageOrientationPortrait
        Dim I As Image, Height As Integer, Width As Integer
        Dim ImageLocation As String = ""

        ' Only visible bars and visible dock items are searched. If no item matches, the method
        ' ends with no change and no message.
        For Each bar In DotNetBarManager1.Bars
            If bar.Visible Then
                For Each temp In bar.Items
                    If temp.Visible Then
                        PI = temp.Tag
                        ' Each dock item's Tag is a PageInfo. Matching project, page and
                        ' orientation identifies the panel showing the page being edited.
                        If PI.ProjectID = CurrentProjectID And PI.PageID = CurrentPageID _
                        And PI.Portrait = Portrait Then
                            'This is the one(s):
                            Panel = temp.Control

                            If PI.Portrait Then
                                ImageLocation = Page.Portrait_Image_Filename
                            Else
                                ImageLocation = Page.Landscape_Image_Filename
                            End If

                            If ImageLocation <> "" Then
                                ' The image is looked up relative to a folder named after the
                                ' project's filename with "_Files\" appended.
                                I = Getimage(ImageLocation, Projects(CurrentProjectID).filename + "_Files\", 0, 0, False, False)
                                Height = I.Height : Width = I.Width

                                If Retina Then
                                    ' /= performs floating-point division and then stores the
                                    ' result back into an Integer. For example, a 1536 x 2048
                                    ' image becomes 768 x 1024.
                                    Height /= 2 : Width /= 2
                                End If

                                'Ok, resize border to the size of the background image:
                                If Portrait Then
                                    ' Portrait size is checked against the project's own Width and
                                    ' Height. An oversized image shows a message and leaves the
                                    ' page unchanged.
                                    If Height > clsProject.Height Or Width > clsProject.Width Then
                                        MessageBox.Show(rm.GetString("String1107"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                                        Exit Sub
                                    Else
                                        Page.PortraitHeight = Height
                                        Page.PortraitWidth = Width
                                    End If
                                Else
                                    ' In landscape the limits are swapped. With a 768 x 1024
                                    ' project, a 1024-wide, 768-high image passes because 768 ≤
                                    ' 768 and 1024 ≤ 1024.
                                    If Height > clsProject.Width Or Width > clsProject.Height Then
                                        MessageBox.Show(rm.GetString("String1107"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                                        Exit Sub
                                    Else
                                        Page.LandscapeHeight = Height
                                        Page.LandscapeWidth = Width
                                    End If
                                End If


                                'Set the BORDER's size to this new size:
                                Panel.Controls("BORDER").Height = Height
                                ' The page's BORDER child control is resized to match the new
                                ' stored dimensions, so the panel shows the new bounds.
                                Panel.Controls("BORDER").Width = Width
                            End If

                            ' This step, the grid updates and the success message also run when
                            ' the orientation has no image filename. In that case the size itself
                            ' is not changed.
                            RefreshPageBackground(CurrentProjectID, CurrentPageID, Portrait)

                            ' All four size properties are refreshed so the grid shows the new
                            ' values whichever orientation was resized.
                            AdvPropertyGrid1.UpdatePropertyValue("PortraitWidth")
                            AdvPropertyGrid1.UpdatePropertyValue("PortraitHeight")
                            AdvPropertyGrid1.UpdatePropertyValue("LandscapeWidth")
                            AdvPropertyGrid1.UpdatePropertyValue("LandscapeHeight")

                            MessageBox.Show(rm.GetString("String1108"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                            ' Stops after the first matching panel, so at most one page is resized
                            ' per call.
                            Exit Sub
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub btnSubPageImageOriginal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubPageImageOriginal.Click
        ' Passes False, so the page takes the image's full pixel size without halving.
        ResizeSubPageToImageSize(False)
    End Sub

End Class
