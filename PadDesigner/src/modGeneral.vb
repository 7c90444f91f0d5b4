' Holds the designer's shared state (the open project list, current project and page indexes,
' edition and integration switches, folders, the resource manager and the undo object) and the
' helpers that work on it. A project is prepared for writing by CleanProjectFile and written by
' SaveProjectToFile. ConfirmVersion brings a project object up to the current layout, calling
' ConfirmDeviceVersion for each device and ConfirmPageObjectVersion for each page object, all
' comparing against the project's stored version before it is overwritten at the very end. The
' processor helpers open a TCP connection, read a connection ID from the greeting with
' GetProcessorConnectionIDFromResponse, then send one "{PLN} {id} {2} {...}" line whose \xNN
' escapes ReplaceHexCodesInCommand turns into bytes. The remaining helpers load and scale images,
' restore window sizes from the registry and turn names into list positions, and most of those
' that show messages or localised names need rm to be set first.
Imports Microsoft.Win32

Module modGeneral

    ''' <summary>
    ''' List of clsProject objects indexed by project ID; GetPageFolderIDFromName reads
    ''' Projects(ProjectID) directly, so the ID must be a valid index into this list.
    ''' </summary>
    Public Projects As ArrayList

    Public rm As System.Resources.ResourceManager
    Public Undo As New clsUndo

    ''' <summary>
    ''' Both IDs start at -1, which is below any ArrayList index.
    ''' </summary>
    Public CurrentProjectID As Integer = -1
    Public CurrentPageID As Integer = -1
    Public CurrentPageOrientationPortrait As Boolean = False

    Public SYSTEM_UID As String = ""
    Public PRO_SERIAL_NUMBER As String = ""

    Public DEBUG_VERSION As Boolean = False

    Public TRIAL_VERSION As Boolean = False
    Public LITE_VERSION As Boolean = False
    Public XML_VERSION As Boolean = False
    Public PRO_VERSION As Boolean = False
    Public CENTROC_AUTO_SEARCH_VERSION As Boolean = False

    ''' <summary>
    ''' Stamped onto each project by SaveProjectToFile and at the end of ConfirmVersion; the upgrade
    ''' code compares the version loaded from a file against fixed thresholds, so those thresholds
    ''' must stay below this value.
    ''' </summary>
    Public CURRENT_VERSION As Double = 2.188
    Public CURRENT_PROCESSOR_FIRMWARE_VERSION As String = "1.3.8"
    Public CURRENT_TRIAL_FILE As String = "trialSLK32J.dat"
    Public CENTRO_PASSWORD As String = "CENTRO_PASSWORD_PLACEHOLDER"
    Public CENTRO_ROOT_PASSWORD As String = "CENTRO_ROOT_PASSWORD_PLACEHOLDER"
    Public CurrentCultureString As String = "en"

    Public Const GCDatabaseKey As String = "GC_DATABASE_KEY_PLACEHOLDER" ' This is the static primary key for the credit card sales

    '
    ' ***** MUST BE KEPT IN SYNC WITH VALUE OF THE SAME NAME IN frmMain.vb *****
    '
    Public LUTRON_ENABLED As Boolean = False
    Public CRESTRON_ENABLED As Boolean = False
    Public RAKO_ENABLED As Boolean = False
    Public SYSTEMLINE_ENABLED As Boolean = False
    Public NUVO_ENABLED As Boolean = False
    Public OPUS_ENABLED As Boolean = False
    Public CBUS_ENABLED As Boolean = False
    Public LEGRAND_ENABLED As Boolean = False
    Public FUTRONIX_ENABLED As Boolean = False
    Public HDL_ENABLED As Boolean = False
    Public ARTNET_ENABLED As Boolean = False
    Public NEST_ENABLED As Boolean = False
    Public RFREMOTE_ENABLED As Boolean = False
    Public JALNERO_PROCESSOR_ENABLED As Boolean = False
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 11 entries, indexes 0 to 10, all False until
    ''' set.
    ''' </summary>
    Public GRAPHICSSETUNLIMITED(10) As Boolean

    ''' <summary>
    ''' Subpage link DisplayTransition values, the positions of the transition list. None (from
    ''' below) is the default and writes no vdt attribute.
    ''' </summary>
    Public Enum DisplayTransitions
        None = 0
        SlideUp = 1
        SlideLeft = 2
        SlideRight = 3
        SlideDown = 4
    End Enum

    ''' <summary>
    ''' Both folders are joined to file names by plain concatenation ("Logs\" in WriteErrorLog,
    ''' image names in Getimage), so each must end with a path separator.
    ''' </summary>
    Public HOME_DIR As String
    Public PROGRAM_DIR As String

    Public Const IRProtectedDatabaseCodeString As String = "*** ENCRYPTED DATABASE CODE ***"
    Public Const RSAPublicKeyValue As String = "<RSAKeyValue><Modulus>rKBQDkib3OgnoopT6WtGTYPjhUfNP73LGe7aoDqnUC+/2vpfU4RQ5ck8oB2fbxSGsYCSelpBeuT+vEuyx9X3nDiG0KcmiS83kVDnP9P4R1eIudrgnyzpHU4B/0ZMsHOCWe9Lvyo5Cgq1MmSUB36Ibk72i0QPzDDY3IwdktmezE0=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"
    Public Const CENTRO_USER As String = "centro"
    Public Const CENTRO_ROOT_USER As String = "root"
    ''' <summary>
    ''' ConfirmDeviceVersion gives this port to any device whose remote SSH port is still 0.
    ''' </summary>
    Public Const CENTRO_SSH_PORT As Integer = 22

    ''' <summary>
    ''' Fetches the whole resource into memory with WebClient.DownloadData; any exception (bad
    ''' address, network error, HTTP error status) is caught and the function returns Nothing, so
    ''' callers must test for Nothing rather than catch.
    ''' </summary>
    Public Function DownloadFile(filename As String) As Byte()

        Dim wc As New System.Net.WebClient()

        Try

            Dim htmlData As Byte() = wc.DownloadData(filename)
            wc.Dispose()
            Return htmlData

        Catch ex As Exception
            ' Leaves the Catch for the shared cleanup below, so the client is disposed on the
            ' failure path as well as on the success path above.
            GoTo ExitTheFunction
        End Try

ExitTheFunction:

        ' Dispose of the WebClient:
        wc.Dispose()

        Return Nothing

    End Function

    ''' <summary>
    ''' The clock-based value is overwritten on the next line, so the result never depends on the
    ''' time and is the same on every call with the same argument; reversed chooses a layout that
    ''' does not use CENTRO_PASSWORD.
    ''' </summary>
    Public Function GetCentroPWD(reversed As Boolean) As String
        Dim theReturn As String

        Dim hour As Integer = Date.Now.Minute + 12
        hour = 3
        Dim theNumber As Integer = 7 + 2

        If reversed Then
            theNumber -= 2
            theReturn = "M" & theNumber.ToString & "85" & hour.ToString
        Else
            theReturn = hour.ToString & CENTRO_PASSWORD & theNumber.ToString
        End If

        Return theReturn

    End Function

    ''' <summary>
    ''' Makes one blocking read of up to the receive buffer size and takes the connection ID from a
    ''' greeting that starts "{PLN} {". For "{PLN} {ab12} ...", the first "}" at or after index 7 is
    ''' at 11, so Substring(7, 4) gives "ab12". An empty ID ("{PLN} {}"), a reply without the
    ''' marker, a timeout or a read error all give "".
    ''' </summary>
    Public Function GetProcessorConnectionIDFromResponse(ByRef myStream As System.Net.Sockets.NetworkStream, ByRef mySocket As System.Net.Sockets.TcpClient) As String

        Dim theConnectionID As String = ""

        If myStream.CanRead Then

            ' Ten seconds; if nothing arrives in time Read throws, the Catch below turns that into
            ' an empty ID and callers then send nothing.
            myStream.ReadTimeout = 10000

            ' Reads the NetworkStream into a byte buffer.
            Dim bytes(mySocket.ReceiveBufferSize) As Byte

            ' Read can return anything from 0 to numBytesToRead. 
            ' This method blocks until at least one byte is read.
            Try
                ' Only one Read is made, so only what has arrived by then is inspected; unfilled
                ' buffer bytes stay zero and decode as trailing NUL characters, which the brace
                ' search ignores.
                myStream.Read(bytes, 0, mySocket.ReceiveBufferSize)

                theConnectionID = System.Text.Encoding.UTF8.GetString(bytes)
            Catch exc As Exception
                theConnectionID = ""
            End Try

        End If

        If theConnectionID <> "" Then
            If theConnectionID.Contains("{PLN} {") Then
                ' This holds the index of the closing brace, not a length; the ID length is this
                ' index minus the 7 characters of "{PLN} {".
                Dim length As Integer = theConnectionID.IndexOf("}", 7)
                If length > 7 Then
                    Dim tempString As String = theConnectionID.Substring(7, length - 7)
                    Return tempString
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Builds the ID one character at a time from 62 letters and digits; a length of 0 or less
    ''' gives "". ConfirmVersion uses it to give a project a 10-character UID.
    ''' </summary>
    Public Function GenerateRandomIDString(ByVal length As Integer) As String
        Dim ID As String = ""
        Dim a As String

        a = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
        Dim rand As New Random()

        For i As Integer = 1 To length
            ' Next(62) returns 0 to 61, always a valid index into the alphabet.
            ID &= a.Substring(rand.Next(a.Length), 1)
        Next

        Return ID

    End Function

    ''' <summary>
    ''' Copies a project file to dest, overwriting it. An empty source does nothing, and so does a
    ''' dest in the same folder as the source, even under another name. An existing dest is
    ''' overwritten only after a Yes when AskOverwrite is set. Copy errors are shown as a message
    ''' and never reach the caller.
    ''' </summary>
    Public Sub CopyProjectFile(ByVal source As String, ByVal dest As String, ByVal AskOverwrite As Boolean)
        'does nothing if source directory is the same as the destination
        Dim result As DialogResult, ex As Exception
        If source <> "" Then
            If IO.Path.GetDirectoryName(source) = System.IO.Path.GetDirectoryName(dest) Then Exit Sub
            If IO.File.Exists(dest) And AskOverwrite Then

                result = MessageBox.Show(rm.GetString("String1007") & " " & System.IO.Path.GetFileName(source) & " " & rm.GetString("String1007a"), rm.GetString("WARNING"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If result = DialogResult.Yes Then
                    Try
                        My.Computer.FileSystem.CopyFile(source, dest, True)
                        ' Copied attributes are reset to Normal so a read-only or hidden source
                        ' does not produce a read-only or hidden copy.
                        IO.File.SetAttributes(dest, IO.FileAttributes.Normal)
                    Catch ex
                        MessageBox.Show(rm.GetString("String1008"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                End If

            Else

                Try
                    My.Computer.FileSystem.CopyFile(source, dest, True)
                    IO.File.SetAttributes(dest, IO.FileAttributes.Normal)
                Catch ex
                    MessageBox.Show(rm.GetString("String1008"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

            End If

        End If
    End Sub

    ' NEW ERROR LOG FUNCTIONS //////////////////////////////////////////////////////////////////////////////
    Public Sub WriteErrorLog(ByVal e As Exception)

        ' Writes the exception's full text (type, message, stack trace) to a file named by the
        ' time to the minute, so two errors within the same minute leave only the second, because
        ' the writer does not append. Any failure, such as a missing Logs folder, is swallowed so
        ' logging never throws.
        Dim sFilename As String
        Dim objStreamWriter As System.IO.StreamWriter

        Try
            If PadDesigner.modGeneral.DEBUG_VERSION Then
                ' The debug build writes to the root of drive C instead of the program's Logs
                ' folder.
                sFilename = "c:\" & Now.ToString("yyyyMMddHHmm") & ".err"
            Else
                sFilename = HOME_DIR & "Logs\" & Now.ToString("yyyyMMddHHmm") & ".err"
            End If

            objStreamWriter = New System.IO.StreamWriter(sFilename, False)

            objStreamWriter.WriteLine(e.ToString)
            objStreamWriter.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Turns command text into bytes, decoding each \xNN (two upper-case hex digits) into one byte.
    ''' States: 0 plain text, 1 after "\", 2 after "\x", 3 after the first digit, 4 a full byte
    ''' ready. Trace of "A\x0D": "A" is flushed as 65, "\" and "x" are held, "0" gives 0, "D" adds
    ''' 13, and 13 is added, giving 65, 13. "\\x0D" gives the four bytes of "\x0D", because the
    ''' second "\" resets the held text and is flushed alone. Lower-case digits such as "\x0d" are
    ''' not decoded and come out as literal text. An escape still unfinished when the text ends is
    ''' dropped, so "AB\x0" gives only 65, 66. Empty input gives an empty array.
    ''' </summary>
    Public Function ReplaceHexCodesInCommand(ByVal command As String) As Byte()

        ' use a state-machine to parse out all "\0x00"s from the command

        Dim tempStr, strChar As String           ' the string we've generated so far
        Dim byteList As New ArrayList        ' the array list which we will convert to a byte array
        Dim currentASCIIByte As Byte        ' the ASCII byte equivaltent of the chars we've just decoded
        Dim currentState As Integer

        tempStr = ""
        currentState = 0

        Dim j As Integer, i As Integer
        Dim returnValue() As Byte

        For j = 0 To command.Length - 1

            strChar = command.Substring(j, 1)
            tempStr &= strChar

            Select Case currentState
                Case 0
                    If strChar = "\" Then
                        currentState = 1
                    End If
                Case 1
                    If strChar = "\" Then
                        ' A second backslash drops the first one, so "\\" yields a single
                        ' backslash byte and the following text is not read as an escape.
                        tempStr = "\"
                    End If

                    If strChar = "x" Then
                        currentState = 2
                    Else
                        currentState = 0
                    End If

                Case 2
                    If strChar = "0" Or strChar = "1" Or strChar = "2" Or strChar = "3" Or strChar = "4" Or strChar = "5" Or strChar = "6" Or strChar = "7" _
                        Or strChar = "8" Or strChar = "9" Or strChar = "A" Or strChar = "B" Or strChar = "C" Or strChar = "D" Or strChar = "E" Or strChar = "F" Then
                        ' First digit times 16, at most 16 × 15 = 240, so the value fits in a
                        ' byte.
                        currentASCIIByte = 16 * Byte.Parse(strChar, System.Globalization.NumberStyles.AllowHexSpecifier) ' this could error, but since the values are exact we are okay
                        currentState = 3
                    Else
                        currentState = 0
                    End If

                Case 3
                    If strChar = "0" Or strChar = "1" Or strChar = "2" Or strChar = "3" Or strChar = "4" Or strChar = "5" Or strChar = "6" Or strChar = "7" _
                        Or strChar = "8" Or strChar = "9" Or strChar = "A" Or strChar = "B" Or strChar = "C" Or strChar = "D" Or strChar = "E" Or strChar = "F" Then
                        ' Adding the second digit gives at most 240 + 15 = 255.
                        currentASCIIByte += Byte.Parse(strChar, System.Globalization.NumberStyles.AllowHexSpecifier) ' this could error, but since the values are exact we are okay
                        currentState = 4
                    Else
                        currentState = 0
                    End If

            End Select

            ' look to see if we can add the current decoded characters to the string, back to the command string
            If currentState = 0 Then
                For i = 0 To tempStr.Length - 1
                    returnValue = System.Text.Encoding.ASCII.GetBytes(tempStr.Substring(i, 1))
                    byteList.Add(returnValue(0))
                Next

                tempStr = ""
            End If

            ' A complete escape replaces all four held characters with its one byte.
            If currentState = 4 Then
                byteList.Add(currentASCIIByte)
                currentState = 0
                tempStr = ""
            End If

        Next

        ' now we can create the array to covert the arraylist of bytes
        Dim temp(byteList.Count - 1) As Byte
        For i = 0 To byteList.Count - 1
            temp(i) = CType(byteList(i), Byte)
        Next

        Return temp

    End Function

    ' Check filename for invalid characters...\/*:<>?|
    Public Function ValidFileName(ByVal s As String) As Boolean
        If s = "" Then
            Return False

        Else
            If InStr(s, "\") > 0 Or InStr(s, "/") > 0 Or InStr(s, ":") > 0 Or InStr(s, "*") > 0 Or InStr(s, "?") > 0 Then
                Return False
            ElseIf InStr(s, "<") > 0 Or InStr(s, ">") > 0 Or InStr(s, "|") > 0 Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the 1-based position, as a string, of the first folder whose name matches exactly
    ''' (case-sensitive), or "" if there is none; folders marked Deleted still count, so with
    ''' folders A, B, C the name "B" gives "2".
    ''' </summary>
    Public Function GetPageFolderIDFromName(ByVal theFolder As String, ByVal ProjectID As Integer) As String

        Dim aPageFolder As clsPageFolder
        Dim tempstring As String
        Dim counter As Integer = 0

        For Each aPageFolder In Projects(ProjectID).pagefolders
            counter += 1
            If aPageFolder.Name = theFolder Then
                tempstring = counter.ToString
                Return tempstring
            End If
        Next

        Return ""

    End Function

    ''' <summary>
    ''' Removes items marked Deleted (page folders, devices, pages, then subpages) and tidies page
    ''' objects before the project is written. Removing from an ArrayList inside For Each breaks its
    ''' enumerator, so each pass jumps back to its label and starts over after every removal.
    ''' Deleted pages go first, so the subpage and object passes only visit pages that remain.
    ''' </summary>
    Public Sub CleanProjectFile(ByRef p As clsProject)

        Dim aDevice As clsDevice
        Dim aPage As clsPage
        Dim aPageObject As clsPageObject
        Dim aPageFolder As clsPageFolder

Cleanup:
        For Each aPageFolder In p.PageFolders
            If aPageFolder.Deleted Then
                p.PageFolders.Remove(aPageFolder)
                GoTo Cleanup
            End If
        Next

Cleanup2:
        For Each aDevice In p.Devices
            If aDevice.Deleted Then
                p.Devices.Remove(aDevice)
                GoTo Cleanup2
            End If
        Next

Cleanup3:
        For Each aPage In p.Pages
            If aPage.Deleted Then
                p.Pages.Remove(aPage)
                GoTo Cleanup3
            End If
        Next

Cleanup4:
        For Each aPage In p.Pages
            ' SubPages items are read late-bound, so each must have a Deleted member; after a
            ' removal the restart goes back to the first page.
            For Each ob As Object In aPage.SubPages
                If ob.Deleted Then
                    aPage.SubPages.Remove(ob)
                    GoTo Cleanup4
                End If
            Next
        Next

' Clears the device name wherever a link flag is off and removes objects hidden in both portrait
' and landscape; restarting after a removal repeats the clearing, which changes nothing the second
' time.
Cleanup5:

        For Each aPage In p.Pages
            For Each aPageObject In aPage.Objects
                If aPageObject.CrestronLink = False Then
                    aPageObject.CrestronDevice = ""
                End If

                If aPageObject.LutronLink = False Then
                    aPageObject.LutronDevice = ""
                End If

                If Not aPageObject.PortraitVisible And Not aPageObject.LandscapeVisible Then
                    aPage.Objects.Remove(aPageObject)
                    GoTo Cleanup5
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Stamps the current version, then writes a binary copy to theFilename &amp; "2", reads it
    ''' back, copies it over the target, reads the target back and deletes the temporary file, so a
    ''' failed write or read throws before the existing file is replaced. With Backup the target is
    ''' theFilename &amp; ".bak" (for "house.pad", the temporary file "house.pad.bak2" becomes
    ''' "house.pad.bak"). Without Backup a SOAP copy is also written to "house.pad.pd7" and any
    ''' "house.pad.bak" is deleted. No exception is caught here.
    ''' </summary>
    Public Sub SaveProjectToFile(ByRef p As clsProject, ByVal Backup As Boolean, ByVal theFilename As String)
        Dim binaryFormatter As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim fs As System.IO.FileStream
        Dim fs2 As System.IO.FileStream
        Dim p2 As clsProject

        ' Set the current vesion
        p.Version = CURRENT_VERSION


        Dim xmlfs As System.IO.FileStream
        Dim xmlFormat As System.Runtime.Serialization.Formatters.Soap.SoapFormatter

        If Backup Then
            theFilename = theFilename & ".bak"
        End If

        fs = New System.IO.FileStream(theFilename & "2", IO.FileMode.Create)
        binaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        binaryFormatter.Serialize(fs, p)

        fs.Close()

        ' Make sure it's saved correctly...
        fs2 = New System.IO.FileStream(theFilename & "2", System.IO.FileMode.Open)
        ' The object read back is not used; reading it without an exception is the check.
        p2 = binaryFormatter.Deserialize(fs2)
        fs2.Close()

        ' Copy the file over the top...
        System.IO.File.Copy(theFilename & "2", theFilename, True)

        Dim fs3 As System.IO.FileStream
        Dim p3 As clsProject
        fs3 = New System.IO.FileStream(theFilename, IO.FileMode.Open)

        ' Reads the copied target back the same way, so a bad copy throws before the temporary
        ' file is removed.
        p3 = binaryFormatter.Deserialize(fs3)

        fs3.Close()

        ' The temporary file is deleted only after both read-backs have succeeded.
        System.IO.File.Delete(theFilename & "2")

        ' Save as a xml file as well
        If Backup = False Then
            ' Written from the same object, after the binary save has succeeded.
            xmlfs = New System.IO.FileStream(theFilename & ".pd7", IO.FileMode.Create)
            xmlFormat = New System.Runtime.Serialization.Formatters.Soap.SoapFormatter
            xmlFormat.Serialize(xmlfs, p)
            xmlfs.Close()
        End If

        If Backup = False Then
            If System.IO.File.Exists(theFilename & ".bak") Then
                System.IO.File.Delete(theFilename & ".bak")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads files from other hands (projects, devices, command and number files, object packages)
    ''' only as the program's own types and the plain types they hold.
    ''' </summary>
    Friend NotInheritable Class SavedFileBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        ''' <summary>
        ''' Resolves the named type without throwing; a type that cannot be found or is not allowed
        ''' raises SerializationException with its name, which stops the whole read.
        ''' </summary>
        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            Dim t As Type = Type.GetType(typeName & ", " & assemblyName, False)
            If t Is Nothing OrElse Not IsAllowed(t) Then Throw New System.Runtime.Serialization.SerializationException(typeName)
            Return t
        End Function
        Private Shared Function IsAllowed(t As Type) As Boolean
            ' An array is allowed when its element type is, checked recursively, so arrays of
            ' arrays work too.
            If t.IsArray Then Return IsAllowed(t.GetElementType())
            If t.IsGenericType Then
                ' List(Of T) is the only generic type allowed, and each of its type arguments must
                ' be allowed as well.
                If t.GetGenericTypeDefinition() IsNot GetType(List(Of )) Then Return False
                For Each a As Type In t.GetGenericArguments()
                    If Not IsAllowed(a) Then Return False
                Next
                Return True
            End If
            ' Allows any type from the assembly that defines clsProject, plus primitives, String,
            ' Decimal, DateTime, ArrayList, Color and Bitmap; everything else is refused.
            Return t.Assembly Is GetType(clsProject).Assembly OrElse t.IsPrimitive OrElse t Is GetType(String) OrElse t Is GetType(Decimal) OrElse t Is GetType(DateTime) OrElse t Is GetType(ArrayList) OrElse t Is GetType(Color) OrElse t Is GetType(Bitmap)
        End Function
    End Class

    ''' <summary>
    ''' Restores the flag window's size and maximised state from the program's key under
    ''' HKEY_CURRENT_USER\SOFTWARE. The key has to exist, because OpenSubKey returns Nothing for a
    ''' missing key; a missing value reads as Nothing, which becomes 0 for a size and False for
    ''' CBool.
    ''' </summary>
    Public Sub SetFlagWindowDefaults(ByVal b As frmFlagSetup)
        Dim rkey As RegistryKey

        ' VB strings do not escape backslashes, so each "\\" here is two characters in the path
        ' passed to OpenSubKey.
        rkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\" & "JalneRo\\" & "PadDesigner", True)

        b.Width = rkey.GetValue("FlagWindowWidth")
        b.Height = rkey.GetValue("FlagWindowHeight")

        If CBool(rkey.GetValue("FlagWindowMaximised")) Then
            b.WindowState = FormWindowState.Maximized
        End If

        rkey.Close()

    End Sub

    ''' <summary>
    ''' Same as the flag window, using the Label... values.
    ''' </summary>
    Public Sub SetLabelWindowDefaults(ByVal b As frmLabelSetup)
        Dim rkey As RegistryKey

        rkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\" & "JalneRo\\" & "PadDesigner", True)

        b.Width = rkey.GetValue("LabelWindowWidth")
        b.Height = rkey.GetValue("LabelWindowHeight")

        If CBool(rkey.GetValue("LabelWindowMaximised")) Then
            b.WindowState = FormWindowState.Maximized
        End If

        rkey.Close()

    End Sub

    ''' <summary>
    ''' Same as the flag window, using the Number... values.
    ''' </summary>
    Public Sub SetNumberWindowDefaults(ByVal b As frmNumberSetup)
        Dim rkey As RegistryKey

        rkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\" & "JalneRo\\" & "PadDesigner", True)

        b.Width = rkey.GetValue("NumberWindowWidth")
        b.Height = rkey.GetValue("NumberWindowHeight")

        If CBool(rkey.GetValue("NumberWindowMaximised")) Then
            b.WindowState = FormWindowState.Maximized
        End If

        rkey.Close()

    End Sub

    ''' <summary>
    ''' Same as the flag window, using the LogType... values.
    ''' </summary>
    Public Sub SetLogTypeWindowDefaults(ByVal b As frmDatabaseLogTypes)
        Dim rkey As RegistryKey

        rkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\" & "JalneRo\\" & "PadDesigner", True)

        b.Width = rkey.GetValue("LogTypeWindowWidth")
        b.Height = rkey.GetValue("LogTypeWindowHeight")

        If CBool(rkey.GetValue("LogTypeWindowMaximised")) Then
            b.WindowState = FormWindowState.Maximized
        End If

        rkey.Close()

    End Sub

    ''' <summary>
    ''' Same as the flag window, using the Action... values, and also restores the widths of the
    ''' action list's first four columns.
    ''' </summary>
    Public Sub SetActionWindowDefaults(ByVal b As frmAction)
        Dim rkey As RegistryKey

        rkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\" & "JalneRo\\" & "PadDesigner", True)

        b.Width = rkey.GetValue("ActionWindowWidth")
        b.Height = rkey.GetValue("ActionWindowHeight")

        If CBool(rkey.GetValue("ActionWindowMaximised")) Then
            b.WindowState = FormWindowState.Maximized
        End If

        ' listActions must have at least four columns, or these lines throw.
        b.listActions.Columns(0).Width = rkey.GetValue("ActionWindowColumn0Width")
        b.listActions.Columns(1).Width = rkey.GetValue("ActionWindowColumn1Width")
        b.listActions.Columns(2).Width = rkey.GetValue("ActionWindowColumn2Width")
        b.listActions.Columns(3).Width = rkey.GetValue("ActionWindowColumn3Width")

        rkey.Close()

    End Sub

    ''' <summary>
    ''' Fills in every device field that older files lack and applies the upgrades selected by
    ''' p.Version, which ConfirmVersion leaves at the file's value until it has finished. Only d is
    ''' changed, apart from reading the other devices to pick a network ID.
    ''' </summary>
    Public Sub ConfirmDeviceVersion(ByRef d As clsDevice, ByRef p As clsProject)

        Dim aCmd As clsCommand
        Dim aCondition As clsActionCondition

        Dim aCOMPortSetting As clsComPortSettings
        Dim counter As Integer

        Dim aCommandGroup As clsCommandGroup
        ' Network IDs start at 1000, and a new ID is one more than the highest in the project.
        ' With devices at 0, 1000 and 1003, a device still at 0 gets 1004.
        Dim newProcessorNetworkID As Integer = 1000

        Dim aTimedMacro As clsTimedMacro
        Dim aDevice As clsDevice
        Dim aPebbleMenuItem As clsPebbleMenuItem

        Dim aProcessorInputSetting As clsProcessorInputSettings

        ' Find the next processor network ID for SimplSharp devices
        For Each aDevice In p.Devices

            ' d is in p.Devices too, so the scan includes its own current ID.
            If aDevice.ProcessorNetworkID >= newProcessorNetworkID Then
                newProcessorNetworkID = aDevice.ProcessorNetworkID + 1
            End If

        Next

        If d.CentroDriverComponents Is Nothing Then
            d.CentroDriverComponents = New ArrayList
        End If

        If d.ProcessorNestKey Is Nothing Then
            d.ProcessorNestKey = ""
        End If

        ' Each call rescans, so IDs given to earlier devices in ConfirmVersion's loop are seen
        ' later. Devices at 0, 0 and 1000 end up as 1001, 1002 and 1000.
        If d.ProcessorNetworkID < 1000 Then
            d.ProcessorNetworkID = newProcessorNetworkID
            newProcessorNetworkID += 1
        End If

        If d.DeviceType = DeviceTypes.JalneRo_Processor Then
            d.CommandSuffix = ""
        End If

        If d.ProcessorRemoteSSHPort = 0 Then
            d.ProcessorRemoteSSHPort = CENTRO_SSH_PORT
        End If

        If d.LinkedProcessorActionConditions Is Nothing Then
            d.LinkedProcessorActionConditions = New ArrayList
        End If

        If d.ProcessorPebbleMenus Is Nothing Then
            d.ProcessorPebbleMenus = New ArrayList
            For Each aPebbleMenuItem In d.ProcessorPebbleMenus
                If aPebbleMenuItem.Actions Is Nothing Then
                    aPebbleMenuItem.Actions = New ArrayList
                End If
            Next

        End If

        ' New stuff for processor input settings

        If d.ProcessorInputSettings Is Nothing Then
            ' A missing list gets eight default-constructed input settings.
            d.ProcessorInputSettings = New ArrayList
            For counter = 1 To 8
                aProcessorInputSetting = New clsProcessorInputSettings
                d.ProcessorInputSettings.Add(aProcessorInputSetting)
            Next
        End If

        If d.ComPortSettings Is Nothing Then
            ' A missing list gets four ports at 9600 baud, "N,8,1", a carriage-return terminator
            ' and a CR LF suffix, written as \xNN text that ReplaceHexCodesInCommand later turns
            ' into bytes 13 and 10.
            d.ComPortSettings = New ArrayList
            For counter = 1 To 4

                aCOMPortSetting = New clsComPortSettings
                aCOMPortSetting.Baudrate = 9600
                aCOMPortSetting.Settings = "N,8,1"
                aCOMPortSetting.ResponseTerminator = "\x0D"

                aCOMPortSetting.DefaultCommandSuffix = "\x0D\x0A"

                d.ComPortSettings.Add(aCOMPortSetting)
            Next
        End If

        For Each aCOMPortSetting In d.ComPortSettings

            ' The terminator is reset only when ActionConditions was also missing, so the two
            ' fields are upgraded together.
            If aCOMPortSetting.ActionConditions Is Nothing Then
                aCOMPortSetting.ActionConditions = New ArrayList
                aCOMPortSetting.ResponseTerminator = "\x0D"
            End If


            If aCOMPortSetting.DefaultCommandSuffix Is Nothing Then
                aCOMPortSetting.DefaultCommandSuffix = ""
            End If

            If aCOMPortSetting.CentroDriverComponents Is Nothing Then
                aCOMPortSetting.CentroDriverComponents = New ArrayList
            End If

        Next


        ' An empty city gets a fixed default city, region, latitude and longitude.
        If d.ProcessorCity = "" Then
            d.ProcessorCity = "London"
            d.ProcessorRegion = "Europe"
            d.ProcessorLatitude = 51.5072
            d.ProcessorLongitude = -0.1275
        End If

        If d.ProcessorKey Is Nothing Then
            d.ProcessorKey = ""
        End If

        If d.ProcessorWebPassword Is Nothing Then
            d.ProcessorWebPassword = "password"
        End If

        If d.ProcessorWebUsername Is Nothing Then
            d.ProcessorWebUsername = "jalnero"
        End If

        If d.ProcessorAdditionalFiles Is Nothing Then
            d.ProcessorAdditionalFiles = New ArrayList
        End If

        If d.ProcessorSerialNumber Is Nothing Then
            d.ProcessorSerialNumber = ""
        End If

        ' Files saved before 1.11 get a CR LF command suffix, replacing whatever they held.
        If p.Version < 1.11 Then
            d.CommandSuffix = "\x0D\x0A"
        End If

        ' A remote port of 0 falls back to the device's own port.
        If d.RemotePort = 0 Then
            d.RemotePort = d.Port
        End If

        If d.ResponseTerminator = "" Then
            d.ResponseTerminator = "\x0D"
        End If

        If d.ActionConditions Is Nothing Then
            d.ActionConditions = New ArrayList
        End If

        If d.TimedMacros Is Nothing Then
            d.TimedMacros = New ArrayList
        End If

        For Each aTimedMacro In d.TimedMacros
            If aTimedMacro.VariableConditions Is Nothing Then
                aTimedMacro.VariableConditions = New ArrayList
            End If
        Next

        ' Files before 1.173 get one command group named from the "Commands" resource if they had
        ' none, and every command with no group joins it, so each command's group exists by name.
        If p.Version < 1.173 Then
            If d.CommandGroups Is Nothing Then
                d.CommandGroups = New ArrayList

                aCommandGroup = New clsCommandGroup
                aCommandGroup.Name = rm.GetString("Commands")
                d.CommandGroups.Add(aCommandGroup)

            End If

            For Each aCmd In d.Commands
                If aCmd.Group Is Nothing Or aCmd.Group = "" Then
                    aCmd.Group = rm.GetString("Commands")
                End If
            Next
        End If

        ' Action conditions on the device and on each COM port get "" in place of a missing
        ' filter.
        For Each aCondition In d.ActionConditions
            If aCondition.AutoAssignFilter Is Nothing Then
                aCondition.AutoAssignFilter = ""
            End If
        Next

        For Each aCOMPortSetting In d.ComPortSettings
            For Each aCondition In aCOMPortSetting.ActionConditions
                If aCondition.AutoAssignFilter Is Nothing Then
                    aCondition.AutoAssignFilter = ""
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Brings a project object to the current layout: it fills lists and fields that older files
    ''' lack, numbers variables for the processor, applies the upgrades selected by p.Version and
    ''' then stamps CURRENT_VERSION. Every version check, including those in the device and
    ''' page-object routines called from here, reads the loaded version, so the stamp must remain
    ''' the last step.
    ''' </summary>
    Public Sub ConfirmVersion(ByRef p As clsProject)

        Dim aDevice As clsDevice
        Dim aPageObject As clsPageObject
        Dim counter As Integer

        If p.Flags Is Nothing Then
            p.Flags = New ArrayList
        End If

        If p.WakeUpActions Is Nothing Then
            p.WakeUpActions = New ArrayList
        End If

        If p.PebbleMenus Is Nothing Then
            p.PebbleMenus = New ArrayList
        End If

        For Each aDevice In p.Devices
            ' Runs before PageFolders and Numbers are filled in; ConfirmDeviceVersion only touches
            ' devices and p.Version.
            ConfirmDeviceVersion(aDevice, p)
        Next

        ' new stuff
        If p.PageFolders Is Nothing Then
            p.PageFolders = New ArrayList
        End If

        If p.Numbers Is Nothing Then
            p.Numbers = New ArrayList
        End If

        ' New stuff for Database Log
        Dim tempLogTypeGroup As clsDatabaseLogGroup

        ' A missing list of log groups gets one group named from the "General" resource.
        If p.DatabaseLogTypeGroups Is Nothing Then
            p.DatabaseLogTypeGroups = New ArrayList
            tempLogTypeGroup = New clsDatabaseLogGroup
            tempLogTypeGroup.Name = rm.GetString("General")
            p.DatabaseLogTypeGroups.Add(tempLogTypeGroup)
        End If

        If p.DatabaseLogTypes Is Nothing Then
            p.DatabaseLogTypes = New ArrayList
        End If

        Dim aCustomAction As clsNumberCustomAction
        Dim aAction As clsAction

        ' Numbers is guaranteed non-null above, so this loop always has a list to walk.
        For Each tempNumber As clsNumberVariable In p.Numbers
            For Each aCustomAction In tempNumber.CustomActions
                If aCustomAction.Notes Is Nothing Then
                    aCustomAction.Notes = ""
                End If

                If aCustomAction.AutoAssignFilter Is Nothing Then
                    aCustomAction.AutoAssignFilter = ""
                End If

                If aCustomAction.MaximumNumberVariable Is Nothing Then
                    aCustomAction.MaximumNumberVariable = ""
                End If

                If aCustomAction.MinimumNumberVariable Is Nothing Then
                    aCustomAction.MinimumNumberVariable = ""
                End If

            Next
        Next

        If p.StartupActions Is Nothing Then
            p.StartupActions = New ArrayList
        End If

        ' Every project startup action is marked AppLoad; a Target of Nothing becomes "".
        For Each aAction In p.StartupActions
            If aAction.Target = Nothing Then
                aAction.Target = ""
            End If
            aAction.ActionClassType = ActionClassTypes.AppLoad
        Next

        If p.FlagGroups Is Nothing Then
            p.FlagGroups = New ArrayList

            Dim flagGroup As New clsFlagGroup
            flagGroup.Name = rm.GetString("General")
            p.FlagGroups.Add(flagGroup)

            Dim newFlags As New ArrayList

            ' Files without flag groups stored flags as plain names. Each name is rebuilt as a
            ' clsFlagVariable in the "General" group, and the list is replaced before the flags are
            ' numbered below.
            For Each o As Object In p.Flags

                Dim theFlag As New clsFlagVariable
                theFlag.Name = CType(o, String)
                theFlag.GroupName = rm.GetString("General")
                newFlags.Add(theFlag)

            Next

            p.Flags = newFlags

        End If

        ' New thing for version 2.138
        counter = 1
        ' Numbers flags in two passes: the first finds one more than the highest ProcessorID, the
        ' second gives each flag with an ID of 0 or less the next free value. IDs 3, 0, 5, 0
        ' become 3, 6, 5, 7. This relies on the flag list already holding clsFlagVariable objects,
        ' which the conversion above ensures for older files.
        Dim aFlag As clsFlagVariable
        For Each aFlag In p.Flags
            If aFlag.ProcessorID >= counter Then
                counter = aFlag.ProcessorID + 1
            End If
        Next
        For Each aFlag In p.Flags
            If aFlag.ProcessorID <= 0 Then
                aFlag.ProcessorID = counter
                counter += 1
            End If
        Next

        counter = 1
        ' Labels are numbered the same way, in their own sequence starting at 1.
        Dim aLabel As clsTextVariable
        For Each aLabel In p.Labels
            If aLabel.ProcessorID >= counter Then
                counter = aLabel.ProcessorID + 1
            End If
        Next
        For Each aLabel In p.Labels
            If aLabel.ProcessorID <= 0 Then
                aLabel.ProcessorID = counter
                counter += 1
            End If
        Next

        counter = 1
        ' Number variables are numbered the same way, in their own sequence.
        Dim aNumber As clsNumberVariable
        For Each aNumber In p.Numbers
            If aNumber.ProcessorID >= counter Then
                counter = aNumber.ProcessorID + 1
            End If
        Next
        For Each aNumber In p.Numbers
            If aNumber.ProcessorID <= 0 Then
                aNumber.ProcessorID = counter
                counter += 1
            End If
        Next

        ' A project without label groups gets one "General" group, of type clsFlagGroup, and every
        ' label is placed in it.
        If p.LabelGroups Is Nothing Then
            p.LabelGroups = New ArrayList

            Dim labelGroup As New clsFlagGroup
            labelGroup.Name = rm.GetString("General")
            p.LabelGroups.Add(labelGroup)

            For Each aLabel In p.Labels
                aLabel.GroupName = rm.GetString("General")
            Next
        End If

        ' Number groups are created the same way, with every number in "General".
        If p.NumberGroups Is Nothing Then
            p.NumberGroups = New ArrayList

            Dim numberGroup As New clsFlagGroup
            numberGroup.Name = rm.GetString("General")
            p.NumberGroups.Add(numberGroup)

            For Each aNumber In p.Numbers
                aNumber.GroupName = rm.GetString("General")
            Next
        End If

        For Each aPage As clsPage In p.Pages
            ' Version 2.1.xxx
            ' Scrolling stuff
            If p.Version < 2.136 Then
                ' Files before 2.136 have scrolling turned off and a scroll area equal to the page
                ' size in each orientation.
                aPage.ScrollingSubpage = False

                aPage.ScrollingLandscapeHeight = aPage.LandscapeHeight
                aPage.ScrollingLandscapeWidth = aPage.LandscapeWidth
                aPage.ScrollingPortraitHeight = aPage.PortraitHeight
                aPage.ScrollingPortraitWidth = aPage.PortraitWidth
            End If

            ' New in version 2.36.xxx
            If aPage.GridSize = 0 Then
                ' A grid size of 0 marks a page from before grids existed; it gets a 10-pixel dark
                ' gray grid.
                aPage.GridSize = 10
                aPage.GridColor = Color.DarkGray
            End If

            If aPage.StartupActions Is Nothing Then
                aPage.StartupActions = New ArrayList
            End If

            ' Every page startup action is marked PageLoad, regardless of what it held.
            For Each aAction In aPage.StartupActions
                aAction.ActionClassType = ActionClassTypes.PageLoad
            Next


            For Each aAction In aPage.StartupActions
                If aAction.Target = Nothing Then
                    aAction.Target = ""
                End If
            Next

            ' Page objects are confirmed before the subpages; each call reads p.Version, which is
            ' still the loaded value.
            For Each aPageObject In aPage.Objects
                ConfirmPageObjectVersion(aPageObject, p)
            Next

            Dim aSubPage As clsSubPage

            If aPage.SubPages Is Nothing Then
                aPage.SubPages = New ArrayList
            End If

            For Each aSubPage In aPage.SubPages

                ' A subpage named with a single space is marked Deleted, and CleanProjectFile's
                ' subpage pass removes it later.
                If aSubPage.Name = " " Then
                    aSubPage.Deleted = True
                End If

                ' Zero transition settings get the same defaults page objects get: 25 pixels and
                ' 0.005.
                If aSubPage.DisplayTransitionPixels = 0 Then
                    aSubPage.DisplayTransitionPixels = 25
                End If

                If aSubPage.DisplayTransitionTime = 0 Then
                    aSubPage.DisplayTransitionTime = 0.005
                End If

            Next

            ' New in version 1.143, allow for infinite subpages
            If p.Version < 1.143 Then
                ' Files before 1.143 have each subpage rebuilt as a new clsSubPage that copies
                ' only the name, display flag and deleted mark; every other field takes the
                ' constructor's values.
                Dim newSubpages As New ArrayList
                For Each aSubPage In aPage.SubPages
                    Dim newSubPage As New clsSubPage
                    newSubPage.Name = aSubPage.Name
                    newSubPage.DisplayFlag = aSubPage.DisplayFlag
                    newSubPage.Deleted = aSubPage.Deleted
                    newSubpages.Add(newSubPage)

                Next

                aPage.SubPages.RemoveRange(0, aPage.SubPages.Count)
                aPage.SubPages = newSubpages

            End If

            ' Only bare file names are kept, so stored paths carry no folder; Getimage joins them
            ' to a directory when loading.
            aPage.Portrait_Image_Filename = IO.Path.GetFileName(aPage.Portrait_Image_Filename)
            aPage.Landscape_Image_Filename = IO.Path.GetFileName(aPage.Landscape_Image_Filename)

        Next

        'This part of the code ensures that the project always
        'corresponds to the current version. No worries about finding new
        'features in older files .....now.

        If p.Password Is Nothing Then
            p.Password = ""
        End If

        If p.UID Is Nothing Then
            p.UID = ""
        End If

        If p.UID = "" Then

            ' A project without a UID gets a random 10-character one.
            p.UID = GenerateRandomIDString(10)

        End If

        p.Version = CURRENT_VERSION

    End Sub

    ''' <summary>
    ''' Fills missing fields of one page object and applies the upgrades its project's loaded
    ''' version calls for. The steps selected by version run in version order: a pre-2.124 page jump
    ''' becomes an action in the flat Actions list before the 2.125 step splits that list, so the
    ''' jump ends up among the release actions.
    ''' </summary>
    Public Sub ConfirmPageObjectVersion(ByRef po As clsPageObject, ByRef p As clsProject)

        Dim tempObjArr As ArrayList, tempObjArr2 As ArrayList
        Dim aAction As clsAction

        If p.Version < 2.124 Then

            ' Actions are read late-bound as Object here, because before 2.125 the lists hold
            ' actions directly.
            For Each action As Object In po.Actions
                If action.Target = Nothing Then
                    action.Target = ""
                End If
            Next

            For Each action As Object In po.PushActions
                If action.Target = Nothing Then
                    action.Target = ""
                End If
            Next

        End If

        If po.Image_Filename Is Nothing Then
            po.Image_Filename = ""
        End If

        If po.SlideNumberX Is Nothing Then
            po.SlideNumberX = ""
        End If

        If po.SlideNumberY Is Nothing Then
            po.SlideNumberY = ""
        End If

        ' A heating temperature below 6 is taken as unset and becomes 18.
        If po.HDLHeatingTemperature < 6 Then
            po.HDLHeatingTemperature = 18
        End If

        If po.AutoAssignCommandFilter Is Nothing Then
            po.AutoAssignCommandFilter = ""
        End If

        If po.HDLDevice Is Nothing Then
            po.HDLDevice = ""
        End If

        If po.ArtnetDevice Is Nothing Then
            po.ArtnetDevice = ""
        End If

        If po.ArtnetDMXActionString Is Nothing Then
            po.ArtnetDMXActionString = ""
        End If

        If po.FutronixDevice Is Nothing Then
            po.FutronixDevice = ""
        End If

        If po.HDLDestinations Is Nothing Then
            po.HDLDestinations = ""
        End If

        If po.SelectedImage_Filename Is Nothing Then
            po.SelectedImage_Filename = ""
        End If

        If po.ColorWheelBlueNumber Is Nothing Then
            po.ColorWheelBlueNumber = ""
        End If

        If po.ColorWheelGreenNumber Is Nothing Then
            po.ColorWheelGreenNumber = ""
        End If

        If po.ColorWheelRedNumber Is Nothing Then
            po.ColorWheelRedNumber = ""
        End If

        ' Color.IsEmpty is true for a colour that was never assigned, so an older object's
        ' highlight follows its text colour.
        If po.TextHighlightColor.IsEmpty Then
            po.TextHighlightColor = po.TextColor
        End If

        ' File names are cut to the bare name, as with page images in ConfirmVersion.
        po.Image_Filename = IO.Path.GetFileName(po.Image_Filename)
        po.SelectedImage_Filename = IO.Path.GetFileName(po.SelectedImage_Filename)

        If p.Version < 1.192 Then
            po.SubPageVisible = True
        End If

        If p.Version < 2.124 Then
            ' Both "" and "None" mean no jump; any other name becomes a PageJump action, and the
            ' old field is cleared so the jump is not added twice.
            If po.PageJump <> "" And po.PageJump <> "None" Then
                aAction = New clsAction
                aAction.Command = "Jump to Page"
                aAction.Type = ActionTypes.PageJump
                aAction.Target = po.PageJump
                po.Actions.Add(aAction)
                po.PageJump = ""
            End If
        End If

        ' Version 2.125
        If p.Version < 2.125 Then
            ' Split up action lists into 8 (one for each state)
            For Each o As Object In po.Actions
                ' set all to release only
                o.ActionClassType = ActionClassTypes.Release
            Next

            For Each o As Object In po.PushActions
                ' Set all to press only
                o.ActionClassType = ActionClassTypes.Press
            Next


            ' After this step Actions holds eight lists: index 0 the former release actions, index
            ' 1 the former push actions, and indexes 2 to 7 empty lists for the other states. The
            ' loop at the end of this routine relies on all eight being present.
            tempObjArr = New ArrayList
            tempObjArr2 = New ArrayList
            Dim tempObjArrRel As New ArrayList
            Dim tempObjArrHold As New ArrayList
            Dim tempObjArrDoubleHold As New ArrayList
            Dim tempObjArrLP As New ArrayList
            Dim tempObjArrDoubleTap As New ArrayList
            Dim tempObjArrPageObjectSelected As New ArrayList

            For Each o As Object In po.Actions
                ' Each action is copied through its Copy method before the source lists are
                ' cleared below.
                aAction = o.Copy(True)

                tempObjArr.Add(aAction)

            Next

            For Each o As Object In po.PushActions
                aAction = o.Copy(True)

                tempObjArr2.Add(aAction)

            Next


            ' Cleared only after both lists have been copied, because the copies were taken from
            ' these lists.
            po.Actions.Clear()

            po.Actions.Add(tempObjArr)
            po.Actions.Add(tempObjArr2)
            po.Actions.Add(tempObjArrRel)
            po.Actions.Add(tempObjArrHold)
            po.Actions.Add(tempObjArrDoubleHold)
            po.Actions.Add(tempObjArrLP)
            po.Actions.Add(tempObjArrDoubleTap)
            po.Actions.Add(tempObjArrPageObjectSelected)

            po.PushActions.Clear()

        End If

        If p.Version < 2.118 Then
            If Not po.WebViewLocalFile And po.WebViewAddress <> "" Then
                po.WebViewAddress = "http://" & po.WebViewAddress
            End If
        End If

        ' Before 2.118, non-gauge objects used item numbers 14 and 15, which become 1 and 2; every
        ' other value becomes 0.
        If p.Version < 2.118 And po.ObjectType <> PageObjectType.Object_Gauge Then
            Select Case po.OpusItem
                Case 14
                    po.OpusItem = 1
                Case 15
                    po.OpusItem = 2
                Case Else
                    po.OpusItem = 0
            End Select
        End If

        ' A gauge maximum below 10 is taken as unset and becomes 100.
        If po.OpusGaugeMax < 10 Then
            po.OpusGaugeMax = 100
        End If

        If p.Version < 2 Then
            po.CrestronButtonHold = True
        End If

        ' Each link flag that is off clears its matching device name, as CleanProjectFile also
        ' does for two of them.
        If po.CrestronLink = False Then
            po.CrestronDevice = ""
        End If

        If po.RakoLink = False Then
            po.RakoDevice = ""
        End If

        If po.LutronLink = False Then
            po.LutronDevice = ""
        End If

        If po.MarineMagicEyeLink = False Then
            po.MarineMagicEyeDevice = ""
        End If

        If Not po.OpusLink Then
            po.OpusDevice = ""
        End If

        If po.LegoolusLink = False Then
            po.LegoolusDevice = ""
        End If

        If po.SystemlineControllerLink = False Then
            po.SystemlineControllerDevice = ""
        End If

        If po.CBusLightingLink = False Then
            po.CBusLightingDevice = ""
        End If

        If po.SystemlineMusicServerLink = False Then
            po.SystemlineMusicServerDevice = ""
        End If

        If po.LegrandMyHomeLink = False Then
            po.LegrandMyHomeDevice = ""
        End If

        If po.KeyboardCharacter Is Nothing Then
            po.KeyboardCharacter = ""
        End If

        If po.WebViewAddress = Nothing Then
            po.WebViewAddress = ""
        End If

        ' In VB a string compared = Nothing is also true for "", so an empty value becomes "None"
        ' too; the same applies to the web view address above.
        If po.NumberVariable = Nothing Then
            po.NumberVariable = "None"
        End If

        If po.WebViewLabelVariable = Nothing Or po.WebViewLabelVariable = "" Then
            po.WebViewLabelVariable = "None"
        End If

        If po.SelectedFlag = "" Then
            po.SelectedFlag = "None"
        End If

        If po.DisplayFlag = "" Then
            po.DisplayFlag = "Always Visible"
        End If

        If po.ActionEnableFlag = "" Then
            po.ActionEnableFlag = "None"
        End If

        If po.PushActions Is Nothing Then
            po.PushActions = New ArrayList
        End If

        ' Negative joins are raised to 0.
        If po.CrestronDigitalJoin < 1 Then
            po.CrestronDigitalJoin = 0
        End If

        If po.ImageRefreshRate = 0 Then

            po.ImageRefreshRate = 1

        End If

        If po.LutronButton < 1 Then
            po.LutronButton = 1
        End If

        If po.DisplayTransitionPixels = 0 Then
            po.DisplayTransitionPixels = 25
        End If

        If po.DisplayTransitionTime = 0 Then
            po.DisplayTransitionTime = 0.005
        End If

        If po.RakoRoom = 0 Then
            po.RakoRoom = 1
        End If


        If po.SystemlineMusicServerLineNumber < 1 Then
            po.SystemlineMusicServerLineNumber = 1
        End If

        ' Assumes Actions has at least eight entries, each a list; the 2.125 split above ensures
        ' this for older files.
        For counter As Integer = 0 To 7
            For Each anAction As Object In po.Actions(counter)
                If anAction.CommandName Is Nothing Then
                    anAction.CommandName = ""
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' An image smaller than the limits in both dimensions gets a box of the full limit size with
    ''' the image centred. Otherwise the box keeps the image's aspect ratio, filling the limit on
    ''' the longer side. For 800×600 within 200×200: ratio 1.333, width 200, height 150. For
    ''' 300×600: height 200, width 100. A square image takes the width branch. pic.Image must not be
    ''' Nothing.
    ''' </summary>
    Public Sub ResizePictureBox(ByRef pic As PictureBox, ByVal maxWidth As Integer, ByVal maxHeight As Integer)

        ' Hidden while its size changes and shown again at the end.
        pic.Visible = False
        If pic.Image.Width < maxWidth And pic.Image.Height < maxHeight Then
            pic.SizeMode = PictureBoxSizeMode.CenterImage
            pic.Width = maxWidth
            pic.Height = maxHeight
        Else
            pic.Width = pic.Image.Width
            pic.Height = pic.Image.Height

            Dim ratio As Double = pic.Width / pic.Height

            If pic.Image.Height > pic.Image.Width Then
                pic.Height = maxHeight
                pic.Width = pic.Height * ratio
            Else
                pic.Width = maxWidth
                pic.Height = pic.Width / ratio
            End If
            pic.SizeMode = PictureBoxSizeMode.StretchImage

        End If
        pic.Visible = True
    End Sub

    ''' <summary>
    ''' Like ResizePictureBox, except that a small image keeps its own size rather than taking the
    ''' limits, and neither side is allowed below 1 pixel. For 1000×5 in 100×100: ratio 200, width
    ''' 100, height 0.5, which VB rounds to 0, so the floor gives 1.
    ''' </summary>
    Public Sub ResizeButton(ByRef pic As Button, ByVal maxWidth As Integer, ByVal maxHeight As Integer)

        pic.Visible = False
        If pic.BackgroundImage.Width < maxWidth And pic.BackgroundImage.Height < maxHeight Then
            pic.BackgroundImageLayout = ImageLayout.Center
            pic.Width = pic.BackgroundImage.Width
            pic.Height = pic.BackgroundImage.Height

        Else
            pic.Width = pic.BackgroundImage.Width
            pic.Height = pic.BackgroundImage.Height

            Dim ratio As Double = pic.Width / pic.Height

            If pic.BackgroundImage.Height > pic.BackgroundImage.Width Then
                pic.Height = maxHeight
                pic.Width = pic.Height * ratio
                If pic.Width < 1 Then pic.Width = 1
            Else
                pic.Width = maxWidth
                pic.Height = pic.Width / ratio
                If pic.Height < 1 Then pic.Height = 1
            End If

            pic.BackgroundImageLayout = ImageLayout.Stretch

        End If
        pic.Visible = True

    End Sub


    ''' <summary>
    ''' Returns the 0-based position of the first device with this exact name, counting only devices
    ''' not marked Deleted, or -1. For [A, B (deleted), C], "C" gives 1.
    ''' </summary>
    Public Function ReturnDeviceID(ByVal name As String, ByVal Devices As ArrayList) As Integer

        Dim counter As Integer = 0

        For Each device As clsDevice In Devices
            If Not device.Deleted Then
                If device.Name = name Then
                    Return counter
                Else
                    counter += 1
                End If
            End If
        Next

        Return -1

    End Function

    ''' <summary>
    ''' "Previous Page" in any letter case gives -1. Otherwise returns the 1-based position among
    ''' pages not marked Deleted, or 0 when there is no match. For [Home, Old (deleted), Lights],
    ''' "Lights" gives 2.
    ''' </summary>
    Public Function ReturnPageNumberFromName(ByVal thePages As ArrayList, ByVal theName As String) As Integer

        If theName.ToUpper = "PREVIOUS PAGE" Then Return -1

        Dim thisPage As clsPage
        Dim counter As Integer = 1

        For Each thisPage In thePages
            If Not thisPage.Deleted Then
                If thisPage.Name = theName Then
                    Return counter
                Else
                    counter += 1
                End If
            End If
        Next

        Return 0

    End Function

    ''' <summary>
    ''' Selects the first item equal to the text, comparing each item late-bound as a string; with
    ''' no match the current selection is left as it is.
    ''' </summary>
    Public Sub SetComboboxText(ByVal theCbo As ComboBox, ByVal theText As String)
        Dim counter As Integer

        For counter = 0 To theCbo.Items.Count - 1
            If theCbo.Items(counter) = theText Then
                theCbo.SelectedIndex = counter
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' GetThumbnailImage needs an abort callback; returning False means scaling is never abandoned.
    ''' </summary>
    Public Function ThumbnailCallback() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' With Retina the Width and Height arguments are ignored and the source is halved (640×960
    ''' gives 320×480). The source bitmap is disposed here, so the caller must not use b afterwards.
    ''' </summary>
    Public Function ResizeImage(ByVal b As Bitmap, ByVal Retina As Boolean, ByVal Width As Integer, ByVal Height As Integer) As Bitmap

        If Retina Then
            Width = b.Width / 2
            Height = b.Height / 2
        End If

        Dim returnBitmap As New Bitmap(Width, Height)

        Dim oCallBack As New System.Drawing.Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)
        returnBitmap = b.GetThumbnailImage(Width, Height, oCallBack, System.IntPtr.Zero)
        b.Dispose()

        Return returnBitmap

    End Function

    ''' <summary>
    ''' Connects to the processor on port 5000, reads the connection ID from its greeting and sends
    ''' one line. For ID "ab12" and command "PING" the text "{PLN} {ab12} {2} {PING}\x0A" is decoded
    ''' into bytes ending in a line feed (10); any \xNN in the command itself becomes a byte too. A
    ''' success or failure message is shown, and nothing is returned or thrown.
    ''' </summary>
    Public Sub TestProcessorCommand(ByVal theCommand As String, ByVal IPAddress As String)

        Dim tcpClient As System.Net.Sockets.TcpClient
        Dim networkStream As System.Net.Sockets.NetworkStream

        Dim theConnectionID As String

        Dim SocketOpen As Boolean = False
        Dim CommandSent As Boolean = False

        Try
            tcpClient = New System.Net.Sockets.TcpClient(IPAddress, 5000)
            networkStream = tcpClient.GetStream()
            SocketOpen = True
        Catch ex As Exception

        End Try

        ' Send the message


        theConnectionID = ""

        ' A failed connection leaves the stream and client as Nothing; the closes below are
        ' wrapped in Try so that case reaches the failure message instead of throwing.
        If SocketOpen Then

            theConnectionID = GetProcessorConnectionIDFromResponse(networkStream, tcpClient)

            ' Send off the command
            Dim outBytes() As Byte
            If networkStream.CanWrite And theConnectionID <> "" Then

                outBytes = ReplaceHexCodesInCommand(WrapPLNCommand("{PLN} {" & theConnectionID & "} {2} {" & theCommand & "}") & "\x0A")

                networkStream.Write(outBytes, 0, outBytes.Length)
                CommandSent = True

            End If

        End If

        Try
            If CommandSent Then
                MessageBox.Show(rm.GetString("String961"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information) '"Command sent to the processor!"
            End If
            networkStream.Close()
        Catch ex As Exception

        End Try


        Try
            tcpClient.Close()
        Catch ex As Exception

        End Try


        If Not CommandSent Then MessageBox.Show(rm.GetString("String960"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation) '"No command sent to processor..."

    End Sub

    ''' <summary>
    ''' Both processor senders pass their whole "{PLN} ..." text through here before decoding, so
    ''' any framing change belongs in this function; it currently returns its input unchanged.
    ''' </summary>
    Public Function WrapPLNCommand(ByVal instring As String) As String

        ' No wrapping
        Return instring
    End Function

    ''' <summary>
    ''' Counterpart of WrapPLNCommand; returns its input unchanged.
    ''' </summary>
    Public Function UnWrapPLNCommand(ByVal instring As String) As String

        Return instring

    End Function

    ''' <summary>
    ''' Asks the processor for the string stored under DatabaseLocation with an MM_DATA_REQUEST
    ''' message and returns the value. After a one-second pause it reads until a reply contains the
    ''' key, giving up after 11 reads. No connection, no matching reply or an empty reply shows an
    ''' error naming the IP address and returns "ERROR".
    ''' </summary>
    Public Function GetProcessorMMData(ByVal IPAddress As String, ByVal Port As Integer, ByVal DatabaseLocation As String) As String

        Dim theReturn As String = ""
        Dim tcpClient As System.Net.Sockets.TcpClient
        Dim networkStream As System.Net.Sockets.NetworkStream

        Dim theConnectionID As String

        Dim CommandSent As Boolean = False

        theConnectionID = ""

        Try
            tcpClient = New System.Net.Sockets.TcpClient(IPAddress, Port)
            networkStream = tcpClient.GetStream()

            theConnectionID = GetProcessorConnectionIDFromResponse(networkStream, tcpClient)

            ' Send off a request for the data
            Dim outBytes() As Byte
            If networkStream.CanWrite And theConnectionID <> "" Then

                outBytes = ReplaceHexCodesInCommand(WrapPLNCommand("{PLN} {" & theConnectionID & "} {2} {{""msg"": { ""type"": ""MM_DATA_REQUEST"", ""key"": """ & DatabaseLocation & """, ""value_type"" :  ""VAL_STRING""}}}") & "\x0A")

                networkStream.Write(outBytes, 0, outBytes.Length)
                CommandSent = True

            End If

        Catch ex As Exception

        End Try

        Dim Complete As Boolean = False
        Dim attempts As Integer = 0

        If CommandSent Then

            If networkStream.CanRead Then

                ' Gives the processor a second to answer before the first read.
                Threading.Thread.Sleep(1000)

                networkStream.ReadTimeout = 10000

                ' Reads the NetworkStream into a byte buffer.
                Dim bytes(tcpClient.ReceiveBufferSize) As Byte

                ' Read can return anything from 0 to numBytesToRead. 
                ' This method blocks until at least one byte is read.
                Try
                    While Not Complete

                        ' Each read decodes the whole buffer again into theReturn, replacing the
                        ' previous text.
                        networkStream.Read(bytes, 0, tcpClient.ReceiveBufferSize)

                        theReturn = System.Text.Encoding.UTF8.GetString(bytes)
                        ' If we get what we're looking for, then continue
                        If theReturn.Contains(DatabaseLocation) Then Complete = True
                        attempts += 1
                        ' The eleventh read without the key ends the loop and sets CommandSent to
                        ' False, so the error path below is taken.
                        If attempts > 10 Then
                            Complete = True
                            CommandSent = False ' we haven't got a connection
                        End If
                    End While

                Catch exc As Exception
                    ' A read error or timeout leaves the text empty while CommandSent stays True,
                    ' so the empty-reply message below is shown.
                    theReturn = ""
                End Try


            End If

        End If


        Try
            networkStream.Close()
        Catch ex As Exception
        End Try

        Try
            tcpClient.Close()
        Catch ex As Exception
        End Try

        If CommandSent = False Then

            MessageBox.Show(rm.GetString("String1009") & " " & IPAddress, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Return "ERROR"
        End If

        ' Else confirm we have the data we need.
        If theReturn <> "" Then
            ' Takes the text between "value": and ","tv_sec". For "value":"42","tv_sec" the start
            ' is 9 characters past "value": (its 8 characters plus the opening quote), giving 42.
            ' If the end marker is missing or comes first, the whole reply is returned unchanged.
            Dim tmp1 As Integer = theReturn.IndexOf("""value"":")
            Dim tmp2 As Integer = theReturn.IndexOf(""",""tv_sec""")

            If tmp2 > tmp1 Then
                theReturn = theReturn.Substring(tmp1 + 9, tmp2 - tmp1 - 9)
            End If

        Else
            MessageBox.Show(rm.GetString("String1009") & " " & IPAddress, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return "ERROR"
        End If

        Return theReturn

    End Function

    ''' <summary>
    ''' Loads an image by its bare file name from Directory, which must end with a separator. A
    ''' missing file is replaced by the error image from PROGRAM_DIR. Note that Height comes before
    ''' Width in the parameters. With a size or Retina the result is a new scaled bitmap, and the
    ''' source and its streams are released.
    ''' </summary>
    Public Function Getimage(ByVal fileName As String, ByVal Directory As String, Optional ByVal Height As Integer = 0, Optional ByVal Width As Integer = 0, Optional ByVal Retina As Boolean = False, Optional ByVal ReturnOriginalImageSizeforWeb As Boolean = False) As Bitmap

        Try

            fileName = IO.Path.GetFileName(fileName)

            If fileName = "" Then
                Return Nothing
            End If

            Dim imagePath As String

            If System.IO.File.Exists(Directory & fileName) Then
                imagePath = Directory & fileName
            Else
                imagePath = PROGRAM_DIR & "Generic_Image_Error.png"
            End If


            Dim theExtension As String
            Dim fs As System.IO.FileStream = Nothing
            Dim mstream As System.IO.MemoryStream = Nothing
            Dim b1, b2 As Bitmap

            ' The last three letters, in upper case, decide the format: DCI and DI1 to DI9 go
            ' through clsEncryption; everything else is read as an ordinary image file.
            theExtension = imagePath.Substring(imagePath.Length - 3, 3).ToUpper

            If theExtension = "DCI" Or theExtension = "DI1" Or theExtension = "DI2" Or theExtension = "DI3" Or theExtension = "DI4" Or theExtension = "DI5" Or theExtension = "DI6" Or theExtension = "DI7" _
                Or theExtension = "DI8" Or theExtension = "DI9" Then
                ' we need to decrypt image
                mstream = clsEncryption.ReturnDecryptedImageStream(imagePath)
                b1 = New Bitmap(mstream)
            Else

                fs = New System.IO.FileStream(imagePath, IO.FileMode.Open, IO.FileAccess.Read)
                ' Read into memory, so that a bitmap given back at full size keeps its source open.
                mstream = New System.IO.MemoryStream
                fs.CopyTo(mstream)
                mstream.Position = 0
                b1 = New Bitmap(mstream)

            End If

            ' The full-size bitmap is returned when no size is asked for (0 × 0 without Retina) or
            ' when ReturnOriginalImageSizeforWeb is set. The memory stream stays open, as the bitmap
            ' reads from it for as long as it lives.
            If (Height = 0 And Width = 0 And Retina = False) Or ReturnOriginalImageSizeforWeb Then
                If Not fs Is Nothing Then
                    fs.Close()
                End If

                Return b1
            End If

            ' Retina overrides any requested size with half the source size, as in ResizeImage.
            If Retina Then
                Width = b1.Width / 2
                Height = b1.Height / 2
            End If

            b2 = New Bitmap(Width, Height)
            Dim oCallBack As New System.Drawing.Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)
            b2 = b1.GetThumbnailImage(Width, Height, oCallBack, System.IntPtr.Zero)

            If Not fs Is Nothing Then
                fs.Close()
            End If

            If Not mstream Is Nothing Then
                mstream.Close()
            End If

            ' The thumbnail is a separate bitmap, so the source can be disposed once it exists.
            b1.Dispose()

            Return b2

        Catch ex As Exception

            ' When the error image itself fails, there is no image to give.
            If fileName = "Generic_Image_Error.png" And Directory = PROGRAM_DIR Then Return Nothing
            ' Retries once with the error image at the requested size; if that call fails too, the
            ' guard above returns Nothing, so the retries never go deeper than one level.
            Return modGeneral.Getimage("Generic_Image_Error.png", PROGRAM_DIR, Height, Width, False, False)

        End Try

    End Function

    ''' <summary>
    ''' Builds the one-line text shown for an action. A SendCommand with no raw command is shown as
    ''' "name -&gt; target", for example "Power On -&gt; Projector"; with raw text it is shown as
    ''' "target &lt;- text". Types not listed here give "".
    ''' </summary>
    Public Function GetActionDescription(ByVal a As clsAction) As String

        Select Case a.Type
            Case ActionTypes.LaunchWebsite
                Return "Launch " & a.Command

            Case ActionTypes.SendDataToWeb
                Return "Send web data: " & a.Command

            Case ActionTypes.SendCommand

                If a.Command = "" Then
                    Return a.CommandName & " -> " & a.Target
                Else
                    Return a.Target & " <- " & a.Command
                End If

            Case ActionTypes.SendVirtualCommand
                Return "Flag: " & a.Target & " -> " & a.CommandName

            Case ActionTypes.SendVirtualLabelCommand
                Return "Label: " & a.Target & " -> " & a.Command

            Case ActionTypes.ExitApp
                Return "Exit App"

            Case ActionTypes.PageJump
                Return "Jump to " & a.Target

            Case Else
                Return ""

        End Select

    End Function

End Module
