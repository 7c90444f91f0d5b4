''' <summary>
''' The outside web hosts that the program names (pointed at 127.0.0.1 by /etc/hosts lines that
''' .ci/run writes) answered by Python's http.server on port 80, serving a folder the test fills.
''' </summary>
Public Class WebStandIn
    Implements IDisposable

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "webstandin-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Server As Process
    Private ReadOnly LogText As New Text.StringBuilder

    Public Sub New()
        Directory.CreateDirectory(Root)
        Dim start As New ProcessStartInfo("python3", "-m http.server 80 --bind 127.0.0.1 --directory """ & Root & """") With {
            .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        Server = Process.Start(start)
        AddHandler Server.ErrorDataReceived, Sub(s, e)
                                                 SyncLock LogText
                                                     LogText.AppendLine(e.Data)
                                                 End SyncLock
                                             End Sub
        Server.BeginErrorReadLine()
        Dim limit = Now.AddSeconds(10)
        Do
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", 80)
                    Exit Do
                End Using
            Catch ex As Net.Sockets.SocketException
                If Now > limit Then Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>Writes a file that the server then answers for the given URL path.</summary>
    Public Sub Serve(urlPath As String, content As Byte())
        Dim file = Path.Combine(Root, urlPath.TrimStart("/"c))
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllBytes(file, content)
    End Sub

    ''' <summary>The request lines the server has logged so far.</summary>
    Public ReadOnly Property Log As String
        Get
            SyncLock LogText
                Return LogText.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Server.HasExited Then Server.Kill()
        Server.WaitForExit()
        Directory.Delete(Root, True)
    End Sub
End Class
