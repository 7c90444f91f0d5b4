' Lets the user start a project from a blank tablet or phone layout, a template, or an existing
' .pad file, and hands back the chosen path in ProjectFilename before closing. On first activation
' it unpacks template zip archives under HOME_DIR\Templates into folders, then lists each folder
' holding a same-named .pad file as a button in ItemPanel1. Hovering or clicking a template shows
' its sibling .txt description and .png or .jpg preview. Button2 asks for a save path and either
' serializes a new project with BinaryFormatter or copies the selected template's .pad file and
' _Files folder there.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.Windows.Forms
Imports System.Text
Imports Microsoft.Win32
Imports System.IO
Imports System.Drawing.Bitmap
Imports System.Resources
Imports System.Threading
Imports System.Globalization
Imports System.Runtime.Serialization.Formatters.Binary

Imports Ionic.Zip


Public Class frmNewProjectSelection
    ''' <summary>
    ''' The form's result: set to the opened, created or copied .pad path just before Close, and
    ''' left as "" when the form closes without a choice.
    ''' </summary>
    Public ProjectFilename As String = ""
    Public CopyProject As Int32 = -1
    ''' <summary>
    ''' Guards the Activated handler, because Activated fires each time the form regains focus and
    ''' rerunning it would add duplicate template and recent-file buttons.
    ''' </summary>
    Private FirstTime As Boolean = True
    Public ShowRecent As Boolean = False
    Public ShowLanguage As Boolean = False
    Private Sub frmNewProject_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If FirstTime = True Then
            FirstTime = False

            ' Both flags must be set here, while Load also reveals the language picker when
            ' DEBUG_VERSION is set or languages.dat exists.
            If ShowLanguage = True And DEBUG_VERSION = True Then
                cboLanguages.Visible = True
                PictureBox1.Visible = True
            End If

            If ShowRecent = True Then
                btnRecent.Visible = True
                LoadUpRecentFiles()
            End If

            ' Unzipping must come before listing, so that templates unpacked in this call already
            ' have their folders and .pad files when the list is built.
            UnzipProjectTemplates()
            AddProjectTemplatesToList()
        End If
    End Sub
    ''' <summary>
    ''' A template counts only when a subfolder holds a .pad named after the folder, e.g.
    ''' Templates\Game\Game.pad; other folders are skipped. The full .pad path goes into Tag, which
    ''' the click, hover and Button2 handlers all read back.
    ''' </summary>
    Sub AddProjectTemplatesToList()
        'get list of files
        Dim TheDir As New IO.DirectoryInfo(HOME_DIR & "Templates")
        Dim nFile As IO.DirectoryInfo
        Dim nCount As Int32 = 0
        Dim theButton As ButtonItem
        Dim nFiles() As IO.DirectoryInfo = TheDir.GetDirectories()
        For Each nFile In nFiles
            If IO.File.Exists(nFile.FullName & "\" & nFile.Name & ".pad") Then
                theButton = New ButtonItem()
                theButton.ButtonStyle = eButtonStyle.ImageAndText
                theButton.ImagePosition = eImagePosition.Left
                theButton.Image = ImageList1.Images(0)
                AddHandler theButton.Click, AddressOf btnTemplate_Click
                AddHandler theButton.MouseHover, AddressOf btnTemplate_MouseHover
                theButton.Tag = nFile.FullName & "\" & nFile.Name & ".pad"
                theButton.Text = nFile.Name
                ItemPanel1.Items.Add(theButton)
            End If
        Next
    End Sub
    Private Sub btnTemplate_Click(sender As Object, e As EventArgs)
        Dim thebutton As ButtonItem = sender
        ClearAllCheckedButtons()
        thebutton.Checked = True
        ' Dropping the last four characters strips ".pad", so Templates\Game\Game.pad gives the
        ' base Templates\Game\Game, used to look for Game.txt, Game.png and Game.jpg next to it.
        Dim FilenameOnly As String = thebutton.Tag.Substring(0, Len(thebutton.Tag) - 4)
        lblDescription.Text = ""
        ' The old preview is disposed before being replaced, because Image.FromFile keeps its
        ' source file open until the image is disposed.
        If (Not picPreview.Image Is Nothing) Then
            picPreview.Image.Dispose()
        End If
        picPreview.Image = Nothing
        If IO.File.Exists(FilenameOnly & ".txt") Then
            FillInDescription(FilenameOnly & ".txt")
        End If
        ' PNG takes priority; a JPG is used only when no PNG exists, and with neither the preview
        ' stays empty.
        If IO.File.Exists(FilenameOnly & ".png") Then
            picPreview.Image = Image.FromFile(FilenameOnly & ".png")
        ElseIf IO.File.Exists(FilenameOnly & ".jpg") Then
            picPreview.Image = Image.FromFile(FilenameOnly & ".jpg")
        Else
            If (Not picPreview.Image Is Nothing) Then
                picPreview.Image.Dispose()
            End If
            picPreview.Image = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Puts the whole text file into the description label. Any read error is caught and ignored,
    ''' so the label keeps the empty text the callers set before calling.
    ''' </summary>
    Sub FillInDescription(filename As String)
        Try
            Dim TR As System.IO.TextReader
            TR = New System.IO.StreamReader(filename)
            lblDescription.Text = TR.ReadToEnd()
            TR.Close()
            TR = Nothing
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the same description and preview as a click, without changing which button is checked.
    ''' </summary>
    Private Sub btnTemplate_MouseHover(sender As Object, e As EventArgs)
        Dim thebutton As ButtonItem = sender
        Dim FilenameOnly As String = thebutton.Tag.Substring(0, Len(thebutton.Tag) - 4)
        lblDescription.Text = ""
        If (Not picPreview.Image Is Nothing) Then
            picPreview.Image.Dispose()
        End If
        picPreview.Image = Nothing
        If IO.File.Exists(FilenameOnly & ".txt") Then
            FillInDescription(FilenameOnly & ".txt")
        End If

        If IO.File.Exists(FilenameOnly & ".png") Then
            picPreview.Image = Image.FromFile(FilenameOnly & ".png")
        ElseIf IO.File.Exists(FilenameOnly & ".jpg") Then
            picPreview.Image = Image.FromFile(FilenameOnly & ".jpg")
        Else
            If (Not picPreview.Image Is Nothing) Then
                picPreview.Image.Dispose()
            End If
            picPreview.Image = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Each zip in the Templates folder is unpacked into a folder of the same name without ".zip",
    ''' e.g. Templates\Game.zip into Templates\Game. The archive is extracted only when that folder
    ''' did not exist yet, so it is unpacked once and later runs leave the existing folder alone.
    ''' </summary>
    Sub UnzipProjectTemplates()
        'get list of files
        Dim TheDir As New IO.DirectoryInfo(HOME_DIR & "Templates")
        Dim nFile As IO.FileInfo
        Dim nCount As Int32 = 0
        Dim OK As Boolean = False
        ' With On Error Resume Next, a failing step such as a missing Templates folder or an
        ' unreadable archive does not raise; execution carries on with the next statement.
        On Error Resume Next
        Dim nFiles() As IO.FileInfo = TheDir.GetFiles("*.zip")
        For Each nFile In nFiles
            OK = True
            If Not IO.Directory.Exists(HOME_DIR & "Templates\" & Mid(nFile.Name, 1, Len(nFile.Name) - 4)) Then
                Directory.CreateDirectory(HOME_DIR & "Templates\" & Mid(nFile.Name, 1, Len(nFile.Name) - 4))
            Else
                OK = False
            End If
            If OK = True Then
                Using theZip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(nFile.FullName)
                    ' DoNotOverwrite keeps any file already present in the target folder instead
                    ' of replacing it.
                    theZip.ExtractAll(Mid(nFile.FullName, 1, Len(nFile.FullName) - 4), ExtractExistingFileAction.DoNotOverwrite)
                End Using
            End If
        Next

    End Sub
    Private Sub frmNewProjectSelection_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the last preview image and the file it was loaded from.
        If (Not picPreview.Image Is Nothing) Then
            picPreview.Image.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Reapplies every visible caption from the current resource manager rm; SetCurrentLanguage
    ''' calls it after rebuilding rm for a new culture.
    ''' </summary>
    Sub SetFormLanguage()
        me.text= rm.GetString("String695")
        btnBlankiPad.Text = rm.GetString("String696")
        btnBlankiPhone.Text = rm.GetString("String697")
        btnRecent.Text = rm.GetString("String698")
        btnOnlineTemplates.Text = rm.GetString("String699")
        Label1.Text = rm.GetString("String700")
        Label2.Text = rm.GetString("Description")
        Button2.Text = rm.GetString("String702")
        chkShowAtStartup.Text = rm.GetString("String701")
    End Sub
    ''' <summary>
    ''' The language code is stored in the registry first, then mapped to a culture name; any code
    ''' outside the six listed falls back to "en". The UI culture is set before rm is rebuilt, so
    ''' later GetString calls, here and anywhere else using rm, return text for that culture.
    ''' </summary>
    Public Sub SetCurrentLanguage(NewLanguage As String)
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)
        key.SetValue("Language", NewLanguage)
        key.Close()

        Select Case NewLanguage
            Case "EN"
                CurrentCultureString = "en"
            Case "FR"
                CurrentCultureString = "fr"
            Case "DE"
                CurrentCultureString = "de"
            Case "PT"
                CurrentCultureString = "pt"
            Case "ES"
                CurrentCultureString = "es"
            Case "ZH"
                CurrentCultureString = "zh"
            Case Else
                CurrentCultureString = "en"
        End Select
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(CurrentCultureString)
        rm = New System.Resources.ResourceManager("PadDesigner.Language", Me.GetType().Assembly)
        SetFormLanguage()
        me.Refresh()
    End Sub
    Private Sub frmNewProjectSelection_Load(sender As Object, e As EventArgs) Handles Me.Load
        Undo.Clear()
        ' Index 0 has no case in cboLanguages_SelectedIndexChanged, so selecting it here changes
        ' no language setting.
        cboLanguages.SelectedIndex = 0
        SetFormLanguage()
        If DEBUG_VERSION = True Or IO.File.Exists(PROGRAM_DIR & "languages.dat") = True Then
            PictureBox1.Visible = True
            cboLanguages.Visible = True
        End If
        ' Keeps the preview drawn above any control it overlaps.
        picPreview.BringToFront()

    End Sub
    ''' <summary>
    ''' The full path is kept in the button's Tooltip; if the file has been moved or deleted since
    ''' it was recorded, an error message is shown and the form stays open.
    ''' </summary>
    Private Sub RecentButton_Click(sender As Object, e As EventArgs)
        Dim TheButton As ButtonItem
        TheButton = sender

        If IO.File.Exists(TheButton.Tooltip) Then
            ProjectFilename = TheButton.Tooltip
            Me.Close()
        Else
            MessageBox.Show(rm.GetString("String703"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
        End If
    End Sub
    ''' <summary>
    ''' Reads RecentFile1 to RecentFile5; a missing value comes back as Nothing, which VB compares
    ''' equal to "", so absent slots add no button.
    ''' </summary>
    Sub LoadUpRecentFiles()
        ' Loads the last 5 recent files and adds them as sub items of btnRecent
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)
        Dim i As Integer
        For i = 1 To 5

            Dim TheTempString As String = key.GetValue("RecentFile" & i.ToString)
            If TheTempString <> "" Then
                Dim theButton As New ButtonItem
                ' Only the file name is shown as the button text, while the full path in Tooltip
                ' is what RecentButton_Click opens.
                theButton.Text = Path.GetFileName(TheTempString)
                theButton.Tooltip = TheTempString
                btnRecent.SubItems.Add(theButton)

                AddHandler theButton.Click, AddressOf RecentButton_Click
            End If
        Next
        key.Close()
    End Sub
    ''' <summary>
    ''' Keeps the ItemPanel1 buttons acting as a single choice: each selection handler clears all
    ''' checks before checking its own button.
    ''' </summary>
    Sub ClearAllCheckedButtons()
        For Each theButton As ButtonItem In ItemPanel1.Items
            theButton.Checked = False
        Next
    End Sub

    Private Sub btnBlankiPad_Click(sender As Object, e As EventArgs) Handles btnBlankiPad.Click
        ClearAllCheckedButtons()
        btnBlankiPad.Checked = True
        If (Not picPreview.Image Is Nothing) Then
            picPreview.Image.Dispose()
        End If
        picPreview.Image = Nothing
        lblDescription.Text = ""
        ' Restores the caption that other handlers may have replaced.
        Label1.Text = rm.GetString("String700")
    End Sub
    ''' <summary>
    ''' Opens any .pad file through a dialog instead of creating one; cancelling leaves the form
    ''' open.
    ''' </summary>
    Private Sub btnRecent_Click(sender As Object, e As EventArgs) Handles btnRecent.Click
        If (Not picPreview.Image Is Nothing) Then
            picPreview.Image.Dispose()
        End If
        picPreview.Image = Nothing
        lblDescription.Text = ""
        Label1.Text = rm.GetString("String700")
        With OpenFileDialog1
            .Filter = rm.GetString("String704") & "|*.pad"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ProjectFilename = .FileName
                Me.Close()
            End If
        End With
    End Sub
    Private Sub btnBlankiPhone_Click(sender As Object, e As EventArgs) Handles btnBlankiPhone.Click
        ClearAllCheckedButtons()
        btnBlankiPhone.Checked = True
        If (Not picPreview.Image Is Nothing) Then
            picPreview.Image.Dispose()
        End If
        ' Clicking the phone choice always resets the size to 320 x 480, matching the width and
        ' height Button2 uses for btniPhone4.
        btnBlankiPhone.Text = rm.GetString("String697") & " (320 x 480)"
            btniPhone4.Checked = True
            btniPhone5.Checked = False
            btniPhone6.Checked = False
            btniPhone6Plus.Checked = False


        picPreview.Image = Nothing
        lblDescription.Text = ""
        Label1.Text = rm.GetString("String700")
    End Sub
    ''' <summary>
    ''' Builds a project with a single home page, writes it with BinaryFormatter, and creates its
    ''' "&lt;name&gt;.pad_Files" folder. If the .pad or its folder already exists, anything but Yes
    ''' returns early, leaving ProjectFilename unchanged.
    ''' </summary>
    Sub CreateNewProject(TheName As String, TheFolder As String, Width As Integer, Height As Integer)
        Dim p As New clsProject
        p.Name = TheName
            p.Width = Width
            p.Height = Height
            p.Filename = TheFolder & "\" & TheName & ".pad"
            Dim NewPage As New clsPage
            NewPage.Name = rm.GetString("String705")
            NewPage.Homepage = True
            p.Pages.Add(NewPage)
            ' An existing _Files folder triggers the warning too, since its contents would be
            ' reused by the new project.
            If IO.File.Exists(p.Filename) Or IO.Directory.Exists(p.Filename & "_Files") Then
                If MessageBox.Show(rm.GetString("String706"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel) <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
            End If
            Dim s As New FileStream(p.Filename, FileMode.Create)
            Dim formatter As New BinaryFormatter
            formatter.Serialize(s, p)
            s.Close()
            ' ProjectFilename is set only after the file has been written, so a declined overwrite
            ' never reports a path.
            ProjectFilename = p.Filename
            If Not System.IO.Directory.Exists(p.Filename & "_Files") Then
                System.IO.Directory.CreateDirectory(p.Filename & "_Files")
            End If
            ' The default sound is copied into the project's folder only when it ships with the
            ' program, replacing any copy already there.
            If IO.File.Exists(PROGRAM_DIR & "defaultsound.wav") Then
                System.IO.File.Copy(PROGRAM_DIR & "defaultsound.wav", (p.Filename & "_Files\defaultsound.wav"), True)
            End If

    End Sub
    ''' <summary>
    ''' The selection is checked in order: blank tablet, then blank phone, then a checked template.
    ''' If none is checked, nothing is created and the form stays open.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        Dim TheBaseFileName As String = Path.GetFileName(SaveFileDialog1.FileName)
        ' Removing four characters assumes the dialog returned a name ending in ".pad":
        ' C:\Work\MyApp.pad gives MyApp.
        TheBaseFileName = TheBaseFileName.Substring(0, Len(TheBaseFileName) - 4)
        ' Names with spaces are refused before ValidFileName is consulted.
        If TheBaseFileName.Contains(" ") Then
            MessageBox.Show(rm.GetString("String707"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If
        If ValidFileName(TheBaseFileName) = False Then
            MessageBox.Show(rm.GetString("String708") & " \ / : * ? # < > |", rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If btnBlankiPad.Checked = True Then
            CreateNewProject(TheBaseFileName, Path.GetDirectoryName(SaveFileDialog1.FileName), 768, 1024)
            Me.Close()
            Exit Sub
        End If
        ' The size handlers keep one size button checked, so one CreateNewProject call runs, e.g.
        ' btniPhone6 gives 375 x 667.
        If btnBlankiPhone.Checked = True Then
            If btniPhone4.Checked = True Then
                CreateNewProject(TheBaseFileName, Path.GetDirectoryName(SaveFileDialog1.FileName), 320, 480)
            End If
            If btniPhone5.Checked = True Then
                CreateNewProject(TheBaseFileName, Path.GetDirectoryName(SaveFileDialog1.FileName), 320, 568)
            End If
            If btniPhone6.Checked = True Then
                CreateNewProject(TheBaseFileName, Path.GetDirectoryName(SaveFileDialog1.FileName), 375, 667)
            End If
            If btniPhone6Plus.Checked = True Then
                CreateNewProject(TheBaseFileName, Path.GetDirectoryName(SaveFileDialog1.FileName), 414, 736)
            End If
            Me.Close()
            Exit Sub
        End If

        ' Templates receive the full save path including its extension, while blank projects get
        ' the base name and folder separately.
        For Each theButton As ButtonItem In ItemPanel1.Items
            If theButton.Checked = True Then
                CreateCopyProject(SaveFileDialog1.FileName, theButton.Tag)
                Me.Close()
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Copies the template's .pad file and its "&lt;template&gt;.pad_Files" folder to the
    ''' destination, overwriting existing files. A declined overwrite prompt returns before anything
    ''' is copied and leaves ProjectFilename unchanged.
    ''' </summary>
    Sub CreateCopyProject(DestinationFileName As String, SourceFileName As String)
        If IO.File.Exists(DestinationFileName) Or IO.Directory.Exists(DestinationFileName & "_Files") Then
            If MessageBox.Show(rm.GetString("String706"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If
        If Not System.IO.Directory.Exists(DestinationFileName & "_Files") Then
            System.IO.Directory.CreateDirectory(DestinationFileName & "_Files")
        End If

        My.Computer.FileSystem.CopyFile(SourceFileName, DestinationFileName, True)
        My.Computer.FileSystem.CopyDirectory(SourceFileName & "_Files", DestinationFileName & "_Files", True)
        ProjectFilename = DestinationFileName

    End Sub

    ''' <summary>
    ''' Stores the choice as the string "True" or "False" under ShowStartupScreen.
    ''' </summary>
    Private Sub chkShowAtStartup_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowAtStartup.CheckedChanged
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)

        If chkShowAtStartup.Checked = True Then
            key.SetValue("ShowStartupScreen", True.ToString)
        Else
            key.SetValue("ShowStartupScreen", False.ToString)
        End If
        key.Close()
    End Sub

    ''' <summary>
    ''' If the browser cannot be started, the error message names the address so the user can open
    ''' it by hand.
    ''' </summary>
    Private Sub btnOnlineTemplates_Click(sender As Object, e As EventArgs) Handles btnOnlineTemplates.Click
        lblDescription.Text = ""
        Label1.Text = rm.GetString("Screenshot")
        Try
            System.Diagnostics.Process.Start("http://www.jalnero.com/software.php")
        Catch ex As Exception
            MessageBox.Show(rm.GetString("String438") & " www.jalnero.com/software.php", rm.GetString("StringERROR"), MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub btnBlankiPad_MouseHover(sender As Object, e As EventArgs) Handles btnBlankiPad.MouseHover
        If (Not picPreview.Image Is Nothing) Then
            picPreview.Image.Dispose()
        End If
        picPreview.Image = Nothing
        lblDescription.Text = ""
        picPreview.Visible = True
        Label1.Text = rm.GetString("String700")

    End Sub

    Private Sub btnBlankiPhone_MouseHover(sender As Object, e As EventArgs) Handles btnBlankiPhone.MouseHover
        lblDescription.Text = ""
        If (Not picPreview.Image Is Nothing) Then
            picPreview.Image.Dispose()
        End If
        picPreview.Image = Nothing
        picPreview.Visible = True
        Label1.Text = rm.GetString("String700")
    End Sub

    Private Sub btnRecent_MouseHover(sender As Object, e As EventArgs) Handles btnRecent.MouseHover
        lblDescription.Text = ""
        If (Not picPreview.Image Is Nothing) Then
            picPreview.Image.Dispose()
        End If
        picPreview.Image = Nothing
        picPreview.Visible = True
        Label1.Text = rm.GetString("String700")
    End Sub

    Private Sub btnOnlineTemplates_MouseHover(sender As Object, e As EventArgs) Handles btnOnlineTemplates.MouseHover
        If (Not picPreview.Image Is Nothing) Then
            picPreview.Image.Dispose()
        End If
        ' A clone is shown so that disposing the preview later never disposes the image owned by
        ' picOnlinePreview.
        picPreview.Image = picOnlinePreview.Image.Clone
        lblDescription.Text = ""
        picPreview.Visible = True
        Label1.Text = rm.GetString("String700")
    End Sub

    ''' <summary>
    ''' Combo positions 1 to 6 map to language codes; any other index, including 0, leaves the
    ''' language as it is.
    ''' </summary>
    Private Sub cboLanguages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLanguages.SelectedIndexChanged
        Select Case cboLanguages.SelectedIndex
            Case 1
                SetCurrentLanguage("EN")
            Case 2
                SetCurrentLanguage("ES")
            Case 3
                SetCurrentLanguage("FR")
            Case 4
                SetCurrentLanguage("DE")
            Case 5
                SetCurrentLanguage("PT")
            Case 6
                SetCurrentLanguage("ZH")
        End Select
    End Sub
    Private Sub btnWizard_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Unlike the other hover handlers, this hides the preview box; they set Visible back to True.
    ''' </summary>
    Private Sub btnWizard_MouseHover(sender As Object, e As EventArgs)
        If (Not picPreview.Image Is Nothing) Then
            picPreview.Image.Dispose()
        End If
        picPreview.Image = Nothing
        lblDescription.Text = ""
        picPreview.Visible = False
        Label1.Text = rm.GetString("String1142")
    End Sub

    ''' <summary>
    ''' Each size handler checks its own button, unchecks the other three, and puts the size in the
    ''' caption, using the same dimensions Button2 passes to CreateNewProject.
    ''' </summary>
    Private Sub btniPhone4_Click(sender As Object, e As EventArgs) Handles btniPhone4.Click
        btnBlankiPhone.Text = rm.GetString("String697") & " (320 x 480)"
            btniPhone4.Checked = True
            btniPhone5.Checked = False
            btniPhone6.Checked = False
            btniPhone6Plus.Checked = False
    End Sub

    Private Sub btniPhone5_Click(sender As Object, e As EventArgs) Handles btniPhone5.Click
        btnBlankiPhone.Text = rm.GetString("String697") & " (320 x 568)"
            btniPhone4.Checked = False
            btniPhone5.Checked = True
            btniPhone6.Checked = False
            btniPhone6Plus.Checked = False
    End Sub

    Private Sub btniPhone6_Click(sender As Object, e As EventArgs) Handles btniPhone6.Click
        btnBlankiPhone.Text = rm.GetString("String697") & " (375 x 667)"
            btniPhone4.Checked = False
            btniPhone5.Checked = False
            btniPhone6.Checked = True
            btniPhone6Plus.Checked = False
    End Sub

    Private Sub btniPhone6Plus_Click(sender As Object, e As EventArgs) Handles btniPhone6Plus.Click
        btnBlankiPhone.Text = rm.GetString("String697") & " (414 x 736)"
            btniPhone4.Checked = False
            btniPhone5.Checked = False
            btniPhone6.Checked = False
            btniPhone6Plus.Checked = True
    End Sub

    Private Sub frmNewProjectSelection_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
    End Sub
End Class
