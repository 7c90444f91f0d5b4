' Start-up and the project files: new, open, save, copy, close and exit, from the main window.
Public Class ProjectFileTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own empty folder under the temp path, named with a new GUID, because
    ''' xUnit builds a fresh instance of the class for every test.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "projects-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    ''' <summary>
    ''' Deletes the folder and everything the test wrote into it, including the .pad files and their
    ''' _Files folders, backups and dated copies.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>A blank tablet project made with File, New, opened in the main window.</summary>
    Friend Shared Function NewBlankProject(main As PadDesigner.frmMain, file As String) As clsProject
        ' The handler is registered before the click because the dialog is modal: RaiseClick
        ' returns only after the handler, run from the watch timer inside the dialog's own loop,
        ' has confirmed it.
        OnNext(Of frmNewProjectSelection)(Sub(f)
                                              f.SaveFileDialog1.FileName = file
                                              ' The file name is preset and the next file dialog
                                              ' is accepted before Button2 confirms, so nothing is
                                              ' left waiting for a user.
                                              AcceptNextFileDialog()
                                              f.Button2.PerformClick()
                                          End Sub)
        main.ButtonItem2.RaiseClick()
        ' The project that was just created is the current one, so callers can change its pages
        ' directly.
        Return Projects(CurrentProjectID)
    End Function

    Private Shared Sub ButtonOn(page As clsPage)
        ' Puts one visible object at X 384, Y 512, size 192 by 256 on the page; the copy test
        ' checks these numbers after scaling.
        page.Objects.Add(New clsPageObject With {.Portrait_X = 384, .Portrait_Y = 512, .Width = 192, .Height = 256, .PortraitVisible = True})
    End Sub

    ''' <summary>
    ''' The .pad file is read back with BinaryFormatter, the same format the code under test uses
    ''' when it saves, so the asserts see what was written.
    ''' </summary>
    Private Shared Function Read(file As String) As clsProject
        Using s = IO.File.OpenRead(file)
            Return CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(s), clsProject)
        End Using
    End Function

    ''' <summary>
    ''' Builds a zip in memory with DotNetZip, one entry for each name and its bytes, so tests can
    ''' serve it or drop it in place as a download or a template.
    ''' </summary>
    Private Shared Function Zip(entries As IEnumerable(Of KeyValuePair(Of String, Byte()))) As Byte()
        Using z As New Ionic.Zip.ZipFile, ms As New MemoryStream
            For Each e In entries
                z.AddEntry(e.Key, e.Value)
            Next
            z.Save(ms)
            Return ms.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub StartUpChecksTheVersionUnpacksTheFirstRunDownloadsAndFillsTheMenus()
        ' Each set maps its download name to one file inside its zip; start-up must fetch and
        ' unpack all three.
        Dim sets = New Dictionary(Of String, String) From {{"FreeSet", "Images/Free Graphics Set/free.txt"}, {"ProSet1", "Images/Pro Set 1/pro.txt"}, {"DeviceLibrary1", "Devices/library.txt"}}
        Dim recent = Path.Combine(Folder, "Recent.pad")
        ' A saved project that the registry's first recent-file entry will point to, for the
        ' recent menu and the start-up screen.
        SaveProjectToFile(New clsProject With {.Filename = recent}, False, recent)
        ' A device file in the resources folder; start-up is expected to list its name, Amp, under
        ' ButtonItem17.
        Directory.CreateDirectory("/JalneRo Resources/Devices")
        File.WriteAllText("/JalneRo Resources/Devices/Amp.dcd", "")
        Using web As New WebStandIn, key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\JalneRo\\PadDesigner")
            ' The served version 2.5 makes start-up show the newer-version question, which the
            ' host answers with its default.
            web.Serve("democontrol/currentversion.txt", Text.Encoding.ASCII.GetBytes("2.5"))
            For Each s In sets
                web.Serve("files/" & s.Key & ".zip", Zip({New KeyValuePair(Of String, Byte())(s.Value, {1, 2, 3})}))
                ' The unpacked files are removed so that the bytes found after start-up can only
                ' come from this run's downloads.
                File.Delete("/JalneRo Resources/" & s.Value)
            Next
            ' With these flags gone, start-up treats every set as not yet downloaded; afterwards
            ' DeviceLibrary1Downloaded reads "True".
            For Each v In {"FreeSetDownloaded", "Set1Downloaded", "DeviceLibrary1Downloaded"}
                key.DeleteValue(v, False)
            Next
            key.SetValue("RecentFile1", recent)
            ' A zip that can't be deleted is unpacked and stays; should it be read again and again,
            ' it is freed after ten times.
            Dim locked = "/JalneRo Resources/Downloaded Files/Locked.zip"
            Directory.CreateDirectory(Path.GetDirectoryName(locked))
            File.WriteAllBytes(locked, Zip({New KeyValuePair(Of String, Byte())("Images/locked.txt", {4})}))
            ' chattr +i makes the zip immutable, so the program can unpack it but cannot delete
            ' it.
            Process.Start("chattr", "+i """ & locked & """").WaitForExit()
            ' A WinForms timer is used because StartMain blocks while it pumps messages, and this
            ' tick runs inside that pump; it frees the zip once ten messages about it have been
            ' counted.
            Dim unlock As New Timer With {.Interval = 20}
            AddHandler unlock.Tick, Sub()
                                        If Messages.Where(Function(m) m.Contains("Locked.zip")).Count() >= 10 Then Process.Start("chattr", "-i """ & locked & """").WaitForExit()
                                    End Sub
            unlock.Start()
            Dim main = StartMain()
            ' The unlock timer is stopped and the zip is freed again whatever happened, so the
            ' Finally and later tests can delete it.
            unlock.Dispose()
            Process.Start("chattr", "-i """ & locked & """").WaitForExit()
            Try
                ' HOME_DIR is the same resources folder the test wrote to, so the locked zip's one
                ' entry, the byte 4, shows it was unpacked.
                Assert.Equal({4}, File.ReadAllBytes(HOME_DIR & "Images/locked.txt"))
                File.Delete(HOME_DIR & "Images/locked.txt")
                ' At least one message about the zip is expected, but fewer than ten, so start-up
                ' stopped trying on its own before the timer freed the file.
                Assert.InRange(Messages.Where(Function(m) m.Contains("Locked.zip")).Count(), 1, 9)
                ' The locked zip is the only file left in Downloaded Files; the three set zips are
                ' not kept there.
                Assert.Equal({"Locked.zip"}, Directory.GetFiles(HOME_DIR & "Downloaded Files").Select(AddressOf Path.GetFileName))
                File.Delete(locked)
                Assert.Contains("A newer version of this software is available (2.5) - would you like to download it now?", Messages)
                For Each s In sets
                    Assert.Equal({1, 2, 3}, File.ReadAllBytes(HOME_DIR & s.Value))
                    Assert.Contains("GET /files/" & s.Key & ".zip", web.Log)
                Next
                Assert.Equal("True", Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner").GetValue("DeviceLibrary1Downloaded"))
                ' The downloads must not turn on the pro, trial or processor flags.
                Assert.False(PRO_VERSION OrElse TRIAL_VERSION OrElse JALNERO_PROCESSOR_ENABLED)
                Assert.Contains("Amp", main.ButtonItem17.SubItems.Cast(Of DevComponents.DotNetBar.BaseItem).Select(Function(b) b.Text))
                Assert.Equal(recent, main.btnRecent1.Tag)
                ' The start-up screen (here after the test runner's own arguments) offers the recent projects.
                OnNext(Of frmNewProjectSelection)(Sub(f)
                                                      Activate(f)
                                                      f.btnRecent.SubItems(0).RaiseClick()
                                                  End Sub)
                ' Turning the start-up timer on again shows the start-up screen once more; the
                ' handler opens the first recent entry, and pumping continues until exactly one
                ' project is open.
                main.tmrShowStartupScreen.Enabled = True
                PumpUntil(Function() Projects.Count = 1)
                ' The project takes its name from the file name, without the .pad extension.
                Assert.Equal("Recent", CType(Projects(0), clsProject).Name)
            Finally
                main.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub APadNamedOnTheCommandLineOpensAtStartUp()
        Dim file = Path.Combine(Folder, "Command.pad")
        Dim p As New clsProject With {.Filename = file}
        p.Pages.Add(New clsPage With {.Name = "Home"})
        SaveProjectToFile(p, False, file)
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PadDesigner.exe")
        Dim values = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".mono/registry/CurrentUser/software/jalnero/paddesigner/values.xml")
        ' The real executable runs under mono as a separate process with the .pad path as its only
        ' argument, so the command-line path is tested outside this test's message loop.
        Using program = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & file & """") With {.UseShellExecute = False})
            Try
                ' Nothing answers the version check or the downloads; opening ends by putting the
                ' file first in the recent files.
                PumpUntil(Function() IO.File.Exists(values) AndAlso IO.File.ReadAllText(values).Contains(file))
                ' Opening a file also writes a copy named after it with today's date appended in
                ' yyyyMMdd form.
                Assert.True(IO.File.Exists(file & Now.ToString("yyyyMMdd")))
            Finally
                ' The process has no other way to end here, so it is killed and awaited even when
                ' the wait timed out.
                program.Kill()
                program.WaitForExit()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NewBlankPhoneProjectIsWrittenAndOpenedWithItsHomePage()
        Dim file = Path.Combine(Folder, "Phone.pad")
        Dim main = StartMain()
        Try
            OnNext(Of frmNewProjectSelection)(Sub(f)
                                                  ' Choosing the blank phone template and then the
                                                  ' iPhone 6 preset gives a project of 375 by 667.
                                                  f.btnBlankiPhone.RaiseClick()
                                                  f.btniPhone6.RaiseClick()
                                                  f.SaveFileDialog1.FileName = file
                                                  AcceptNextFileDialog()
                                                  f.Button2.PerformClick()
                                              End Sub)
            main.ButtonItem41.RaiseClick()
            Dim p = Read(file)
            Assert.Equal({375, 667}, {p.Width, p.Height})
            ' A new project also gets a folder named after the file with _Files appended.
            Assert.True(Directory.Exists(file & "_Files"))
            ' Tree nodes are keyed "P" plus the project ID, and the project's pages sit under
            ' "_P<ID>_Pages".
            Dim node = main.treeProjects.Nodes("P" & CurrentProjectID)
            Assert.Equal("Phone", node.Text)
            Assert.Equal("Home", node.Nodes("_P" & CurrentProjectID & "_Pages").Nodes(0).Text)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub NewProjectFromATemplateZipTakesItsPagesAndFiles()
        Dim template As New clsProject With {.Filename = "Kitchen.pad"}
        template.Pages.Add(New clsPage With {.Name = "Lights"})
        SaveProjectToFile(template, False, Path.Combine(Folder, "Kitchen.pad"))
        Dim file = Path.Combine(Folder, "MyKitchen.pad")
        Dim main = StartMain()
        Try
            ' Any earlier unpacked copy of the template is removed, so the pages and files can
            ' only come from the zip written next.
            If Directory.Exists(HOME_DIR & "Templates\Kitchen") Then Directory.Delete(HOME_DIR & "Templates\Kitchen", True)
            ' The template zip holds a pad named Kitchen.pad and a file in Kitchen.pad_Files; the
            ' new project must take both under its own name.
            IO.File.WriteAllBytes(HOME_DIR & "Templates\Kitchen.zip", Zip({New KeyValuePair(Of String, Byte())("Kitchen.pad", IO.File.ReadAllBytes(Path.Combine(Folder, "Kitchen.pad"))), New KeyValuePair(Of String, Byte())("Kitchen.pad_Files/lamp.png", {7})}))
            OnNext(Of frmNewProjectSelection)(Sub(f)
                                                  Activate(f)
                                                  ' Single also checks that the dialog lists exactly
                                                  ' one template named Kitchen.
                                                  f.ItemPanel1.Items.Cast(Of DevComponents.DotNetBar.ButtonItem)().Single(Function(b) b.Text = "Kitchen").RaiseClick()
                                                  f.SaveFileDialog1.FileName = file
                                                  AcceptNextFileDialog()
                                                  f.Button2.PerformClick()
                                              End Sub)
            main.ButtonItem2.RaiseClick()
            Dim p As clsProject = Projects(CurrentProjectID)
            Assert.Equal("MyKitchen", p.Name)
            Assert.Equal("Lights", p.Pages(0).Name)
            ' The template's file is copied into the new project's MyKitchen.pad_Files folder with
            ' its content, the byte 7.
            Assert.Equal({7}, IO.File.ReadAllBytes(file & "_Files/lamp.png"))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesThePadAndItsSoapCopyAndTheTimerABackup()
        Dim file = Path.Combine(Folder, "Saved.pad")
        Dim main = StartMain()
        Try
            Dim p = NewBlankProject(main, file)
            ' ButtonItem14 adds a page, so the blank project's two pages become the Home page plus
            ' Page 1, and the object goes onto Page 1.
            main.ButtonItem14.RaiseClick()
            ButtonOn(p.Pages(1))
            main.ButtonItem4.RaiseClick()
            Assert.Equal(384, Read(file).Pages(1).Objects(0).Portrait_X)
            ' The save also writes a text copy with the .pd7 extension, which contains the page
            ' names.
            Assert.Contains("Page 1", IO.File.ReadAllText(file & ".pd7"))
            ' The recent entry may hold backslashes, so they are turned into slashes before
            ' comparing with the path.
            Assert.Equal(file, main.btnRecent1.Tag.Replace("\", "/"))
            ' Five minutes on, the timer writes the backup beside the file.
            main.ButtonItem14.RaiseClick()
            ' The private next-backup time is set five minutes back by reflection, and the short
            ' interval makes the timer tick at once.
            GetType(frmMain).GetField("AutoSaveBackupTime", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(main, Now.AddMinutes(-5))
            main.tmrSaveBackup.Interval = 50
            PumpUntil(Function() IO.File.Exists(file & ".bak"))
            ' The backup holds the third page while the .pad file still has two, so the backup
            ' leaves the saved file alone.
            Assert.Equal(3, Read(file & ".bak").Pages.Count)
            Assert.Equal(2, Read(file).Pages.Count)
            ' Save all saves it and drops the backup.
            main.ButtonItem63.RaiseClick()
            Assert.Equal(3, Read(file).Pages.Count)
            Assert.False(IO.File.Exists(file & ".bak"))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ASavedProjectOpensAgainFromTheRecentFilesWithItsPagesAndObjects()
        Dim file = Path.Combine(Folder, "Again.pad")
        Dim main = StartMain()
        Try
            Dim p = NewBlankProject(main, file)
            main.ButtonItem14.RaiseClick()
            ButtonOn(p.Pages(1))
            main.ButtonItem4.RaiseClick()
            ' A No is queued in case closing asks to save; the saved file stays as it was.
            AnswerMessage(DialogResult.No)
            main.ButtonItem7.RaiseClick()
            ' With the only project closed, the project tree is empty.
            Assert.Equal(0, main.treeProjects.Nodes.Count)
            main.btnRecent1.RaiseClick()
            Dim again As clsProject = Projects(CurrentProjectID)
            Assert.Equal({"Home", "Page 1"}, again.Pages.Cast(Of clsPage).Select(Function(g) g.Name))
            Assert.Equal(192, again.Pages(1).Objects(0).Width)
            Assert.True(IO.File.Exists(file & Now.ToString("yyyyMMdd")))
            ' A file from before flag groups holds its flags as plain names.
            Dim old = Path.Combine(Folder, "Old.pad")
            Using s = IO.File.Create(old)
                ' The old layout is built by hand: no flag groups and the flags as a plain list of
                ' names; opening turns "Night" into a flag variable with processor ID 1.
                Dim o As New clsProject With {.Filename = old, .FlagGroups = Nothing, .Flags = New ArrayList From {"Night"}}
                o.Pages.Add(New clsPage With {.Name = "Home"})
                Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(s, o)
            End Using
            main.OpenFileDialog2.FileName = old
            AcceptNextFileDialog()
            main.ButtonItem3.RaiseClick()
            Dim flag As PadDesigner.clsFlagVariable = CType(Projects(CurrentProjectID), clsProject).Flags(0)
            Assert.Equal({"Night", "1"}, {flag.Name, CStr(flag.ProcessorID)})
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub OpenRefusesAnOpenProjectANewerVersionAndOtherFilesAndOffersTheBackup()
        Dim newer = Path.Combine(Folder, "Newer.pad"), other = Path.Combine(Folder, "notes.txt"), crashed = Path.Combine(Folder, "Crashed.pad")
        Using s = IO.File.Create(newer)
            Dim n As New clsProject With {.Filename = newer, .Version = CURRENT_VERSION + 1}
            n.Pages.Add(New clsPage With {.Name = "Home"})
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(s, n)
        End Using
        IO.File.WriteAllText(other, "notes")
        Dim c As New clsProject With {.Filename = crashed}
        c.Pages.Add(New clsPage With {.Name = "Home"})
        ' The first save writes the one-page project; the second, with True, records the two-page
        ' state that the test later expects to open once the backup is accepted.
        SaveProjectToFile(c, False, crashed)
        c.Pages.Add(New clsPage With {.Name = "Later"})
        SaveProjectToFile(c, True, crashed)
        Dim main = StartMain()
        Try
            ' Opening the new project puts it first in the recent list, so clicking that entry
            ' tries to open it a second time.
            NewBlankProject(main, Path.Combine(Folder, "Open.pad"))
            main.btnRecent1.RaiseClick()
            For Each file In {newer, other}
                main.OpenFileDialog2.FileName = file
                AcceptNextFileDialog()
                main.ButtonItem3.RaiseClick()
            Next
            Assert.Equal(1, Projects.Count)
            ' The list holds exactly these two messages: the already-open refusal and the
            ' newer-version refusal, so notes.txt adds no message box.
            Assert.Equal({"This project is already open.", "This project was saved with a newer version of the software. Please update the software to open it."}, Messages)
            ' No dated copy of notes.txt means it was turned away before any copying happened.
            Assert.False(IO.File.Exists(other & Now.ToString("yyyyMMdd")))
            AnswerMessage(DialogResult.Yes)
            main.OpenFileDialog2.FileName = crashed
            AcceptNextFileDialog()
            main.ButtonItem43.RaiseClick()
            Assert.StartsWith("An automatic backup of this project was found", Messages.Last())
            Assert.Equal(2, CType(Projects(CurrentProjectID), clsProject).Pages.Count)
            ' After the backup is taken, no .sav file is left beside the project.
            Assert.False(IO.File.Exists(crashed & ".sav"))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CopyAtAnotherSizeScalesPagesAndObjects()
        Dim file = Path.Combine(Folder, "Big.pad")
        Dim main = StartMain()
        Try
            Dim p = NewBlankProject(main, file)
            ButtonOn(p.Pages(0))
            ' The backup is due and its timer runs often: no tick may save while the dialog is open.
            GetType(frmMain).GetField("AutoSaveBackupTime", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(main, Date.MinValue)
            main.tmrSaveBackup.Interval = 50
            Dim failure As Exception = Nothing
            ' The open project copied through the New Project dialog, at the size that setSize gives.
            Dim copyAs = Sub(name As String, setSize As Action(Of frmNewProject))
                             OnNext(Of frmNewProject)(Sub(f)
                                                          ' The dialog is pumped first so it finishes loading
                                                          ' before its fields are set.
                                                          Pump()
                                                          f.FolderBrowserDialog1.SelectedPath = Folder
                                                          AcceptNextFileDialog()
                                                          f.Button1.PerformClick()
                                                          ' The size is set after the folder is chosen, just
                                                          ' before the name and Button2.
                                                          setSize(f)
                                                          f.txtName.Text = name
                                                          Try
                                                              f.Button2.PerformClick()
                                                          Catch ex As Exception
                                                              failure = ex
                                                              f.Close()
                                                          End Try
                                                      End Sub)
                             main.ButtonItem20.RaiseClick()
                         End Sub
            copyAs("Small", Sub(f) f.cboSize.SelectedIndex = 1)
            Assert.Null(failure)
            Dim small = Read(Path.Combine(Folder, "Small.pad"))
            ' Size index 1 gives 320 by 480. The 768 by 1024 source is scaled, so X 384 becomes
            ' 384 × 320 / 768 = 160, width 192 becomes 80, Y 512 becomes 512 × 480 / 1024 = 240
            ' and height 256 becomes 120.
            Assert.Equal({320, 480}, {small.Width, small.Height})
            Dim b As clsPageObject = small.Pages(0).Objects(0)
            Assert.Equal({160, 240, 80, 120}, {b.Portrait_X, b.Portrait_Y, b.Width, b.Height})
            Assert.Equal("Small", CType(Projects(CurrentProjectID), clsProject).Name)
            ' The copy becomes the open project, while the source file keeps its width of 768.
            Assert.Equal(768, Read(file).Width)
            ' A copy that changes only the height is scaled too.
            copyAs("Short", Sub(f)
                                f.cboSize.SelectedIndex = 1
                                ' Only the height changes, to 400: widths keep the 320 scale and
                                ' the height 256 becomes 256 × 400 / 1024 = 100.
                                f.numY.Value = 400
                            End Sub)
            Assert.Null(failure)
            Dim shortCopy = Read(Path.Combine(Folder, "Short.pad"))
            Assert.Equal({320, 400}, {shortCopy.Width, shortCopy.Height})
            Assert.Equal(100, CType(shortCopy.Pages(0).Objects(0), clsPageObject).Height)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CloseAsksToSaveAndExitWritesTheWindowToTheRegistry()
        Dim file = Path.Combine(Folder, "Closed.pad"), left = Path.Combine(Folder, "Left.pad")
        Dim main = StartMain()
        Try
            NewBlankProject(main, file)
            main.ButtonItem14.RaiseClick()
            ' The Yes answers the close prompt, so the page added just before is saved, giving two
            ' pages in the file.
            AnswerMessage(DialogResult.Yes)
            main.ButtonItem7.RaiseClick()
            Assert.Equal("Closed - do you want to save the project before closing it?", Messages.Last())
            Assert.Equal(2, Read(file).Pages.Count)
            Assert.Equal(0, main.treeProjects.Nodes.Count)
            NewBlankProject(main, left)
            ' A save with True is made before exit; after exit declines to save, no .bak is left
            ' beside the file.
            main.SaveProject(CurrentProjectID, True)
            main.Width = 1111
            ' Answers are taken in order: Yes to the exit question, then No to saving the
            ' projects.
            AnswerMessage(DialogResult.Yes)
            AnswerMessage(DialogResult.No)
            main.ButtonItem13.RaiseClick()
            ' The first message is the close prompt from earlier; Skip(1) leaves exactly the two
            ' exit questions.
            Assert.Equal({"Are you sure you want to exit?", "Do you want to save your projects before exiting?"}, Messages.Skip(1))
            Assert.False(IO.File.Exists(left & ".bak"))
            Dim key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner")
            ' On exit the window width is written to the registry as a string, so 1111 comes back
            ' as "1111".
            Assert.Equal("1111", key.GetValue("MainWindowWidth"))
            Assert.Equal(HOME_DIR & "Images", key.GetValue("DefaultImageFolder"))
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
