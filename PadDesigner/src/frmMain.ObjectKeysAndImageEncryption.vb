' Handles keyboard and mouse-up events on the designer's page-object buttons and writes moves,
' resizes and deletions back into the project data. It also holds batch tools that encrypt and
' decrypt image files, switch a project's image references to the encrypted extension, check
' devices before upload, reorder devices and actions, and build translation files. Each object
' button carries a PageObjectInfo tag that locates its project, page and object, and a flat border
' wider than zero marks it as selected. The handlers share CurrentlySelectedButton,
' TempButtonState and the drag flags. PageObject_KeyUp nudges bordered buttons and then imitates
' the end of a drag, so PageObject_MouseUp takes one undo snapshot and stores the coordinates
' relative to the LIMIT control.
Option Explicit On

Imports System.Resources
Imports System.IO
Imports System.Xml.XPath
Imports System.Text
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports Renci.SshNet
Imports System.Data.SQLite

Partial Public Class frmMain
	Inherits DevComponents.DotNetBar.Office2007RibbonForm

	''' <summary>
	''' Delete or Backspace takes one of two paths. If the properties ribbon group is visible, every
	''' selected object is removed through DeleteMultipleObjects. Otherwise, after a Yes answer,
	''' only the sender's object is hidden. Delete is tested on KeyData, which includes modifier
	''' keys, while Backspace is tested on KeyCode.
	''' </summary>
	Private Sub PageObject_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyData = Keys.Delete Or e.KeyCode = Keys.Back Then
            If ribGroupProperties.Visible = True Then
                'Delete all of the selected buttons
                DeleteMultipleObjects(rm.GetString("String1055"))
            Else
                If MessageBox.Show(rm.GetString("String457"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If

                ' The whole current page is copied before anything changes, so undo restores the
                ' page as one unit.
                Undo.UndoProjectID = CurrentProjectID
                Undo.UndoObjectID = CurrentPageID
                Undo.UndoType = UndoTypes.Page
                Undo.UndoObject = Projects(CurrentProjectID).pages(CurrentPageID).Copy(True)
                Undo.UndoDateTime = Now
                Undo.UndoDescription = rm.GetString("String1055")

                Dim b As Button
                b = CType(sender, Button)
				Dim tempTag As PageObjectInfo
				tempTag = CType(b.Tag, PageObjectInfo)
                Dim tempProject As clsProject
                tempProject = CType(Projects.Item(tempTag.ProjectID), clsProject)
                Dim tempPage As clsPage
                tempPage = CType(tempProject.Pages.Item(tempTag.PageID), clsPage)
                Dim tempObject As clsPageObject
                tempObject = CType(tempPage.Objects.Item(tempTag.ObjectID), clsPageObject)

                ' The object stays in the page's object list. Only the visibility flag for the
                ' orientation the button was drawn in is cleared, so the object still appears in
                ' the other orientation.
                If tempTag.Portrait = True Then
                    tempObject.PortraitVisible = False
                Else
                    tempObject.LandscapeVisible = False
                End If

                b.Visible = False

                ' The tree's AfterSelect handler runs again for the node that is already selected,
                ' as if the user had clicked it, before the selection is cleared.
                Dim t As New TreeViewEventArgs(treeProjects.SelectedNode, TreeViewAction.ByMouse)

                Me.treeProjects_AfterSelect(sender, t)

                CurrentlySelectedButton = Nothing

                ' A subpage object also shows under its page in the project tree, so that branch
                ' is redrawn. A page inside a folder sits one level deeper, under the node keyed
                ' "_P<project>_F<folderID>".
                If tempObject.SubpageName <> "" Then
                    If tempPage.PageFolder = "" Then
                        ReDrawTreeSubPages(tempPage, treeProjects.Nodes.Item("P" & CurrentProjectID.ToString()).Nodes.Item("_P" & CurrentProjectID.ToString() & "_Pages"), tempPage.Name, False)
                    Else
                        ReDrawTreeSubPages(tempPage, treeProjects.Nodes.Item("P" & CurrentProjectID.ToString()).Nodes.Item("_P" & CurrentProjectID.ToString() & "_Pages").Nodes.Item("_P" & CurrentProjectID.ToString() & "_F" & GetPageFolderIDFromName(tempPage.PageFolder, CurrentProjectID)), tempPage.Name, False)
                    End If
                End If

            End If
        End If
    End Sub


	''' <summary>
	''' Arrow keys nudge the highlighted objects by one pixel, or by the grid size with snap to
	''' grid. A button gets no KeyDown for arrow keys and the focus may already have moved to
	''' another object, so the highlighted objects of the selected object's page are moved and
	''' then stored through PageObject_MouseUp, as after a drag.
	''' </summary>
	Private Sub PageObject_KeyUp(sender As Object, e As KeyEventArgs)
        Dim dx As Integer = 0
        Dim dy As Integer = 0
        Dim stepSize As Integer = 1
        ' With snap to grid on and a grid size of 10, Right moves each object 10 pixels. With a
        ' grid size of 0, the step stays at 1 pixel.
        If chkSnapToGrid.Checked And numGridSize.Value > 0 Then stepSize = CInt(numGridSize.Value)
        Select Case e.KeyCode
            Case Keys.Left
                dx = -stepSize
            Case Keys.Right
                dx = stepSize
            Case Keys.Up
                dy = -stepSize
            Case Keys.Down
                dy = stepSize
            Case Else
                Exit Sub
        End Select
        ' Keys are ignored when nothing is selected or when the key came from a button on a
        ' different panel than the selection.
        If CurrentlySelectedButton Is Nothing OrElse CurrentlySelectedButton.Parent IsNot sender.Parent Then Exit Sub

        Dim moved As Boolean = False
        For Each ctrl As Control In CurrentlySelectedButton.Parent.Controls
            ' The border, limit and group-box controls share the panel with the object buttons, so
            ' they are skipped before the cast to Button.
            If ctrl.Name = "BORDER" Or ctrl.Name = "LIMIT" Or ctrl.Name = "GROUPOBJECTBOX" Then Continue For
            If CType(ctrl, Button).FlatAppearance.BorderSize > 0 Then
                ctrl.Location = New Point(ctrl.Left + dx, ctrl.Top + dy)
                moved = True
            End If
        Next
        If Not moved Then Exit Sub

        ' Setting these flags makes PageObject_MouseUp treat the nudge as a finished drag: it
        ' records the undo snapshot and stores the new positions of every bordered button.
        TempButtonState = "MOUSEDOWN"
        DragObjectInProgress = True
        PageObject_MouseUp(CurrentlySelectedButton, New MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0))
        ' Focus goes back to the selected button so that the next arrow key reaches this handler
        ' again.
        CurrentlySelectedButton.Focus()
	End Sub

	''' <summary>
	''' A mouse-up ends one of three ways: it stores a finished drag, it stores a finished resize,
	''' or, when neither is in progress, it applies whichever click-to-edit modes are checked.
	''' </summary>
	Private Sub PageObject_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim b As Button
		b = CType(sender, Button)

		' The clicked button becomes the selection that the keyboard handlers read.
		CurrentlySelectedButton = b

        Dim TempObject As clsPageObject
		Dim TempTag As PageObjectInfo
		TempTag = CType(b.Tag, PageObjectInfo)
		Dim TempProject As clsProject
		TempProject = CType(Projects.Item(TempTag.ProjectID), clsProject)
		Dim TempPage As clsPage
		TempPage = CType(TempProject.Pages.Item(TempTag.PageID), clsPage)

		Dim BorderFound As Boolean = False

		If DragObjectInProgress = True Then
			'It is Page.Controls.Item("LIMIT").Left which will give you your X coordinate of the Limit control. Absolute 
			'position is based off of the form so for the objects, if you're on another panel they work on the parent and the 
			'width and height work the same way using the Limit control.

			Dim xOffset As Integer
			Dim yOffset As Integer

			' The LIMIT control marks the page origin on the panel, so its position is subtracted.
			' For example, with LIMIT at Left 20 and a button at Left 120, the stored X is 100.
			xOffset = -1 * b.Parent.Controls.Item("LIMIT").Left
			yOffset = -1 * b.Parent.Controls.Item("LIMIT").Top

			' Every bordered button on the clicked button's panel is stored, so dragging a
			' multi-selection saves all of it. Each button's object is looked up in the clicked
			' button's page.
			For Each ctrl As Object In sender.parent.controls
                If ctrl.Name = "BORDER" Or ctrl.Name = "LIMIT" Or ctrl.Name = "GROUPOBJECTBOX" Then Continue For
                b = CType(ctrl, Button)

                If b.FlatAppearance.BorderSize > 0 Then
                    TempTag = CType(b.Tag, PageObjectInfo)
                    TempObject = CType(TempPage.Objects.Item(TempTag.ObjectID), clsPageObject)
                    If TempTag.Portrait = True Then
                        ' BorderFound turns True at the first object whose stored position differs
                        ' from its button and is not reset inside the loop.
                        If TempObject.Portrait_X <> b.Left + xOffset Or TempObject.Portrait_Y <> b.Top + yOffset Then
                            BorderFound = True
                        End If
                        If BorderFound = True Then
                            ' TempButtonState is cleared on the first changed object. This way one
                            ' drag takes exactly one snapshot, and it is taken before any moved
                            ' object's new coordinates are written.
                            If TempButtonState = "MOUSEDOWN" Then
                                TempButtonState = ""
                                Undo.UndoProjectID = CurrentProjectID
                                Undo.UndoObjectID = CurrentPageID
                                Undo.UndoType = UndoTypes.Page
                                Undo.UndoObject = Projects(CurrentProjectID).pages(CurrentPageID).Copy(True)
                                Undo.UndoDateTime = Now
                                Undo.UndoDescription = rm.GetString("String1056")
                            End If
                        End If
                        ' The position is written even when it has not changed.
                        TempObject.Portrait_X = b.Left + xOffset
                        TempObject.Portrait_Y = b.Top + yOffset
                    Else
                        If TempObject.Landscape_X <> b.Left + xOffset Or TempObject.Landscape_Y <> b.Top + yOffset Then
                            BorderFound = True
                        End If
                        If BorderFound = True Then
                            If TempButtonState = "MOUSEDOWN" Then
                                TempButtonState = ""
                                Undo.UndoProjectID = CurrentProjectID
                                Undo.UndoObjectID = CurrentPageID
                                Undo.UndoType = UndoTypes.Page
                                Undo.UndoObject = Projects(CurrentProjectID).pages(CurrentPageID).Copy(True)
                                Undo.UndoDateTime = Now
                                Undo.UndoDescription = rm.GetString("String1056")
                            End If
                        End If
                        TempObject.Landscape_X = b.Left + xOffset
                        TempObject.Landscape_Y = b.Top + yOffset
                    End If
                End If
            Next
            DragObjectInProgress = False
            ' If nothing moved, control falls through to the resize check and then to the
            ' click-to-edit modes, as for a plain click.
            If BorderFound = True Then
                sender.parent.refresh()
                Me.UpdateObjectPhysicalProperties()
                Exit Sub
            End If
        End If

        If DragObjectSizeInProgress = True Then

			TempObject = CType(TempPage.Objects.Item(TempTag.ObjectID), clsPageObject)
			If chkSnapToGrid.Checked = True Then
                'Fix the size of the objects to the grid size, but only if it is bigger than the grid size
                If b.Width > numGridSize.Value Then b.Width = CInt(b.Width - b.Width Mod numGridSize.Value)
                If b.Height > numGridSize.Value Then b.Height = CInt(b.Height - b.Height Mod numGridSize.Value)
                'Change object width and height to that of the button, but only if it has changed
            End If

            ' The comparison runs before the new size is stored, so RefreshObjectProperties is
            ' called only when the size really changed.
            If TempObject.Width <> b.Width Or TempObject.Height <> b.Height Then
                Me.RefreshObjectProperties()
            End If

            ' Subpage objects are passed to ConfigurePageObject before their new width and height
            ' are written to the object.
            If TempObject.ObjectType = PageObjectType.Object_SubPage Then 'Subpage
                ConfigurePageObject(sender, TempObject, TempTag.ProjectID, True, True)
			End If
            TempObject.Width = b.Width
            TempObject.Height = b.Height
            b.Refresh()

			DragObjectSizeInProgress = False

			Me.UpdateObjectPhysicalProperties()
			Exit Sub
		End If

		' Both click-to-edit modes can be checked at once, and then both run in this order.
		If btnClickEditCrestronJoin.Checked = True Then ClickEditCrestronJoin()
		If btnClickEditText.Checked = True Then ClickEditText()

	End Sub

	
    ''' <summary>
    ''' Pushes the position and size of the property grid's selected object into the grid rows and,
    ''' when shown, into the ribbon's numeric fields.
    ''' </summary>
    Public Sub UpdateObjectPhysicalProperties()
        'Update the properties grid:
        AdvPropertyGrid1.UpdatePropertyValue("Portrait_X")
        AdvPropertyGrid1.UpdatePropertyValue("Portrait_Y")
        AdvPropertyGrid1.UpdatePropertyValue("Landscape_X")
        AdvPropertyGrid1.UpdatePropertyValue("Landscape_Y")
        AdvPropertyGrid1.UpdatePropertyValue("Width")
        AdvPropertyGrid1.UpdatePropertyValue("Height")

        'Update the ribbon bar properties
        If ribObjectProperties.Visible Then
            Dim tempButton As clsPageObject
            ' While the object ribbon group is visible, the grid's selected object is expected to
            ' be a clsPageObject.
            tempButton = CType(AdvPropertyGrid1.SelectedObject, clsPageObject)

            numObjectHeight.Value = tempButton.Height
            numObjectWidth.Value = tempButton.Width
            ' Only the coordinates of the current page orientation are shown in the X and Y
            ' fields.
            If CurrentPageOrientationPortrait = True Then
                ' Values below the field's Minimum are skipped, because setting a NumericUpDown
                ' below its Minimum throws. The field then keeps its previous value.
                If tempButton.Portrait_X >= numObjectX.Minimum Then numObjectX.Value = tempButton.Portrait_X
                If tempButton.Portrait_Y >= numObjectY.Minimum Then numObjectY.Value = tempButton.Portrait_Y
            Else
                If tempButton.Landscape_X >= numObjectX.Minimum Then numObjectX.Value = tempButton.Landscape_X
                If tempButton.Landscape_Y >= numObjectY.Minimum Then numObjectY.Value = tempButton.Landscape_Y
            End If
        End If

    End Sub

	''' <summary>
	''' The object type comes from the checked toolbox items, tested in order, so a later checked
	''' item overrides an earlier one. If none is checked, the type keeps its default.
	''' </summary>
	Public Function CreatePageObject(ByVal x As Integer, ByVal y As Integer, ByVal fileName As String, ByVal Width As Integer, ByVal Height As Integer, ByVal projectFilename As String, ByVal textLabel As String, ByVal Portrait As Boolean) As clsPageObject
		Dim newPageObject As New clsPageObject

        If ButtonItem9.Checked Then newPageObject.ObjectType = PageObjectType.Object_Button
        If ButtonItem10.Checked Then newPageObject.ObjectType = PageObjectType.Object_Image
        If ButtonItem8.Checked Then newPageObject.ObjectType = PageObjectType.Object_Label
        If ButtonItem47.Checked Then newPageObject.ObjectType = PageObjectType.Object_Gauge
        If ButtonItem85.Checked Then newPageObject.ObjectType = PageObjectType.Object_WebView
        If ButtonItem27.Checked Then newPageObject.ObjectType = PageObjectType.Object_iTunesBrowser
        If ButtonItem151.Checked Then newPageObject.ObjectType = PageObjectType.Object_ColorWheel

        ' A subpage object takes its page name from the preview button's Tag and gets no text
        ' label or image.
        If ButtonItem11.Checked Then
            newPageObject.ObjectType = PageObjectType.Object_SubPage
            newPageObject.SubpageName = CStr(butPreview.Tag)
        Else
            newPageObject.TextLabel = textLabel
            ' The image is copied into the project's "_Files" folder, and the object keeps only
            ' the file name. For example, "C:\img\a.png" in project "D:\p\proj" is copied to
            ' "D:\p\proj_Files\a.png" and stored as "a.png".
            If fileName <> "" Then
                CopyProjectFile(fileName, projectFilename & "_Files\" & Path.GetFileName(fileName), True)
                fileName = Path.GetFileName(fileName)
            End If
            newPageObject.Image_Filename = fileName
        End If

        newPageObject.Autosize = False

		' Only the coordinates for the given orientation are set; the other orientation's
		' coordinates keep their defaults.
		If Portrait = True Then
			newPageObject.Portrait_X = x
			newPageObject.Portrait_Y = y
		Else
			newPageObject.Landscape_X = x
			newPageObject.Landscape_Y = y
		End If


		newPageObject.Width = Width
		newPageObject.Height = Height

		Return newPageObject
	End Function




	Private Sub picPreview_MouseUp(sender As Object, e As MouseEventArgs)

	End Sub

	Private Sub navPaneLeft_Load(sender As Object, e As EventArgs) Handles navPaneLeft.Load

	End Sub

	''' <summary>
	''' Every file directly in the folder, without subfolders, is encrypted to a sibling file whose
	''' last three characters are replaced by the extension. For example, "logo.png" with "dci"
	''' becomes "logo.dci".
	''' </summary>
	Public Sub EncryptDirectoryFiles(ByVal Path As String, ByVal extension As String)
		Dim d As New DirectoryInfo(Path)
		Dim f As FileInfo() = d.GetFiles()
		Dim ff As FileInfo

		For Each ff In f
			Call clsEncryption.EncryptFile(ff.FullName, ff.FullName.Substring(0, ff.FullName.Length - 3) & extension)
		Next
	End Sub

	''' <summary>
	''' Walks the folder tree recursively and encrypts only files whose last three characters are
	''' "PNG" in any letter case. Each original is deleted after it is encrypted if RemovePNGFiles
	''' is set.
	''' </summary>
	Public Sub EncryptImageDirectory(ByVal path As String, ByVal RemovePNGFiles As Boolean, ByVal extension As String)
		Dim d As New DirectoryInfo(path)
		Dim f As FileInfo() = d.GetFiles()
		Dim ff As FileInfo

		For Each ff In f
			If ff.FullName.Substring(ff.FullName.Length - 3).ToUpper = "PNG" Then
                Call clsEncryption.EncryptFile(ff.FullName, ff.FullName.Substring(0, ff.FullName.Length - 3) & extension)
                If RemovePNGFiles = True Then File.Delete(ff.FullName)
            End If
		Next

		Dim dd As DirectoryInfo() = d.GetDirectories()
		Dim ddd As DirectoryInfo

		For Each ddd In dd
			EncryptImageDirectory(ddd.FullName, RemovePNGFiles, extension)
		Next
	End Sub

    ''' <summary>
    ''' Mirrors EncryptImageDirectory recursively: each file matching the extension is decrypted to
    ''' a ".png" sibling and can then be deleted.
    ''' </summary>
    Public Sub DecryptImageDirectory(ByVal path As String, ByVal RemoveFiles As Boolean, ByVal extension As String)
        Dim d As New DirectoryInfo(path)
        Dim f As FileInfo() = d.GetFiles()
        Dim ff As FileInfo

        For Each ff In f
            ' Only the last three characters are compared, so the extension is expected to be
            ' three letters long.
            If ff.FullName.Substring(ff.FullName.Length - 3).ToUpper = extension.ToUpper Then
                Call clsEncryption.DecryptFile(ff.FullName, ff.FullName.Substring(0, ff.FullName.Length - 3) & "png")
                If RemoveFiles = True Then File.Delete(ff.FullName)
            End If
        Next

        Dim dd As DirectoryInfo() = d.GetDirectories()
        Dim ddd As DirectoryInfo

        For Each ddd In dd
            DecryptImageDirectory(ddd.FullName, RemoveFiles, extension)
        Next
    End Sub


	''' <summary>
	''' Asks for a folder and then whether to delete the ".dci" files after decrypting. Cancelling
	''' the folder dialog does nothing.
	''' </summary>
	Public Sub ConvertImageDirectoryToDecrypted()
		Dim path As String = ""
		Dim Result As DialogResult

		Result = FolderBrowserDialog1.ShowDialog
		If Result = Windows.Forms.DialogResult.OK Then
			path = FolderBrowserDialog1.SelectedPath

			If MessageBox.Show("Remove DCI files?", rm.GetString("WARNING"), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Call DecryptImageDirectory(path, True, "dci")
            Else
                Call DecryptImageDirectory(path, False, "dci")
            End If
        End If
    End Sub
	''' <summary>
	''' Asks for a folder and then whether to delete the PNG originals once their ".dci" copies are
	''' written.
	''' </summary>
	Public Sub ConvertImageDirectoryToEncrypted()
		Dim path As String = ""
		Dim Result As DialogResult

		Result = FolderBrowserDialog1.ShowDialog
		If Result = Windows.Forms.DialogResult.OK Then
			path = FolderBrowserDialog1.SelectedPath

			If MessageBox.Show("Remove PNG files?", rm.GetString("WARNING"), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Call EncryptImageDirectory(path, True, "dci")
            Else
                Call EncryptImageDirectory(path, False, "dci")
            End If
        End If
    End Sub

	''' <summary>
	''' An empty name, or one already ending in "dci" (case-sensitive), is returned unchanged, so
	''' running this again does not convert twice. Otherwise the file is encrypted inside the
	''' project's "_Files" folder, and the returned name keeps the original path but swaps the last
	''' four characters. For example, "images\bg.png" encrypts "&lt;project&gt;_Files\bg.png" to
	''' "&lt;project&gt;_Files\bg.dci" and returns "images\bg.dci".
	''' </summary>
	Public Function ConvertImageToEncrypted(ByVal filename As String) As String
		Dim result As String = filename

		If filename <> "" Then
            If filename.Substring(filename.Length - 3) <> "dci" Then
                filename = Path.GetFileName(filename)
                ' Only the bare file name is used, so the source image is looked up directly
                ' inside the "_Files" folder, not in a subfolder.
                clsEncryption.EncryptFile(Projects(CurrentProjectID).filename + "_Files\" + filename, Projects(CurrentProjectID).filename + "_Files\" + filename.Substring(0, filename.Length - 4) + ".dci")
                result = result.Substring(0, result.Length - 4) & ".dci"
            End If
        End If

        Return result
	End Function


	''' <summary>
	''' Converts both orientation backgrounds of every page, plus the normal and selected images of
	''' buttons, gauges and images. Other object types keep their file names.
	''' </summary>
	Public Sub ConvertProjectToEncryptedVersion()
		'This section will convert a project to using encrypted images
		'It is designed to run when opening a project that was written using the old PNG files

		Dim p As clsPage
		Dim o As clsPageObject

		For Each p In Projects(CurrentProjectID).pages
			p.Portrait_Image_Filename = ConvertImageToEncrypted(p.Portrait_Image_Filename)
			p.Landscape_Image_Filename = ConvertImageToEncrypted(p.Landscape_Image_Filename)

			For Each o In p.Objects
				If o.ObjectType = PageObjectType.Object_Button Or o.ObjectType = PageObjectType.Object_Gauge Or o.ObjectType = PageObjectType.Object_Image Then
					o.Image_Filename = ConvertImageToEncrypted(o.Image_Filename)
					o.SelectedImage_Filename = ConvertImageToEncrypted(o.SelectedImage_Filename)
				End If
			Next
		Next
	End Sub
    ''' <summary>
    ''' Every Regex action condition, in a device's own list or its linked-processor list, needs a
    ''' Number or a Label that is neither empty nor "None". The first failure shows a message naming
    ''' the device and returns False.
    ''' </summary>
    Public Function ProjectFitForUpload(ByRef p As clsProject) As Boolean
        For Each TempObject As clsDevice In p.Devices
            For Each TempCondition As clsActionCondition In TempObject.ActionConditions
                If TempCondition.ConditionType = ActionConditionTypes.Regex Then
                    If (TempCondition.Number = "" Or TempCondition.Number = "None") And (TempCondition.Label = "" Or TempCondition.Label = "None") Then
                        MessageBox.Show(TempObject.Name & " : " & rm.GetString("String458"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                End If
            Next
            For Each TempCondition As clsActionCondition In TempObject.LinkedProcessorActionConditions
                If TempCondition.ConditionType = ActionConditionTypes.Regex Then
                    If (TempCondition.Number = "" Or TempCondition.Number = "None") And (TempCondition.Label = "" Or TempCondition.Label = "None") Then
                        MessageBox.Show(TempObject.Name & " : " & rm.GetString("String459"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                End If
            Next
        Next
        Return True
    End Function

	''' <summary>
	''' Rotates the device list so the first device becomes the last. At least one device is needed.
	''' </summary>
	Public Sub ReAddDeviceAtPosition1()
		'This will remove the first device and add it to the end
        Dim p As clsProject
        p = CType(Projects(CurrentProjectID), clsProject)

        Dim d As clsDevice
        d = CType(p.Devices(0), clsDevice)
        p.Devices.RemoveAt(0)
        p.Devices.Add(d)

    End Sub

	''' <summary>
	''' For each object on each page of the current project, the result of Copy(True) for each
	''' action in Actions(1) is appended to Actions(0), and then Actions(1) is emptied. Every object
	''' is expected to have at least two action lists.
	''' </summary>
	Public Sub changetoreleased()
        'This will change all actions to only trigger on the release, not HTML SUBMIT

        Dim a As clsAction
        Dim o As clsPageObject


        Dim p As clsProject
        p = CType(Projects(CurrentProjectID), clsProject)
        Dim pa As clsPage
        For Each pa In p.Pages
            For Each o In pa.Objects
                Dim Actions As ArrayList
                Actions = CType(o.Actions(0), ArrayList)
                For Each a In CType(o.Actions(1), IEnumerable)
                    Actions.Add(a.Copy(True))
                Next
                Actions = CType(o.Actions(1), ArrayList)
                Actions.Clear()
            Next
        Next

    End Sub


	Public Sub AlterProcessorSerial()
	End Sub


    Public Sub TranslateFiles(ByVal CreateEnglishVersion As Boolean)
        With OpenFileDialog1
            .Filter = ".strings file|*.strings"
            Dim result As DialogResult
            result = .ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                Dim s2 As StreamReader = Nothing
                Dim s As StreamReader = Nothing
                Dim w As StreamWriter = Nothing
                Try
                If CreateEnglishVersion = False Then s2 = New StreamReader(.FileName & ".translated.txt")

                s = New StreamReader(.FileName)

                Dim X As Integer
                Dim S1 As String
                Dim t As String
                Dim extension As String

                extension = ".output"
                If CreateEnglishVersion = True Then extension = ".outputenglish"
                w = New StreamWriter(.FileName & extension)

                If CreateEnglishVersion = False Then w.NewLine = vbLf

                ' Empty lines, and lines with no " = " after the first character, are skipped and
                ' use up no translated line. The translated file therefore needs one line per key
                ' line, in the same order.
                While s.Peek <> -1
                    S1 = s.ReadLine

                    If S1.Length > 0 Then
                        X = S1.IndexOf(" = ")
                        If X > 0 Then
                            If CreateEnglishVersion = True Then
                                t = S1.Substring(X + 4, S1.Length - X - 6)
                                w.WriteLine(t)
                            Else
                                Dim translated As String
                                translated = s2.ReadLine
                                t = S1.Substring(0, X)
                                t = t & " = " & Chr(34) & translated & Chr(34) & ";"
                                w.WriteLine(t)
                            End If
                        End If
                    End If
                End While

                Finally
                    ' The Finally block closes every reader and writer that was opened, even if
                    ' reading or writing throws.
                    If s IsNot Nothing Then s.Close()
                    If w IsNot Nothing Then w.Close()
                    If s2 IsNot Nothing Then s2.Close()
                End Try
            End If
        End With

    End Sub
End Class
