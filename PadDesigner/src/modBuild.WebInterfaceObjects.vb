' Builds the HTML fragments for one page of the web interface by filling template files from
' PROGRAM_DIR\WebInterface\elements with values from that page's objects. Each Generate function
' reads one template, walks the page objects of one type that are visible in landscape, appends a
' copy of the template for each, and replaces its ~[name]~ placeholders. The ArrayLists tempFlags,
' templabels, tempNumbers, tempcolors and tempfonts are passed in by the caller and handed to the
' lookup helpers that turn flag, label, number, colour and font references into the values written
' into the markup. Button markup also embeds the action text built by
' GenerateWebInterfaceButtonActions. Image file names are mapped to PNG names, and
' GetWebInterfaceImageFileStream returns an image's data as a stream sized from where the project
' uses it.
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization
Imports System.IO
Imports System.Reflection.Emit

Partial Module modBuild

#Region "Web Interface Files"
    ''' <summary>
    ''' Builds the action text for one button by joining the output of AddWebInterfaceAction for
    ''' every action in slots 0 to 7. A group action (target "Group:&lt;name&gt;", or command
    ''' "Exclusively ON") is expanded into one action for each project flag in that group. The
    ''' result is placed into the button template's ~[actions]~ placeholder, and it is an empty
    ''' string when the button has no actions.
    ''' </summary>
    Public Function GenerateWebInterfaceButtonActions(ByRef pa_o As clsPageObject, ByRef tempFlags As ArrayList, ByRef templabels As ArrayList, ByVal tempNumbers As ArrayList, ByRef p As clsProject)
        Dim aAction As clsAction
        Dim theGroup As String
        Dim t As String = ""
        Dim t2 As String = ""

        ' The slots are walked in index order, and t2 accumulates across all slots and actions, so
        ' the emitted order follows the slot order and then the order of actions within each slot.
        For aa As Integer = 0 To 7
            For Each aAction In pa_o.Actions(aa)
                '''''This logic also needs to be incorperated in the button.html file
                If aAction.Type = ActionTypes.SendVirtualCommand And (aAction.Target.IndexOf("Group:") = 0 Or aAction.CommandName = "Exclusively ON") Then 'Group Press Action
                    ' IndexOf = 0 means the target starts with "Group:". In that case the target
                    ' names the group directly. Otherwise this is "Exclusively ON" on a single
                    ' flag, and the group comes from that flag.
                    If aAction.Target.IndexOf("Group:") = 0 Then
                        ' Drops the six characters of "Group:", so "Group:Lights" gives "Lights".
                        theGroup = aAction.Target.Substring(6)
                    Else
                        ' Looks up the flag by name and takes its GroupName, so "Exclusively ON"
                        ' targeting flag B acts on every flag that shares B's group.
                        theGroup = GetFlagFromName(aAction.Target, p).GroupName
                    End If

                    ' One copy is made per group action and then reused for each flag in the
                    ' group. Only Target, and for exclusive actions CommandName, change between
                    ' iterations, so every other setting is the original action's. For a plain
                    ' group action the original command is sent to every member.
                    Dim test As clsAction = aAction.Copy(True)
                    t = ""
                    For Each theFlag In p.Flags
                        If theFlag.GroupName = theGroup Then
                            test.Target = theFlag.Name
                            ' With "Exclusively ON", the flag the action targets is turned ON and
                            ' every other group member is turned OFF. Example: group flags A, B
                            ' and C with a target of B give A OFF, B ON and C OFF.
                            If aAction.CommandName = "Exclusively ON" Then
                                If test.Target = aAction.Target Then
                                    test.CommandName = "ON"
                                Else
                                    test.CommandName = "OFF"

                                End If
                            End If
                            ' The action for the flag equal to the action's DependantFlag is not
                            ' appended in group order. Its text is held in t and added after the
                            ' rest of the group's actions.
                            If test.Target = test.DependantFlag Then
                                t = AddWebInterfaceAction(test, p, tempFlags, templabels, tempNumbers, False)
                            Else
                                t2 = t2 + AddWebInterfaceAction(test, p, tempFlags, templabels, tempNumbers, False)
                            End If
                        End If
                    Next

                    ' Appends the held-back DependantFlag action after the other group members.
                    ' Because t is reset before each group, no text carries over to a later group
                    ' action.
                    t2 = t2 + t

                Else
                    ' Any action that is not a group action is emitted unchanged, once.
                    t2 = t2 + AddWebInterfaceAction(aAction, p, tempFlags, templabels, tempNumbers, False)
                End If
            Next
        Next
        Return t2
    End Function

    ''' <summary>
    ''' Returns the concatenated markup of all landscape-visible buttons on the page, built from
    ''' button.html. Each button gets its position, size, images, colour and font IDs, text,
    ''' alignment, hide/show animation values and action text.
    ''' </summary>
    Function GenerateWebInterfaceButtons(ByRef pa As clsPage, ByRef tempFlags As ArrayList, ByRef tempcolors As ArrayList, ByRef templabels As ArrayList, ByVal tempNumbers As ArrayList, ByRef tempfonts As ArrayList, ByRef p As clsProject)
        Dim buffer As String = ""
        Dim buffer_button As String = ""
        ' The template is read once per call, and File.ReadAllText throws if the file is missing,
        ' which aborts the whole page build.
        buffer_button = IO.File.ReadAllText(PROGRAM_DIR + "WebInterface\elements\button.html")
        For Each obj As clsPageObject In pa.Objects
            If obj.ObjectType = PageObjectType.Object_Button And obj.LandscapeVisible = True Then
                ' A fresh copy of the template is appended with its first placeholder already
                ' filled, and every later Replace runs over the whole buffer. Earlier buttons'
                ' placeholders are already gone, so only the new copy is affected. For this to
                ' hold, every placeholder in the new copy must be filled before the next button is
                ' appended; otherwise the next button's values would fill it too.
                buffer = buffer + buffer_button.Replace("~[vdisplayjoin]~", ReturnWebInterfaceFlag(tempFlags, obj.DisplayFlag))
                buffer = buffer.Replace("~[vjoin]~", ReturnWebInterfaceFlag(tempFlags, obj.SelectedFlag))
                ' The label named by TextLabelVariable is resolved through GetLabelFromName and
                ' then to its entry in templabels.
                buffer = buffer.Replace("~[vserialjoin]~", ReturnWebInterfaceLabel(templabels, GetLabelFromName(obj.TextLabelVariable, p)).ToString)
                buffer = buffer.Replace("~[x]~", obj.Landscape_X.ToString)
                buffer = buffer.Replace("~[y]~", obj.Landscape_Y.ToString)

                ''''hidden objects animations''''''''
                If obj.DisplayFlag = "" Or obj.DisplayFlag = "None" Or obj.DisplayFlag = "Always Visible" Then
                    ' A button with no display flag, "None" or "Always Visible" never hides. Its
                    ' off position equals its on position and all animation values are 0.
                    buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                    buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                    buffer = buffer.Replace("~[doesAnimate]~", "0")
                    buffer = buffer.Replace("~[doesAnimateOff]~", "0")
                    buffer = buffer.Replace("~[hideSpeed]~", "0")
                Else
                    ' A button controlled by a flag animates. The off position is the on position
                    ' shifted by a project dimension in the direction of the transition.
                    buffer = buffer.Replace("~[doesAnimate]~", "1")
                    ' Transition 4 uses a hide speed of 0. Every other transition uses 2000.
                    If obj.DisplayTransition = 4 Then
                        buffer = buffer.Replace("~[hideSpeed]~", "0")
                    Else
                        buffer = buffer.Replace("~[hideSpeed]~", "2000")
                    End If
                    If obj.DisplayTransitionFadeOut = True Then
                        buffer = buffer.Replace("~[doesAnimateOff]~", "1")
                    Else
                        buffer = buffer.Replace("~[doesAnimateOff]~", "0")
                    End If

                    ' Example: with Landscape_Y = 100 and p.Width = 1024, transition 0 gives offY
                    ' 1124 and transition 1 gives offY -924. Transitions 2 and 3 shift X by
                    ' p.Height instead.
                    Select Case obj.DisplayTransition
                        Case 0 'Top to Bottom
                            buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                            buffer = buffer.Replace("~[offY]~", (obj.Landscape_Y + p.Width).ToString)
                        Case 1 'Bottom to Top
                            buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                            buffer = buffer.Replace("~[offY]~", (obj.Landscape_Y - p.Width).ToString)
                        Case 2 'Right to Left
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X - p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                        Case 3 'Left to Right
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X + p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                        Case 4 ' fade out
                            ' Transition 4 uses the same off position as transition 2, X minus
                            ' p.Height.
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X - p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)

                    End Select
                End If

                buffer = buffer.Replace("~[height]~", obj.Height.ToString)
                buffer = buffer.Replace("~[width]~", obj.Width.ToString)
                ' Both the normal and the selected image names pass through
                ' ReturnWebInterfaceImageNameWithoutEncryption, so the markup refers to the PNG
                ' name.
                buffer = buffer.Replace("~[image]~", ReturnWebInterfaceImageNameWithoutEncryption(obj.Image_Filename))
                buffer = buffer.Replace("~[image_a]~", ReturnWebInterfaceImageNameWithoutEncryption(obj.SelectedImage_Filename))

                ' The number returned by AddColor and AddFont for this button's colour and font is
                ' written as the ID, using the shared tempcolors and tempfonts lists.
                buffer = buffer.Replace("~[colorID]~", (AddColor(tempcolors, obj.TextColor).ToString))
                buffer = buffer.Replace("~[fontID]~", (AddFont(tempfonts, obj.FontName, obj.TextFont, obj.TextSize).ToString))
                If obj.PushHighlight = True Then
                    buffer = buffer.Replace("~[pushhighlight]~", "1")
                Else
                    buffer = buffer.Replace("~[pushhighlight]~", "0")
                End If

                ' An autosized button gets no extra class. Otherwise the class
                ' "background-stretch" is inserted.
                If obj.Autosize = True Then
                    buffer = buffer.Replace("~[stretch]~", "")
                Else
                    buffer = buffer.Replace("~[stretch]~", "background-stretch")
                End If

                buffer = buffer.Replace("~[title]~", obj.TextLabel)
                buffer = buffer.Replace("~[title_a]~", obj.SelectedText)
                ' Only the center, left and right alignments are mapped to CSS text-align values.
                Select Case obj.TextAlignment
                    Case PageObjectAlignment.Align_Center
                        buffer = buffer.Replace("~[textAlign]~", "center")
                    Case PageObjectAlignment.Align_Left
                        buffer = buffer.Replace("~[textAlign]~", "left")
                    Case PageObjectAlignment.Align_Right
                        buffer = buffer.Replace("~[textAlign]~", "right")
                End Select


                ' The action text is built per button from the same shared lists and inserted
                ' last.
                buffer = buffer.Replace("~[actions]~", GenerateWebInterfaceButtonActions(obj, tempFlags, templabels, tempNumbers, p))
            End If
        Next
        Return buffer
    End Function

    ''' <summary>
    ''' Returns the markup for all landscape-visible gauges on the page, built from gauge.html. It
    ''' uses the same append-then-replace pattern and hide/show animation values as buttons, and
    ''' adds orientation, the bound number and an image flip setting.
    ''' </summary>
    Function GenerateWebInterfaceGauges(ByRef pa As clsPage, ByRef tempFlags As ArrayList, ByVal tempNumbers As ArrayList, ByRef p As clsProject)
        Dim buffer As String = ""
        Dim buffer_gauge As String = ""
        buffer_gauge = IO.File.ReadAllText(PROGRAM_DIR + "WebInterface\elements\gauge.html")
        For Each obj As clsPageObject In pa.Objects
            If obj.ObjectType = PageObjectType.Object_Gauge And obj.LandscapeVisible = True Then
                ' As with buttons, each gauge's copy must have all placeholders filled here,
                ' before the next copy is appended and the whole buffer is replaced again.
                buffer = buffer + buffer_gauge.Replace("~[vdisplayjoin]~", ReturnWebInterfaceFlag(tempFlags, obj.DisplayFlag))
                buffer = buffer.Replace("~[x]~", obj.Landscape_X.ToString)
                buffer = buffer.Replace("~[y]~", obj.Landscape_Y.ToString)
                buffer = buffer.Replace("~[height]~", obj.Height.ToString)
                buffer = buffer.Replace("~[width]~", obj.Width.ToString)

                ''''hidden objects animations''''''''
                If obj.DisplayFlag = "" Or obj.DisplayFlag = "None" Or obj.DisplayFlag = "Always Visible" Then
                    ' Same static case as buttons: no display flag means no animation and an off
                    ' position equal to the on position.
                    buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                    buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                    buffer = buffer.Replace("~[doesAnimate]~", "0")
                    buffer = buffer.Replace("~[doesAnimateOff]~", "0")
                    buffer = buffer.Replace("~[hideSpeed]~", "0")
                Else
                    ' Same animated case as buttons: hide speed 0 for transition 4 and 2000
                    ' otherwise.
                    buffer = buffer.Replace("~[doesAnimate]~", "1")
                    If obj.DisplayTransition = 4 Then
                        buffer = buffer.Replace("~[hideSpeed]~", "0")
                    Else
                        buffer = buffer.Replace("~[hideSpeed]~", "2000")
                    End If
                    If obj.DisplayTransitionFadeOut = True Then
                        buffer = buffer.Replace("~[doesAnimateOff]~", "1")
                    Else
                        buffer = buffer.Replace("~[doesAnimateOff]~", "0")
                    End If

                    ' Off-position offsets match the button code: Y shifts by p.Width for
                    ' transitions 0 and 1, and X shifts by p.Height for transitions 2, 3 and 4.
                    Select Case obj.DisplayTransition
                        Case 0 'Top to Bottom
                            buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                            buffer = buffer.Replace("~[offY]~", (obj.Landscape_Y + p.Width).ToString)
                        Case 1 'Bottom to Top
                            buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                            buffer = buffer.Replace("~[offY]~", (obj.Landscape_Y - p.Width).ToString)
                        Case 2 'Right to Left
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X - p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                        Case 3 'Left to Right
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X + p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                        Case 4 ' fade out
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X - p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)

                    End Select
                End If

                buffer = buffer.Replace("~[image]~", ReturnWebInterfaceImageNameWithoutEncryption(obj.Image_Filename))
                ' The gauge template's selected-image placeholder is spelled with a hyphen, unlike
                ' the button's ~[image_a]~, so the two blocks are not interchangeable.
                buffer = buffer.Replace("~[image-a]~", ReturnWebInterfaceImageNameWithoutEncryption(obj.SelectedImage_Filename))
                ' The literal placeholder text "~[horizontal|vertical]~" is replaced by whichever
                ' word applies.
                If obj.HorizontalGauge Then
                    buffer = buffer.Replace("~[horizontal|vertical]~", "horizontal")
                Else
                    buffer = buffer.Replace("~[horizontal|vertical]~", "vertical")
                End If
                ' The gauge's NumberVariable is resolved against tempNumbers, and the resulting
                ' value is written into the markup.
                buffer = buffer.Replace("~[vnum]~", ReturnWebInterfaceNumber(tempNumbers, obj.NumberVariable).ToString)
                ' The ~[true]~ placeholder receives the lowercase text "true" or "false" from
                ' FlipImageVertically.
                If obj.FlipImageVertically = True Then
                    buffer = buffer.Replace("~[true]~", "true")
                Else
                    buffer = buffer.Replace("~[true]~", "false")
                End If


            End If
        Next
        Return buffer
    End Function

    ''' <summary>
    ''' Returns iframe markup for all landscape-visible web views on the page, built from
    ''' iframe.html. Each view's URL comes from either a label default or a fixed address.
    ''' </summary>
    Function GenerateWebInterfaceWebViews(ByRef pa As clsPage, ByRef tempFlags As ArrayList, ByRef p As clsProject)
        Dim buffer As String = ""
        Dim buffer_view As String = ""
        Dim theUrl As String = ""
        buffer_view = IO.File.ReadAllText(PROGRAM_DIR + "WebInterface\elements\iframe.html")
        For Each obj As clsPageObject In pa.Objects
            If obj.ObjectType = PageObjectType.Object_WebView And obj.LandscapeVisible = True Then
                ' When a label variable is chosen, the URL is that label's default value from the
                ' project. With "None", the object's fixed WebViewAddress is used.
                If obj.WebViewLabelVariable <> "None" Then
                    theUrl = GetLabelDefault(obj.WebViewLabelVariable, p)
                Else
                    theUrl = obj.WebViewAddress
                End If

                If theUrl.Contains("://") Then

                Else
                    theUrl = "files\" & theUrl
                End If

                ' The URL is substituted while the copy is appended, and the remaining
                ' placeholders follow over the whole buffer.
                buffer = buffer + buffer_view.Replace("~[url]~", theUrl)
                buffer = buffer.Replace("~[vdisplayjoin]~", ReturnWebInterfaceFlag(tempFlags, obj.DisplayFlag))
                buffer = buffer.Replace("~[x]~", obj.Landscape_X.ToString)
                buffer = buffer.Replace("~[y]~", obj.Landscape_Y.ToString)

                ''''hidden objects animations''''''''
                If obj.DisplayFlag = "" Or obj.DisplayFlag = "None" Or obj.DisplayFlag = "Always Visible" Then
                    ' Same static case as the other elements, with no hiding animation.
                    buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                    buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                    buffer = buffer.Replace("~[doesAnimate]~", "0")
                    buffer = buffer.Replace("~[doesAnimateOff]~", "0")
                    buffer = buffer.Replace("~[hideSpeed]~", "0")
                Else
                    ' Same animated case, with identical hide speed and off-position rules.
                    buffer = buffer.Replace("~[doesAnimate]~", "1")
                    If obj.DisplayTransition = 4 Then
                        buffer = buffer.Replace("~[hideSpeed]~", "0")
                    Else
                        buffer = buffer.Replace("~[hideSpeed]~", "2000")
                    End If
                    If obj.DisplayTransitionFadeOut = True Then
                        buffer = buffer.Replace("~[doesAnimateOff]~", "1")
                    Else
                        buffer = buffer.Replace("~[doesAnimateOff]~", "0")
                    End If

                    Select Case obj.DisplayTransition
                        Case 0 'Top to Bottom
                            buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                            buffer = buffer.Replace("~[offY]~", (obj.Landscape_Y + p.Width).ToString)
                        Case 1 'Bottom to Top
                            buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                            buffer = buffer.Replace("~[offY]~", (obj.Landscape_Y - p.Width).ToString)
                        Case 2 'Right to Left
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X - p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                        Case 3 'Left to Right
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X + p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                        Case 4 ' fade out
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X - p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)

                    End Select
                End If

                ' Web views use the object's own height and width. Sub-pages below use the target
                ' page's size instead.
                buffer = buffer.Replace("~[height]~", obj.Height.ToString)
                buffer = buffer.Replace("~[width]~", obj.Width.ToString)

            End If
        Next
        Return buffer
    End Function

    ''' <summary>
    ''' Returns iframe markup for all landscape-visible sub-page objects, reusing iframe.html and
    ''' pointing each frame at the generated HTML file of the referenced page.
    ''' </summary>
    Function GenerateWebInterfaceSubPages(ByRef pa As clsPage, ByRef tempFlags As ArrayList, ByRef p As clsProject)
        Dim buffer As String = ""
        Dim buffer_view As String = ""
        buffer_view = IO.File.ReadAllText(PROGRAM_DIR + "WebInterface\elements\iframe.html")
        For Each obj As clsPageObject In pa.Objects
            If obj.ObjectType = PageObjectType.Object_SubPage And obj.LandscapeVisible = True Then

                ' The frame source is "page" plus the number from ReturnPageNumberFromName plus
                ' ".html". For example, page number 3 gives "page3.html".
                buffer = buffer + buffer_view.Replace("~[url]~", "page" & ReturnPageNumberFromName(p.Pages, obj.SubpageName).ToString & ".html")
                buffer = buffer.Replace("~[vdisplayjoin]~", ReturnWebInterfaceFlag(tempFlags, obj.DisplayFlag))
                buffer = buffer.Replace("~[x]~", obj.Landscape_X.ToString)
                buffer = buffer.Replace("~[y]~", obj.Landscape_Y.ToString)

                ''''hidden objects animations''''''''
                If obj.DisplayFlag = "" Or obj.DisplayFlag = "None" Or obj.DisplayFlag = "Always Visible" Then
                    ' Same static case: no display flag means no animation.
                    buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                    buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                    buffer = buffer.Replace("~[doesAnimate]~", "0")
                    buffer = buffer.Replace("~[doesAnimateOff]~", "0")
                    buffer = buffer.Replace("~[hideSpeed]~", "0")
                Else
                    ' Same animated case as the other elements.
                    buffer = buffer.Replace("~[doesAnimate]~", "1")
                    If obj.DisplayTransition = 4 Then
                        buffer = buffer.Replace("~[hideSpeed]~", "0")
                    Else
                        buffer = buffer.Replace("~[hideSpeed]~", "2000")
                    End If
                    If obj.DisplayTransitionFadeOut = True Then
                        buffer = buffer.Replace("~[doesAnimateOff]~", "1")
                    Else
                        buffer = buffer.Replace("~[doesAnimateOff]~", "0")
                    End If

                    Select Case obj.DisplayTransition
                        Case 0 'Top to Bottom
                            buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                            buffer = buffer.Replace("~[offY]~", (obj.Landscape_Y + p.Width).ToString)
                        Case 1 'Bottom to Top
                            buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                            buffer = buffer.Replace("~[offY]~", (obj.Landscape_Y - p.Width).ToString)
                        Case 2 'Right to Left
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X - p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                        Case 3 'Left to Right
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X + p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                        Case 4 ' fade out
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X - p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)

                    End Select
                End If

                ' The frame size defaults to the object's own height and width. Here x holds the
                ' height and y holds the width.
                Dim x As Integer = obj.Height
                Dim y As Integer = obj.Width
                For Each i As clsPage In p.Pages
                    ' The first page whose name matches and that is marked as a sub-page sets the
                    ' size. It uses the scrolling landscape size if the page scrolls and the plain
                    ' landscape size otherwise. If no page matches, the object's size stays.
                    If i.Name = obj.SubpageName And i.Subpage = True Then
                        If i.ScrollingSubpage = True Then
                            x = i.ScrollingLandscapeHeight
                            y = i.ScrollingLandscapeWidth
                        Else
                            x = i.LandscapeHeight
                            y = i.LandscapeWidth
                        End If

                        Exit For
                    End If
                Next
                ' x is written as the height and y as the width, matching how they were loaded
                ' above.
                buffer = buffer.Replace("~[height]~", x.ToString)
                buffer = buffer.Replace("~[width]~", y.ToString)

            End If
        Next
        Return buffer
    End Function
    ''' <summary>
    ''' Maps an image file name to the name used in the web interface. Names whose last three
    ''' characters are DCI or DI1 to DI9, in any case, get those characters replaced with PNG. All
    ''' other names are returned unchanged.
    ''' </summary>
    Public Function ReturnWebInterfaceImageNameWithoutEncryption(ByVal theFilename As String) As String
        ' Names shorter than three characters are returned as is, which also keeps Substring from
        ' failing. An empty name therefore stays empty.
        If theFilename.Length < 3 Then Return theFilename
        ' Only the last three characters are compared, without the dot, after upper-casing.
        Select Case theFilename.Substring(theFilename.Length - 3, 3).ToUpper
            Case "DCI", "DI1", "DI2", "DI3", "DI4", "DI5", "DI6", "DI7", "DI8", "DI9"
                ' Example: "logo.di3" becomes "logo.PNG". The new extension is always uppercase.
                Return theFilename.Substring(0, theFilename.Length - 3) & "PNG"
            Case Else
                Return theFilename
        End Select

    End Function
    ''' <summary>
    ''' Returns the markup for all landscape-visible image objects on the page, built from
    ''' images.html. It uses the same placeholder pattern and hide/show animation values as the
    ''' other elements, plus the stretch setting.
    ''' </summary>
    Function GenerateWebInterfaceImages(ByRef pa As clsPage, ByRef tempFlags As ArrayList, ByRef p As clsProject)
        Dim buffer As String = ""
        Dim buffer_image As String = ""
        buffer_image = IO.File.ReadAllText(PROGRAM_DIR + "WebInterface\elements\images.html")
        For Each obj As clsPageObject In pa.Objects
            If obj.ObjectType = PageObjectType.Object_Image And obj.LandscapeVisible = True Then
                ' The image name is substituted while the copy is appended, after mapping to its
                ' PNG name.
                buffer = buffer + buffer_image.Replace("~[image]~", ReturnWebInterfaceImageNameWithoutEncryption(obj.Image_Filename))
                buffer = buffer.Replace("~[vdisplayjoin]~", ReturnWebInterfaceFlag(tempFlags, obj.DisplayFlag))
                buffer = buffer.Replace("~[x]~", obj.Landscape_X.ToString)
                buffer = buffer.Replace("~[y]~", obj.Landscape_Y.ToString)
                buffer = buffer.Replace("~[height]~", obj.Height.ToString)
                buffer = buffer.Replace("~[width]~", obj.Width.ToString)

                ''''hidden objects animations''''''''
                If obj.DisplayFlag = "" Or obj.DisplayFlag = "None" Or obj.DisplayFlag = "Always Visible" Then
                    ' Same static case: no display flag means the off position equals the on
                    ' position.
                    buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                    buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                    buffer = buffer.Replace("~[doesAnimate]~", "0")
                    buffer = buffer.Replace("~[doesAnimateOff]~", "0")
                    buffer = buffer.Replace("~[hideSpeed]~", "0")
                Else
                    ' Same animated case: hide speed 0 only for transition 4.
                    buffer = buffer.Replace("~[doesAnimate]~", "1")
                    If obj.DisplayTransition = 4 Then
                        buffer = buffer.Replace("~[hideSpeed]~", "0")
                    Else
                        buffer = buffer.Replace("~[hideSpeed]~", "2000")
                    End If
                    If obj.DisplayTransitionFadeOut = True Then
                        buffer = buffer.Replace("~[doesAnimateOff]~", "1")
                    Else
                        buffer = buffer.Replace("~[doesAnimateOff]~", "0")
                    End If

                    Select Case obj.DisplayTransition
                        Case 0 'Top to Bottom
                            buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                            buffer = buffer.Replace("~[offY]~", (obj.Landscape_Y + p.Width).ToString)
                        Case 1 'Bottom to Top
                            buffer = buffer.Replace("~[offX]~", obj.Landscape_X.ToString)
                            buffer = buffer.Replace("~[offY]~", (obj.Landscape_Y - p.Width).ToString)
                        Case 2 'Right to Left
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X - p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                        Case 3 'Left to Right
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X + p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)
                        Case 4 ' fade out
                            buffer = buffer.Replace("~[offX]~", (obj.Landscape_X - p.Height).ToString)
                            buffer = buffer.Replace("~[offY]~", obj.Landscape_Y.ToString)

                    End Select
                End If

                ' Same rule as buttons: autosize inserts nothing, and otherwise the class is
                ' "background-stretch".
                If obj.Autosize = True Then
                    buffer = buffer.Replace("~[stretch]~", "")
                Else
                    buffer = buffer.Replace("~[stretch]~", "background-stretch")
                End If

            End If
        Next
        Return buffer
    End Function

    ''' <summary>
    ''' Returns a MemoryStream with the image's data, positioned at 0, or Nothing when there is no
    ''' name, no file, or nothing could be read. The caller receives the stream created here and
    ''' must dispose it.
    ''' </summary>
    Public Function GetWebInterfaceImageFileStream(ByVal TheSourceDir As String, ByVal theImage As String, ByVal p As clsProject) As IO.Stream
        Dim ms As New System.IO.MemoryStream
        Dim theFormat As System.Drawing.Imaging.ImageFormat
        ' Both guards return before any image work. The file path is TheSourceDir and theImage
        ' concatenated directly, so TheSourceDir must already end with a separator.
        If theImage = "" Then Return Nothing
        If IO.File.Exists(TheSourceDir & theImage) = False Then Return Nothing
        Dim x As Integer = 0
        Dim y As Integer = 0
        ' Scans every page to find the largest size the image is used at. A page background
        ' contributes the project size, and an object contributes its own size. x collects p.Width
        ' and object heights, while y collects p.Height and object widths. If the image is not
        ' used anywhere, both stay 0.
        For Each i As clsPage In p.Pages
            If i.Landscape_Image_Filename = theImage Then
                If x < p.Width Then x = p.Width
                If y < p.Height Then y = p.Height
            End If
            For Each o As clsPageObject In i.Objects
                If o.Image_Filename = theImage Then
                    If x < o.Height Then x = o.Height
                    If y < o.Width Then y = o.Width
                End If
            Next
        Next
        ' The first load with size 0, 0 is used only to read the image's original RawFormat, so
        ' the final save keeps that format.
        Dim theImageTemp = Getimage(theImage, TheSourceDir, 0, 0, False, True)
        theFormat = theImageTemp.RawFormat
        Dim TheOrigonalFileInfo As New FileInfo(TheSourceDir & theImage)
        ' The image is then loaded again with the computed x and y. The last argument to Getimage
        ' is True only for files with a .GIF extension, compared case-insensitively.
        If TheOrigonalFileInfo.Extension.ToUpper = ".GIF" Then
            theImageTemp = Getimage(theImage, TheSourceDir, x, y, False, True)
        Else
            theImageTemp = Getimage(theImage, TheSourceDir, x, y, False, False)
        End If
        Dim isError = False
        ' On success the stream is rewound so the caller reads from the start.
        Try
            theImageTemp.Save(ms, theFormat)
            ms.Position = 0
        Catch ex As Exception
            isError = True
        End Try
        ' If saving in the original format throws, the raw file bytes are copied into the stream
        ' instead. A failure there returns Nothing.
        If isError = True Then
            Try
                Using t = New FileStream(TheSourceDir & theImage, FileMode.Open)
                    t.CopyTo(ms)
                End Using
                ms.Position = 0
            Catch ex As Exception
                Return Nothing
            End Try
        End If
        ' Returns the stream filled by either the save or the raw copy.
        Return ms
    End Function
#End Region
End Module
