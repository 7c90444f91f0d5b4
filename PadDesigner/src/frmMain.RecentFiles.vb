' Partial frmMain code for startup and shutdown chores: it fills the five recent-file buttons from
' the current user's registry, moves resource folders from PROGRAM_DIR into HOME_DIR, loads
' localized entries into the Opus and Nuvo combo boxes, scrolls the project tree while something
' is dragged over it, and ends the application when the form closes. The folder moves and combo
' fills can be run again without harm. The exit button's Me.Close leads into FormClosed, which
' calls Application.Exit.
Imports System.IO

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub treeProjects_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeProjects.BackColorChanged

    End Sub

    Private Sub DragScroll(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeProjects.DragOver
        ' The drag position is converted to tree-client coordinates, and 20-pixel bands at the top
        ' and bottom edges act as scroll zones. With a height of 300, p.Y = 285 gives 305 > 300,
        ' so the message is sent with 1. p.Y = 10 sends it with 0.
        Dim p As Point = treeProjects.PointToClient(Control.MousePosition)
        If p.Y + 20 > treeProjects.Height = True Then
            SendMessage(treeProjects.Handle, 277, 1, 1)
            ' Leaving here keeps a very short tree, where both bands overlap, from getting both
            ' messages in the same DragOver.
            Exit Sub
        End If
        If p.Y < 20 Then
            SendMessage(treeProjects.Handle, 277, 0, 1)
        End If
    End Sub

    Private Sub ButtonItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem13.Click
        ' Closing the form raises FormClosed, which then calls Application.Exit.
        Me.Close()  'Close the program.
    End Sub

    Public Sub LoadUpRecentFiles() 'Load up the recent files with what was saved in the registry

        Dim reg As Microsoft.Win32.RegistryKey
        Dim filename As String

        'Open up the registry key
        reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)

        'The first file
        filename = CType(reg.GetValue("RecentFile1"), String)
        ' A missing value makes filename Nothing, so the label is only the prefix and a space, and
        ' Tooltip and Tag are Nothing. For "C:\Pads\Lobby.pad" the label is the N1 string plus "
        ' Lobby.pad", and Tag keeps the full path.
        btnRecent1.Text = rm.GetString("N1") & " " & Path.GetFileName(filename)
        btnRecent1.Tooltip = filename
        btnRecent1.Tag = filename

        'The second file
        filename = CType(reg.GetValue("RecentFile2"), String)
        btnRecent2.Text = rm.GetString("N2") & " " & Path.GetFileName(filename)
        btnRecent2.Tooltip = filename
        btnRecent2.Tag = filename

        'The third file
        filename = CType(reg.GetValue("RecentFile3"), String)
        btnRecent3.Text = rm.GetString("N3") & " " & Path.GetFileName(filename)
        btnRecent3.Tooltip = filename
        btnRecent3.Tag = filename

        'The fourth file
        filename = CType(reg.GetValue("RecentFile4"), String)
        btnRecent4.Text = rm.GetString("N4") & " " & Path.GetFileName(filename)
        btnRecent4.Tooltip = filename
        btnRecent4.Tag = filename

        'The fifth file
        filename = CType(reg.GetValue("RecentFile5"), String)
        btnRecent5.Text = rm.GetString("N5") & " " & Path.GetFileName(filename)
        btnRecent5.Tooltip = filename
        btnRecent5.Tag = filename

        'Close the registry
        reg.Close()

    End Sub

    Public Sub MoveOldResourceFiles() 'Moves pad files to their new locations

        ' Each move runs only if the old folder exists and the new one does not, so calling again
        ' later does nothing and never overwrites. PROGRAM_DIR and HOME_DIR are joined directly to
        ' folder names, so they must end with a path separator.
        If Directory.Exists(PROGRAM_DIR & "Templates") = True And Directory.Exists(HOME_DIR & "Templates") = False Then Directory.Move(PROGRAM_DIR & "Templates", HOME_DIR & "Templates")

        If Directory.Exists(PROGRAM_DIR & "Images") = True And Directory.Exists(HOME_DIR & "Images") = False Then Directory.Move(PROGRAM_DIR & "Images", HOME_DIR & "Images")

        ' The source and target names differ in case here, and also for logs and the background
        ' images folder.
        If Directory.Exists(PROGRAM_DIR & "sounds") = True And Directory.Exists(HOME_DIR & "Sounds") = False Then Directory.Move(PROGRAM_DIR & "sounds", HOME_DIR & "Sounds")

        If Directory.Exists(PROGRAM_DIR & "Databases") = True And Directory.Exists(HOME_DIR & "Databases") = False Then Directory.Move(PROGRAM_DIR & "Databases", HOME_DIR & "Databases")

        If Directory.Exists(PROGRAM_DIR & "Commands") = True And Directory.Exists(HOME_DIR & "Commands") = False Then Directory.Move(PROGRAM_DIR & "Commands", HOME_DIR & "Commands")

        If Directory.Exists(PROGRAM_DIR & "logs") = True And Directory.Exists(HOME_DIR & "Logs") = False Then Directory.Move(PROGRAM_DIR & "logs", HOME_DIR & "Logs")

        If Directory.Exists(PROGRAM_DIR & "BackgroundImages") = True And Directory.Exists(HOME_DIR & "Background Images") = False Then Directory.Move(PROGRAM_DIR & "BackgroundImages", HOME_DIR & "Background Images")

        'Move image files to subfolders
        If Directory.Exists(HOME_DIR & "Images\Jalnero Standard 1") = True And Directory.Exists(HOME_DIR & "Images\Pro Set 1") = False Then Directory.Move(HOME_DIR & "Images\Jalnero Standard 1", HOME_DIR & "Images\Pro Set 1")
        ' These renames come after the Images move above, so they also apply to folders that were
        ' just moved into HOME_DIR.
        If Directory.Exists(HOME_DIR & "Images\Jalnero Retina 1") = True And Directory.Exists(HOME_DIR & "Images\Pro Set 1 Retina") = False Then Directory.Move(HOME_DIR & "Images\Jalnero Retina 1", HOME_DIR & "Images\Pro Set 1 Retina")

        If Directory.Exists(HOME_DIR & "Images\Jalnero Standard 2") = True And Directory.Exists(HOME_DIR & "Images\Pro Set 2") = False Then Directory.Move(HOME_DIR & "Images\Jalnero Standard 2", HOME_DIR & "Images\Pro Set 2")
        If Directory.Exists(HOME_DIR & "Images\Jalnero Retina 2") = True And Directory.Exists(HOME_DIR & "Images\Pro Set 2 Retina") = False Then Directory.Move(HOME_DIR & "Images\Jalnero Retina 2", HOME_DIR & "Images\Pro Set 2 Retina")

        If Directory.Exists(HOME_DIR & "Images\Set 3") = True And Directory.Exists(HOME_DIR & "Images\Pro Set 3") = False Then Directory.Move(HOME_DIR & "Images\Set 3", HOME_DIR & "Images\Pro Set 3")
        If Directory.Exists(HOME_DIR & "Images\Set 3 Retina") = True And Directory.Exists(HOME_DIR & "Images\Pro Set 3 Retina") = False Then Directory.Move(HOME_DIR & "Images\Set 3 Retina", HOME_DIR & "Images\Pro Set 3 Retina")

        If Directory.Exists(HOME_DIR & "Images\free_graphics_set") = True And Directory.Exists(HOME_DIR & "Images\Free Graphics Set") = False Then Directory.Move(HOME_DIR & "Images\free_graphics_set", HOME_DIR & "Images\Free Graphics Set")
    End Sub


    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Public Sub FillInOpusItems()
        ' Clearing first stops repeated calls from adding the entries again. Setting SelectedIndex
        ' to 0 is valid because three items were just added.
        cboOpusItem.Items.Clear()
        cboOpusItem.Items.Add(rm.GetString("String1024"))
        cboOpusItem.Items.Add(rm.GetString("String1025"))
        cboOpusItem.Items.Add(rm.GetString("String1026"))
        cboOpusItem.SelectedIndex = 0


        ' Volume, Bass and Treble take indexes 0, 1 and 2, so adding an entry earlier in the list
        ' shifts the later indexes.
        cboOpusGaugeItem.Items.Clear()
        cboOpusGaugeItem.Items.Add(rm.GetString("Volume"))
        cboOpusGaugeItem.Items.Add(rm.GetString("Bass"))
        cboOpusGaugeItem.Items.Add(rm.GetString("Treble"))
        cboOpusGaugeItem.SelectedIndex = 0
    End Sub

    Public Sub FillinNuvoCommands()
        'Fills in the nuvo commands
        Dim ctr As Integer


        ' The list is rebuilt from empty each time, with 29 entries (indexes 0 to 28), and no
        ' selection is set.
        cboNuvoCommand.Items.Clear()
        cboNuvoCommand.Items.Add(rm.GetString("String1027"))
        cboNuvoCommand.Items.Add(rm.GetString("String1028"))
        cboNuvoCommand.Items.Add(rm.GetString("String1029"))
        cboNuvoCommand.Items.Add(rm.GetString("String1030"))
        cboNuvoCommand.Items.Add(rm.GetString("String1031"))
        cboNuvoCommand.Items.Add(rm.GetString("String1032"))
        cboNuvoCommand.Items.Add(rm.GetString("String1033"))
        cboNuvoCommand.Items.Add(rm.GetString("String1034"))
        cboNuvoCommand.Items.Add(rm.GetString("String1035"))
        cboNuvoCommand.Items.Add(rm.GetString("Previous")) 'Previous Source
        cboNuvoCommand.Items.Add(rm.GetString("StringNext")) 'Next Source

        ' Indexes 11 to 14 are the String1036 text plus " 1" to " 4". For example, ctr = 3 lands
        ' at index 13.
        For ctr = 1 To 4
            cboNuvoCommand.Items.Add(rm.GetString("String1036") & " " & ctr.ToString)
        Next
        ' Indexes 15 to 24 are the String1037 text plus " 1" to " 10", which puts the four entries
        ' after them at 25 to 28.
        For ctr = 1 To 10
            cboNuvoCommand.Items.Add(rm.GetString("String1037") & " " & ctr.ToString)
        Next

        cboNuvoCommand.Items.Add(rm.GetString("String1038"))
        cboNuvoCommand.Items.Add(rm.GetString("String1039"))
        cboNuvoCommand.Items.Add(rm.GetString("String1040"))
        cboNuvoCommand.Items.Add(rm.GetString("String1041"))
    End Sub

    Private Sub frmMain_AutoSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.AutoSizeChanged

    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


        ' Any exception from Application.Exit is caught and discarded, so the close still
        ' completes.
        Try
            Application.Exit()

        Catch ex As Exception


        End Try
    End Sub

End Class
