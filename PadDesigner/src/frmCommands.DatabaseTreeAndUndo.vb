' Backs the command editor form for the current device: it adds and lists command groups, restores
' the command list from the undo store, and loads IR code databases into a browsable tree. Local
' databases come from the SQLite files in the Databases folder; an online manufacturer list is
' downloaded as JSON and parsed by hand. Load fills the localized captions, and Activated then
' does the one-time layout, builds both trees and selects the first database. Checking the box and
' expanding the splitter stay in sync through their paired change handlers, and window size and
' the database panel state are saved to the registry on close.
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Data.SQLite
Imports System.IO
Imports clsIRDatabase
Imports System.Text

Partial Public Class frmCommands
    Inherits System.Windows.Forms.Form

    'Store command to determine if it has changed

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        ' The new group makes any pending undo of the command list invalid, so it is dropped
        ' first.
        Undo.Clear()
        Dim NewGroup As clsCommandGroup
        Dim NewName As Integer
        NewName = 1
' Picks the lowest free number by restarting the scan whenever a match is found. For example, with
' groups "Commands 1" and "Commands 2", the scan bumps 1 to 2, restarts, bumps 2 to 3, then finds
' no match and uses "Commands 3".
Test:
        For Each NewGroup In Device.CommandGroups
            If NewGroup.Name = rm.GetString("Commands") & " " & NewName.ToString Then
                NewName = NewName + 1
                GoTo Test
            End If
        Next
        NewGroup = New clsCommandGroup
        NewGroup.Name = rm.GetString("Commands") & " " & NewName.ToString
        Device.CommandGroups.Add(NewGroup)
        Dim TN As TreeNode
        ' The group becomes a top-level node with image 0, the image that treeCommand_AfterCheck
        ' uses to tell groups from commands. It is selected and opened for editing so the user can
        ' rename it at once.
        TN = treeCommand.Nodes.Add(NewGroup.Name)
        TN.ImageIndex = 0
        TN.SelectedImageIndex = 0
        TN.EnsureVisible()
        treeCommand.SelectedNode = TN
        TN.BeginEdit()

    End Sub

    ''' <summary>
    ''' Fills cboManufacturer with display names and GCDB_Manufacturers with the matching keys. Both
    ''' lists are added to pairwise in the same order, so a combo box index selects the key at the
    ''' same position.
    ''' </summary>
    Public Sub RetrieveGCDatabaseManufacturers()


        radOnlineDatabase.Text = rm.GetString("String901")
        Me.Refresh()

        cboManufacturer.Items.Clear()
        GCDB_Manufacturers.Clear()

        Dim start, continue_to As Integer
        Dim response As String

        Dim wc As New System.Net.WebClient

        '#########################
        ' Download manufacturer list in JSON format
        ' e.g.
        ' [{"Key":"Default","Manufacturer":"Default"},{"Key":"SeaSonic","Manufacturer":"13AND"}
        response = ""
        ' Any download failure is swallowed and leaves response empty, which the check below
        ' reports as a failed connection.
        Try
            response = wc.DownloadString("http://irdatabase.globalcache.com/api/v1/YOUR_API_KEY/Manufacturers")
            wc.Dispose()
        Catch ex As Exception

        End Try

        wc.Dispose()

        If response = "" Then
            radOnlineDatabase.Text = rm.GetString("String902")
            radOnlineDatabase.ForeColor = Color.DarkRed
            Exit Sub
        End If


        '#########################
        ' Extract codes from response
        start = response.IndexOf("""Key"":", 0)
        ' A plain string scan rather than a JSON parser, so the order Key then Manufacturer inside
        ' each object is relied on. For {"Key":"SeaSonic","Manufacturer":"13AND"}, the key
        ' SeaSonic goes to GCDB_Manufacturers and 13AND is the name shown in the list.
        Do While start > 0
            ' The value starts after the first quote that follows the 6 characters of "Key":,
            ' with or without a space after the colon.
            start = response.IndexOf("""", start + 6) + 1
            ' Ends at the next quote, so a value containing an escaped quote would be cut short.
            continue_to = response.IndexOf("""", start)
            GCDB_Manufacturers.Add(response.Substring(start, continue_to - start))

            start = response.IndexOf("""Manufacturer"":", continue_to)
            ' The same rule applies to the 15 characters of "Manufacturer":.
            start = response.IndexOf("""", start + 15) + 1
            continue_to = response.IndexOf("""", start)
            cboManufacturer.Items.Add(response.Substring(start, continue_to - start))

            ' The loop ends when IndexOf returns -1 because no further Key entry remains.
            start = response.IndexOf("""Key"":", continue_to)
        Loop

        radOnlineDatabase.Text = rm.GetString("String903")
        radOnlineDatabase.ForeColor = Color.DarkGreen
        cboManufacturer.Focus()

    End Sub

    Private Sub frmCommands_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Activated fires every time the form regains focus; the FirstTime flag limits this setup
        ' to the first activation.
        If FirstTime = False Then Exit Sub
        FirstTime = False
        ' Places Button6, Button13 and Button7 in a row, each starting where the one before it
        ' ends, to the right of Button12.
        Button6.Left = Button12.Left + Button12.Width
        Button13.Left = Button6.Left + Button6.Width
        Button7.Left = Button13.Left + Button13.Width

        If Device.DeviceType = DeviceTypes.JalneRo_Processor Or Device.DeviceType = DeviceTypes.JalneRo_CentroC Then
            'Disable add new command group button for these devices
            Button3.Visible = False
        End If

        lblDevice.Text = Device.Name

        If Device.DeviceType = DeviceTypes.RedEye_Unit Then
            Button13.Visible = True
        End If

        If chkShowIRDatabase.Checked = False Then
            ExpandableSplitter1.Expanded = False
        End If

        RefreshCommandList()
        txtName.Focus()

        OpenFileDialog1.InitialDirectory = Default_Dir
        SaveFileDialog1.InitialDirectory = Default_Dir

        ' Builds the tree with no filter. If no database file exists the status text is left as it
        ' is.
        RefreshIRDatabase("")
        If treeDatabase.Nodes.Count = 0 Then Exit Sub
        treeDatabase.SelectedNode = treeDatabase.Nodes(0)
        radDatabase.ForeColor = Color.DarkGreen
        radDatabase.Text = rm.GetString("String904")

    End Sub

    Private Sub frmCommands_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim RigKey As RegistryKey
        RigKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)
        ' Width and height are saved only when not maximized, so the stored restore size is not
        ' overwritten by the maximized size.
        If Me.WindowState = FormWindowState.Maximized Then
            RigKey.SetValue("CommandWindowMaximised", True.ToString)
        Else
            RigKey.SetValue("CommandWindowMaximised", False.ToString)
            RigKey.SetValue("CommandWindowWidth", Me.Width.ToString)
            RigKey.SetValue("CommandWindowHeight", Me.Height.ToString)
        End If
        RigKey.SetValue("CommandWindowShowDatabase", chkShowIRDatabase.Checked.ToString)
        RigKey.Close()

        Undo.Clear()

    End Sub

    Public Sub PerformUndo()

        'Check to see if there is anything to undo.  
        Dim DoUndo As Boolean = True
        ' Undo is allowed only when something is stored and it was stored as a command list
        ' snapshot.
        If Undo.UndoObject Is Nothing Then DoUndo = False

        If Undo.UndoType <> UndoTypes.CommandList Then DoUndo = False
        If DoUndo = False Then
            MessageBox.Show(rm.GetString("String905"), rm.GetString("StringERROR"))
            Exit Sub
        End If

        'Create array for string output
        Dim message(6) As String

        message(0) = rm.GetString("String906")
        message(1) = " "
        message(2) = Undo.UndoDescription
        message(3) = " "
        message(4) = rm.GetString("String906a")
        message(5) = " "
        ' The time is formatted on a 12-hour clock without AM/PM.
        message(6) = Undo.UndoDateTime.ToString("hh:mm")

        If MessageBox.Show(String.Concat(message), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Dim FromArray As ArrayList = Undo.UndoObject
            ' Restores a clone of the saved ArrayList rather than the stored list itself. The
            ' store is then cleared, so only one level of undo exists.
            Device.Commands = FromArray.Clone
            RefreshCommandList()

            Undo.Clear()
        End If


    End Sub

    Private Sub frmCommands_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If

        ' KeyData must match exactly, so Ctrl+Shift+A and similar combinations do not trigger
        ' these shortcuts.
        If e.KeyData = (Keys.A Or Keys.Control) Then
            Button4.PerformClick()
        End If

        If e.KeyData = (Keys.U Or Keys.Control) Then
            cmdUpdateCommand.PerformClick()
        End If

        If e.KeyData = (Keys.Z Or Keys.Control) Then
            PerformUndo()
        End If

    End Sub

    Private Sub treeCommand_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeCommand.AfterCheck

        ' Only group nodes (image 0) pass their check state down to their children. The child
        ' nodes raise this event too, but exit here because commands use image 1.
        If e.Node.ImageIndex <> 0 Then Exit Sub

        Dim TN As TreeNode
        For Each TN In e.Node.Nodes
            TN.Checked = e.Node.Checked
        Next

    End Sub

    Private Sub DragScroll(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeCommand.DragOver


        Dim p As Point
        p = treeCommand.PointToClient(Cursor.Position)
        ' During a drag the tree is scrolled when the cursor is within 20 pixels of the bottom or
        ' top edge. The same message is sent with 1 as the third argument near the bottom and 0
        ' near the top.
        If p.Y + 20 > treeCommand.Height Then
            SendMessage(treeCommand.Handle, 277, 1, 1)
        ElseIf p.Y < 20 Then
            SendMessage(treeCommand.Handle, 277, 0, 1)
        End If

    End Sub

    Public Sub RefreshIRDatabase(ByVal searchText As String)

        ' Creates the Databases folder when it is missing, so the listing below always has a
        ' directory to read.
        If Directory.Exists(HOME_DIR & "Databases\") = False Then
            Directory.CreateDirectory(HOME_DIR & "Databases\")
        End If

        Dim DBFiles As New DirectoryInfo(HOME_DIR & "Databases\")
        Dim TheDBs As FileInfo() = DBFiles.GetFiles("*.db")
        Dim DBFile As FileInfo
        For Each DBFile In TheDBs
            ' Each .db file is loaded on its own, so one failing file shows a message and the loop
            ' moves on to the next.
            Try
                AddDatabaseToTree(searchText, DBFile.Name)
            Catch ex As Exception
                MessageBox.Show(rm.GetString("String907") & " " & DBFile.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Adds one database file as a four-level tree: brands, device types, code sets and codes. Tags
    ''' mark the level: "D" plus the file name for the database, "M" for a brand, "D" for a device
    ''' type, "S" for a code set, and "C" plus the CodeID for a code. The database node is added
    ''' before the file is opened, so it stays in the tree even if a query later fails.
    ''' </summary>
    Public Sub AddDatabaseToTree(ByVal searchText As String, ByVal theDB As String)

        Dim DatabaseNode, BrandNode, DeviceTypeNode, tempNode, SetOfCodesNode As TreeNode

        DatabaseNode = treeDatabase.Nodes.Add(theDB)
        DatabaseNode.Tag = "D" & theDB
        DatabaseNode.ImageIndex = 0
        DatabaseNode.SelectedImageIndex = 0

        DeviceTypeNode = New TreeNode
        Dim conn As New SQLiteConnection("Data Source=" & HOME_DIR & "Databases\" & theDB)
        Dim cmd1 As New SQLiteCommand("SELECT * FROM M_Brands ORDER BY [BrandName]", conn)
        conn.Open()

        Dim cmd4 As New SQLiteCommand
        cmd4.Connection = conn

        Dim cmd2 As New SQLiteCommand
        cmd2.Connection = conn
        Dim cmd3 As New SQLiteCommand
        cmd3.Connection = conn
        Try

        Dim addNode As Boolean

        'Add all of the brands to the treeview
        addNode = True

        Using DR2 As SQLiteDataReader = cmd1.ExecuteReader
        Do While DR2.Read
            ' Lets the UI handle pending messages between brands while a large database loads.
            Application.DoEvents()

            BrandNode = DatabaseNode.Nodes.Add(DR2.GetString(1))
            BrandNode.Tag = "M"
            BrandNode.ImageIndex = 0
            BrandNode.SelectedImageIndex = 0

            cmd4.CommandText = "SELECT DISTINCT M_SetOfCodes.SetOfCodesID,M_SetOfCodes.ModelName,M_DeviceTypes.TypeName,M_SetOfCodes.ControlType FROM M_DeviceTypes INNER JOIN M_SetOfCodes ON M_DeviceTypes.TypeID = M_SetOfCodes.TypeID WHERE M_SetOfCodes.[BrandID] = @BrandID ORDER BY [TypeName],[ModelName]"
            cmd4.Parameters.Clear()
            cmd4.Parameters.AddWithValue("@BrandID", DR2.GetValue(0))

            Using DR4b As SQLiteDataReader = cmd4.ExecuteReader()
            Dim lastTypeName As String = ""
            Dim deviceImage As Integer = 2
            Do While DR4b.Read
                ' A new device type node is started only when TypeName changes. This relies on the
                ' query's ORDER BY TypeName to keep each type's code sets together.
                If lastTypeName <> DR4b.GetString(2) Then
                    DeviceTypeNode = BrandNode.Nodes.Add(DR4b.GetString(2))
                    DeviceTypeNode.Tag = "D"
                    DeviceTypeNode.ImageIndex = 0
                    DeviceTypeNode.SelectedImageIndex = 0
                    lastTypeName = DR4b.GetString(2)
                End If
                deviceImage = 2
                ' Codes whose ControlType is "RS" get image 3 and all others get image 2, so the
                ' two control types are told apart in the tree.
                If DR4b.GetString(3) = "RS" Then
                    deviceImage = 3
                End If
                'Get all of the codesets for the devices
                SetOfCodesNode = DeviceTypeNode.Nodes.Add(DR4b.GetString(1))
                SetOfCodesNode.Tag = "S"
                SetOfCodesNode.ImageIndex = 0
                SetOfCodesNode.SelectedImageIndex = 0
                'Get all of the codes for the set of codes
                cmd3.CommandText = "SELECT M_CodeLink.[FunctionName],M_CodeLink.[CodeID] FROM M_CodeLink WHERE [SetOfCodesID] = @SetOfCodesID"
                cmd3.Parameters.Clear()
                cmd3.Parameters.AddWithValue("@SetOfCodesID", DR4b.GetValue(0))
                Using DR3 As SQLiteDataReader = cmd3.ExecuteReader
                ' Adds one leaf per function name. The CodeID is kept in the tag for later lookup.
                While DR3.Read
                    addNode = True
                    If addNode = True Then
                        tempNode = SetOfCodesNode.Nodes.Add(DR3.GetString(0))
                        tempNode.Tag = "C" & DR3.GetValue(1).ToString
                        tempNode.ImageIndex = deviceImage
                        tempNode.SelectedImageIndex = deviceImage
                    End If
                End While
                DR3.Close()
                End Using
            Loop
            DR4b.Close()
            End Using
        Loop
        DR2.Close()
        End Using
        Finally
            cmd1.Dispose()
            cmd2.Dispose()
            cmd3.Dispose()
            cmd4.Dispose()
            conn.Close()
        End Try

    End Sub

    Public Sub SetFormLanguage()

        Me.Text = rm.GetString("String298")
        Label5.Text = rm.GetString("String298")
        chkShowIRDatabase.Text = rm.GetString("String857")
        Button12.Text = rm.GetString("String822")
        ToolTip1.SetToolTip(Button12, rm.GetString("String858"))

        Button6.Text = rm.GetString("String859")
        ToolTip1.SetToolTip(Button6, rm.GetString("String860"))

        Button13.Text = rm.GetString("String861")
        ToolTip1.SetToolTip(Button13, rm.GetString("String862"))

        Button7.Text = rm.GetString("String863")
        Label9.Text = rm.GetString("String864")
        Label11.Text = rm.GetString("String865")
        Label10.Text = rm.GetString("String866")
        Label12.Text = rm.GetString("String867")
        Label16.Text = rm.GetString("String868")
        Label13.Text = rm.GetString("String869")
        radDatabase.Text = rm.GetString("String870")
        radOnlineDatabase.Text = rm.GetString("String871")
        btnConnect.Text = rm.GetString("String872")
        lblManufacturer.Text = rm.GetString("String873")
        lblDeviceType.Text = rm.GetString("String874")
        lblCodeset.Text = rm.GetString("String875")
        lblCode.Text = rm.GetString("String876")
        ToolTip1.SetToolTip(btnCodesetHelp, rm.GetString("String877"))
        Button14.Text = rm.GetString("String878")
        btnImport.Text = rm.GetString("Import")

        Label8.Text = rm.GetString("String879")
        Label6.Text = rm.GetString("String880")
        Label14.Text = rm.GetString("String881")
        Label7.Text = rm.GetString("String882")
        Label3.Text = rm.GetString("String883")
        Label4.Text = rm.GetString("String884")
        Label15.Text = rm.GetString("String885")
        cmdUpdateCommand.Text = rm.GetString("Update")
        ToolTip1.SetToolTip(cmdUpdateCommand, rm.GetString("String886"))

        Button4.Text = rm.GetString("Add")
        ToolTip1.SetToolTip(Button4, rm.GetString("String887"))

        Button5.Text = rm.GetString("String889")
        ToolTip1.SetToolTip(Button5, rm.GetString("String888"))

        btnTestCommand.Text = rm.GetString("String890")
        ToolTip1.SetToolTip(btnTestCommand, rm.GetString("String891"))

        Label1.Text = rm.GetString("String892")

        Button10.Text = rm.GetString("String893")
        Button11.Text = rm.GetString("String894")
        Button3.Text = rm.GetString("String44")
        Button1.Text = rm.GetString("Remove")
        Button2.Text = rm.GetString("String895")
        ToolTip1.SetToolTip(Button2, rm.GetString("String896"))

        Button9.Text = rm.GetString("String828")
        ToolTip1.SetToolTip(Button9, rm.GetString("String897"))

        ' The target emitter list is cleared and refilled with three localized entries each time,
        ' so any selection must be made after this call.
        cboTargetEmitter.Items.Clear()
        cboTargetEmitter.Items.Add(rm.GetString("String898"))
        cboTargetEmitter.Items.Add(rm.GetString("String899"))
        cboTargetEmitter.Items.Add(rm.GetString("String900"))

    End Sub

    Private Sub frmCommands_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Clears the undo store so a snapshot from an earlier session of the form cannot be
        ' applied to this device.
        Undo.Clear()
        SetFormLanguage()
        ' Set only after SetFormLanguage has filled the list; the list is empty before that call.
        cboTargetEmitter.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Rebuilds the command tree from the device model. Each group becomes a top-level node (image
    ''' 0), and each command is attached under the group whose name equals its Group string (image
    ''' 1). Commands whose group name matches no group are not shown.
    ''' </summary>
    Public Sub RefreshCommandList()

        treeCommand.Nodes.Clear()

        Dim SelNode As TreeNode = Nothing
        Dim Cmd As clsCommand
        Dim Com As clsCommandGroup

        For Each Com In Device.CommandGroups
            'Add Command Group
            Dim TN As TreeNode
            TN = treeCommand.Nodes.Add(Com.Name)
            TN.ImageIndex = 0
            TN.SelectedImageIndex = 0
            'Set Default Group
            If CurrentGroup = "" Then
                CurrentGroup = Com.Name
            End If
            'Add Commands to Group
            For Each Cmd In Device.Commands
                If Cmd.Group = Com.Name Then
                    Dim SubTN As TreeNode = TN.Nodes.Add(Cmd.Name)
                    SubTN.ImageIndex = 1
                    SubTN.SelectedImageIndex = 1
                End If
            Next

            ' A lone group is expanded fully; with several groups they stay collapsed.
            If Device.CommandGroups.Count = 1 Then
                TN.ExpandAll()
            End If

        Next

        treeCommand.SelectedNode = treeCommand.Nodes(0)

        ' Clears the remembered command selection, because the old nodes were discarded by the
        ' rebuild.
        SelectedCommand = ""
        treeCommand.Focus()

    End Sub

    Private Sub chkShowIRDatabase_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowIRDatabase.CheckedChanged

        ' The checkbox and the splitter each update the other. The exchange stops once both agree,
        ' because CheckedChanged fires only when the value actually changes.
        If chkShowIRDatabase.Checked = True Then
            ExpandableSplitter1.Expanded = True
        Else
            ExpandableSplitter1.Expanded = False
        End If

    End Sub

    Private Sub ExpandableSplitter1_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandableSplitter1.ExpandedChanged
        If ExpandableSplitter1.Expanded Then
            chkShowIRDatabase.Checked = True
        Else
            chkShowIRDatabase.Checked = False
        End If
    End Sub

End Class
