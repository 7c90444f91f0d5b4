' Start-up and the project files: new, open, save, copy, close and exit, from the main window.
Public Class ProjectFileTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "projects-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Messages.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Mono shows file and folder dialogs as a CommonDialog+DialogForm: the next one is
    ''' accepted with the name the test put in the dialog.</summary>
    Friend Shared Sub AcceptNextFileDialog()
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm")
                               If f Is Nothing Then Return
                               t.Dispose()
                               f.AcceptButton.PerformClick()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>A blank tablet project made with File, New, opened in the main window.</summary>
    Friend Shared Function NewBlankProject(main As PadDesigner.frmMain, file As String) As clsProject
        OnNext(Of frmNewProjectSelection)(Sub(f)
                                              f.SaveFileDialog1.FileName = file
                                              AcceptNextFileDialog()
                                              f.Button2.PerformClick()
                                          End Sub)
        main.ButtonItem2.RaiseClick()
        Return Projects(CurrentProjectID)
    End Function

    Private Shared Function ButtonOn(page As clsPage) As clsPageObject
        Dim b As New clsPageObject With {.TextLabel = "Button1", .Portrait_X = 384, .Portrait_Y = 512, .Width = 192, .Height = 256, .PortraitVisible = True}
        page.Objects.Add(b)
        Return b
    End Function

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
    Public Sub StartUpChecksTheVersionAndUnpacksTheFirstRunDownloads()
        Dim sets = New Dictionary(Of String, String) From {{"FreeSet", "Images/Free Graphics Set/free.txt"}, {"ProSet1", "Images/Pro Set 1/pro.txt"}, {"DeviceLibrary1", "Devices/library.txt"}}
        Using web As New WebStandIn, key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\JalneRo\\PadDesigner")
            web.Serve("democontrol/currentversion.txt", Text.Encoding.ASCII.GetBytes("2.5"))
            For Each s In sets
                web.Serve("files/" & s.Key & ".zip", Zip({New KeyValuePair(Of String, Byte())(s.Value, {1, 2, 3})}))
                File.Delete("/JalneRo Resources/" & s.Value)
            Next
            For Each v In {"FreeSetDownloaded", "Set1Downloaded", "DeviceLibrary1Downloaded"}
                key.DeleteValue(v, False)
            Next
            key.Flush()
            Dim main = StartMain()
            Try
                Assert.Contains("A newer version of this software is available (2.5) - would you like to download it now?", Messages)
                For Each s In sets
                    Assert.Equal({1, 2, 3}, File.ReadAllBytes(HOME_DIR & s.Value))
                    Assert.Contains("GET /files/" & s.Key & ".zip", web.Log)
                Next
                Assert.Empty(Directory.GetFiles(HOME_DIR & "Downloaded Files"))
                Assert.Equal("True", Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner").GetValue("DeviceLibrary1Downloaded"))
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
        Using program = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & file & """") With {.UseShellExecute = False})
            Try
                ' Opening ends by putting the file first in the recent files.
                PumpUntil(Function() IO.File.Exists(values) AndAlso IO.File.ReadAllText(values).Contains(file))
                Assert.True(IO.File.Exists(file & Now.ToString("yyyyMMdd")))
            Finally
                program.Kill()
                program.WaitForExit()
            End Try
        End Using
    End Sub
End Class
