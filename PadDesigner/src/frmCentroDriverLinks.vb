''' <summary>
''' Shows a list of driver components with their variable type and assigned variable, and lets the
''' user link each one to a project flag, label or number through the matching setup dialog. The
''' caller fills theComponents before the form first activates, and that first activation builds the
''' rows. Every edit is written straight into the component objects held in that list. Save and
''' Escape only close the form, while the clear button blanks every link and rebuilds the rows.
''' </summary>
Public Class frmCentroDriverLinks

    ''' <summary>
    ''' Rows are added in this list's order, so row index i maps to theComponents(i); the
    ''' double-click handler relies on that match.
    ''' </summary>
    Public theComponents As ArrayList
    Dim selectedPos As Integer

    Public projectID As Integer
    Public Caption As String
    ''' <summary>
    ''' Set to False on the first activation so the rows are not rebuilt each time the form regains
    ''' focus, such as after a modal setup dialog closes.
    ''' </summary>
    Dim FirstTime As Boolean = True

    Private Sub frmCentroDriverLinks_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstTime Then
            FirstTime = False
            FillInComponents()
        End If
    End Sub

    Public Sub FillInComponents()
        lstComponents.Items.Clear()

        For Each p As clsCentroDriverComponent In theComponents
            Dim l As ListViewItem = lstComponents.Items.Add("0", p.Name, "")
            ' These four empty sub-items give the row indices 1 to 4 beside the name at index 0,
            ' so UpdateListItem can write SubItems(1) and SubItems(2) without an out-of-range
            ' error.
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            UpdateListItem(p, l)
        Next

        ' Starts with the first row selected whenever any row exists.
        If lstComponents.Items.Count > 0 Then lstComponents.Items(0).Selected = True
    End Sub

    Private Sub frmButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    Public Sub UpdateListItem(a As clsCentroDriverComponent, l As ListViewItem)
        ' Any type other than these three leaves the type column as it was, which is blank for a
        ' new row.
        Select Case a.Type
            Case VariableType.Flag
                l.SubItems(1).Text = "Flag"
            Case VariableType.Label
                l.SubItems(1).Text = "Label"
            Case VariableType.Number
                l.SubItems(1).Text = "Number"
        End Select

        ' An empty link is shown as "None", matching the default option passed to the setup
        ' dialogs.
        If a.AssignedVariable = "" Then
            l.SubItems(2).Text = "None"
        Else
            l.SubItems(2).Text = a.AssignedVariable
        End If

    End Sub

    Private Sub frmCentroDriverLinks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Public Sub ClickedOnList()
        ' Resets the name and type columns of every row to the list's own colours, then paints
        ' only the selected row light blue with black text.
        If lstComponents.Items.Count = 0 Then Exit Sub
        For i As Integer = 0 To lstComponents.Items.Count - 1
            Dim item As ListViewItem = lstComponents.Items(i)
            item.BackColor = lstComponents.BackColor
            item.ForeColor = lstComponents.ForeColor
            item.SubItems(0).BackColor = lstComponents.BackColor
            item.SubItems(0).ForeColor = lstComponents.ForeColor
            item.SubItems(1).BackColor = lstComponents.BackColor
            item.SubItems(1).ForeColor = lstComponents.ForeColor

        Next
        If lstComponents.SelectedItems.Count = 0 Then Exit Sub
        Dim lvi As ListViewItem = lstComponents.SelectedItems(0)
        lvi.BackColor = Color.LightBlue
        lvi.ForeColor = Color.Black
        lvi.SubItems(0).BackColor = Color.LightBlue
        lvi.SubItems(0).ForeColor = Color.Black

        lvi.SubItems(1).BackColor = Color.LightBlue
        lvi.SubItems(1).ForeColor = Color.Black

    End Sub

    Private Sub lstComponents_Click(sender As Object, e As System.EventArgs) Handles lstComponents.Click
        ClickedOnList()
    End Sub

    Private Sub lstComponents_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstComponents.DoubleClick
        ClickedOnList()
        ' Returns early when the list has no rows at all.
        If lstComponents.Items.Count = 0 Then Exit Sub

        ' The row index picks the matching component object, so changes below update theComponents
        ' directly.
        Dim p As clsCentroDriverComponent = theComponents(lstComponents.SelectedItems(0).Index)

        Select Case p.Type
            Case VariableType.Flag
                Dim f As New frmFlagSetup
                f.p = Projects(CurrentProjectID)
                f.FlagSelection = True
                ' The dialog is seeded with the current link; whatever SelectedFlag holds after
                ' the dialog closes is stored as the new link.
                f.SelectedFlag = p.AssignedVariable
                f.DefaultSelection = "None"
                SetFlagWindowDefaults(f)
                f.ShowDialog()
                p.AssignedVariable = f.SelectedFlag
            Case VariableType.Label
                Dim f As New frmLabelSetup
                f.p = Projects(CurrentProjectID)
                f.LabelSelection = True
                f.SelectedLabel = p.AssignedVariable
                f.DefaultSelection = "None"
                SetLabelWindowDefaults(f)
                f.ShowDialog()
                p.AssignedVariable = f.SelectedLabel
            Case VariableType.Number
                Dim f As New frmNumberSetup
                f.p = Projects(CurrentProjectID)
                f.NumberSelection = True
                f.SelectedNumber = p.AssignedVariable
                f.DefaultSelection = "None"
                SetNumberWindowDefaults(f)
                f.ShowDialog()
                p.AssignedVariable = f.SelectedNumber
        End Select

        ' Redraws the edited row so its type and link columns show the new value.
        UpdateListItem(p, lstComponents.SelectedItems(0))

    End Sub


    Private Sub lstComponents_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstComponents.SelectedIndexChanged

    End Sub

   
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' Closing is all that saving needs, because the edits were already made on the shared
        ' component objects.
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Cancel is the default button, and any answer other than Yes leaves every link untouched.
        If MessageBox.Show("Are you sure?", "WARNING", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button3) <> DialogResult.Yes Then Exit Sub
        For Each a As clsCentroDriverComponent In theComponents
            a.AssignedVariable = ""
        Next
        ' Rebuilding all rows shows "None" for every component and selects the first row again.
        FillInComponents()
    End Sub
End Class
