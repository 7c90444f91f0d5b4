' Implements ribbon commands of the main designer form for page layout and licensing. One command
' copies the current orientation's layout onto the other orientation, and another applies subpage
' and scroll sizes with an undo snapshot. One switches the designer into building-block mode, one
' saves the highlighted objects of the open view as a zip building-block file, and one edits the
' project's wake-up actions. A final function checks the pro licence by verifying an RSA signature
' stored in pv.dat. The handlers share the form state CurrentProjectID, CurrentPageID and
' CurrentPageOrientationPortrait, and expect a page to be selected first.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D

Imports System.Runtime.Serialization.Formatters.Binary

Imports System.Net.Sockets
Imports DevComponents.DotNetBar
Imports System.Math
Imports JalneRoControlLibrary
Imports Ionic.Zip
Imports Renci

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ' ************************************************************************************************
    ' Page Layout TABS
    ' ************************************************************************************************

    Private Sub ButtonItem118_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem118.Click

        ' Copies the current orientation's layout onto the other orientation of the current page;
        ' any answer other than Yes, including Cancel, leaves everything unchanged.
        If MessageBox.Show(rm.GetString("String1080"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        ' Check if any items in the current orientation have their visible property set to
        ' true in the alternative orientation, as this may will lead to errors
        Dim error_flag As Boolean = False
        ' Looks for objects shown only in the other orientation, because the copy below will hide
        ' them there.
        Dim objj As clsPageObject
        Dim pagej As clsPage = Projects(CurrentProjectID).pages(CurrentPageID)
        For Each objj In pagej.Objects
            If CurrentPageOrientationPortrait Then
                If objj.LandscapeVisible = True And objj.PortraitVisible = False Then
                    error_flag = True
                    Exit For
                End If
            Else
                If objj.LandscapeVisible = False And objj.PortraitVisible = True Then
                    error_flag = True
                    Exit For
                End If
            End If
        Next

        ' A second confirmation is asked only when such hidden-in-current objects exist.
        If error_flag Then
            If MessageBox.Show(rm.GetString("String1113"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If

        ' Make the objects have the same visible property in both orientations. This should have been done
        ' before this occured in the program flow, but is being done here just to double check
        For Each objj In pagej.Objects

            ' Swap the dimensions and position of embedded pages to the orientation of the parent subpage
            If objj.PortraitVisible Or objj.LandscapeVisible Then
                ' Any object visible in either orientation takes its current-orientation position
                ' in the other orientation and becomes visible there; only X and Y are copied, not
                ' Width or Height.
                If CurrentPageOrientationPortrait Then
                    objj.Landscape_X = objj.Portrait_X
                    objj.Landscape_Y = objj.Portrait_Y
                    objj.LandscapeVisible = True
                Else
                    objj.Portrait_X = objj.Landscape_X
                    objj.Portrait_Y = objj.Landscape_Y
                    objj.PortraitVisible = True
                End If
            End If

            ' Together with the block above, the other orientation's visibility ends up equal to
            ' the current one. Example in portrait: an object with PortraitVisible False and
            ' LandscapeVisible True first gets its portrait X/Y copied into the landscape fields,
            ' then is hidden here, so it ends hidden in both.
            If CurrentPageOrientationPortrait Then
                If objj.LandscapeVisible = True And objj.PortraitVisible = False Then
                    objj.LandscapeVisible = False
                End If
            Else
                If objj.LandscapeVisible = False And objj.PortraitVisible = True Then
                    objj.PortraitVisible = False
                End If
            End If

        Next

        ' New code to handle landscape and portrait subpage size and also
        ' the background colors commencing here
        If CurrentPageOrientationPortrait Then
            ' Page size, scroll size, background colour and background image of the other
            ' orientation are overwritten with the current ones.
            pagej.LandscapeHeight = pagej.PortraitHeight
            pagej.LandscapeWidth = pagej.PortraitWidth

            pagej.ScrollingLandscapeHeight = pagej.ScrollingPortraitHeight
            pagej.ScrollingLandscapeWidth = pagej.ScrollingPortraitWidth

            pagej.Landscape_BackgroundColor = pagej.Portrait_BackgroundColor
            pagej.Landscape_Image_Filename = pagej.Portrait_Image_Filename
        Else
            pagej.PortraitHeight = pagej.LandscapeHeight
            pagej.PortraitWidth = pagej.LandscapeWidth

            pagej.ScrollingPortraitHeight = pagej.ScrollingLandscapeHeight
            pagej.ScrollingPortraitWidth = pagej.ScrollingLandscapeWidth

            pagej.Portrait_BackgroundColor = pagej.Landscape_BackgroundColor
            pagej.Portrait_Image_Filename = pagej.Landscape_Image_Filename
        End If
        ' New code to handle landscape and portrait subpage size and also
        ' the background colors ends here

        ' Add the page to any open subpage windows

        Dim b As Object
        ' Rebuilds every visible docked view that shows this page in the opposite orientation, so
        ' open windows reflect the copied layout.
        For Each b In DotNetBarManager1.Bars
            Dim a As Object
            If b.Visible = True Then
                For Each a In b.Items
                    If a.Visible Then
                        ' Tag is read through late binding and assumed to be a PageInfo on every
                        ' visible item of a visible bar.
                        Dim tag As PageInfo = a.Tag
                        If tag.ProjectID = CurrentProjectID And tag.PageID = CurrentPageID And tag.Portrait = (Not CurrentPageOrientationPortrait) Then
                            ' Get a new page layout

                            ' Dispose of the current page layout
                            a.Control.Dispose()
                            ' The old layout control is disposed before a fresh one is built by
                            ' GetPageLayout, passing the same tag so the new view keeps its
                            ' project, page and orientation.
                            a.Control = Me.GetPageLayout(Projects(tag.ProjectID), Projects(tag.ProjectID).pages(tag.PageID), tag.Portrait, tag, False, tag.ProjectID, tag.PageID)
                        End If
                    End If
                Next
            End If
        Next

        MessageBox.Show(rm.GetString("String1114"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub ButtonItem117_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Not used
    End Sub

    Private Sub ButtonItem117_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem117.Click

        ' A CurrentPageID of -1 means no page is selected.
        If CurrentPageID = -1 Then
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' OrElse stops CInt from running on non-numeric text. CInt rounds, so "4.6" becomes 5 and
        ' passes the minimum of 5.
        If Not IsNumeric(txtSubpageHeight.Text) OrElse CInt(txtSubpageHeight.Text) < 5 Then
            MessageBox.Show(rm.GetString("String1115"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not IsNumeric(txtSubpageWidth.Text) OrElse CInt(txtSubpageWidth.Text) < 5 Then
            MessageBox.Show(rm.GetString("String1116"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' For a non-scrolling subpage the scroll size is forced to the subpage size, e.g. a 320 x
        ' 480 subpage gets scroll fields 320 x 480, which then pass the checks below.
        If chkScrollingSubpage.Checked = False Then
            txtScrollWidth.Text = txtSubpageWidth.Text
            txtSCrollHeight.Text = txtSubpageHeight.Text
        End If

        If Not IsNumeric(txtSCrollHeight.Text) OrElse CInt(txtSCrollHeight.Text) < 5 Then
            MessageBox.Show(rm.GetString("String1115"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not IsNumeric(txtScrollWidth.Text) OrElse CInt(txtScrollWidth.Text) < 5 Then
            MessageBox.Show(rm.GetString("String1116"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The scroll size may not exceed the subpage size in either dimension.
        If CInt(txtScrollWidth.Text) > CInt(txtSubpageWidth.Text) Then
            MessageBox.Show(rm.GetString("String1117"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If CInt(txtSCrollHeight.Text) > CInt(txtSubpageHeight.Text) Then
            MessageBox.Show(rm.GetString("String1118"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim pt As Boolean = False
        ' The selected tree node's tag decides the orientation: a first letter "O" applies the
        ' sizes to portrait, "A" to landscape, anything else is rejected.
        If treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "O" Then
            pt = True
        ElseIf treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) <> "A" Then
            MessageBox.Show(rm.GetString("String1060"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim p As clsProject = Projects(CurrentProjectID)
        Dim pg As clsPage = p.Pages(CurrentPageID)

        ' The undo record is filled from pg.Copy(True) before any page field changes, so undo
        ' restores the earlier sizes.
        Undo.UndoProjectID = CurrentProjectID
        Undo.UndoObjectID = CurrentPageID
        Undo.UndoType = UndoTypes.Page
        Undo.UndoObject = pg.Copy(True)
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String1119")

        ' The three scrolling flags apply to the page whatever the orientation; only the sizes
        ' below are orientation specific.
        pg.ScrollingSubpage = chkScrollingSubpage.Checked
        pg.ScrollingShowBars = chkScrollShowBars.Checked
        pg.ScrollingPageAtATime = chkScrollPage.Checked

        If pt Then
            pg.ScrollingPortraitHeight = CInt(txtSCrollHeight.Text)
            pg.ScrollingPortraitWidth = CInt(txtScrollWidth.Text)
            pg.PortraitHeight = CInt(txtSubpageHeight.Text)
            pg.PortraitWidth = CInt(txtSubpageWidth.Text)
        Else
            pg.ScrollingLandscapeHeight = CInt(txtSCrollHeight.Text)
            pg.ScrollingLandscapeWidth = CInt(txtScrollWidth.Text)
            pg.LandscapeHeight = CInt(txtSubpageHeight.Text)
            pg.LandscapeWidth = CInt(txtSubpageWidth.Text)
        End If
        MessageBox.Show(rm.GetString("String1120"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Redraw
        RefreshPage(CurrentProjectID, CurrentPageID)
        ' Redraws the page and refreshes the grids after the success message so they show the new
        ' sizes.
        RefreshPageGrids()

    End Sub

    Private Sub ButtonItem119_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem119.Click

        ' Add a building block
        ButtonItem151.Checked = False
        ' Leaves ButtonItem26 and ButtonItem119 checked and clears the other mode buttons, marking
        ' building-block mode as active.
        ButtonItem47.Checked = False
        ButtonItem8.Checked = False
        ButtonItem9.Checked = False
        ButtonItem10.Checked = False
        ButtonItem11.Checked = False
        ButtonItem26.Checked = True
        ButtonItem85.Checked = False
        ButtonItem119.Checked = True
        ButtonItem27.Checked = False

        ' Change the appearance of the department/page tree

        chkRetina.Visible = True
        lblPreviewText.Visible = False
        txtPreviewText.Visible = False
        treeObjects.Visible = True
        ItemPanelImages.Visible = True

        ExpandableSplitter2.Visible = True
        ExpandableSplitter1.Expanded = True

        butPreview.FlatAppearance.BorderSize = 1
        PopulateObjectTree(True)

        ' Selects the first object-tree node and fills the image list from its tag, or with an
        ' empty filter when no node is selected.
        treeObjects.SelectedNode = treeObjects.Nodes(0)
        If Not treeObjects.SelectedNode Is Nothing Then
            PopulateListImages(treeObjects.SelectedNode.Tag, False, "")
        Else
            PopulateListImages("", False, "")
        End If

    End Sub

    ''' <summary>
    ''' Saves the highlighted objects of the current page as a building-block zip holding the
    ''' serialized objects, their image files and an encrypted preview.
    ''' </summary>
    Private Sub ButtonItem120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem120.Click

        Dim a As DevComponents.DotNetBar.Bar
        Dim SUB_ITEM As DockContainerItem

        Dim al As New ArrayList
        Dim BinaryF As BinaryFormatter

        ' Select items within a page which belong to a group, which are then saved in a group file.
        Dim p As clsProject
        Dim pg As clsPage

        Dim t As Object
        Dim i As Integer
        Dim o As clsPageObject

        ' The bounding-box minimums start high and the maximums at 0 so the first selected object
        ' sets them.
        Dim toppoint As Integer = 99999
        Dim leftpoint As Integer = 99999
        Dim maxX As Integer = 0
        Dim maxY As Integer = 0
        Dim viewScanned As Boolean = False

        p = Projects(CurrentProjectID)
        pg = p.Pages(CurrentPageID)

        ' Only the first visible view showing the current page in the current orientation is
        ' scanned; viewScanned ends both loops after it.
        For Each a In DotNetBarManager1.Bars

            If a.Visible Then

                For Each SUB_ITEM In a.Items
                    If SUB_ITEM.Visible Then

                        Dim tag As PageInfo = SUB_ITEM.Tag
                        If tag.ProjectID = CurrentProjectID And tag.PageID = CurrentPageID And tag.Portrait = CurrentPageOrientationPortrait Then

                            ' Find all the items with a border
                            Dim b As PictureBox
                            b = SUB_ITEM.Control.Controls("GROUPOBJECTBOX")

                            ' Check for any offset in the horizontal visual design limit border
                            Dim offset As Integer = -SUB_ITEM.Control.Controls("LIMIT").Left

                            ' NOTE: we must scan the panel control's controls upwards from the last added control to the first,
                            ' otherwise the lower Z-order buttons may hide the upper Z-order buttons.

                            For i = SUB_ITEM.Control.Controls.Count - 1 To 0 Step -1
                                ' Helper controls BORDER, LIMIT and GROUPOBJECTBOX are not page
                                ' objects and are skipped.
                                t = SUB_ITEM.Control.Controls(i)
                                ' Find buttons within the grouping border
                                If t.name = "BORDER" Or t.name = "LIMIT" Or t.name = "GROUPOBJECTBOX" Then
                                    Continue For
                                End If

                                Dim PPOinfo As PageObjectInfo = t.tag

                                ' A control counts as selected when its flat border is wider than
                                ' 0; its tag's ObjectID picks the matching page object.
                                If t.FlatAppearance.BorderSize > 0 Then

                                    o = pg.Objects(PPOinfo.ObjectID)
                                    al.Add(o.Copy(False))

                                    ' Calculate the bounding distance for group selection
                                    If tag.Portrait = True Then
                                        ' Example: objects at (40,60) of 100 x 50 and at (120,30)
                                        ' of 80 x 40 give leftpoint 40, toppoint 30, maxX 200 and
                                        ' maxY 110.
                                        If o.Portrait_X < leftpoint Then leftpoint = o.Portrait_X
                                        If o.Portrait_Y < toppoint Then toppoint = o.Portrait_Y
                                        If o.Portrait_X + o.Width > maxX Then maxX = o.Portrait_X + o.Width
                                        If o.Portrait_Y + o.Height > maxY Then maxY = o.Portrait_Y + o.Height
                                    Else
                                        If o.Landscape_X < leftpoint Then leftpoint = o.Landscape_X
                                        If o.Landscape_Y < toppoint Then toppoint = o.Landscape_Y
                                        If o.Landscape_X + o.Width > maxX Then maxX = o.Landscape_X + o.Width
                                        If o.Landscape_Y + o.Height > maxY Then maxY = o.Landscape_Y + o.Height
                                    End If

                                    ' A selection containing a subpage object is refused and
                                    ' nothing is saved.
                                    If o.ObjectType = PageObjectType.Object_SubPage Then
                                        MessageBox.Show(rm.GetString("String1121"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                End If
                            Next

                            viewScanned = True
                            Exit For
                        End If
                    End If
                Next
                If viewScanned Then Exit For
            End If
        Next

        If al.Count = 0 Then
            MessageBox.Show(rm.GetString("String1122"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim fname As String = ""
        With SaveFileDialog1
            .Filter = rm.GetString("String1123") & "|*.dcg"
            .InitialDirectory = HOME_DIR & "Building Blocks"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then fname = .FileName
        End With

        If fname = "" Then Exit Sub

        ' An existing file is deleted first so the zip starts empty.
        If File.Exists(fname) Then
            File.Delete(fname)
        End If

        Dim F As Ionic.Zip.ZipFile
        F = New Ionic.Zip.ZipFile(fname)

        ' Create a tempory page object to save the group.
        Dim newPage As New clsPage
        ' Each object stored in al is also placed on a temporary page used only to draw the
        ' preview, so the shifts below apply to both.
        For Each o In al
            newPage.Objects.Add(o)

            ' Recalculate the top left point to 0,0
            If CurrentPageOrientationPortrait Then
                o.Portrait_X = o.Portrait_X - leftpoint
                o.Portrait_Y = o.Portrait_Y - toppoint
                o.Landscape_X = o.Portrait_X
                o.Landscape_Y = o.Portrait_Y
            Else
                o.Landscape_X = o.Landscape_X - leftpoint
                o.Landscape_Y = o.Landscape_Y - toppoint
                o.Portrait_X = o.Landscape_X
                o.Portrait_Y = o.Landscape_Y
            End If

            ' Save any images associated with the object
            If Not F.ContainsEntry(o.Image_Filename) And Not o.Image_Filename = "" Then
                F.AddFile(p.Filename & "_Files\" & Path.GetFileName(o.Image_Filename)).FileName = Path.GetFileName(o.Image_Filename)
            End If

            If Not F.ContainsEntry(o.SelectedImage_Filename) And Not o.SelectedImage_Filename = "" Then
                F.AddFile(p.Filename & "_Files\" & Path.GetFileName(o.SelectedImage_Filename)).FileName = Path.GetFileName(o.SelectedImage_Filename)
            End If

        Next

        ' The list is serialized after the loop, so the saved positions are the shifted ones.
        Dim Ms As New MemoryStream
        BinaryF = New BinaryFormatter
        BinaryF.Serialize(Ms, al)
        F.AddEntry("_DATA.dat", Ms.ToArray)
        Ms.Close()

        ' Create an image of the page object and save it into the zip file
        Dim mypanel As DevComponents.DotNetBar.PanelDockContainer
        ' Lays out the temporary page and draws it into a bitmap the size of the bounding box;
        ' with the example that is 160 x 80.
        mypanel = GetPageLayout(p, newPage, CurrentPageOrientationPortrait, Nothing, True, CurrentProjectID, CurrentPageID)
        maxX = maxX - leftpoint
        maxY = maxY - toppoint

        Dim bmp As Bitmap
        bmp = New Bitmap(maxX, maxY)

        mypanel.DrawToBitmap(bmp, New Rectangle(0, 0, maxX, maxY))
        mypanel.Dispose()
        mypanel = Nothing

        Dim msim As New MemoryStream
        bmp.Save(msim, Imaging.ImageFormat.Jpeg)
        bmp.Dispose()

        ' The JPEG preview is passed through clsEncryption.EncryptTheByteArray before it is stored
        ' as _IMAGE.dci.
        Dim msim2 As MemoryStream = clsEncryption.EncryptTheByteArray(msim.ToArray, "")
        F.AddEntry("_IMAGE.dci", msim2.ToArray)

        ' Nothing is written to disk until Save runs.
        F.Save()

        MessageBox.Show(rm.GetString("String1124") & " " & fname, rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Opens the action editor on the project's wake-up actions.
    ''' </summary>
    Private Sub ButtonItem121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem121.Click

        Dim f2 As New frmAction

        SetActionWindowDefaults(f2)

        f2.theActions = Projects(CurrentProjectID).wakeupactions
        f2.ActionType = ActionClassTypes.AppWakeUp
        f2.project = Projects(CurrentProjectID)
        f2.Caption = rm.GetString("String1125")

        f2.ShowDialog()

        ' The edited list is written back only when the dialog reports UndoUsed; otherwise the
        ' project's actions are left as they were.
        If f2.UndoUsed Then
            Projects(CurrentProjectID).wakeupactions = f2.theActions
        End If
        f2.Dispose()

    End Sub

    Private Sub RibbonBar22_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonBar22.ItemClick

    End Sub

    Private Sub ButtonItem89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem89.Click

    End Sub

    ''' <summary>
    ''' Returns True only when pv.dat holds a serial whose signature verifies against the embedded
    ''' RSA public key; a failed check deletes the file.
    ''' </summary>
    Function CheckForProVersion() As Boolean

        ' Check if this is the professional version. Return True if so.
        ' To do this, we read the pro serial number in the file "pv.dat"

        If Not File.Exists(HOME_DIR & "pv.dat") Then Return False

        Dim Content As String = ""

        ' A read error leaves Content empty, which fails the length check below without deleting
        ' the file.
        Try
            Content = My.Computer.FileSystem.ReadAllText(HOME_DIR & "pv.dat")
        Catch ex As Exception

        End Try

        ' The first 10 characters are the serial and everything after them is the Base64
        ' signature, so fewer than 20 characters is rejected; e.g. a 9-character file returns
        ' False.
        If Content.Length < 20 Then Return False

        Dim USBSerial As String = Content.Substring(0, 10)

        ' Verify that the code in the pv.dat file has a "P" in position 9.

        If USBSerial.Substring(9, 1) <> "P" Then
            Return False
        End If

        ' PRO_SERIAL_NUMBER is assigned before the signature is checked, so it keeps this value
        ' even when verification fails.
        PRO_SERIAL_NUMBER = USBSerial

        Dim USBSignature As String = Content.Substring(10)

        ' Verify USB serial number using RSA decryption technique.

        Dim RSACrypto As RSACryptoServiceProvider

        RSACrypto = New RSACryptoServiceProvider
        RSACrypto.FromXmlString("<RSAKeyValue><Modulus>rKBQDkib3OgnoopT6WtGTYPjhUfNP73LGe7aoDqnUC+/2vpfU4RQ5ck8oB2fbxSGsYCSelpBeuT+vEuyx9X3nDiG0KcmiS83kVDnP9P4R1eIudrgnyzpHU4B/0ZMsHOCWe9Lvyo5Cgq1MmSUB36Ibk72i0QPzDDY3IwdktmezE0=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>")

        Dim SHA1Hash As SHA1Managed = New SHA1Managed

        Dim SignedHash() As Byte
        ' The signed message is the ASCII text of SYSTEM_UID, a comma and the serial, hashed with
        ' SHA1. VerifyData hashes its input again with SHA1, so the signature must cover the hash
        ' of this hash.
        SignedHash = SHA1Hash.ComputeHash(System.Text.Encoding.ASCII.GetBytes(SYSTEM_UID & "," & USBSerial))

        Dim valid = False

        ' Bad Base64 or any verification error throws, which leaves valid False.
        Try
            valid = RSACrypto.VerifyData(SignedHash, CryptoConfig.MapNameToOID("SHA1"), Convert.FromBase64String(USBSignature))
        Catch ex As Exception

        End Try

        SHA1Hash.Dispose()
        RSACrypto.Dispose()

        If valid = True Then
            Return True
        End If

        ' If validity check failed we delete the file
        Try
            File.Delete(HOME_DIR & "pv.dat")
        Catch ex As Exception

        End Try
        Return False

    End Function

End Class
