' Edits a caller-supplied list of driver components in a list view. Each row shows the component's
' name, type, node ID (or a packed subnet/device pair), value ID and assigned variable. Row i
' always stands for item i of theComponents, and every handler relies on that to map a selection
' back to a component. Selecting a row highlights it and copies its fields into the editors. The
' add, update, remove and clear buttons change theComponents and then refresh the rows, so edits
' are already applied when the form closes.
Imports Microsoft.VisualBasic.ControlChars
Imports System
Imports System.Collections
Imports System.Convert
Imports System.Drawing
Imports System.Math
Imports System.Windows.Forms


Public Class frmCentroDynamicDriverLinks

    ''' <summary>
    ''' Holds the component objects; adding, removing or reordering items must be matched in
    ''' lstComponents to keep row index equal to list index.
    ''' </summary>
    Public theComponents As ArrayList
    Public projectID As Integer
    Public Caption As String
    Public NodeIDText As String
    Public ValueIDText As String
    ''' <summary>
    ''' When true, NodeID packs two values: the subnet from numNodeID shifted left 8 bits, plus the
    ''' device ID in the low 8 bits; subnet 3 and device 17 give 3*256+17 = 785.
    ''' </summary>
    Public ShowHDLDeviceID
    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag makes the setup run once and
    ''' keeps the combo items from being added again.
    ''' </summary>
    Private FirstTime As Boolean = True

    Private Sub frmCentroDynamicDriverLinks_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstTime Then
            FirstTime = False
            lblNodeID.Text = NodeIDText
            lblValueID.Text = ValueIDText
            If ShowHDLDeviceID Then
                lstComponents.Columns(2).Text = "Subnet / Device ID"
            Else
                lstComponents.Columns(2).Text = NodeIDText
            End If
            lstComponents.Columns(3).Text = ValueIDText

            ' SelectedIndex is stored directly as a.Type and a.Type is written back as
            ' SelectedIndex, so this order has to match the numeric order of the VariableType
            ' members.
            cboType.Items.Add("Flag")
            cboType.Items.Add("Label")
            cboType.Items.Add("Number")

            cboType.SelectedIndex = 2    'Default is "Number"

            ' Builds the rows and selects the first one, if there is any.
            FillInComponents(0)
            If ShowHDLDeviceID Then
                numHDLDeviceID.Visible = True
                lblHDLDeviceID.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the display text into an existing row, which must already have subitems 1 to 4; a
    ''' Type matching no case leaves column 1 as it was.
    ''' </summary>
    Sub UpdateListItem(ByVal a As clsCentroDriverComponent, ByVal l As ListViewItem)
        l.Text = a.Name
        Select Case a.Type
            Case VariableType.Flag
                l.SubItems(1).Text = "Flag"
            Case VariableType.Label
                l.SubItems(1).Text = "Label"
            Case VariableType.Number
                l.SubItems(1).Text = "Number"
        End Select
        If ShowHDLDeviceID Then
            ' Splits the packed value for display, so 785 shows as "3 - 17".
            l.SubItems(2).Text = (a.NodeID >> 8).ToString & " - " & (a.NodeID And 255).ToString
        Else
            l.SubItems(2).Text = a.NodeID.ToString
        End If
        l.SubItems(3).Text = a.ValueID.ToString
        If a.AssignedVariable = "" Then
            l.SubItems(4).Text = "None"
        Else
            l.SubItems(4).Text = a.AssignedVariable
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every row from theComponents in order and then selects selectedPos, falling back to
    ''' row 0 when that index is past the end; an empty list selects nothing.
    ''' </summary>
    Sub FillInComponents(ByVal selectedPos As Integer)
        Dim a As clsCentroDriverComponent
        Dim l As ListViewItem
        lstComponents.Items.Clear()
        For Each a In theComponents
            l = lstComponents.Items.Add("0", a.Name, "")
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            l.SubItems.Add(New ListViewItem.ListViewSubItem)
            UpdateListItem(a, l)
        Next a
        ' With 3 rows and selectedPos 3, the test fails and row 0 is selected instead.
        If lstComponents.Items.Count > selectedPos Then
            lstComponents.Items(selectedPos).Selected = True
            lstComponents.Items(selectedPos).EnsureVisible()
        Else
            If lstComponents.Items.Count > 0 Then
                lstComponents.Items(0).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing needs no prompt because edits have already been written into theComponents.
    ''' </summary>
    Private Sub frmCentroDynamicDriverLinks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub frmCentroDynamicDriverLinks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Runs on click, selection change and double-click: it clears the old highlight from all rows,
    ''' paints the selected row light blue and then loads that row into the editors.
    ''' </summary>
    Sub ClickedOnList()
        Dim l As ListViewItem
        Dim i As Integer

        If lstComponents.Items.Count = 0 Then Exit Sub

        For i = 0 To lstComponents.Items.Count - 1
            l = lstComponents.Items(i)
            l.BackColor = lstComponents.BackColor
            l.ForeColor = lstComponents.ForeColor
            l.SubItems(0).BackColor = lstComponents.BackColor
            l.SubItems(0).ForeColor = lstComponents.ForeColor
            l.SubItems(1).BackColor = lstComponents.BackColor
            l.SubItems(1).ForeColor = lstComponents.ForeColor
            l.SubItems(2).BackColor = lstComponents.BackColor
            l.SubItems(2).ForeColor = lstComponents.ForeColor
            l.SubItems(3).BackColor = lstComponents.BackColor
            l.SubItems(3).ForeColor = lstComponents.ForeColor
        Next i

        If lstComponents.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        l = lstComponents.SelectedItems(0)
        l.BackColor = Color.LightBlue
        l.ForeColor = Color.Black
        l.SubItems(0).BackColor = Color.LightBlue
        l.SubItems(0).ForeColor = Color.Black
        l.SubItems(1).BackColor = Color.LightBlue
        l.SubItems(1).ForeColor = Color.Black
        l.SubItems(2).BackColor = Color.LightBlue
        l.SubItems(2).ForeColor = Color.Black
        l.SubItems(3).BackColor = Color.LightBlue
        l.SubItems(3).ForeColor = Color.Black

        UpdateCurrent()

    End Sub

    ''' <summary>
    ''' Looks up the component by the selected row's index, so it depends on rows and theComponents
    ''' staying aligned.
    ''' </summary>
    Sub UpdateCurrent()
        Dim a As clsCentroDriverComponent

        If lstComponents.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        a = theComponents.Item(lstComponents.SelectedItems(0).Index)
        txtName.Text = a.Name
        cboType.SelectedIndex = a.Type
        If ShowHDLDeviceID Then
            ' Reverses the packing: 785 sets device 17 and subnet 3.
            numHDLDeviceID.Value = a.NodeID And 255
            numNodeID.Value = a.NodeID >> 8
        Else
            numNodeID.Value = a.NodeID
        End If
        numValueID.Value = a.ValueID
    End Sub

    ''' <summary>
    ''' Appends a new component built from the editors, both to theComponents and as the last row,
    ''' which keeps the indexes aligned.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim l As ListViewItem
        Dim a As clsCentroDriverComponent

        ' The add is refused only when both IDs are zero; either one alone may be zero.
        If numNodeID.Value = 0 And numValueID.Value = 0 Then
            MessageBox.Show("Invalid " & NodeIDText & " and " & ValueIDText & " values", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        a = New clsCentroDriverComponent
        FillInComponentFields(a)
        theComponents.Add(a)

        l = lstComponents.Items.Add((lstComponents.Items.Count - 1).ToString, a.Name, "")
        l.SubItems.Add(New ListViewItem.ListViewSubItem)
        l.SubItems.Add(New ListViewItem.ListViewSubItem)
        l.SubItems.Add(New ListViewItem.ListViewSubItem)
        l.SubItems.Add(New ListViewItem.ListViewSubItem)
        UpdateListItem(a, l)
        ' Selecting the new row raises SelectedIndexChanged, which runs ClickedOnList to highlight
        ' it and reload the editors.
        l.Selected = True
        l.EnsureVisible()

    End Sub

    ''' <summary>
    ''' Copies the editor values into an existing object, so a component already in theComponents
    ''' changes in place.
    ''' </summary>
    Sub FillInComponentFields(ByRef a As clsCentroDriverComponent)
        a.Name = txtName.Text
        a.Type = cboType.SelectedIndex
        If ShowHDLDeviceID Then
            ' The Decimal sum is converted with ToInt32, which throws OverflowException if the
            ' packed value exceeds the Int32 range; subnet 3 and device 17 store 785.
            a.NodeID = ToInt32((ToInt64(numNodeID.Value) << 8) + numHDLDeviceID.Value)
        Else
            a.NodeID = ToInt32(numNodeID.Value)
        End If
        a.ValueID = ToInt32(numValueID.Value)
    End Sub

    ''' <summary>
    ''' Overwrites the selected component with the editor values and refreshes only its row; it does
    ''' nothing when no row is selected.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim a As clsCentroDriverComponent

        If numNodeID.Value = 0 And numValueID.Value = 0 Then
            MessageBox.Show("Invalid " & NodeIDText & " and " & ValueIDText & " values", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If lstComponents.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        a = theComponents.Item(lstComponents.SelectedItems(0).Index)
        FillInComponentFields(a)
        UpdateListItem(a, lstComponents.SelectedItems(0))

    End Sub

    ''' <summary>
    ''' Only closes the form; theComponents already holds every change.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only Yes continues; No and Cancel both leave the list untouched.
        If MessageBox.Show("Are you sure you want to permanently remove all components? (warning this operation cannot be undone)", "WARNING", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning) <> System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        theComponents.Clear()
        FillInComponents(0)
    End Sub

    Private Sub lstComponents_BindingContextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstComponents.BindingContextChanged

    End Sub

    Private Sub lstComponents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstComponents.Click
        ClickedOnList()
    End Sub

    ''' <summary>
    ''' Opens the selection dialog that matches the component's type, pre-filled with its current
    ''' assignment, and stores whatever the dialog returns; an empty result later shows as "None".
    ''' </summary>
    Private Sub lstComponents_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstComponents.DoubleClick
        Dim a As clsCentroDriverComponent
        ClickedOnList()
        If lstComponents.Items.Count = 0 Then Exit Sub
        a = theComponents.Item(lstComponents.SelectedItems(0).Index)
        Select Case a.Type
            Case VariableType.Flag
                Dim f As New frmFlagSetup
                ' The project comes from the shared Projects collection keyed by CurrentProjectID.
                f.p = Projects.Item(CurrentProjectID)
                f.FlagSelection = True
                f.SelectedFlag = a.AssignedVariable
                f.DefaultSelection = "None"
                SetFlagWindowDefaults(f)
                f.ShowDialog()
                a.AssignedVariable = f.SelectedFlag
                f.Dispose()
            Case VariableType.Label
                Dim f As New frmLabelSetup
                f.p = Projects.Item(CurrentProjectID)
                f.LabelSelection = True
                f.SelectedLabel = a.AssignedVariable
                f.DefaultSelection = "None"
                SetLabelWindowDefaults(f)
                f.ShowDialog()
                a.AssignedVariable = f.SelectedLabel
                f.Dispose()
            Case VariableType.Number
                Dim f As New frmNumberSetup
                f.p = Projects.Item(CurrentProjectID)
                f.NumberSelection = True
                f.SelectedNumber = a.AssignedVariable
                f.DefaultSelection = "None"
                SetNumberWindowDefaults(f)
                f.ShowDialog()
                a.AssignedVariable = f.SelectedNumber
                f.Dispose()
        End Select
        UpdateListItem(a, lstComponents.SelectedItems(0))
    End Sub

    Private Sub lstComponents_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstComponents.SelectedIndexChanged
        ClickedOnList()
    End Sub

    ''' <summary>
    ''' Removes the selected component and then reselects the row above it. Removing index 2 selects
    ''' index 1, and removing index 0 selects the item that moved into index 0.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If lstComponents.Items.Count = 0 Or lstComponents.SelectedItems.Count = 0 Then
            MessageBox.Show("You must select a component first", rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim i As Integer
        i = lstComponents.SelectedIndices(0) - 1
        If i < 0 Then i = 0
        theComponents.RemoveAt(lstComponents.SelectedIndices(0))
        ' Rebuilds all rows so that the indexes match theComponents again after the removal.
        FillInComponents(i)
    End Sub

End Class
