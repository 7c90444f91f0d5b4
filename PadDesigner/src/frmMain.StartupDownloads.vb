Imports clsIRDatabase
Imports JalneRoControlLibrary
Imports System.Threading
Imports System.Globalization
Imports System.IO
Imports System.Data.SqlClient
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.ComponentModel.ProgressChangedEventArgs
Imports System.ComponentModel.AsyncCompletedEventArgs
Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Imports System.Data.SQLite
Imports System.Drawing.Text
Imports Ionic.Zip
Imports Ionic.Zlib
Imports System.Deployment.Application
Imports System.Text
Imports System.Web
Imports Renci.SshNet
Imports System.Collections
Partial Public Class frmMain
    Inherits Office2007RibbonForm


    ''' <summary>
    ''' Setup runs only once. The Static flag keeps its value between calls, so a later Shown event
    ''' only refreshes the form.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        Static FirstTime As Boolean = True

        If FirstTime = True Then

            FirstTime = False

            ' The project tree fills the navigation panel's width and leaves a 30-pixel strip at
            ' the bottom of its height.
            treeProjects.Width = NavigationPanePanel2.Width
            treeProjects.Height = NavigationPanePanel2.Height - 30


            Me.Refresh()

            ' This is called before any registry value is read further down, both here and in
            ' CheckInitialUserDownload.
            EnterRegistryKeys()

            ' The UI culture is set before the ResourceManager is built and SetFormLanguage runs,
            ' so every rm.GetString lookup in this handler returns text for that culture.
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(CurrentCultureString)

            rm = New System.Resources.ResourceManager("PadDesigner.Language", Me.GetType().Assembly)
            SetFormLanguage()
            Me.Refresh()

            Dim NewUser As Boolean = False

            ' In debug builds PROGRAM_DIR is replaced. Every marker-file check below is made
            ' against PROGRAM_DIR, so this decides which features get enabled.
            If DEBUG_VERSION = True Then

                PROGRAM_DIR = "C:\Program Files (x86)\JalneRo Software Ltd\JalneRo Designer\"

            End If

            ' HOME_DIR ends with a backslash, because every later path is built by plain string
            ' concatenation onto it.
            HOME_DIR = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\"

            ' A missing resources folder is taken as a first run. NewUser then forces the
            ' downloads below to be retried from scratch.
            If Directory.Exists(HOME_DIR & "JalneRo Resources") = False Then
                Directory.CreateDirectory(HOME_DIR & "JalneRo Resources")
                NewUser = True

            End If

            ' From here on, HOME_DIR is the resources folder, and every folder named below lives
            ' inside it.
            HOME_DIR = HOME_DIR & "JalneRo Resources\"

            If NewUser = True Then
                ' Old resource files are moved only on a first run, before the user is told where
                ' the new home folder is.
                MoveOldResourceFiles()

                MessageBox.Show(rm.GetString("String421") & HOME_DIR & vbCrLf & vbCrLf & rm.GetString("String422"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


            ' Each folder is created only when it is missing. Downloaded Files must exist before
            ' CheckInitialUserDownload and UnzipNewDownloadFiles write to it or list it.
            If Directory.Exists(HOME_DIR & "Templates") = False Then Directory.CreateDirectory(HOME_DIR & "Templates")
            If Directory.Exists(HOME_DIR & "Images") = False Then Directory.CreateDirectory(HOME_DIR & "Images")
            If Directory.Exists(HOME_DIR & "Sounds") = False Then Directory.CreateDirectory(HOME_DIR & "Sounds")
            If Directory.Exists(HOME_DIR & "Databases") = False Then Directory.CreateDirectory(HOME_DIR & "Databases")
            If Directory.Exists(HOME_DIR & "Commands") = False Then Directory.CreateDirectory(HOME_DIR & "Commands")
            If Directory.Exists(HOME_DIR & "Logs") = False Then Directory.CreateDirectory(HOME_DIR & "Logs")
            If Directory.Exists(HOME_DIR & "Downloaded Files") = False Then Directory.CreateDirectory(HOME_DIR & "Downloaded Files")
            If Directory.Exists(HOME_DIR & "Background Images") = False Then Directory.CreateDirectory(HOME_DIR & "Background Images")
            If Directory.Exists(HOME_DIR & "Building Blocks") = False Then Directory.CreateDirectory(HOME_DIR & "Building Blocks")
            If Directory.Exists(HOME_DIR & "Devices") = False Then Directory.CreateDirectory(HOME_DIR & "Devices")

            TreeProjectsContextMenu = New ContextMenu

            TreeProjectsContextMenu.MenuItems.Add(rm.GetString("String1042"), New System.EventHandler(AddressOf NewProject))

            treeProjects.ContextMenu = TreeProjectsContextMenu


            ' A project ID of -1 means no project is selected. Projects starts empty and is filled
            ' later.
            CurrentProjectID = -1
            Projects = New ArrayList

            Dim vn As Double

            vn = NewVersionDetected()


            ' The update offer has an upper bound as well as a lower one. With CURRENT_VERSION at
            ' 2.1, a detected 2.5 prompts the user, while 3.0 or 2.0 does not.
            If vn > CURRENT_VERSION And vn < 3 Then
                If MessageBox.Show(rm.GetString("String423") & " (" & vn.ToString & ") - " & rm.GetString("String424"), rm.GetString("INFORMATION"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    System.Diagnostics.Process.Start("http://www.vendor.example/designerupdate.php")

                    ' FatalException is set before Application.Exit, so code that checks it can
                    ' tell this exit apart from a normal close.
                    FatalException = True
                    Application.Exit()
                End If
            End If

            ' These two ribbon bars appear only when their marker file is present in PROGRAM_DIR.
            If File.Exists(PROGRAM_DIR & "marinesecurity.dat") = True Then
                RibbonBar34.Visible = True
            End If

            If File.Exists(PROGRAM_DIR & "legoolus.dat") = True Then
                RibbonBar37.Visible = True
            End If


            ' These flags are cleared here and then only ever turned on below. The flags not
            ' listed here are likewise only set to True in this handler.
            NUVO_ENABLED = False
            OPUS_ENABLED = False
            CRESTRON_ENABLED = False
            LUTRON_ENABLED = False
            RAKO_ENABLED = False
            SYSTEMLINE_ENABLED = False
            LEGRAND_ENABLED = False
            CBUS_ENABLED = False
            ARTNET_ENABLED = False

            If File.Exists(PROGRAM_DIR & "generatexml.dat") = True Then XML_VERSION = True

            PRO_VERSION = CheckForProVersion()
            CheckForUnlimitedGraphics()

            ' Any one of the four trial marker files is enough to set TRIAL_VERSION.
            If File.Exists(PROGRAM_DIR & "trial3862.dat") = True Or File.Exists(PROGRAM_DIR & "trial39F72.dat") = True Or File.Exists(PROGRAM_DIR & "trialSLK42J.dat") = True Or File.Exists(PROGRAM_DIR & "trialSLK32J.dat") = True Then
                TRIAL_VERSION = True

            End If

            ' The warning appears when the trial came from one of the three older marker files.
            ' The fourth file suppresses it.
            If TRIAL_VERSION = True And File.Exists(PROGRAM_DIR & "trialSLK32J.dat") = False Then
                MessageBox.Show("Warning - this is the last software version which allows use of the pro feature trial you are using - if you upgrade to the next version the software will revert to the standard version - please contact support@vendor.example for assistance", rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ButtonItem44.Visible = True
            RibbonBar49.Visible = True

            ' Pro and trial users share the same extra ribbon bars and buttons. The layout is
            ' recalculated after they are shown.
            If PRO_VERSION = True Or TRIAL_VERSION = True Then
                RibbonBar42.Visible = True
                ButtonItem96.Visible = True
                RibbonBar48.Visible = True
                ButtonItem124.Visible = True
                LabelItem76.Visible = True
                txtAutoAssignFilter.Visible = True
                ButtonItem125.Visible = True
                ButtonItem83.Visible = True
                RibbonBar50.RecalcLayout()
            End If


            ' Each integration is enabled by its own marker file, or for any pro or trial user.
            ' For example, CRESTRON_ENABLED becomes true either from its file or from PRO_VERSION
            ' alone.
            If File.Exists(PROGRAM_DIR & "nuvo254.dat") = True Or PRO_VERSION = True Or TRIAL_VERSION = True Then NUVO_ENABLED = True
            If File.Exists(PROGRAM_DIR & "opus153.dat") = True Or PRO_VERSION = True Or TRIAL_VERSION = True Then OPUS_ENABLED = True
            If File.Exists(PROGRAM_DIR & "crestron368.dat") = True Or PRO_VERSION = True Or TRIAL_VERSION = True Then CRESTRON_ENABLED = True
            If File.Exists(PROGRAM_DIR & "lutron632.dat") = True Or PRO_VERSION = True Or TRIAL_VERSION = True Then LUTRON_ENABLED = True
            If File.Exists(PROGRAM_DIR & "rako248.dat") = True Or PRO_VERSION = True Or TRIAL_VERSION = True Then RAKO_ENABLED = True
            If File.Exists(PROGRAM_DIR & "systemline863.dat") = True Or PRO_VERSION = True Or TRIAL_VERSION = True Then SYSTEMLINE_ENABLED = True
            If File.Exists(PROGRAM_DIR & "legrand245.dat") = True Or PRO_VERSION = True Or TRIAL_VERSION = True Then LEGRAND_ENABLED = True
            If File.Exists(PROGRAM_DIR & "cbus762.dat") = True Or PRO_VERSION = True Or TRIAL_VERSION = True Then CBUS_ENABLED = True
            If File.Exists(PROGRAM_DIR & "futronix362.dat") = True Or PRO_VERSION = True Or TRIAL_VERSION = True Then FUTRONIX_ENABLED = True
            If File.Exists(PROGRAM_DIR & "hdl871.dat") = True Or PRO_VERSION = True Or TRIAL_VERSION = True Then HDL_ENABLED = True


            If File.Exists(PROGRAM_DIR & "centroenable.dat") = True Or PRO_VERSION = True Or TRIAL_VERSION = True Then JALNERO_PROCESSOR_ENABLED = True
            ' These three integrations ignore pro and trial status. They turn on only through
            ' their marker file or a debug build.
            If File.Exists(PROGRAM_DIR & "artnet63527G34.dat") = True Or DEBUG_VERSION = True Then ARTNET_ENABLED = True
            If File.Exists(PROGRAM_DIR & "nest635.dat") = True Or DEBUG_VERSION = True Then NEST_ENABLED = True
            If File.Exists(PROGRAM_DIR & "rfremote746.dat") = True Or DEBUG_VERSION = True Then RFREMOTE_ENABLED = True


            If NEST_ENABLED = True Then
                RibbonBar64.Visible = True
            End If

            If RFREMOTE_ENABLED = True Then
                RibbonBar66.Visible = True
            End If

            If NUVO_ENABLED = True Then RibbonBar38.Visible = True

            ' The Artnet module button is hidden explicitly in the Else branch, so its visibility
            ' always matches ARTNET_ENABLED.
            If ARTNET_ENABLED = True Then
                RibbonBar63.Visible = True
                btnArtnetModule.Visible = True
            Else
                btnArtnetModule.Visible = False
            End If

            If OPUS_ENABLED = True Then RibbonBar39.Visible = True
            If CRESTRON_ENABLED = True Then RibbonBar15.Visible = True
            If LUTRON_ENABLED = True Then RibbonBar21.Visible = True
            If RAKO_ENABLED = True Then RibbonBar29.Visible = True
            ' In a single-line If, every statement after Then, including the one after the colon,
            ' is conditional, so both bars appear together.
            If SYSTEMLINE_ENABLED = True Then RibbonBar40.Visible = True : RibbonBar41.Visible = True
            If LEGRAND_ENABLED = True Then RibbonBar44.Visible = True
            If CBUS_ENABLED = True Then RibbonBar45.Visible = True
            If FUTRONIX_ENABLED = True Then RibbonBar60.Visible = True
            If HDL_ENABLED = True Then RibbonBar61.Visible = True

            ' RibbonBar57 is brought to the front, and RibbonBar2 is relaid out so it allows for
            ' the newly visible items.
            If JALNERO_PROCESSOR_ENABLED = True Then
                ButtonItem136.Visible = True
                ButtonItem131.Visible = True

                RibbonBar57.Visible = True
                RibbonBar57.BringToFront()

                RibbonBar2.RecalcLayout()
            End If

            Me.Refresh()

            ' The saved default image folder is used when it holds a value. Otherwise the fallback
            ' below points at the Images folder. Both are overwritten again after the downloads.
            Dim RegKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)
            OpenFileDialog1.InitialDirectory = CStr(RegKey.GetValue("DefaultImageFolder"))
            RegKey.Close()

            If OpenFileDialog1.InitialDirectory = "" Then OpenFileDialog1.InitialDirectory = HOME_DIR & "Images"

            SetMainWindowDefaults()


            ' The first automatic backup is due five minutes after startup, and the timer checks
            ' against AutoSaveBackupTime.
            AutoSaveBackupTime = Now.AddMinutes(5)
            tmrSaveBackup.Enabled = True


            PopulateSavedDevices()

            treeObjects.Top = 29
            butPreview.Parent = Me

            LoadUpRecentFiles()

            ButtonItem9.Checked = True
            ButtonItem15.Checked = True

            CreateCentroDrivers()

            OpenFileDialog2.InitialDirectory = HOME_DIR

            colorObjectHighlight.SelectedColor = Color.Yellow

            colourGrid.SelectedColor = Color.DarkGray

            cboTransition.SelectedIndex = 0
            cboSubPageTransition.SelectedIndex = 0

            ribStart.Checked = True

            ' On a first run, NewUser makes every download flag reset. The following unzip then
            ' picks up any archives already waiting in Downloaded Files.
            CheckInitialUserDownload(NewUser)

            UnzipNewDownloadFiles()

            ' NotLoaded is cleared only after all setup, downloads and unzipping have finished.
            NotLoaded = False

            OpenFileDialog1.InitialDirectory = HOME_DIR & "Images"

            ' A file path passed as the first command-line argument opens that project directly.
            ' Otherwise the startup screen is shown through its timer.
            If My.Application.CommandLineArgs.Count > 0 Then
                OpenProjectFile(My.Application.CommandLineArgs(0).ToString)
            Else
                Dim RegKey2 As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)
                Dim ShowStartupScreen As Boolean = CBool(RegKey2.GetValue("ShowStartupScreen"))
                RegKey2.Close()

                ' The startup screen is shown by a timer after this handler returns, not from
                ' inside it.
                tmrShowStartupScreen.Enabled = True
            End If

        End If

        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Downloads each missing resource archive into Downloaded Files, records each success as a
    ''' registry flag, and unzips it into HOME_DIR. A set is fetched again on a later start until
    ''' its flag reads True.
    ''' </summary>
    Sub CheckInitialUserDownload(AlwaysPerform As Boolean)

        Dim FreeSetDownloaded As Boolean
        Dim Set1Downloaded As Boolean
        Dim DeviceLibrary1Downloaded As Boolean

        Dim Key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)
        ' AlwaysPerform resets only the two graphics-set flags, so both sets download again. The
        ' device library flag is kept.
        If AlwaysPerform = True Then
            Key.SetValue("FreeSetDownloaded", False.ToString)
            Key.SetValue("Set1Downloaded", False.ToString)

        End If

        ' The flags are stored as the strings "True" or "False" and read back with CBool. A
        ' missing value gives Nothing, which CBool turns into False, so the archive counts as not
        ' yet downloaded.
        FreeSetDownloaded = CBool(Key.GetValue("FreeSetDownloaded"))
        Set1Downloaded = CBool(Key.GetValue("Set1Downloaded"))
        DeviceLibrary1Downloaded = CBool(Key.GetValue("DeviceLibrary1Downloaded"))


        If FreeSetDownloaded = False Then
            Try
                ' The arguments are: no credentials, no progress UI, a 20000 ms timeout, and
                ' overwrite of any existing file. The flag is written only after the download
                ' returns without error.
                My.Computer.Network.DownloadFile("http://www.vendor.example/files/FreeSet.zip", HOME_DIR & "Downloaded Files\FreeSet.zip", Nothing, Nothing, False, 20000, True)
                Key.SetValue("FreeSetDownloaded", True.ToString)

                UnzipNewDownloadFiles()
                ' The old-folder cleanup runs only after the free set has been unzipped, because
                ' it compares old files against the newly extracted ones.
                CleanUpVersion135DirectoryStructure()

            Catch ex As Exception
                ' On failure, any partial zip is deleted so that UnzipNewDownloadFiles won't try
                ' to open it. The flag stays False, so the download is retried next time.
                If File.Exists(HOME_DIR & "Downloaded Files\FreeSet.zip") Then
                    Try
                        File.Delete(HOME_DIR & "Downloaded Files\FreeSet.zip")
                    Catch ex2 As Exception

                    End Try

                End If

            End Try

        End If

        If Set1Downloaded = False Then
            Try
                My.Computer.Network.DownloadFile("http://www.vendor.example/files/ProSet1.zip", HOME_DIR & "Downloaded Files\ProSet1.zip", Nothing, Nothing, False, 20000, True)
                Key.SetValue("Set1Downloaded", True.ToString)

                UnzipNewDownloadFiles()

            Catch ex As Exception
                If File.Exists(HOME_DIR & "Downloaded Files\ProSet1.zip") Then
                    Try
                        File.Delete(HOME_DIR & "Downloaded Files\ProSet1.zip")
                    Catch ex2 As Exception

                    End Try

                End If

            End Try

        End If

        If DeviceLibrary1Downloaded = False Then
            Try
                My.Computer.Network.DownloadFile("http://www.vendor.example/files/DeviceLibrary1.zip", HOME_DIR & "Downloaded Files\DeviceLibrary1.zip", Nothing, Nothing, False, 20000, True)
                Key.SetValue("DeviceLibrary1Downloaded", True.ToString)

                UnzipNewDownloadFiles()

            Catch ex As Exception
                If File.Exists(HOME_DIR & "Downloaded Files\DeviceLibrary1.zip") Then
                    Try
                        File.Delete(HOME_DIR & "Downloaded Files\DeviceLibrary1.zip")
                    Catch ex2 As Exception

                    End Try

                End If

            End Try

        End If


        Key.Close()

    End Sub

    ''' <summary>
    ''' Removes files from the old image folder layout when an identical copy already exists in the
    ''' new layout, then deletes each old folder left empty.
    ''' </summary>
    Sub CleanUpVersion135DirectoryStructure()

        CleanUpFreeGraphicsFiles(HOME_DIR & "Images\Buttons", HOME_DIR & "Images\Free Graphics Set\Buttons")
        CleanUpFreeGraphicsFiles(HOME_DIR & "Images\Buttons\Numbers", HOME_DIR & "Images\Free Graphics Set\Numbers")
        CleanUpFreeGraphicsFiles(HOME_DIR & "Images\Buttons\Transport", HOME_DIR & "Images\Free Graphics Set\Transport")
        CleanUpFreeGraphicsFiles(HOME_DIR & "Images\Menus", HOME_DIR & "Images\Free Graphics Set\Menu")
        CleanUpFreeGraphicsFiles(HOME_DIR & "Images\Sources", HOME_DIR & "Images\Free Graphics Set\Sources")

        ' The direction is reversed here: the old location is inside Free Graphics Set, and the
        ' new one is the top-level Background Images folder.
        CleanUpFreeGraphicsFiles(HOME_DIR & "Images\Free Graphics Set\Backgrounds", HOME_DIR & "Background Images")

        'now delete gauge0 and 100 files

        If File.Exists(HOME_DIR & "Images\Gauges\Gauge0.jpg") = True Then System.IO.File.Delete(HOME_DIR & "Images\Gauges\Gauge0.jpg")
        ' Both gauge images are deleted whenever they exist, with no duplicate check.
        If File.Exists(HOME_DIR & "Images\Gauges\Gauge100.jpg") = True Then System.IO.File.Delete(HOME_DIR & "Images\Gauges\Gauge100.jpg")

        'now delete all directories created in version 1.35 which are now redundant as long as the file is also no longer there
        If Directory.Exists(HOME_DIR & "Images\Buttons\Numbers") = True AndAlso Directory.GetFiles(HOME_DIR & "Images\Buttons\Numbers").Length = 0 Then
            System.IO.Directory.Delete(HOME_DIR & "Images\Buttons\Numbers")
        End If

        If Directory.Exists(HOME_DIR & "Images\Buttons\Transport") = True AndAlso Directory.GetFiles(HOME_DIR & "Images\Buttons\Transport").Length = 0 Then
            System.IO.Directory.Delete(HOME_DIR & "Images\Buttons\Transport")
        End If

        If Directory.Exists(HOME_DIR & "Images\Buttons") = True AndAlso Directory.GetFiles(HOME_DIR & "Images\Buttons").Length = 0 Then
            System.IO.Directory.Delete(HOME_DIR & "Images\Buttons")
        End If


        If Directory.Exists(HOME_DIR & "Images\Menus") = True AndAlso Directory.GetFiles(HOME_DIR & "Images\Menus").Length = 0 Then
            System.IO.Directory.Delete(HOME_DIR & "Images\Menus")
        End If

        If Directory.Exists(HOME_DIR & "Images\Sources") = True AndAlso Directory.GetFiles(HOME_DIR & "Images\Sources").Length = 0 Then
            System.IO.Directory.Delete(HOME_DIR & "Images\Sources")
        End If

        If Directory.Exists(HOME_DIR & "Images\Gauges") = True AndAlso Directory.GetFiles(HOME_DIR & "Images\Gauges").Length = 0 Then
            System.IO.Directory.Delete(HOME_DIR & "Images\Gauges")
        End If

        If Directory.Exists(HOME_DIR & "Images\Free Graphics Set\Backgrounds") = True AndAlso Directory.GetFiles(HOME_DIR & "Images\Free Graphics Set\Backgrounds").Length = 0 Then
            System.IO.Directory.Delete(HOME_DIR & "Images\Free Graphics Set\Backgrounds")
        End If

    End Sub

    ''' <summary>
    ''' Extracts every zip in Downloaded Files into HOME_DIR and deletes each archive. After each
    ''' deletion the folder listing restarts, and the method ends when a full pass handles no zip.
    ''' </summary>
    Sub UnzipNewDownloadFiles()
        Dim big_zip As ZipFile
        Dim root As New DirectoryInfo(HOME_DIR & "Downloaded Files")

        While True
            For Each thefile As FileInfo In root.GetFiles()
                Select Case thefile.Extension.ToUpper
                    Case ".ZIP"
                        ' The user is told about each archive before it is extracted. Non-zip
                        ' files in the folder are skipped without a message.
                        MessageBox.Show(rm.GetString("String425") & " " & thefile.Name & " - " & rm.GetString("String426") & vbCrLf & vbCrLf & rm.GetString("String427"), rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Try
                            big_zip = ZipFile.Read(thefile.FullName)

                            big_zip.ExtractExistingFile = ExtractExistingFileAction.OverwriteSilently

                            ' The trailing separator matters. With a base of "C:\Docs\Res\", an
                            ' entry resolving to "C:\Docs\Res2\a.png" does not match the prefix.
                            Dim BaseDir As String = Path.GetFullPath(HOME_DIR)
                            If Not BaseDir.EndsWith(Path.DirectorySeparatorChar.ToString) Then BaseDir &= Path.DirectorySeparatorChar

                            For Each entry As ZipEntry In big_zip.Entries
                                ' An entry is extracted only if its full path stays under
                                ' HOME_DIR. "Images\a.png" passes, while "..\a.png" resolves above
                                ' the base and is skipped.
                                Dim TargetPath As String = Path.GetFullPath(Path.Combine(BaseDir, entry.FileName))
                                If TargetPath.StartsWith(BaseDir, StringComparison.OrdinalIgnoreCase) Then
                                    entry.Extract(HOME_DIR, ExtractExistingFileAction.OverwriteSilently)
                                End If
                            Next
                            big_zip.Dispose()

                        Catch ex As Exception

                        End Try

                        ' A failed read or extraction is ignored. The archive is still deleted
                        ' below, so it won't be tried again.
                        Try
                            big_zip.Dispose()
                        Catch ex As Exception

                        End Try

                        Try
                            File.Delete(thefile.FullName)
                        Catch ex As Exception
                            ' A zip that can't be deleted stays, and the loop goes on to the next file rather than find it again.
                            Continue For
                        End Try

                        ' The jump to NewLoop rescans the folder from the start instead of
                        ' continuing the listing taken before the deletion.
                        GoTo NewLoop
                End Select
            Next

            GoTo ExitLoop
NewLoop:
        End While
ExitLoop:

    End Sub

    ''' <summary>
    ''' Deletes each file in TheDir that RemoveFileIfDuplicate matches in NewDir. After each
    ''' deletion the scan restarts, and it stops once no remaining file matches. A missing TheDir
    ''' does nothing.
    ''' </summary>
    Sub CleanUpFreeGraphicsFiles(ByVal TheDir As String, ByVal NewDir As String)
        If Directory.Exists(TheDir) = False Then Exit Sub


        Dim root As New DirectoryInfo(TheDir)

        While True
            For Each thefile As FileInfo In root.GetFiles()

                If RemoveFileIfDuplicate(thefile.FullName, NewDir) = True Then
                    'delete original file
                    File.Delete(thefile.FullName)
                    GoTo NewLoop
                End If
            Next

            GoTo ExitLoop
NewLoop:
        End While
ExitLoop:



    End Sub

    ''' <summary>
    ''' Despite its name, this deletes nothing. It returns True when a file with the same name
    ''' exists in NewDirectory with the same byte length; for example, 2048 and 2048 bytes match.
    ''' The contents are not compared.
    ''' </summary>
    Function RemoveFileIfDuplicate(ByVal filename As String, ByVal NewDirectory As String) As Boolean
        If File.Exists(filename) = False Then Return False

        If File.Exists(NewDirectory & "\" & Path.GetFileName(filename)) = False Then Return False

        Dim OldFile As FileInfo
        Dim NewFile As FileInfo

        OldFile = New FileInfo(filename)
        NewFile = New FileInfo(NewDirectory & "\" & Path.GetFileName(filename))

        If OldFile.Length = NewFile.Length Then
            Return True

        Else
            Return False

        End If


    End Function



    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim TempString As String

        ' Explorer's /e switch opens the Images folder in explorer view. The path is quoted so
        ' that spaces in HOME_DIR survive.
        TempString = "/e,""" & HOME_DIR & "Images"""

        Try
            Dim startinfo As New ProcessStartInfo("explorer.exe", TempString)
            Process.Start(startinfo)


        Catch ex As Exception
            ' If Explorer cannot be started, the user sees a localized error message instead of an
            ' exception.
            MessageBox.Show(rm.GetString("String428"), rm.GetString("StringERROR"), MessageBoxButtons.OK)

        End Try

    End Sub


End Class
