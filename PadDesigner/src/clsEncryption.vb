''' <summary>
''' Encrypts and decrypts text, byte arrays and whole files with DES, and stores every ciphertext as
''' Base64 text so it can be written and read as UTF-8 text files. Each method builds its key and IV
''' from the shared sKey and sIV strings. An optional one-character add-on can replace the last
''' character of both, and decryption succeeds only when the same add-on is supplied. The file-based
''' methods take that add-on from the file name: EncryptFile from the destination name, and
''' DecryptFile and ReturnDecryptedImageStream from the source name. Encrypt, DecryptString and
''' Decrypt always use none. EncryptTheByteArray produces a stream that
''' ReturnDecryptedImageStreamFromStream reverses when given the same add-on.
''' </summary>
Public Class clsEncryption

    ''' <summary>
    ''' Shared base key and IV used by every method here; each is 8 ASCII characters, which gives
    ''' the 8 bytes DES requires for both Key and IV.
    ''' </summary>
    Shared sKey As String = "abdemfgh" ' define a key
    Shared sIV As String = "12654678" ' define an IV

    ''' <summary>
    ''' Returns the Base64 form of the DES ciphertext of the UTF-8 bytes of sourceText. The
    ''' provider's defaults are CBC with PKCS7 padding, so the output is always whole 8-byte blocks:
    ''' a 10-byte input pads to 16 bytes and becomes 24 Base64 characters, and an empty string still
    ''' yields one 8-byte block.
    ''' </summary>
    Public Shared Function EncryptString(ByVal sourceText As String, ByVal PasswordAddOn As String) As String
        Dim myReturnableString As String
        ' Transform the source string into a Byte array.
        Dim inputInBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(sourceText)
        Dim EncryptedBytes() As Byte = Nothing

        ' Create a new DES Encryption
        Dim des As System.Security.Cryptography.DESCryptoServiceProvider = New System.Security.Cryptography.DESCryptoServiceProvider()
        ' Set the IV and Key properties
        des.IV = System.Text.Encoding.ASCII.GetBytes(sIV)
        des.Key = System.Text.Encoding.ASCII.GetBytes(sKey)
        ' An add-on replaces the last character of both key and IV, so add-on "5" gives the first
        ' 7 characters of each followed by "5". Only a one-character add-on keeps the 8-byte
        ' length; a longer one makes the Key or IV assignment throw. A Nothing add-on compares
        ' equal to "" in Visual Basic and leaves the base values in place.
        If PasswordAddOn <> "" Then
            des.IV = System.Text.Encoding.ASCII.GetBytes(sIV.Substring(0, sIV.Length - 1) & PasswordAddOn)
            des.Key = System.Text.Encoding.ASCII.GetBytes(sKey.Substring(0, sKey.Length - 1) & PasswordAddOn)
        End If

        ' Create an Encryptor with the new settings
        Dim ic As System.Security.Cryptography.ICryptoTransform = des.CreateEncryptor
        ' Encrypt the string to an byte array
        EncryptedBytes = ic.TransformFinalBlock(inputInBytes, 0, inputInBytes.Length)

        ' Clean up
        des.Clear()
        des = Nothing

        ' Otherwise we'll have a problem while reading the file again from disk@#@#!!
        myReturnableString = Convert.ToBase64String(EncryptedBytes)
Return myReturnableString
    End Function
    ''' <summary>
    ''' Same encryption as EncryptString, but for raw bytes. The result is a new MemoryStream
    ''' holding the UTF-8 bytes of the Base64 text, which ReturnDecryptedImageStreamFromStream turns
    ''' back into the original bytes when given the same add-on.
    ''' </summary>
    Public Shared Function EncryptTheByteArray(ByVal bSource As Byte(), ByVal PasswordAddOn As String) As IO.Stream
        Dim output As Byte() = Nothing
        Dim myReturnableString As String

        ' Create a new DES Encryption
        Dim des As System.Security.Cryptography.DESCryptoServiceProvider = New System.Security.Cryptography.DESCryptoServiceProvider()
        ' Set the IV and Key properties
        des.IV = System.Text.Encoding.ASCII.GetBytes(sIV)
        des.Key = System.Text.Encoding.ASCII.GetBytes(sKey)
        If PasswordAddOn <> "" Then
            des.IV = System.Text.Encoding.ASCII.GetBytes(sIV.Substring(0, sIV.Length - 1) & PasswordAddOn)
            des.Key = System.Text.Encoding.ASCII.GetBytes(sKey.Substring(0, sKey.Length - 1) & PasswordAddOn)
        End If

        ' Create an Encryptor with the new settings
        Dim ic As System.Security.Cryptography.ICryptoTransform = des.CreateEncryptor
        ' Encrypt the string to an byte array
        output = ic.TransformFinalBlock(bSource, 0, bSource.Length)

        ' Clean up
        des.Clear()
        des = Nothing

        ' Otherwise we'll have a problem while reading the file again from disk@#@#!!
        myReturnableString = Convert.ToBase64String(output)
        Return New IO.MemoryStream(Text.UTF8Encoding.UTF8.GetBytes(myReturnableString))
    End Function

    ''' <summary>
    ''' Reads the whole file into memory and returns its encrypted Base64 text, or "" when the file
    ''' does not exist. An existing but empty file still yields a 12-character result, so "" means
    ''' only that the file was missing.
    ''' </summary>
    Public Shared Function EncryptTheFile(ByVal sourcefilename As String, ByVal PasswordAddon As String) As String
        If IO.File.Exists(sourcefilename) = False Then Return ""
        Dim objsafilestream As New IO.FileStream(sourcefilename, IO.FileMode.Open)
        Dim Encryptedbytes() As Byte = Nothing
        ' The upper bound is Length - 1, so the buffer holds exactly Length bytes; an empty file
        ' gives a zero-length array.
        Dim outputBytes(objsafilestream.Length - 1) As Byte
        objsafilestream.Read(outputBytes, 0, objsafilestream.Length)
        objsafilestream.Close()
        objsafilestream.Dispose()
        Dim myReturnableString As String


        ' Create a new DES Encryption
        Dim des As System.Security.Cryptography.DESCryptoServiceProvider = New System.Security.Cryptography.DESCryptoServiceProvider()
        ' Set the IV and Key properties
        des.IV = System.Text.Encoding.ASCII.GetBytes(sIV)
        des.Key = System.Text.Encoding.ASCII.GetBytes(sKey)
        If PasswordAddon <> "" Then
            des.IV = System.Text.Encoding.ASCII.GetBytes(sIV.Substring(0, sIV.Length - 1) & PasswordAddon)
            des.Key = System.Text.Encoding.ASCII.GetBytes(sKey.Substring(0, sKey.Length - 1) & PasswordAddon)
        End If

        ' Create an Encryptor with the new settings
        Dim ic As System.Security.Cryptography.ICryptoTransform = des.CreateEncryptor
        ' Encrypt the string to an byte array
        Encryptedbytes = ic.TransformFinalBlock(outputBytes, 0, outputBytes.Length)

        ' Clean up
        des.Clear()
        des = Nothing

        ' Otherwise we'll have a problem while reading the file again from disk@#@#!!
        myReturnableString = Convert.ToBase64String(Encryptedbytes)
        Return myReturnableString
    End Function
    ''' <summary>
    ''' Encrypts sourcefile into destinationfilename as Base64 text and returns True, or False when
    ''' the source is missing or the write throws. The add-on comes from the destination name, so
    ''' the file must keep that name to be decrypted by DecryptFile or ReturnDecryptedImageStream.
    ''' </summary>
    Public Shared Function EncryptFile(ByVal sourcefile As String, ByVal destinationfilename As String) As Boolean
        If IO.File.Exists(sourcefile) = False Then Return False
        Dim targetFilename As String = ""
        ' If the third- and second-to-last characters are "DI" in any case, the lowercased last
        ' character becomes the add-on: "codes.dI7" gives "7", while "codes.txt" gives none. The
        ' name needs at least three characters or Substring throws.
        If destinationfilename.Substring(destinationfilename.Length - 3, 2).ToUpper = "DI" Then targetFilename = destinationfilename.Substring(destinationfilename.Length - 1).ToLower
        Dim encryptedString As String = EncryptTheFile(sourcefile, targetFilename)
        Dim WriteData As IO.StreamWriter

        Try
            ' A StreamWriter with Encoding.UTF8 writes a byte order mark first. The readers below
            ' pass True for encoding detection, so that mark is skipped before Base64 decoding.
            WriteData = New IO.StreamWriter(destinationfilename, False, Text.Encoding.UTF8)
            WriteData.Write(encryptedString)
            WriteData.Close()
        Catch ex As Exception
            Return False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Writes sourceText encrypted with no add-on, whatever the destination name is, so its output
    ''' is read back by Decrypt rather than DecryptFile.
    ''' </summary>
    Public Shared Function Encrypt(ByVal sourceText As String, ByVal destinationfilename As String) As Boolean

        Dim encryptedString As String = EncryptString(sourceText, "")

        Dim WriteData As IO.StreamWriter
        Try
            WriteData = New IO.StreamWriter(destinationfilename, False, Text.Encoding.UTF8)
            WriteData.Write(encryptedString)
            WriteData.Close()
        Catch ex As Exception
            Return False
        End Try
    Return True

    End Function
    ''' <summary>
    ''' Core decryption shared by every read path: it builds the same key and IV as the encryptors
    ''' and reverses them. A wrong add-on or damaged input normally fails the padding check in
    ''' TransformFinalBlock and throws, and nothing here catches it.
    ''' </summary>
    Public Shared Function DecryptData(ByVal bSource As Byte(), ByVal PasswordAddOn As String) As Byte()
        Dim output As Byte() = Nothing
        ' Create a new DES Encryption
        Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
        ' Set the IV and Key properties
        des.IV = Text.Encoding.ASCII.GetBytes(sIV)
        des.Key = Text.Encoding.ASCII.GetBytes(sKey)
        If PasswordAddOn <> "" Then
            des.IV = Text.Encoding.ASCII.GetBytes(sIV.Substring(0, sIV.Length - 1) & PasswordAddOn)
            des.Key = Text.Encoding.ASCII.GetBytes(sKey.Substring(0, sKey.Length - 1) & PasswordAddOn)
        End If


        ' Create an Decryptor with the new settings
        Dim ic As System.Security.Cryptography.ICryptoTransform = des.CreateDecryptor

        ' Decrypt the byte array
        output = ic.TransformFinalBlock(bSource, 0, bSource.Length)

        ' Clean up
        des.Clear()
        des = Nothing

        Return output

    End Function
    ''' <summary>
    ''' Inverse of EncryptString for text encrypted without an add-on: it Base64-decodes, decrypts
    ''' and rebuilds the string from UTF-8. Invalid Base64 throws FormatException to the caller.
    ''' </summary>
    Public Shared Function DecryptString(ByVal sourceText As String) As String
        Dim EncryptedBytes() As Byte = Nothing
        Dim DecryptedBytes() As Byte = Nothing
        Dim utf8Chars() As Char = Nothing
        Dim myReturn As String = Nothing
        EncryptedBytes = Convert.FromBase64String(sourceText)
        DecryptedBytes = DecryptData(EncryptedBytes, "")
        utf8Chars = Text.UTF8Encoding.UTF8.GetChars(DecryptedBytes)
        myReturn = New String(utf8Chars)
        Return myReturn
    End Function
    ''' <summary>
    ''' Reads a file written by Encrypt and returns the plain text. A read failure returns Nothing,
    ''' but decoding and decryption errors from DecryptString propagate.
    ''' </summary>
    Public Shared Function Decrypt(ByVal sourcefilename As String) As String

        Dim returns As String = Nothing
        Dim objreader As IO.StreamReader = Nothing
        Try
            objreader = New IO.StreamReader(sourcefilename, Text.Encoding.UTF8, True)
            returns = objreader.ReadToEnd()
            objreader.Close()
        Catch ex As Exception
            Return Nothing
        End Try
        Return DecryptString(returns)
    End Function
    ''' <summary>
    ''' Decrypts a file written by EncryptFile and returns the plain bytes. Nothing is returned when
    ''' reading fails or when writing toFile fails; an empty or Nothing toFile skips the write.
    ''' </summary>
    Public Shared Function DecryptFile(ByVal sourcefilename As String, ByVal toFile As String) As Byte()
        Dim EncryptedBytes() As Byte = Nothing
        Dim DecryptedBytes() As Byte = Nothing

        Dim sReadValue As String = Nothing
        Try
            Dim objreader As New IO.StreamReader(sourcefilename, Text.Encoding.UTF8, True)
            sReadValue = objreader.ReadToEnd()
            objreader.Close()
        Catch
            Return Nothing

        End Try

        EncryptedBytes = Convert.FromBase64String(sReadValue)
        Dim targetFilename As String = ""
        ' Same name rule as EncryptFile, so a file decrypts only under the name it was encrypted
        ' to.
        If sourcefilename.Substring(sourcefilename.Length - 3, 2).ToUpper = "DI" Then targetFilename = sourcefilename.Substring(sourcefilename.Length - 1).ToLower

        DecryptedBytes = DecryptData(EncryptedBytes, targetFilename)

        If toFile <> "" Then
            Try
                ' FileMode.CreateNew throws when toFile already exists. That lands in the Catch
                ' and returns Nothing even though decryption succeeded.
                Dim objwriter As New IO.FileStream(toFile, IO.FileMode.CreateNew)
                objwriter.Write(DecryptedBytes, 0, DecryptedBytes.Length)
                objwriter.Close()
            Catch ex As Exception
                Return Nothing
            End Try
        End If

        Return DecryptedBytes
    End Function
    ''' <summary>
    ''' Reverses EncryptTheByteArray: it reads the whole stream as UTF-8 Base64 text and returns the
    ''' decrypted bytes in a new MemoryStream.
    ''' </summary>
    Public Shared Function ReturnDecryptedImageStreamFromStream(ByVal sourceStream As IO.Stream, ByVal PasswordAddOn As String) As IO.MemoryStream
        Dim EncryptedBytes() As Byte
        Dim DecryptedBytes() As Byte = Nothing
        Dim filename As IO.StreamReader = Nothing
        Dim sReadValue As String = Nothing
        Try
            filename = New IO.StreamReader(sourceStream, Text.Encoding.UTF8, True)
            ' Rewinds before reading so the whole stream is decoded even if the caller left its
            ' position at the end; the StreamReader constructor reads nothing, so seeking after it
            ' is still in time. A non-seekable stream makes Seek throw and the method return
            ' Nothing, and closing the reader also closes sourceStream.
            sourceStream.Seek(0, IO.SeekOrigin.Begin)
            sReadValue = filename.ReadToEnd()
            filename.Close()
        Catch
            Return Nothing
        End Try
        Dim myReturnStream As IO.MemoryStream

        EncryptedBytes = Convert.FromBase64String(sReadValue)
        DecryptedBytes = DecryptData(EncryptedBytes, PasswordAddOn)

        myReturnStream = New IO.MemoryStream(DecryptedBytes.Length)
        myReturnStream.Write(DecryptedBytes, 0, DecryptedBytes.Length)
        ' Rewind so consumers read from the first decrypted byte rather than from the end, where
        ' Write left the position.
        myReturnStream.Position = 0
        Return myReturnStream
    End Function
    ''' <summary>
    ''' File-name variant of the stream decryptor. It reads the Base64 file, takes the add-on from
    ''' the name as DecryptFile does, and returns the bytes in a MemoryStream at position 0, or
    ''' Nothing if reading fails.
    ''' </summary>
    Public Shared Function ReturnDecryptedImageStream(ByVal filename As String) As IO.MemoryStream
        Dim EncryptedBytes() As Byte
        Dim DecryptedBytes() As Byte = Nothing
        Dim objreader As IO.StreamReader = Nothing
        Dim sReadValue As String = Nothing
        Try
            objreader = New IO.StreamReader(filename, Text.Encoding.UTF8, True)
            sReadValue = objreader.ReadToEnd()
            objreader.Close()
        Catch
            Return Nothing
        End Try
        Dim myReturnStream As IO.MemoryStream

        EncryptedBytes = Convert.FromBase64String(sReadValue)
        Dim targetFilename As String = ""
        If filename.Substring(filename.Length - 3, 2).ToUpper = "DI" Then targetFilename = filename.Substring(filename.Length - 1).ToLower

        DecryptedBytes = DecryptData(EncryptedBytes, targetFilename)

        myReturnStream = New IO.MemoryStream(DecryptedBytes.Length)
        myReturnStream.Write(DecryptedBytes, 0, DecryptedBytes.Length)
        myReturnStream.Position = 0
        Return myReturnStream

    End Function
End Class
