' Handles the main form's startup and shutdown, registry-backed settings, fatal-error logging,
' project saving and the building of the project tree. On load, the form refuses a second running
' instance and, outside debug mode, installs handlers that log a crash and set FatalException.
' FatalException then makes FormClosing skip every settings write and prompt. EnterRegistryKeys
' seeds default registry values, and FormClosing later overwrites the main-window ones.
' AddProjectToTree and AddProjectPagesToPageNode build tree nodes whose string keys ("P<i>",
' "_P<i>_Devices", "_P<i>_Pages", "_P<i>_F<n>") are looked up again by key elsewhere, so those
' formats must stay in step.
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Ribbon
Imports Microsoft.Win32
Imports System.Threading
Imports System.Globalization
Imports System.Net.Mail
Imports PadDesigner.modDeviceScripting
Imports PadDesigner.clsRemoteDevice
Imports PadDesigner.clsDevice
Imports PadDesigner.clsPage
Imports PadDesigner.frmAction
Imports PadDesigner.frmScriptWindow
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' After a crash handler has set FatalException, the close goes ahead with nothing saved
        ' and no prompts.
        If FatalException = True Then

        Else


            Dim RegKey As RegistryKey
            RegKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)

            RegKey.SetValue("DefaultImageFolder", OpenFileDialog1.InitialDirectory)

            ' Width and height are written only in the normal window state, so a maximised close
            ' keeps the last non-maximised size for the next start.
            If Me.WindowState = FormWindowState.Maximized Then
                RegKey.SetValue("MainWindowMaximised", True.ToString)
            Else
                RegKey.SetValue("MainWindowMaximised", False.ToString)
                RegKey.SetValue("MainWindowWidth", Me.Width.ToString)
                RegKey.SetValue("MainWindowHeight", Me.Height.ToString)

            End If

            RegKey.Close()

            Dim I As Integer
            Dim Located As Boolean
            Dim MR As DialogResult

            ' The first prompt defaults to No, and answering No cancels the close; only Yes goes
            ' on to the save or discard choice below.
            If MessageBox.Show(rm.GetString("String439"), rm.GetString("WARNING"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Located = False

                ' Only projects with a filename can be saved, so the second prompt appears only
                ' when at least one has one; otherwise the form closes with nothing saved.
                For I = 0 To (Projects.Count - 1)
                    If Projects(I).filename <> "" Then
                        Located = True
                        Exit For
                    End If
                Next I

                If Located = True Then
                    MR = MessageBox.Show(rm.GetString("String440"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                    ' Cancel aborts the close, Yes saves every named project without a backup, and
                    ' No deletes each "<filename>.bak" file, with any file error swallowed.
                    If MR = DialogResult.Cancel Then
                        e.Cancel = True
                        Exit Sub
                    ElseIf MR = DialogResult.Yes Then
                        For I = 0 To (Projects.Count - 1)
                            If Projects(I).filename <> "" Then
                                SaveProject(I, False)
                            End If
                        Next I
                    Else
                        Try
                            If Projects.Count > 0 Then
                                For I = 0 To (Projects.Count - 1)
                                    If System.IO.File.Exists(Projects(I).filename + ".bak") Then
                                        System.IO.File.Delete(Projects(I).filename + ".bak")
                                    End If
                                Next I
                            End If
                        Catch ex As Exception

                        End Try

                    End If
                End If
            Else
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the number read from the remote text file, parsed with the invariant culture so
    ''' "1.25" gives 1.25 whatever the user's locale. Any download or parse failure is swallowed and
    ''' 0.0 is returned, which callers can treat as "no version known".
    ''' </summary>
    Public Function NewVersionDetected() As Double
        Dim strv As String

        Dim myWebClient As New System.Net.WebClient

        Try
            strv = myWebClient.DownloadString("http://www.jalnero.example/democontrol/currentversion.txt")

            myWebClient.Dispose()

            Return Convert.ToDouble(Convert.ToDecimal(strv, CultureInfo.InvariantCulture))
        Catch ex As Exception
        End Try

        myWebClient.Dispose()

        Return 0.0
    End Function


    ''' <summary>
    ''' Handler for exceptions on the UI thread, registered in frmMain_Load only when not in debug
    ''' mode.
    ''' </summary>
    Private Sub MYThreadHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        'Log thread exceptions to our log file
        Dim fname As String

        MessageBox.Show(rm.GetString("String441") + " \JalneRo Resources\logs")

        Try
            ' The name is the time to the minute in twelve digits plus ".err", and the writer
            ' opens with append False. A second failure in the same minute therefore replaces the
            ' earlier log.
            If DEBUG_VERSION = True Then
                fname = "c:\" + Now.ToString("yyyyMMddHHmm") + ".err"
            Else
                fname = HOME_DIR + "Logs\" + Now.ToString("yyyyMMddHHmm") + ".err"
            End If

            Dim srError As StreamWriter = New StreamWriter(fname, False)


            srError.WriteLine(e.Exception.ToString())


            srError.Close()


        Catch cEx As Exception
        End Try

        ' Setting the flag before exiting makes FormClosing skip its registry writes and prompts
        ' during shutdown.
        FatalException = True

        Application.Exit()
        End

    End Sub


    ''' <summary>
    ''' Handler for unhandled exceptions in the AppDomain. It shows the same message, logs through
    ''' WriteErrorLog, sets FatalException and ends the process, like MYThreadHandler.
    ''' </summary>
    Private Sub MYExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        'Log exceptions to our log file

        MessageBox.Show(rm.GetString("String441") + " \JalneRo Resources\logs")

        WriteErrorLog(e.ExceptionObject)

        FatalException = True

        Application.Exit()
        End

    End Sub


    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub


    ''' <summary>
    ''' Renders one page's layout into a new bitmap, which the caller then owns. The temporary
    ''' layout container is disposed before returning.
    ''' </summary>
    Public Function ReturnGenereatedSubPageImage(ByVal projectID As Integer, ByVal pageID As Integer, ByVal Portrait As Boolean)
        Dim w As Integer
        Dim h As Integer
        Dim p As PanelDockContainer
        Dim b As Bitmap
        Dim pg As clsPage

        p = GetPageLayout(Projects(projectID), Projects(projectID).pages(pageID), Portrait, Nothing, True, projectID, pageID)

        pg = Projects(projectID).pages(pageID)

        ' The scrolling dimensions are used only when the page is both a subpage and a scrolling
        ' subpage; otherwise the plain portrait or landscape size is used.
        If Portrait Then
            If pg.Subpage And pg.ScrollingSubpage Then
                w = pg.ScrollingPortraitWidth
                h = pg.ScrollingPortraitHeight
            Else
                w = pg.PortraitWidth
                h = pg.PortraitHeight
            End If

        Else
            If pg.Subpage And pg.ScrollingSubpage Then
                w = pg.ScrollingLandscapeWidth
                h = pg.ScrollingLandscapeHeight
            Else
                w = pg.LandscapeWidth
                h = pg.LandscapeHeight
            End If
        End If

        b = New Bitmap(w, h)

        p.DrawToBitmap(b, New Rectangle(0, 0, w, h))

        p.Dispose()
        p = Nothing

        Return b

    End Function


    ''' <summary>
    ''' Writes one project to its own filename. A project with no filename is skipped silently,
    ''' which is why FormClosing only calls this for named projects.
    ''' </summary>
    Public Sub SaveProject(ByVal ProjectID As Integer, ByVal Backup As Boolean)
        Dim objxPage As clsPage
        Dim prj As clsProject
        Dim fname As String

        prj = Projects(ProjectID)
        fname = prj.filename


        If fname = "" Then
            Exit Sub
        End If

        ' Before the write, each page's NameChanged handler is detached and both preview images
        ' are disposed and cleared, so the pages hold no previews when SaveProjectToFile runs.
        For Each objxPage In prj.Pages
            RemoveHandler objxPage.NameChanged, AddressOf PageNameChanged

            If Not objxPage.PortraitPreviewImage Is Nothing Then
                objxPage.PortraitPreviewImage.Dispose()
                objxPage.PortraitPreviewImage = Nothing
            End If

            If Not objxPage.LandscapePreviewImage Is Nothing Then
                objxPage.LandscapePreviewImage.Dispose()
                objxPage.LandscapePreviewImage = Nothing
            End If

        Next

        SaveProjectToFile(prj, Backup, fname)

        ' Handlers are reattached only after the write; previews stay Nothing.
        For Each objxPage In prj.Pages
            AddHandler objxPage.NameChanged, AddressOf PageNameChanged
        Next
    End Sub

    ''' <summary>
    ''' Opens the settings key, creating it if absent, and fills in a default for each value that is
    ''' missing. GetValue returns Nothing for a missing value, and Nothing = "" is True for VB
    ''' strings, so both missing and empty values get the default.
    ''' </summary>
    Public Sub EnterRegistryKeys()
        Dim RegKey As RegistryKey
        Dim intx As Integer
        Dim si As String

        RegKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)

        If RegKey Is Nothing Then
            RegKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\JalneRo\\PadDesigner")
        End If

        ' Ensures that the recent-file slots RecentFile1 to RecentFile5 all exist.
        For intx = 1 To 5
            si = RegKey.GetValue("RecentFile" + intx.ToString)
            If si = "" Then
                RegKey.SetValue("RecentFile" + intx.ToString, "")
            End If
        Next intx

        si = RegKey.GetValue("ActionWindowLastType")
        If si = "" Then
            RegKey.SetValue("ActionWindowLastType", "0")
        End If

        si = RegKey.GetValue("ActionWindowWidth")
        If si = "" Then
            RegKey.SetValue("ActionWindowWidth", "600")
        End If

        si = RegKey.GetValue("ActionWindowHeight")
        If si = "" Then
            RegKey.SetValue("ActionWindowHeight", "550")
        End If

        si = RegKey.GetValue("ActionWindowLastDevice")
        If si = "" Then
            RegKey.SetValue("ActionWindowLastDevice", "")
        End If

        si = RegKey.GetValue("ActionWindowColumn0Width")
        If si = "" Then
            RegKey.SetValue("ActionWindowColumn0Width", "60")
        End If

        si = RegKey.GetValue("ActionWindowColumn1Width")
        If si = "" Then
            RegKey.SetValue("ActionWindowColumn1Width", "120")
        End If

        si = RegKey.GetValue("ActionWindowColumn2Width")
        If si = "" Then
            RegKey.SetValue("ActionWindowColumn2Width", "250")
        End If

        si = RegKey.GetValue("ActionWindowColumn3Width")
        If si = "" Then
            RegKey.SetValue("ActionWindowColumn3Width", "110")
        End If

        si = RegKey.GetValue("FlagWindowWidth")
        If si = "" Then
            RegKey.SetValue("FlagWindowWidth", "565")
        End If

        si = RegKey.GetValue("FlagWindowHeight")
        If si = "" Then
            RegKey.SetValue("FlagWindowHeight", "406")
        End If

        si = RegKey.GetValue("FlagWindowMaximised")
        If si = "" Then
            RegKey.SetValue("FlagWindowMaximised", False.ToString)
        End If

        si = RegKey.GetValue("LabelWindowWidth")
        If si = "" Then
            RegKey.SetValue("LabelWindowWidth", "565")
        End If

        si = RegKey.GetValue("LabelWindowHeight")
        If si = "" Then
            RegKey.SetValue("LabelWindowHeight", "406")
        End If

        si = RegKey.GetValue("LabelWindowMaximised")
        If si = "" Then
            RegKey.SetValue("LabelWindowMaximised", False.ToString)
        End If

        si = RegKey.GetValue("NumberWindowWidth")
        If si = "" Then
            RegKey.SetValue("NumberWindowWidth", "565")
        End If

        si = RegKey.GetValue("NumberWindowHeight")
        If si = "" Then
            RegKey.SetValue("NumberWindowHeight", "406")
        End If

        si = RegKey.GetValue("NumberWindowMaximised")
        If si = "" Then
            RegKey.SetValue("NumberWindowMaximised", False.ToString)
        End If

        si = RegKey.GetValue("LogTypeWindowWidth")
        If si = "" Then
            RegKey.SetValue("LogTypeWindowWidth", "565")
        End If

        si = RegKey.GetValue("LogTypeWindowHeight")
        If si = "" Then
            RegKey.SetValue("LogTypeWindowHeight", "406")
        End If

        si = RegKey.GetValue("LogTypeWindowMaximised")
        If si = "" Then
            RegKey.SetValue("LogTypeWindowMaximised", False.ToString)
        End If

        si = RegKey.GetValue("CommandWindowWidth")
        If si = "" Then
            RegKey.SetValue("CommandWindowWidth", "800")
        End If

        si = RegKey.GetValue("CommandWindowMaximised")
        If si = "" Then
            RegKey.SetValue("CommandWindowMaximised", False.ToString)
        End If

        si = RegKey.GetValue("CommandWindowHeight")
        If si = "" Then
            RegKey.SetValue("CommandWindowHeight", "652")
        End If

        si = RegKey.GetValue("CommandWindowShowDatabase")
        If si = "" Then
            RegKey.SetValue("CommandWindowShowDatabase", False.ToString)
        End If

        ' The main window defaults to its minimum size and to maximised. FormClosing overwrites
        ' these values on each normal close.
        si = RegKey.GetValue("MainWindowWidth")
        If si = "" Then
            RegKey.SetValue("MainWindowWidth", Me.MinimumSize.Width.ToString)
        End If

        si = RegKey.GetValue("MainWindowMaximised")
        If si = "" Then
            RegKey.SetValue("MainWindowMaximised", True.ToString)
        End If

        si = RegKey.GetValue("MainWindowHeight")
        If si = "" Then
            RegKey.SetValue("MainWindowHeight", Me.MinimumSize.Height.ToString)
        End If

        si = RegKey.GetValue("ShowStartupScreen")
        If si = "" Then
            RegKey.SetValue("ShowStartupScreen", True.ToString)
        End If

        ' The UID is generated once, as a random 10-character string, and then read back into
        ' SYSTEM_UID on every later start.
        si = RegKey.GetValue("UID")
        If si = "" Then
            SYSTEM_UID = GenerateRandomIDString(10)
            RegKey.SetValue("UID", SYSTEM_UID)
        Else
            SYSTEM_UID = si
        End If

        si = RegKey.GetValue("Language")
        If si = "" Then
            RegKey.SetValue("Language", "EN")
        End If


        ' Associates the .pad extension with a "Pad" class whose open command passes the quoted
        ' file path to this executable. Any failure, such as lacking rights to write under
        ' ClassesRoot, is ignored.
        Try
            Using PadKey As RegistryKey = My.Computer.Registry.ClassesRoot.CreateSubKey(".pad")
                PadKey.SetValue("", "Pad", RegistryValueKind.String)
            End Using
            Using CmdKey As RegistryKey = My.Computer.Registry.ClassesRoot.CreateSubKey("Pad\shell\open\command")
                CmdKey.SetValue("", Application.ExecutablePath & " ""%l"" ", RegistryValueKind.String)
            End Using
        Catch ex As Exception

        End Try

        RegKey.Close()

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A second process with the same name exits at once, with FatalException set so that its
        ' FormClosing does nothing.
        If System.Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            FatalException = True
            Application.Exit()
            End
        End If

        PROGRAM_DIR = Application.StartupPath + "\"

        ' DEBUG_VERSION changes only when the marker file exists in the startup folder.
        If File.Exists(PROGRAM_DIR + "debugmenow.dat") Then
            If MessageBox.Show("Run Debug Version?", "DEBUG", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                DEBUG_VERSION = True
            Else
                DEBUG_VERSION = False
            End If

        End If

        ' In debug mode these handlers are not installed, so exceptions are neither logged to file
        ' nor turned into an immediate exit.
        If Not DEBUG_VERSION Then
            AddHandler Application.ThreadException, AddressOf MYThreadHandler

            Dim currentDomain As AppDomain = AppDomain.CurrentDomain
            AddHandler currentDomain.UnhandledException, AddressOf MYExceptionHandler

        End If

    End Sub


    ''' <summary>
    ''' Fills the font list with four fixed names, then adds each distinct FontName used by any
    ''' object on any page, in the order first seen.
    ''' </summary>
    Public Sub RefreshFontsComboBox(ByVal o As clsPageObject, ByVal p As clsProject)
        Dim intx As Integer
        Dim pg As clsPage
        Dim po As clsPageObject
        Dim ThereNot As Boolean

        cboFont.Items.Clear()

        cboFont.Items.Add("Arial-BoldMT")
        cboFont.Items.Add("Courier")
        cboFont.Items.Add("Helvetica")
        cboFont.Items.Add("Verdana")

        ThereNot = True

        For Each pg In p.Pages
            For Each po In pg.Objects
                If po.FontName <> "" Then
                    ThereNot = True
                    For intx = 0 To (cboFont.Items.Count - 1)
                        If cboFont.Items.Item(intx) = po.FontName Then
                            ThereNot = False
                            Exit For
                        End If
                    Next intx
                    If ThereNot Then
                        cboFont.Items.Add(po.FontName)
                    End If

                End If
            Next po
        Next pg

        ' With no FontName set, TextFont is used as a list index, so 0 to 3 select the fixed names
        ' added above.
        If o.FontName = "" Then
            cboFont.SelectedIndex = o.TextFont
        Else
            cboFont.Text = o.FontName
        End If

    End Sub

    ''' <summary>
    ''' Adds project i as a root node keyed "P&lt;i&gt;", with a Devices child and a Pages child.
    ''' The key strings built here must match the ones AddProjectPagesToPageNode looks up.
    ''' </summary>
    Public Sub AddProjectToTree(ByVal i As Integer)
        Dim intx As Integer
        Dim dev As clsDevice
        Dim nod As TreeNode
        Dim p As clsProject
        p = Projects.Item(i)

        treeProjects.Nodes().Add("P" + i.ToString, p.Name, 5, 5)
        treeProjects.Nodes("P" + i.ToString).Tag = "P" + i.ToString

        treeProjects.Nodes("P" + i.ToString).Nodes.Add("_P" + i.ToString + "_Devices", rm.GetString("String547"))
        treeProjects.Nodes("P" + i.ToString).Nodes("_P" + i.ToString + "_Devices").Tag = "_P" + i.ToString + "_Devices"


        intx = 0
        For Each dev In p.Devices

            ' The device type chooses the tree image: 11 or 12 for the two named types and 1 for
            ' any other.
            Select Case dev.DeviceType
                Case DeviceTypes.JalneRo_Processor
                    nod = treeProjects.Nodes("P" + i.ToString).Nodes("_P" + i.ToString + "_Devices").Nodes().Add("D" + intx.ToString, dev.Name, 11, 11)
                Case DeviceTypes.JalneRo_CentroC
                    nod = treeProjects.Nodes("P" + i.ToString).Nodes("_P" + i.ToString + "_Devices").Nodes().Add("D" + intx.ToString, dev.Name, 12, 12)
                Case Else
                    nod = treeProjects.Nodes("P" + i.ToString).Nodes("_P" + i.ToString + "_Devices").Nodes().Add("D" + intx.ToString, dev.Name, 1, 1)
            End Select

            ' Device keys are "D<n>", where n is the position in p.Devices. They carry no project
            ' index, so they are unique only within one Devices node.
            nod.Tag = "D" + intx.ToString

            RefreshDeviceCommandList(dev, nod)

            intx = intx + 1
        Next


        nod = treeProjects.Nodes("P" + i.ToString).Nodes().Add("_P" + i.ToString + "_Pages", rm.GetString("Pages"), 0, 0)

        nod.Tag = "_P" + i.ToString + "_Pages"


        AddProjectPagesToPageNode(p, i, nod)

    End Sub


    ''' <summary>
    ''' Adds folder nodes, then pages, under the Pages node, and finally expands the project and
    ''' selects it. The folder lookup below goes from the tree root, so nodx must be the
    ''' "_P&lt;projectID&gt;_Pages" node.
    ''' </summary>
    Public Sub AddProjectPagesToPageNode(ByVal p As clsProject, ByVal projectID As Integer, ByVal nodx As TreeNode)
        Dim objxPage As clsPage
        Dim objxPageFolder As clsPageFolder
        Dim projnod As TreeNode
        Dim intx As Integer
        Dim intFolderCount As Integer


        ' Folder nodes are numbered from 1 in PageFolders order, so the second folder becomes
        ' "_P<id>_F2".
        intFolderCount = 1


        For Each objxPageFolder In p.PageFolders
            projnod = nodx.Nodes.Add("_P" + projectID.ToString + "_F" + intFolderCount.ToString, objxPageFolder.Name, 0, 0)
            intFolderCount = intFolderCount + 1
            projnod.Tag = "F"
        Next

        intx = 0

        Dim intz As Integer

        intz = 1

        ' intx counts every page, placed or not, so the index passed always equals the page's
        ' position in p.Pages.
        For Each objxPage In p.Pages

            If objxPage.PageFolder = "" Then
                AddPageToProjectTree(objxPage, projectID, intx, nodx)
            Else

                ' The folder number is found again by matching names in the same order. For
                ' example, a page in folder "B" with folders "A","B" goes under "_P<id>_F2". A
                ' page whose folder name matches no folder is not added to the tree.
                intz = 1
                For Each objxPageFolder In p.PageFolders
                    If objxPageFolder.Name = objxPage.PageFolder Then
                        AddPageToProjectTree(objxPage, projectID, intx, treeProjects.Nodes("P" + projectID.ToString).Nodes("_P" + projectID.ToString + "_Pages").Nodes("_P" + projectID.ToString + "_F" + intz.ToString))
                        Exit For
                    End If

                    intz = intz + 1
                Next

            End If

            intx = intx + 1

        Next

        treeProjects.Nodes("P" + projectID.ToString).Expand()
        treeProjects.Nodes("P" + projectID.ToString).Nodes("_P" + projectID.ToString + "_Devices").Expand()
        treeProjects.Nodes("P" + projectID.ToString).Nodes("_P" + projectID.ToString + "_Pages").Expand()
        treeProjects.SelectedNode = treeProjects.Nodes("P" + projectID.ToString)
        treeProjects.Focus()

    End Sub

End Class
