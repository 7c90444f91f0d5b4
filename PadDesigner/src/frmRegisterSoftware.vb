Imports System.Security
Imports System.Security.Cryptography
Imports System.Collections.Specialized
Imports System.Net
Imports System.IO

''' <summary>
''' Registration form where the user types a serial. Two fixed codes and the serial length are
''' checked locally first. Otherwise the serial is sent to a server, and the reply is verified with
''' an embedded RSA public key before a licence file is written. Only btnSave_Click_1 and the load,
''' activated and label handlers have Handles clauses; the other click subs are not wired here.
''' </summary>
Public Class frmRegisterSoftware

    ''' <summary>
    ''' Starts True and is cleared on the first Activated event; nothing else in this class reads
    ''' it.
    ''' </summary>
    Private FirstTime As Boolean = True

    Private Sub frmDisplayAdvanced_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If FirstTime Then
            FirstTime = False
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub

    Public Sub CreateCentroDatFile()
        ' StreamWriter given only a path overwrites any existing file rather than appending.
        Using writer As New IO.StreamWriter(PROGRAM_DIR & "centroenable.dat")
            writer.Write("centro5363634")
        End Using
    End Sub

    Public Sub CreateTrialFile()
        ' Same overwrite behaviour as CreateCentroDatFile, using the file name held in
        ' CURRENT_TRIAL_FILE.
        Using writer As New IO.StreamWriter(PROGRAM_DIR & CURRENT_TRIAL_FILE)
            writer.Write("trial5363634")
        End Using
    End Sub

    Private Sub btnSave_Click_1(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim sig As String = Nothing
        Dim hash() As Byte = Nothing
        Dim sigValid As Boolean = False
        Dim proRSAkey As RSACryptoServiceProvider = Nothing
        Dim shaProvider As SHA1Managed = Nothing
        Dim webClient As WebClient = New WebClient()
        Dim objNVC As NameValueCollection = Nothing
        Dim responseArray() As Byte = Nothing
        Dim strServerResponse As String = ""
        Dim ex As Exception

        ' Upper-casing first makes the fixed codes below and the type letter at index 9
        ' case-insensitive for the user.
        txtSerialNumber.Text = txtSerialNumber.Text.ToUpper

        ' The two fixed codes are tested before the length check, so they work even though neither
        ' is 10 characters. Each writes its marker file and closes the form without contacting the
        ' server.
        If txtSerialNumber.Text = "ENABLECENTRO8" Then
            CreateCentroDatFile()
            MessageBox.Show(rm.GetString("String577"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        ElseIf txtSerialNumber.Text = "ENABLETRIAL12" Then
            CreateTrialFile()
            MessageBox.Show(rm.GetString("OK"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        ElseIf txtSerialNumber.Text.Length <> 10 Then

            ' Any other input must be exactly 10 characters, which also keeps Substring(9, 1)
            ' below in range.
            MessageBox.Show(rm.GetString("String506"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        ' The request payload and the later signature check both use this same "UID,serial"
        ' string, so the server's reply is tied to this machine and this serial.
        Dim realStringtoHash As String = SYSTEM_UID & "," & txtSerialNumber.Text

        Dim public_key As String = "<RSAKeyValue><Modulus>rKBQDkib3OgnoopT6WtGTYPjhUfNP73LGe7aoDqnUC+/2vpfU4RQ5ck8oB2fbxSGsYCSelpBeuT+vEuyx9X3nDiG0KcmiS83kVDnP9P4R1eIudrgnyzpHU4B/0ZMsHOCWe9Lvyo5Cgq1MmSUB36Ibk72i0QPzDDY3IwdktmezE0=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"

        'pass the serial itself... and UID.
        proRSAkey = New RSACryptoServiceProvider()
        proRSAkey.FromXmlString(public_key)

        ' The True argument selects OAEP padding, and the ciphertext is base64-encoded so it can
        ' travel as a form field.
        sig = Convert.ToBase64String(proRSAkey.Encrypt(System.Text.Encoding.ASCII.GetBytes(realStringtoHash), True))


        objNVC = New NameValueCollection()

        ' The tenth character picks the licence type: "ABCDEFGHIP" sends proversion, while
        ' "ABCDEFGHI3" or any other non-P letter sends graphicssetunlimited.
        Select Case txtSerialNumber.Text.Substring(9, 1)
            Case "P"
                objNVC.Add("type", "proversion")
            Case Else
                objNVC.Add("type", "graphicssetunlimited")
        End Select

        Try
            objNVC.Add("data", sig)
            ' UploadValues posts the collection as form fields and returns the raw response body;
            ' a network or HTTP error lands in the Catch and closes the form.
            responseArray = webClient.UploadValues("http://licensing.example/register.php", objNVC)
            strServerResponse = System.Text.Encoding.ASCII.GetString(responseArray)
        Catch ex
            MessageBox.Show(rm.GetString("String578"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End Try

        webClient.Dispose()
        shaProvider = New SHA1Managed()

        Dim ASCII As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        ' VerifyData hashes its data argument with the named algorithm, so the server's signature
        ' has to cover the SHA-1 of this digest rather than of the raw string.
        hash = shaProvider.ComputeHash(ASCII.GetBytes(realStringtoHash))

        Try
            ' A response that is not valid base64 makes FromBase64String throw, and that case gets
            ' the same message as a failed signature.
            sigValid = proRSAkey.VerifyData(hash, CryptoConfig.MapNameToOID("SHA1"), Convert.FromBase64String(strServerResponse))
        Catch ex
            MessageBox.Show(rm.GetString("String581"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End Try

        shaProvider.Dispose()
        proRSAkey.Dispose()

        If sigValid Then
            'write blindly to home directory and inform of activation.

            strServerResponse = txtSerialNumber.Text & strServerResponse

            ' The saved text is the serial followed by the base64 signature. For example, "P"
            ' writes pv.dat and "3" writes g3.dat, and passing False to WriteAllText replaces any
            ' older file.
            Select Case txtSerialNumber.Text.Substring(9, 1)
                Case "P"
                    My.Computer.FileSystem.WriteAllText(HOME_DIR & "pv.dat", strServerResponse, False)
                Case Else
                    My.Computer.FileSystem.WriteAllText(HOME_DIR & "g" & txtSerialNumber.Text.Substring(9, 1) & ".dat", strServerResponse, False)
            End Select


            MessageBox.Show(rm.GetString("String580"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()

        Else
            MessageBox.Show(rm.GetString("String581"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
    ''' <summary>
    ''' Sets the form title, labels and button captions from text looked up by key; the load handler
    ''' calls it so the captions are set before the form shows.
    ''' </summary>
    Public Sub SetFormLanguage()
        'load language
        Me.Text = rm.GetString("String576")
        Label2.Text = rm.GetString("String573")
        Label1.Text = rm.GetString("String574")
        Label3.Text = rm.GetString("String575")
        btnSave.Text = rm.GetString("String576")
    End Sub

    Private Sub frmRegisterSoftware_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblSerialNumber.Text = PRO_SERIAL_NUMBER
        SetFormLanguage()
    End Sub
End Class
