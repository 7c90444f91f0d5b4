Imports System.Net.Sockets
Imports System.Net


Public Class HttpServer

    Public port As UInteger
    Public documentRoot As String
    Public address As IPAddress

    Private _listener As TcpListener
    Private _listening As Boolean = False
    Private _syncLock As New Object
    Private _anotherSyncLock As New Object
    Private manualEvent As New System.Threading.ManualResetEvent(False)

    Private Sub New()
    End Sub

    Private Shared instance As HttpServer = Nothing
    Public lastfile As String = ""

    Public Shared Function setupClass() As HttpServer
        If instance Is Nothing Then
            instance = New HttpServer
        End If
        Return instance
    End Function

    Public Function startService() As Boolean
        'Start actual service on new thread
        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf _startService)
        ' Blocks until _startService has tried to start the listener; Reset re-arms the event
        ' so a later start waits again.
        manualEvent.WaitOne() 'Wait for listener to be setup 
        manualEvent.Reset()
        ' False here means TcpListener.Start failed, for example because the port is already
        ' in use.
        Return _listening
    End Function

    Private Sub _startService()
        'Configure and start listener
        'Loop for ever and put requests on the ThreadPool

        Try
            SyncLock _syncLock
                'Configure listener and start
                _listener = New TcpListener(address, port)
                _listener.Start()
                _listening = True
            End SyncLock
        Catch ex As Exception
            stopService()
        Finally
            ' This runs in Finally so the caller waiting in startService is released even when
            ' listener setup throws.
            manualEvent.Set() 'Sync with caller so they know Listener has been configured
        End Try

        Try
            Do While _listening = True
                ' AcceptSocket blocks; stopService stopping the listener makes it throw a
                ' SocketException, which ends this loop.
                Dim socket As Socket = _listener.AcceptSocket
                ' Each connection is handled on the thread pool, so a slow client does not
                ' hold up accepting the next one.
                Threading.ThreadPool.QueueUserWorkItem(AddressOf ProcessClient, socket)
            Loop
        Catch ex As SocketException
            'Socket probably closed while waiting for AcceptSocket
        Finally
            ' Calling stopService a second time does nothing, because it only acts while
            ' _listening is True.
            stopService()
        End Try
    End Sub

    Sub stopService()
        'Close listener down

        If _listening Then
            ' Takes the same lock as listener creation, so a stop cannot overlap the listener
            ' being built and started.
            SyncLock _syncLock
                _listening = False
                _listener.Stop()
            End SyncLock
        End If
    End Sub

    Private Function MapURLtoFile(url As String) As Object
        'Remove leading "/" to avoid mapping to C:
        If url.Substring(0, 1) = "/" Then url = url.Substring(1)
        'Replace %20 in GET request with actual space
        url = url.Replace("%20", " ")

        'Append default path
        Dim fileName As String = (documentRoot & url)
        System.Diagnostics.Trace.WriteLine(fileName)

        ' Checked before any File.Exists call, so paths that resolve outside the root are
        ' never probed.
        If Not IsInsideDocumentRoot(fileName) Then Return Nothing

        ' A trailing "/" names a directory; index.html is preferred over index.htm.
        If fileName.EndsWith("/") Then
            'check if index.html or index.htm is present in directory   - if so, serve as default document
            If System.IO.File.Exists(fileName & "index.html") Then
                fileName &= "index.html"
                Return fileName
            Else
                If System.IO.File.Exists(fileName & "index.htm") Then
                    fileName &= "index.htm"
                    Return fileName
                End If
            End If
        Else
            If System.IO.File.Exists(fileName) Then
                Return fileName
            End If
        End If

        Return Nothing  'File or Default Document not found
    End Function

    Private Function IsInsideDocumentRoot(fileName As String) As Boolean
        'Resolve the requested path and make sure it lies within the document root
        Dim root As String = documentRoot
        ' An empty root is treated as the current directory.
        If String.IsNullOrEmpty(root) Then root = "."
        Try
            Dim rootFull As String = System.IO.Path.GetFullPath(root)
            ' GetFullPath resolves ".." segments, so a request such as "../x" that climbs
            ' above the root fails the checks below.
            Dim fileFull As String = System.IO.Path.GetFullPath(If(fileName.Length = 0, ".", fileName))
            Dim rootTrimmed As String = rootFull.TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar)
            ' A request for the root itself, such as "/", is accepted.
            If fileFull.TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar).Equals(rootTrimmed, StringComparison.OrdinalIgnoreCase) Then Return True
            ' The separator is appended so that root C:\docs does not accept C:\docs2\a.html.
            Return fileFull.StartsWith(rootTrimmed & System.IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            ' Paths that GetFullPath rejects, such as ones with invalid characters, count as
            ' outside the root.
            Return False
        End Try
    End Function

    Private Function codeToString(code As Integer) As String
        'Translate code to description to be sent as header
        If code = 200 Then Return "OK"
        If code = 404 Then Return "File Not Found"
        If code = 501 Then Return "Not Implemented"
        ' Any other code uses its number as the reason text.
        Return code.ToString()   'not required - here to avoid warning when compiling 
    End Function

    Private Function getContentType(httpRequest As String) As String
        'Parse responseURL and derive ContentType 

        If httpRequest Is Nothing Then Return "text/html"
        If httpRequest.EndsWith("html", StringComparison.CurrentCultureIgnoreCase) Then Return "text/html"
        If httpRequest.EndsWith("htm", StringComparison.CurrentCultureIgnoreCase) Then Return "text/html"
        If httpRequest.EndsWith("txt", StringComparison.CurrentCultureIgnoreCase) Then Return "text/plain"
        If httpRequest.EndsWith("gif", StringComparison.CurrentCultureIgnoreCase) Then Return "image/gif"
        If httpRequest.EndsWith("jpg", StringComparison.CurrentCultureIgnoreCase) Then Return "image/jpeg"
        If httpRequest.EndsWith("jpeg", StringComparison.CurrentCultureIgnoreCase) Then Return "image/jpeg"
        If httpRequest.EndsWith("png", StringComparison.CurrentCultureIgnoreCase) Then Return "image/png"
        If httpRequest.EndsWith("pdf", StringComparison.CurrentCultureIgnoreCase) Then Return "application/pdf"
        If httpRequest.EndsWith("doc", StringComparison.CurrentCultureIgnoreCase) Then Return "application/msword"
        If httpRequest.EndsWith("xls", StringComparison.CurrentCultureIgnoreCase) Then Return "application/vnd.ms-excel"
        If httpRequest.EndsWith("ppt", StringComparison.CurrentCultureIgnoreCase) Then Return "application/vnd.ms-powerpoint"
        Return "application/octet-stream"
    End Function

    Private Sub sendHttpResponse(ByRef netstream As NetworkStream, code As Integer, path As String)
        'Send response header and file to network stream (If a file is returned). 

        Dim fileSize As Long = 0
        Dim read As Integer = 0
        Dim fileStream As System.IO.FileStream = Nothing
        If path IsNot Nothing Then
            Dim fileInfo As New System.IO.FileInfo(path)
            If fileInfo.Exists Then
                Try
                    fileStream = New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                    fileSize = fileInfo.Length
                Catch ex As Exception
                    'File could not be opened - send header without content
                End Try
            End If
        End If

        ' Content-Length is 0 when there is no file or it could not be opened, so only the
        ' header is sent.
        Dim header As String = "HTTP/1.0 " & code.ToString & " " & codeToString(code) & vbCrLf & _
            "Server: WebServer 1.0" & vbCrLf & _
            "Content-Length: " & fileSize & vbCrLf & _
            "Content-Type: " & getContentType(path) & vbCrLf & vbCrLf  'Two CRLF pairs required at the end to indicate end of header

        Dim headerBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(header)
        System.Diagnostics.Trace.WriteLine("HTML Header: " & vbCrLf & header)
        netstream.Write(headerBytes, 0, headerBytes.Length)

        'Transmit Data (in blocks of 4k) so we can transmit large files

        read = 0
        Try
            If fileSize > 0 And fileStream IsNot Nothing Then
                Dim httpContent(4096) As Byte
                ' Copies the file in chunks of up to 4096 bytes until Read returns 0.
                read = fileStream.Read(httpContent, 0, 4096)
                Do While read > 0
                    netstream.Write(httpContent, 0, read)
                    read = fileStream.Read(httpContent, 0, 4096)
                Loop
                fileStream.Close()
                netstream.Close()
            End If
        Catch ex As Exception
            'Ignore errors that occur during transmission breaking out of loop
        Finally
            If fileStream IsNot Nothing Then fileStream.Close()
        End Try
    End Sub

    Private Sub ProcessClient(stateInfo As Object)
        Dim socket As Socket = CType(stateInfo, Socket)    'Socket
        Try
            Dim requestString As New System.Text.StringBuilder
            Dim netStream As New NetworkStream(socket)

            'Read and save request line
            If netStream.CanRead Then
                Dim bytes(1024) As Byte     'Make at least big enough for GET line + some of headers
                Dim read As Integer = 0
                Do
                    ' Reads whatever has already arrived; only the request line is used.
                    read = netStream.Read(bytes, 0, bytes.Length)
                    requestString.AppendFormat("{0}", System.Text.Encoding.ASCII.GetString(bytes, 0, read))
                Loop While netStream.DataAvailable
                Dim request As String = requestString.ToString()

                Dim code As Integer = 200
                Dim file As String = Nothing
                ' "GET /a/b.html HTTP/1.1" splits into "GET", "/a/b.html" and "HTTP/1.1".
                Dim tokens() As String = request.Trim.Split(" "c)
                If tokens(0).Trim.ToUpper.Equals("GET") Then
                    request = tokens(1).Trim
                    file = MapURLtoFile(request)
                    ' Also set to Nothing when the file is not found.
                    lastfile = file
                    If file Is Nothing Then code = 404
                Else
                    code = 501
                End If
                sendHttpResponse(netStream, code, file)
            End If

            socket.Shutdown(SocketShutdown.Both)
            socket.Close()
        Catch ex As Exception
            ' Errors from any client are written to the trace output.
            System.Diagnostics.Trace.WriteLine(rm.GetString("StringERROR") & ": " & rm.GetString("String1014") & " " & ex.Message)
        Finally
            If socket IsNot Nothing Then socket.Close()
        End Try

    End Sub
End Class
