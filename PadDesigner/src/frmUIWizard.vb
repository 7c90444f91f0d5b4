''' <summary>
''' Builds a complete touch-panel project from a fixed graphics template and the numbers of zones
''' and sources chosen on this form. CreateWizardProject drives the build: it takes the template
''' from CreateBasicWizardTemplate, clears the project's pages, folders and flags, and creates
''' numbered flags. It then makes each subpage with AddWizardSubPage, fills it with
''' WizardAddButtonsToSubpage and places it on the main page with
''' WizardAddSubpageReferenceToMainPage. Button actions link to these flags by building the same
''' name strings, and GetMatrixCommand adds device commands found through the device and folder
''' picked in Button1_Click. The field p must be set by the caller before the form loads.
''' </summary>
Public Class frmUIWizard
    ''' <summary>
    ''' Project that the wizard reads devices from and then rebuilds. It is never assigned here, so
    ''' the caller must set it before CreateWizardProject or Button1_Click runs.
    ''' </summary>
    Public p As clsProject

    ''' <summary>
    ''' Sets every caption from the resource manager rm. Both minimum labels share one resource key,
    ''' and so do both maximum labels.
    ''' </summary>
    Public Sub SetFormLanguage()
        Label2.Text = rm.GetString("String1147")
        Me.Text = rm.GetString("String1147")
        Label1.Text = rm.GetString("String1148")
        label10.Text = rm.GetString("String1149")
        Label6.Text = rm.GetString("String1150")
        Label5.Text = rm.GetString("Minimum")
        Label8.Text = rm.GetString("Minimum")
        Label3.Text = rm.GetString("Maximum")
        Label4.Text = rm.GetString("Maximum")
        chkIndividualZoneSourceSubpages.Text = rm.GetString("String1151")
        chkCreateZoneSourceFlags.Text = rm.GetString("String1152")
        Button1.Text = rm.GetString("String1153")
        Label7.Text = rm.GetString("String1154")
        Button2.Text = rm.GetString("String1155")
        Label9.Text = rm.GetString("String1156")
    End Sub

    ''' <summary>
    ''' Returns one hard-coded template: a 768 by 1024 portrait screen with menu, zone, remote and
    ''' source subpage layouts. All image paths are relative and are later prefixed with HOME_DIR.
    ''' Coordinates are in screen pixels, and a background of "" means that subpage gets no
    ''' background image.
    ''' </summary>
    Public Function CreateBasicWizardTemplate() As clsUITemplateDescription
        Dim t As clsUITemplateDescription

        t = New clsUITemplateDescription
        t.Name = "iPad S1"
        t.Width = 768
        t.Height = 1024
        t.Retina = False
        t.StatusBarWhiteText = True
        t.HomePageLogo = "Images\Pro Set 1\logo\Jalnero-logo-dark-portrait(400x200).png"
        t.MainPageLandscapeBackground = "Background Images\blue-tunnel-landscape-main-S1.dci"
        t.MainPagePortraitBackground = "Background Images\blue-tunnel-portrait-main-S1.dci"

        t.MenuSubpage = New clsUISubpageTemplate
        t.MenuSubpage.ButtonImages.Add("Images\Pro Set 1\activity icons\home-large-off-S1.dci")
        t.MenuSubpage.ButtonImages.Add("Images\Pro Set 1\source icons\tv-large-off-S1.dci")
        t.MenuSubpage.ButtonImages.Add("Images\Pro Set 1\activity icons\lights-large-off-S1.dci")
        t.MenuSubpage.ButtonImages.Add("Images\Pro Set 1\activity icons\security-large-off-S1.dci")
        t.MenuSubpage.ButtonHighlightImages.Add("Images\Pro Set 1\activity icons\home-large-on-S1.dci")
        t.MenuSubpage.ButtonHighlightImages.Add("Images\Pro Set 1\source icons\tv-large-on-S1.dci")
        t.MenuSubpage.ButtonHighlightImages.Add("Images\Pro Set 1\activity icons\lights-large-on-S1.dci")
        t.MenuSubpage.ButtonHighlightImages.Add("Images\Pro Set 1\activity icons\security-large-on-S1.dci")
        t.MenuSubpage.LandscapeBackgroundImage = ""
        t.MenuSubpage.PortraitBackgroundImage = ""
        ' The menu strip sits on the bottom edge in both orientations: 768 - 150 = 618 in
        ' landscape and 1024 - 150 = 874 in portrait.
        t.MenuSubpage.LandscapeX = 0
        t.MenuSubpage.LandscapeY = 618
        t.MenuSubpage.PortraitX = 0
        t.MenuSubpage.PortraitY = 874
        ' One row only, so menu buttons that do not fit across start a new scrolling page instead
        ' of a second row.
        t.MenuSubpage.MaxLandscapeRows = 1
        t.MenuSubpage.MaxPortraitRows = 1
        t.MenuSubpage.LandscapeWidth = 700
        t.MenuSubpage.LandscapeHeight = 150
        t.MenuSubpage.PortraitWidth = 768
        t.MenuSubpage.PortraitHeight = 150
        t.MenuSubpage.ButtonSpacing = 20

        t.ZoneSubpage = New clsUISubpageTemplate
        ' Prefix for numbered button captions: WizardAddButtonsToSubpage appends the button
        ' number, giving "Zone: 3" for the third button.
        t.ZoneSubpage.ButtonTextWithNumber = "Zone: "
        t.ZoneSubpage.LandscapeBackgroundImage = "Images\Pro Set 1\panels\curved\landscape\main-panel-curved-landscape-S1.dci"
        t.ZoneSubpage.PortraitBackgroundImage = "Images\Pro Set 1\panels\curved\portrait\centre-panel-portrait-S1.dci"
        t.ZoneSubpage.ButtonImages.Add("Images\Pro Set 1\simple buttons\large-button-off-S1.dci")
        t.ZoneSubpage.ButtonHighlightImages.Add("Images\Pro Set 1\simple buttons\large-button-on-S1.dci")
        t.ZoneSubpage.LandscapeX = 20
        t.ZoneSubpage.LandscapeY = 30
        t.ZoneSubpage.PortraitX = 18
        t.ZoneSubpage.PortraitY = 170
        ' Caps how many rows of buttons stack before the subpage scrolls sideways to a new page.
        t.ZoneSubpage.MaxLandscapeRows = 5
        t.ZoneSubpage.MaxPortraitRows = 5
        t.ZoneSubpage.LandscapeWidth = 836
        t.ZoneSubpage.LandscapeHeight = 597
        t.ZoneSubpage.PortraitWidth = 723
        t.ZoneSubpage.PortraitHeight = 708
        t.ZoneSubpage.ButtonSpacing = 50
        t.ZoneSubpage.ButtonTextColor = Color.White

        t.RemoteSubpage = New clsUISubpageTemplate
        t.RemoteSubpage.LandscapeBackgroundImage = "Images\Pro Set 1\panels\curved\landscape\main-panel-curved-landscape-S1.dci"
        t.RemoteSubpage.PortraitBackgroundImage = "Images\Pro Set 1\panels\curved\portrait\centre-panel-portrait-S1.dci"
        t.RemoteSubpage.ButtonImages.Add("Images\Pro Set 1\simple buttons\large-button-off-S1.dci")
        t.RemoteSubpage.ButtonHighlightImages.Add("Images\Pro Set 1\simple buttons\large-button-on-S1.dci")
        t.RemoteSubpage.LandscapeX = 20
        t.RemoteSubpage.LandscapeY = 30
        t.RemoteSubpage.PortraitX = 18
        t.RemoteSubpage.PortraitY = 170
        t.RemoteSubpage.MaxLandscapeRows = 4
        t.RemoteSubpage.MaxPortraitRows = 4
        t.RemoteSubpage.LandscapeWidth = 836
        t.RemoteSubpage.LandscapeHeight = 597
        t.RemoteSubpage.PortraitWidth = 723
        t.RemoteSubpage.PortraitHeight = 708
        t.RemoteSubpage.ButtonSpacing = 50

        ' Layout used for source-selection subpages; it differs from the zone layout in button
        ' icon, text colour and spacing (30 rather than 50).
        t.SourceSubpage = New clsUISubpageTemplate
        t.SourceSubpage.ButtonTextWithNumber = "Source: "
        t.SourceSubpage.LandscapeBackgroundImage = "Images\Pro Set 1\panels\curved\landscape\main-panel-curved-landscape-S1.dci"
        t.SourceSubpage.PortraitBackgroundImage = "Images\Pro Set 1\panels\curved\portrait\centre-panel-portrait-S1.dci"
        t.SourceSubpage.ButtonImages.Add("Images\Pro Set 1\source icons\tv-large-off-S1.dci")
        t.SourceSubpage.ButtonHighlightImages.Add("Images\Pro Set 1\source icons\tv-large-on-S1.dci")
        t.SourceSubpage.ButtonTextColor = Color.Black
        t.SourceSubpage.LandscapeX = 20
        t.SourceSubpage.LandscapeY = 30
        t.SourceSubpage.PortraitX = 18
        t.SourceSubpage.PortraitY = 170
        t.SourceSubpage.MaxLandscapeRows = 5
        t.SourceSubpage.MaxPortraitRows = 5
        t.SourceSubpage.LandscapeWidth = 836
        t.SourceSubpage.LandscapeHeight = 597
        t.SourceSubpage.PortraitWidth = 723
        t.SourceSubpage.PortraitHeight = 708
        t.SourceSubpage.ButtonSpacing = 30

        Return t
    End Function

    ''' <summary>
    ''' Lays out ButtonCount buttons on subpa in rows, in both orientations, and copies each button
    ''' image into the ProjectName &amp; "_Files" folder. When rows run out it widens the page and
    ''' makes it scroll a page at a time. subpa must come from AddWizardSubPage so its scrolling
    ''' widths are set. Buttons are added first and in order, so callers can reach button n as
    ''' Objects(n - 1).
    ''' </summary>
    Public Sub WizardAddButtonsToSubpage(ByRef subpa As clsPage, ByVal t As clsUISubpageTemplate, _
                                         ByVal ButtonCount As Integer, _
                                         ByVal ProjectName As String, _
                                         ByVal SubPageTitle As String)
        Dim po As clsPageObject
        Dim bmpback As Bitmap
        Dim imageno As Integer
        Dim landscapex As Integer
        Dim landscapey As Integer
        Dim landscaperow As Integer = 1
        Dim landscapemaxrows As Integer = 1
        Dim landscapemaxcols As Integer = 1
        Dim buttonno As Integer
        Dim highlightno As Integer
        Dim portx As Integer
        Dim porty As Integer
        Dim portcol As Integer = 1
        Dim portmaxrows As Integer = 1
        Dim portmaxcols As Integer = 1

        ' Every button gets the size of the first button image. Getimage loads it from the folder
        ' part and file-name part of the full path.
        bmpback = Getimage(IO.Path.GetFileName(HOME_DIR & t.ButtonImages(0)), IO.Path.GetDirectoryName(HOME_DIR & t.ButtonImages(0)) & "\", 0, 0, False, False)
        ' Buttons per row, by integer division. For example, a 200-pixel image in the 836-wide
        ' zone layout with spacing 50 gives 836 \ 250 = 3. If one button plus spacing is wider
        ' than the layout, this is 0 and the next line throws a divide-by-zero exception.
        landscapemaxcols = t.LandscapeWidth \ (bmpback.Width + t.ButtonSpacing)
        ' Rows needed, rounded down and capped by the template. For example, 8 buttons at 3 per
        ' row gives 2 rows. Fewer buttons than one full row gives 0 rows, which starts the first
        ' row at half the layout height.
        landscapemaxrows = ButtonCount \ landscapemaxcols
        If landscapemaxrows > t.MaxLandscapeRows Then
            landscapemaxrows = t.MaxLandscapeRows
        End If

        portmaxcols = t.PortraitWidth \ (bmpback.Width + t.ButtonSpacing)
        portmaxrows = ButtonCount \ portmaxcols
        If portmaxrows > t.MaxPortraitRows Then
            portmaxrows = t.MaxPortraitRows
        End If

        'Centre the column of icons
        landscapey = t.LandscapeHeight / 2 - (landscapemaxrows * bmpback.Height)
        ' Together with the line above, y ends up as height / 2 - rows * buttonHeight / 2,
        ' centring the rows without their spacing. For example, height 597, 2 rows and a 100-pixel
        ' button give 298.5 - 200, stored as the Integer 98, then 98 + 100 = 198.
        landscapey = landscapey + (bmpback.Height / 2 * landscapemaxrows)
        ' Keeps the first row at least one spacing from the top and fully inside the layout
        ' height.
        If landscapey < t.ButtonSpacing Then landscapey = t.ButtonSpacing
        If landscapey + bmpback.Height > t.LandscapeHeight Then landscapey = t.LandscapeHeight - bmpback.Height

        landscapex = t.ButtonSpacing

        ' Portrait start position, worked out the same way from the portrait height and portrait
        ' row count.
        porty = t.PortraitHeight / 2 - (portmaxrows * bmpback.Height)
        porty = porty + (bmpback.Height / 2 * portmaxrows)
        If porty < t.ButtonSpacing Then porty = t.ButtonSpacing
        If porty + bmpback.Height > t.PortraitHeight Then porty = t.PortraitHeight - bmpback.Height

        portx = t.ButtonSpacing

        ' Each pass adds one button, then moves the landscape and portrait positions on for the
        ' next one.
        For imageno = 1 To ButtonCount
            po = New clsPageObject
            po.ObjectType = PageObjectType.Object_Button
            ' When the template has fewer images than buttons, the last image is reused. The zone
            ' layout has one image, so every zone button shares it.
            If t.ButtonImages.Count >= imageno Then
                buttonno = imageno - 1
            Else
                buttonno = t.ButtonImages.Count - 1
            End If
            ' The highlight index follows the button's position while the highlight list is long
            ' enough to reach it.
            If t.ButtonHighlightImages.Count >= imageno Then
                highlightno = imageno - 1
            Else
                highlightno = t.ButtonImages.Count - 1
            End If
            ' The page object stores only the file name; the image itself is copied beside the
            ' project, overwriting any earlier copy. File.Copy throws if the source image is
            ' missing.
            po.Image_Filename = IO.Path.GetFileName(t.ButtonImages(buttonno))
            IO.File.Copy(HOME_DIR & t.ButtonImages(buttonno), ProjectName & "_Files\" & IO.Path.GetFileName(HOME_DIR & t.ButtonImages(buttonno)), True)
            po.SelectedImage_Filename = IO.Path.GetFileName(t.ButtonHighlightImages(highlightno))
            IO.File.Copy(HOME_DIR & t.ButtonHighlightImages(highlightno), ProjectName & "_Files\" & IO.Path.GetFileName(HOME_DIR & t.ButtonHighlightImages(highlightno)), True)
            po.Width = bmpback.Width
            po.Height = bmpback.Height
            po.Landscape_X = landscapex
            po.Landscape_Y = landscapey
            po.LandscapeVisible = True
            po.Portrait_X = portx
            po.Portrait_Y = porty
            po.PortraitVisible = True

            ' Only templates with a caption prefix get numbered captions; the menu template has
            ' none, so its buttons carry no text.
            If t.ButtonTextWithNumber <> "" Then
                po.TextLabel = t.ButtonTextWithNumber & imageno.ToString
            End If
            po.TextColor = t.ButtonTextColor

            subpa.Objects.Add(po)

            ' Nothing moves after the last button, so an exact fit never adds an empty scrolling
            ' page.
            If Not imageno = ButtonCount Then
                landscapex = landscapex + bmpback.Width + t.ButtonSpacing
                ' The test uses the subpage's current width, which grows as pages are added. This
                ' way the overflow check applies to the newest page slice.
                If landscapex + bmpback.Width > subpa.LandscapeWidth Then
                    landscaperow = landscaperow + 1
                    ' The row counter is checked against the template's row limit, not against the
                    ' computed row count. After the last allowed row, one more screen width is
                    ' added and the new slice starts at its top row again.
                    If landscaperow > t.MaxLandscapeRows Then
                        landscaperow = 1
                        subpa.LandscapeWidth = subpa.LandscapeWidth + subpa.ScrollingLandscapeWidth
                        subpa.ScrollingSubpage = True
                        subpa.ScrollingPageAtATime = True
                        ' Start of the new slice: one spacing past the old width. For example, an
                        ' 836-wide page grows to 1672, and x becomes 50 + 1672 - 836 = 886.
                        landscapex = t.ButtonSpacing + subpa.LandscapeWidth - subpa.ScrollingLandscapeWidth
                        landscapey = t.LandscapeHeight / 2 - (landscapemaxrows * bmpback.Height)
                        landscapey = landscapey + (bmpback.Height / 2 * landscapemaxrows)
                    Else
                        ' Same page, new row: x returns to the left edge of the current slice and
                        ' y moves down one button plus spacing.
                        landscapex = t.ButtonSpacing + subpa.LandscapeWidth - subpa.ScrollingLandscapeWidth
                        landscapey = landscapey + bmpback.Height + t.ButtonSpacing
                    End If
                End If
                ' Clamping is repeated after every move, so a late row never runs off the bottom
                ' of the layout.
                If landscapey < t.ButtonSpacing Then landscapey = t.ButtonSpacing
                If landscapey + bmpback.Height > t.LandscapeHeight Then landscapey = t.LandscapeHeight - bmpback.Height

                ' Portrait follows the same rules with its own width, scrolling width and row
                ' limit; portcol counts portrait rows.
                portx = portx + bmpback.Width + t.ButtonSpacing
                If portx + bmpback.Width > subpa.PortraitWidth Then
                    portcol = portcol + 1
                    If portcol > t.MaxPortraitRows Then
                        portcol = 1
                        subpa.PortraitWidth = subpa.PortraitWidth + subpa.ScrollingPortraitWidth
                        subpa.ScrollingSubpage = True
                        subpa.ScrollingPageAtATime = True
                        portx = t.ButtonSpacing + subpa.PortraitWidth - subpa.ScrollingPortraitWidth
                        porty = t.PortraitHeight / 2 - (portmaxrows * bmpback.Height)
                        porty = porty + (bmpback.Height / 2 * portmaxrows)
                    Else
                        portx = t.ButtonSpacing + subpa.PortraitWidth - subpa.ScrollingPortraitWidth
                        porty = porty + bmpback.Height + t.ButtonSpacing
                    End If
                End If
                If porty < t.ButtonSpacing Then porty = t.ButtonSpacing
                If porty + bmpback.Height > t.PortraitHeight Then porty = t.PortraitHeight - bmpback.Height
            End If
        Next

        ' The heading label is added after all buttons, so it never shifts button indexes.
        If SubPageTitle <> "" Then
            'Add a page heading
            po = New clsPageObject
            po.ObjectType = PageObjectType.Object_Label
            po.TextLabel = SubPageTitle
            po.PortraitVisible = True
            po.LandscapeVisible = True
            po.TextColor = Color.White
            po.Landscape_X = 30
            po.Landscape_Y = 30
            po.Portrait_X = 30
            po.Portrait_Y = 30
            po.Height = 50
            po.Width = 400
            po.TextSize = 32
            po.TextAlignment = PageObjectAlignment.Align_Left
            subpa.Objects.Add(po)
        End If
    End Sub

    ''' <summary>
    ''' Creates an empty subpage sized from the template and copies any existing background images
    ''' into the project folder. A missing background file is skipped and leaves that orientation
    ''' without an image.
    ''' </summary>
    Public Function AddWizardSubPage(ByVal template As clsUISubpageTemplate, _
                                     ByVal Projectfilename As String, _
                                     ByVal SubpageName As String) As clsPage
        Dim pa As clsPage

        pa = New clsPage
        pa.Subpage = True
        pa.Name = SubpageName
        If IO.File.Exists(HOME_DIR & template.LandscapeBackgroundImage) Then
            IO.File.Copy(HOME_DIR & template.LandscapeBackgroundImage, Projectfilename & "_Files\" & IO.Path.GetFileName(HOME_DIR & template.LandscapeBackgroundImage), True)
            pa.Landscape_Image_Filename = IO.Path.GetFileName(template.LandscapeBackgroundImage)
        End If
        If IO.File.Exists(HOME_DIR & template.PortraitBackgroundImage) Then
            IO.File.Copy(HOME_DIR & template.PortraitBackgroundImage, Projectfilename & "_Files\" & IO.Path.GetFileName(HOME_DIR & template.PortraitBackgroundImage), True)
            pa.Portrait_Image_Filename = IO.Path.GetFileName(template.PortraitBackgroundImage)
        End If
        pa.LandscapeWidth = template.LandscapeWidth
        pa.LandscapeHeight = template.LandscapeHeight
        pa.PortraitWidth = template.PortraitWidth
        pa.PortraitHeight = template.PortraitHeight
        ' The scrolling sizes start equal to the visible size. WizardAddButtonsToSubpage adds this
        ' width each time it needs another page slice.
        pa.ScrollingLandscapeHeight = pa.LandscapeHeight
        pa.ScrollingLandscapeWidth = pa.LandscapeWidth
        pa.ScrollingPortraitHeight = pa.PortraitHeight
        pa.ScrollingPortraitWidth = pa.PortraitWidth

        Return pa
    End Function

    ''' <summary>
    ''' Places subpage SubpageName on page pa at the template's position with its transition
    ''' settings. DisplayFlag names the flag that controls when the subpage is shown.
    ''' </summary>
    Public Sub WizardAddSubpageReferenceToMainPage(ByRef pa As clsPage, _
                                                   ByVal template As clsUISubpageTemplate, _
                                                   ByVal SubpageName As String, _
                                                   ByVal DisplayFlag As String)
        Dim po As clsPageObject

        po = New clsPageObject
        po.ObjectType = PageObjectType.Object_SubPage
        po.SubpageName = SubpageName
        po.SubPageVisible = True
        po.Landscape_X = template.LandscapeX
        po.Landscape_Y = template.LandscapeY
        po.LandscapeVisible = True
        po.Portrait_X = template.PortraitX
        po.Portrait_Y = template.PortraitY
        po.PortraitVisible = True
        po.DisplayFlag = DisplayFlag
        po.DisplayTransition = template.TransitionType
        po.DisplayTransitionPixels = template.TransitionPixels
        po.DisplayTransitionTime = template.TransitionTime
        po.DisplayTransitionFadeOut = template.TransitionFadeOut
        pa.Objects.Add(po)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole project after confirmation. It creates a home page that jumps to the main
    ''' page, sequentially numbered flags for standard use, sources, zones and optionally each
    ''' zone-source pair, and a zone subpage. It then adds one subpage per source, source-selection
    ''' subpages (one per zone or a single shared one) and a menu subpage. Button actions and
    ''' selected flags refer to flags and subpages by rebuilding the same resource-string names, so
    ''' any name change must be made in all of these places.
    ''' </summary>
    Public Sub CreateWizardProject()
        Dim t As clsUITemplateDescription
        Dim subpa As clsPage
        Dim mainpa As clsPage
        Dim po As clsPageObject
        Dim bitmapHeading As Bitmap
        Dim a As clsAction
        Dim f As clsFlagVariable
        Dim fg As clsFlagGroup
        Dim firstflagno As Integer
        Dim i As Integer
        Dim j As Integer
        Dim vc As clsAction
        Dim pf As clsPageFolder

        t = CreateBasicWizardTemplate()

        ' The default button is Cancel; any answer other than Yes leaves the project untouched.
        If MessageBox.Show(rm.GetString("String1157"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        p.Width = t.Width
        p.Height = t.Height
        p.StatusBarLightContent = t.StatusBarWhiteText
        ' Pages, folders, flags and flag groups are emptied; devices stay because GetMatrixCommand
        ' reads them.
        p.Pages.RemoveRange(0, p.Pages.Count)
        p.PageFolders.RemoveRange(0, p.PageFolders.Count)
        p.Flags.RemoveRange(0, p.Flags.Count)
        p.FlagGroups.RemoveRange(0, p.FlagGroups.Count)

        'Create the Home page
        subpa = New clsPage
        ' The home page shows the logo on black and runs a page-load jump to the main page.
        subpa.Name = rm.GetString("String705")
        subpa.Homepage = True
        subpa.Landscape_BackgroundColor = Color.Black
        subpa.Portrait_BackgroundColor = Color.Black

        a = New clsAction
        a.ActionClassType = ActionClassTypes.PageLoad
        a.Type = ActionTypes.PageJump
        a.CommandType = ActionCommandTypes.Normal
        a.Command = "Jump to Page"
        ' The target is the same resource string used later as the main page's name, so the jump
        ' reaches that page.
        a.Target = rm.GetString("String1158")
        a.Delay = 1.0#
        subpa.StartupActions.Add(a)

        'Copy the home page logo to the project folder
        bitmapHeading = Getimage(IO.Path.GetFileName(HOME_DIR & t.HomePageLogo), IO.Path.GetDirectoryName(HOME_DIR & t.HomePageLogo) & "\", 0, 0, t.Retina, False)
        ' The logo is copied unchecked, so a missing logo file throws here after the project has
        ' already been cleared.
        IO.File.Copy(HOME_DIR & t.HomePageLogo, p.Filename & "_Files\" & IO.Path.GetFileName(HOME_DIR & t.HomePageLogo), True)
        po = New clsPageObject
        po.ObjectType = PageObjectType.Object_Image
        po.Image_Filename = IO.Path.GetFileName(HOME_DIR & t.HomePageLogo)
        po.Height = bitmapHeading.Height
        po.Width = bitmapHeading.Width
        ' Landscape centring uses the template height as its width and the template width as its
        ' height. For example, a 300 by 100 image gives x = 512 - 150 = 362 and y = 384 - 50 =
        ' 334, and in portrait x = 234 and y = 462.
        po.Landscape_X = t.Height / 2 - bitmapHeading.Width / 2
        po.Landscape_Y = t.Width / 2 - bitmapHeading.Height / 2
        po.LandscapeVisible = True
        po.Portrait_X = t.Width / 2 - bitmapHeading.Width / 2
        po.Portrait_Y = t.Height / 2 - bitmapHeading.Height / 2
        po.PortraitVisible = True
        subpa.Objects.Add(po)

        p.Pages.Add(subpa)

        'Create the standard project flags for the project

        'Standard Flags
        firstflagno = 1
        ' Each group is registered once, and each flag joins its group by name. ProcessorID counts
        ' up from 1 across all groups in creation order.
        fg = New clsFlagGroup
        fg.Name = rm.GetString("String1160")
        p.FlagGroups.Add(fg)

        f = New clsFlagVariable
        f.GroupName = rm.GetString("String1160")
        f.Name = rm.GetString("String1161")
        ' The five standard flags take IDs 1 to 5. With 4 maximum sources, the source flags take 6
        ' to 9 and the next flag takes 10.
        f.ProcessorID = firstflagno
        firstflagno = firstflagno + 1
        p.Flags.Add(f)
        f = New clsFlagVariable
        f.GroupName = rm.GetString("String1160")
        f.Name = rm.GetString("String1162")
        f.ProcessorID = firstflagno
        firstflagno = firstflagno + 1
        p.Flags.Add(f)
        f = New clsFlagVariable
        f.GroupName = rm.GetString("String1160")
        f.Name = rm.GetString("String1163")
        f.ProcessorID = firstflagno
        firstflagno = firstflagno + 1
        p.Flags.Add(f)
        f = New clsFlagVariable
        f.GroupName = rm.GetString("String1160")
        f.Name = rm.GetString("String1164")
        f.ProcessorID = firstflagno
        firstflagno = firstflagno + 1
        p.Flags.Add(f)
        f = New clsFlagVariable
        f.GroupName = rm.GetString("String1160")
        f.Name = rm.GetString("String1165")
        f.ProcessorID = firstflagno
        firstflagno = firstflagno + 1
        p.Flags.Add(f)

        'Flags for sources
        fg = New clsFlagGroup
        fg.Name = rm.GetString("String1171")
        p.FlagGroups.Add(fg)
        ' One flag per possible source, named with a ":n" suffix. Source buttons and per-source
        ' subpages use the same names later.
        For i = 1 To CInt(numMaximumSources.Value)
            f = New clsFlagVariable
            f.GroupName = rm.GetString("String1171")
            f.Name = rm.GetString("String1169") & ":" & i.ToString
            f.ProcessorID = firstflagno
            firstflagno = firstflagno + 1
            p.Flags.Add(f)
        Next
        f = New clsFlagVariable
        f.GroupName = rm.GetString("String1171")
        f.Name = rm.GetString("String1168")
        f.ProcessorID = firstflagno
        firstflagno = firstflagno + 1
        p.Flags.Add(f)
        ' Creates one flag per zone for the per-zone source subpages, or one shared flag when a
        ' single source subpage is used.
        If chkIndividualZoneSourceSubpages.Checked Then
            For i = 1 To CInt(numMaximumZones.Value)
                f = New clsFlagVariable
                f.GroupName = rm.GetString("String1171")
                f.Name = rm.GetString("String1166") & " " & rm.GetString("String1167") & ":" & i.ToString
                f.ProcessorID = firstflagno
                firstflagno = firstflagno + 1
                p.Flags.Add(f)
            Next
        Else
            f = New clsFlagVariable
            f.GroupName = rm.GetString("String1171")
            f.Name = rm.GetString("String1166")
            f.ProcessorID = firstflagno
            firstflagno = firstflagno + 1
            p.Flags.Add(f)
        End If

        'Flags for zones
        fg = New clsFlagGroup
        fg.Name = rm.GetString("String1167")
        p.FlagGroups.Add(fg)
        ' One flag per possible zone; zone buttons set these, and dependent actions test them.
        For i = 1 To CInt(numMaximumZones.Value)
            f = New clsFlagVariable
            f.GroupName = rm.GetString("String1167")
            f.Name = rm.GetString("String1167") & ":" & i.ToString
            f.ProcessorID = firstflagno
            firstflagno = firstflagno + 1
            p.Flags.Add(f)
        Next

        ' An optional group per zone holding one flag per source, so each zone keeps its own
        ' selected source.
        If chkCreateZoneSourceFlags.Checked Then
            For i = 1 To CInt(numMaximumZones.Value)
                fg = New clsFlagGroup
                fg.Name = rm.GetString("String1167") & ":" & i.ToString & " " & rm.GetString("String1169")
                p.FlagGroups.Add(fg)
                For j = 1 To CInt(numMaximumSources.Value)
                    f = New clsFlagVariable
                    f.GroupName = rm.GetString("String1167") & ":" & i.ToString & " " & rm.GetString("String1169")
                    f.Name = rm.GetString("String1167") & ":" & i.ToString & " " & rm.GetString("String1169") & ":" & j.ToString
                    f.ProcessorID = firstflagno
                    If chkIndividualZoneSourceSubpages.Checked Then
                        ' Marked as linked only when each zone has its own source subpage.
                        f.ProcessorLink = True
                    End If
                    firstflagno = firstflagno + 1
                    p.Flags.Add(f)
                Next
            Next
        End If

        'Create the main page
        mainpa = New clsPage
        ' The main page gets the device backgrounds and holds every subpage reference.
        mainpa.Name = rm.GetString("String1158")
        'Copy the background device images to the project folder
        IO.File.Copy(HOME_DIR & t.MainPageLandscapeBackground, p.Filename & "_Files\" & IO.Path.GetFileName(HOME_DIR & t.MainPageLandscapeBackground), True)
        IO.File.Copy(HOME_DIR & t.MainPagePortraitBackground, p.Filename & "_Files\" & IO.Path.GetFileName(HOME_DIR & t.MainPagePortraitBackground), True)
        ' Background files are copied without an existence check, so a missing one throws.
        mainpa.Landscape_Image_Filename = IO.Path.GetFileName(HOME_DIR & t.MainPageLandscapeBackground)
        mainpa.Portrait_Image_Filename = IO.Path.GetFileName(HOME_DIR & t.MainPagePortraitBackground)

        ' At page load, the main page turns on the flag used as the zone subpage's display flag,
        ' so zone selection is shown first.
        a = New clsAction
        a.ActionClassType = ActionClassTypes.PageLoad
        a.Type = ActionTypes.SendVirtualCommand
        a.CommandType = ActionCommandTypes.Normal
        a.Command = "ON"
        a.Target = rm.GetString("String1168")
        a.Delay = 1.0#
        mainpa.StartupActions.Add(a)

        'Add the zone subpage to the main page
        subpa = AddWizardSubPage(t.ZoneSubpage, p.Filename, rm.GetString("String1167"))
        ' Buttons are laid out for the current zone count only; flags were made for the maximum.
        WizardAddButtonsToSubpage(subpa, t.ZoneSubpage, CInt(numCurrentZones.Value), _
                                            p.Filename, "Please Select Zone")

        p.Pages.Add(subpa)
        ' The zone subpage is shown while that flag is on.
        WizardAddSubpageReferenceToMainPage(mainpa, t.ZoneSubpage, rm.GetString("String1167"), rm.GetString("String1168"))

        ' Each zone button exclusively turns on its zone flag and shows it as selected, so one
        ' zone stays highlighted.
        For i = 1 To CInt(numCurrentZones.Value)
            'Add a short duration flag action to set the displayed subpage
            a = New clsAction
            a.ActionClassType = ActionClassTypes.Release
            a.Type = ActionTypes.SendVirtualCommand
            a.CommandType = ActionCommandTypes.Normal
            a.CommandName = "Exclusively ON"
            a.Target = rm.GetString("String1167") & ":" & i.ToString

            a.Delay = 0.0#
            ' Button i sits at index i - 1 because buttons are added before the heading label.
            po = subpa.Objects(i - 1)
            po.Actions(0).Add(a)
            po.SelectedFlag = rm.GetString("String1167") & ":" & i.ToString
        Next

        pf = New clsPageFolder
        pf.Name = rm.GetString("String1170")
        p.PageFolders.Add(pf)
        ' One empty subpage per possible source, sized from the zone layout. Each is shown by its
        ' matching source flag and filed in the new folder.
        For i = 1 To CInt(numMaximumSources.Value)
            'Add the selected source subpage
            subpa = AddWizardSubPage(t.ZoneSubpage, p.Filename, rm.GetString("String1169") & ":" & i.ToString)
            subpa.PageFolder = rm.GetString("String1170")
            p.Pages.Add(subpa)
            WizardAddSubpageReferenceToMainPage(mainpa, t.ZoneSubpage, rm.GetString("String1169") & ":" & i.ToString, rm.GetString("String1169") & ":" & i.ToString)
        Next

        ' Per-zone mode builds one source-selection subpage per possible zone; the other branch
        ' builds one shared subpage.
        If chkIndividualZoneSourceSubpages.Checked Then
            pf = New clsPageFolder
            pf.Name = rm.GetString("String1166")
            p.PageFolders.Add(pf)
            For i = 1 To CInt(numMaximumZones.Value)
                subpa = AddWizardSubPage(t.SourceSubpage, p.Filename, rm.GetString("String1166") & " " & rm.GetString("String1167") & ":" & i.ToString)
                subpa.PageFolder = rm.GetString("String1166")
                WizardAddButtonsToSubpage(subpa, t.SourceSubpage, CInt(numCurrentSources.Value), p.Filename, "Please Select Source")
                p.Pages.Add(subpa)
                WizardAddSubpageReferenceToMainPage(mainpa, t.SourceSubpage, rm.GetString("String1166") & " " & rm.GetString("String1167") & ":" & i.ToString, rm.GetString("String1166") & " " & rm.GetString("String1167") & ":" & i.ToString)
                ' Each source button routes source j to zone i. It then shows source subpage j
                ' and, if zone-source flags exist, records the choice for this zone.
                For j = 1 To CInt(numCurrentSources.Value)
                    po = subpa.Objects(j - 1)
                    If chkCreateZoneSourceFlags.Checked Then
                        po.SelectedFlag = rm.GetString("String1167") & ":" & i.ToString & " " & rm.GetString("String1169") & ":" & j.ToString
                    End If

                    ' A matching device command is added only when the picked folder has one for
                    ' this source and zone.
                    vc = GetMatrixCommand(j, i)
                    If Not vc Is Nothing Then
                        po.Actions(0).Add(vc)
                    End If

                    'Add a short duration flag action to set the displayed subpage
                    a = New clsAction
                    a.ActionClassType = ActionClassTypes.Release
                    a.Type = ActionTypes.SendVirtualCommand
                    a.CommandType = ActionCommandTypes.Normal
                    a.CommandName = "Exclusively ON"
                    a.Target = rm.GetString("String1169") & ":" & j.ToString

                    a.Delay = 0.0#
                    po.Actions(0).Add(a)

                    'And if there is a source flag for each zone then set it exclusively
                    If chkCreateZoneSourceFlags.Checked Then
                        a = New clsAction
                        a.ActionClassType = ActionClassTypes.Release
                        a.Type = ActionTypes.SendVirtualCommand
                        a.CommandType = ActionCommandTypes.Normal
                        a.CommandName = "Exclusively ON"
                        a.Target = rm.GetString("String1167") & ":" & i.ToString & " " & rm.GetString("String1169") & ":" & j.ToString

                        a.Delay = 0.0#
                        po.Actions(0).Add(a)
                    End If

                Next
            Next
        Else
            ' Shared mode uses one source subpage, so each button's zone-specific actions depend
            ' on which zone flag is on.
            subpa = AddWizardSubPage(t.SourceSubpage, p.Filename, rm.GetString("String1166"))
            WizardAddButtonsToSubpage(subpa, t.SourceSubpage, CInt(numCurrentSources.Value), p.Filename, "Please Select Source")
            p.Pages.Add(subpa)
            WizardAddSubpageReferenceToMainPage(mainpa, t.SourceSubpage, rm.GetString("String1166"), rm.GetString("String1166"))
            For j = 1 To CInt(numCurrentSources.Value)
                po = subpa.Objects(j - 1)
                po.SelectedFlag = rm.GetString("String1169") & ":" & j.ToString
                'Add a short duration flag action to set the selected source
                For i = 1 To CInt(numMaximumZones.Value)
                    If chkCreateZoneSourceFlags.Checked Then
                        a = New clsAction
                        a.ActionClassType = ActionClassTypes.Release
                        a.Type = ActionTypes.SendVirtualCommand
                        a.CommandType = ActionCommandTypes.Normal
                        a.CommandName = "Exclusively ON"
                        a.Target = rm.GetString("String1167") & ":" & i.ToString & " " & rm.GetString("String1169") & ":" & j.ToString

                        a.DependantFlagValue = True
                        a.DependantFlag = rm.GetString("String1167") & ":" & i.ToString
                        a.Delay = 0.0#
                        po.Actions(0).Add(a)
                    End If

                    vc = GetMatrixCommand(j, i)
                    If Not vc Is Nothing Then
                        ' The returned action is fresh for each call, so setting its dependency
                        ' here affects only this zone.
                        vc.DependantFlagValue = True
                        vc.DependantFlag = rm.GetString("String1167") & ":" & i.ToString
                        po.Actions(0).Add(vc)
                    End If
                Next

                'Add a short duration flag action to set the selected source
                a = New clsAction
                a.ActionClassType = ActionClassTypes.Release
                a.Type = ActionTypes.SendVirtualCommand
                a.CommandType = ActionCommandTypes.Normal
                a.CommandName = "Exclusively ON"
                a.Target = rm.GetString("String1169") & ":" & j.ToString

                a.Delay = 0.0#
                po.Actions(0).Add(a)
            Next
        End If


        'Add the main page to the project
        p.Pages.Add(mainpa)

        'Create the menu page
        subpa = AddWizardSubPage(t.MenuSubpage, p.Filename, "Menu")
        ' The menu gets four buttons, one per menu image, and no heading because the title is "".
        WizardAddButtonsToSubpage(subpa, t.MenuSubpage, 4, p.Filename, "")
        ' The first menu button shows the zone subpage and turns on the first standard flag, which
        ' it also uses for its highlight.
        po = subpa.Objects(0)

        a = New clsAction
        a.ActionClassType = ActionClassTypes.Release
        a.Type = ActionTypes.SendVirtualCommand
        a.CommandType = ActionCommandTypes.Normal
        a.CommandName = "Exclusively ON"
        a.Target = rm.GetString("String1168")

        a.Delay = 0.0#
        po.Actions(0).Add(a)
        a = New clsAction
        a.ActionClassType = ActionClassTypes.Release
        a.Type = ActionTypes.SendVirtualCommand
        a.CommandType = ActionCommandTypes.Normal
        a.CommandName = "Exclusively ON"
        a.Target = rm.GetString("String1161")

        a.Delay = 0.0#
        po.Actions(0).Add(a)

        po.SelectedFlag = rm.GetString("String1161")

        ' The second menu button turns on the second standard flag and shows source selection for
        ' the current zone.
        po = subpa.Objects(1)

        a = New clsAction
        a.ActionClassType = ActionClassTypes.Release
        a.Type = ActionTypes.SendVirtualCommand
        a.CommandType = ActionCommandTypes.Normal
        a.CommandName = "Exclusively ON"
        a.Target = rm.GetString("String1162")

        a.Delay = 0.0#
        po.Actions(0).Add(a)

        ' In per-zone mode it shows the source subpage of whichever zone flag is on; otherwise it
        ' shows the shared one.
        If chkIndividualZoneSourceSubpages.Checked Then
            For i = 1 To CInt(numMaximumZones.Value)
                'Add a short duration flag action to set the displayed subpage
                a = New clsAction
                a.ActionClassType = ActionClassTypes.Release
                a.Type = ActionTypes.SendVirtualCommand
                a.CommandType = ActionCommandTypes.Normal
                a.CommandName = "Exclusively ON"
                a.Target = rm.GetString("String1166") & " " & rm.GetString("String1167") & ":" & i.ToString

                a.DependantFlagValue = True
                a.DependantFlag = rm.GetString("String1167") & ":" & i.ToString
                a.Delay = 0.0#
                po.Actions(0).Add(a)
            Next
        Else
            'Add a short duration flag action to set the displayed subpage
            a = New clsAction
            a.ActionClassType = ActionClassTypes.Release
            a.Type = ActionTypes.SendVirtualCommand
            a.CommandType = ActionCommandTypes.Normal
            a.CommandName = "Exclusively ON"
            a.Target = rm.GetString("String1166")

            a.Delay = 0.0#
            po.Actions(0).Add(a)
        End If
        po.SelectedFlag = rm.GetString("String1162")

        p.Pages.Add(subpa)
        ' The menu reference has no display flag, and the two remaining menu buttons get no
        ' actions.
        WizardAddSubpageReferenceToMainPage(mainpa, t.MenuSubpage, "Menu", "")
    End Sub

    ''' <summary>
    ''' Builds a command name by putting Source in place of [INPUT] and Zone in place of [ZONE] in
    ''' the pattern box. For example, "Out[ZONE] In[INPUT]" with source 3 and zone 2 gives "Out2
    ''' In3". It then searches non-deleted devices named RetDevice for a command with that exact
    ''' name in folder RetFolder. It returns a release action that sends that command, or Nothing
    ''' when none matches.
    ''' </summary>
    Public Function GetMatrixCommand(ByVal Source As Integer, ByVal Zone As Integer) As clsAction
        Dim found As Boolean = False
        Dim result As clsAction = Nothing
        Dim cc As clsCommand
        Dim sCommand As String = ""
        Dim d As clsDevice

        For Each d In p.Devices
            If d.Name = RetDevice And d.Deleted = False Then
                For Each cc In d.Commands
                    If cc.Group = RetFolder Then
                        found = False
                        Dim newcommandname As String = txtCommandPattern.Text.Replace("[INPUT]", Source.ToString)
                        newcommandname = newcommandname.Replace("[ZONE]", Zone.ToString)
                        If newcommandname = cc.Name Then
                            found = True
                            sCommand = cc.Name
                            Exit For
                        End If
                    End If
                Next
                ' The search stops at the first device that has a match.
                If found Then
                    Exit For
                End If
            End If
        Next

        ' An empty command name means no match, so the caller gets Nothing.
        If sCommand <> "" Then
            result = New clsAction
            result.ActionClassType = ActionClassTypes.Release
            result.Type = ActionTypes.SendCommand
            result.CommandType = ActionCommandTypes.Normal
            result.CommandName = sCommand
            result.Target = RetDevice

            result.Delay = 0.0#
        End If
        Return result
    End Function

    Private Sub frmUIWizard_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Clears the undo history, localises the captions and closes with an error when no template
    ''' graphics are installed.
    ''' </summary>
    Private Sub frmUIWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Undo.Clear()
        SetFormLanguage()
        CheckTemplatesAvailable()
        If cboTemplate.Items.Count = 0 Then
            MessageBox.Show(rm.GetString("String1159"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lists the single built-in template only when two of its files exist under HOME_DIR, and
    ''' selects it.
    ''' </summary>
    Public Sub CheckTemplatesAvailable()
        If IO.File.Exists(HOME_DIR & "Background Images\blue-tunnel-landscape-main-S1.dci") And _
            IO.File.Exists(HOME_DIR & "Images\Pro Set 1\logo\Jalnero-logo-dark-portrait(400x200).png") Then
            cboTemplate.Items.Add("Pro Set 1 Graphics - 1024 x 768")
        End If
        If cboTemplate.Items.Count > 0 Then
            cboTemplate.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The form closes whether the build ran or the confirmation was declined.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        CreateWizardProject()
        Me.Close()
    End Sub

    Private FirstTime As Boolean = True
    ''' <summary>
    ''' Device name and command folder from the picker, used by GetMatrixCommand to find routing
    ''' commands.
    ''' </summary>
    Private RetDevice As String
    Private RetFolder As String
    Private commandArray As New ArrayList

    ''' <summary>
    ''' The next four handlers keep the current count at or below the maximum. Raising the current
    ''' count lifts the maximum, for example current 6 with maximum 4 sets the maximum to 6, and
    ''' lowering the maximum pulls the current count down. The chained ValueChanged event then finds
    ''' nothing to change.
    ''' </summary>
    Private Sub numCurrentZones_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numCurrentZones.ValueChanged
        If numCurrentZones.Value > numMaximumZones.Value Then
            numMaximumZones.Value = numCurrentZones.Value
        End If
    End Sub
    Private Sub numCurrentSources_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numCurrentSources.ValueChanged
        If numCurrentSources.Value > numMaximumSources.Value Then
            numMaximumSources.Value = numCurrentSources.Value
        End If
    End Sub
    Private Sub numMaximumSources_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numMaximumSources.ValueChanged
        If numMaximumSources.Value < numCurrentSources.Value Then
            numCurrentSources.Value = numMaximumSources.Value
        End If
    End Sub
    Private Sub numMaximumZones_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numMaximumZones.ValueChanged
        If numMaximumZones.Value < numCurrentZones.Value Then
            numCurrentZones.Value = numMaximumZones.Value
        End If
    End Sub
    ''' <summary>
    ''' Opens the picker for a device and a command folder and stores both choices. When both are
    ''' filled, it guesses a command pattern from that device's commands.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim t As New frmSelectDeviceCommandFolder

        t.p = p
        t.ShowAdvancedOptions = False
        t.ShowDialog()
        RetDevice = t.ReturnDeviceName
        RetFolder = t.ReturnCommandFolder
        t.Dispose()

        ' If either choice is empty, the label goes back to its prompt and the pattern box keeps
        ' its text.
        If RetDevice = "" Or RetFolder = "" Then
            Label7.Text = rm.GetString("String1154")
        Else
            Label7.Text = RetDevice & " : " & RetFolder

            'Try and detect the command pattern
            txtCommandPattern.Text = ""
            commandArray = Nothing
            For Each t1 As clsDevice In p.Devices
                If t1.Name = RetDevice Then
                    commandArray = t1.Commands
                    ' The pattern comes from the device's second command, with every "1" replaced
                    ' by [ZONE] and every "2" replaced by [INPUT]. For example, "Out1 In2" becomes
                    ' "Out[ZONE] In[INPUT]". A device with one command leaves the box empty, and
                    ' when several devices share the name the last one wins.
                    If commandArray.Count > 1 Then
                        txtCommandPattern.Text = commandArray(1).name
                        txtCommandPattern.Text = txtCommandPattern.Text.Replace("1", "[ZONE]")
                        txtCommandPattern.Text = txtCommandPattern.Text.Replace("2", "[INPUT]")
                    End If
                End If
            Next

        End If
    End Sub
End Class
