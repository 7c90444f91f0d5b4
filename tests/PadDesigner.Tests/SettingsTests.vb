' Project settings, the help links and registration, from the main window.
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder with a GUID name, and Dispose deletes it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "settings-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub ProjectSettingsAreSavedWithTheResizeAndComeBackWhenReopened()
        Dim file = Path.Combine(Folder, "Settings.pad")
        Dim images = Path.Combine(Folder, "images")
        ' A 40 by 20 PNG in its own folder feeds the image preview checked at the end.
        Directory.CreateDirectory(images)
        Using b As New Drawing.Bitmap(40, 20)
            b.Save(Path.Combine(images, "wide.png"))
        End Using
        Dim main = StartMain()
        Try
            Dim p = ProjectFileTests.NewBlankProject(main, file)
            ' The button reaches X 700 + 150 = 850, so a width of 800 would cut it off, while 1024
            ' holds it.
            Dim button As New clsPageObject With {.ObjectType = PageObjectType.Object_Button, .Portrait_X = 700, .Width = 150, .Height = 50, .PortraitVisible = True}
            p.Pages(0).Objects.Add(button)
            main.ButtonItem65.RaiseClick()
            main.txtPassword.Text = "secret"
            main.cboOrientations.SelectedIndex = 1
            main.chkHideStatusBar.Checked = True
            main.chkStatusBarLight.Checked = True
            main.btnMakeProjectFitScreen.RaiseClick()
            ' Each item opens frmAction; the handler adds a page jump whose target is the dialog's
            ' caption, so the saved targets show which list each action went to.
            For Each item In {main.ButtonItem70, main.ButtonItem121}
                OnNext(Of frmAction)(Sub(f)
                                         f.theActions.Add(New clsAction With {.Type = ActionTypes.PageJump, .Target = f.Caption})
                                         f.Close()
                                     End Sub)
                item.RaiseClick()
            Next
            ' Key click is set on the selected object of the open page.
            RaiseOn(main.treeProjects, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(main.treeProjects.Nodes("P" & CurrentProjectID).Nodes.Find("O0", True).Single(), MouseButtons.Left, 1, 0, 0))
            Pump()
            RaiseOn(main.docBar.SelectedDockContainerItem.Control.Controls.OfType(Of clsButton).Single(), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            main.chkKeyClickSupress.Checked = True
            ' Shrinking is refused while the button would lie outside; growing saves the project.
            main.numX.Value = 800
            main.numY.Value = 480
            ' A Yes is queued before each resize; the first attempt still ends with the refusal
            ' message.
            AnswerMessage(DialogResult.Yes)
            main.ButtonItem66.RaiseClick()
            Assert.Equal("Some objects lie outside the new size. Please move them first.", Messages.Last())
            main.numX.Value = 1024
            main.numY.Value = 1366
            AnswerMessage(DialogResult.Yes)
            main.ButtonItem66.RaiseClick()
            ' Closing with No and reopening from the recent list makes every assert below read the
            ' settings back from the saved file.
            AnswerMessage(DialogResult.No)
            main.ButtonItem7.RaiseClick()
            main.btnRecent1.RaiseClick()
            Dim again As clsProject = Projects(CurrentProjectID)
            Assert.Equal({1024, 1366}, {again.Width, again.Height})
            ' The lock button now reads Unlock, and the fit-screen button reads Enabled.
            Assert.Equal({"Unlock", "secret", "Enabled"}, {main.ButtonItem65.Text, main.txtPassword.Text, main.btnMakeProjectFitScreen.Text})
            Assert.Equal(1, main.cboOrientations.SelectedIndex)
            Assert.True(main.chkHideStatusBar.Checked AndAlso main.chkStatusBarLight.Checked)
            Assert.Equal("App Startup Actions", CType(again.StartupActions(0), clsAction).Target)
            Assert.Equal("App Wake-Up Actions", CType(again.WakeUpActions(0), clsAction).Target)
            Assert.True(CType(again.Pages(0).Objects(0), clsPageObject).KeyClickSupress)
            ' Retina previews an image at half its size.
            main.PopulateListImages(images, False, "")
            ' The private hover handler is invoked by reflection with the first listed image, the
            ' 40-pixel-wide PNG.
            Dim hover = Sub() GetType(frmMain).GetMethod("ImagePreviewMouseHover", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {main.ItemPanelImages.Items(0), EventArgs.Empty})
            hover()
            Assert.Equal(40, main.butPreview.Width)
            main.chkRetina.Checked = True
            hover()
            Assert.Equal(20, main.butPreview.Width)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub HelpLinksWithNoBrowserShowTheAddressMessageAndTheProgramGoesOn()
        Dim main = StartMain()
        Try
            For Each item In {main.ButtonItem80, main.ButtonItem81, main.ButtonItem82, main.ButtonItem99, main.ButtonItem105}
                item.RaiseClick()
            Next
            ' Each of the five links shows the same message, as no browser is available.
            Assert.Equal(Enumerable.Repeat("The web page could not be opened.", 5), Messages)
            Assert.True(main.Visible)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RegistrationFailsOnAShortSerialNoLicenceServerAndAnUnsignedAnswer()
        Dim main = StartMain()
        Try
            Dim label = ""
            ' "ABC123" has 6 characters and fails the length rule; the 10-character serial passes
            ' it and then cannot reach any server.
            For Each serial In {"ABC123", "ABCDE1234P"}
                OnNext(Of frmRegisterSoftware)(Sub(f)
                                                   label = f.lblSerialNumber.Text
                                                   f.txtSerialNumber.Text = serial
                                                   ' Clicked once this handler returns, so its message box is answered.
                                                   f.BeginInvoke(New Action(AddressOf f.btnSave.PerformClick))
                                               End Sub)
                main.ButtonItem123.RaiseClick()
            Next
            Assert.Equal({"The serial number must have 10 characters.", "Could not contact the activation server. Please check your internet connection and try again."}, Messages)

            ' An answer from the server's name that is no signature: the serial is refused.
            Using licensing As New Net.HttpListener
                licensing.Prefixes.Add("http://licensing.example:80/")
                licensing.Start()
                licensing.BeginGetContext(Sub(ar)
                                              Dim refusal = Text.Encoding.ASCII.GetBytes("refused")
                                              Dim answer = licensing.EndGetContext(ar).Response
                                              answer.OutputStream.Write(refusal, 0, refusal.Length)
                                              answer.Close()
                                          End Sub, Nothing)
                OnNext(Of frmRegisterSoftware)(Sub(f)
                                                   f.txtSerialNumber.Text = "ABCDE1234P"
                                                   f.BeginInvoke(New Action(AddressOf f.btnSave.PerformClick))
                                               End Sub)
                main.ButtonItem123.RaiseClick()
            End Using
            Assert.Equal("The serial number is not valid.", Messages.Last())
            Assert.Equal(PRO_SERIAL_NUMBER, label)
            ' A refused serial writes no .dat file to HOME_DIR and leaves PRO_VERSION off.
            Assert.Empty(Directory.GetFiles(HOME_DIR, "*.dat"))
            Assert.False(PRO_VERSION)
            main.ButtonItem83.RaiseClick()
            ' ButtonItem83 shows the same serial that the register dialog's label showed.
            Assert.Equal("Your Pro serial number is:" & vbCrLf & vbCrLf & PRO_SERIAL_NUMBER, Messages.Last())
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
