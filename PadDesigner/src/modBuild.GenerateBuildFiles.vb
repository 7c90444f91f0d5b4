Imports System.IO

Partial Module modBuild
    ''' <summary>
    ''' Builds the project XML, saves it encrypted as &lt;Filename&gt;_Files\&lt;Name&gt;.dc7,
    ''' and returns it uppercased. The saved files keep their original case. It returns
    ''' "GRAPHICSERROR" instead when an image needs a graphics set that is not unlocked.
    ''' </summary>
    Public Function GenerateBuildFiles(ByVal p As clsProject) As String
        Dim strAllPages As String = ""
        Dim z As Integer
        Dim strImages As String
        Dim strColors As String
        Dim c As System.Drawing.Color
        Dim strDevices, strFonts As String
        Dim d As clsDevice
        Dim strPages As String
        Dim f As clsFont
        Dim strFlags As String
        Dim cvf As clsFlagVariable
        Dim value As String
        Dim i1 As Integer
        Dim alImages As ArrayList
        Dim cvn As clsNumberVariable
        Dim cvca As clsNumberCustomAction
        Dim strSettings As String
        Dim t As clsTextVariable
        Dim saDevices() As String
        Dim strLabels As String
        Dim strSounds As String
        Dim d3 As Integer
        Dim cvSubPage As clsSubPage
        Dim cvS As clsPage
        Dim myWriter As StreamWriter
        Dim strLocked As String
        Dim intIncr As Integer
        Dim strLite As String
        Dim cvac As clsActionCondition
        Dim cva0 As clsAction
        Dim intTmp As Integer
        Dim p2 As clsPage
        Dim o2PageObject As Object
        Dim p3 As clsPage
        Dim cvb As clsPageObject
        Dim intMaxX, intMaxY As Integer
        Dim strProjectStartup As String
        Dim strProjectWakeup As String
        Dim alFlagsList As ArrayList
        Dim alDeviceList As ArrayList
        Dim alSoundList As ArrayList
        Dim alLabelsList As ArrayList
        Dim alNumbersList As ArrayList
        Dim alColors As ArrayList
        Dim alFonts As ArrayList
        Dim strNumberValueTag As String
        Dim blnHasiTunesConnection As Boolean
        Dim bGPImages As Boolean

        strImages = ""
        strSounds = ""
        strPages = ""
        strColors = ""
        strFonts = ""
        strDevices = ""
        intTmp = 1
        intIncr = 1

        alImages = New ArrayList
        alSoundList = New ArrayList
        blnHasiTunesConnection = False
        alColors = New ArrayList
        alFlagsList = New ArrayList
        alLabelsList = New ArrayList
        alFonts = New ArrayList
        alNumbersList = New ArrayList
        alDeviceList = New ArrayList
        ' "-1" stays as the dev value on processor-linked numbers, labels and flags unless a
        ' JalneRo processor with a variable store is found below.
        strNumberValueTag = "-1"

        'set up the deafult font
        f = New clsFont
        ' Fonts are written with their list index as id, so this default is always font 0.
        f.Name = "Arial-BoldMT"
        f.Size = "10.0"
        alFonts.Add(f)

        'set up the first one as black in order to have the default of no background color in all pages
        c = System.Drawing.Color.FromArgb(0, 0, 0, 0)
        ' Colour id 0 is black with alpha 0; colours are written with their list index as id,
        ' so this entry is the "no background" colour that subpages refer to.
        alColors.Add(c)

        'reset the Centro C search variable
        CENTROC_AUTO_SEARCH_VERSION = False

        z = 0
        'one feedback request entry per device
        ReDim saDevices(p.Devices.Count)

        strDevices = "<devices>"
        'add all the devicescalculate the feedbackrequest query
        For Each d In p.Devices
            If Not d.Deleted Then
                saDevices(z) = ""
                If d.Name.Length > 5 Then
                End If

                'get the correct device type number that corresponds to the one needed in the Iphone software
                Dim carDeviceType As DeviceTypes = d.DeviceType
                'check for errors when adding these devices
                If Not NUVO_ENABLED And d.DeviceType = DeviceTypes.Nuvo_System Then
                    'nuvo not enabled in this version so remove from the xml build by making it a generic device, code in dll will deal with this and dosent include the gerneric devices in the xml file
                    carDeviceType = DeviceTypes.Generic_Device
                End If

                ' Only the type attribute falls back to Generic_Device; the rest of the tag is
                ' still built from the real d.DeviceType.
                If Not OPUS_ENABLED And d.DeviceType = DeviceTypes.Opus_System Then
                    'Opus not enabled in this version so remove from the xml build by making it a generic device, code in dll will deal with this and dosent include the gerneric devices in the xml file
                    carDeviceType = DeviceTypes.Generic_Device
                End If

                If Not SYSTEMLINE_ENABLED And (d.DeviceType = DeviceTypes.Systemline_Controller Or d.DeviceType = DeviceTypes.Systemline_MusicServer) Then
                    carDeviceType = DeviceTypes.Generic_Device
                End If

                If Not CBUS_ENABLED And d.DeviceType = DeviceTypes.CBus Then
                    carDeviceType = DeviceTypes.Generic_Device
                End If

                If Not CRESTRON_ENABLED And d.DeviceType = DeviceTypes.Crestron_Processor Then
                    carDeviceType = DeviceTypes.Generic_Device
                End If

                If Not LEGRAND_ENABLED And d.DeviceType = DeviceTypes.LegrandMyHome Then
                    carDeviceType = DeviceTypes.Generic_Device
                End If

                If Not LUTRON_ENABLED And d.DeviceType = DeviceTypes.Lutron_Processor Then
                    carDeviceType = DeviceTypes.Generic_Device
                End If

                If Not RAKO_ENABLED And d.DeviceType = DeviceTypes.Rako_Processor Then
                    carDeviceType = DeviceTypes.Generic_Device
                End If

                If d.DeviceType = DeviceTypes.JalneRo_Processor And d.ProcessorVariableStore Then
                    ' The tag is the device's zero-based ID plus one; e.g. the third live
                    ' device (ID 2) gives "3". If several such processors exist, the last one
                    ' wins.
                    strNumberValueTag = (z + 1).ToString ' this needs to equal the actual processor device for processor text ID to show
                End If

                'add to strdevices
                strDevices &= "<device ID=" & ChrW(34) & z.ToString & ChrW(34) & " type=" & ChrW(34) & CInt(carDeviceType).ToString & ChrW(34) & " address=" & ChrW(34) & d.IPAddress & ChrW(34) & " port=" & ChrW(34) & d.Port.ToString & ChrW(34) & " "

                'if device is a imager processor device then we have a processor ID
                If d.DeviceType <> DeviceTypes.JalneRo_Processor And d.IndirectProcessorLink Then
                    strDevices &= "indirectserver=" & ChrW(34) & modGeneral.ReturnDeviceID(d.IndirectProcessor, p.Devices).ToString & ChrW(34) & " "
                    strDevices &= "processordeviceid=" & ChrW(34) & d.ProcessorNetworkID.ToString & ChrW(34) & " "
                    If d.IndirectProcessorRouteCommands Then
                        strDevices &= "indirectserverroutecommands=" & ChrW(34) & "1" & ChrW(34) & " "
                    End If
                End If

                'if remote ip address is not set the just use the same ip address and port
                If d.RemoteIPAddress = "" Then
                    ' With no remote address, the remote endpoint repeats the local address
                    ' and port.
                    strDevices &= "r_address=" & ChrW(34) & d.IPAddress & ChrW(34) & " r_port=" & ChrW(34) & d.Port.ToString & ChrW(34) & " "
                Else
                    strDevices &= "r_address=" & ChrW(34) & d.RemoteIPAddress & ChrW(34) & " r_port=" & ChrW(34) & d.RemotePort.ToString & ChrW(34) & " "
                End If


                'populate the request feedback repeat delay to a hard coded set of options
                d.FeedbackRequestRepeatInterval = 10
                ' The interval is reset to 10 on the project's device first, so any stored
                ' value is overwritten on every build. Types not listed keep 10 and write no
                ' rcd attribute. The interval becomes the repeatdelay of this device's page
                ' feedback requests.
                Select Case d.DeviceType
                    Case DeviceTypes.Crestron_Processor
                        strDevices &= "rcd=" & ChrW(34) & "10" & ChrW(34) & " "
                        d.FeedbackRequestRepeatInterval = 10
                    Case DeviceTypes.Lutron_Processor
                        strDevices &= "rcd=" & ChrW(34) & "10" & ChrW(34) & " "
                        d.FeedbackRequestRepeatInterval = 10
                    Case DeviceTypes.MarineMagicEye_Processor
                        strDevices &= "rcd=" & ChrW(34) & "2" & ChrW(34) & " "
                        d.FeedbackRequestRepeatInterval = 2
                    Case DeviceTypes.Opus_System
                        strDevices &= "rcd=" & ChrW(34) & "4" & ChrW(34) & " "
                        d.FeedbackRequestRepeatInterval = 4
                    Case DeviceTypes.Rako_Processor
                        strDevices &= "rcd=" & ChrW(34) & "2" & ChrW(34) & " "
                        d.FeedbackRequestRepeatInterval = 2
                    Case DeviceTypes.Systemline_MusicServer
                        strDevices &= "slmslc=" & ChrW(34) & ReturnSystemLineMusicServerLineCount(p, d) & ChrW(34) & " "
                    Case DeviceTypes.LegrandMyHome
                        strDevices &= "rcd=" & ChrW(34) & "10" & ChrW(34) & " "
                        d.FeedbackRequestRepeatInterval = 10
                    Case DeviceTypes.Futronix_Lighting
                        strDevices &= "rcd=" & ChrW(34) & "10" & ChrW(34) & " "
                        d.FeedbackRequestRepeatInterval = 10
                End Select

                'add the udp variable if set to UDP, default is TCP
                If d.UDP Then
                    strDevices &= "udp=" & ChrW(34) & "1" & ChrW(34) & " "
                End If

                'add the variable for additional data to send to the processor when a project loads with a jalnero processor device
                If d.DeviceType = DeviceTypes.JalneRo_Processor Then
                    If d.ProcessorVariableStore Then
                        ' The processor's initial command embeds the IDs from
                        ' GetProcessorFlagNumberLabelIDs in a JSON message. For other types,
                        ' InitialCommand is followed by CommandSuffix, and nothing is written
                        ' when InitialCommand is empty.
                        strDevices &= "initialcmd=" & ChrW(34) & ReturnXMlText("{""msg"": { ""type"": ""MM_ACTUATOR_REQUEST"", ""key"": ""30_9999_0"", ""value_type"" :  ""VAL_STRING"", ""value"" : """ + GetProcessorFlagNumberLabelIDs(p) + """, ""dst"":""centro_lua""}}") & ChrW(34) & " "
                    End If
                ElseIf d.InitialCommand <> "" Then
                    strDevices &= "initialcmd=" & ChrW(34) & ReturnXMlText(d.InitialCommand & d.CommandSuffix) & ChrW(34) & " "
                End If

                If d.DisconnectAfterEachCommand Then
                    strDevices &= "dis=" & ChrW(34) & "1" & ChrW(34) & " "
                End If

                If d.DeviceType = DeviceTypes.Futronix_Lighting Then
                    strDevices &= "minimumcommanddelay=" & ChrW(34) & "0.25" & ChrW(34) & " "
                End If

                If d.DeviceType = DeviceTypes.HDL_Gateway Then
                    strDevices &= "minimumcommanddelay=" & ChrW(34) & "1" & ChrW(34) & " "
                End If

                If d.DeviceType = DeviceTypes.LegrandMyHome Then
                    strDevices &= "minimumcommanddelay=" & ChrW(34) & "0.5" & ChrW(34) & " "
                End If

                If d.DeviceType = DeviceTypes.Artnet_DMX Then
                    strDevices &= "minimumcommanddelay=" & ChrW(34) & "0.05" & ChrW(34) & " "
                End If

                'set the maintain connection to 1 for Generic Serial, generic IP and Centro C devices
                If d.MaintainConnection = True And Not d.IndirectProcessorLink Or d.DeviceType = DeviceTypes.JalneRo_Processor Or d.DeviceType = DeviceTypes.JalneRo_CentroC Then
                    ' And binds tighter than Or here, so mc=1 is always written for
                    ' JalneRo_Processor and JalneRo_CentroC devices; other devices get it
                    ' only when MaintainConnection is set and there is no indirect processor
                    ' link.
                    strDevices &= "mc=" & ChrW(34) & "1" & ChrW(34) & " "
                End If

                'if default device then jalnero terminator is "\x0A" for testing on the mac
                If d.DeviceType = DeviceTypes.JalneRo_Processor Then
                    ' This overwrites the terminator stored on the project's device, so a
                    ' JalneRo processor always writes rt.
                    d.ResponseTerminator = "\x0A"
                End If

                ' An empty terminator and "\x0D" both leave rt out.
                If d.ResponseTerminator <> "" And d.ResponseTerminator <> "\x0D" Then
                    strDevices &= "rt=" & ChrW(34) & ReturnXMlText(d.ResponseTerminator) & ChrW(34) & " "
                End If

                'if the centro c device has been selected to default to the auto version same as before if remove junk from here
                If d.IPAddress = "" And d.Port >= 7500 And d.Port <= 7506 And Not d.UDP Then
                    CENTROC_AUTO_SEARCH_VERSION = True
                End If

                strDevices &= ">"

                'here we are doing all device action conditions
                For Each cvac In d.ActionConditions
                    strDevices &= "<fb data=" & ChrW(34) & ReturnXMlText(cvac.Data) & ChrW(34) & " "
                    ' Only regex conditions carry ft, fl and fn; their labels and numbers are
                    ' added to the lists written later.
                    If cvac.ConditionType = ActionConditionTypes.Regex Then
                        strDevices &= "ft=" & ChrW(34) & "1" & ChrW(34) & " "
                        If cvac.Label <> "" Then
                            strDevices &= "fl=" & ChrW(34) & AddLabel(alLabelsList, GetLabelFromName(cvac.Label, p)) & ChrW(34) & " "
                        End If
                        If cvac.Number <> "" Then
                            strDevices &= "fn=" & ChrW(34) & AddNumber(alNumbersList, GetNumberFromName(cvac.Number, p)) & ChrW(34) & " "
                        End If
                    End If


                    strDevices &= ">"

                    'do actions
                    For Each cva0 In cvac.Actions
                        AddActionToXML(strDevices, cva0, p, alFlagsList, alNumbersList, alLabelsList, alSoundList, alDeviceList, "")
                    Next

                    strDevices &= "</fb>"
                Next

                strDevices &= "</device>"

                z += 1
            End If
        Next
        strDevices &= "</devices>"

        ' Page ids start at 1 and count only non-deleted pages; subpages are written as pages
        ' too, with pagelink=1 and no name.
        For Each p2 In p.Pages
            If Not p2.Deleted Then

                ' Slots are cleared for each page, so requests never carry over from one page
                ' to the next.
                For z = 0 To p.Devices.Count - 1
                    saDevices(z) = ""
                Next

                'set up the pages tag
                strPages &= "<page id=" & ChrW(34) & intTmp.ToString & ChrW(34) & " "
                If p2.Subpage = False Then strPages &= "name=" & ChrW(34) & ReturnXMlText(p2.Name) & ChrW(34) & " "
                If p2.Subpage Then
                    strPages &= "pagelink=" & ChrW(34) & "1" & ChrW(34) & " "
                    strPages &= "spw=" & ChrW(34) & p2.PortraitWidth.ToString & ChrW(34) & " "
                    strPages &= "sph=" & ChrW(34) & p2.PortraitHeight.ToString & ChrW(34) & " "
                    strPages &= "slw=" & ChrW(34) & p2.LandscapeWidth.ToString & ChrW(34) & " "
                    strPages &= "slh=" & ChrW(34) & p2.LandscapeHeight.ToString & ChrW(34) & " "
                    If p2.ScrollingSubpage Then
                        strPages &= "ssp=" & ChrW(34) & "1" & ChrW(34) & " "
                        strPages &= "ssppw=" & ChrW(34) & p2.ScrollingPortraitWidth.ToString & ChrW(34) & " "
                        strPages &= "sspph=" & ChrW(34) & p2.ScrollingPortraitHeight.ToString & ChrW(34) & " "
                        strPages &= "ssplw=" & ChrW(34) & p2.ScrollingLandscapeWidth.ToString & ChrW(34) & " "
                        strPages &= "ssplh=" & ChrW(34) & p2.ScrollingLandscapeHeight.ToString & ChrW(34) & " "
                        If p2.ScrollingShowBars Then
                            strPages &= "sspb=" & ChrW(34) & "1" & ChrW(34) & " "
                        End If
                        If p2.ScrollingPageAtATime Then
                            strPages &= "sspaat=" & ChrW(34) & "1" & ChrW(34) & " "
                        End If


                    End If
                End If

                ' On a subpage, opaque white maps to colour 0, the transparent entry, so it
                ' has no background. On a normal page white is added as a real colour.
                If p2.Subpage And p2.Portrait_BackgroundColor.R = 255 And p2.Portrait_BackgroundColor.G = 255 And p2.Portrait_BackgroundColor.B = 255 And p2.Portrait_BackgroundColor.A = 255 Then
                    strPages &= "portraitbackcolor=" & ChrW(34) & "0" & ChrW(34) & " "
                Else
                    strPages &= "portraitbackcolor=" & ChrW(34) & AddColor(alColors, p2.Portrait_BackgroundColor).ToString & ChrW(34) & " "
                End If

                If p2.Subpage And p2.Landscape_BackgroundColor.R = 255 And p2.Landscape_BackgroundColor.G = 255 And p2.Landscape_BackgroundColor.B = 255 And p2.Landscape_BackgroundColor.A = 255 Then
                    strPages &= "landscapebackcolor=" & ChrW(34) & "0" & ChrW(34) & " "
                Else
                    strPages &= "landscapebackcolor=" & ChrW(34) & AddColor(alColors, p2.Landscape_BackgroundColor).ToString & ChrW(34) & " "
                End If


                ' "-1" means no image. Real ids come from the image list order written later.
                If p2.Portrait_Image_Filename = "" Then
                    strPages &= "portraitimage=" & ChrW(34) & "-1" & ChrW(34) & " "
                Else
                    strPages &= "portraitimage=" & ChrW(34) & AddImage(alImages, p2.Portrait_Image_Filename, p2.Name).ToString & ChrW(34) & " "
                End If

                If p2.Landscape_Image_Filename = "" Then
                    strPages &= "landscapeimage=" & ChrW(34) & "-1" & ChrW(34) & " "
                Else
                    strPages &= "landscapeimage=" & ChrW(34) & AddImage(alImages, p2.Landscape_Image_Filename, p2.Name).ToString & ChrW(34) & " "
                End If

                strPages &= ">"


                'add the page ID and  entries to the page objects tag
                For Each cva0 In p2.StartupActions
                    AddActionToXML(strPages, cva0, p, alFlagsList, alNumbersList, alLabelsList, alSoundList, alDeviceList, p2.Name)
                Next

                For Each cvac1 As clsPageObject In p2.Objects
                    If cvac1.ObjectType = PageObjectType.Object_iTunesBrowser Then
                        blnHasiTunesConnection = True
                    End If

                    ' For a subpage object only the link is written. The subpage's own objects
                    ' add only their feedback requests here, and only the first page whose
                    ' name matches is used.
                    If Not cvac1.ObjectType = PageObjectType.Object_SubPage Then
                        strPages &= AddPageObject(p, cvac1, alImages, alColors, alFlagsList, alLabelsList, cvac1.DisplayFlag, alFonts, p2.Name, Nothing, alNumbersList, alSoundList, alDeviceList)
                        ' Objects placed directly on a subpage add no feedback requests here.
                        ' Their requests are collected when the subpage is placed on a page.
                        If p2.Subpage = False Then GetObjectDeviceRequestCommand(cvac1, saDevices, p)
                    Else
                        'this is a sub page object which is to be processed instead of the page
                        For Each cvS In p.Pages
                            If cvS.Name = cvac1.SubpageName Then
                                strPages &= AddPageLink(p, cvS, alFlagsList, cvac1)
                                'add objects from the subpage as we do not include these because the subpagestarts at the actual subpage which is at the position in the page that this objects has
                                'need to do device requests for the subpage objects as well
                                'this code below does not deal with devices with subpages though yet
                                For Each o2PageObject In cvS.Objects
                                    GetObjectDeviceRequestCommand(o2PageObject, saDevices, p)
                                Next
                                Exit For
                            End If
                        Next
                    End If
                Next

                For Each cvSubPage In p2.SubPages  'we already have the regular objects with no repeats so add subpages with no duplicates
                    If cvSubPage.Deleted = False Then
                        For Each cvS In p.Pages
                            If cvS.Name = cvSubPage.Name Then
                                For Each cva As clsPageObject In cvS.Objects 'add objects with any existing ones listed as subpageable
                                    If cva.ObjectType = PageObjectType.Object_iTunesBrowser Then
                                        blnHasiTunesConnection = True
                                    End If

                                    If cva.ObjectType <> PageObjectType.Object_SubPage Then
                                        ' Subpage objects are written inline under the hosting
                                        ' page's name, with the subpage's DisplayFlag instead
                                        ' of each object's own flag.
                                        strPages &= AddPageObject(p, cva, alImages, alColors, alFlagsList, alLabelsList, cvSubPage.DisplayFlag, alFonts, p2.Name, cvSubPage, alNumbersList, alSoundList, alDeviceList)
                                        GetObjectDeviceRequestCommand(cva, saDevices, p)
                                    End If
                                Next
                                Exit For
                            End If
                        Next
                    End If
                Next
                ' This walks the live devices in the same order as the device loop, so slot z
                ' and the dr id line up with the device ID z written earlier.
                z = 0

                For Each d In p.Devices
                    If Not d.Deleted Then
                        If saDevices(z) <> "" Then
                            'add the device query^command set to the strBuild string
                            Select Case d.DeviceType
                                ' Futronix requests are split on ":" into separate entries;
                                ' other types get one dr entry per device per page.
                                Case DeviceTypes.Futronix_Lighting 'for this we need to put all on a different line
                                    strPages &= SplitFeedbackRequestByChar(d, saDevices(z), ":", z)
                                Case Else
                                    ' Requests start at once and repeat at the interval set in
                                    ' the device loop, which must run before the pages.
                                    strPages &= "<dr id=" & ChrW(34) & z.ToString & ChrW(34) & " cmd=" & ChrW(34) & saDevices(z) & ChrW(34) & " initialdelay=" & ChrW(34) & "0" & ChrW(34) & " repeatdelay=" & ChrW(34) & d.FeedbackRequestRepeatInterval.ToString & ChrW(34) & " />"
                            End Select


                            'add the feedback request to this page
                        End If
                        z += 1
                    End If

                Next

                strPages &= "</page>"
                intTmp += 1

            End If
        Next

        strAllPages = "<project>"
        'assign the passsword seting
        strLocked = ""
        ' A password is written only when the project is locked; otherwise it is empty.
        If p.Locked Then strLocked = p.Password
        strLite = "0"
        If LITE_VERSION Then strLite = "1"

        'add all images into the strBuild string
        bGPImages = False

        'find out size of images
        For z = 0 To alImages.Count - 1
            ' The largest use across all pages, deleted ones included, sets the size. Object
            ' images put Height into intMaxX and Width into intMaxY, and w is written from
            ' intMaxY, so a button of 100x50 and one of 200x40 give w=200 h=50. With Width
            ' 1024 and Height 768, a portrait background gives w=1024 h=768 and a landscape
            ' one gives w=768 h=1024.
            intMaxX = 0
            intMaxY = 0

            For Each p3 In p.Pages
                If p3.Landscape_Image_Filename = alImages(z).ToString Then
                    If intMaxX < p.Width Then
                        intMaxX = p.Width
                    End If
                    If intMaxY < p.Height Then
                        intMaxY = p.Height
                    End If
                End If

                If p3.Portrait_Image_Filename = alImages(z).ToString Then
                    If intMaxX < p.Height Then
                        intMaxX = p.Height
                    End If
                    If intMaxY < p.Width Then
                        intMaxY = p.Width
                    End If
                End If

                For Each cvb In p3.Objects
                    If cvb.Image_Filename = alImages(z).ToString Or cvb.SelectedImage_Filename = alImages(z).ToString Then
                        If intMaxX < cvb.Height Then
                            intMaxX = cvb.Height
                        End If
                        If intMaxY < cvb.Width Then
                            intMaxY = cvb.Width
                        End If
                    End If

                Next

            Next

            ' Image ids are list position plus one, because id 0 is kept for the error graphic
            ' written with the images section.
            strImages &= "<image id=" & ChrW(34) & (z + 1).ToString & ChrW(34) & " name=" & ChrW(34) & alImages(z).ToString & ChrW(34) & " w=" & ChrW(34) & intMaxY.ToString & ChrW(34) & " h=" & ChrW(34) & intMaxX.ToString & ChrW(34) & " />"

            'check that this image is not a gpx image that cannot be used as only certain number in latest version of software
            If alImages(z).ToString.Substring(alImages(z).ToString.Length - 3).ToUpper = "DCI" Then
                bGPImages = True
            End If

            'check that the graphics available in Jalnero will work with this unit of software
            For i1 = 1 To 9
                ' Extensions DI1 to DI9 need the matching GRAPHICSSETUNLIMITED entry; e.g.
                ' "DI3" checks index 2. Without it the function returns "GRAPHICSERROR" before
                ' anything is encrypted or saved, though device intervals and terminators have
                ' already been changed on the project.
                If alImages(z).ToString.Substring(alImages(z).ToString.Length - 3).ToUpper = ("DI" & i1.ToString) And Not GRAPHICSSETUNLIMITED(i1 - 1) Then
                    'show error as the user does not have the correct level
                    Return "GRAPHICSERROR"
                End If
            Next

        Next

        strProjectStartup = ""
        ' Startup and wakeup actions are built after the pages and before the numbers, labels
        ' and flags sections. Anything they reference must join those lists before the lists
        ' are written.
        For Each cva0 In p.StartupActions
            AddActionToXML(strProjectStartup, cva0, p, alFlagsList, alNumbersList, alLabelsList, alSoundList, alDeviceList, "")
        Next


        strProjectWakeup = ""
        For Each cva0 In p.WakeUpActions
            AddActionToXML(strProjectWakeup, cva0, p, alFlagsList, alNumbersList, alLabelsList, alSoundList, alDeviceList, "")
        Next


        'add the pebble actions into the project
        'Pebble menus

        Dim strPebbleValues As String = "<pebbleactions>"
        Dim strPebbleSettings As String = ""

        ' The pebble section needs menus plus Pebble or Apple Watch enabled. The same test
        ' decides whether it is added to the project, so the two conditions must stay in step.
        If p.PebbleMenus.Count > 0 And (p.PebbleEnabled Or p.AppleWatchEnabled) Then
            If p.PebbleEnabled Then
                strPebbleSettings &= "pebble=" & ChrW(34) & "1" & ChrW(34) & " "
                If p.PebbleAutoLaunch Then
                    strPebbleSettings &= "pebbleautolaunch=" & ChrW(34) & "1" & ChrW(34) & " "
                End If

                ' Empty and "None" both mean no vibrate flag.
                If Not p.PebbleVibrateFlag = "" And Not p.PebbleVibrateFlag = "None" Then
                    strPebbleSettings &= "pebblevibrateflag=" & ChrW(34) & AddFlag(alFlagsList, p.PebbleVibrateFlag, p.Flags, True).ToString & ChrW(34) & " "
                End If
            End If

            If p.AppleWatchEnabled Then
                strPebbleSettings &= "applewatch=" & ChrW(34) & "1" & ChrW(34) & " "
            End If

            Dim strPebbleFile As String = CreatePebbleFile(p.PebbleMenus, strPebbleValues, alFlagsList, alLabelsList, p, alNumbersList, alSoundList, alDeviceList)
            strPebbleSettings &= "pebblemenus=" & ChrW(34) & strPebbleFile & ChrW(34) & " "
        End If

        strPebbleValues &= "</pebbleactions>"

        'now the numbers at the begining of the file

        Dim strNumbersValue As String = "<numbers>"

        'first add the stuff to the alNumbers list from the project numbers list
        For Each cvn In p.Numbers
            ' Project numbers are added after every number referenced so far, so numbers that
            ' were referenced earlier keep the positions they were given.
            AddNumber(alNumbersList, cvn)
        Next

        For Each cvn In alNumbersList
            strNumbersValue &= "<num min=" & ChrW(34) & cvn.MinimumValue.ToString & ChrW(34) & " max=" & ChrW(34) & cvn.MaximumValue.ToString & ChrW(34) & " def=" & ChrW(34) & cvn.DefaultValue.ToString & ChrW(34)
            If cvn.ProcessorLink Then
                strNumbersValue &= " pid=" & ChrW(34) & cvn.ProcessorID.ToString & ChrW(34) & " dev=" & ChrW(34) & strNumberValueTag & ChrW(34)
                strNumbersValue &= " pnetworknode=" & ChrW(34) & GetNumberNetworkNodeValueID(cvn, p) & ChrW(34)
            End If

            If cvn.InsertAsHex Then
                strNumbersValue &= " hex=" & ChrW(34) & "1" & ChrW(34)
            End If

            strNumbersValue &= ">"
            For Each cvca In cvn.CustomActions
                strNumbersValue &= "<nca min=" & ChrW(34) & cvca.Minimum.ToString & ChrW(34) & " max=" & ChrW(34) & cvca.Maximum.ToString & ChrW(34)

                ' Empty and "None" both mean no bound variable.
                If cvca.MinimumNumberVariable = "None" Or cvca.MinimumNumberVariable = "" Then
                Else
                    strNumbersValue &= " minvar=" & ChrW(34) & AddNumber(alNumbersList, GetNumberFromName(cvca.MinimumNumberVariable, p)).ToString & ChrW(34)
                End If

                If cvca.MaximumNumberVariable = "None" Or cvca.MaximumNumberVariable = "" Then
                Else
                    strNumbersValue &= " maxvar=" & ChrW(34) & AddNumber(alNumbersList, GetNumberFromName(cvca.MaximumNumberVariable, p)).ToString & ChrW(34)
                End If

                strNumbersValue &= ">"
                'do actions
                For Each cva0 In cvca.Actions
                    AddActionToXML(strNumbersValue, cva0, p, alFlagsList, alNumbersList, alLabelsList, alSoundList, alDeviceList, "")
                Next
                strNumbersValue &= "</nca>"
            Next
            strNumbersValue &= "</num>"
        Next
        strNumbersValue &= "</numbers>"

        'now the labels
        strLabels = "<labels>"
        For Each t In alLabelsList
            strLabels &= "<label def=" & ChrW(34) & Replace(t.DefaultValue, """", "\x22") & ChrW(34)
            If t.ProcessorLink Then
                strLabels &= " pid=" & ChrW(34) & t.ProcessorID.ToString & ChrW(34) & " dev=" & ChrW(34) & strNumberValueTag & ChrW(34)
                strLabels &= " pnetworknode=" & ChrW(34) & GetLabelNetworkNodeValueID(t, p) & ChrW(34)
            End If
            strLabels &= ">"
            strLabels &= "</label>"
        Next
        strLabels &= "</labels>"


        'now add the flags to the build
        strFlags = "<flags>"

        ' Flags are written in list order. A name with no match in p.Flags writes no tag, but
        ' it is still counted in flagcount.
        For Each value In alFlagsList
            For Each cvf In p.Flags
                If cvf.Name = value Then

                    If cvf.ProcessorLink Then
                        strFlags &= "<flag pid=" & ChrW(34) & cvf.ProcessorID.ToString & ChrW(34) & " dev=" & ChrW(34) & strNumberValueTag & ChrW(34)
                        strFlags &= " pnetworknode=" & ChrW(34) & GetFlagNetworkNodeValueID(cvf, p) & ChrW(34) & ">"

                    Else
                        strFlags &= "<flag dev=" & ChrW(34) & "-1" & ChrW(34) & ">"
                    End If

                    strFlags &= "</flag>"
                    Exit For
                End If
            Next
        Next
        strFlags &= "</flags>"


        'now add the default window config settings which can be easily changed and replaced in the DLL
        strSettings = "<settings>"
        strSettings &= "<setting width=" & ChrW(34) & p.Width.ToString & ChrW(34) & " height=" & ChrW(34) & p.Height.ToString & ChrW(34) & " password=" & ChrW(34) & ReturnXMlText(strLocked) & ChrW(34) & " lite=" & ChrW(34) & strLite & ChrW(34) & " flagcount=" & ChrW(34) & alFlagsList.Count.ToString & ChrW(34) & " "
        strSettings &= strPebbleSettings
        strSettings &= "certified=" & ChrW(34) & "1" & ChrW(34) & " "
        If CENTROC_AUTO_SEARCH_VERSION Then
            strSettings &= "AutoFindCentroC=" & ChrW(34) & "1" & ChrW(34) & " "
        End If

        If bGPImages Then
            strSettings &= "gp1=" & ChrW(34) & "1" & ChrW(34) & " "
        End If

        If p.StatusBarLightContent Then
            strSettings &= "statusbarlight=" & ChrW(34) & "1" & ChrW(34) & " "
        End If

        If p.HideStatusBar Then
            strSettings &= "hidestatusbar=" & ChrW(34) & "1" & ChrW(34) & " "
        End If

        If p.MakeProjectFitScreen Then
            strSettings &= "makeprojectfitscreen=" & ChrW(34) & "1" & ChrW(34) & " "
        End If

        If p.Orientations = 1 Then
            strSettings &= "disablelandscaperotation=" & ChrW(34) & "1" & ChrW(34) & " "
        End If

        If p.Orientations = 2 Then
            strSettings &= "disableportraitrotation=" & ChrW(34) & "1" & ChrW(34) & " "
        End If


        If p.DatabaseLoggingEnabled Then

            ' For this script host, "hostacct_" is put before the database name and the
            ' username.
            If p.DatabaseLogScriptLocation.Contains("www.jalnero.com") Then
                strSettings &= "posdb=" & ChrW(34) & Replace("hostacct_" & p.DatabaseName, """", "\x22") & ChrW(34) & " "
                strSettings &= "posdbusername=" & ChrW(34) & Replace("hostacct_" & p.DatabaseUsername, """", "\x22") & ChrW(34) & " "
            Else
                strSettings &= "posdb=" & ChrW(34) & Replace(p.DatabaseName, """", "\x22") & ChrW(34) & " "
                strSettings &= "posdbusername=" & ChrW(34) & Replace(p.DatabaseUsername, """", "\x22") & ChrW(34) & " "
            End If

            strSettings &= "posdbpassword=" & ChrW(34) & Replace(p.DatabasePassword, """", "\x22") & ChrW(34) & " "
            strSettings &= "posdbscript=" & ChrW(34) & Replace(p.DatabaseLogScriptLocation, """", "\x22") & ChrW(34) & " "
        End If

        If blnHasiTunesConnection Then
            strSettings &= "itunesmodule=" & ChrW(34) & "1" & ChrW(34) & " "
        End If


        strSettings &= "/>"
        strSettings &= "</settings>"


        ' Sections are written in this order: settings, devices, pebble actions, images,
        ' colours, fonts, pages, numbers, labels, flags, sounds, then startup and wakeup
        ' actions.
        strAllPages &= strSettings
        strAllPages &= strDevices

        If (p.PebbleEnabled Or p.AppleWatchEnabled) And p.PebbleMenus.Count > 0 Then strAllPages &= strPebbleValues

        strAllPages &= "<images>" 'set up the images tag

        ' The error graphic takes id 0 only when at least one image exists.
        If alImages.Count > 0 Then 'add the generic image error graphic
            strAllPages &= "<image id=" & ChrW(34) & "0" & ChrW(34) & " name=" & ChrW(34) & "Generic_Image_Error.png" & ChrW(34) & "/>"
        End If
        strAllPages &= strImages
        strAllPages &= "</images>"

        'add all the colors into the strColors string and add to the buld string

        strAllPages &= "<colors>" 'set up the colors tag
        For z = 0 To alColors.Count - 1
            c = alColors(z)
            strColors &= "<color id=" & ChrW(34) & z.ToString & ChrW(34) & " r=" & ChrW(34) & c.R.ToString & ChrW(34) & " g=" & ChrW(34) & c.G.ToString & ChrW(34) & " b=" & ChrW(34) & c.B.ToString & ChrW(34) & " a=" & ChrW(34) & c.A.ToString & ChrW(34) & " />"
        Next
        strAllPages &= strColors
        strAllPages &= "</colors>"

        'now change to strfonts which needs to be buildt from the cl}
        strAllPages &= "<fonts>" 'set up the fonts tag

        'add all the fonts into the font file and push to the build file
        For z = 0 To alFonts.Count - 1
            f = alFonts(z)
            strFonts &= "<font id=" & ChrW(34) & z.ToString & ChrW(34) & " name=" & ChrW(34) & f.Name & ChrW(34) & " size=" & ChrW(34) & f.Size & ChrW(34) & "/>"
        Next
        strAllPages &= strFonts
        strAllPages &= "</fonts>"

        'add the page info to the string
        strAllPages &= "<pages>"
        strAllPages &= strPages
        strAllPages &= "</pages>"


        'added numbers
        strAllPages &= strNumbersValue

        'add the labels
        strAllPages &= strLabels

        'add the flags
        strAllPages &= strFlags

        'add the sounds
        strAllPages &= "<sounds>"

        ' Sound 0 is always the default sound; listed sounds follow from id 1 in list order.
        strSounds &= "<sound id=" & ChrW(34) & "0" & ChrW(34) & " fn=" & ChrW(34) & "defaultsound.wav" & ChrW(34) & " />"

        For d3 = 1 To alSoundList.Count
            strSounds &= "<sound id=" & ChrW(34) & d3.ToString & ChrW(34) & " fn=" & ChrW(34) & ReturnXMlText(alSoundList(d3 - 1)) & ChrW(34) & " />"
        Next

        strAllPages &= strSounds
        strAllPages &= "</sounds>"


        'slightly cheatey here add the project startup code
        strAllPages &= strProjectStartup
        ' Startup and wakeup actions are written straight into the project, with no enclosing
        ' tag.
        strAllPages &= strProjectWakeup

        strAllPages &= "</project>"

        'this encrypts and saves to the disk
        If clsEncryption.Encrypt(strAllPages, p.Filename & "_Files" & "\" & p.Name & ".dc7") Then

        Else
            ' A failed encryption only shows a message; the XML copy is still written and the
            ' string is still returned.
            MessageBox.Show(rm.GetString("String1013"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        'now save the xml version to disk
        Try
            ' The readable copy is written only in debug or XML builds, and any error while
            ' writing it is ignored.
            If DEBUG_VERSION Or XML_VERSION Then
                myWriter = New System.IO.StreamWriter(p.Filename & "_Files" & "\" & p.Name & ".xml", False)
                myWriter.Write(strAllPages)
                myWriter.Close()
            End If
        Catch myException As Exception
        End Try

        'return the string
        Return strAllPages.ToUpper

    End Function

End Module
