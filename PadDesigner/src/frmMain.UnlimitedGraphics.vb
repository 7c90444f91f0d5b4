' Scans g1.dat to g9.dat in HOME_DIR and, for each file whose text carries a valid RSA signature
' over a SHA-1 hash of SYSTEM_UID and the file's ten-character serial, sets the matching
' GRAPHICSSETUNLIMITED entry to True. Entries are only ever set here, never cleared. One hash
' object and one RSA provider serve every file and are disposed after the loop.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports System.Text
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports System.Drawing.Drawing2D

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Public Function CheckForUnlimitedGraphics() As Boolean
        Dim a As Boolean
        Dim strReadSerially As String = ""
        'encoding of hash
        Dim ByteDisplay As Byte()
        Dim sig1 As String
        'end encoding of hash
        Dim loopCount1 As Integer
        Dim serialText As String = ""
        sig1 = ""
        Dim objRSA3 As New RSACryptoServiceProvider
        ' Only a public key is loaded, so this provider can verify signatures but cannot make
        ' them.
        objRSA3.FromXmlString("<RSAKeyValue><Modulus>rKBQDkib3OgnoopT6WtGTYPjhUfNP73LGe7aoDqnUC+/2vpfU4RQ5ck8oB2fbxSGsYCSelpBeuT+vEuyx9X3nDiG0KcmiS83kVDnP9P4R1eIudrgnyzpHU4B/0ZMsHOCWe9Lvyo5Cgq1MmSUB36Ibk72i0QPzDDY3IwdktmezE0=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>")
        Dim sha1unlimited As New SHA1Managed
        Dim sigok As Boolean = False
        loopCount1 = 1
        While loopCount1 <= 9
            ' A missing file is skipped and leaves that set's flag as it was.
            If System.IO.File.Exists(HOME_DIR & "g" & loopCount1.ToString & ".dat") Then
                strReadSerially = ""
                serialText = ""
                sig1 = ""
                sigok = False
                Try
                    ' If the read fails, the text stays empty and the length check below rejects
                    ' it.
                    strReadSerially = My.Computer.FileSystem.ReadAllText(HOME_DIR & "g" & loopCount1.ToString & ".dat")
                Catch ex1 As Exception

                End Try
                ' The first 10 characters are the serial and the rest is the Base64 signature, so
                ' the text must be longer than 20 characters.
                If strReadSerially.Length > 20 Then
                    serialText = strReadSerially.Substring(0, 10)
                    ' The serial's tenth character must equal the file number; for example, g3.dat
                    ' needs a serial ending in "3".
                    If serialText.Substring(9, 1) = loopCount1.ToString Then
                        sig1 = strReadSerially.Substring(10)
                        ' The signed data is the ASCII bytes of SYSTEM_UID, a comma and the
                        ' serial, which ties a valid file to this machine's SYSTEM_UID.
                        ByteDisplay = sha1unlimited.ComputeHash(System.Text.Encoding.ASCII.GetBytes(modGeneral.SYSTEM_UID & "," & serialText))
                        Try
                            ' Malformed Base64 or a failed check throws, and sigok stays False.
                            sigok = objRSA3.VerifyData(ByteDisplay, CryptoConfig.MapNameToOID("SHA1"), System.Convert.FromBase64String(sig1))
                        Catch exsig1 As Exception

                        End Try
                        If sigok = True Then
                            ' File number n sets index n-1, so g1 to g9 fill indices 0 to 8.
                            GRAPHICSSETUNLIMITED(loopCount1 - 1) = True
                        End If
                    End If
                End If
            End If
            loopCount1 = loopCount1 + 1
        End While
        sha1unlimited.Dispose()
        objRSA3.Dispose()
        Return a
    End Function

End Class
