' Page objects on the design surface: the palette, the mouse and keys on the page, the object ribbon.
Public Class PageObjectTests
    <Fact>
    Public Sub ImagesFromTheBrowserArePlacedAsButtonsImagesTextsAndGauges()
        Dim main = StartMain()
        Try
            Dim p = NewProject(main)
            Dim home As PadDesigner.clsPage = p.Pages(0)
            ImageSet("Lamps", "lamp.png", 100, 50)
            ImageSet("Lamps", "photo.png", 120, 90)
            ClickNode(main, PageNode(main, 0, "O"))

            main.ButtonItem9.RaiseClick()
            OpenImageFolder(main, "Lamps")
            Assert.Equal({"lamp.png", "photo.png"}, main.ItemPanelImages.Items.Cast(Of DevComponents.DotNetBar.BaseItem).Select(Function(i) i.Text).OrderBy(Function(t) t))
            main.txtPreviewText.Text = "Lamp"
            Hover(main, "lamp.png")
            DropPreview(main, 100, 200)
            Dim lamp As PadDesigner.clsPageObject = home.Objects(0)
            Assert.Equal(PadDesigner.PageObjectType.Object_Button, lamp.ObjectType)
            Assert.Equal({"lamp.png", "Lamp"}, {lamp.Image_Filename, lamp.TextLabel})
            Assert.True(File.Exists(p.Filename & "_Files/lamp.png"))
            Assert.InRange(lamp.Portrait_X, 97, 103)
            Assert.InRange(lamp.Portrait_Y, 197, 203)
            Assert.Equal(New Drawing.Rectangle(lamp.Portrait_X, lamp.Portrait_Y, 100, 50), ObjectButton(main, 0).Bounds)

            ' The search lists the matching images of the chosen folder and those below it.
            AnswerInputBox("SEARCH IMAGES", "PHO")
            main.btnFindImage.PerformClick()
            Assert.Equal({"photo.png"}, main.ItemPanelImages.Items.Cast(Of DevComponents.DotNetBar.BaseItem).Select(Function(i) i.Text))

            main.ButtonItem10.RaiseClick()
            OpenImageFolder(main, "Lamps")
            Hover(main, "photo.png")
            DropPreview(main, 250, 20)
            main.ButtonItem8.RaiseClick()
            main.txtPreviewText.Text = "Hello"
            DropPreview(main, 20, 300)
            main.ButtonItem47.RaiseClick()
            OpenImageFolder(main, "Lamps")
            Hover(main, "lamp.png")
            DropPreview(main, 250, 150)
            Assert.Equal({"Object_Image", "Object_Label", "Object_Gauge"}, home.Objects.Cast(Of PadDesigner.clsPageObject).Skip(1).Select(Function(o) o.ObjectType.ToString()))
            Assert.Equal("Hello", home.Objects(2).TextLabel)
            Assert.Equal(4, main.docBar.SelectedDockContainerItem.Control.Controls.OfType(Of PadDesigner.clsButton).Count)
        Finally
            main.Dispose()
        End Try
    End Sub
    <Fact>
    Public Sub SubpagesWebViewsMusicBrowsersAndColourWheelsArePlaced()
        Dim main = StartMain()
        Try
            Dim p = NewProject(main)
            Dim home As PadDesigner.clsPage = p.Pages(0)
            main.ButtonItem76.RaiseClick()
            EndEdit(main, "Popup")
            ClickNode(main, PageNode(main, 0, "O"))

            ' A subpage is dragged from its node in the project tree.
            main.ButtonItem11.RaiseClick()
            Raise(main.treeProjects, "OnNodeMouseHover", New TreeNodeMouseHoverEventArgs(PageNode(main, 1, "O")))
            DropPreview(main, 20, 20)
            Dim popup As PadDesigner.clsPageObject = home.Objects(0)
            Assert.Equal(PadDesigner.PageObjectType.Object_SubPage, popup.ObjectType)
            Assert.Equal("Popup", popup.SubpageName)

            ' The others take the box drawn on the page.
            Dim band = Sub(x As Integer, y As Integer, w As Integer, h As Integer)
                           Dim border = main.docBar.SelectedDockContainerItem.Control.Controls("BORDER")
                           Raise(border, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
                           Raise(border, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x + w, y + h, 0))
                           Raise(border, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x + w, y + h, 0))
                           Pump()
                       End Sub
            main.ButtonItem85.RaiseClick()
            band(300, 40, 200, 150)
            main.ButtonItem27.RaiseClick()
            band(300, 250, 100, 60)
            main.ButtonItem151.RaiseClick()
            band(40, 300, 120, 80)
            Dim placed = home.Objects.Cast(Of PadDesigner.clsPageObject).Skip(1).ToList()
            Assert.Equal({"Object_WebView", "Object_iTunesBrowser", "Object_ColorWheel"}, placed.Select(Function(o) o.ObjectType.ToString()))
            Assert.Equal({200, 150}, {placed(0).Width, placed(0).Height})
            Assert.InRange(placed(0).Portrait_X, 295, 300)
            Assert.Equal(40, placed(0).Portrait_Y)
            Assert.Equal({80, 80}, {placed(2).Width, placed(2).Height})
            Assert.True(main.ButtonItem9.Checked)
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
