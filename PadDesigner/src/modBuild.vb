' Collects the resources a project export needs and builds the command strings and action XML that
' reference them. The Add functions keep one entry per distinct key in caller-owned ArrayLists and
' return its position: 1-based for images, log types, flags, labels, sounds and numbers (0 is
' never handed out), 0-based for fonts and colors. The ReturnWebInterface functions look up
' entries that an Add call has already made and return the same 1-based position as text. For
' those positions to stay valid across an export, the caller must pass the same lists to every
' call and never reorder them. AddActionToXML sends each action to AddAction, first expanding
' group-targeted actions into one action per member flag.
Imports System.IO
Imports System.Text.RegularExpressions

Partial Module modBuild

    ''' <summary>
    ''' Returns the image's 1-based position, or 0 for a null name. The list stores bare file names,
    ''' not paths.
    ''' </summary>
    Function AddImage(ByRef tempImages As ArrayList, ByVal imagefilename As String, NotFoundPageName As String) As Integer

        Dim i As Integer
        Dim s As String

        'Add image to temp list (if not already there)
        If imagefilename Is Nothing Then
            ' A missing file name adds nothing and returns 0, the id of the generic error image.
            Return 0
        End If

        ' Only the file name is kept, so "a\logo.png" and "b\logo.png" share one entry and one id.
        s = Path.GetFileName(imagefilename)


        For i = 0 To tempImages.Count - 1
            ' Comparison is exact and case-sensitive, so "Logo.png" and "logo.png" become separate
            ' entries.
            If tempImages.Item(i).ToString = s Then Return i + 1
        Next

        ' The name is added before its existence is checked, so a missing image still gets an id.
        ' Any later request for it returns early above, so the warning appears only once per name.
        tempImages.Add(s)

        ' Images are expected in a folder named after the current project's file name with
        ' "_Files\" appended.
        If Not File.Exists(projects(currentProjectID).Filename & "_Files\" & s) Then
            If Not DEBUG_VERSION Then
                MessageBox.Show(s & " " & rm.GetString("String1010") & " " & NotFoundPageName, rm.GetString("WARNING"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        'Return result as an integer
        Return tempImages.Count
    End Function

    ''' <summary>
    ''' Returns a 0-based position. The list is passed ByVal, but ArrayList is a reference type, so
    ''' the Add below still changes the caller's list.
    ''' </summary>
    Function AddFont(ByVal tempFonts As ArrayList, ByVal fontName As String, ByVal fontListID As Integer, ByVal fontSize As Integer) As Integer

        Dim a As String
        Dim i As Integer
        Dim f As clsFont

        'Add font (if it isn't already there)
        a = "Arial-BoldMT"
        ' An empty (or Nothing) name falls back to a built-in face chosen by fontListID. Ids
        ' outside 0–3 keep the default set just above.
        If fontName = "" Then

            Select Case fontListID

                Case 0
                    a = "Arial-BoldMT"
                Case 1
                    a = "Courier"
                Case 2
                    a = "Helvetica"
                Case 3
                    a = "Verdana"
            End Select
        Else
            a = fontName

        End If

        Dim b As String
        ' The size is stored as invariant-culture text with one decimal, e.g. 12 → "12.0", so the
        ' key does not change with the machine's locale.
        b = fontSize.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)

        For i = 0 To tempFonts.Count - 1
            f = CType(tempFonts.Item(i), clsFont)
            ' An entry is reused only when both the name and the formatted size match; the same
            ' face at 12 and 14 gives two entries.
            If f.Name = a And f.Size = b Then Return i
        Next

        f = New clsFont
        f.Name = a
        f.Size = b
        tempFonts.Add(f)
        'Return result as an integer
        Return tempFonts.Count - 1
    End Function

    ''' <summary>
    ''' Returns a 0-based position. Color equality also compares whether a color is named, so
    ''' Color.Red and an ARGB color with the same value get separate entries.
    ''' </summary>
    Function AddColor(ByRef tempColors As ArrayList, ByVal theColor As Color) As Integer
        'Add color to temp list (if not already there)
        Dim i As Integer
        Dim c As Color

        For i = 0 To tempColors.Count - 1

            c = CType(tempColors.Item(i), Color)
            If c = theColor Then Return i
        Next

        tempColors.Add(theColor)
        Return tempColors.Count - 1
    End Function

    Function AddDatabaseLogType(ByRef tempLogTypes As ArrayList, ByVal theLogType As String, ByRef LogTypes As ArrayList) As Integer
        Dim b As Boolean
        Dim d As clsDatabaseLogType

        'Add log type to temp list (if not already there)
        Dim i As Integer
        Dim dlt As clsDatabaseLogType
        b = False

        ' Starts with a blank comment and group, then fills them in from the project's log type of
        ' the same name. If several share that name, the last one wins.
        dlt = New clsDatabaseLogType
        dlt.Comment = ""
        dlt.GroupName = ""
        dlt.Name = theLogType

        For i = 0 To LogTypes.Count - 1
            d = CType(LogTypes.Item(i), clsDatabaseLogType)

            If d.Name = theLogType Then
                b = True
                dlt.Comment = d.Comment
                dlt.GroupName = d.GroupName
                dlt.Name = d.Name
            End If
        Next

        ' An unknown log type is reported, but it is still added below with blank comment and
        ' group. Unlike images, this warning is not suppressed in debug builds.
        If Not b Then MessageBox.Show(rm.GetString("String1011") & " '" & theLogType & "' - " & rm.GetString("String1011a"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

        For i = 0 To tempLogTypes.Count - 1
            d = CType(tempLogTypes.Item(i), clsDatabaseLogType)

            ' Deduplicated by name alone; returns a 1-based position.
            If d.Name = theLogType Then Return i + 1
        Next

        tempLogTypes.Add(dlt)

        Return tempLogTypes.Count
    End Function

    ''' <summary>
    ''' Lookup only, it never adds. A flag at index 2 gives "3", matching the id AddFlag returned;
    ''' an unknown flag gives "".
    ''' </summary>
    Function ReturnWebInterfaceFlag(ByRef tempFlags As ArrayList, ByVal theFlag As String) As String
        Dim s As String
        For i = 0 To tempFlags.Count - 1
            s = tempFlags.Item(i)
            If s = theFlag Then
                Return (CInt(i + 1).ToString) 'The 'i+1' flag is the 'i element in the temp flag list
            End If
        Next
        Return ("") 'Return an empty string if we can't find the element
    End Function

    Function AddFlag(ByRef tempFlags As ArrayList, ByVal theFlag As String, ByRef flags As ArrayList, ByVal GiveWarning As Boolean) As Integer
        Dim b As Boolean
        Dim v As clsFlagVariable

        'Add flag to temp list (if not already there)
        Dim i As Integer
        Dim s As String
        b = False

        ' Checks only that the name exists among the project's flags. The result decides the
        ' warning and nothing else.
        For i = 0 To flags.Count - 1
            v = CType(flags.Item(i), clsFlagVariable)

            If v.Name = theFlag Then
                b = True
                Exit For
            End If
        Next

        If Not b Then
            If GiveWarning Then
                MessageBox.Show(rm.GetString("String1012") & " : '" & theFlag & "' " & rm.GetString("String1011a"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        For i = 0 To tempFlags.Count - 1
            s = tempFlags.Item(i)

            If s = theFlag Then Return i + 1
        Next

        ' The flag is added whether or not the project defines it; GiveWarning only controls the
        ' message box.
        tempFlags.Add(theFlag)

        Return tempFlags.Count
    End Function

    ''' <summary>
    ''' Keys on Name and stores the first object given for that name. A later label with the same
    ''' name but other settings reuses that entry.
    ''' </summary>
    Function AddLabel(ByRef tempLabels As ArrayList, theLabel As clsTextVariable) As Integer
        Dim tv As clsTextVariable

        'Add variable to temp list (if not already there)
        Dim i As Integer
        Dim s As String

        For i = 0 To tempLabels.Count - 1
            tv = CType(tempLabels.Item(i), clsTextVariable)
            s = tv.Name

            If s = theLabel.Name Then Return i + 1
        Next

        tempLabels.Add(theLabel)
        Return tempLabels.Count
    End Function

    ''' <summary>
    ''' Lookup counterpart of AddNumber: returns the 1-based position as text by Name, or "" if
    ''' absent.
    ''' </summary>
    Function ReturnWebInterfaceNumber(ByRef tempNumbers As ArrayList, ByVal theNumber As String) As String
        Dim n As clsNumberVariable
        For i = 0 To tempNumbers.Count - 1
            n = CType(tempNumbers.Item(i), clsNumberVariable)
            If n.Name = theNumber Then
                Return (CInt(i + 1).ToString) 'The 'i+1' number is the 'i element in the temp number list
            End If
        Next
        Return ("") 'Return an empty string if we can't find the element
    End Function

    ''' <summary>
    ''' Lookup counterpart of AddLabel, comparing by Name.
    ''' </summary>
    Function ReturnWebInterfaceLabel(ByRef tempLabels As ArrayList, ByVal theLabel As clsTextVariable) As String
        Dim s As clsTextVariable
        For i = 0 To tempLabels.Count - 1
            s = CType(tempLabels.Item(i), clsTextVariable)
            If s.Name = theLabel.Name Then
                Return (CInt(i + 1).ToString) 'The 'i+1' number is the 'i element in the temp number list
            End If
        Next
        Return ("") 'Return an empty string if we can't find the element
    End Function

    ''' <summary>
    ''' Exact string match; returns a 1-based position, e.g. the third distinct sound gives 3.
    ''' </summary>
    Function AddSound(ByRef tempSounds As ArrayList, ByVal theSound As String) As Integer
        'Add sound to temp list (if not already there)
        Dim i As Integer
        Dim s As String
        For i = 0 To tempSounds.Count - 1
            s = tempSounds.Item(i)
            If s = theSound Then Return i + 1
        Next
        tempSounds.Add(theSound)
        'Return result as an integer
        Return tempSounds.Count

    End Function

    ''' <summary>
    ''' Keys on Name and stores the first object given for that name.
    ''' </summary>
    Function AddNumber(ByRef tempNumbers As ArrayList, theNumber As clsNumberVariable) As Integer


        'Add number to temp list (if not already there)
        Dim i As Integer
        Dim n As clsNumberVariable
        Dim s As String

        For i = 0 To tempNumbers.Count - 1
            n = CType(tempNumbers.Item(i), clsNumberVariable)

            s = n.Name

            If s = theNumber.Name Then Return i + 1
        Next

        tempNumbers.Add(theNumber)
        Return tempNumbers.Count

    End Function

    ''' <summary>
    ''' Nothing is treated as empty, so the result is "" rather than an exception.
    ''' </summary>
    Function ReturnXMlText(ByVal instring As String) As String
        If instring Is Nothing Then instring = ""
        ' Each double quote becomes the four characters \x22, so no literal quote remains in the
        ' output.
        instring = instring.Replace("""", "\x22")

        ' Text containing <, > , & or ' is wrapped in CDATA instead of being entity-escaped, e.g.
        ' "A&B" → "<![CDATA[A&B]]>"; plain text is returned unchanged.
        If instring.IndexOf("<") >= 0 Or instring.IndexOf(">") >= 0 Or instring.IndexOf("""") >= 0 Or instring.IndexOf("&") >= 0 Or instring.IndexOf("'") >= 0 Then
            Return ("<![CDATA[" & instring & "]]>")
        Else
            Return (instring)
        End If

    End Function
    ''' <summary>
    ''' Only function values 8, 9 and 10 produce a command; any other value yields "". The zone goes
    ''' in as unpadded decimal, e.g. zone 3 with function 8 gives "$3001001CAA\x0D".
    ''' </summary>
    Function ReturnSystemlineMusicServerCommand(ByVal o As clsPageObject) As String

        Dim xmlString As String = ""

        Select Case o.SystemlineMusicServerFunction
            Case 8
                ' The trailing \x0D is literal backslash text written into the output, not a
                ' control character.
                xmlString = "$" & o.SystemlineMusicServerZone.ToString & "001001CAA\x0D"
            Case 9
                xmlString = "$" & o.SystemlineMusicServerZone.ToString & "001001CAC\x0D"
            Case 10
                xmlString = "$" & o.SystemlineMusicServerZone.ToString & "001001CAB\x0D"
        End Select

        Return xmlString

    End Function

    ''' <summary>
    ''' Function 0 selects a source, where source 0 means "srcoff"; function 1 gives "srcloc"; other
    ''' functions yield "". For example, zone 2 with source 4 gives "$s2src4\x0D\x0A".
    ''' </summary>
    Function ReturnSystemlineControllerCommand(ByVal o As clsPageObject) As String

        Dim xmlString As String = ""

        Select Case o.SystemlineControllerFunction
            Case 0
                If o.SystemlineControllerSource = 0 Then
                    xmlString = "$s" & o.SystemlineControllerZone.ToString & "srcoff\x0D\x0A"
                Else
                    xmlString = "$s" & o.SystemlineControllerZone.ToString & "src" & o.SystemlineControllerSource.ToString & "\x0D\x0A"
                End If
            Case 1
                xmlString = "$s" & o.SystemlineControllerZone.ToString & "srcloc\x0D\x0A"
        End Select

        Return xmlString

    End Function

    Function GetLegrandFunctionNumber(ByVal pa_o As clsPageObject) As String

        ' Defaults to the function number as decimal text. That is what labels, categories other
        ' than 2, and function numbers missing from the tables below return.
        Dim a As String = pa_o.LegrandMyHomeFunctionNumber.ToString

        'Don't run this if we're getting a label number (function numbers for labels range to 9, not 0-2

        'return number for command
        If pa_o.ObjectType = PageObjectType.Object_Label Then Return a

        Select Case pa_o.LegrandMyHomeCategory

            Case 2  'LIGHTING commands

                ' In category 2, interface 0 uses the first table and any other interface uses the
                ' second. The tables map the same function numbers to different codes.
                If pa_o.LegrandMyHomeInterfaceNumber = 0 Then 'Macro function numbers
                    Select Case pa_o.LegrandMyHomeFunctionNumber
                        Case 0
                            a = "3100"
                        Case 1
                            a = "303"
                        Case 2
                            a = "202"
                        Case 3
                            a = "102"
                        Case 4
                            a = "1101"
                        Case 5
                            a = "1102"
                        Case 6
                            a = "1103"
                        Case 7
                            a = "2101"
                        Case 8
                            a = "2102"
                        Case 9
                            a = "2103"
                    End Select
                Else            'Shutter, Dimmer and relay
                    Select Case pa_o.LegrandMyHomeFunctionNumber
                        Case 0
                            a = "81"
                        Case 1
                            a = "82"
                        Case 2
                            a = "211"
                        Case 3
                            a = "303"
                            a = "103"
                        Case 4
                            a = "202"
                            a = "102"
                        Case 5
                            a = "102"
                        Case 6
                            a = "302"
                        Case 7
                            a = "0"
                        Case 8
                            a = "210"

                    End Select
                End If

        End Select

        Return a

    End Function

    ''' <summary>
    ''' Builds the address from area, PL, group and interface. Later steps can overwrite earlier
    ''' ones, so their order decides the result.
    ''' </summary>
    Function GetLegrandMyHomeWhereString(ByVal pa_o As clsPageObject) As String

        Dim a As String = ""

        'Calculate 'WHERE' string'
        If pa_o.LegrandMyHomeAreaNumber = -1 Then
            ' An area of -1 means the whole system and gives "0" whatever the PL.
            a = "0"
        Else
            If pa_o.LegrandMyHomePLNumber = -1 Then
                a = pa_o.LegrandMyHomeAreaNumber.ToString
            Else
                ' When either number exceeds 9 or the area is 0, both are padded to two digits so
                ' they can be split apart again. For example, area 12 with PL 3 gives "1203" and
                ' area 0 with PL 3 gives "0003", while area 1 with PL 5 gives "15".
                If pa_o.LegrandMyHomeAreaNumber > 9 Or pa_o.LegrandMyHomePLNumber > 9 Or pa_o.LegrandMyHomeAreaNumber = 0 Then ' Must consider the area may be 0 and the PL may be -1 !!!!!!
                    a = pa_o.LegrandMyHomeAreaNumber.ToString("00") & pa_o.LegrandMyHomePLNumber.ToString("00")
                Else
                    a = pa_o.LegrandMyHomeAreaNumber.ToString & pa_o.LegrandMyHomePLNumber.ToString
                End If
            End If
        End If

        ' A positive group number replaces the area/PL address completely with "#" and the group.
        If (pa_o.LegrandMyHomeGroupNumber > 0) Then
            a = "#" & pa_o.LegrandMyHomeGroupNumber.ToString
        End If

        If pa_o.LegrandMyHomeInterfaceNumber > 0 Then
            ' The interface is appended padded to two digits, e.g. "15" with interface 3 becomes
            ' "15#4#03".
            a = a & "#4#" & pa_o.LegrandMyHomeInterfaceNumber.ToString("00")
        End If

        ' For category 2 everything built above is discarded and only the interface number is
        ' used. Buttons with a function number above 1 and interface 0 get a "#" prefix, but
        ' labels always end up with the plain number.
        If pa_o.LegrandMyHomeCategory = 2 Then
            a = pa_o.LegrandMyHomeInterfaceNumber.ToString
            If (pa_o.ObjectType = PageObjectType.Object_Button And pa_o.LegrandMyHomeFunctionNumber > 1) Then
                a = "#" & pa_o.LegrandMyHomeInterfaceNumber.ToString
            End If
            If (pa_o.LegrandMyHomeInterfaceNumber = 0) Then
                a = "#" & pa_o.LegrandMyHomeInterfaceNumber.ToString
            End If
            If (pa_o.ObjectType = PageObjectType.Object_Label) Then
                a = pa_o.LegrandMyHomeInterfaceNumber.ToString
            End If
        End If

        Return a

    End Function
    ''' <summary>
    ''' The zone goes in as unpadded decimal, e.g. zone 2 selecting source 3 gives "*Z2SRC3\x0D".
    ''' None and any value not listed yield "".
    ''' </summary>
    Function ReturnNuvoCommand(ByVal o As clsPageObject) As String

        Dim nuvoString As String = ""

        Select Case o.NuvoCommand

            Case NuvoCommands.None
            Case NuvoCommands.Power_On
                nuvoString = "*Z" & o.NuvoZone.ToString & "ON\x0D"
            Case NuvoCommands.Power_Off
                nuvoString = "*Z" & o.NuvoZone.ToString & "OFF\x0D"
            Case NuvoCommands.Select_Source
                nuvoString = "*Z" & o.NuvoZone.ToString & "SRC" & o.NuvoSource.ToString & "\x0D"
            Case NuvoCommands.Volume_Up
                nuvoString = "*Z" & o.NuvoZone.ToString & "VOL+\x0D"
            Case NuvoCommands.Volume_Down
                nuvoString = "*Z" & o.NuvoZone.ToString & "VOL-\x0D"
            Case NuvoCommands.SetMuteONORTalkover
                nuvoString = "*Z" & o.NuvoZone.ToString & "MUTEON\x0D"
            Case NuvoCommands.SetMuteOFFORTalkoverOFF
                nuvoString = "*Z" & o.NuvoZone.ToString & "MUTEOFF\x0D"
            Case NuvoCommands.PlayOrPause
                nuvoString = "*Z" & o.NuvoZone.ToString & "PLAYPAUSE\x0D"
            Case NuvoCommands.Skip_Back
                nuvoString = "*Z" & o.NuvoZone.ToString & "PREV\x0D"
            Case NuvoCommands.Skip_Forward
                nuvoString = "*Z" & o.NuvoZone.ToString & "NEXT\x0D"

        End Select

        Return nuvoString

    End Function
    ''' <summary>
    ''' Appends generated action XML to pages, which is the running output. The temp lists are
    ''' passed on to AddAction so that ids stay shared with the rest of the build.
    ''' </summary>
    Sub AddActionToXML(ByRef pages As String, ByVal ac As clsAction, ByRef p As clsProject, ByRef tempflags As ArrayList, ByRef tempnumbers As ArrayList, ByRef templabels As ArrayList, ByRef tempsounds As ArrayList, ByRef tempDatabaseLogTypes As ArrayList, ByVal CurrentPageName As String)

        'TARGET GROUPS : WE NEED TO CHECK FOR THIS HERE, AS WE DON'T WANT
        'THE NORMAL ACTION PROCESSING TO SEE THE GROUP, BUT THE EXPANDED
        'MEMBERS OF THE GROUP

        Dim groupToTarget As String = ""
        Dim tempAction As clsAction
        Dim tXML As String = ""
        Dim tFlag As Object

        ' Expansion happens only for virtual commands that target "Group:<name>" or use
        ' "Exclusively ON"; every other action is sent through unchanged.
        If ac.Type = ActionTypes.SendVirtualCommand And (ac.Target.IndexOf("Group:") = 0 Or ac.CommandName = "Exclusively ON") Then
            If ac.Target.IndexOf("Group:") = 0 Then
                ' Substring(6) removes the six-character "Group:" prefix, leaving the group name.
                groupToTarget = ac.Target.Substring(6)
            Else
                ' For an exclusive command, the group is the one the target flag belongs to, so
                ' every flag in that group is addressed.
                groupToTarget = GetFlagFromName(ac.Target, p).GroupName
            End If

            ' One copy is made and then changed for each flag, so the caller's action is left
            ' unchanged. Each AddAction call renders the copy's current Target and CommandName.
            tempAction = CType(ac.Copy(True), clsAction)
            tXML = ""
            ' Flags are read late-bound through Object, so GroupName and Name are resolved at run
            ' time.
            For Each tFlag In p.Flags
                If tFlag.GroupName = groupToTarget Then
                    tempAction.Target = tFlag.Name
                    ' The flag originally targeted is switched ON and every other member of its
                    ' group OFF.
                    If ac.CommandName = "Exclusively ON" Then
                        If tempAction.Target = ac.Target Then        'We don't want buttons to behave as if they were setting flags here
                            tempAction.CommandName = "ON"
                        Else
                            tempAction.CommandName = "OFF"
                        End If
                    End If

                    ' The action for the flag the action depends on is held back in tXML and
                    ' appended after all the other group members. Its page name is also passed as
                    ' "".
                    If tempAction.Target = tempAction.DependantFlag Then
                        tXML = AddAction(tempAction, p.Devices, tempflags, templabels, p, "", tempnumbers, tempsounds, tempDatabaseLogTypes)
                    Else
                        pages = pages & AddAction(tempAction, p.Devices, tempflags, templabels, p, "", tempnumbers, tempsounds, tempDatabaseLogTypes)
                    End If
                End If
            Next
            pages = pages & tXML

        Else
            ' Only this path passes the current page name to AddAction.
            pages = pages & AddAction(ac, p.Devices, tempflags, templabels, p, CurrentPageName, tempnumbers, tempsounds, tempDatabaseLogTypes)
        End If

    End Sub

End Module
