' Builds the editing surface for a project page, creates new pages and subpages with their tree
' nodes, fills the image and building-block palette from folders on disk, and opens recent
' projects. GetPageLayout stacks three picture boxes (LIMIT at the back, BORDER for the page, and
' a hidden GROUPOBJECTBOX) in a PanelDockContainer, then adds a control for each visible object
' through AddObjectToPanel. When ForImageOnly is set it attaches no mouse handlers and reverses
' the z-order. In the palette, a folder click flows through PopulateListImages into the recursive
' PopulateListImagesFromDir, which adds thumbnail buttons whose Tag holds the file path; hovering
' one makes ImagePreviewMouseHover load a full preview into butPreview. ButtonItem119.Checked
' switches both the folder tree and the list between building blocks (.DCG) and plain images, and
' treeObjects.Tag records which project's folder the tree currently shows.
Imports DevComponents.DotNetBar
Imports System.IO
Imports Microsoft.Win32
Imports PadDesigner.clsIRDatabase
Imports System.IO.Ports
Imports Renci.SshNet
Imports System.Data.SQLite
Imports PadDesigner.clsPageObject
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports PadDesigner.clsProject

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " Appearance "

    ' Build the panel for a page from the page's objects
    Public Function GetPageLayout(ByRef p As clsProject, ByRef pa As clsPage, ByVal Portrait As Boolean, info As PageInfo, ByVal ForImageOnly As Boolean, ByVal ProjectID As Integer, ByVal PageID As Integer) As DevComponents.DotNetBar.PanelDockContainer

        ' Un-select whatever has been selected
        If Not ForImageOnly Then CurrentlySelectedButton = Nothing

        ' New panel for the page
        Dim PagePanel As New DevComponents.DotNetBar.PanelDockContainer
        ' The panel carries the caller's PageInfo in its Tag; nothing in this method reads it
        ' back.
        PagePanel.Tag = info

        If Not ForImageOnly Then
            ' Only interactive panels react to focus; image-only panels built for previews get no
            ' handlers at all.
            AddHandler PagePanel.GotFocus, AddressOf BarTabClick
        End If

        ' Set the size of the page
        PagePanel.Width = Math.Max(p.Width, p.Height)
        ' The panel starts as a square of the larger project dimension, so either orientation
        ' fits; a 768 by 1024 project gives a 1024 by 1024 panel.
        PagePanel.Height = PagePanel.Width


        ' Create the picture box that represents the outside of the display area for 
        ' scrolling subpages.
        Dim pic1 As System.Windows.Forms.PictureBox
        pic1 = New System.Windows.Forms.PictureBox
        pic1.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        ' LIMIT, the grey box, marks the outer bounds and gets the same square by default.
        pic1.Size = New System.Drawing.Size(Math.Max(p.Width, p.Height), Math.Max(p.Width, p.Height))
        ' For a scrolling subpage, the panel and LIMIT shrink to the visible window size, while
        ' BORDER below takes the larger scrolling size, so the extra content is reached by
        ' scrolling.
        If pa.ScrollingSubpage = True Then
            If Portrait Then
                PagePanel.Width = pa.PortraitWidth
                PagePanel.Height = pa.PortraitHeight
                pic1.Width = pa.PortraitWidth
                pic1.Height = pa.PortraitHeight
            Else
                PagePanel.Width = pa.LandscapeWidth
                PagePanel.Height = pa.LandscapeHeight
                pic1.Width = pa.LandscapeWidth
                pic1.Height = pa.LandscapeHeight
            End If
        End If
        pic1.Name = "LIMIT"
        pic1.BackColor = Color.LightGray
        pic1.Location = New Point(0, 0)
        PagePanel.Controls.Add(pic1)


        ' Create the picture box for holding all the image and such
        Dim pic As System.Windows.Forms.PictureBox
        pic = New System.Windows.Forms.PictureBox
        pic.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        ' BORDER is the real page area: subpages use their own stored sizes, and full pages use
        ' the project size.
        If Portrait Then
            If pa.Subpage Then
                If pa.ScrollingSubpage = True Then
                    pic.Size = New System.Drawing.Size(pa.ScrollingPortraitWidth, pa.ScrollingPortraitHeight)
                Else
                    pic.Size = New System.Drawing.Size(pa.PortraitWidth, pa.PortraitHeight)
                End If
            Else
                pic.Size = New System.Drawing.Size(p.Width, p.Height)
            End If
        Else
            If pa.Subpage Then
                If pa.ScrollingSubpage = True Then
                    pic.Size = New System.Drawing.Size(pa.ScrollingLandscapeWidth, pa.ScrollingLandscapeHeight)
                Else
                    pic.Size = New System.Drawing.Size(pa.LandscapeWidth, pa.LandscapeHeight)
                End If
            Else
                ' A landscape full page swaps the project dimensions, so a 768 by 1024 project
                ' gives 1024 by 768; the page's own LandscapeWidth and LandscapeHeight are not
                ' consulted here.
                pic.Size = New System.Drawing.Size(p.Height, p.Width)
            End If
        End If
        pic.Name = "BORDER"
        pic.BackColor = Color.Transparent
        pic.Location = New Point(0, 0)
        PagePanel.Controls.Add(pic)

        ' Don't need to add MouseDown and other event handlers for the Additional Page Preview Drawing
        If Not ForImageOnly Then
            ' Handle the mouse events
            AddHandler pic.MouseMove, AddressOf PagePanel_MouseMove
            AddHandler pic.MouseDown, AddressOf PagePanel_MouseDown
            AddHandler pic.MouseUp, AddressOf PagePanel_MouseUp
        End If

        '#############################################################
        ' Create the GROUP selection object box
        '#############################################################
        Dim newpicture As System.Windows.Forms.PictureBox
        newpicture = New System.Windows.Forms.PictureBox
        newpicture.Name = "GROUPOBJECTBOX"
        newpicture.Left = 0
        newpicture.Top = 0
        newpicture.Visible = False
        ' An alpha of 140 makes the group box a translucent light grey; it stays hidden until a
        ' group selection shows it.
        newpicture.BackColor = Color.FromArgb(140, 220, 220, 220)
        newpicture.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        If Not ForImageOnly Then
            AddHandler newpicture.MouseDown, AddressOf PageGroup_MouseDown
            AddHandler newpicture.MouseMove, AddressOf PageGroup_MouseMove
            AddHandler newpicture.MouseUp, AddressOf PageGroup_MouseUp
        End If
        PagePanel.Controls.Add(newpicture)



        ' Set the color
        PagePanel.BackColor = Color.White

        ' For some reason, scrollbars don't work unless all these are set.  
        ' They are also used to detect when the extents of the page have been reached, in
        ' order to expand the drawing area.
        PagePanel.AutoScroll = True
        PagePanel.AutoScrollMargin = New Size(0, 0)
        ' AutoScrollPosition is set to BORDER's full size, and WinForms clamps it to the
        ' scrollable range.
        PagePanel.AutoScrollPosition = New Point(pic.Width, pic.Height)
        PagePanel.ShowFocusRectangle = False

        ' If there is a custom background image then add it to the object
        pic.BackgroundImageLayout = ImageLayout.Stretch
        ' An empty Tag means no custom background; otherwise the Tag holds the image path inside
        ' the project's "_Files" folder.
        pic.Tag = ""
        ' And binds tighter than Or, so this reads as (portrait with a portrait image) or
        ' (landscape with a landscape image).
        If Portrait And pa.Portrait_Image_Filename <> "" Or Not Portrait And pa.Landscape_Image_Filename <> "" Then
            If Portrait Then
                pic.BackgroundImage = Getimage(pa.Portrait_Image_Filename, p.Filename & "_Files\", , , , False)
                pic.Tag = p.Filename & "_Files\" & pa.Portrait_Image_Filename
            Else
                pic.BackgroundImage = Getimage(pa.Landscape_Image_Filename, p.Filename & "_Files\", , , , False)
                pic.Tag = p.Filename & "_Files\" & pa.Landscape_Image_Filename
            End If
        End If

        ' Set the color
        If Portrait Then
            ' The orientation's background colour replaces the white set earlier on the panel, and
            ' also fills BORDER behind any background image.
            pic.BackColor = pa.Portrait_BackgroundColor
            PagePanel.BackColor = pa.Portrait_BackgroundColor
        Else
            pic.BackColor = pa.Landscape_BackgroundColor
            PagePanel.BackColor = pa.Landscape_BackgroundColor
        End If



        ' count is the object's position in pa.Objects and is passed to AddObjectToPanel; it is
        ' incremented for hidden objects too, so it stays aligned with the list index.
        Dim count As Integer = 0

        If pa.Objects.Count > 0 Then
            Dim o As clsPageObject
            Dim b As clsButton

            For Each o In pa.Objects
                ' This subroutine will create all of the buttons for each of the objects

                If Portrait Then
                    If o.PortraitVisible Then
                        ' Objects are placed at their portrait coordinates; the final argument
                        ' turns interactivity off for image-only builds.
                        b = AddObjectToPanel(PagePanel, o, Portrait, count, o.Portrait_X, o.Portrait_Y, ProjectID, PageID, Not ForImageOnly)
                        b.TabStop = False
                        ' While editing, each later object is brought in front of earlier ones; in
                        ' image-only mode each one is sent to the back instead, which inverts the
                        ' stacking order.
                        If ForImageOnly Then
                            b.SendToBack()
                        Else
                            b.BringToFront()
                        End If
                        ' Image objects take the opposite move: behind everything while editing,
                        ' so buttons stay clickable over them, and in front in image-only mode.
                        If o.ObjectType = PageObjectType.Object_Image Then
                            If ForImageOnly Then
                                b.BringToFront()
                            Else
                                b.SendToBack()
                            End If
                        End If
                    End If


                Else
                    If o.LandscapeVisible Then
                        ' The landscape branch mirrors the portrait one, using the landscape
                        ' visibility flag and coordinates.
                        b = AddObjectToPanel(PagePanel, o, Portrait, count, o.Landscape_X, o.Landscape_Y, ProjectID, PageID, Not ForImageOnly)
                        b.TabStop = False

                        If ForImageOnly Then
                            b.SendToBack()
                        Else
                            b.BringToFront()
                        End If
                        If o.ObjectType = PageObjectType.Object_Image Then
                            If ForImageOnly Then
                                b.BringToFront()
                            Else
                                b.SendToBack()
                            End If
                        End If
                    End If

                End If
                ' The index advances for every object, whether or not it was drawn.
                count += 1
            Next
        End If


        If Not ForImageOnly Then
            ' set z-order
            pic.SendToBack()
            pic1.SendToBack()
            Try
            Catch ex As Exception

            End Try

            ' Kill these ribbons
            ribGroupProperties.Visible = False
            ribDeviceProperties.Visible = False
            ribProcessorProperties.Visible = False
            ribObjectProperties.Visible = False
            ribSubPageProperties.Visible = False
        Else
            pic.BringToFront()
            pic1.BringToFront()
        End If


        ' Redraw the background grid
        If btnGrid.Checked = True And Not ForImageOnly Then
            ' Note:  Draw the grid ON TOP OF EVERYTHING, just in case something has covered the background
            '        image
            DrawGrid(pic, pa.GridSize, pa.GridColor)
            ' The grid is drawn on both boxes, and only when the grid toggle is on in an editing
            ' build.
            DrawGrid(pic1, pa.GridSize, pa.GridColor)
        End If

        Return PagePanel
    End Function

    ''' <summary>
    ''' ButtonItem14 adds a regular page, not a subpage.
    ''' </summary>
    Private Sub ButtonItem14_Click_1(sender As Object, e As EventArgs) Handles ButtonItem14.Click
        CreateNewPage(False)
    End Sub

    Public Sub CreateNewPage(subpage As Boolean)

        ' A page needs a project to belong to, so with no projects open a warning is shown and
        ' nothing is created.
        If Projects.Count = 0 Then
            MessageBox.Show(rm.GetString("String432"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim p As clsProject
        ' CurrentProjectID is used directly as the index into Projects.
        p = Projects(CurrentProjectID)
        Dim x As Integer = 1
        Dim PagePrefix As String
        If subpage Then
            PagePrefix = rm.GetString("String46") & " "
        Else
            PagePrefix = rm.GetString("String45") & " "
        End If
        Dim pg As clsPage

' The scan restarts after every increment because pages are not sorted; with existing pages named
' prefix+"2" and then prefix+"1", x goes 1, 2, 3 and the new page is named prefix+"3".
ReCheck:
        For Each pg In p.Pages
            If pg.Name = PagePrefix & x.ToString Then
                x = x + 1
                GoTo ReCheck
            End If
        Next

        pg = New clsPage
        pg.Name = PagePrefix & x.ToString
        If subpage Then
            pg.Subpage = True
            ' A subpage starts at one third of the project size in both orientations, with
            ' landscape not swapped; a 768 by 1024 project gives 256 by about 341.
            pg.PortraitWidth = CDbl(p.Width) / 3
            pg.PortraitHeight = CDbl(p.Height) / 3
            pg.LandscapeHeight = CDbl(p.Height) / 3
            pg.LandscapeWidth = CDbl(p.Width) / 3
        Else
            pg.PortraitWidth = p.Width
            pg.PortraitHeight = p.Height
            ' A full page's landscape view swaps the project's width and height.
            pg.LandscapeWidth = p.Height
            pg.LandscapeHeight = p.Width
        End If

        ' The scrolling extents start equal to the visible size, so nothing scrolls until they are
        ' enlarged.
        pg.ScrollingLandscapeHeight = pg.LandscapeHeight
        pg.ScrollingLandscapeWidth = pg.LandscapeWidth
        pg.ScrollingPortraitHeight = pg.PortraitHeight
        pg.ScrollingPortraitWidth = pg.PortraitWidth

        p.Pages.Add(pg)
        ' The handler is attached to this page as it is added to the project.
        AddHandler pg.NameChanged, AddressOf PageNameChanged

        Dim n As System.Windows.Forms.TreeNode
        Dim index As Integer

        ' The page node goes under the project node "P<id>" and its "_P<id>_Pages" child; its key
        ' "L<n>" uses the page's index in p.Pages, which is Count-1 because the page was just
        ' added.
        n = treeProjects.Nodes("P" & CurrentProjectID.ToString).Nodes("_P" & CurrentProjectID.ToString & "_Pages").Nodes.Add("L" & CStr(p.Pages.Count - 1), PagePrefix & x.ToString)
        n.Tag = "L" & CStr(p.Pages.Count - 1)
        If subpage Then
            ' Subpages and regular pages get different icons.
            n.ImageIndex = 6
            n.SelectedImageIndex = 6
        Else
            n.ImageIndex = 2
            n.SelectedImageIndex = 2
        End If

        index = p.Pages.Count - 1
        ' Each page node gets two children: "O<index>" for the portrait view and "A<index>" for
        ' the landscape view, each with the index in its Tag.
        n.Nodes.Add("O" & index.ToString, rm.GetString("Portrait"))
        n.Nodes("O" & index.ToString).Tag = "O" & index.ToString
        n.Nodes("O" & index.ToString).ImageIndex = 3
        n.Nodes("O" & index.ToString).SelectedImageIndex = 3

        n.Nodes.Add("A" & index.ToString, rm.GetString("Landscape"))
        n.Nodes("A" & index.ToString).Tag = "A" & index.ToString
        n.Nodes("A" & index.ToString).ImageIndex = 3
        n.Nodes("A" & index.ToString).SelectedImageIndex = 3


        ButtonItem15.Checked = True

        ' The new node is selected and the tree focused before BeginEdit, so the new name label
        ' opens for editing straight away.
        treeProjects.SelectedNode = n
        n.ExpandAll()
        treeProjects.Focus()
        n.BeginEdit()
    End Sub

#End Region

#Region " Object Tree / Palette "
    Private Sub bntRefreshObjectTree_Click(sender As Object, e As EventArgs) Handles bntRefreshObjectTree.Click
        butPreview.Visible = False
        ItemPanelImages.Items.Clear()
        ItemPanelImages.Refresh()

        ' The refresh flag forces a full rebuild of the folder tree after the list and preview are
        ' cleared.
        PopulateObjectTree(True)
    End Sub

    Public Sub PopulateObjectTree(refresh As Boolean)

        ' Populate the object tree.  Refresh tree only if necesary (based on the refresh flag)
        If CurrentProjectID < 0 Then
            Return
        End If
        Dim imgdir As String = HOME_DIR & "Images\"
        Dim theProject As clsProject = Projects(CurrentProjectID)

        ' A project without a filename has no "_Files" folder to list, so the tree is left
        ' unchanged.
        If theProject.Filename = "" Then
            Return
        End If
        Dim diproject As FileInfo = New FileInfo(theProject.Filename)
        Dim Node As TreeNode


        ' Check to see if tree is empty (or refresh is set) to decided
        ' whether or not to re-populate everything
        If treeObjects.Nodes.Count = 0 Or refresh Then
            '  If it is either empty or needs to be refreshed, the clear the tree
            treeObjects.Nodes.Clear()


            ' In building-block mode the only root is the Building Blocks folder, and the project
            ' folder is left out.
            If ButtonItem119.Checked Then
                imgdir = HOME_DIR & "Building Blocks\"
                '  Add the NODES to the tree
                Node = treeObjects.Nodes.Add("user", rm.GetString("String1045"))
                Node.Tag = HOME_DIR & "Building Blocks\"
            Else
                Node = treeObjects.Nodes.Add("user", rm.GetString("String1046"))
                Node.Tag = HOME_DIR & "Images\"
            End If
            ' Populate the CUSTOM node with the contents of the user drive
            PopulateObjectTreeWithDirectory(imgdir, Node)
            Node.Expand()

            If ButtonItem119.Checked = False Then
                ' Populate the PROJECT directory (relative to the current project
                Node = treeObjects.Nodes.Add("project", rm.GetString("String1047"))
                Node.Tag = theProject.Filename & "_Files\"
                PopulateObjectTreeWithDirectory(theProject.Filename & "_Files\", Node)
            End If


        Else
            ' All we need to do is to get the project object tree updated
            If treeObjects.Tag <> CurrentProjectID Then
                If treeObjects.Nodes("project") IsNot Nothing Then
                    treeObjects.Nodes("project").Remove()
                End If

                If ButtonItem119.Checked = False Then
                    ' Populate the PROJECT directory (relative to the current project
                    Node = treeObjects.Nodes.Add("project", rm.GetString("String1047"))
                    Node.Tag = theProject.Filename & "_Files\"
                    PopulateObjectTreeWithDirectory(theProject.Filename & "_Files\", Node)
                End If
            End If
        End If

        ' The project shown is remembered so later calls can skip unchanged work.
        treeObjects.Tag = CurrentProjectID

    End Sub



    ''' <summary>
    ''' Adds a node for each subfolder, depth first, with the full path in its Tag; files are never
    ''' added to the tree.
    ''' </summary>
    Public Sub PopulateObjectTreeWithDirectory(theDir As String, nodx As TreeNode)

        ' Make the directory if it doesn't already exist
        If Not Directory.Exists(theDir) Then
            ' Creating the folder when it is missing means a new project's "_Files" folder, or the
            ' home Images folder, exists after the first call.
            Directory.CreateDirectory((theDir))
        End If

        Dim dir As DirectoryInfo
        Dim n As TreeNode
        Dim dirinfo As New DirectoryInfo(theDir)
        Dim dira() As DirectoryInfo

        dira = dirinfo.GetDirectories

        For Each dir In dira
            n = nodx.Nodes.Add("", dir.Name)
            n.Tag = dir.FullName
            PopulateObjectTreeWithDirectory(dir.FullName, n)

        Next

    End Sub

    Private Sub treeObjects_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles treeObjects.AfterSelect

    End Sub

    Private Sub treeObjects_DragLeave(sender As Object, e As EventArgs) Handles treeObjects.DragLeave

    End Sub

    Private Sub treeObjects_DragOver(sender As Object, e As DragEventArgs) Handles treeObjects.DragOver

    End Sub

    Private Sub treeObjects_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles treeObjects.ItemDrag

    End Sub

    Private Sub treeObjects_MouseDown(sender As Object, e As MouseEventArgs) Handles treeObjects.MouseDown

    End Sub

    Private Sub treeObjects_MouseHover(sender As Object, e As EventArgs) Handles treeObjects.MouseHover

    End Sub

    Private Sub treeObjects_MouseLeave(sender As Object, e As EventArgs) Handles treeObjects.MouseLeave

    End Sub

    Private Sub treeObjects_MouseMove(sender As Object, e As MouseEventArgs) Handles treeObjects.MouseMove
        ' The preview position is stored as an offset of 50 pixels from the cursor, below the
        ' ribbon, and the preview is hidden whenever the mouse moves over the tree.
        CurrentbutPreviewLeft = e.X + 50
        CurrentbutPreviewTop = RibbonControl1.Height + e.Y + 50
        butPreview.Visible = False
    End Sub

    Private Sub treeObjects_MouseUp(sender As Object, e As MouseEventArgs) Handles treeObjects.MouseUp

    End Sub

    ''' <summary>
    ''' Adds a thumbnail button for each matching file in di, then recurses into subfolders when
    ''' asked; buttons are appended to ItemPanelImages and the caller does the clearing and layout.
    ''' </summary>
    Public Sub PopulateListImagesFromDir(di As DirectoryInfo, Recursive As Boolean, FilterFilename As String)
        Dim fi As FileInfo
        Dim img As Image

        For Each fi In di.GetFiles()

            Dim AddObject As Boolean = True
            ' A filter is a case-insensitive substring of the file name, and filtered adds stop
            ' once the panel holds more than 500 items: at exactly 500 one more is added, giving
            ' 501. Without a filter there is no cap.
            If FilterFilename <> "" Then
                AddObject = False
                If fi.Name.ToUpper.Contains(FilterFilename.ToUpper) Then
                    If ItemPanelImages.Items.Count <= 500 Then
                        AddObject = True
                    End If
                End If
            End If

            If AddObject Then


                ' The extension and ButtonItem119 together decide the item type: .DCG files appear
                ' only in building-block mode, and image types only outside it.
                Select Case fi.Extension.ToUpper
                    Case ".DCG"
                        If ButtonItem119.Checked Then


                            ' Custom ZIP File
                            Dim b As New DevComponents.DotNetBar.ButtonItem
                            ' A .DCG file is read as a zip; its "_IMAGE.dci" entry is extracted
                            ' into memory and decoded by clsEncryption into the thumbnail image.
                            Dim zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(fi.FullName)
                            Dim entryzip As Ionic.Zip.ZipEntry = zip.Item("_IMAGE.dci")
                            Dim imgms1 As New MemoryStream ' MS to hold UNZIPPED FILE
                            entryzip.Extract(imgms1)
                            img = Image.FromStream(clsEncryption.ReturnDecryptedImageStreamFromStream(imgms1, ""))
                            imgms1.Close()
                            zip.Dispose()

                            ' Large images are scaled to fit 200 by 200 with the aspect ratio
                            ' kept. For example, 400 by 300 becomes 200 by 150, and 300 by 600
                            ' first becomes 200 by 400 and then 100 by 200.
                            If img.Width > 200 Or img.Height > 200 Then
                                ' Resize images that are too large
                                Dim iHeight As Double = img.Height
                                Dim iWidth As Double = img.Width

                                If iWidth > 200 Then
                                    iWidth = 200
                                    iHeight = iHeight * (200 / img.Width)
                                End If
                                If iHeight > 200 Then
                                    iWidth = iWidth * (200 / iHeight)
                                    iHeight = 200
                                End If
                                b.ImageFixedSize = New Size(iWidth, iHeight)

                                ' The decoded bitmap is shrunk in memory to the computed thumbnail
                                ' size.
                                img = ResizeImage(CType(img, Bitmap), CInt(iWidth), CInt(iHeight), 0)

                            End If

                            b.ImagePosition = eImagePosition.Top

                            b.ButtonStyle = eButtonStyle.ImageAndText
                            b.Text = fi.Name

                            b.Image = img
                            ' The full path in Tag is what the hover preview and file checks rely
                            ' on.
                            b.Tag = fi.FullName
                            AddHandler b.MouseHover, AddressOf ImagePreviewMouseHover
                            ItemPanelImages.Items.Add(b)

                        End If

                    Case ".JPG", ".BMP", ".GIF", ".PNG", ".DCI", ".DI1", ".DI2", ".DI3", ".DI4", ".DI5", ".DI6", ".DI7", ".DI8", ".DI9"
                        If ButtonItem119.Checked = False Then
                            Dim b As New DevComponents.DotNetBar.ButtonItem

                            ' A plain image is loaded at its natural size first, only to measure
                            ' it.
                            img = Getimage(fi.Name, fi.Directory.FullName & "\", , , , False)

                            If img.Width > 200 Or img.Height > 200 Then
                                ' Resize images that are too large
                                Dim iHeight As Double = img.Height
                                Dim iWidth As Double = img.Width

                                If iWidth > 200 Then
                                    iWidth = 200
                                    iHeight = iHeight * (200 / img.Width)
                                End If
                                If iHeight > 200 Then
                                    iWidth = iWidth * (200 / iHeight)
                                    iHeight = 200
                                End If
                                b.ImageFixedSize = New Size(iWidth, iHeight)

                                ' The image is then loaded again from disk at the thumbnail size;
                                ' note that Getimage takes height before width.
                                img = Getimage(fi.Name, fi.Directory.FullName & "\", iHeight, iWidth, , False)

                            End If

                            b.ImagePosition = eImagePosition.Top

                            b.ButtonStyle = eButtonStyle.ImageAndText
                            b.Text = fi.Name

                            b.Image = img
                            b.Tag = fi.FullName
                            AddHandler b.MouseHover, AddressOf ImagePreviewMouseHover
                            ItemPanelImages.Items.Add(b)
                        End If
                End Select
            End If
        Next

        ' Subfolders are visited after this folder's files, so a parent's items come before its
        ' children's.
        If Recursive Then
            Dim di1 As DirectoryInfo
            For Each di1 In di.GetDirectories()
                PopulateListImagesFromDir(di1, Recursive, FilterFilename)
            Next
        End If

    End Sub


    Public Sub PopulateListImages(theDir As String, Recursive As Boolean, FilterFilename As String)
        ' Populate the list of images with the contents of the directory
        ItemPanelImages.Items.Clear()

        ' An empty path just shows an empty list.
        If theDir = "" Then
            ItemPanelImages.Refresh()
            Return
        End If

        Dim di As DirectoryInfo = New DirectoryInfo(theDir)
        PopulateListImagesFromDir(di, Recursive, FilterFilename)

        ' Layout is recalculated once, after all the buttons are added.
        ItemPanelImages.RecalcLayout()
        ItemPanelImages.Refresh()
    End Sub


    Private Sub treeObjects_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeObjects.NodeMouseClick
        ' Single clicking the node shows the images of its folder
        PopulateListImages(e.Node.Tag, False, "")
    End Sub
    Private Sub ImagePreviewMouseHover(sender As Object, e As EventArgs)
        ' Generate a preview thumbnail here, and position it

        Dim btn As DevComponents.DotNetBar.ButtonItem
        ' Every item is unchecked first so only the hovered button stays highlighted; this loop
        ' assumes the panel holds only ButtonItems.
        For Each btn In ItemPanelImages.Items
            btn.Checked = False
        Next

        btn = CType(sender, DevComponents.DotNetBar.ButtonItem)
        Dim imagefile As String
        imagefile = CType(btn.Tag, String)
        btn.Checked = True

        ' Check to see if the image still exists
        If Not File.Exists(imagefile) Then
            bntRefreshObjectTree.PerformClick()
            Return
        End If

        ' The type is judged by the last three characters of the path, so only ".DCG" files take
        ' the zip route.
        If imagefile.Substring(imagefile.Length - 3).ToUpper = "DCG" Then
            Dim zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(imagefile)
            Dim entryzip As Ionic.Zip.ZipEntry = zip.Item("_IMAGE.dci")
            Dim imgms1 As New MemoryStream ' MS to hold UNZIPPED FILE
            entryzip.Extract(imgms1)
            butPreview.BackgroundImage = Image.FromStream(clsEncryption.ReturnDecryptedImageStreamFromStream(imgms1, ""))
            imgms1.Close()
            zip.Dispose()
        Else
            ' The retina argument is passed to Getimage only when chkRetina is on and one of
            ' ButtonItem9, ButtonItem10 or ButtonItem47 is checked.
            If chkRetina.Checked = True And (ButtonItem9.Checked = True Or ButtonItem10.Checked = True Or ButtonItem47.Checked = True) Then
                butPreview.BackgroundImage = Getimage(Path.GetFileName(imagefile), Path.GetDirectoryName(imagefile) & "\", , , True, False)
            Else
                butPreview.BackgroundImage = Getimage(Path.GetFileName(imagefile), Path.GetDirectoryName(imagefile) & "\", , , , False)
            End If
        End If
        butPreview.Tag = imagefile
        ' The preview takes the image's full size, unlike the 200-pixel thumbnails.
        butPreview.Height = butPreview.BackgroundImage.Height
        butPreview.Width = butPreview.BackgroundImage.Width


        ' The screen cursor position is turned into form coordinates by subtracting the form's
        ' Left and Top, and the preview is centred on it. With the mouse at X 500, the form at 100
        ' and a 200-wide preview, Left is 500-100-100 = 300.
        butPreview.Left = Windows.Forms.Control.MousePosition.X - Me.Left - (butPreview.Width / 2)
        butPreview.Top = Windows.Forms.Control.MousePosition.Y - Me.Top - (butPreview.Height / 2)

        butPreview.FlatAppearance.BorderColor = colorObjectHighlight.SelectedColor
        butPreview.Visible = True
        Me.Refresh()

    End Sub

    Private Sub treeObjects_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeObjects.NodeMouseDoubleClick

    End Sub


    Private Sub treeObjects_NodeMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseHoverEventArgs) Handles treeObjects.NodeMouseHover

    End Sub

#End Region

#Region " Toolbar "
#Region " File "

    Private Sub ButtonItem12_Click(sender As Object, e As EventArgs) Handles ButtonItem12.Click


    End Sub

    ''' <summary>
    ''' Each recent slot's Tag holds a project path; an empty Tag marks an unused slot, and clicking
    ''' it does nothing.
    ''' </summary>
    Private Sub btnRecent1_Click(sender As Object, e As EventArgs) Handles btnRecent1.Click
        If btnRecent1.Tag <> "" Then
            OpenProjectFile(btnRecent1.Tag)
        End If
    End Sub

    Private Sub btnRecent2_Click(sender As Object, e As EventArgs) Handles btnRecent2.Click
        If btnRecent2.Tag <> "" Then
            OpenProjectFile(btnRecent2.Tag)
        End If
    End Sub

    Private Sub btnRecent3_Click(sender As Object, e As EventArgs) Handles btnRecent3.Click
        If btnRecent3.Tag <> "" Then
            OpenProjectFile(btnRecent3.Tag)
        End If
    End Sub

    Private Sub btnRecent4_Click(sender As Object, e As EventArgs) Handles btnRecent4.Click
        If btnRecent4.Tag <> "" Then
            OpenProjectFile(btnRecent4.Tag)
        End If
    End Sub

    ''' <summary>
    ''' The fifth slot follows the same rule as the other four.
    ''' </summary>
    Private Sub btnRecent5_Click(sender As Object, e As EventArgs) Handles btnRecent5.Click
        If btnRecent5.Tag <> "" Then
            OpenProjectFile(btnRecent5.Tag)
        End If
    End Sub
#End Region

#End Region


End Class
