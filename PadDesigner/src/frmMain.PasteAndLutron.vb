' Pastes copied pages and page objects into the open project and keeps the object-property
' controls in step with the selected object. The paste command reads the shared Copier container,
' saves or clears Undo state, then hands off to PastePage or PastePageObjects, which copy image
' files across project folders through CopyObjectImages and CopyProjectFile. PastePageObjects
' locates the target page by matching PageInfo tags on visible DotNetBar dock items against
' CurrentProjectID, CurrentPageID and CurrentPageOrientationPortrait. Property handlers resolve
' the selected object through the PageObjectInfo stored in CurrentlySelectedButton.Tag and refresh
' AdvPropertyGrid1 after each change, skipping all work while NotLoaded is set.
Imports System.IO
Imports System.Net.Mail
Imports System.Data.SQLite
Imports IRurdtt
Imports System.Text
Imports Renci.SshNet


Imports QRCodeEncoderLibrary

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Adds a copy of the first page held by Copier to the current project, gives it a unique
    ''' "(Copy n)" name, inserts it into the project tree and starts a rename edit on the new node.
    ''' </summary>
    Public Sub PastePage()

        Dim page As PageInfo = Copier.Items(0)
        Dim srcPage As clsPage = Projects(page.ProjectID).pages(page.PageID)


        Dim count As Integer = 1
        
        Dim NewPageName As String
    ' The GoTo restarts the scan from the first page on every collision, so count ends as the
    ' lowest number not yet used, e.g. with "Home (Copy 1)" and "Home (Copy 2)" present, count
    ' becomes 3.
    createnewname:
        For Each np As clsPage In Projects(CurrentProjectID).pages
            NewPageName = srcPage.Name & " (" & rm.GetString("Copy") & " " & count.ToString & ")"
            If np.Name = NewPageName Then
                'The page already exists, increment the count
                count += 1
                GoTo createnewname
            End If
        Next

        Dim NewPage As clsPage
        ' Within the same project the image files are already in the project's folder; across
        ' projects each referenced image is copied from the source project's "_Files\" folder into
        ' the current one without asking to overwrite.
        If page.ProjectID = CurrentProjectID Then
            'Just copy the page, don't worry about the images
            NewPage = (srcPage.Copy(True))

        Else
            NewPage = (srcPage.Copy(False))
            'Copy the images
            CopyProjectFile(Copier.Projectfilename & "_Files\" & NewPage.Portrait_Image_Filename, Projects(CurrentProjectID).filename & "_Files\" & NewPage.Portrait_Image_Filename, False)


            For Each o As clsPageObject In NewPage.Objects
                CopyObjectImages(o, Copier.Projectfilename & "_Files\", Projects(CurrentProjectID).filename & "_Files\", False)

            Next
        End If


        ' The suffix is rebuilt here from count rather than taken from NewPageName, so the name is
        ' set even when the project has no pages and the loop never runs.
        NewPage.Name = NewPage.Name & " (" & rm.GetString("Copy") & " " & count.ToString & ")"

        Projects(CurrentProjectID).pages.add(NewPage)

        Dim newnode As TreeNode
        ' A same-project copy goes under the same parent node as the source page; a copy from
        ' another project goes under the "_P<id>_Pages" node of the "P<id>" project node. The
        ' index is Count - 1 because the page was just appended.
        If page.ProjectID = CurrentProjectID Then

            newnode = AddPageToProjectTree(NewPage, CurrentProjectID, (Projects(CurrentProjectID).pages.count - 1), GetPageNode(srcPage.Name, CurrentProjectID).Parent)
        Else

            newnode = AddPageToProjectTree(NewPage, CurrentProjectID, (Projects(CurrentProjectID).pages.count - 1), treeProjects.Nodes("P" & CurrentProjectID.ToString).Nodes("_P" & CurrentProjectID.ToString & "_Pages"))
        End If
        treeProjects.SelectedNode = newnode

        newnode.BeginEdit()


    End Sub
    
    

    ''' <summary>
    ''' Copies an object's main image and, if it has one, its selected-state image between project
    ''' folders. Only the file name part of each stored path is used, so SourceDir and DestDir must
    ''' end with a path separator. An object with no main image copies nothing, not even a selected
    ''' image.
    ''' </summary>
    Public Sub CopyObjectImages(ByVal o As clsPageObject, ByVal SourceDir As String, ByVal DestDir As String, ByVal AskOverwrite As Boolean)
       
        If o.Image_Filename = "" Then Exit Sub

        CopyProjectFile(SourceDir & Path.GetFileName(o.Image_Filename), DestDir & Path.GetFileName(o.Image_Filename), AskOverwrite)

        If o.SelectedImage_Filename <> "" Then
            CopyProjectFile(SourceDir & Path.GetFileName(o.SelectedImage_Filename), DestDir & Path.GetFileName(o.SelectedImage_Filename), AskOverwrite)
        End If
    End Sub

    ''' <summary>
    ''' Pastes every object in Copier onto the open page view whose tag matches the current project,
    ''' page and orientation. Returns True once that view is handled, or False if no visible view
    ''' matches; the caller then reports an error and keeps the copied items.
    ''' </summary>
    Public Function PastePageObjects() As Boolean
        ClearObjectHighlighting(False) 'Clear selected objects

        For Each b As DevComponents.DotNetBar.Bar In Me.DotNetBarManager1.Bars
            If b.Visible = True Then

                For Each i In b.Items
                    If i.visible = True Then
                        Dim pageinfo As PageInfo = i.Tag


                        If pageinfo.ProjectID = CurrentProjectID And pageinfo.PageID = CurrentPageID And pageinfo.Portrait = CurrentPageOrientationPortrait Then
                            Dim SrcProject As clsProject = Projects(pageinfo.ProjectID)
                            Dim SrcPage As clsPage = SrcProject.pages(pageinfo.PageID)
                            Dim Xoffset As Integer
                            Dim Yoffset As Integer
                            ' LIMIT marks the page's drawable area inside the panel, so
                            ' subtracting these negated offsets shifts page coordinates into panel
                            ' coordinates, e.g. LIMIT.Left 20 and object X 100 place the button at
                            ' 120.
                            Yoffset = 0 - i.Control.Controls("LIMIT").Top
                            Xoffset = 0 - i.Control.Controls("LIMIT").left
                            For Each newobject As clsPageObject In Copier.Items
                                ' Objects hidden in both orientations and sub-page objects are
                                ' never pasted, and an iTunes browser object is skipped when the
                                ' target page is itself a sub-page.
                                If (newobject.PortraitVisible Or newobject.LandscapeVisible) And Not newobject.ObjectType = PageObjectType.Object_SubPage And Not (newobject.ObjectType = PageObjectType.Object_iTunesBrowser And SrcPage.Subpage) Then


                                    Dim NewObject2 As clsPageObject

                                    ' Copy(True) is used within the same project; a copy from
                                    ' another project also brings its image files across into this
                                    ' project's folder.
                                    If Copier.ProjectID = pageinfo.ProjectID Then
                                        NewObject2 = newobject.Copy(True)
                                    Else
                                        NewObject2 = newobject.Copy(False)

                                        Me.CopyObjectImages(NewObject2, Copier.Projectfilename & "_Files\", Projects(pageinfo.ProjectID).filename & "_Files\", False)


                                    End If

                                    Dim CurrentX, CurrentY As Integer
                                    ' The copy is made visible only in the target orientation. If
                                    ' it was never shown there, it takes its position from the
                                    ' other orientation. In a single-line If, every statement
                                    ' after the colon runs only when the condition holds.
                                    If pageinfo.Portrait Then
                                        NewObject2.LandscapeVisible = False
                                        If NewObject2.PortraitVisible = False Then NewObject2.PortraitVisible = True : NewObject2.Portrait_X = NewObject2.Landscape_X : NewObject2.Portrait_Y = NewObject2.Landscape_Y
                                        CurrentX = NewObject2.Portrait_X
                                        CurrentY = NewObject2.Portrait_Y
                                    Else
                                        NewObject2.PortraitVisible = False
                                        If NewObject2.LandscapeVisible = False Then NewObject2.LandscapeVisible = True : NewObject2.Landscape_X = NewObject2.Portrait_X : NewObject2.Landscape_Y = NewObject2.Portrait_Y
                                        CurrentX = NewObject2.Landscape_X
                                        CurrentY = NewObject2.Landscape_Y
                                    End If

                                    ' SrcPage is the target page here, so the new object's index
                                    ' for AddObjectToPanel is the last slot, Count - 1.
                                    SrcPage.Objects.Add(NewObject2)
                                    ' Pasting back onto the page and orientation the items were
                                    ' copied from moves each copy 3 pixels right and down, e.g. X
                                    ' 50 becomes 53, so it does not hide the original.
                                    If (Copier.PageID = CurrentPageID) And (Copier.ProjectID = CurrentProjectID) And (Copier.Portrait = CurrentPageOrientationPortrait) Then
                                        CurrentX += 3
                                        CurrentY += 3
                                        If pageinfo.Portrait Then
                                            NewObject2.Portrait_X += 3
                                            NewObject2.Portrait_Y += 3
                                        Else
                                            NewObject2.Landscape_X += 3
                                            NewObject2.Landscape_Y += 3
                                        End If

                                    End If

                                    Dim b2 As Button
                                    ' The left and top are set again after configuration so the
                                    ' button sits at the computed panel position.
                                    b2 = AddObjectToPanel(i.Control, NewObject2, pageinfo.Portrait, SrcPage.Objects.Count - 1, CurrentX - Xoffset, CurrentY - Yoffset, pageinfo.ProjectID, pageinfo.PageID, True)

                                    Me.ConfigurePageObject(b2, NewObject2, pageinfo.ProjectID, False, False)
                                    b2.Left = CurrentX - Xoffset
                                    b2.Top = CurrentY - Yoffset
                                    b2.FlatAppearance.BorderSize = 1
                                    b2.FlatAppearance.BorderColor = colorObjectHighlight.SelectedColor

                                    ' Each pasted button is outlined and made current in turn, so
                                    ' after the loop the last pasted object is the selected one.
                                    CurrentlySelectedButton = b2

                                    ' Pushing BORDER and LIMIT to the back keeps the newly added
                                    ' object buttons clickable above the page frame.
                                    b.SelectedDockContainerItem.Control.Controls("BORDER").SendToBack()
                                    b.SelectedDockContainerItem.Control.Controls("LIMIT").SendToBack()


                                End If

                            Next
                            
                            b.Refresh()

                            Return True
                        End If

                    End If
                Next

            End If
        Next


        Return False
    End Function

    ''' <summary>
    ''' Paste command. It reports an empty clipboard, asks for confirmation when pasting from
    ''' another project (only Yes continues), then pastes objects or a whole page according to what
    ''' Copier holds.
    ''' </summary>
    Private Sub ButtonItem46_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem46.Click


        If Copier.Contains = clsCopyContainer.CopyContains.Blank Then
            MessageBox.Show(rm.GetString("String1075"), rm.GetString("INFORMATION"), MessageBoxButtons.OK)
            Exit Sub
        End If

        If Copier.Contains = clsCopyContainer.CopyContains.PageObject Then

            If CurrentPageID = -1 Then Exit Sub
            If (Copier.ProjectID <> CurrentProjectID) Then
                If MessageBox.Show(rm.GetString("String1069"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then Exit Sub
            End If

            ' The whole current page is snapshotted before pasting objects, so an undo restores
            ' the page as it was rather than removing objects one by one.
            Undo.UndoProjectID = CurrentProjectID
            Undo.UndoObjectID = CurrentPageID
            Undo.UndoType = UndoTypes.Page
            Undo.UndoObject = Projects(CurrentProjectID).pages(CurrentPageID).Copy(True)
            Undo.UndoDateTime = Now
            Undo.UndoDescription = rm.GetString("String1076")

            ' On success the clipboard is emptied, so copied objects can be pasted only once; this
            ' also stops the page branch below from running on the same click.
            If PastePageObjects() Then
                Copier.Items.Clear()
                Copier.Contains = clsCopyContainer.CopyContains.[Blank]
            Else
                MessageBox.Show(rm.GetString("String1077"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        If Copier.Contains = clsCopyContainer.CopyContains.Page Then
            If (Copier.ProjectID <> CurrentProjectID) Then
                If MessageBox.Show(rm.GetString("String1069"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then Exit Sub
            End If
            ' Undo history is dropped before a page paste, because the page-level undo snapshot
            ' cannot represent a newly added page.
            Undo.Clear()
            PastePage()
        End If
    End Sub

    

    Private Sub chkCrestron_Click(sender As System.Object, e As System.EventArgs) Handles chkCrestron.Click
      
    End Sub

    ''' <summary>
    ''' Stores the Lutron link flag on the selected object and enables the Lutron processor, address
    ''' and button-number fields to match.
    ''' </summary>
    Private Sub chkLutron_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkLutron.CheckedChanged
        If NotLoaded Then Exit Sub
        Dim pginf As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim o As clsPageObject = Projects(pginf.ProjectID).pages(pginf.PageID).objects(pginf.ObjectID)

        ' Only one control-system link is allowed per object; if any other link is already set,
        ' the tick is reverted with a warning and the object is left unchanged by this call.
        If (o.CrestronLink Or  o.RakoLink Or o.MarineMagicEyeLink Or o.LegoolusLink Or  o.NuvoLink Or o.OpusLink Or o.SystemlineControllerLink Or o.SystemlineMusicServerLink Or o.LegrandMyHomeLink Or o.CBusLightingLink Or o.ArtnetLink Or o.FutronixLink Or o.HDLLink) And chkLutron.Checked Then
            chkLutron.Checked = False
            MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        o.LutronLink = chkLutron.Checked

        If chkLutron.Checked Then
            cboLutronProcessor.Enabled = True
            txtLutronAddress.Enabled = True
            LabelItem21.Enabled = True
            LabelItem22.Enabled = True
            ' The button-number field applies only to button objects, so other object types keep
            ' it disabled even when linked.
            If (o.ObjectType = PageObjectType.Object_Button) Then
                lblLutronButton.Enabled = True
                numLutronButton.Enabled = True
            Else
                numLutronButton.Enabled = False
                lblLutronButton.Enabled = False
            End If
        Else
            cboLutronProcessor.Enabled = False
            ' Unlinking clears the processor text, which also raises the processor combo's change
            ' handler and writes the cleared value back to the object.
            cboLutronProcessor.Text = ""
            txtLutronAddress.Enabled = False
            LabelItem21.Enabled = False
            LabelItem22.Enabled = False
            numLutronButton.Enabled = False
            lblLutronButton.Enabled = False
        End If
        Me.AdvPropertyGrid1.UpdatePropertyValue("LutronLink")
    End Sub

    ''' <summary>
    ''' Writes the chosen Lutron processor name to the selected object and refreshes that property
    ''' in the grid.
    ''' </summary>
    Private Sub cboLutronProcessor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLutronProcessor.SelectedIndexChanged
        If NotLoaded Then Exit Sub
        Dim pginf As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim o As clsPageObject = Projects(pginf.ProjectID).pages(pginf.PageID).objects(pginf.ObjectID)
        o.LutronDevice = cboLutronProcessor.Text
        Me.AdvPropertyGrid1.UpdatePropertyValue("LutronDevice")
    End Sub

    ''' <summary>
    ''' Writes the Lutron address on every keystroke, so the object always holds the text box's
    ''' current contents.
    ''' </summary>
    Private Sub txtLutronAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLutronAddress.TextChanged
        If NotLoaded Then Exit Sub
        Dim pginf As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim o As clsPageObject = Projects(pginf.ProjectID).pages(pginf.PageID).objects(pginf.ObjectID)
        o.LutronAddress = txtLutronAddress.Text
        Me.AdvPropertyGrid1.UpdatePropertyValue("LutronAddress")
    End Sub

    Private Sub RibbonPanel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonPanel3.Click

    End Sub

    ''' <summary>
    ''' Switches the designer into image-browsing mode: the matching menu buttons are checked and
    ''' the others unchecked, the preview text is hidden and cleared, and the object tree and image
    ''' panel are shown.
    ''' </summary>
    Private Sub ButtonItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem47.Click
        Me.chkRetina.Visible = True
        Me.ButtonItem119.Checked = False
        Me.ButtonItem151.Checked = False
        Me.ButtonItem85.Checked = False
        Me.ButtonItem8.Checked = False
        Me.ButtonItem9.Checked = False
        Me.ButtonItem10.Checked = False
        Me.ButtonItem27.Checked = False
        Me.ButtonItem11.Checked = False
        Me.ButtonItem26.Checked = True
        Me.ButtonItem47.Checked = True
        Me.lblPreviewText.Visible = False
        Me.txtPreviewText.Visible = False
        Me.txtPreviewText.Text = ""
        Me.treeObjects.Visible = True

        Me.ItemPanelImages.Visible = True
        Me.ExpandableSplitter2.Visible = True
        Me.ExpandableSplitter1.Expanded = True

       Me.butPreview.FlatAppearance.BorderSize = 1
       

        ' The object tree is rebuilt and its first node selected. That node's Tag string chooses
        ' which images the list shows, and an empty key is used when nothing is selected.
        PopulateObjectTree(True)
        treeObjects.SelectedNode = treeObjects.Nodes(0)

        If Not (treeObjects.SelectedNode Is Nothing) Then
            PopulateListImages(CType(treeObjects.SelectedNode.Tag, String), False, "")
        Else
            PopulateListImages("", False, "")
        End If

       
    End Sub

    Private Sub cboDeviceType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeviceType.Click

    End Sub

    ''' <summary>
    ''' Saves the selected list index as the device's DeviceType and updates the buttons of the
    ''' module tied to that index.
    ''' </summary>
    Private Sub cboDeviceType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboDeviceType.SelectedIndexChanged
        If NotLoaded Then Exit Sub
        Dim d As clsDevice = AdvPropertyGrid1.SelectedObject
        d.DeviceType = cboDeviceType.SelectedIndex
        Me.AdvPropertyGrid1.UpdatePropertyValue("DeviceType")
        ' A module button is enabled only when its index is chosen and the processor link is
        ' ticked, and the Artnet and HDL buttons also need their enable flags. If the index
        ' matches but the link is unticked, the button keeps its previous state; the HDL button is
        ' the one exception and is disabled outright.
        If cboDeviceType.SelectedIndex = 12 Then
            If chkProcessorLink.Checked Then btnHeatmiserModule.Enabled = True
        Else
            btnHeatmiserModule.Enabled = False
        End If

        If cboDeviceType.SelectedIndex = 15  Then
            If chkProcessorLink.Checked Then btnHeatmiserNeoModule.Enabled = True
        Else
            btnHeatmiserNeoModule.Enabled = False
        End If

        If cboDeviceType.SelectedIndex = 16 Then
            If chkProcessorLink.Checked Then btnTexecomModule.Enabled = True
        Else
            btnTexecomModule.Enabled = False
        End If

        If cboDeviceType.SelectedIndex = 3 Then
            If chkProcessorLink.Checked Then btnRakoCentroModule.Enabled = True
        Else
            btnRakoCentroModule.Enabled = False
        End If

        If cboDeviceType.SelectedIndex = 17 Then
            If chkProcessorLink.Checked And ARTNET_ENABLED Then btnArtnetModule.Enabled = True
        Else
            btnArtnetModule.Enabled = False
        End If

        If cboDeviceType.SelectedIndex = 14 Then
            If chkProcessorLink.Checked And HDL_ENABLED Then btnHDLCentroDriver.Enabled = True Else btnHDLCentroDriver.Enabled = False
        Else
            btnHDLCentroDriver.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Saves the push-highlight flag on the selected object; unlike the Lutron handlers, it returns
    ''' early when no object is selected.
    ''' </summary>
    Private Sub chkPushHighlight_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkPushHighlight.CheckedChanged
        If NotLoaded Then Exit Sub
        If CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim pginf As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim o As clsPageObject = Projects(pginf.ProjectID).pages(pginf.PageID).objects(pginf.ObjectID)
        o.PushHighlight = chkPushHighlight.Checked
    End Sub
End Class
