' Handles the ribbon commands on the main form that send a project to the transfer dialog, switch
' the image preview panel between modes, and show or change the current page's grid and background
' settings. Page settings live in Projects(CurrentProjectID).pages(CurrentPageID).
' RefreshPageProperties copies them into the ribbon controls. ChangePageBackgroundColor and
' ButtonItem25_Click change a page, then call RefreshPageBackground, which finds the docked panel
' whose PageInfo tag matches and repaints its "BORDER" and "LIMIT" children. The MouseMove
' handlers and butPreview_MouseDown share DragDropImageInProgress to decide whether the floating
' preview button stays visible.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports System.Drawing.Color
Imports System.Security.Cryptography
Imports Renci.SshNet
Imports DevComponents.DotNetBar

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Sends the current project to frmTransfer. The steps run in order: optional bulk conversions,
    ''' release of the preview image, validation, pausing the backup timer, an optional save, the
    ''' modal transfer dialog, and re-enabling the timer. If any validation step exits early, the
    ''' timer is never touched, so it stays in whatever state it was in.
    ''' </summary>
    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click

        ' Each conversion prompt appears only when its marker file exists in PROGRAM_DIR. The two
        ' checks are independent, so both conversions can run one after the other before the
        ' upload steps.
        If File.Exists(PROGRAM_DIR & "gjewiojeij4jtr.dat") Then
            If MessageBox.Show("Convert entire project to encrypted version?", "?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ConvertProjectToEncryptedVersion()
            End If
        End If
        If File.Exists(PROGRAM_DIR & "gjewioj42ij4jtr.dat") Then
            If MessageBox.Show("Convert graphics to encrypted versions?", "?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ConvertImageDirectoryToEncrypted() 'used only to encrypt bulk directories
            End If
        End If

        ' The preview image is disposed and the property cleared together, so the button never
        ' keeps a reference to a bitmap whose resources are already released.
        If butPreview.BackgroundImage IsNot Nothing Then
            butPreview.BackgroundImage.Dispose()
            butPreview.BackgroundImage = Nothing
        End If

        ' -1 means no project is selected; the transfer needs a project to hand to the dialog.
        If CurrentProjectID = -1 Then
            MessageBox.Show(rm.GetString("String435"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A project with no devices has nothing to transfer, so the user is warned and the routine
        ' stops.
        If Projects(CurrentProjectID).devices.count = 0 Then
            MessageBox.Show(rm.GetString("String436"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' When the project fails this check, the routine stops here without showing a message of
        ' its own.
        If Not ProjectFitForUpload(Projects(CurrentProjectID)) Then
            Exit Sub
        End If

        Me.tmrSaveBackup.Enabled = False 'disable the auto-save whilst we are doing this

        ' Saving is optional. Answering No still goes on to the transfer, using the project as it
        ' is in memory.
        If MessageBox.Show(rm.GetString("String1057"), rm.GetString("Save"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            'Save project
            Call SaveProject(CurrentProjectID, False)
        End If

        Dim f As New frmTransfer
        ' The dialog receives the project through its p field before it is shown. A form shown
        ' with ShowDialog is not disposed when it closes, so Dispose is called explicitly
        ' afterwards.
        f.p = CType(Projects.Item(CurrentProjectID), clsProject)
        f.ShowDialog()
        f.Dispose()

        Me.tmrSaveBackup.Enabled = True 'enable the auto-save again

    End Sub

    Private Sub ButtonItem26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem26.Click
        ribPageLayout.Checked = True
    End Sub

    ''' <summary>
    ''' Chooses a ribbon tab from the first character of the selected project-tree node's Tag. "O",
    ''' "A" or "L" opens the page layout tab; anything else opens project settings. The contextual
    ''' property tabs are then hidden. An empty tree exits before the Tag is read.
    ''' </summary>
    Private Sub ButtonItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem15.Click

        If treeProjects.Nodes.Count = 0 Then Exit Sub
        Dim s As String

        s = treeProjects.SelectedNode.Tag

        If s.Substring(0, 1) = "O" Or s.Substring(0, 1) = "A" Or s.Substring(0, 1) = "L" Then
            ribPageLayout.Checked = True 'this will ensure left dock pane is visible
        Else
            'selected is project or device:
            ribProjectSettings.Checked = True
        End If

        ribObjectProperties.Visible = False
        ribDeviceProperties.Visible = False
        ribProcessorProperties.Visible = False

    End Sub

    ''' <summary>
    ''' This is one of several preview-mode buttons. Each one checks itself, unchecks the others in
    ''' the same set, and keeps ButtonItem26 checked. This mode shows the preview text field
    ''' together with the object tree and image panel. It then rebuilds the tree and fills the image
    ''' list for the first node.
    ''' </summary>
    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click

        ButtonItem151.Checked = False
        ButtonItem47.Checked = False
        ButtonItem8.Checked = False
        ButtonItem9.Checked = True
        ButtonItem10.Checked = False
        ButtonItem11.Checked = False
        ButtonItem26.Checked = True
        ButtonItem85.Checked = False
        ButtonItem119.Checked = False
        ButtonItem27.Checked = False

        chkRetina.Visible = True

        lblPreviewText.Visible = True
        txtPreviewText.Visible = True
        treeObjects.Visible = True
        ItemPanelImages.Visible = True
        ExpandableSplitter2.Visible = True
        ExpandableSplitter1.Expanded = True
        butPreview.FlatAppearance.BorderSize = 1

        Call PopulateObjectTree(True)

        ' Selecting the first node makes the image list open on that node's category. When no node
        ' ends up selected, the list is filled with an empty category string instead.
        treeObjects.SelectedNode = treeObjects.Nodes.Item(0)

        If treeObjects.SelectedNode IsNot Nothing Then
            Call PopulateListImages(treeObjects.SelectedNode.Tag, False, "")
        Else
            Call PopulateListImages("", False, "")
        End If

    End Sub

    ''' <summary>
    ''' Same as ButtonItem9_Click, except that the preview text label and box are hidden and the box
    ''' is cleared, so earlier text does not carry into this mode.
    ''' </summary>
    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click

        ButtonItem151.Checked = False
        ButtonItem47.Checked = False
        ButtonItem8.Checked = False
        ButtonItem9.Checked = False
        ButtonItem10.Checked = True
        ButtonItem11.Checked = False
        ButtonItem26.Checked = True
        ButtonItem85.Checked = False
        ButtonItem119.Checked = False
        ButtonItem27.Checked = False

        chkRetina.Visible = True

        lblPreviewText.Visible = False
        txtPreviewText.Visible = False
        txtPreviewText.Text = ""
        treeObjects.Visible = True
        ItemPanelImages.Visible = True

        ExpandableSplitter2.Visible = True
        ExpandableSplitter1.Expanded = True
        butPreview.FlatAppearance.BorderSize = 1

        PopulateObjectTree(True)

        treeObjects.SelectedNode = treeObjects.Nodes.Item(0)

        If treeObjects.SelectedNode IsNot Nothing Then
            Call PopulateListImages(treeObjects.SelectedNode.Tag, False, "")
        Else
            Call PopulateListImages("", False, "")
        End If

    End Sub

    ''' <summary>
    ''' Text-entry mode: it hides the object tree, image panel and retina option, and shows only the
    ''' text box. butPreview is reset to a 10 by 30 placeholder aligned with the text box at a fixed
    ''' top of 210, with an empty Tag. The text box takes focus so typing can begin at once.
    ''' </summary>
    Private Sub ButtonItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click

        ButtonItem151.Checked = False
        ButtonItem119.Checked = False
        ButtonItem47.Checked = False
        ButtonItem8.Checked = True
        ButtonItem9.Checked = False
        ButtonItem10.Checked = False
        ButtonItem11.Checked = False
        ButtonItem26.Checked = True
        ButtonItem85.Checked = False
        ButtonItem27.Checked = False

        lblPreviewText.Text = rm.GetString("String158") & " :"

        lblPreviewText.Visible = True
        txtPreviewText.Visible = True
        chkRetina.Visible = False
        treeObjects.Visible = False
        ItemPanelImages.Visible = False
        ExpandableSplitter2.Visible = False
        butPreview.BackgroundImage = Nothing 'need to blank otherwise stays the same
        butPreview.Left = txtPreviewText.Left
        butPreview.Top = 210
        butPreview.Visible = True
        butPreview.Height = 30
        butPreview.Width = 10
        butPreview.Tag = ""
        txtPreviewText.Text = ""
        txtPreviewText.Focus()
        ExpandableSplitter1.Expanded = True
        butPreview.FlatAppearance.BorderSize = 1

    End Sub

    ''' <summary>
    ''' Checks itself and ButtonItem15 and clears the other mode buttons. It also hides the retina
    ''' option and shows an information message. Unlike the other modes, it leaves ButtonItem26, the
    ''' object tree and the image list as they are.
    ''' </summary>
    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        ButtonItem119.Checked = False
        ButtonItem151.Checked = False
        ButtonItem85.Checked = False
        chkRetina.Visible = False
        ButtonItem47.Checked = False
        ButtonItem8.Checked = False
        ButtonItem27.Checked = False
        ButtonItem9.Checked = False
        ButtonItem10.Checked = False
        ButtonItem11.Checked = True
        ButtonItem15.Checked = True
        ExpandableSplitter1.Expanded = True
        butPreview.FlatAppearance.BorderSize = 1
        MessageBox.Show(rm.GetString("String1058"), rm.GetString("String1059"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Opening project settings hides all four contextual property tabs. The page layout tab
    ''' handler further down leaves ribObjectProperties as it is.
    ''' </summary>
    Private Sub RibbonTabItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ribProjectSettings.Click
        ribGroupProperties.Visible = False
        ribObjectProperties.Visible = False
        ribDeviceProperties.Visible = False
        ribProcessorProperties.Visible = False
    End Sub

    Private Sub RibbonControl1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonControl1.Click
    End Sub

    Private Sub ButtonItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem22.Click
    End Sub

    ''' <summary>
    ''' Copies the current page's grid, snap and scrolling settings into the ribbon controls.
    ''' Portrait selects which set of subpage and scroll dimensions is shown. CurrentProjectID and
    ''' CurrentPageID must already point at a valid page, because nothing here checks for -1.
    ''' </summary>
    Public Sub RefreshPageProperties(ByVal Portrait As Boolean)

        Dim p As clsPage
        p = Projects(CurrentProjectID).pages(CurrentPageID)

        numGridSize.Value = p.GridSize
        colourGrid.SelectedColor = p.GridColor
        chkSnapToGrid.Checked = p.GridSnap
        chkScrollingSubpage.Checked = p.ScrollingSubpage

        chkScrollShowBars.Checked = p.ScrollingShowBars
        chkScrollPage.Checked = p.ScrollingPageAtATime

        If Portrait Then
            'portrait
            txtSubpageHeight.Text = p.PortraitHeight
            txtSubpageWidth.Text = p.PortraitWidth
            txtSCrollHeight.Text = p.ScrollingPortraitHeight
            txtScrollWidth.Text = p.ScrollingPortraitWidth

        Else
            txtSubpageHeight.Text = p.LandscapeHeight
            txtSubpageWidth.Text = p.LandscapeWidth
            txtSCrollHeight.Text = p.ScrollingLandscapeHeight
            txtScrollWidth.Text = p.ScrollingLandscapeWidth
        End If

        ' The three subpage-only controls are shown or hidden together, according to whether the
        ' page is a subpage.
        If p.Subpage Then
            btnSubPageImageOriginal.Visible = True
            RibbonBar47.Visible = True
            ButtonItem118.Visible = True
        Else
            btnSubPageImageOriginal.Visible = False
            RibbonBar47.Visible = False
            ButtonItem118.Visible = False
        End If


        ' The ribbon bar and panel are laid out again after the visibility changes, so the
        ' remaining items move into the freed space.
        RibbonBar25.RecalcLayout()
        RibbonPanel2.PerformLayout()

    End Sub

    ''' <summary>
    ''' Redraws the grid on every visible docked page. Each visible dock item is expected to hold a
    ''' Panel as its Control, with a PageInfo in its Tag. Both the "BORDER" and "LIMIT" children are
    ''' redrawn, and each page uses its own grid size and colour, so pages from different projects
    ''' keep their own settings.
    ''' </summary>
    Public Sub RefreshPageGrids()
        Dim BORDER As PictureBox
        Dim pd As Panel, _PageInfo As PageInfo
        Dim c As DevComponents.DotNetBar.Bar, d2 As DevComponents.DotNetBar.DockContainerItem

        For Each c In Me.DotNetBarManager1.Bars
            If c.Visible Then
                For Each d2 In c.Items
                    If d2.Visible Then
                        pd = d2.Control
                        _PageInfo = d2.Tag

                        BORDER = pd.Controls.Item("BORDER")

                        DrawGrid(BORDER, Projects.Item(_PageInfo.ProjectID).pages(_PageInfo.PageID).GridSize, Projects.Item(_PageInfo.ProjectID).pages(_PageInfo.PageID).GridColor)
                        BORDER = pd.Controls.Item("LIMIT")
                        DrawGrid(BORDER, Projects.Item(_PageInfo.ProjectID).pages(_PageInfo.PageID).GridSize, Projects.Item(_PageInfo.ProjectID).pages(_PageInfo.PageID).GridColor)
                    End If
                Next
            End If
        Next
    End Sub


    ''' <summary>
    ''' Finds the first visible docked page whose PageInfo matches the project, the page and the
    ''' orientation. It applies that page's background colour and image, redraws the grid if grid
    ''' display is on, and returns. Only that one panel is updated.
    ''' </summary>
    Public Sub RefreshPageBackground(ByVal ProjectID As Integer, ByVal PageID As Integer, ByVal Portrait As Boolean)
        'any page from project or details page is all the same

        Dim _PageInfo As PageInfo
        Dim pd As Panel, prj As clsProject, p As clsPage, c As DevComponents.DotNetBar.Bar, d2 As DevComponents.DotNetBar.DockContainerItem
        ' file is set only when the page has an image filename; otherwise it stays empty, and the
        ' image is cleared further down.
        Dim file As String = ""

        For Each c In Me.DotNetBarManager1.Bars
            If c.Visible Then
                For Each d2 In c.Items
                    If d2.Visible Then
                        _PageInfo = d2.Tag

                        If _PageInfo.ProjectID = ProjectID And _PageInfo.PageID = PageID And _PageInfo.Portrait = Portrait Then
                            'fill the background image
                            prj = Projects.Item(ProjectID)
                            p = prj.Pages(PageID)
                            pd = d2.Control

                            If _PageInfo.Portrait Then

                                If p.Portrait_Image_Filename <> "" Then
                                    ' Images sit in a folder named after the project file with
                                    ' "_Files\" appended. For example, project filename C:\p\show
                                    ' with image bg.png gives C:\p\show_Files\bg.png.
                                    file = Projects.Item(ProjectID).filename & "_Files\" & p.Portrait_Image_Filename
                                End If

                                pd.Controls.Item("BORDER").BackColor = p.Portrait_BackgroundColor
                                pd.BackColor = p.Portrait_BackgroundColor
                                ' BORDER keeps the Transparent colour, while the panel behind it
                                ' falls back to white, so a transparent page is shown on white.
                                If p.Portrait_BackgroundColor = Color.Transparent Then pd.BackColor = Color.White
                            Else

                                If p.Landscape_Image_Filename <> "" Then
                                    file = Projects.Item(ProjectID).filename & "_Files\" & p.Landscape_Image_Filename
                                End If

                                pd.Controls.Item("BORDER").BackColor = p.Landscape_BackgroundColor
                                pd.BackColor = p.Landscape_BackgroundColor
                                If p.Landscape_BackgroundColor = Color.Transparent Then pd.BackColor = Color.White
                            End If


                            If file <> "" Then
                                pd.Controls.Item("BORDER").BackgroundImage = Getimage(file, prj.Filename & "_Files\", 0, 0, False, False)
                                ' The Tag keeps the full image path, rebuilt from the project
                                ' folder and the bare file name. An empty Tag marks a page with no
                                ' image.
                                pd.Controls.Item("BORDER").Tag = prj.Filename & "_Files\" & Path.GetFileName(file)
                            Else
                                pd.Controls.Item("BORDER").BackgroundImage = Nothing
                                pd.Controls.Item("BORDER").Tag = ""
                            End If

                            ' The grid is redrawn on both children only while the grid toggle is
                            ' checked.
                            If btnGrid.Checked Then
                                'refresh the grid
                                DrawGrid(pd.Controls.Item("BORDER"), p.GridSize, p.GridColor)
                                DrawGrid(pd.Controls.Item("LIMIT"), p.GridSize, p.GridColor)
                            End If

                            Exit Sub
                        End If
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Forwards the colour picker's new colour to ChangePageBackgroundColor.
    ''' </summary>
    Private Sub colorPageBackground_SelectedColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles colorPageBackground.SelectedColorChanged

        ChangePageBackgroundColor(colorPageBackground.SelectedColor)

    End Sub

    ''' <summary>
    ''' Stores a new background colour on the current page for the orientation of the selected tree
    ''' node, then repaints that page's panel. A Tag starting with "O" means portrait and "A" means
    ''' landscape. Any other node is rejected with the same message as when no page is selected.
    ''' </summary>
    Public Sub ChangePageBackgroundColor(ByVal newColor As Color)

        If CurrentPageID = -1 Then
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim p As clsProject, pg As clsPage

        Dim Portrait As Boolean = False

        If treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "O" Then
            Portrait = True

        ElseIf treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "A" Then
            'landscape
        Else
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        p = Projects.Item(CurrentProjectID)
        pg = p.pages.Item(CurrentPageID)

        If Portrait Then
            pg.Portrait_BackgroundColor = newColor
        Else
            pg.Landscape_BackgroundColor = newColor
        End If

        RefreshPageBackground(CurrentProjectID, CurrentPageID, Portrait)

    End Sub

    ''' <summary>
    ''' Removes the background image for the selected node's orientation after the user confirms.
    ''' Only the filename on the page is cleared. The page is repainted even if the user declines or
    ''' there is no image, which just redraws the unchanged background.
    ''' </summary>
    Private Sub ButtonItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem25.Click
        If CurrentPageID = -1 Then
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim p As clsProject, pg As clsPage
        Dim Portrait As Boolean = False
        If treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "O" Then
            Portrait = True
        ElseIf treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "A" Then
            'landscape
        Else
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        p = Projects.Item(CurrentProjectID)
        pg = p.pages.Item(CurrentPageID)
        If Portrait Then
            If pg.Portrait_Image_Filename <> "" Then
                If MessageBox.Show(rm.GetString("String1061"), rm.GetString("WARNING"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    pg.Portrait_Image_Filename = ""
                End If
            End If
        Else
            If pg.Landscape_Image_Filename <> "" Then
                If MessageBox.Show(rm.GetString("String1061"), rm.GetString("WARNING"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    pg.Landscape_Image_Filename = ""
                End If
            End If
        End If

        RefreshPageBackground(CurrentProjectID, CurrentPageID, Portrait)

    End Sub


    Private Sub colorObjectHighlight_SelectedColorChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles colorObjectHighlight.SelectedColorChanged
        'doesn't function at this time
    End Sub

    Private Sub RibbonTabItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ribPageLayout.Click

        ribGroupProperties.Visible = False
        ribDeviceProperties.Visible = False
        ribProcessorProperties.Visible = False
    End Sub

    Private Sub ButtonItem15_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem15.MouseLeave
    End Sub

    Private Sub navPaneLeft_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles navPaneLeft.MouseLeave
    End Sub

    Private Sub ExpandableSplitter1_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandableSplitter1.ExpandedChanged
    End Sub

    ''' <summary>
    ''' Moving the mouse over surrounding ribbon and pane areas hides the floating preview button,
    ''' unless a drag started in butPreview_MouseDown is in progress. The same one-line rule is
    ''' repeated in each MouseMove handler below.
    ''' </summary>
    Private Sub ExpandableSplitter1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExpandableSplitter1.MouseMove
        If Not DragDropImageInProgress Then butPreview.Visible = False
    End Sub

    Private Sub RibbonPanel2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonPanel2.Click
    End Sub

    Private Sub RibbonPanel2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonPanel2.MouseMove
        If Not DragDropImageInProgress Then butPreview.Visible = False
    End Sub

    Private Sub navPaneLeft_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles navPaneLeft.MouseMove
        If Not DragDropImageInProgress Then butPreview.Visible = False
    End Sub

    Private Sub ButtonItem15_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonItem15.MouseMove
        If Not DragDropImageInProgress Then butPreview.Visible = False
    End Sub

    Private Sub ButtonItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem16.Click
    End Sub

    Private Sub ButtonItem16_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonItem16.MouseMove
        If Not DragDropImageInProgress Then butPreview.Visible = False
    End Sub

    Private Sub ButtonItem26_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonItem26.MouseMove
        If Not DragDropImageInProgress Then butPreview.Visible = False
    End Sub

    Private Sub RibbonBar4_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar4.ItemClick
    End Sub

    Private Sub RibbonBar4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar4.MouseLeave
    End Sub

    Private Sub RibbonBar4_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar4.MouseMove
        If Not DragDropImageInProgress Then butPreview.Visible = False
    End Sub

    Private Sub RibbonBar3_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar3.ItemClick
    End Sub

    Private Sub RibbonBar3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar3.MouseMove
        If Not DragDropImageInProgress Then butPreview.Visible = False
    End Sub

    Private Sub butPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPreview.Click
    End Sub

    Private Sub butPreview_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPreview.DoubleClick
    End Sub

    Private Sub butPreview_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles butPreview.MouseDoubleClick
    End Sub

    ''' <summary>
    ''' Starts an image drag: it sets the shared drag flag and grows the button to the natural size
    ''' of its image. If the selected node is a "C" node, ButtonItem15 is checked and the resulting
    ''' width equals ButtonItem75's image width, object highlighting is cleared.
    ''' </summary>
    Private Sub butPreview_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles butPreview.MouseDown
        DragDropImageInProgress = True
        If butPreview.BackgroundImage IsNot Nothing Then
            butPreview.Height = butPreview.BackgroundImage.Height
            butPreview.Width = butPreview.BackgroundImage.Width
        End If
        Dim itemType As String = treeProjects.SelectedNode.Tag

        ' The width compared is the image width after the resize. Without an image it is the
        ' earlier width, such as the 10 set in text-entry mode. For example, a 32-pixel preview
        ' image matches only when ButtonItem75's image is also 32 pixels wide.
        If itemType.Substring(0, 1) = "C" And ButtonItem15.Checked And butPreview.Width = ButtonItem75.Image.Width Then
            ClearObjectHighlighting(False)
        End If
    End Sub


End Class
