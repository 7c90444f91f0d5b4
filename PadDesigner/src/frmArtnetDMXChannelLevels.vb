''' <summary>
''' Edits a 512-channel level string held in the public Command field, where each channel takes two
''' characters: a two-digit hex level or "--" for a channel left unset. On first activation the
''' string is unpacked into one list row per channel, showing the level in decimal. The buttons then
''' change rows, either the selected row alone or every ticked row, and selecting a row also ticks
''' it. Saving packs the rows back into Command, drops trailing unset channels and closes the form.
''' </summary>
Public Class frmArtnetDMXChannelLevels
    Public Command As String
    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag keeps the 512 rows from
    ''' being added more than once.
    ''' </summary>
    Dim FirstTime As Boolean = True
    Private Sub frmArtnetDMXChannelLevels_Activated(sender As Object, e As EventArgs) Handles Me.Activated


        If FirstTime Then
            FirstTime = False

            For k As Integer = 1 To 512
                Dim lst1 As New ListViewItem(k.ToString)
                lst1.SubItems.Add(New ListViewItem.ListViewSubItem())
                ' Channel k reads characters 2k-2 and 2k-1; for example "FF--0A" gives channel 1 =
                ' 255, channel 2 "--", channel 3 = 10, and every channel past the string's end
                ' shows "--".
                If Command.Length >= (k * 2) Then
                    If Command.Substring(((k * 2) - 2), 2) = "--" Then
                        lst1.SubItems(1).Text = "--"
                    Else
                        lst1.SubItems(1).Text = Convert.ToInt32((Command.Substring(((k * 2) - 2), 2)), 16).ToString
                    End If
                Else
                    lst1.SubItems(1).Text = "--"
                End If
                lstLevels.Items.Add(lst1)
            Next
        End If
    End Sub

    Private Sub frmArtnetDMXChannelLevels_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click


        ' Only the first selected row is changed, even if more are selected.
        If Me.lstLevels.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select a channel first", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim item As ListViewItem = Me.lstLevels.SelectedItems(0)

        ' The radio choice decides between writing the spinner's level and clearing the channel to
        ' "--".
        If Me.radSetChannelLevel.Checked Then
            item.SubItems(1).Text = numLevel.Value.ToString
        Else
            item.SubItems(1).Text = "--"
        End If



    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        For Each item As ListViewItem In lstLevels.Items
            item.Checked = True
        Next
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        For Each item As ListViewItem In lstLevels.Items
            item.Checked = False
        Next
    End Sub

    Private Sub lstLevels_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles lstLevels.DrawColumnHeader
        ClickedOnList()
    End Sub

    Private Sub lstLevels_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLevels.SelectedIndexChanged
        ClickedOnList()
    End Sub
    ''' <summary>
    ''' Every row is reset to the list's own colours before the selected row is painted, so only one
    ''' row stays highlighted; ticking it also puts it in the set that Button1 changes.
    ''' </summary>
    Public Sub ClickedOnList()

        If lstLevels.Items.Count = 0 Then Exit Sub

        For i As Integer = 0 To lstLevels.Items.Count - 1
            With lstLevels.Items(i)
                .BackColor = lstLevels.BackColor
                .ForeColor = lstLevels.ForeColor
                .SubItems(0).BackColor = lstLevels.BackColor
                .SubItems(0).ForeColor = lstLevels.ForeColor
                .SubItems(1).BackColor = lstLevels.BackColor
                .SubItems(1).ForeColor = lstLevels.ForeColor
            End With
        Next


        If lstLevels.SelectedItems.Count = 0 Then Exit Sub

        With lstLevels.SelectedItems(0)


            .BackColor = Color.LightBlue
            .ForeColor = Color.Black

            .SubItems(0).BackColor = Color.LightBlue
            .SubItems(0).ForeColor = Color.Black

            .SubItems(1).BackColor = Color.LightBlue
            .SubItems(1).ForeColor = Color.Black

            .Checked = True

        End With


    End Sub
    ''' <summary>
    ''' Applies the chosen level or "--" to every ticked row; the warning is shown only after the
    ''' loop, when no row was ticked.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim bSomethingUpdated As Boolean = False

        For Each item As ListViewItem In Me.lstLevels.Items
            If item.Checked Then

                If Me.radSetChannelLevel.Checked Then
                    item.SubItems(1).Text = numLevel.Value.ToString
                Else
                    item.SubItems(1).Text = "--"
                End If

                bSomethingUpdated = True

            End If

        Next

        If bSomethingUpdated = False Then
            MessageBox.Show("Please tick at least one channel first", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click


        Command = ""

        ' Rows are read in list order, so row k yields characters 2k-2 and 2k-1, matching the
        ' layout unpacked on activation.
        For Each item As ListViewItem In Me.lstLevels.Items
            If item.SubItems(1).Text = "--" Then
                Command += "--"
            Else
                Command += CInt(item.SubItems(1).Text).ToString("X2")
            End If
        Next

        ' Trailing unset pairs are stripped: "FF--0A" plus 509 "--" pairs shrinks back to
        ' "FF--0A", and if every channel is unset Command ends up empty.
        While (Command.Length > 0) AndAlso (Command.Substring(Command.Length - 2, 2) = "--")
            Command = Command.Substring(0, Command.Length - 2)
        End While

        Me.Close()

    End Sub
End Class
