''' <summary>
''' Shows the images of a folder as thumbnails and lets the user pick one. InitialPath is the
''' folder shown first and, after closing, the folder last shown. SelectedFileName is the full
''' path of the chosen image, or "" when the form was cancelled.
''' </summary>
Public Class frmImageSelect
    Public InitialPath As String = ""
    Public SelectedFileName As String = ""

    Private Sub frmImageSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SelectedFileName = ""
        FillInImages(InitialPath)
    End Sub

    ''' <summary>
    ''' Lists the image types the object image panel lists. Each thumbnail keeps its aspect
    ''' ratio inside the 96 by 96 image list cell.
    ''' </summary>
    Private Sub FillInImages(ByVal folder As String)
        listImages.Items.Clear()
        ImageList1.Images.Clear()
        InitialPath = folder
        txtPath.Text = folder
        If folder = "" OrElse Not IO.Directory.Exists(folder) Then Exit Sub

        Dim cell As Integer = ImageList1.ImageSize.Width
        Dim files() As String = IO.Directory.GetFiles(folder)
        Array.Sort(files)
        For Each f As String In files
            Select Case IO.Path.GetExtension(f).ToUpper
                Case ".JPG", ".BMP", ".GIF", ".PNG", ".DCI", ".DI1", ".DI2", ".DI3", ".DI4", ".DI5", ".DI6", ".DI7", ".DI8", ".DI9"
                    Dim img As Bitmap = Getimage(IO.Path.GetFileName(f), IO.Path.GetDirectoryName(f) & IO.Path.DirectorySeparatorChar, 0, 0, False, False)
                    If img Is Nothing Then Continue For
                    Dim thumb As New Bitmap(cell, cell)
                    Dim scale As Double = Math.Min(1.0, Math.Min(cell / img.Width, cell / img.Height))
                    Dim w As Integer = Math.Max(1, CInt(img.Width * scale))
                    Dim h As Integer = Math.Max(1, CInt(img.Height * scale))
                    Using g As Graphics = Graphics.FromImage(thumb)
                        g.DrawImage(img, (cell - w) \ 2, (cell - h) \ 2, w, h)
                    End Using
                    img.Dispose()
                    ImageList1.Images.Add(thumb)
                    listImages.Items.Add(IO.Path.GetFileName(f), ImageList1.Images.Count - 1)
            End Select
        Next
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        FolderBrowserDialog1.SelectedPath = InitialPath
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            FillInImages(FolderBrowserDialog1.SelectedPath)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If listImages.SelectedItems.Count = 0 Then Exit Sub
        SelectedFileName = IO.Path.Combine(InitialPath, listImages.SelectedItems(0).Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub listImages_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles listImages.ItemActivate
        btnSave_Click(sender, e)
    End Sub
End Class
