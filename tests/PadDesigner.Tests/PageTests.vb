' Pages of a project made with the program: the project tree, the page views and the page ribbon.
Public Class PageTests
    <Fact>
    Public Sub NewPagesAndFoldersAreRenamedMovedAndDeletedInTheTree()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            ' ButtonItem14 adds a page named Kitchen, ButtonItem76 a subpage that keeps its
            ' default name, and ButtonItem67 a folder named Upstairs.
            main.ButtonItem14.RaiseClick()
            EndEdit(main.treeProjects, "Kitchen")
            main.ButtonItem76.RaiseClick()
            main.ButtonItem67.RaiseClick()
            EndEdit(main.treeProjects, "Upstairs")
            Dim pages = p.Pages.Cast(Of PadDesigner.clsPage).ToList()
            Assert.Equal({"Home", "Kitchen", "Sub-Page 1"}, pages.Select(Function(x) x.Name))
            ' The new subpage is 256 wide in portrait.
            Assert.True(pages(2).Subpage)
            Assert.Equal(256, pages(2).PortraitWidth)
            Assert.Equal("Upstairs", p.PageFolders.Cast(Of PadDesigner.clsPageFolder).Single().Name)

            ' A rename updates the page jumps that name the page.
            Dim jump As New PadDesigner.clsAction With {.Type = PadDesigner.ActionTypes.PageJump, .Target = "Kitchen"}
            ' The jump is put into Home's start-up actions by hand, to show that a rename reaches
            ' actions naming the page.
            pages(0).StartupActions.Add(jump)
            ' "L" nodes are the pages themselves. The rename starts from page 1's node.
            main.treeProjects.SelectedNode = PageNode(main, 1, "L")
            main.ButtonItem77.RaiseClick()
            EndEdit(main.treeProjects, "Cellar")
            Assert.Equal("Cellar", pages(1).Name)
            Assert.Equal("Cellar", jump.Target)

            ' Dragged onto the folder, the page moves into it; onto a page, it becomes a subpage link.
            Dim folder = main.treeProjects.Nodes.Find("_P" & PadDesigner.modGeneral.CurrentProjectID & "_F1", True).Single()
            ' A folder node's key is "_P", the project ID, then "_F" and the folder number. It is
            ' searched for in the whole tree.
            DragNode(main, PageNode(main, 1, "L"), folder)
            Assert.Equal("Upstairs", pages(1).PageFolder)
            Assert.Same(folder, PageNode(main, 1, "L").Parent)
            ' Dropping a page onto a page asks first, and Yes makes a link.
            AnswerMessage(DialogResult.Yes)
            DragNode(main, PageNode(main, 1, "L"), PageNode(main, 0, "L"))
            ' The link carries the dropped page's name.
            Assert.Equal("Cellar", pages(0).SubPages.Cast(Of PadDesigner.clsSubPage).Single().Name)

            ' Delete: the page goes and so do its links; the home page stays.
            main.treeProjects.SelectedNode = PageNode(main, 1, "L")
            ' Page 1 now sits inside the folder, yet PageNode still finds it because it searches
            ' all children.
            AnswerMessage(DialogResult.Yes)
            main.ButtonItem78.RaiseClick()
            Pump()
            ' The deleted page stays in the list with Deleted set. Its link under Home goes, and
            ' no node keyed "L1" is left.
            Assert.True(pages(1).Deleted)
            Assert.Empty(pages(0).SubPages)
            Assert.Empty(main.treeProjects.Nodes.Find("L1", True))
            main.treeProjects.SelectedNode = PageNode(main, 0, "L")
            AnswerMessage(DialogResult.Yes)
            ' The same delete on Home, even answered Yes, leaves Home in place.
            main.ButtonItem78.RaiseClick()
            Pump()
            Assert.False(pages(0).Deleted)
        Finally
            main.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Opens Home's portrait view twice and its landscape view once, checking the tabs and the
    ''' drawn controls.
    ''' </summary>
    <Fact>
    Public Sub AClickOnAPageOpensItsLayoutAsATab()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            Dim home As PadDesigner.clsPage = p.Pages(0)
            home.Objects.Add(New PadDesigner.clsPageObject With {.TextLabel = "Lamp", .ObjectType = PadDesigner.PageObjectType.Object_Button, .Portrait_X = 100, .Portrait_Y = 200, .Width = 80, .Height = 40, .PortraitVisible = True, .LandscapeVisible = False})
            ' A second click on the same node opens no second tab, since Single below fails if
            ' there are two.
            ClickNode(main, PageNode(main, 0, "O"))
            ClickNode(main, PageNode(main, 0, "O"))
            Dim tab = main.docBar.Items.Cast(Of DevComponents.DotNetBar.DockContainerItem).Single()
            Assert.True(CType(tab.Tag, PadDesigner.PageInfo).Portrait)
            ' The portrait page area is 768×1024, and the button keeps its stored bounds.
            Assert.Equal(New Drawing.Size(768, 1024), tab.Control.Controls("BORDER").Size)
            Dim lamp = tab.Control.Controls.OfType(Of PadDesigner.clsButton).Single()
            Assert.Equal(New Drawing.Rectangle(100, 200, 80, 40), lamp.Bounds)
            ' Opening a page fills the object tree with the "user" and "project" roots.
            Assert.Equal({"user", "project"}, main.treeObjects.Nodes.Cast(Of TreeNode).Select(Function(n) n.Name))
            Assert.Equal(0, PadDesigner.modGeneral.CurrentPageID)

            ' The "A" node opens the landscape view in a second tab, 1024×768. The lamp is not
            ' visible in landscape, so no control is drawn there.
            ClickNode(main, PageNode(main, 0, "A"))
            Assert.Equal(2, main.docBar.Items.Count)
            Dim landscape = main.docBar.SelectedDockContainerItem
            Assert.False(CType(landscape.Tag, PadDesigner.PageInfo).Portrait)
            Assert.Equal(New Drawing.Size(1024, 768), landscape.Control.Controls("BORDER").Size)
            Assert.Empty(landscape.Control.Controls.OfType(Of PadDesigner.clsButton))
        Finally
            main.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies and pastes a page, then copies objects and the whole page from portrait to landscape.
    ''' </summary>
    <Fact>
    Public Sub PagesAreCopiedAndPastedAndLaidOutInTheOtherOrientation()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            Dim home As PadDesigner.clsPage = p.Pages(0)
            Dim lamp As New PadDesigner.clsPageObject With {.TextLabel = "Lamp", .ObjectType = PadDesigner.PageObjectType.Object_Button, .Portrait_X = 100, .Portrait_Y = 200, .Width = 80, .Height = 40, .PortraitVisible = True, .LandscapeVisible = False}
            home.Objects.Add(lamp)
            main.treeProjects.SelectedNode = PageNode(main, 0, "L")
            ' The tree is given focus with Home's page node selected before the copy.
            main.treeProjects.Focus()
            Pump()
            main.btnCopy.RaiseClick()
            ' ButtonItem46 pastes a new page, which the following edit names Hall.
            main.ButtonItem46.RaiseClick()
            EndEdit(main.treeProjects, "Hall")
            Dim hall As PadDesigner.clsPage = p.Pages(1)
            Assert.Equal("Hall", hall.Name)
            Assert.Equal("Lamp", hall.Objects.Cast(Of PadDesigner.clsPageObject).Single().TextLabel)
            ' The pasted page holds a copy of the lamp, not the same object.
            Assert.NotSame(lamp, hall.Objects(0))

            ' The selected objects (ButtonItem61), all objects (ButtonItem24), then the whole page with its
            ' colour (ButtonItem118).
            Dim fan As New PadDesigner.clsPageObject With {.ObjectType = PadDesigner.PageObjectType.Object_Button, .Portrait_X = 300, .Portrait_Y = 50, .Width = 60, .Height = 60, .PortraitVisible = True, .LandscapeVisible = False}
            home.Objects.Add(fan)
            ClickNode(main, PageNode(main, 0, "O"))
            ' A press and release on ObjectID 1 selects fan.
            RaiseOn(ObjectButton(main, 1), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            RaiseOn(ObjectButton(main, 1), "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            AnswerMessage(DialogResult.Yes)
            main.ButtonItem61.RaiseClick()
            ' Only the selected fan becomes visible in landscape, at its portrait X of 300.
            Assert.Equal({True, False}, {fan.LandscapeVisible, lamp.LandscapeVisible})
            Assert.Equal(300, fan.Landscape_X)
            AnswerMessage(DialogResult.Yes)
            ' ButtonItem24 does the same for every object, so the lamp takes its X of 100.
            main.ButtonItem24.RaiseClick()
            Assert.True(lamp.LandscapeVisible)
            Assert.Equal(100, lamp.Landscape_X)
            ' The colour and the new Y of 300 are set in portrait only. The whole-page copy must
            ' carry both.
            home.Portrait_BackgroundColor = Drawing.Color.Navy
            lamp.Portrait_Y = 300
            AnswerMessage(DialogResult.Yes)
            main.ButtonItem118.RaiseClick()
            Assert.Equal(300, lamp.Landscape_Y)
            Assert.Equal(Drawing.Color.Navy, home.Landscape_BackgroundColor)

            ' Deleting the pasted page also removes its link as a subpage.
            AnswerMessage(DialogResult.Yes)
            ' Hall dropped onto Home becomes Home's subpage link.
            DragNode(main, PageNode(main, 1, "L"), PageNode(main, 0, "L"))
            Assert.Equal("Hall", home.SubPages.Cast(Of PadDesigner.clsSubPage).Single().Name)
            main.treeProjects.SelectedNode = PageNode(main, 1, "L")
            AnswerMessage(DialogResult.Yes)
            main.ButtonItem78.RaiseClick()
            Pump()
            ' Deleting Hall removes that link from Home too.
            Assert.Empty(home.SubPages)
        Finally
            main.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sets Home's background colour, a background picture from a file and from the image window,
    ''' and the grid.
    ''' </summary>
    <Fact>
    Public Sub ThePageBackgroundAndGridAreSetFromTheRibbon()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            Dim home As PadDesigner.clsPage = p.Pages(0)
            ' The picture is saved beside the project file, outside the program's own folders.
            Dim image = Path.Combine(Path.GetDirectoryName(p.Filename), "sky.png")
            Using b As New Drawing.Bitmap(300, 200)
                b.Save(image)
            End Using
            ClickNode(main, PageNode(main, 0, "O"))
            Dim border = main.docBar.SelectedDockContainerItem.Control.Controls("BORDER")
            main.colorPageBackground.SelectedColor = Drawing.Color.Red
            Assert.Equal(Drawing.Color.Red, home.Portrait_BackgroundColor)
            ' The colour goes both to the page and to the BORDER control that draws it.
            Assert.Equal(Drawing.Color.Red, border.BackColor)

            AcceptFileDialog(main.OpenFileDialog1, image)
            ' Loading a background copies the picture into the project's "_Files" and shows it at
            ' its own width, 300.
            main.ButtonItem21.RaiseClick()
            Assert.Equal("sky.png", home.Portrait_Image_Filename)
            Assert.True(File.Exists(p.Filename & "_Files/sky.png"))
            Assert.Equal(300, border.BackgroundImage.Width)
            AnswerMessage(DialogResult.Yes)
            ' Removing the background asks first. After Yes the name is empty and the control has
            ' no image.
            main.ButtonItem25.RaiseClick()
            Assert.Equal("", home.Portrait_Image_Filename)
            Assert.Null(border.BackgroundImage)
            ' The window's answer is set up, and the picture copied into the program's "Background
            ' Images", before ButtonItem103 opens the window. Its first list item is then chosen.
            OnNext(Of PadDesigner.frmImageSelect)(Sub(f)
                                                      f.listImages.Items(0).Selected = True
                                                      f.btnSave.PerformClick()
                                                  End Sub)
            File.Copy(image, PadDesigner.modGeneral.HOME_DIR & "Background Images/sky.png", True)
            main.ButtonItem103.RaiseClick()
            Assert.Equal("sky.png", home.Portrait_Image_Filename)

            ' btnGrid turns the grid on, and its size, colour and snap are stored on the page.
            main.btnGrid.RaiseClick()
            Assert.True(main.btnGrid.Checked)
            main.numGridSize.Value = 25
            main.colourGrid.SelectedColor = Drawing.Color.Lime
            main.chkSnapToGrid.Checked = Not home.GridSnap
            Assert.Equal(25, home.GridSize)
            Assert.Equal(Drawing.Color.Lime, home.GridColor)
            Assert.Equal(main.chkSnapToGrid.Checked, home.GridSnap)
            ' The grid is drawn into the BORDER's background. With a grid size of 25, the pixel at
            ' 25,25 has the grid colour.
            Assert.Equal(Drawing.Color.Lime.ToArgb(), CType(border.BackgroundImage, Drawing.Bitmap).GetPixel(25, 25).ToArgb())
        Finally
            main.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sets a subpage's size and scrolling size from the ribbon, from its image and by dragging its
    ''' corner.
    ''' </summary>
    <Fact>
    Public Sub ASubpageTakesItsSizeScrollingAndTheSizeOfItsImage()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            main.ButtonItem76.RaiseClick()
            EndEdit(main.treeProjects, "Popup")
            Dim popup As PadDesigner.clsPage = p.Pages(1)
            ClickNode(main, PageNode(main, 1, "O"))
            ' The typed sizes take effect only when ButtonItem117 is clicked.
            main.chkScrollingSubpage.Checked = True
            main.txtSubpageWidth.Text = "200"
            main.txtSubpageHeight.Text = "300"
            main.txtScrollWidth.Text = "150"
            main.txtSCrollHeight.Text = "250"
            main.ButtonItem117.RaiseClick()
            Assert.True(popup.ScrollingSubpage)
            Assert.Equal({200, 300, 150, 250}, {popup.PortraitWidth, popup.PortraitHeight, popup.ScrollingPortraitWidth, popup.ScrollingPortraitHeight})
            ' The LIMIT control shows the subpage's 200×300 size.
            Assert.Equal(New Drawing.Size(200, 300), main.docBar.SelectedDockContainerItem.Control.Controls("LIMIT").Size)

            ' Too large a scroll area is refused.
            main.txtScrollWidth.Text = "500"
            ' A scroll width of 500 is refused, and the earlier 150 is kept.
            main.ButtonItem117.RaiseClick()
            Assert.Equal(150, popup.ScrollingPortraitWidth)

            Using b As New Drawing.Bitmap(120, 90)
                b.Save(p.Filename.Replace("\", "/") & "_Files/card.png")
            End Using
            popup.Portrait_Image_Filename = "card.png"
            ' Original size makes the subpage the size of its image, 120×90, in both the page and
            ' BORDER.
            main.btnSubPageImageOriginal.RaiseClick()
            Assert.Equal({120, 90}, {popup.PortraitWidth, popup.PortraitHeight})
            Dim border = main.docBar.SelectedDockContainerItem.Control.Controls("BORDER")
            Assert.Equal(New Drawing.Size(120, 90), border.Size)

            ' The corner of the subpage dragged with the mouse sets its scrolling size.
            RaiseOn(border, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 118, 88, 0))
            ' The press at 118,88 is in the lower right corner of the 120×90 subpage. Releasing at
            ' 180,140 sets the scrolling size to 180×140, while the page keeps 120×90.
            RaiseOn(border, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 180, 140, 0))
            RaiseOn(border, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 180, 140, 0))
            Assert.Equal({180, 140, 120, 90}, {popup.ScrollingPortraitWidth, popup.ScrollingPortraitHeight, popup.PortraitWidth, popup.PortraitHeight})
        Finally
            main.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a start-up jump to Home, then sets up and deletes a subpage link through its node and
    ''' the subpage ribbon.
    ''' </summary>
    <Fact>
    Public Sub StartUpActionsAndSubpageLinksAreSetUp()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            Dim home As PadDesigner.clsPage = p.Pages(0)
            ClickNode(main, PageNode(main, 0, "O"))
            ' The action window adds a jump that reads back with the target "Home". ButtonItem72
            ' opens it for the page's start-up actions.
            OnNext(Of PadDesigner.frmAction)(Sub(f)
                                                 Activate(f)
                                                 f.cboActionList.SelectedIndex = 5
                                                 f.cboPages.SelectedIndex = 1
                                                 f.Button4.PerformClick()
                                                 f.btnSave.PerformClick()
                                             End Sub)
            main.ButtonItem72.RaiseClick()
            Dim jump = home.StartupActions.Cast(Of PadDesigner.clsAction).Single()
            Assert.Equal(PadDesigner.ActionTypes.PageJump, jump.Type)
            Assert.Equal("Home", jump.Target)

            ' A link to a second page, through the tree.
            main.ButtonItem14.RaiseClick()
            ' Menu is page 1. Dropped onto Home's node with Yes, it becomes Home's only link.
            EndEdit(main.treeProjects, "Menu")
            AnswerMessage(DialogResult.Yes)
            ' The "Q" node with index 0 is that link's node. Clicking it shows the subpage ribbon.
            DragNode(main, PageNode(main, 1, "L"), PageNode(main, 0, "L"))
            Dim link = home.SubPages.Cast(Of PadDesigner.clsSubPage).Single()
            Dim linkNode = PageNode(main, 0, "Q")
            ClickNode(main, linkNode)
            Assert.True(main.ribSubPageProperties.Visible)
            p.Flags.Add(New PadDesigner.clsFlagVariable With {.Name = "Night", .ProcessorID = 1, .GroupName = p.FlagGroups(0).Name})
            OnNext(Of PadDesigner.frmFlagSetup)(Sub(f)
                                                    Activate(f)
                                                    f.treeFlags.SelectedNode = f.treeFlags.Nodes(0).Nodes(0)
                                                    f.btnExit.PerformClick()
                                                End Sub)
            ' The flag window picks Night, the only flag, for the link's transition.
            main.butSubPageTransitionFlag.RaiseClick()
            Assert.Equal("Night", link.DisplayFlag)
            ' A hover over the other page's node in between does not move the transition to that page.
            main.ButtonItem11.RaiseClick()
            RaiseOn(main.treeProjects, "OnNodeMouseHover", New TreeNodeMouseHoverEventArgs(PageNode(main, 1, "O")))
            ' The list index is set from the enum, so list position and enum value must match.
            main.cboSubPageTransition.SelectedIndex = PadDesigner.modGeneral.DisplayTransitions.SlideLeft
            Assert.Equal(CInt(PadDesigner.modGeneral.DisplayTransitions.SlideLeft), link.DisplayTransition)
            OnNext(Of PadDesigner.frmDisplayAdvanced)(Sub(f)
                                                          f.chkFadeOut.Checked = True
                                                          f.btnSave.PerformClick()
                                                      End Sub)
            ' ButtonItem68 opens the advanced display window, where fade-out is set.
            main.ButtonItem68.RaiseClick()
            Assert.True(link.DisplayTransitionFadeOut)
            AnswerMessage(DialogResult.Yes)
            ' After Yes, ButtonItem42 marks the link deleted and takes its node out of the tree.
            main.ButtonItem42.RaiseClick()
            Assert.True(link.Deleted)
            Assert.Null(linkNode.TreeView)
        Finally
            main.Dispose()
        End Try
    End Sub
End Class

' The steps the page and page-object tests share.
Public Module Pages
    ''' <summary>The node of the page at index i: "L" the page, "O" portrait, "A" landscape.</summary>
    Public Function PageNode(main As PadDesigner.frmMain, i As Integer, kind As String) As TreeNode
        ' Searches below the current project's "P" node for the key of kind plus index, such as
        ' "O0". Single fails when there is no match or more than one.
        Return main.treeProjects.Nodes("P" & PadDesigner.modGeneral.CurrentProjectID).Nodes.Find(kind & i, True).Single()
    End Function

    ''' <summary>A click on a node of the tree, as the tree raises it.</summary>
    Public Sub ClickNode(main As PadDesigner.frmMain, n As TreeNode, Optional button As MouseButtons = MouseButtons.Left)
        ' The click is raised on the tree with the given node and button, and Pump is called
        ' before returning, as in the other helpers here.
        RaiseOn(main.treeProjects, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(n, button, 1, 0, 0))
        Pump()
    End Sub

    ''' <summary>Types the text into the node being edited and ends the edit.</summary>
    Public Sub EndEdit(tree As TreeView, text As String)
        Pump()
        ' The tree's label editor is the only visible TextBox among its controls. EndEdit(False)
        ' commits the typed text rather than cancelling it.
        tree.Controls.OfType(Of TextBox)().Single(Function(t) t.Visible).Text = text
        tree.SelectedNode.EndEdit(False)
        Pump()
    End Sub

    ''' <summary>Drags the node over the target and drops it there, as the tree raises it.</summary>
    Public Sub DragNode(main As PadDesigner.frmMain, node As TreeNode, target As TreeNode)
        ' Drag events take screen coordinates, so the point 5 pixels into the target and at its
        ' vertical middle is converted from the tree's client area.
        Dim at = main.treeProjects.PointToScreen(New Drawing.Point(target.Bounds.X + 5, target.Bounds.Y + target.Bounds.Height \ 2))
        Dim data As New DataObject(node)
        ' Both events carry the node in a DataObject. Only the drop reports Copy as its effect.
        RaiseOn(main.treeProjects, "OnDragOver", New DragEventArgs(data, 0, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.None))
        RaiseOn(main.treeProjects, "OnDragDrop", New DragEventArgs(data, 0, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.Copy))
        Pump()
    End Sub

    ''' <summary>The dialog, when it next shows (Mono's DialogForm), is given the file name and accepted.</summary>
    Public Sub AcceptFileDialog(dialog As FileDialog, file As String)
        ' Reads the dialog's private fields by name through reflection: "form" is its window and
        ' "fileNameComboBox" its name box.
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
        Dim t As New Timer With {.Interval = 50}
        ' The forms Timer ticks on the UI thread, so it runs while the dialog is shown modally.
        ' Every 50 ms it checks for the visible window, then disposes itself so that only one
        ' dialog is answered.
        AddHandler t.Tick, Sub()
                               Dim f = CType(field("form"), Form)
                               If f Is Nothing OrElse Not f.Visible Then Return
                               t.Dispose()
                               CType(field("fileNameComboBox"), ComboBox).Text = file
                               f.AcceptButton.PerformClick()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Puts a plain image of the given size into an image set folder of the program's Images.</summary>
    Public Sub ImageSet(folder As String, name As String, width As Integer, height As Integer)
        ' Backslashes in HOME_DIR become forward slashes. CreateDirectory does nothing when the
        ' folder already exists.
        Dim dir = (PadDesigner.modGeneral.HOME_DIR & "Images/" & folder).Replace("\", "/")
        Directory.CreateDirectory(dir)
        Using b As New Drawing.Bitmap(width, height)
            Using g = Drawing.Graphics.FromImage(b)
                ' The picture is filled with one colour.
                g.Clear(Drawing.Color.SteelBlue)
            End Using
            b.Save(dir & "/" & name)
        End Using
    End Sub

    ''' <summary>A click on the image set folder of that name in the image browser's tree.</summary>
    Public Sub OpenImageFolder(main As PadDesigner.frmMain, name As String)
        ' The folder is found by its Text under the "user" root, and selected before the click
        ' event is raised.
        Dim folder = main.treeObjects.Nodes("user").Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = name)
        main.treeObjects.SelectedNode = folder
        RaiseOn(main.treeObjects, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(folder, MouseButtons.Left, 1, 0, 0))
    End Sub

    ''' <summary>The mouse rests on the image of that name in the image browser.</summary>
    Public Sub Hover(main As PadDesigner.frmMain, name As String)
        ' The item is found by its Text among the panel's controls. Single fails if two share a
        ' name.
        RaiseOn(main.ItemPanelImages.Controls.Cast(Of Control).Single(Function(c) c.Text = name), "OnMouseHover", EventArgs.Empty)
        Pump()
    End Sub

    ''' <summary>Drags the palette's preview so that its top left comes to x, y on the open page, and drops it.</summary>
    Public Sub DropPreview(main As PadDesigner.frmMain, x As Integer, y As Integer)
        Dim preview = main.butPreview
        RaiseOn(preview, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        ' The drop point comes from Cursor.Position, not from the event's arguments. The pointer
        ' is put, in screen coordinates, where the preview's centre should go: x plus half its
        ' width and y plus half its height.
        Cursor.Position = main.docBar.SelectedDockContainerItem.Control.PointToScreen(New Drawing.Point(x + preview.Width \ 2, y + preview.Height \ 2))
        RaiseOn(preview, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 6, 6, 0))
        RaiseOn(preview, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 6, 6, 0))
        Pump()
    End Sub

    ''' <summary>The control that shows the page object at index i on the open page.</summary>
    Public Function ObjectButton(main As PadDesigner.frmMain, i As Integer) As PadDesigner.clsButton
        ' Matches on the ObjectID in each control's PageObjectInfo tag, not on the order of the
        ' controls.
        Return main.docBar.SelectedDockContainerItem.Control.Controls.OfType(Of PadDesigner.clsButton).Single(Function(b) CType(b.Tag, PadDesigner.PageObjectInfo).ObjectID = i)
    End Function

    ''' <summary>The controls of type T anywhere inside c.</summary>
    Public Function Inside(Of T As Control)(c As Control) As IEnumerable(Of T)
        ' This is recursive: the direct children of type T come first, followed by the same search
        ' inside each child.
        Return c.Controls.OfType(Of T).Concat(c.Controls.Cast(Of Control).SelectMany(Function(x) Inside(Of T)(x)))
    End Function

    ''' <summary>The next input box to open gets the text typed in and accepted.</summary>
    Public Sub AnswerInputBox(text As String)
        ' Only a form whose type is exactly Form matches, not a derived one. Its single TextBox
        ' gets the text and its accept button is clicked.
        WhenOpen(Function(f) f.GetType() Is GetType(Form), Sub(f)
                                                               f.Controls.OfType(Of TextBox)().Single().Text = text
                                                               f.AcceptButton.PerformClick()
                                                           End Sub)
    End Sub

    ''' <summary>The next InputBox with that title is answered with the text.</summary>
    Public Sub AnswerInputBox(title As String, text As String)
        ' Checks every 50 ms for a visible open form with that title, and disposes the timer at
        ' the first match so that one box is answered. The TextBox may sit at any depth, which is
        ' why Inside is used.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.Text = title)
                               If f Is Nothing Then Return
                               t.Dispose()
                               Inside(Of TextBox)(f).Single().Text = text
                               f.AcceptButton.PerformClick()
                           End Sub
        t.Start()
    End Sub

End Module
