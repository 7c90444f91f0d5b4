' Page objects on the design surface: the palette, the mouse and keys on the page, the object ribbon.
Public Class PageObjectTests
    ''' <summary>
    ''' Places objects from the palette onto Home's portrait view, then checks both the stored page
    ''' objects and the controls drawn for them.
    ''' </summary>
    <Fact>
    Public Sub ImagesFromTheBrowserArePlacedAsButtonsImagesTextsAndGauges()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            Dim home As PadDesigner.clsPage = p.Pages(0)
            ' The three pictures are put into one image set folder before the folder is opened, so
            ' the browser lists all three. The 1000×1 one still appears by name.
            ImageSet("Lamps", "lamp.png", 100, 50)
            ImageSet("Lamps", "photo.png", 120, 90)
            ImageSet("Lamps", "rule.png", 1000, 1)   ' too thin to shrink: listed without a picture
            ClickNode(main, PageNode(main, 0, "O"))

            ' With the palette switched by ButtonItem9, a dropped image becomes an Object_Button
            ' whose label is whatever txtPreviewText holds when it is dropped.
            main.ButtonItem9.RaiseClick()
            OpenImageFolder(main, "Lamps")
            ' The names are sorted before the comparison, so the order in which the panel adds its
            ' items does not matter.
            Assert.Equal({"lamp.png", "photo.png", "rule.png"}, main.ItemPanelImages.Items.Cast(Of DevComponents.DotNetBar.BaseItem).Select(Function(i) i.Text).OrderBy(Function(t) t))
            main.txtPreviewText.Text = "Lamp"
            Hover(main, "lamp.png")
            ' The drop aims at 100,200. The checks below allow three pixels either way because the
            ' position comes from the real cursor, which DropPreview places.
            DropPreview(main, 100, 200)
            Dim lamp As PadDesigner.clsPageObject = home.Objects(0)
            Assert.Equal(PadDesigner.PageObjectType.Object_Button, lamp.ObjectType)
            Assert.Equal({"lamp.png", "Lamp"}, {lamp.Image_Filename, lamp.TextLabel})
            ' Placing an image copies its file into the "_Files" folder beside the project file,
            ' while the object keeps only the bare file name.
            Assert.True(File.Exists(p.Filename & "_Files/lamp.png"))
            Assert.InRange(lamp.Portrait_X, 97, 103)
            Assert.InRange(lamp.Portrait_Y, 197, 203)
            ' The drawn control takes the picture's own size, 100×50, at the stored position.
            Assert.Equal(New Drawing.Rectangle(lamp.Portrait_X, lamp.Portrait_Y, 100, 50), ObjectButton(main, 0).Bounds)

            ' The search lists the matching images of the chosen folder and those below it.
            AnswerInputBox("SEARCH IMAGES", "PHO")
            ' "PHO" finds photo.png, so the match ignores case. lamp.png and rule.png drop out of
            ' the panel.
            main.btnFindImage.PerformClick()
            Assert.Equal({"photo.png"}, main.ItemPanelImages.Items.Cast(Of DevComponents.DotNetBar.BaseItem).Select(Function(i) i.Text))

            ' The folder is opened again after the search so that photo.png is back in the panel
            ' before it is hovered.
            main.ButtonItem10.RaiseClick()
            OpenImageFolder(main, "Lamps")
            Hover(main, "photo.png")
            DropPreview(main, 250, 20)
            main.ButtonItem8.RaiseClick()
            ' No image is hovered for the label, so the preview text alone becomes its TextLabel,
            ' as the check on home.Objects(2) shows.
            main.txtPreviewText.Text = "Hello"
            DropPreview(main, 20, 300)
            main.ButtonItem47.RaiseClick()
            OpenImageFolder(main, "Lamps")
            Hover(main, "lamp.png")
            DropPreview(main, 250, 150)
            ' Skip(1) passes over the lamp button. The rest must follow drop order, which is their
            ' order in home.Objects.
            Assert.Equal({"Object_Image", "Object_Label", "Object_Gauge"}, home.Objects.Cast(Of PadDesigner.clsPageObject).Skip(1).Select(Function(o) o.ObjectType.ToString()))
            Assert.Equal("Hello", home.Objects(2).TextLabel)
            ' All four objects, whatever their type, are drawn on the open tab as clsButton
            ' controls.
            Assert.Equal(4, main.docBar.SelectedDockContainerItem.Control.Controls.OfType(Of PadDesigner.clsButton).Count)
        Finally
            main.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Places a subpage by dragging from the tree and toggles its visibility twice from its node's
    ''' context menu. The web view, music browser and colour wheel are drawn as boxes on the page.
    ''' </summary>
    <Fact>
    Public Sub SubpagesWebViewsMusicBrowsersAndColourWheelsArePlaced()
        Dim main = StartMain()
        Try
            Dim p = OpenNewProject(main)
            Dim home As PadDesigner.clsPage = p.Pages(0)
            ' ButtonItem76 adds a page that the edit then names Popup. It is page 1, so its
            ' portrait node is PageNode(main, 1, "O").
            main.ButtonItem76.RaiseClick()
            EndEdit(main.treeProjects, "Popup")
            ClickNode(main, PageNode(main, 0, "O"))

            ' A subpage is dragged from its node in the project tree.
            main.ButtonItem11.RaiseClick()
            ' A hover over page 1's portrait node comes before the drop, in place of hovering an
            ' image. The drop that follows places Popup.
            RaiseOn(main.treeProjects, "OnNodeMouseHover", New TreeNodeMouseHoverEventArgs(PageNode(main, 1, "O")))
            DropPreview(main, 20, 20)
            Dim popup As PadDesigner.clsPageObject = home.Objects(0)
            Assert.Equal(PadDesigner.PageObjectType.Object_SubPage, popup.ObjectType)
            ' The placed object refers to the subpage by its name.
            Assert.Equal("Popup", popup.SubpageName)

            ' The menu of its node under the page hides it, and the next time shows it again.
            Dim subpage = PageNode(main, 0, "O").Nodes("S0")
            OnNext(Of PadDesigner.frmNewProjectSelection)(Sub(f) f.Close())   ' not to be opened by it: closed, so the checks fail
            ' The menu opens where the tree was clicked and holds the program until its item is clicked;
            ' a click before it is up is lost, so again until it is taken.
            Dim at = main.treeProjects.PointToScreen(New Drawing.Point(20, 10))
            For Each shown In {False, True}
                Dim taken = False
                ' This background loop sends a move and a left click at the screen point once a
                ' second, until the UI thread sets taken. A click sent before the menu is up only
                ' leads to another try.
                Threading.Tasks.Task.Run(Sub()
                                             Do
                                                 Threading.Thread.Sleep(1000)
                                                 If Not taken Then Process.Start("xdotool", "mousemove " & at.X & " " & at.Y & " click 1").WaitForExit()
                                             Loop Until taken
                                         End Sub)
                ' "S0" is the first link node below Home's portrait node. ClickNode does not
                ' return until the menu item is clicked, and only then does taken stop the loop
                ' above.
                ClickNode(main, subpage, MouseButtons.Right)
                taken = True
                ' The menu text is read after its click. The first round finds "Hide Sub-Page" and
                ' hides the link (image 10, SubPageVisible False). The second finds "Show
                ' Sub-Page" and shows it (image 9, True).
                Assert.Equal(If(shown, "Show Sub-Page", "Hide Sub-Page"), main.treeProjects.ContextMenu.MenuItems(0).Text)
                Assert.Equal({If(shown, 9, 10), shown}, {subpage.ImageIndex, popup.SubPageVisible})
            Next

            ' The others take the box drawn on the page.
            Dim band = Sub(x As Integer, y As Integer, w As Integer, h As Integer)
                           Dim border = main.docBar.SelectedDockContainerItem.Control.Controls("BORDER")
                           RaiseOn(border, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
                           RaiseOn(border, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x + w, y + h, 0))
                           RaiseOn(border, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x + w, y + h, 0))
                           Pump()
                       End Sub
            ' Each palette button is followed by band, which presses at x,y, moves by w,h and
            ' releases on the page's BORDER control, drawing a w×h box from the pressed corner.
            main.ButtonItem85.RaiseClick()
            ' The web view box is 200×150, with its corner at 300,40.
            band(300, 40, 200, 150)
            main.ButtonItem27.RaiseClick()
            band(300, 250, 100, 60)
            main.ButtonItem151.RaiseClick()
            band(40, 300, 120, 80)
            ' Skip(1) passes over the subpage that was placed first.
            Dim placed = home.Objects.Cast(Of PadDesigner.clsPageObject).Skip(1).ToList()
            Assert.Equal({"Object_WebView", "Object_iTunesBrowser", "Object_ColorWheel"}, placed.Select(Function(o) o.ObjectType.ToString()))
            Assert.Equal({200, 150}, {placed(0).Width, placed(0).Height})
            ' X may land up to five pixels left of the drawn 300, while Y keeps 40 exactly.
            Assert.InRange(placed(0).Portrait_X, 295, 300)
            Assert.Equal(40, placed(0).Portrait_Y)
            ' The colour wheel drawn as 120×80 comes out 80×80, which is square with the shorter
            ' side.
            Assert.Equal({80, 80}, {placed(2).Width, placed(2).Height})
            ' After the last box, ButtonItem9 is checked again.
            Assert.True(main.ButtonItem9.Checked)
        Finally
            main.Dispose()
        End Try
    End Sub
    ''' <summary>A page with three buttons, open in portrait.</summary>
    Private Shared Function ThreeButtons(main As PadDesigner.frmMain) As PadDesigner.clsPage
        ' The objects go into the model first and the portrait node is clicked last, so the open
        ' view draws all three. The tests treat ObjectID i as home.Objects(i).
        Dim p = OpenNewProject(main)
        Dim home As PadDesigner.clsPage = p.Pages(0)
        ' The buttons are 100×50 at 20,20, 60×30 at 200,60 and 80×40 at 60,200. The align and
        ' spacing numbers in the tests below follow from these.
        For Each r In {New Drawing.Rectangle(20, 20, 100, 50), New Drawing.Rectangle(200, 60, 60, 30), New Drawing.Rectangle(60, 200, 80, 40)}
            home.Objects.Add(New PadDesigner.clsPageObject With {.ObjectType = PadDesigner.PageObjectType.Object_Button, .Portrait_X = r.X, .Portrait_Y = r.Y, .Width = r.Width, .Height = r.Height, .PortraitVisible = True, .LandscapeVisible = False})
        Next
        ClickNode(main, PageNode(main, 0, "O"))
        Return home
    End Function

    ''' <summary>A press, moves and a release of the left button on the control, at points inside it.</summary>
    Private Shared Sub Drag(c As Control, ParamArray points As Drawing.Point())
        ' The first point is the press, each later point a move with the left button held, and the
        ' last point the release. With a single point, the press and release fall on the same
        ' spot, which is a plain click.
        RaiseOn(c, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, points(0).X, points(0).Y, 0))
        For Each pt In points.Skip(1)
            RaiseOn(c, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, pt.X, pt.Y, 0))
        Next
        RaiseOn(c, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, points.Last().X, points.Last().Y, 0))
        Pump()
    End Sub

    Private Shared Function Selected(main As PadDesigner.frmMain) As Integer()
        ' An object counts as selected when its control draws a flat border (BorderSize above 0).
        ' IDs come from each control's PageObjectInfo tag and are sorted, so the order of the
        ' controls does not matter.
        Return main.docBar.SelectedDockContainerItem.Control.Controls.OfType(Of PadDesigner.clsButton).Where(Function(b) b.FlatAppearance.BorderSize > 0).Select(Function(b) CType(b.Tag, PadDesigner.PageObjectInfo).ObjectID).OrderBy(Function(i) i).ToArray()
    End Function

    ''' <summary>
    ''' Covers clicking, dragging, resizing, arrow keys, box selection and deletion on Home, then
    ''' checks that undo restores only the last delete.
    ''' </summary>
    <Fact>
    Public Sub ObjectsAreSelectedMovedResizedAndDeletedWithTheMouseAndKeysAndUndone()
        Dim main = StartMain()
        Try
            Dim home = ThreeButtons(main)
            main.ButtonItem14.RaiseClick()   ' a second page's tab is open behind Home's
            EndEdit(main.treeProjects, "Hall")
            ClickNode(main, PageNode(main, 1, "O"))
            ClickNode(main, PageNode(main, 0, "O"))
            ' A link with transition settings is added straight to the model, so the end of the
            ' test can check that undo keeps them.
            home.SubPages.Add(New PadDesigner.clsSubPage With {.Name = "Menu", .DisplayTransition = 2, .DisplayTransitionPixels = 40, .DisplayTransitionFadeOut = True})
            Dim a As PadDesigner.clsPageObject = home.Objects(0)
            ' A one-point drag is a click. It selects object 0, shows the object ribbon and puts
            ' that very object in the property grid.
            Drag(ObjectButton(main, 0), New Drawing.Point(10, 10))
            Assert.Equal({0}, Selected(main))
            Assert.True(main.ribObjectProperties.Visible)
            Assert.Same(a, main.AdvPropertyGrid1.SelectedObject)

            ' The object moves by 30,20, from 20,20 to 50,40. That is the distance from 11,11 to
            ' 41,31, so the first one-pixel move is not counted in the displacement.
            Drag(ObjectButton(main, 0), New Drawing.Point(10, 10), New Drawing.Point(11, 11), New Drawing.Point(41, 31))
            Assert.Equal({50, 40}, {a.Portrait_X, a.Portrait_Y})
            Assert.Equal(New Drawing.Point(50, 40), ObjectButton(main, 0).Location)
            ' The point 98,48 is at the lower right corner of the 100×50 button. Dragging it by
            ' 20,10 resizes the button to 120×60 instead of moving it.
            Drag(ObjectButton(main, 0), New Drawing.Point(98, 48), New Drawing.Point(118, 58))
            Assert.Equal({120, 60}, {a.Width, a.Height})
            ' Each arrow key nudges the object one pixel on key up, and the ribbon's X box follows
            ' the model.
            RaiseOn(ObjectButton(main, 0), "OnKeyUp", New KeyEventArgs(Keys.Right))
            RaiseOn(ObjectButton(main, 0), "OnKeyUp", New KeyEventArgs(Keys.Down))
            Assert.Equal({51, 41}, {a.Portrait_X, a.Portrait_Y})
            Assert.Equal(51, CInt(main.numObjectX.Value))

            ' The box drawn on the page selects what lies inside it; Select All takes every object.
            Drag(main.docBar.SelectedDockContainerItem.Control.Controls("BORDER"), New Drawing.Point(150, 0), New Drawing.Point(300, 300))
            ' The box runs from 150,0 to 300,300. Object 1 (200 to 260 across) lies wholly inside
            ' it. Object 0 (51 to 171) only crosses its left edge and is left out, so only whole
            ' objects are taken.
            Assert.Equal({1}, Selected(main))
            main.ButtonItem75.RaiseClick()
            Assert.Equal({0, 1, 2}, Selected(main))

            ' Del on one object, the Delete button on the selection; Undo brings the page back.
            Drag(main.docBar.SelectedDockContainerItem.Control.Controls("BORDER"), New Drawing.Point(400, 300))
            ' A click on empty page at 400,300 clears the selection.
            Assert.Empty(Selected(main))
            ' The Yes answer is set up before the Delete key that needs it.
            Drag(ObjectButton(main, 2), New Drawing.Point(5, 5))
            AnswerMessage(DialogResult.Yes)
            RaiseOn(ObjectButton(main, 2), "OnKeyDown", New KeyEventArgs(Keys.Delete))
            ' The deleted object is hidden in portrait rather than removed, so index 2 still
            ' refers to it.
            Assert.False(home.Objects(2).PortraitVisible)
            Assert.False(ObjectButton(main, 2).Visible)
            Drag(ObjectButton(main, 1), New Drawing.Point(5, 5))
            AnswerMessage(DialogResult.Yes)
            ' ButtonItem59 deletes the current selection, which here is object 1 alone.
            main.ButtonItem59.RaiseClick()
            Assert.False(home.Objects(1).PortraitVisible)
            ' Del answered No deletes nothing and leaves the undo step as it was.
            Drag(ObjectButton(main, 0), New Drawing.Point(5, 5))
            AnswerMessage(DialogResult.No)
            RaiseOn(ObjectButton(main, 0), "OnKeyDown", New KeyEventArgs(Keys.Delete))
            Assert.True(home.Objects(0).PortraitVisible)
            ' A Yes is set up before the undo as well.
            AnswerMessage(DialogResult.Yes)
            main.btnUndo.RaiseClick()
            ' After undo the page is fetched again through modGeneral rather than through home,
            ' since the project's page may be a new instance.
            Dim undone As PadDesigner.clsPage = PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID).Pages(0)
            ' Only the last delete is undone. Object 1 is back, object 2 stays hidden, and the
            ' delete answered No added no step.
            Assert.True(undone.Objects(1).PortraitVisible)
            Assert.False(undone.Objects(2).PortraitVisible)
            Assert.True(ObjectButton(main, 1).Visible)
            ' Child index 0 among docBar's controls is the front one. Home's tab must still be in
            ' front of Hall's after the undo.
            Assert.Equal(0, main.docBar.Controls.GetChildIndex(main.docBar.SelectedDockContainerItem.Control))
            Dim link As PadDesigner.clsSubPage = undone.SubPages(0)   ' the page's links keep their settings
            Assert.Equal({2, 40}, {link.DisplayTransition, link.DisplayTransitionPixels})
            Assert.True(link.DisplayTransitionFadeOut)
        Finally
            main.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Aligns, spaces, sizes and layers the three buttons. The expected positions below are traced
    ''' from their starting bounds.
    ''' </summary>
    <Fact>
    Public Sub SelectedObjectsAreAlignedSpacedSizedAndLayered()
        Dim main = StartMain()
        Try
            Dim home = ThreeButtons(main)
            Dim o = home.Objects.Cast(Of PadDesigner.clsPageObject).ToList()
            ' xs and ys read the objects' positions on each call, so one list serves every check
            ' below.
            Dim xs = Function() o.Select(Function(x) x.Portrait_X).ToArray()
            Dim ys = Function() o.Select(Function(x) x.Portrait_Y).ToArray()
            ' With the project chosen in the tree no page is current: aligning and spacing do nothing.
            ClickNode(main, main.treeProjects.Nodes(0))
            ' All eight align and space buttons are pressed while the project node is chosen. The
            ' first checks after the next click show they moved nothing.
            For Each b In {main.ButtonItem50, main.ButtonItem51, main.ButtonItem52, main.ButtonItem53, main.ButtonItem54, main.ButtonItem55, main.ButtonItem56, main.ButtonItem57}
                b.RaiseClick()
            Next
            ClickNode(main, PageNode(main, 0, "O"))
            ' With nothing selected, centring moves nothing.
            main.ButtonItem51.RaiseClick()
            main.ButtonItem54.RaiseClick()
            Assert.Equal({20, 200, 60}, xs())
            Assert.Equal({20, 60, 200}, ys())
            ' ButtonItem75 selects all three objects.
            main.ButtonItem75.RaiseClick()
            ' The left edges go to the smallest left, 20.
            main.ButtonItem53.RaiseClick()
            Assert.Equal({20, 20, 20}, xs())
            ' The right edges meet at the largest right edge, 20+100=120, which gives 120−60=60
            ' and 120−80=40.
            main.ButtonItem55.RaiseClick()
            Assert.Equal({20, 60, 40}, xs())
            ' The horizontal centres were 70, 90 and 80. All now meet at 80, for example 30+100/2
            ' and 50+60/2.
            main.ButtonItem54.RaiseClick()
            Assert.Equal({30, 50, 40}, xs())
            ' The tops go to the smallest top, 20.
            main.ButtonItem50.RaiseClick()
            Assert.Equal({20, 20, 20}, ys())
            ' The bottoms meet at the largest bottom, 20+50=70, which gives 70−30=40 and 70−40=30.
            main.ButtonItem52.RaiseClick()
            Assert.Equal({20, 40, 30}, ys())
            ' The vertical centres 45, 55 and 50 all meet at 50: 25+25, 35+15 and 30+20.
            main.ButtonItem51.RaiseClick()
            Assert.Equal({25, 35, 30}, ys())
            ' Both the model and the drawn control are set, so they agree before the spacing runs.
            For Each x In o.Zip({0, 100, 300}, Function(obj, v) New With {obj, v})
                x.obj.Portrait_Y = x.v
                ObjectButton(main, o.IndexOf(x.obj)).Top = x.v
            Next
            ' The heights are 50, 30 and 40. The middle top of 158 puts its centre at 173, which
            ' is 172.5 rounded, the midpoint of the outer centres 25 and 320. The outer objects
            ' stay where they are.
            main.ButtonItem56.RaiseClick()
            Assert.Equal({0, 158, 300}, ys())
            ' ButtonItem73 gives all three 60×30, the smallest width and smallest height among
            ' 100×50, 60×30 and 80×40.
            main.ButtonItem73.RaiseClick()
            Assert.True(o.All(Function(x) x.Width = 60 And x.Height = 30))
            o(0).Width = 100 : o(0).Height = 50
            ObjectButton(main, 0).Size = New Drawing.Size(100, 50)
            ' Once object 0 is 100×50 again, ButtonItem74 gives every object 100×50, the largest
            ' size present.
            main.ButtonItem74.RaiseClick()
            Assert.True(o.All(Function(x) x.Width = 100 And x.Height = 50))
            For Each x In o.Zip({0, 150, 400}, Function(obj, v) New With {obj, v})
                x.obj.Portrait_X = x.v
                ObjectButton(main, o.IndexOf(x.obj)).Left = x.v
            Next
            ' The widths are all 100 and the outer objects sit at 0 and 400, so the middle one
            ' moves from 150 to 200, halfway between.
            main.ButtonItem57.RaiseClick()
            Assert.Equal({0, 200, 400}, xs())

            Drag(ObjectButton(main, 0), New Drawing.Point(5, 5))
            ' With object 0 selected, ButtonItem94 moves it to the end of the page's list.
            main.ButtonItem94.RaiseClick()
            Assert.Same(o(0), home.Objects(2))
            ' ID 2 is the moved object in its new place. ButtonItem40 brings it back to index 0.
            Drag(ObjectButton(main, 2), New Drawing.Point(5, 5))
            main.ButtonItem40.RaiseClick()
            Dim layered As PadDesigner.clsPage = PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID).Pages(0)
            ' The objects are compared by Y because the page is fetched again. o(0) is the only
            ' object at Y 0.
            Assert.Equal(o(0).Portrait_Y, layered.Objects(0).Portrait_Y)
        Finally
            main.Dispose()
        End Try
    End Sub
    ''' <summary>The project as the program last saved it.</summary>
    Private Shared Function Saved(p As PadDesigner.clsProject) As PadDesigner.clsProject
        ' The file at p.Filename is read with BinaryFormatter, so the checks see what the program
        ' wrote rather than the objects in memory.
        Using f = File.OpenRead(p.Filename)
            Return CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(f), PadDesigner.clsProject)
        End Using
    End Function

    ''' <summary>The next flag window picks the project's first flag.</summary>
    Private Shared Sub PickFirstFlag()
        OnNext(Of PadDesigner.frmFlagSetup)(Sub(f)
                                                Activate(f)
                                                ' Nodes(0).Nodes(0) is the first flag under the
                                                ' first group. btnExit closes the window with that
                                                ' node chosen.
                                                f.treeFlags.SelectedNode = f.treeFlags.Nodes(0).Nodes(0)
                                                f.btnExit.PerformClick()
                                            End Sub)
    End Sub

    ''' <summary>The next action window gets a jump to the home page, and is saved.</summary>
    Private Shared Sub AddPageJump()
        OnNext(Of PadDesigner.frmAction)(Sub(f)
                                             Activate(f)
                                             f.cboActionList.SelectedIndex = 5
                                             ' Index 1 of cboPages is the page that reads back as
                                             ' the target "Home" in the checks.
                                             f.cboPages.SelectedIndex = 1
                                             f.Button4.PerformClick()
                                             f.btnSave.PerformClick()
                                         End Sub)
    End Sub

    <Fact>
    Public Sub RibbonPropertiesAreKeptInTheObjectAndSaved()
        Dim main = StartMain()
        Try
            Dim home = ThreeButtons(main)
            Dim p As PadDesigner.clsProject = PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID)
            ' One flag, Night, is added to the first group, so each flag window has exactly one
            ' flag to pick.
            p.Flags.Add(New PadDesigner.clsFlagVariable With {.Name = "Night", .ProcessorID = 1, .GroupName = p.FlagGroups(0).Name})
            Dim a As PadDesigner.clsPageObject = home.Objects(0)
            Drag(ObjectButton(main, 0), New Drawing.Point(5, 5))
            ' The four number boxes write through to the drawn control, as the bounds check shows.
            main.numObjectX.Value = 33
            main.numObjectY.Value = 44
            main.numObjectWidth.Value = 90
            main.numObjectHeight.Value = 45
            Assert.Equal(New Drawing.Rectangle(33, 44, 90, 45), ObjectButton(main, 0).Bounds)
            main.txtTextLabel.Text = "Lights"
            Assert.Equal("Lights", ObjectButton(main, 0).Text)
            main.cboFont.Text = "Verdana"
            main.numFontSize.Value = 20
            main.colorText.SelectedColor = Drawing.Color.Red
            Assert.Equal(Drawing.Color.Red, ObjectButton(main, 0).ForeColor)
            main.btnAlignRight.RaiseClick()
            main.chkDisableButton.Checked = True
            ' Setting the opposite of the current value makes the change show whatever the default
            ' is.
            main.chkPushHighlight.Checked = Not a.PushHighlight
            main.chkDisableDarken.Checked = True
            ' Each PickFirstFlag call comes right before the button that opens a flag window. The
            ' saved object then names Night three times.
            PickFirstFlag()
            main.butFlags.RaiseClick()
            PickFirstFlag()
            main.butFlagSelected.RaiseClick()
            PickFirstFlag()
            main.butDependentFlag.RaiseClick()
            ' Index 1 of the dependent value list is saved as False, as the check on
            ' ActionEnableFlagValue shows.
            main.cboDependentFlagValue.SelectedIndex = 1
            ' A page jump is added to each of the three action lists. The push button's text then
            ' starts with the count 1.
            AddPageJump()
            main.btnPushActions.RaiseClick()
            AddPageJump()
            main.btnReleaseActions.RaiseClick()
            AddPageJump()
            main.btnGestureActions.RaiseClick()
            Assert.StartsWith("1 ", main.btnPushActions.Text)

            ' ButtonItem63 saves the project, and Saved reads the file back.
            main.ButtonItem63.RaiseClick()
            Dim s As PadDesigner.clsPageObject = Saved(p).Pages(0).Objects(0)
            Assert.Equal({33, 44, 90, 45}, {s.Portrait_X, s.Portrait_Y, s.Width, s.Height})
            Assert.Equal({"Lights", "Night", "Night", "Night"}, {s.TextLabel, s.DisplayFlag, s.SelectedFlag, s.ActionEnableFlag})
            Assert.Equal({3, 20}, {s.TextFont, s.TextSize})
            Assert.Equal(Drawing.Color.Red.ToArgb(), s.TextColor.ToArgb())
            Assert.Equal(PadDesigner.PageObjectAlignment.Align_Right, s.TextAlignment)
            Assert.Equal({True, a.PushHighlight, True, False}, {s.DisableButton, s.PushHighlight, s.DisableHighlightDarken, s.ActionEnableFlagValue})
            ' Each of the three action lists holds one action, and Actions(1) holds the jump to
            ' "Home".
            Assert.Equal({1, 1, 1}, {s.Actions(1).Count, s.Actions(0).Count, s.Actions(2).Count})
            Assert.Equal("Home", CType(s.Actions(1)(0), PadDesigner.clsAction).Target)
        Finally
            main.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sets images and the gauge, slider, colour wheel and web view fields from the ribbon, then
    ''' reads them back from the saved file.
    ''' </summary>
    <Fact>
    Public Sub ImagesAndTheGaugeSliderColourWheelAndWebViewFieldsAreKept()
        Dim main = StartMain()
        Try
            Dim home = ThreeButtons(main)
            Dim p As PadDesigner.clsProject = PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID)
            ' A number variable and a text variable give the combo boxes below a "Volume" and a
            ' "Status" item to choose.
            p.Numbers.Add(New PadDesigner.clsNumberVariable With {.Name = "Volume"})
            p.Labels.Add(New PadDesigner.clsTextVariable With {.Name = "Status"})
            ImageSet("Knobs", "knob.png", 64, 48)
            ImageSet("Knobs", "knob_on.png", 32, 24)
            ' The folder path uses forward slashes and is passed to the dialog as a full path.
            Dim knobs = (PadDesigner.modGeneral.HOME_DIR & "Images/Knobs/").Replace("\", "/")
            Dim a As PadDesigner.clsPageObject = home.Objects(0)
            Drag(ObjectButton(main, 0), New Drawing.Point(5, 5))

            ' The file dialog is set up before each button that opens it. The normal image comes
            ' first and the selected-state image second.
            AcceptFileDialog(main.OpenFileDialog1, knobs & "knob.png")
            main.ButtonItem18.RaiseClick()
            AcceptFileDialog(main.OpenFileDialog1, knobs & "knob_on.png")
            main.ButtonItem19.RaiseClick()
            Assert.Equal({"knob.png", "knob_on.png"}, {a.Image_Filename, a.SelectedImage_Filename})
            Assert.True(File.Exists(p.Filename & "_Files/knob_on.png"))
            ' Choosing a selected image leaves the ribbon showing the selected state. Original
            ' size therefore takes knob_on's 32×24.
            Assert.True(main.btnShowSelectedState.Checked)
            main.btnImageOriginalSize.RaiseClick()
            Assert.Equal({32, 24}, {a.Width, a.Height})
            ' With the selected state switched off, original size uses knob.png again, 64×48.
            main.btnShowSelectedState.RaiseClick()
            main.btnImageOriginalSize.RaiseClick()
            Assert.Equal({64, 48}, {a.Width, a.Height})
            ' pick selects the named image in the next image select window and saves it.
            Dim pick = Sub(name As String)
                           OnNext(Of PadDesigner.frmImageSelect)(Sub(f)
                                                                     f.listImages.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name).Selected = True
                                                                     f.btnSave.PerformClick()
                                                                 End Sub)
                       End Sub
            ' ButtonItem101 sets the normal image and ButtonItem102 the selected one, so the two
            ' names swap.
            pick("knob_on.png")
            main.ButtonItem101.RaiseClick()
            pick("knob.png")
            main.ButtonItem102.RaiseClick()
            Assert.Equal({"knob_on.png", "knob.png"}, {a.Image_Filename, a.SelectedImage_Filename})
            Dim stretch = a.Autosize
            main.btnStretchImage.RaiseClick()
            main.btnMaintainAspectRatio.RaiseClick()
            ' Stretch flips Autosize, whatever it was, while Maintain Aspect Ratio turns on.
            Assert.Equal({Not stretch, True}, {a.Autosize, a.MaintainAspectRatio})

            ' The gauge, slider, colour wheel and web view fields of the ribbon.
            main.cboGaugeNumber.SelectedItem = "Volume"
            main.chkHorizontalGauge.Checked = True
            main.numGaugeMinOffset.Value = 7
            main.chkFlipImageVertically.Checked = True
            main.cboSlideNumberX.SelectedItem = "Volume"
            main.cboSlideNumberY.SelectedItem = "Volume"
            main.chkSlideFlipXY.Checked = True
            main.chkSlideFlipXValue.Checked = True
            main.chkSlideFlipYValue.Checked = True
            ' chkSlideConstantActions is saved into GaugeConstantActions, the field the check
            ' below reads.
            main.chkSlideConstantActions.Checked = True
            main.cboColorWheelRed.SelectedItem = "Volume"
            main.cboColorWheelGreen.SelectedItem = "Volume"
            main.cboColorWheelBlue.SelectedItem = "Volume"
            main.txtWebViewAddress.Text = "http://www.vendor.example/panel"
            main.chkWebViewRefreshPageLoad.Checked = True
            main.chkLocalWebViewFile.Checked = True
            main.chkWebViewDisbaleUI.Checked = True
            main.cboWebViewLabel.SelectedItem = "Status"
            ' The file read back must hold every field, with the variables stored by name.
            main.ButtonItem63.RaiseClick()
            Dim s As PadDesigner.clsPageObject = Saved(p).Pages(0).Objects(0)
            Assert.Equal({"Volume", "Volume", "Volume", "Volume", "Volume", "Volume", "Status", "http://www.vendor.example/panel"},
                         {s.NumberVariable, s.SlideNumberX, s.SlideNumberY, s.ColorWheelRedNumber, s.ColorWheelGreenNumber, s.ColorWheelBlueNumber, s.WebViewLabelVariable, s.WebViewAddress})
            Assert.Equal(7, s.GaugeMinDisplayOffset)
            Assert.True({s.HorizontalGauge, s.FlipImageVertically, s.SlideFlipXY, s.SlideFlipXValue, s.SlideFlipYValue, s.GaugeConstantActions, s.WebViewPageLoadRefresh, s.WebViewLocalFile, s.WebViewDisableUI}.All(Function(x) x))
        Finally
            main.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Saves two selected buttons as a building block, then places the block on a new page.
    ''' </summary>
    <Fact>
    Public Sub ASelectionIsSavedAsABuildingBlockAndPlacedAgainBehindTheProCheck()
        Dim main = StartMain()
        Try
            Dim home = ThreeButtons(main)
            Dim p As PadDesigner.clsProject = PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID)
            ImageSet("Knobs", "knob.png", 64, 48)
            ' The image is copied into the project's files and used by object 1, so the block must
            ' carry it.
            File.Copy((PadDesigner.modGeneral.HOME_DIR & "Images/Knobs/knob.png").Replace("\", "/"), p.Filename & "_Files/knob.png", True)
            home.Objects(1).Image_Filename = "knob.png"
            ' RibbonBar48 is hidden while nothing is selected.
            Assert.False(main.RibbonBar48.Visible)
            ' The box from 10,10 to 300,100 takes objects 0 and 1 whole. Object 2, at Y 200, lies
            ' outside it.
            Drag(main.docBar.SelectedDockContainerItem.Control.Controls("BORDER"), New Drawing.Point(10, 10), New Drawing.Point(300, 100))
            Assert.Equal({0, 1}, Selected(main))
            Dim block = (PadDesigner.modGeneral.HOME_DIR & "Building Blocks/pair.dcg").Replace("\", "/")
            ' Any block left by an earlier run is removed so that the save writes a fresh file.
            File.Delete(block)
            AcceptFileDialog(main.SaveFileDialog1, block)
            main.ButtonItem120.RaiseClick()
            Using zip = Ionic.Zip.ZipFile.Read(block)
                ' The block is a zip holding _DATA.dat, _IMAGE.dci and the image the objects use.
                ' Ordinal sorting fixes the order of the names.
                Assert.Equal({"_DATA.dat", "_IMAGE.dci", "knob.png"}, zip.EntryFileNames.OrderBy(Function(n) n, StringComparer.Ordinal))
            End Using

            ' Placed again from the palette, on a new page.
            main.ButtonItem14.RaiseClick()
            EndEdit(main.treeProjects, "Copy")
            ClickNode(main, PageNode(main, 1, "O"))
            ' The image is deleted from the project, so the last check shows that placing the
            ' block restores it.
            File.Delete(p.Filename & "_Files/knob.png")
            main.ButtonItem119.RaiseClick()
            Hover(main, "pair.dcg")
            ' A Yes is set up for the message raised while the block is placed.
            AnswerMessage(DialogResult.Yes)
            DropPreview(main, 100, 100)
            Dim copy As PadDesigner.clsPage = p.Pages(1)
            Assert.Equal(2, copy.Objects.Count)
            ' The leftmost and topmost point of the block lands at the drop point, within three
            ' pixels.
            Assert.InRange(copy.Objects.Cast(Of PadDesigner.clsPageObject).Min(Function(o) o.Portrait_X), 97, 103)
            Assert.InRange(copy.Objects.Cast(Of PadDesigner.clsPageObject).Min(Function(o) o.Portrait_Y), 97, 103)
            Assert.True(File.Exists(p.Filename & "_Files/knob.png"))
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
