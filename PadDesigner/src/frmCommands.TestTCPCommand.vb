' Sends one command to the configured device over TCP and tells the user whether it went out. When
' the device has an initial command, that command plus the suffix is sent first. Connection and
' write errors are swallowed, and the BeenSent flag alone chooses the success or warning message.
Imports System.IO
Imports System.IO.Ports
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports DevComponents.DotNetBar.Controls
Partial Public Class frmCommands
    Inherits System.Windows.Forms.Form

    Public Sub TestTCPCommand(ByVal TheCommand As String)

        Dim IPClient As New TcpClient
        Dim BeenSent As Boolean = False
        Dim stream As NetworkStream = Nothing

        Try

            Dim IP As IPAddress = IPAddress.Parse(Device.IPAddress)

            IPClient.Connect(IP, Device.Port)

            stream = IPClient.GetStream

            If stream.CanWrite Then

                If Device.InitialCommand <> "" Then

                    ' The suffix is appended to the initial command only; TheCommand is converted
                    ' as given.
                    Dim TheInitCommand() As Byte = ReplaceHexCodesInCommand(Device.InitialCommand & Device.CommandSuffix)

                    stream.Write(TheInitCommand, 0, TheInitCommand.Length)

                    ' Waits two seconds between the initial command and the main one.
                    Thread.Sleep(2000)

                End If

                Dim sendBuffer() As Byte = ReplaceHexCodesInCommand(TheCommand)

                stream.Write(sendBuffer, 0, sendBuffer.Length)
                ' Set only after the main write returns, so any earlier exception leaves it False.
                BeenSent = True

            End If

        Catch ex As Exception

        End Try

        Try

            If BeenSent Then
                MessageBox.Show(rm.GetString("String961"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            ' If connecting failed, stream is still Nothing, and the resulting exception is caught
            ' here.
            stream.Close()
        Catch ex As Exception

        End Try

        Try

            IPClient.Close()
        Catch ex As Exception

        End Try

        If BeenSent = False Then MessageBox.Show(rm.GetString("String960"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub


End Class
