' Keeps a list of local file paths on the device object and uploads the files that exist over SFTP
' to a fixed folder on the device. RedrawFiles rebuilds the list view from
' theDevice.ProcessorAdditionalFiles, and the add and remove handlers change that collection first
' and then redraw, so list rows stay in collection order. theDevice must be set before the form
' loads, and IP and Port before an upload starts. The upload handler connects, walks the
' collection in order, skips missing files and advances the progress bar up to 90 until the final
' step sets 100.
Imports DevComponents.DotNetBar.Controls
Imports Renci.SshNet
Imports Renci.SshNet.Common

Public Class frmProcessorAdditionalFiles
    ''' <summary>
    ''' Lets the Load handler run its setup only on this instance's first load.
    ''' </summary>
    Public FirstTime As Boolean = True
    Public theDevice As clsDevice
    Public IP As String
    Public Port As Integer

    ''' <summary>
    ''' Clears and refills every row, so a file that appears or disappears on disk shows up only
    ''' after the next redraw.
    ''' </summary>
    Public Sub RedrawFiles()
        lstFiles.Items.Clear()
        Dim count As Integer = 0

        For Each s As String In theDevice.ProcessorAdditionalFiles
            Dim FileInfo As New IO.FileInfo(s)

            ' The key is the row's position, which equals the file's index in the collection.
            Dim itmX As ListViewItem = lstFiles.Items.Add(count.ToString, FileInfo.Name, "")
            ' Three empty subitems are created first so that indexes 1 to 3 exist before their
            ' text is set.
            itmX.SubItems.Add(New ListViewItem.ListViewSubItem())
            itmX.SubItems.Add(New ListViewItem.ListViewSubItem())
            itmX.SubItems.Add(New ListViewItem.ListViewSubItem())
            itmX.SubItems(1).Text = FileInfo.DirectoryName
            ' A missing file gets "Unknown" for its size instead of a length.
            If FileInfo.Exists Then
                itmX.SubItems(2).Text = FileInfo.Length.ToString
                itmX.SubItems(3).Text = rm.GetString("Yes")
            Else
                itmX.SubItems(2).Text = rm.GetString("Unknown")
                itmX.SubItems(3).Text = rm.GetString("No")
            End If
            count += 1
        Next
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        With OpenFileDialog1
            .Filter = rm.GetString("String630") & "|*.*"
            Dim ExistAlready As Boolean = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The next dialog opens in the folder of the file just chosen.
                .InitialDirectory = IO.Path.GetDirectoryName(.FileName)
                For Each s As String In theDevice.ProcessorAdditionalFiles
                    ' Plain string equality, so the same path written with different letter case
                    ' counts as a new entry.
                    If s = .FileName Then
                        ExistAlready = True
                        Exit For
                    End If
                Next
                If ExistAlready = False Then
                    theDevice.ProcessorAdditionalFiles.Add(.FileName)
                    RedrawFiles()
                Else
                    MessageBox.Show(rm.GetString("String631"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                End If
            End If
        End With
    End Sub

    Public Sub SetFormLanguage()
        Me.Text = rm.GetString("String624")
        lblHeader.Text = rm.GetString("String624")
        Button4.Text = rm.GetString("Add")
        Button3.Text = rm.GetString("Remove")
        lblProgress.Text = rm.GetString("String521")
        Button1.Text = rm.GetString("String523")
        btnSave.Text = rm.GetString("Done")
        ColumnHeader1.Text = rm.GetString("String626")
        ColumnHeader2.Text = rm.GetString("String627")
        ColumnHeader6.Text = rm.GetString("String628")
        ColumnHeader7.Text = rm.GetString("String629")
    End Sub

    Private Sub frmProcessorAdditionalFiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FirstTime Then
            FirstTime = False
            SetFormLanguage()
            ' The label ends with an address built from the device's IP, port 8080 and /files.
            Label1.Text = rm.GetString("String625") & " http://" & theDevice.IPAddress & ":8080/files"
            RedrawFiles()
            OpenFileDialog1.InitialDirectory = HOME_DIR
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' At least one selected row is needed before anything is removed.
        If lstFiles.Items.Count = 0 Or lstFiles.SelectedItems.Count = 0 Then
            MessageBox.Show(rm.GetString("String632"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Return
        End If

        ' start by reading item selected to delete
        Dim index As Integer = lstFiles.SelectedIndices(0) - 1
        If index < 0 Then index = 0


        ' Uses the first selected row's index directly as the collection index, which holds
        ' because RedrawFiles keeps rows in collection order.
        theDevice.ProcessorAdditionalFiles.RemoveAt(lstFiles.SelectedIndices(0))
        RedrawFiles()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim UploadAllowed As Boolean = True
        ' IP and Port come from the fields the caller filled in.
        Dim sshClient As New SftpClient(IP, Port, "centro", GetCentroPWD(False) & theDevice.ProcessorSSHPassword)


        Dim connected As Boolean = False
        Try
            sshClient.Connect()
            connected = True
        Catch ex As Exception

        End Try

        ' On a failed connection the progress label and bar go back to their idle state and the
        ' client is released.
        If connected = False Then
            MessageBox.Show(rm.GetString("String499"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            lblProgress.Visible = False
            lblProgress.Text = rm.GetString("String521")
            ProgressBar1.Visible = False
            ProgressBar1.Value = 0
            sshClient.Dispose()
            Return
        End If

        sshClient.ChangeDirectory("/opt/helpermonkeys/http/files")
        Dim filesUploaded As Integer = 0

        ' divide up the 90% of the progress bar evenly into the files we have
        Dim Increments As Integer = CInt(100 / Math.Max(1, theDevice.ProcessorAdditionalFiles.Count))
        If Increments < 1 Then Increments = 1

        For Each s As String In theDevice.ProcessorAdditionalFiles
            Dim fi As New IO.FileInfo(s)

            If fi.Exists Then
                lblProgress.Text = rm.GetString("String633") & " " & IO.Path.GetFileName(s)
                ' The bar is capped at 90 while files are uploading. Four files go 25, 50, 75, 90,
                ' and the bar reaches 100 only after the loop.
                If ProgressBar1.Value + Increments > 90 Then
                    ProgressBar1.Value = 90
                Else
                    ProgressBar1.Value += Increments
                End If
                ' Repaints now, because the upload blocks the UI thread.
                Refresh()
                Dim fs As IO.Stream = IO.File.OpenRead(s)
                Try
                    ' Only the bare file name is used and existing remote files are overwritten,
                    ' so two local files with the same name end as one remote file.
                    sshClient.UploadFile(fs, fi.Name, True)
                Catch
                    sshClient.Dispose()
                    Throw
                Finally
                    fs.Dispose()
                End Try
                filesUploaded += 1
            End If
        Next

        ' disconnect from our SFTP client
        sshClient.Disconnect()
        sshClient.Dispose()

        lblProgress.Text = rm.GetString("String535")
        ProgressBar1.Value = 100


        MessageBox.Show(filesUploaded.ToString & " " & rm.GetString("String634"), rm.GetString("OK"), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Closing saves nothing extra, because adds and removes already changed theDevice's
        ' collection directly.
        Me.Close()
    End Sub
End Class
