Imports System.Text
Imports System.IO
Imports System.Net

Public Class frmTransfer
    Dim myhttpServer As HttpServer = Nothing
    Public p As clsProject
    Dim FirstTime As Boolean = True 'used to prevent checkchanged for button being triggered at start.
    Dim TheCompiledFile As String = ""

    Private Sub frmTransfer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, so FirstTime limits the start-up work
        ' to the first activation.
        If FirstTime Then Timer1.Enabled = True ' Launch the web server as soon as the form launches
    End Sub

    Private Sub frmTransfer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopWebServer()
    End Sub

    Private Sub frmTransfer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub
    Public Sub SetFormLanguage()
        Me.Text = rm.GetString("String549") '"TRANSFER TO DEVICE"
        Label1.Text = rm.GetString("String550") '"Please Wait..."
        Label5.Text = rm.GetString("String551") '"Ensure your iPad/iPhone device has been set with the correct IP address and port number...", vbNewLine & vbNewLine & "(for testing in the Apple simulator within xcode these settings are still required)", ContentAlignment.MiddleCenter)
        Label4.Text = rm.GetString("String552") '"Reload next time?")
        TextBox3.Text = rm.GetString("StringON")
        Label2.Text = rm.GetString("String553") '"Project Location:")
        Label6.Text = rm.GetString("String554") '"(enter one from this list exactly as it is shown)")
        Label3.Text = rm.GetString("String555") '"Project File Name:")
        Button1.Text = rm.GetString("String556") '"Clean up project _Files folder")
        Label7.Text = rm.GetString("String557") '"Notice - Lite App Restrictions")
        Label8.Text = rm.GetString("String558") '"If you are uploading to the DemoControlLite app for testing, please be aware that no communication with external devices will operate - for this you will need to purchase the full DemoControlHD app")
        ToolTip1.SetToolTip(Button3, rm.GetString("String6")) 'This is the current IP address..."
        ToolTip1.SetToolTip(Button2, rm.GetString("String1128")) 'This removes any unused files in your project _Files folder"
    End Sub
    Private Sub frmTransfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Undo.Clear() 'need to clear this incase main form does not close and reload because undo happens AFTER the main project is saved in memory, so we must flush this list
        FirstTime = True
        SetFormLanguage()
    End Sub

    Public Sub StartWebServer()
        ' Does nothing while a server is already running.
        If myhttpServer Is Nothing Then 'start the web server
            myhttpServer = HttpServer.setupClass()
            myhttpServer.port = 51001
            myhttpServer.documentRoot = p.Filename & "_Files\"
            ' Listening on every interface lets any address in lstLocation reach the server.
            myhttpServer.address = IPAddress.Any

            Dim result As Boolean = myhttpServer.startService()
            If result = True Then
                btn_startStop.Text = "Stop"
                Label1.Text = rm.GetString("String559")
            Else
                MessageBox.Show(rm.GetString("String560"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error) '"Could not start HTTP webserver."
                btn_startStop.Text = "Start"
                ' Cleared so that a later call can try to start the server again.
                myhttpServer = Nothing
            End If
        End If
    End Sub

    Public Sub StopWebServer()
        ' Returns early when nothing is running, so FormClosing can always call this.
        If myhttpServer Is Nothing Then
            Exit Sub
        End If
        myhttpServer.stopService()
        myhttpServer = Nothing
        btn_startStop.Text = "Start"

    End Sub
    Private Sub btn_startStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_startStop.Click

    End Sub

    Private Sub btn_changeDocumentRoot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub txt_documentRoot_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Clearing the flag first means later timer ticks do nothing, even though the timer stays
        ' enabled.
        If FirstTime Then
            FirstTime = False
            Dim FirstFilename As String
            FirstFilename = System.IO.Path.GetFileName(p.Filename)
            ' Drops the last four characters, so "Show.pad" becomes "Show". The name must be at
            ' least four characters long.
            FirstFilename = FirstFilename.Substring(0, Len(FirstFilename) - 4) 'remove .pad
            txtFilename.Text = FirstFilename
            TheCompiledFile = GenerateBuildFiles(p)
            ' The build returns "GRAPHICSERROR" on failure. The form then closes before the server
            ' starts, and StopWebServer returns at once.
            If TheCompiledFile = "GRAPHICSERROR" Then
                MessageBox.Show(rm.GetString("String543"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
                Exit Sub
            End If

            Dim localhostname As String = System.Net.Dns.GetHostName()
            Dim localhostadd As IPAddress
            ' An empty host name returns this computer's own addresses. Only IPv4 ones are listed.
            ' Each call replaces the QR image, so the last address in the list is the one shown.
            Dim Addresses As IPAddress() = Dns.GetHostAddresses("")
            For Each localhostadd In Addresses
                If localhostadd.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                    ' The port here must match the one set in StartWebServer.
                    lstLocation.Items.Add("http://" & localhostadd.ToString() & ":51001")
                    DisplayQRCode("http://" & localhostadd.ToString() & ":51001/" & txtFilename.Text & ".dc7")
                End If
            Next localhostadd

            Button1.Visible = True
            ' The cleanup always keeps these two files by name.
            If File.Exists(p.Filename & "_Files\Generic_Image_Error.png") = False Then
                Using fs As New FileStream(p.Filename & "_Files\Generic_Image_Error.png", FileMode.Create) ' through a stream, so the path is mapped as in the other file calls
                    picError.Image.Save(fs, Drawing.Imaging.ImageFormat.Png) 'copy this error image to the project _Files folder
                End Using
            End If
            If File.Exists(p.Filename & "_Files\defaultsound.wav") = False Then
                File.Copy(PROGRAM_DIR & "\defaultsound.wav", p.Filename & "_Files\defaultsound.wav")
            End If

            StartWebServer()
            ' Usage counts are sent only when notransfer.dat is absent.
            If File.Exists(PROGRAM_DIR & "notransfer.dat") = False Then
                SendTransferData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends the project's device, page and subpage counts. Any failure is swallowed so the
    ''' transfer carries on.
    ''' </summary>
    Sub SendTransferData()
        Dim mybrowser As New System.Net.WebClient

        Dim DownloadString As String
        Dim QRY As String = ""

        Dim PageCount As Integer = 0
        Dim SubpageCount As Integer = 0

        For Each myPage As clsPage In p.Pages
            If myPage.Subpage Then
                SubpageCount += 1
            Else
                PageCount += 1
            End If
        Next
        QRY = "?S=" & SYSTEM_UID & "&P=" & p.UID & "&DE=" & p.Devices.Count.ToString & "&PA=" & PageCount.ToString & "&SP=" & SubpageCount.ToString
        Try
            DownloadString = mybrowser.DownloadString("http://stats.example/stats.asp" & QRY)
            mybrowser.Dispose()
        Catch ex As Exception
            mybrowser.Dispose()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' What is in use is judged from the compiled text, so nothing is removed before a build
        ' has run.
        If TheCompiledFile = "" Then Exit Sub

        ' Anything but Yes aborts, and Cancel is the default button.
        If MessageBox.Show(rm.GetString("String561"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        If MessageBox.Show(rm.GetString("String562"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim di As New IO.DirectoryInfo(p.Filename & "_Files")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo
        Dim DeleteFile As Boolean = False
        Dim FileCount As Integer = 0
        For Each fi In aryFi ' loop through all files in _Files folder
            ' Every file starts marked for deletion. Each rule below can only clear the mark.
            DeleteFile = True
            If fi.Name.ToUpper = p.Name.ToUpper & ".DC7" Then DeleteFile = False
            If fi.Name.ToUpper = p.Name.ToUpper & ".PAD" Then DeleteFile = False
            If fi.Name.ToUpper = "GENERIC_IMAGE_ERROR.PNG" Then DeleteFile = False
            If fi.Name.ToUpper = "DEFAULTSOUND.WAV" Then DeleteFile = False
            ' The match is case-sensitive, so a file is kept only if its upper-case name appears
            ' in the compiled text.
            If TheCompiledFile.IndexOf(fi.Name.ToUpper) > 0 Then DeleteFile = False
            If DeleteFile Then
                File.Delete(fi.FullName)
                FileCount += 1
            End If
        Next
        MessageBox.Show(FileCount.ToString & " " & rm.GetString("String563"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information) '" unrequired files were removed from the project _Files folder.
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub
 
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    End Sub
    Private Sub picQRCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picQRCode.Click

    End Sub
    ''' <summary>
    ''' Version 5 has 37 modules per side, and at scale 4 that is 148 pixels, stretched into the
    ''' 250-pixel box. Byte mode with correction level L holds up to 106 bytes.
    ''' </summary>
    Public Sub DisplayQRCode(ByVal text As String)
        Dim encoder1 As New ThoughtWorks.QRCode.Codec.QRCodeEncoder
        encoder1.QRCodeEncodeMode = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ENCODE_MODE.BYTE
        encoder1.QRCodeScale = 4
        encoder1.QRCodeVersion = 5
        encoder1.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.L
        picQRCode.Image = encoder1.Encode(text)
    End Sub
    Private Sub lstLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLocation.SelectedIndexChanged
        DisplayQRCode(lstLocation.SelectedItem + "/" + txtFilename.Text + ".dc7")
    End Sub
End Class
