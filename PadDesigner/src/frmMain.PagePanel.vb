' Handles the mouse on a page picture and builds the buttons that show page objects on it. A left
' press starts one of three drags, which share the form's flags and start point: resizing a
' subpage from its corner, placing a web view, iTunes browser or colour wheel inside a rubber-band
' box, or selecting a group with that box. The press sets the flag and the start point, each move
' redraws the box or the size, and the release clears the flag and acts on the result.
' ConfigurePageObject copies a clsPageObject's text, font, size and image onto a button, and
' AddObjectToPanel creates, tags, places and wires such buttons. ReturnSubPageImage caches a
' preview per subpage and orientation, and DrawGrid paints a page background with dots at the grid
' spacing.
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.IO
Imports JalneRoControlLibrary
Imports System.IO.Ports
Imports System.IO.Compression

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "_________ Page Layout _________"

    ''' <summary>
    ''' A left press on the page picture starts one of the drags that PagePanel_MouseUp ends: the
    ''' bottom right corner of a subpage resizes it, and anywhere else opens the rubber-band box,
    ''' which draws the area of a new web view, iTunes browser or colour wheel in those modes and
    ''' selects a group otherwise.
    ''' </summary>
    Private Sub PagePanel_MouseDown(sender As Object, e As MouseEventArgs)
        ' The panel's Tag holds the PageInfo of the page it shows; making its IDs current lets
        ' later actions work on this page even when the press is not the left button.
        Dim f As PageInfo = sender.parent.tag
        CurrentProjectID = f.ProjectID
        CurrentPageID = f.PageID
        CurrentPageOrientationPortrait = f.Portrait

        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        ' A corner press lies within 5 pixels of both the right and the bottom edge: on a 200 by
        ' 100 picture, a press at (196, 97) resizes, while a press at (196, 90) opens the box.
        If Projects(f.ProjectID).pages(f.PageID).Subpage And e.X >= sender.width - 5 And e.Y >= sender.height - 5 Then
            DragSubPageSizeInProgress = True
            Exit Sub
        End If

        If ButtonItem85.Checked Or ButtonItem27.Checked Or ButtonItem151.Checked Then
            DragWebViewOriTunesOrColorWheelInProgress = True
        Else
            DragGroupInProgress = True
            ' Ctrl keeps the objects already highlighted, as Ctrl-click does on an object.
            If (Control.ModifierKeys And Keys.Control) <> Keys.Control Then ClearObjectHighlighting(False)
        End If

        ' The box lives in the page panel, so the press point is moved from picture to panel
        ' coordinates.
        DragGroupStartX = sender.left + e.X
        DragGroupStartY = sender.top + e.Y
        Dim g As PictureBox = sender.parent.controls("GROUPOBJECTBOX")
        ' The box starts with no size at the press point and is brought to the front, so it draws
        ' over the object buttons while it grows.
        g.Bounds = New Rectangle(DragGroupStartX, DragGroupStartY, 0, 0)
        g.Visible = True
        g.BringToFront()
    End Sub

    ''' <summary>
    ''' The picture keeps the mouse captured while the button is down, so the moves of a drag
    ''' started in PagePanel_MouseDown all arrive here.
    ''' </summary>
    Private Sub PagePanel_MouseMove(sender As Object, e As MouseEventArgs)
        If DragSubPageSizeInProgress Then
            ' e.X and e.Y are measured from the picture's top left corner, so the pointer position
            ' is the new size, with a floor of 10; dragging to (-20, 150) gives 10 by 150.
            sender.width = Math.Max(10, e.X)
            sender.height = Math.Max(10, e.Y)
            Exit Sub
        End If

        If DragGroupInProgress Or DragWebViewOriTunesOrColorWheelInProgress Then
            Dim g As PictureBox = sender.parent.controls("GROUPOBJECTBOX")
            Dim x As Integer = sender.left + e.X
            Dim y As Integer = sender.top + e.Y
            ' Taking the smaller corner and the absolute distances lets the box grow up or left as
            ' well: start (100, 80) with the pointer at (60, 120) gives bounds (60, 80, 40, 40).
            g.Bounds = New Rectangle(Math.Min(x, DragGroupStartX), Math.Min(y, DragGroupStartY), Math.Abs(x - DragGroupStartX), Math.Abs(y - DragGroupStartY))
            Exit Sub
        End If

        ' The resize cursor shows where a press would start resizing the subpage.
        Dim f As PageInfo = sender.parent.tag
        ' This hover check only runs when no drag is in progress, so the cursor is not changed
        ' during a drag.
        If Projects(f.ProjectID).pages(f.PageID).Subpage And e.X >= sender.width - 5 And e.Y >= sender.height - 5 Then
            sender.Cursor = Cursors.SizeNWSE
        Else
            sender.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag that PagePanel_MouseDown started. A resize stores the new size on the page, a
    ''' placement box becomes a new object through butPreview, and a group box highlights the
    ''' buttons inside it. When nothing is selected, the page layout tab is shown.
    ''' </summary>
    Private Sub PagePanel_MouseUp(sender As Object, e As MouseEventArgs)
        Dim f As PageInfo = sender.parent.tag
        CurrentProjectID = f.ProjectID
        CurrentPageID = f.PageID
        CurrentPageOrientationPortrait = f.Portrait

        'Manage the resizing of the subpage object
        If DragSubPageSizeInProgress Then
            DragSubPageSizeInProgress = False
            Dim page As PadDesigner.clsPage
            page = projects(CurrentProjectID).pages(CurrentPageID)
            ' The scrolling size of the current orientation always takes the new size. The page
            ' size follows only when the subpage does not scroll, so a scrolling subpage keeps its
            ' full page size.
            If f.Portrait Then
                page.ScrollingPortraitWidth = sender.width
                page.ScrollingPortraitHeight = sender.height
                If page.ScrollingSubpage = False Then
                    page.PortraitWidth = sender.width
                    page.PortraitHeight = sender.height

                End If
            Else
                page.ScrollingLandscapeWidth = sender.width
                page.ScrollingLandscapeHeight = sender.height
                If page.ScrollingSubpage = False Then
                    page.LandscapeWidth = sender.width
                    page.LandscapeHeight = sender.height

                End If

            End If

            ' The two calls run only while the grid is on; if each click toggles the grid, the
            ' pair redraws it at the new size and leaves it on.
            If btnGrid.Checked = True Then
                btnGrid_Click(Me, New System.EventArgs)
                btnGrid_Click(Me, New System.EventArgs)
            End If

            ' All four entries are refreshed because the drag may have changed the values of
            ' either orientation.
            AdvPropertyGrid1.UpdatePropertyValue("PortraitWidth")
            AdvPropertyGrid1.UpdatePropertyValue("PortraitHeight")
            AdvPropertyGrid1.UpdatePropertyValue("LandscapeWidth")
            AdvPropertyGrid1.UpdatePropertyValue("LandscapeHeight")
            'Rebuild the page sub image

            Call RefreshPageProperties(f.Portrait)
            Exit Sub
        End If

        Dim g As PictureBox
        g = sender.parent.controls("GROUPOBJECTBOX")

        If DragWebViewOriTunesOrColorWheelInProgress Then
            'Fix issue where clear & restore on print does not work. Need to adjust for overlapping limit position
            Dim leftOffset As Integer
            ' LIMIT's left and top are negated and then subtracted, which adds them back. With
            ' g.Left 50, a 200-wide nav pane, panel left 10, a 5-wide splitter and LIMIT left -30,
            ' the button left is 50 + 200 + 10 + 5 - 30 = 235.
            leftOffset = 0 - g.Parent.Controls("LIMIT").Left
            Dim topOffset As Integer
            topOffset = 0 - g.Parent.Controls("LIMIT").Top

            butPreview.Left = g.Left + Me.navPaneLeft.Width + g.Parent.Parent.Left + Me.ExpandableSplitter1.Width - leftOffset
            ' The top is moved the same way, from the panel's coordinates to the form's, adding
            ' the ribbon height and a fixed 28.
            butPreview.Top = g.Top + Me.RibbonControl1.Height + g.Parent.Parent.Top + 28 - topOffset
            butPreview.Height = g.Height
            butPreview.Width = g.Width
            ' For the colour wheel the box is made at least 50 by 50 and then square by cutting
            ' the longer side: 120 by 80 becomes 80 by 80, and 30 by 70 becomes 50 by 70 and then
            ' 50 by 50.
            If Me.ButtonItem151.Checked Then
                If butPreview.Width < 50 Then butPreview.Width = 50
                If butPreview.Height < 50 Then butPreview.Height = 50
                If butPreview.Width > butPreview.Height Then butPreview.Width = butPreview.Height
                If butPreview.Height > butPreview.Width Then butPreview.Height = butPreview.Width
            End If
            ' The tag is cleared and the box is hidden and zeroed before the simulated release, so
            ' butPreview_MouseUp starts from a cleared tag with the box gone.
            butPreview.Tag = ""
            g.Visible = False
            g.Width = 0
            g.Height = 0

            ' A synthetic single left click at (0, 0) runs butPreview's release handler as if the
            ' user had dropped the new object there.
            butPreview_MouseUp(butPreview, New MouseEventArgs(System.Windows.Forms.MouseButtons.Left, 1, 0, 0, 0))
            ' The flag is cleared before ButtonItem9_Click runs, so that handler runs after the
            ' placement drag has ended.
            DragWebViewOriTunesOrColorWheelInProgress = False
            ButtonItem9_Click(Me, New System.EventArgs)

            Exit Sub
        End If

        Dim btn As Object
        Dim GroupSelected As Boolean = False
        If DragGroupInProgress = True Then
            DragGroupInProgress = False
            For Each btn In sender.parent.controls

                ' The border, the limit outline and the selection box are panel controls too, but
                ' they are not page objects.
                If btn.name = "BORDER" Or btn.name = "LIMIT" Or btn.name = "GROUPOBJECTBOX" Then
                    Continue For
                End If

                If btn.visible Then
                    ' A button is taken only when all four of its edges lie strictly inside the
                    ' box. For a box at (10, 10, 100, 100), a button at left 20 with width 80 ends
                    ' at 100, which is less than 110, so it is taken; width 90 ends at 110 and is
                    ' left out.
                    If btn.left > g.Left And btn.left + btn.width < g.Left + g.Width AndAlso
                        btn.top > g.Top And btn.top + btn.height < g.Top + g.Height Then
                        ribGroupProperties.Visible = True
                        ribGroupProperties.Checked = True
                        ribObjectProperties.Visible = False

                        btn.FlatAppearance.BorderSize = 1
                        btn.FlatAppearance.BorderColor = Me.colorObjectHighlight.SelectedColor

                        ' Only the first button found gets focus; every later match is only
                        ' outlined.
                        If GroupSelected = False Then CType(btn, System.Windows.Forms.Button).Focus()
                        GroupSelected = True
                    End If
                End If
            Next
        End If

        g.Visible = False
        g.Width = 0
        g.Height = 0
        ' A release that selected no button, including a plain click without a drag, shows the
        ' page layout tab and hides the other property tabs.
        If GroupSelected Then Exit Sub
        Me.ribPageLayout.Checked = True
        Me.ribGroupProperties.Visible = False
        ribDeviceProperties.Visible = False
        Me.ribProcessorProperties.Visible = False
        Me.ribObjectProperties.Visible = False
        g.Visible = False
    End Sub

    ' Monitor the mouse leaving the parent container - basically the page itself
    Private Sub PagePanel_MouseLeave(sender As Object, e As EventArgs)
    End Sub

#End Region

#Region "_________ Global Functions injected into each page _________"

    ''' <summary>
    ''' Sets a page object button from o. IgnoreSize keeps the button's current size, and
    ''' AlterSubpageSize writes the button's size back into the linked subpage page. The button's
    ''' Tag must already hold a PageObjectInfo, because its Portrait field picks the orientation.
    ''' </summary>
    Public Sub ConfigurePageObject(ByRef but As System.Windows.Forms.Button, o As PadDesigner.clsPageObject, projectID As Integer, IgnoreSize As Boolean, AlterSubpageSize As Boolean)

        Dim i As Integer
        Dim p As PageObjectInfo = but.Tag
        but.BackColor = Color.Transparent
        but.FlatStyle = FlatStyle.Flat
        but.ForeColor = o.TextColor
        ' With selected-state preview on, the highlight colour, the selected text (when not empty)
        ' and later the selected image are shown.
        If btnShowSelectedState.Checked Then
            but.ForeColor = o.TextHighlightColor
        End If

        If btnShowSelectedState.Checked = True And o.SelectedText <> "" Then
            but.Text = o.SelectedText
        Else
            but.Text = o.TextLabel
        End If

        Dim size As Integer
        ' The font size removes 1 and then a fifth (rounded by CInt) from TextSize: 20 gives 19 -
        ' 4 = 15, and 12 gives 11 - 2 = 9.
        size = o.TextSize - 1
        size = size - CInt(o.TextSize * 0.2)

        ' Only when FontName is empty does TextFont 0 to 3 pick a family; any other TextFont
        ' leaves the font as it was, and a non-empty FontName also gets ArialMT.
        If o.FontName = "" Then
            Select Case o.TextFont
                Case 0
                    but.Font = New System.Drawing.Font("ArialMT", size)
                Case 1
                    but.Font = New System.Drawing.Font("Courier", size)
                Case 2
                    but.Font = New System.Drawing.Font("Helvetica", size)
                Case 3
                    but.Font = New System.Drawing.Font("Verdana", size)
            End Select
        Else
            but.Font = New System.Drawing.Font("ArialMT", size)
        End If

        Select Case o.TextAlignment
            Case PageObjectAlignment.Align_Center
                but.TextAlign = ContentAlignment.MiddleCenter
            Case PageObjectAlignment.Align_Left
                but.TextAlign = ContentAlignment.MiddleLeft
            Case PageObjectAlignment.Align_Right
                but.TextAlign = ContentAlignment.MiddleRight
        End Select
        ' i counts the pages passed, so at the match it is the subpage's index, which
        ' ReturnSubPageImage takes as its page ID.
        i = 0
        If o.ObjectType = PageObjectType.Object_SubPage Then 'Subpage
            ' A subpage button shows only if the subpage is visible and visible in the orientation
            ' being shown.
            If o.SubPageVisible And ((p.Portrait And o.PortraitVisible) Or (p.Portrait = False And o.LandscapeVisible)) Then
                but.Visible = True
            Else
                but.Visible = False

            End If
            For Each subpage As PadDesigner.clsPage In PadDesigner.projects(projectID).pages
                ' The first page flagged as a subpage whose name equals SubpageName is used; the
                ' loop then exits.
                If subpage.Subpage = True And subpage.Name = o.SubpageName Then

                    ' The object first takes the subpage's size for the shown orientation, using
                    ' the scrolling size when the subpage scrolls.
                    If o.LandscapeVisible = True And p.Portrait = False Then
                        If subpage.ScrollingSubpage = False Then
                            o.Height = subpage.LandscapeHeight
                            o.Width = subpage.LandscapeWidth
                        Else
                            o.Height = subpage.ScrollingLandscapeHeight
                            o.Width = subpage.ScrollingLandscapeWidth
                        End If
                    End If
                    If o.PortraitVisible = True And p.Portrait = True Then
                        If subpage.ScrollingSubpage = False Then
                            o.Height = subpage.PortraitHeight
                            o.Width = subpage.PortraitWidth
                        Else
                            o.Height = subpage.ScrollingPortraitHeight
                            o.Width = subpage.ScrollingPortraitWidth
                        End If

                    End If
                    ' The button takes the object's size and pushes it into the subpage. A
                    ' scrolling size larger than the page size is cut back, and the button with
                    ' it: with PortraitHeight 400 and a button 500 high, both become 400.
                    If AlterSubpageSize = True Then
                        but.Height = o.Height
                        but.Width = o.Width

                        If p.Portrait = True Then
                            subpage.ScrollingPortraitHeight = but.Height
                            subpage.ScrollingPortraitWidth = but.Width
                            If subpage.ScrollingSubpage = False Then
                                subpage.PortraitHeight = but.Height
                                subpage.PortraitWidth = but.Width
                            End If
                            If subpage.ScrollingPortraitHeight > subpage.PortraitHeight Then
                                subpage.ScrollingPortraitHeight = subpage.PortraitHeight
                                but.Height = subpage.ScrollingPortraitHeight
                            End If
                            If subpage.ScrollingPortraitWidth > subpage.PortraitWidth Then
                                subpage.ScrollingPortraitWidth = subpage.PortraitWidth
                                but.Width = subpage.ScrollingPortraitWidth
                            End If


                            ' The cached preview is disposed and cleared so that
                            ' ReturnSubPageImage builds a new one at the new size.
                            If subpage.PortraitPreviewImage IsNot Nothing Then
                                subpage.PortraitPreviewImage.Dispose()
                                subpage.PortraitPreviewImage = Nothing
                            End If
                        Else
                            subpage.ScrollingLandscapeHeight = but.Height
                            subpage.ScrollingLandscapeWidth = but.Width
                            If subpage.ScrollingSubpage = False Then
                                subpage.LandscapeHeight = but.Height
                                subpage.LandscapeWidth = but.Width
                            End If

                            If subpage.ScrollingLandscapeHeight > subpage.LandscapeHeight Then
                                subpage.ScrollingLandscapeHeight = subpage.LandscapeHeight
                                but.Height = subpage.ScrollingLandscapeHeight
                            End If
                            If subpage.ScrollingLandscapeWidth > subpage.LandscapeWidth Then
                                subpage.ScrollingLandscapeWidth = subpage.LandscapeWidth
                                but.Width = subpage.ScrollingLandscapeWidth
                            End If


                            If subpage.LandscapePreviewImage IsNot Nothing Then
                                subpage.LandscapePreviewImage.Dispose()
                                subpage.LandscapePreviewImage = Nothing
                            End If
                        End If
                    End If

                    ' Unless IgnoreSize is set, the button's size is then read back from the
                    ' subpage, using the scrolling size for a scrolling subpage.
                    If IgnoreSize = False Then
                        If p.Portrait = True Then
                            If subpage.ScrollingSubpage Then
                                but.Height = subpage.ScrollingPortraitHeight
                                but.Width = subpage.ScrollingPortraitWidth
                            Else
                                but.Height = subpage.PortraitHeight
                                but.Width = subpage.PortraitWidth

                            End If
                        Else
                            If subpage.ScrollingSubpage Then
                                but.Height = subpage.ScrollingLandscapeHeight
                                but.Width = subpage.ScrollingLandscapeWidth
                            Else
                                but.Height = subpage.LandscapeHeight
                                but.Width = subpage.LandscapeWidth
                            End If
                        End If
                    End If


                    but.BackgroundImage = ReturnSubPageImage(projectID, i, p.Portrait)
                    Exit For
                End If
                i = i + 1
            Next
        Else
            ' Objects other than subpages simply take the object's stored size.
            If IgnoreSize = False Then
                but.Height = o.Height
                but.Width = o.Width
            End If
        End If
        ' Web views and iTunes browsers show the image of the same ribbon button that MouseDown
        ' checks for that mode, centred on dark grey; the colour wheel shows a stretched preview
        ' picture.
        If o.ObjectType = PageObjectType.Object_WebView Then
            but.BackgroundImage = ButtonItem85.Image
            but.BackgroundImageLayout = ImageLayout.Center
            but.BackColor = Color.DarkGray
        End If
        If o.ObjectType = PageObjectType.Object_iTunesBrowser Then
            but.BackgroundImage = ButtonItem27.Image
            but.BackgroundImageLayout = ImageLayout.Center
            but.BackColor = Color.DarkGray
        End If
        If o.ObjectType = PageObjectType.Object_ColorWheel Then
            but.BackgroundImage = picColorWheelPreview.Image
            but.BackgroundImageLayout = ImageLayout.Stretch
        End If


        ' Labels and the four types handled above get no image.
        If o.ObjectType <> PageObjectType.Object_Label And o.ObjectType <> PageObjectType.Object_SubPage _
            And o.ObjectType <> PageObjectType.Object_WebView And o.ObjectType <> PageObjectType.Object_iTunesBrowser _
              And o.ObjectType <> PageObjectType.Object_ColorWheel Then
            Dim w As Integer = 0
            Dim h As Integer = 0
            Dim image As Image
            ' Without Autosize the image is requested at the button's size; with it, 0 is passed
            ' for both and the image only follows the text alignment.
            If Not o.Autosize Then
                w = but.Width
                h = but.Height
            Else
                Select Case o.TextAlignment
                    Case PageObjectAlignment.Align_Center
                        but.ImageAlign = ContentAlignment.MiddleCenter
                    Case PageObjectAlignment.Align_Left
                        but.ImageAlign = ContentAlignment.MiddleLeft
                    Case PageObjectAlignment.Align_Right
                        but.ImageAlign = ContentAlignment.MiddleRight
                End Select

            End If

            ' Image files are looked up in the folder named after the project file with "_Files\"
            ' appended.
            If btnShowSelectedState.Checked = True And o.SelectedImage_Filename <> "" Then
                image = PadDesigner.GetImage(o.SelectedImage_Filename, PadDesigner.projects(projectID).filename & "_Files\", h, w, False, False)
            Else
                image = PadDesigner.GetImage(o.Image_Filename, PadDesigner.projects(projectID).filename & "_Files\", h, w, False, False)
            End If
            but.Image = image
        End If

    End Sub

    ' This function adds an object to the screen - hence the return object
    Public Function AddObjectToPanel(ByRef myPanel As System.Windows.Forms.Panel, o As PadDesigner.clsPageObject, Portrait As Boolean, count As Integer, posLeft As Integer, posRight As Integer,
                                    ProjectID As Integer, PageID As Integer, IncludeEvents As Boolean) As clsButton
        ' count = number of objects on the page - used for the assigning of IDs to each object

        Dim but As New clsButton
        ' count becomes the object's ID, so IDs follow the order in which objects are added.
        Dim info As New PageObjectInfo
        info.ObjectID = count
        info.PageID = PageID
        info.ProjectID = ProjectID
        info.Portrait = Portrait

        ' The Tag is set before ConfigurePageObject because that method reads the PageObjectInfo
        ' from it.
        but.Tag = info
        but.FlatAppearance.BorderSize = 0
        ConfigurePageObject(but, o, ProjectID, False, False)

        but.Left = posLeft
        ' posRight is used as the top coordinate.
        but.Top = posRight
        myPanel.Controls.Add(but)
        but.BringToFront()
        ' Without IncludeEvents the button only displays the object and has no mouse, key, click
        ' or focus handlers.
        If IncludeEvents Then
            AddHandler but.MouseDown, AddressOf PageObject_MouseDown
            AddHandler but.MouseMove, AddressOf PageObject_MouseMove
            AddHandler but.MouseUp, AddressOf PageObject_MouseUp
            AddHandler but.KeyDown, AddressOf PageObject_KeyDown
            AddHandler but.KeyUp, AddressOf PageObject_KeyUp
            AddHandler but.Click, AddressOf PageObject_Click
            AddHandler but.GotFocus, AddressOf PageObjectGotFocus
        End If

        Return but
    End Function

    ''' <summary>
    ''' Builds each orientation's preview only once and stores it on the page. It returns a clone,
    ''' so the image a button holds stays apart from the cached one that ConfigurePageObject
    ''' disposes on resize.
    ''' </summary>
    Public Function ReturnSubPageImage(projectID As Integer, pageID As Integer, Portrait As Boolean) As Object
        Dim f As PadDesigner.clsPage
        f = projects(projectID).pages(pageID)
        If Portrait Then
            If f.PortraitPreviewImage Is Nothing Then
                f.PortraitPreviewImage = ReturnGenereatedSubPageImage(projectID, pageID, True)
            End If
            Return f.PortraitPreviewImage.Clone
        Else
            If f.LandscapePreviewImage Is Nothing Then
                f.LandscapePreviewImage = ReturnGenereatedSubPageImage(projectID, pageID, False)
            End If

            Return f.LandscapePreviewImage.Clone
        End If
    End Function

    ''' <summary>
    ''' Paints the picture's background and, when the grid button is on, a dot at every gridsize
    ''' pixels. An empty Tag gives a plain bitmap in BackColor; otherwise the Tag is an image path,
    ''' and the image is loaded at the picture's size.
    ''' </summary>
    Public Sub DrawGrid(ByRef pic As Windows.Forms.PictureBox, gridsize As Integer, gridcolor As Color)
        If pic.Tag = "" Then
            Dim z As New Bitmap(pic.Width, pic.Height)

            Dim x As Graphics = Graphics.FromImage(z)
            Dim brushWhite As New SolidBrush(pic.BackColor)

            x.FillRectangle(brushWhite, 0, 0, pic.Width, pic.Height)

            pic.BackgroundImage = z
            x.Dispose()
            brushWhite.Dispose()
        Else
            pic.BackgroundImage = GetImage(Path.GetFileName(pic.Tag), Path.GetDirectoryName(pic.Tag) _
                                            & "\", pic.Height, pic.Width, False, False)
        End If

        pic.Update()

        Dim myBorder As New Pen(gridcolor)
        Dim x1 As Graphics = Graphics.FromImage(pic.BackgroundImage)
        Dim y As Integer = 0

        Dim x2 As Integer
        If btnGrid.Checked = True Then
            Try
                ' Each dot is a 1 by 1 rectangle outline drawn from the top left corner: gridsize
                ' 10 on a 25 by 15 picture puts dots at x 0, 10 and 20 and y 0 and 10, six in all.
                Do While y < pic.Height
                    x2 = 0
                    Do While x2 < pic.Width
                        x1.DrawRectangle(myBorder, x2, y, 1, 1)
                        x2 = x2 + gridsize
                    Loop
                    y = y + gridsize
                Loop
            Catch ex As Exception
                ' A drawing failure shows a message from the resource strings and is written to
                ' the error log; the background stays as far as it was painted.
                MessageBox.Show(rm.GetString("String456"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                WriteErrorLog(ex)
            End Try
        End If
        pic.Update()
        pic.Refresh()
        ' The Graphics and the pen are disposed, while the bitmap stays in use as the picture's
        ' background.
        x1.Dispose()
        myBorder.Dispose()

    End Sub

#End Region

End Class
