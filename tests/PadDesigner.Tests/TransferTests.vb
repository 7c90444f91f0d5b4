' Transfer (the quick-access item beside the start button): the build writes the panel file, the
' transfer dialog serves it on port 51001, shows its address as a QR code, reports usage and cleans up.
Public Class TransferTests
    ' A project made with the program: Home, Page 1 and Subpage 1 (placed on Home), a device with a
    ' command, a flag, a label and a number; on Home a button (image; press: page jump and command;
    ' release: sound and flag toggle), a text, a gauge, a web view; an image on Page 1.
    Private Shared Function MakeProject(main As PadDesigner.frmMain, Optional image As String = "btn.png") As PadDesigner.clsProject
        ' A new GUID-named temp folder for each call keeps the tests' project files apart, so a
        ' file left by one test cannot satisfy another test's File.Exists or byte checks.
        Dim folder = Path.Combine(Path.GetTempPath(), "transfer-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' The build test compares the copied defaultsound.wav with PROGRAM_DIR &
        ' "defaultsound.wav". That plain concatenation needs this trailing backslash, and the
        ' value is set before the project is made.
        PadDesigner.modGeneral.PROGRAM_DIR = AppDomain.CurrentDomain.BaseDirectory & "\"  ' holds defaultsound.wav
        ' The handler is registered before main.CreateNewProject opens the selection dialog
        ' modally. Otherwise that call would block with nothing to fill in the dialog. The project
        ' name "Show" is what gives the Show.xml and Show.dc7 file names the tests read.
        OnNext(Of PadDesigner.frmNewProjectSelection)(Sub(f)
                                                          f.CreateNewProject("Show", folder, 768, 1024)
                                                          f.Close()
                                                      End Sub)
        main.CreateNewProject()
        ' The project just created is read back through CurrentProjectID, so it must be the main
        ' window's current project at this point.
        Dim p As PadDesigner.clsProject = PadDesigner.modGeneral.Projects(PadDesigner.modGeneral.CurrentProjectID)
        ' The order of these two calls matters: Pages(1) is used later as Page 1 and Pages(2) as
        ' the subpage.
        main.CreateNewPage(False)
        main.CreateNewPage(True)
        main.AddNewDevice("")
        ' The SendCommand action below targets this device by its Name and names its command
        ' "Power".
        Dim dev As PadDesigner.clsDevice = p.Devices(0)
        dev.Commands.Add(New PadDesigner.clsCommand With {.Name = "Power", .Command = "PWR"})
        ' These variables are referred to later only by name: "Lit" by the release toggle and the
        ' text's DisplayFlag, "Title" by the subpage text, and "Volume" by the number object. The
        ' MaximumValue of 50 is expected back as max="50".
        p.Flags.Add(New PadDesigner.clsFlagVariable With {.Name = "Lit"})
        p.Labels.Add(New PadDesigner.clsTextVariable With {.Name = "Title", .DefaultValue = "Hi there"})
        p.Numbers.Add(New PadDesigner.clsNumberVariable With {.Name = "Volume", .MaximumValue = 50})
        ' A real 8x8 bitmap is written so the build has an image file to copy. The build test
        ' expects btn.png to keep 8x8, and the locked-graphics test passes "set.di1" here instead.
        Dim img = Path.Combine(folder, image)
        Using b As New Drawing.Bitmap(8, 8)
            b.Save(img)
        End Using
        ' The PlaySound action names only "beep.wav", so the file is written straight into the
        ' _Files folder. The XML must list it as sound id 1, and the clean-up test expects it to
        ' be kept.
        File.WriteAllBytes(p.Filename & "_Files\beep.wav", {1, 2, 3})   ' a sound the action dialog copied
        Dim home As PadDesigner.clsPage = p.Pages(0), sub1 As PadDesigner.clsPage = p.Pages(2)
        ' Each object is made at 10,20 with size 100x50 and hidden in landscape. The build test
        ' expects these as x="10" y="20" w="100" h="50" lx="-1" ly="-1" on the button. The given
        ' item is clicked before CreatePageObject is called.
        Dim place = Function(kind As DevComponents.DotNetBar.ButtonItem, pg As PadDesigner.clsPage, file As String, text As String)
                        kind.RaiseClick()
                        Dim o = main.CreatePageObject(10, 20, file, 100, 50, p.Filename, text, True)
                        o.LandscapeVisible = False
                        pg.Objects.Add(o)
                        Return o
                    End Function
        Dim btn = place(main.ButtonItem9, home, img, "Go")
        ' Actions(0) receives the press actions and Actions(1) the release ones. The XML expects
        ' two <pa> entries followed by two <a> entries, in the order they are added here.
        btn.Actions(0).Add(New PadDesigner.clsAction With {.ActionClassType = PadDesigner.ActionClassTypes.Press, .Type = PadDesigner.ActionTypes.PageJump, .Target = "Page 1"})
        btn.Actions(0).Add(New PadDesigner.clsAction With {.ActionClassType = PadDesigner.ActionClassTypes.Press, .Type = PadDesigner.ActionTypes.SendCommand, .Target = dev.Name, .CommandName = "Power"})
        btn.Actions(1).Add(New PadDesigner.clsAction With {.ActionClassType = PadDesigner.ActionClassTypes.Release, .Type = PadDesigner.ActionTypes.PlaySound, .Command = "beep.wav"})
        btn.Actions(1).Add(New PadDesigner.clsAction With {.ActionClassType = PadDesigner.ActionClassTypes.Release, .Type = PadDesigner.ActionTypes.SendVirtualCommand, .Target = "Lit", .CommandName = "Toggle"})
        ' The XML expects this text's title "Hello" with vdisplayjoin="1" for the flag Lit. It
        ' also expects a font entry for Courier at size 14.0.
        Dim txt = place(main.ButtonItem8, home, "", "Hello")
        txt.DisplayFlag = "Lit"
        txt.FontName = "Courier"
        ' On the subpage this text's own title is empty. The XML expects title="Hi there", which
        ' is the label's DefaultValue, with vserialjoin="1".
        place(main.ButtonItem8, sub1, "", "").TextLabelVariable = "Title"
        place(main.ButtonItem47, home, img, "").NumberVariable = "Volume"
        place(main.ButtonItem85, home, "", "").WebViewAddress = "http://example.org/"
        ' Page 1's only object, expected in the XML as an <image x="10" entry.
        place(main.ButtonItem10, p.Pages(1), img, "")
        ' The preview tag holds the subpage's name while the last object is placed. The XML is
        ' expected to contain a <pl pid="3" entry; 3 is the subpage's number when pages count from
        ' 1 (Home 1, Page 1 2).
        main.butPreview.Tag = sub1.Name
        place(main.ButtonItem11, home, "", "")
        Return p
    End Function

    ' Presses Transfer; inDialog runs once the dialog has built, listed its addresses and started serving.
    Private Shared Sub Transfer(main As PadDesigner.frmMain, inDialog As Action(Of PadDesigner.frmTransfer))
        ' Registered before the click because the transfer dialog is modal and RaiseClick does not
        ' return until it closes.
        OnNext(Of PadDesigner.frmTransfer)(Sub(f)
                                               ' Xvfb has no window manager to activate the dialog, so it is raised as one would.
                                               Activate(f)
                                               ' The locked-graphics test passes Nothing. For it,
                                               ' the handler neither waits for serving nor closes
                                               ' the dialog.
                                               If inDialog Is Nothing Then Return
                                               ' Waits until an address is listed and the
                                               ' start/stop button reads "Stop". The QR test reads
                                               ' the last listed address, so it must be present
                                               ' before inDialog runs.
                                               PumpUntil(Function() f.lstLocation.Items.Count > 0 AndAlso f.btn_startStop.Text = "Stop")
                                               inDialog(f)
                                           End Sub)
        main.ButtonItem1.RaiseClick()
    End Sub

    <Fact>
    Public Sub TransferBuildsTheEncryptedPanelFileAndCopiesWhatItNeeds()
        Dim main = StartMain()
        ' Without this, Show.xml would not exist to compare against. The Finally block resets it
        ' because the field is shared by every test.
        PadDesigner.modGeneral.XML_VERSION = True    ' the plain copy is written only in debug or XML builds
        Try
            Dim p = MakeProject(main)
            ' Queued before the transfer click, because the save question is raised during that
            ' click.
            AnswerMessage(DialogResult.Yes)   ' save the project first
            Transfer(main, Sub(f) f.Close())
            Dim files = p.Filename & "_Files\"
            Dim xml = File.ReadAllText(files & "Show.xml")
            ' The .dc7 file must decrypt to exactly the plain XML written beside it, so every
            ' fragment checked next holds for the served file too.
            Assert.Equal(xml, PadDesigner.clsEncryption.DecryptString(File.ReadAllText(files & "Show.dc7")))
            ' Image id 0 is always the error image. btn.png is listed with the size it is placed
            ' at (100x50), not its file size, and pages are numbered from 1.
            For Each part In {"<device ID=""0"" type=""0""", "<image id=""0"" name=""Generic_Image_Error.png""/><image id=""1"" name=""btn.png"" w=""100"" h=""50"" />",
                              "<font id=""2"" name=""Courier"" size=""14.0""/>", "<page id=""1"" name=""Home""", "<page id=""2"" name=""Page 1""", "<page id=""3"" pagelink=""1"" spw=""256""",
                              "<button x=""10"" y=""20"" lx=""-1"" ly=""-1"" w=""100"" h=""50"" pageid=""0"" image=""1"" font=""1"" title=""Go""",
                              "<pa type=""5"" cmd=""1"" dev=""2""  /><pa type=""1"" cmd=""PWR\x0D\x0A"" dev=""0""  /><a type=""10"" dev=""1""  /><a type=""2"" cmd=""T0001""  /></button>",
                              "title=""Hello"" titlecolor=""2"" vdisplayjoin=""1"" />", "<gauge ", "vnum=""1""", "min=""0"" max=""50""", "<webview ", "wvadd=""http://example.org/""",
                              "<pl pid=""3"" ", "title=""Hi there"" titlecolor=""2"" vserialjoin=""1"" />", "<image x=""10""", "<num min=""0"" max=""50"" def=""0""></num>",
                              "<labels><label def=""Hi there""></label></labels><flags><flag dev=""-1""></flag></flags>", "<sound id=""1"" fn=""beep.wav"" />"}
                Assert.Contains(part, xml)
            Next
            ' Each image is decoded from a byte copy in memory so that no image file stays open.
            Dim size = Function(name As String) Drawing.Image.FromStream(New MemoryStream(File.ReadAllBytes(files & name))).Size
            Assert.Equal(New Drawing.Size(8, 8), size("btn.png"))
            ' The error image is copied as well and must decode at 32x32.
            Assert.Equal(New Drawing.Size(32, 32), size("Generic_Image_Error.png"))
            Assert.Equal(File.ReadAllBytes(PadDesigner.modGeneral.PROGRAM_DIR & "defaultsound.wav"), File.ReadAllBytes(files & "defaultsound.wav"))
        Finally
            ' Reset even when an assertion fails, so later tests run without the plain XML copy.
            PadDesigner.modGeneral.XML_VERSION = False
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TransferServesTheFolderAndShowsTheFileAddressAsAQRCode()
        Dim main = StartMain()
        Try
            Dim p = MakeProject(main)
            Transfer(main, Sub(f)
                               Using web As New Net.WebClient
                                   ' The served bytes must match the file on disk exactly.
                                   Assert.Equal(File.ReadAllBytes(p.Filename & "_Files\Show.dc7"), web.DownloadData("http://127.0.0.1:51001/Show.dc7"))
                               End Using
                               ' These three paths try to climb out of the served folder: with a
                               ' slash, with a backslash, and through a real file name followed by
                               ' two parent steps. Each must get a 404 with an empty body.
                               For Each outside In {"/../Show.pad", "/..\Show.pad", "/beep.wav/../../Show.pad"}
                                   Using c As New Net.Sockets.TcpClient("127.0.0.1", 51001)
                                       Dim ask = Text.Encoding.ASCII.GetBytes("GET " & outside & " HTTP/1.0" & vbCrLf & vbCrLf)
                                       c.GetStream().Write(ask, 0, ask.Length)
                                       ' HTTP/1.0 lets the server end the connection after its
                                       ' answer, so ReadToEnd returns the whole reply.
                                       Dim answer = New StreamReader(c.GetStream()).ReadToEnd()
                                       Assert.StartsWith("HTTP/1.0 404 ", answer)
                                       Assert.EndsWith("Content-Length: 0" & vbCrLf & "Content-Type: text/html" & vbCrLf & vbCrLf, answer)
                                   End Using
                               Next
                               ' A request with no path gets no answer, and its connection is closed.
                               Using c As New Net.Sockets.TcpClient("127.0.0.1", 51001)
                                   ' With a 5-second timeout, a server that kept the connection
                                   ' open without answering makes ReadToEnd throw instead of
                                   ' hanging. An empty string therefore means the connection was
                                   ' closed with nothing sent.
                                   c.ReceiveTimeout = 5000
                                   Dim ask = Text.Encoding.ASCII.GetBytes("GET" & vbCrLf & vbCrLf)
                                   c.GetStream().Write(ask, 0, ask.Length)
                                   Assert.Equal("", New StreamReader(c.GetStream()).ReadToEnd())
                               End Using
                               Dim shot = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
                               f.picQRCode.Image.Save(shot)
                               ' zbarimg must be installed. --raw prints only the decoded text and
                               ' -q suppresses its summary line.
                               Dim zbar = Process.Start(New ProcessStartInfo("zbarimg", "--raw -q " & shot) With {.UseShellExecute = False, .RedirectStandardOutput = True})
                               Dim decoded = zbar.StandardOutput.ReadToEnd().Trim()
                               zbar.WaitForExit()
                               File.Delete(shot)
                               ' For example, if the last listed address is the machine's address
                               ' on port 51001, the QR code must hold that address followed by
                               ' /Show.dc7.
                               Assert.Equal(f.lstLocation.Items(f.lstLocation.Items.Count - 1).ToString() & "/Show.dc7", decoded)
                               Assert.Matches("^http://(\d+\.){3}\d+:51001/Show\.dc7$", decoded)
                               f.Close()
                           End Sub)
            ' Closing the dialog stops the server.
            Assert.Throws(Of Net.Sockets.SocketException)(Function() New Net.Sockets.TcpClient("127.0.0.1", 51001))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TransferReportsUsageAndGoesOnWhenNothingAnswers()
        Dim main = StartMain()
        Try
            Dim p = MakeProject(main)
            Using stats As New WebStandIn
                Transfer(main, Sub(f) f.Close())
                PumpUntil(Function() stats.Log.Contains("/stats.asp"), 10)
                ' The report carries the system UID in S and the project UID in P. The remaining
                ' fields are fixed for the project MakeProject builds.
                Assert.Contains("""GET /stats.asp?S=" & PadDesigner.modGeneral.SYSTEM_UID & "&P=" & p.UID & "&DE=1&PA=2&SP=1 HTTP", stats.Log)
            End Using
            Dim served = False
            Transfer(main, Sub(f)
                               served = True
                               f.Close()
                           End Sub)
            Assert.True(served)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CleanUpRemovesOnlyFilesTheBuildDoesNotName()
        Dim main = StartMain()
        Try
            Dim p = MakeProject(main)
            Dim files = p.Filename & "_Files\"
            Transfer(main, Sub(f)
                               ' Written while the dialog is open, after the build has produced
                               ' its files, so only the clean-up can remove it.
                               File.WriteAllBytes(files & "old.png", {0})
                               ' Two answers are queued, one for each question the clean-up asks.
                               AnswerMessage(DialogResult.Yes)
                               AnswerMessage(DialogResult.Yes)
                               ' Clicked once this handler has returned, so that its questions are answered.
                               f.BeginInvoke(Sub()
                                                 f.Button1.PerformClick()
                                                 f.Close()
                                             End Sub)
                           End Sub)
            ' Only the file the build does not name is removed. Every output of this project is
            ' still there.
            Assert.False(File.Exists(files & "old.png"))
            For Each kept In {"Show.dc7", "btn.png", "beep.wav", "Generic_Image_Error.png", "defaultsound.wav"}
                Assert.True(File.Exists(files & kept), kept)
            Next
            ' The final message starts with 1, the single file written outside the build.
            Assert.StartsWith("1 ", Messages.Last())
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ImageOfALockedGraphicsSetStopsTheTransfer()
        Dim main = StartMain()
        Try
            Dim p = MakeProject(main, "set.di1")
            ' Cleared so that Messages.Last() can only come from this transfer.
            Messages.Clear()
            Transfer(main, Nothing)
            Assert.Equal(PadDesigner.modGeneral.rm.GetString("String543"), Messages.Last())
            ' The transfer stopped before the encrypted panel file was written.
            Assert.False(File.Exists(p.Filename & "_Files\Show.dc7"))
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
