' Opens a TCP or UDP link to a device the first time the form is activated. It shows everything
' received both as text and as escaped hex, and lets the user send a command back. The caller must
' set IPAddress, UDP and Port before the form is shown. TCP input is polled by Timer1 through
' CheckInputFromMainSocket, while UDP input arrives through a chain of asynchronous receives in
' ProcessUDPPacket; both paths end in DealWithData. Closing the form closes whichever connection
' the UDP flag selected.
Imports System.Net.Sockets


Public Class frmFeedbackViewer
    Public IPAddress As String
    Public UDP As Boolean
    Public Port As Integer

    ''' <summary>
    ''' Has the same signature as UpdateTextBoxes, so DealWithData can pass that method to Invoke
    ''' when it runs off the UI thread.
    ''' </summary>
    Private Delegate Sub MyDelSub(ByVal data As String, ByVal hexdata As String)


    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag limits connecting to the
    ''' first activation.
    ''' </summary>
    Private FirstTime As Boolean = True
    Private mySocketMain As TcpClient
    Private myUDPSocketMain As UdpClient
    Private myStreamMain As NetworkStream

    ''' <summary>
    ''' Creates a client only when the passed reference is Nothing, and hands the stream back
    ''' through myStream. On any failure it closes the client and sets the caller's reference to
    ''' Nothing. IPAddress must be a literal address, because Parse throws on anything else and that
    ''' lands in the Catch.
    ''' </summary>
    Public Function ConnectSocket(ByRef theSocket As TcpClient, ByRef myStream As NetworkStream, ByVal Port As Integer) As Boolean
        Dim b As Boolean = False
        ''setup socket
        If (theSocket Is Nothing) Then
            theSocket = New TcpClient
        End If
        Try
            theSocket.Connect(System.Net.IPAddress.Parse(Me.IPAddress), Port)
            myStream = theSocket.GetStream
            b = True
        Catch ex As Exception
            theSocket.Close()
            theSocket = Nothing
        End Try
        Return b
    End Function
    Dim UDPState = New Object
    ''' <summary>
    ''' Ends the pending receive, passes the datagram to DealWithData, then starts the next receive
    ''' so the chain keeps going. After the client is closed, both the end and the re-arm throw, so
    ''' the chain stops quietly.
    ''' </summary>
    Private Sub ProcessUDPPacket(ByVal ar As IAsyncResult)
        Try
            Dim receiveBytes As [Byte]() = myUDPSocketMain.EndReceive(ar, New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0))
            DealWithData(receiveBytes, receiveBytes.Length)
            myUDPSocketMain.BeginReceive(AddressOf ProcessUDPPacket, UDPState)
        Catch ex As Exception
            Try
                myUDPSocketMain.BeginReceive(AddressOf ProcessUDPPacket, UDPState)
            Catch ex2 As Exception

            End Try
        End Try


    End Sub
    ''' <summary>
    ''' Binds to Port on every local interface instead of connecting to IPAddress, so datagrams from
    ''' any sender are shown. The myStream argument is not touched for UDP.
    ''' </summary>
    Public Function ConnectUDPSocket(ByRef theSocket As UdpClient, ByRef myStream As NetworkStream, ByVal Port As Integer) As Boolean
        Dim b As Boolean = False
        ''setup socket
        If (theSocket Is Nothing) Then
            theSocket = New UdpClient
        End If
        Try
            ' Permits Button1_Click to send to a broadcast address if IPAddress holds one.
            theSocket.EnableBroadcast = True
            theSocket.Client.Bind(New System.Net.IPEndPoint(System.Net.IPAddress.Any, Port))
            theSocket.BeginReceive(AddressOf ProcessUDPPacket, UDPState)
            b = True
        Catch ex As Exception
            theSocket.Close()
            theSocket = Nothing
        End Try
        Return b
    End Function


    Private Sub frmFeedbackViewer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If (FirstTime = True) Then
            FirstTime = False
            If (UDP = True) Then
                If (ConnectUDPSocket(Me.myUDPSocketMain, Me.myStreamMain, Me.Port) = False) Then
                    System.Windows.Forms.MessageBox.Show("Could not connect to device, please check settings & try again", rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Close()
                End If
            Else
                If (ConnectSocket(Me.mySocketMain, Me.myStreamMain, Me.Port) = False) Then
                    System.Windows.Forms.MessageBox.Show("Could not connect to device, please check settings & try again", rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The empty Catch blocks absorb the exception thrown when a connection was never made and the
    ''' fields are still Nothing.
    ''' </summary>
    Private Sub frmFeedbackViewer_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If (UDP = True) Then
            Try
                Me.myUDPSocketMain.Close()
            Catch ex As Exception

            End Try
        Else
            Try
                Me.myStreamMain.Close()
                Me.mySocketMain.Close()
                Me.myStreamMain.Dispose()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub frmFeedbackViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Reads only when DataAvailable is true, so a timer tick returns at once instead of blocking
    ''' the UI thread while it waits for data.
    ''' </summary>
    Public Sub CheckInputFromMainSocket()
        If (Me.myStreamMain Is Nothing = True) Then Return
        If (Me.mySocketMain Is Nothing = True) Then Return
        If (Me.mySocketMain.Connected <> True) Then Return
        Dim myString As String = ""
        Dim bytesReadSoFar As Integer = 0
        If Me.myStreamMain.CanRead And Me.myStreamMain.DataAvailable Then
            Me.myStreamMain.ReadTimeout = 1000
            Dim errString As String
            Dim myReadBuffer As Byte()
            ' ReDim with an upper bound of ReceiveBufferSize gives one more element than Read is
            ' allowed to fill.
            ReDim myReadBuffer(Me.mySocketMain.ReceiveBufferSize)
            Try
                bytesReadSoFar = Me.myStreamMain.Read(myReadBuffer, 0, Me.mySocketMain.ReceiveBufferSize)
            Catch ex As Exception
                errString = ""
            End Try
            ' If Read throws, bytesReadSoFar stays 0, and DealWithData then produces two empty
            ' strings.
            DealWithData(myReadBuffer, bytesReadSoFar)
        End If
    End Sub

    ''' <summary>
    ''' Decodes the first Length bytes as UTF-8 and tries ASCII only when that result is empty. The
    ''' hex form writes each byte as \x plus two uppercase digits, so bytes 13 and 10 become
    ''' "\x0D\x0A". The Count test looks at the whole array, not at Length.
    ''' </summary>
    Public Sub DealWithData(ByVal returnBytes As [Byte](), ByVal Length As Integer)
        Dim returnstring As String = ""
        Dim returnstringHEX As String = ""
        If (returnBytes.Count > 0) Then
            Try
                returnstring = System.Text.Encoding.UTF8.GetString(returnBytes, 0, Length)
            Catch ex As Exception
                returnstring = ""

            End Try
            If (returnstring = "") Then
                Try
                    returnstring = System.Text.Encoding.ASCII.GetString(returnBytes, 0, Length)
                Catch ex As Exception
                    returnstring = ""
                End Try
            End If
            For n As Integer = 0 To Length - 1
                returnstringHEX = returnstringHEX & "\x" & returnBytes(n).ToString("X2")
            Next
        End If

        ' UDP callbacks run on a pool thread, so they take the Invoke path; Timer1 ticks on the UI
        ' thread and updates the boxes directly.
        If Me.InvokeRequired Then
            Dim args As [Object]() = {returnstring, returnstringHEX}
            Me.Invoke(New MyDelSub(AddressOf UpdateTextBoxes), args)
        Else
            Me.txtData.Text = Me.txtData.Text & returnstring
            Me.txtHexData.Text = Me.txtHexData.Text & returnstringHEX
        End If
    End Sub
    Public Sub UpdateTextBoxes(ByVal data As String, ByVal hexdata As String)
        Me.txtData.Text = Me.txtData.Text & data
        Me.txtHexData.Text = Me.txtHexData.Text & hexdata
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' UDP data is pushed by the receive callbacks, so only TCP needs polling.
        If (Me.UDP = False) Then Call Me.CheckInputFromMainSocket()
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        txtData.Text = ""
        txtHexData.Text = ""
    End Sub

    ''' <summary>
    ''' Turns the typed text into bytes with ReplaceHexCodesInCommand and sends them to IPAddress
    ''' and Port over UDP, or writes them to the TCP stream. Any exception, including a stream that
    ''' is still Nothing, produces the failure message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ''send data

        Dim sendbytes() As Byte = ReplaceHexCodesInCommand(txtSendData.Text)
        Dim sent As Boolean = False
        If (Me.UDP = True) Then
            Try
                Me.myUDPSocketMain.Send(sendbytes, sendbytes.Length, Me.IPAddress, Me.Port)
                sent = True
            Catch ex As Exception

            End Try
        Else
            Try
                myStreamMain.Write(sendbytes, 0, sendbytes.Length)
                sent = True
            Catch ex As Exception

            End Try
        End If
        If (sent = False) Then
            MessageBox.Show(rm.GetString("String960"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            MessageBox.Show(rm.GetString("String961"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
