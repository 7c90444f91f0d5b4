#If Not DEMO Then
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms

Partial Module modBuild

    ''' <summary>
    ''' Both directory arguments are joined to the file name without a separator, so each must
    ''' already end with one. An empty name or a missing source file returns without writing
    ''' anything.
    ''' </summary>
    Sub WriteWebImageToStream(ByVal TheSourceDir As String, ByVal theDestinationDir As String, ByVal theImage As String)               'will copy the image if a png, jpg or bmp, or load and save the image otherwise.
        Dim tmp As Bitmap
        If theImage = "" Then Exit Sub
        If Not File.Exists(TheSourceDir & theImage) Then Exit Sub
        Dim inFile As New FileInfo(TheSourceDir & theImage)
        ' An existing output file of the same name is deleted first, so a stale copy is never left
        ' behind.
        If File.Exists(theDestinationDir & inFile.Name) Then File.Delete(theDestinationDir & inFile.Name)
        Try
            ' The extension is upper-cased first, so ".png" and ".PNG" both take the plain copy
            ' path.
            Select Case inFile.Extension.ToUpper
                Case ".PNG", ".JPG", ".BMP"
                    'simply copy the file.
                    File.Copy(TheSourceDir & theImage, theDestinationDir & inFile.Name, True)
                Case Else 'load the image and save it to the destination.
                    tmp = Getimage(theImage, TheSourceDir, 0, 0, False, True)
                    tmp.Save(theDestinationDir & theImage)
                    tmp.Dispose()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Sub GenerateWebInterfaceFiles(ByVal p As clsProject, d As clsDevice)
        'this sub will loop through the project and define the web files necessary for this project.  It will generate new ones from the templates.
        'css: generate new from template
        '    insert: fonts, page background colours, text colors
        'html: generate a page for each project page, using the template to help design it.
        'create the required folder if it doesnt exist

        'generate the required files.  load them up from the web interface folder and process them.

        Dim StyleSheet As String = "", IndexPage As String = ""
        Dim theColors As ArrayList
        Dim thisItemFlag As clsFlagVariable
        Dim tempflags As ArrayList
        Dim templabels As ArrayList
        Dim tempnumbers As ArrayList
        Dim thisPage As clsPage, thispageobject As clsPageObject
        Dim x As Integer, f As String, s As String, c As Color
        Dim allfonts As New ArrayList, tempfont As clsFont, thisDevice As clsDevice
        Dim tempNum As clsNumberVariable, tempLabel As clsTextVariable

        ' The default font is added before any page fonts, and a fully transparent colour is added
        ' as colour 0. White subpages and standard page backgrounds refer to that colour 0.
        tempfont = New clsFont
        tempfont.Name = "Arial-BoldMT"
        tempfont.Size = "10.0"
        allfonts.Add(tempfont)
        theColors = New ArrayList
        c = Color.FromArgb(0, 0, 0, 0)
        theColors.Add(c)
        tempflags = New ArrayList
        For Each thisItemFlag In p.Flags
            AddFlag(tempflags, thisItemFlag.Name, p.Flags, False)
        Next
        templabels = New ArrayList
        For Each tempLabel In p.Labels
            AddLabel(templabels, tempLabel)
        Next
        tempnumbers = New ArrayList
        For Each tempNum In p.Numbers
            AddNumber(tempnumbers, tempNum)
        Next

        'generate the colors and fonts arrays
        For Each thisPage In p.Pages
            AddColor(theColors, thisPage.Landscape_BackgroundColor)
            AddColor(theColors, thisPage.Portrait_BackgroundColor)
            For Each thispageobject In thisPage.Objects
                AddFont(allfonts, thispageobject.FontName, thispageobject.TextFont, thispageobject.TextSize)
                AddColor(theColors, thispageobject.TextColor)
                AddColor(theColors, thispageobject.TextHighlightColor)
            Next
        Next

        If Not Directory.Exists(p.Filename & "_Files\WebUI") Then Directory.CreateDirectory(p.Filename & "_Files\WebUI")
        'read the styleSheet
        s = File.ReadAllText(PROGRAM_DIR & "WebInterface\generated.css")
        StyleSheet = s.Replace("~[font]~", GenerateWebInterfaceFonts(allfonts))             'rebuild range @fontface
        StyleSheet = StyleSheet.Replace("~[color]~", GenerateWebInterfaceColors(theColors)) 'rebuild range @color
        File.WriteAllText(p.Filename & "_Files\WebUI\generated.css", StyleSheet)

        ' Only non-deleted devices are counted, so f is the 1-based position among them of the
        ' last processor that stores variables. It stays "-1" if there is none.
        x = 1 'devicenumber of the processor, to use in the numbers id section below.
        f = "-1"
        For Each thisDevice In p.Devices
            If Not thisDevice.Deleted Then
                If thisDevice.DeviceType = DeviceTypes.JalneRo_Processor And thisDevice.ProcessorVariableStore Then
                    f = x.ToString
                End If
                x += 1
            End If
        Next

        'read the index page
        s = File.ReadAllText(PROGRAM_DIR & "WebInterface\index.html")
        IndexPage = s.Replace("~[width]~", p.Height.ToString) 'width and height for the 'main page' Note: reversed here because it is landscape page.
        IndexPage = IndexPage.Replace("~[height]~", p.Width.ToString)
        IndexPage = IndexPage.Replace("~[flags]~", GenerateWebInterfaceFlags(p, f))
        IndexPage = IndexPage.Replace("~[labels]~", GenerateWebInterfaceLabels(p, f))
        IndexPage = IndexPage.Replace("~[numbers]~", GenerateWebInterfaceNumbers(p, f, tempflags, templabels, tempnumbers))
        IndexPage = IndexPage.Replace("~[projectLoadActions]~", GenerateWebInterfacePageLoadActions(p.StartupActions, tempflags, templabels, tempnumbers, p, True))
        IndexPage = IndexPage.Replace("\x22", "&#34;") 'replacement of \x22 with the html quote entity
        IndexPage = IndexPage.Replace("\\\\x", "\\x") 'replacement of \\\\x with \\x - corrects an issue where a string contains '\x' combination in escaped characters, but the string begins with '\\'.
        IndexPage = IndexPage.Replace("~[imageCache]~", "") 'no devices to populate the cache with any more.
        ' The page is marked as protected if either the username or the password is non-empty.
        If d.ProcessorWebPassword = "" And d.ProcessorWebUsername = "" Then
            'not password protected.
            IndexPage = IndexPage.Replace("~[ispw]~", "0")
        Else
            'password protected.
            IndexPage = IndexPage.Replace("~[ispw]~", "1")
        End If
        File.WriteAllText(p.Filename & "_Files\WebUI\index.html", IndexPage)
        'back in the pages section of the html template file, we have multiple divs.
        f = ""

        x = 1
        For Each thisPage In p.Pages
            '1 - read the page template file for the starting point in creating this page.
            s = File.ReadAllText(PROGRAM_DIR & "WebInterface\page~[pageID]~.html")
            '2 - add the background image
            If thisPage.Landscape_Image_Filename = "" Then
                f = s.Replace("~[imageName]~", "")
            Else
                f = s.Replace("~[imageName]~", "background-image: url('files/" & ReturnWebInterfaceImageNameWithoutEncryption(thisPage.Landscape_Image_Filename) & "'); ")
            End If
            '3 - add the background color
            If thisPage.Subpage And thisPage.Landscape_BackgroundColor.R = 255 And thisPage.Landscape_BackgroundColor.G = 255 And thisPage.Landscape_BackgroundColor.B = 255 Then
                f = f.Replace("~[colorID]~", "0")
            Else
                'this covers the standard page and subpage colors (colour 0 is both nonsubpage standard page background and subpage in transparent mode)
                f = f.Replace("~[colorID]~", AddColor(theColors, thisPage.Landscape_BackgroundColor).ToString)
            End If
            '4 - replace the page height & width fields 
            If thisPage.Subpage Then
                f = f.Replace("~[pageWidth]~", thisPage.LandscapeWidth.ToString)
                f = f.Replace("~[pageHeight]~", thisPage.LandscapeHeight.ToString)
            Else
                ' Full pages use the project size with width and height swapped, matching the
                ' landscape index page.
                f = f.Replace("~[pageWidth]~", p.Height.ToString)
                f = f.Replace("~[pageHeight]~", p.Width.ToString)
            End If
            '4 - scrolling sp.
            If thisPage.Subpage AndAlso thisPage.ScrollingSubpage Then
                f = f.Replace("~[ssp]~", "1")
                f = f.Replace("~[ssplw]~", thisPage.ScrollingLandscapeWidth.ToString)
                f = f.Replace("~[ssplh]~", thisPage.ScrollingLandscapeHeight.ToString)
                If thisPage.ScrollingPageAtATime Then f = f.Replace("~[sspaat]~", "1")
            End If

            '5 - insert the relevant object html for each object.
            f = f.Replace("~[images]~", GenerateWebInterfaceImages(thisPage, tempflags, p))
            f = f.Replace("~[webviews]~", GenerateWebInterfaceWebViews(thisPage, tempflags, p))
            f = f.Replace("~[labels]~", GenerateWebInterfaceTextObjects(thisPage, tempflags, theColors, templabels, allfonts, p))
            f = f.Replace("~[gauges]~", GenerateWebInterfaceGauges(thisPage, tempflags, tempnumbers, p))
            f = f.Replace("~[buttons]~", GenerateWebInterfaceButtons(thisPage, tempflags, theColors, templabels, tempnumbers, allfonts, p))
            f = f.Replace("~[subpages]~", GenerateWebInterfaceSubPages(thisPage, tempflags, p))
            f = f.Replace("~[pageLoadActions]~", GenerateWebInterfacePageLoadActions(thisPage.StartupActions, tempflags, templabels, tempnumbers, p, False))
            f = f.Replace("\x22", "&#34;") 'replacement of \x22 with the html quote entity
            f = f.Replace("\\\\x", "\\x") 'replacement of \\\\x with \\x - corrects an issue where a string contains '\x' combination in escaped characters, but the string begins with '\\'.
            ' Files are named page1, page2 and so on in p.Pages order, counting subpages too.
            File.WriteAllText(p.Filename & "_Files\WebUI\page" & x.ToString & ".html", f)
            x += 1
        Next
    End Sub

    Function GenerateWebInterfacePageLoadActions(ByRef theActions As ArrayList, ByRef tempflags As ArrayList, ByRef templabels As ArrayList, ByRef tempnumbers As ArrayList, ByRef p As clsProject, ByVal IncludeProjectLoadFlagRequests As Boolean) As String
        Dim thisAction As clsAction, thisGroup As String
        Dim s As String = "", tempAction As clsAction, item As Object, tempGroupAction As String

        thisGroup = ""
        tempGroupAction = ""
        For Each thisAction In theActions
            ' And evaluates both sides, so Target must not be Nothing even when CommandName
            ' decides the match.
            If thisAction.Type = ActionTypes.SendVirtualCommand And (thisAction.Target.IndexOf("Group:") = 0 Or thisAction.CommandName = "Exclusively ON") Then
                'we do not have exclusive ON on the web interface yet,
                'so we need to turn this action into a group action
                If thisAction.Target.IndexOf("Group:") = 0 Then
                    ' This strips the six-character "Group:" prefix, e.g. "Group:Lights" gives
                    ' "Lights".
                    thisGroup = thisAction.Target.Substring(6)
                Else
                    thisGroup = GetFlagFromName(thisAction.Target, p).GroupName
                End If

                ' One copy is reused for every flag in the group, so the original action is never
                ' altered. Each generated entry is built before Target and CommandName change
                ' again.
                tempAction = thisAction.Copy(True)
                tempGroupAction = ""
                For Each item In p.Flags
                    If item.GroupName = thisGroup Then
                        tempAction.Target = item.Name
                        ' For "Exclusively ON" the named flag gets ON and every other flag in its
                        ' group gets OFF. A plain group command keeps its own command name for
                        ' every member.
                        If thisAction.CommandName = "Exclusively ON" Then
                            If tempAction.Target = thisAction.Target Then
                                tempAction.CommandName = "ON"
                            Else
                                tempAction.CommandName = "OFF"
                            End If
                        End If
                        ' The entry for the dependant flag is held back and appended after the
                        ' loop, so it runs after the rest of the group.
                        If tempAction.Target = tempAction.DependantFlag Then
                            'if this action target is also the dependant flag, then we need to ensure that
                            ' it runs last.
                            tempGroupAction = AddWebInterfaceAction(tempAction, p, tempflags, templabels, tempnumbers, False)
                        Else
                            'all the other flags of the group are added straight away.
                            s &= AddWebInterfaceAction(tempAction, p, tempflags, templabels, tempnumbers, False)
                        End If
                    End If
                Next
                s &= tempGroupAction
            Else
                s &= AddWebInterfaceAction(thisAction, p, tempflags, templabels, tempnumbers, False)
            End If
        Next

        ' Only the index page passes True, so the request for every flag's state is made once at
        ' application load, not on each page.
        If IncludeProjectLoadFlagRequests Then
            'we add an action request here which queries all the flags which are inputted into this webinterface.  
            Dim tempaction2 As clsAction
            tempaction2 = New clsAction
            tempaction2.ActionClassType = ActionClassTypes.AppLoad
            tempaction2.Type = ActionTypes.SendCommand
            s &= AddWebInterfaceAction(tempaction2, p, tempflags, templabels, tempnumbers, True)
        End If
        Return s

    End Function

    Public Function SplitFeedbackRequestByChar(ByVal d As clsDevice, ByVal FeedbackRequest As String, ByVal SplitString As String, deviceID As Integer) As String
        'splits the feedback request def by a particular character, and returns a feedback request entry for each part.
        Dim s As String = "", x As Integer, theArray() As String, avgdelay As Double
        ' Empty parts are dropped and the split string is put back on each part, e.g. "A;B;" split
        ' on ";" gives entries "A;" and "B;".
        theArray = FeedbackRequest.Split(SplitString, 9999, StringSplitOptions.RemoveEmptyEntries)
        avgdelay = d.FeedbackRequestRepeatInterval / theArray.Count
        For x = 0 To theArray.Count - 1
            ' Every part starts at once and repeats at the device's full interval, not a share of
            ' it.
            s &= "<dr id=""" & deviceID.ToString & """ cmd=""" & theArray(x) & SplitString & """ initialdelay=""0"" repeatdelay=""" & d.FeedbackRequestRepeatInterval.ToString & """ />"
        Next
        Return s
    End Function


End Module
#End If
