' Collects a target folder, project name and screen size, and clones the project at index
' CopyProject in Projects into a new .pad file with a matching _Files folder. Load sets the
' default size. The Activated handler then runs once and may override that size to match the
' source project. The size combo drives numX and numY, and the create button or the Enter key
' validates the inputs before CreateClonedProject writes, reloads, rescales and saves the copy.
' CreatedFile is filled in before the form closes.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.IO

Public Class frmNewProject
    ''' <summary>
    ''' Stays empty if validation fails or the overwrite prompt is declined.
    ''' </summary>
    Public CreatedFile As String = ""
    ''' <summary>
    ''' When this is -1, the create button only validates and writes nothing.
    ''' </summary>
    Public CopyProject As Integer = -1

    Private FirstTime As Boolean = True

    ''' <summary>
    ''' Activated fires whenever the form regains focus, so FirstTime limits this to the first time.
    ''' Because it runs after Load, it overrides Load's default of index 0. A source width of 768
    ''' selects the first size, and any other width selects the second. Either choice then fills
    ''' numX and numY through the combo's change handler.
    ''' </summary>
    Private Sub frmNewProject_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstTime Then
            FirstTime = False

            If CopyProject <> -1 Then '' opened to clone an existing project
                If Projects(CopyProject).Width = 768 Then
                    cboSize.SelectedIndex = 0
                Else
                    cboSize.SelectedIndex = 1
                End If
            End If
        End If
    End Sub

    Sub SetFormLanguage()
        Me.Text = rm.GetString("String716")
        Label1.Text = rm.GetString("String717")
        lblFolder.Text = rm.GetString("String721")
        Label2.Text = rm.GetString("String718")
        Label3.Text = rm.GetString("String719")
        Button2.Text = rm.GetString("String720")
        Label4.Text = rm.GetString("Width")
        Label5.Text = rm.GetString("Height")
        Button1.Text = rm.GetString("String722")
    End Sub

    Private Sub frmNewProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cboSize.SelectedIndex = 0
        Undo.Clear()

        SetFormLanguage()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK And FolderBrowserDialog1.SelectedPath <> "" Then
            lblFolder.Text = FolderBrowserDialog1.SelectedPath
            txtName.Focus()
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Until a folder is picked, lblFolder still shows the String721 prompt set by
        ' SetFormLanguage, so a match means no folder was chosen. The checks stop at the first
        ' failure.
        If lblFolder.Text = rm.GetString("String721") Then
            MessageBox.Show(rm.GetString("String723"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf txtName.Text = "" Then
            MessageBox.Show(rm.GetString("String724"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf txtName.Text.IndexOf(" ") >= 0 Then
            MessageBox.Show(rm.GetString("String707"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf ValidFileName(txtName.Text) = False Then
            MessageBox.Show(rm.GetString("String708"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf Directory.Exists(lblFolder.Text) = False Then
            MessageBox.Show(rm.GetString("String725"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If CopyProject <> -1 Then '' opened to clone an existing project
            CreateClonedProject()
        End If

    End Sub

    Sub CreateClonedProject()
        ' For example, folder C:\Work and name Demo give C:\Work\Demo.pad, with images in
        ' C:\Work\Demo.pad_Files.
        Dim FileName As String = lblFolder.Text & "\" & txtName.Text & ".pad"

        If File.Exists(FileName) = True Or Directory.Exists(FileName & "_Files") = True Then
            ' Both No and Cancel abort before anything is written.
            If MessageBox.Show(rm.GetString("String706"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        End If

        If Directory.Exists(FileName & "_Files") = False Then
            Directory.CreateDirectory(FileName & "_Files")
        End If

        ' The source is first written under the new name and then read back with BinaryFormatter,
        ' so the rename and rescale act on a separate object graph rather than on
        ' Projects(CopyProject).
        SaveProjectToFile(Projects(CopyProject), False, FileName)

        Try 'Clones the project images too
            ' Existing files are overwritten. Any error, such as a source project with no _Files
            ' folder, is ignored, so the clone still goes ahead.
            My.Computer.FileSystem.CopyDirectory(Projects(CopyProject).filename + "_Files", FileName & "_Files", True)
        Catch ex As Exception
        End Try
        CreatedFile = FileName '' set the filename this form created so the previous form can set things up

        Dim fs As New FileStream(FileName, FileMode.Open)
        Dim formatter As New BinaryFormatter

        Dim NewProject As clsProject = Nothing

        NewProject = CType(formatter.Deserialize(fs), clsProject)
        fs.Close()
        NewProject.Filename = FileName
        NewProject.Name = txtName.Text

        ConfirmVersion(NewProject)

        'Rescale the items in the project to fit the new dimensions
        If numX.Value <> Projects(CopyProject).width Or numY.Value <> Projects(CopyProject).Height Then
            ' The ratios must be taken before Width and Height are overwritten below. For example,
            ' cloning 768x1024 to 320x480 gives dblX ≈ 0.417 and dblY = 0.46875, so an object 200
            ' wide becomes about 83.
            Dim dblX As Double = numX.Value / NewProject.Width
            Dim dblY As Double = numY.Value / NewProject.Height
            Dim obj As clsPageObject

            NewProject.Width = numX.Value
            NewProject.Height = numY.Value

            For Each pg As clsPage In NewProject.Pages
                For Each obj In pg.Objects
                    ' Sizes are floored at 10 and positions at 0, so shrinking never yields a
                    ' zero-size object or a negative position.
                    obj.Width = Math.Max(10, obj.Width * dblX)
                    obj.Height = Math.Max(10, obj.Height * dblY)

                    obj.Portrait_X = Math.Max(0, obj.Portrait_X * dblX)
                    obj.Portrait_Y = Math.Max(0, obj.Portrait_Y * dblY)

                    obj.Landscape_X = Math.Max(0, obj.Landscape_X * dblX)
                    obj.Landscape_Y = Math.Max(0, obj.Landscape_Y * dblY)
                Next

                ' Only subpages have their own portrait and landscape dimensions, and these are
                ' scaled by the same ratios.
                If pg.Subpage = True Then
                    pg.PortraitWidth = Math.Max(0, pg.PortraitWidth * dblX)
                    pg.LandscapeWidth = Math.Max(0, pg.LandscapeWidth * dblX)

                    pg.PortraitHeight = Math.Max(0, pg.PortraitHeight * dblY)
                    pg.LandscapeHeight = Math.Max(0, pg.LandscapeHeight * dblY)
                End If


            Next

        End If

        ' Replaces the unscaled copy written earlier with the renamed, rescaled project.
        SaveProjectToFile(NewProject, False, FileName) '' save the project to disk

        Me.Close()

    End Sub

    Private Sub cboSize_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSize.SelectedIndexChanged
        ' Any other index leaves numX and numY unchanged.
        Select Case cboSize.SelectedIndex
            Case 0 '' ipad
                numX.Value = 768
                numY.Value = 1024
            Case 1 '' iphone
                numX.Value = 320
                numY.Value = 480
        End Select
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        ' Pressing Enter in the name box runs the same validation and clone as the create button.
        If e.KeyChar = ChrW(Keys.Return) Then
            Button2.PerformClick()
        End If
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

    End Sub
End Class
