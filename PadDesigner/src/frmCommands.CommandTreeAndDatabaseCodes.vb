#Region " Startup "

Imports DevComponents.DotNetBar, System.Windows.Forms, System.Drawing.SystemIcons, System.IO, System.Runtime.Serialization.Formatters.Binary, System.IO.StreamReader, IRDB = clsIRDatabase.clsIRDatabase, System.Data.SQLite, System.IO.File, System.Security.AccessControl, DevComponents.Tree

#End Region

Partial Public Class frmCommands
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

#Region " Treeview "

    ''' <summary>
    ''' Validates a rename in the command tree and, for a group header, applies it to the device
    ''' model. The checks run in order: reject empty or unchanged labels, protect fixed port names
    ''' on the two listed device types, reject "NONE" in any case, and reject a name another group
    ''' already has. Only then does it rename the clsCommandGroup and move the commands. Setting
    ''' CancelEdit restores the old node text; otherwise the tree keeps the new label.
    ''' </summary>
    Private Sub treeCommand_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeCommand.AfterLabelEdit
        ' A Nothing label, which the tree reports when editing ends without a change, equals "" in
        ' Visual Basic and is cancelled here.
        If e.Label = "" Then
            e.CancelEdit = True
            Exit Sub
        End If

        'Check for No Change
        If e.Label = e.Node.Text Then
            e.CancelEdit = True
            Exit Sub
        End If

        'Don't allow renaming of Relays, COM Ports and IR Ports
        If Device.DeviceType = DeviceTypes.JalneRo_Processor Or Device.DeviceType = DeviceTypes.JalneRo_CentroC Then
            ' On these devices the "Relays" node keeps its name, and port nodes keep their fixed
            ' prefix. The first 11 characters of an "IR Port " node (its 8-character prefix plus 3
            ' more) or the first 12 of a "COM Port " node must appear unchanged at the start of
            ' the new label, so only the text after them may change.
            If e.Node.Text = "Relays" Then
                e.CancelEdit = True
                Exit Sub
            End If
            If e.Node.Text.Length >= 11 Then
                If e.Node.Text.Substring(0, 8) = "IR Port " Then
                    If e.Label.Length < 11 Then
                        e.CancelEdit = True
                        Exit Sub
                    End If
                    If e.Label.Substring(0, 11) <> e.Node.Text.Substring(0, 11) Then
                        e.CancelEdit = True
                        Exit Sub
                    End If
                End If
                If e.Node.Text.Substring(0, 9) = "COM Port " Then
                    If e.Label.Length < 12 Then
                        e.CancelEdit = True
                        Exit Sub
                    End If
                    If e.Label.Substring(0, 12) <> e.Node.Text.Substring(0, 12) Then
                        e.CancelEdit = True
                        Exit Sub
                    End If
                End If
            End If
        End If

        'Don't Allow "None" Text
        If e.Label.ToUpper = "NONE" Then
            MessageBox.Show(rm.GetString("String644"), rm.GetString("StringERROR"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            e.CancelEdit = True
            Exit Sub
        End If

        Dim TheString As String = e.Label

        ' ImageIndex 0 marks a group header; a label on any other node would pass the checks above
        ' without touching Device.
        If e.Node.ImageIndex = 0 Then 'This is a Group Header

            For Each ACG As clsCommandGroup In Device.CommandGroups
                If ACG.Name = TheString Then
                    MessageBox.Show(rm.GetString("String674"), rm.GetString("StringERROR"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    e.CancelEdit = True
                    Exit Sub
                End If
            Next

            ' CurrentGroup follows the rename, so the confirmation messages of the imports below
            ' show the new name.
            CurrentGroup = TheString
            Dim TheType As String = e.Node.Text 'Get the old name so we can match it up
            For Each ACG As clsCommandGroup In Device.CommandGroups
                If ACG.Name = TheType Then
                    ACG.Name = TheString
                    Exit For
                End If
            Next
            ' Commands refer to their group by name, so each one holding the old name is moved;
            ' otherwise it would stay attached to the old name.
            For Each Cmd As clsCommand In Device.Commands
                If Cmd.Group = TheType Then Cmd.Group = TheString
            Next
        End If

    End Sub


    ''' <summary>
    ''' Completes the move of a command node into a group. The destination is the tree's
    ''' SelectedNode, which DragOver sets to the group under the cursor, so this relies on DragOver
    ''' having run during the same drag. Only the first command whose Name equals the dragged node's
    ''' text is regrouped; if none matches, neither the model nor the tree changes.
    ''' </summary>
    Private Sub treeCommand_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeCommand.DragDrop
        '---check that the Control is carrying MyTreeNode data---
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = False Then Exit Sub
        'Get TreeView
        Dim treeView1 As TreeView = CType(sender, TreeView)
        '---get the MyTreeNode object returned---
        Dim DestinationNode As TreeNode

        Dim theNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode) 'Node being dragged

        DestinationNode = treeView1.SelectedNode

        If DestinationNode.ImageIndex = 0 Then 'Dragged Under a Group Folder
            For Each Cmd As clsCommand In Device.Commands
                If Cmd.Name = theNode.Text Then
                    Cmd.Group = DestinationNode.Text
                    theNode.Remove()
                    ' The node is detached before it is added, because a TreeNode can belong to
                    ' only one parent collection at a time.
                    DestinationNode.Nodes.Add(theNode)

                    DestinationNode.Expand()
                    theNode.EnsureVisible()
                    treeCommand.SelectedNode = theNode
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only nodes whose selected image is 0, the group headers, may enter label editing; all others
    ''' are cancelled before the editor opens, so AfterLabelEdit mostly sees group renames.
    ''' </summary>
    Private Sub treeCommand_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeCommand.BeforeLabelEdit
        If e.Node.SelectedImageIndex <> 0 Then
            e.CancelEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Gives drag feedback. DragEventArgs X and Y are screen coordinates, so they are converted to
    ''' client coordinates before finding the node underneath. Over a group header the drop is
    ''' allowed and that header is selected, which DragDrop later reads as the destination; anywhere
    ''' else the drop is refused.
    ''' </summary>
    Private Sub treeCommand_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeCommand.DragOver
        '---check that the Control is carrying MyTreeNode data---
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = False Then Exit Sub
        'Get TreeView
        Dim treeView1 As TreeView = CType(sender, TreeView)
        '---get the MyTreeNode object returned---
        Dim DestinationNode As TreeNode
        Dim EnteredNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode) ' Entered Node.
        Dim p As System.Drawing.Point = CType(sender, System.Windows.Forms.TreeView).PointToClient(New System.Drawing.Point(e.X, e.Y))
        DestinationNode = treeView1.GetNodeAt(p)
        If DestinationNode IsNot Nothing Then 'Check if DestinationNode is nothing.
            If DestinationNode.ImageIndex = 0 Then 'Dragged Into a Group Folder
                treeView1.SelectedNode = DestinationNode
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None ' The Destinationnode is nothing - So turn the drag effects off.
        End If
    End Sub

    ''' <summary>
    ''' Only command nodes start a drag; group headers (ImageIndex 0) cannot be dragged.
    ''' </summary>
    Private Sub treeCommand_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeCommand.ItemDrag
        Dim theNode As TreeNode = CType(e.Item, TreeNode)
        If theNode.ImageIndex <> 0 Then Me.DoDragDrop(e.Item, DragDropEffects.Copy)
    End Sub

#End Region

#Region " Import From Textbox "

    ''' <summary>
    ''' Converts the code typed in txtData in place, after clearing Undo. ReturnConvertedIRCode gets
    ''' the repeat count, the emitter index, the port and a "module:port" text; for example, module
    ''' 2 and port 3 give "2:3". Any exception is swallowed and leaves ReturnedValue empty. On
    ''' success txtData is replaced; otherwise it stays as typed and an error is shown.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Undo.Clear()

        If txtData.Text = "" Then
            MessageBox.Show(rm.GetString("String942"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
            Exit Sub
        End If

        If MessageBox.Show(rm.GetString("String943"), rm.GetString("OK"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim Importer As New clsIRDatabase.clsConverter
        Dim ReturnedValue As String = ""

        ' First Try as HEX IR code.
        Try
            ReturnedValue = Importer.ReturnConvertedIRCode(txtData.Text, numImportRepeat.Value, cboTargetEmitter.SelectedIndex, numImportPort.Value.ToString, numImportModule.Value.ToString & ":" & numImportPort.Value.ToString)
        Catch ex As Exception

        End Try
        ' Then try as sendir IR Code.
        If DEBUG_VERSION Then
            ' In debug builds, answering Yes overrides the first result with the alternative path,
            ' which turns "sendir" text into the raw form before the final conversion.
            If MessageBox.Show("jalnero?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                If txtData.Text.Substring(0, 6) = "sendir" Then
                    txtData.Text = Importer.ConvertGlobalCacheToProntoRaw(txtData.Text, 1)
                End If
                ReturnedValue = Importer.ConvertProntoRawToJalneRoIRFormat(txtData.Text, 1, numImportRepeat.Value)
            End If
        End If

        If ReturnedValue <> "" Then
            txtData.Text = ReturnedValue
        Else
            MessageBox.Show(rm.GetString("String944"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
        End If
    End Sub

#End Region

#Region " Import From Prontodatabase "

    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Turns a stored serial command into its escaped form. Type 1 is text and Type 0 is hex; an
    ''' empty command or any other Type is returned unchanged.
    ''' </summary>
    Function FormatRS232Command(ByVal cmd As String, ByVal Type As Object)
        If Type Is Nothing Then Return cmd
        If cmd.Length = 0 Then Return cmd
        If CInt(Type) = 1 Then ' Text
            ' Backslash pairs are replaced first so that an escaped backslash is not read as the
            ' start of another escape: the text a\\rb becomes a\x5Crb, not a backslash followed by
            ' \x0D.
            cmd = cmd.Replace("\\", "\x5C")
            cmd = cmd.Replace("\r", "\x0D")
            cmd = cmd.Replace("\n", "\x0A")
            cmd = cmd.Replace("\e", "\x1B")
            cmd = cmd.Replace("\t", "\x09")
            Return cmd
        ElseIf CInt(Type) = 0 Then ' Hex
            ' A one-digit final byte gets a leading zero before spaces become \x separators: "0D
            ' 0A 5" becomes "0D 0A 05" and then "\x0D\x0A\x05". Only the last byte is padded.
            If cmd.Length = 1 OrElse cmd.Substring(cmd.Length - 2, 1) = " " Then cmd = cmd.Insert(cmd.Length - 1, "0")

            cmd = "\x" & cmd.Replace(" ", "\x")
            Return cmd
        End If
        Return cmd
    End Function

    ''' <summary>
    ''' Looks up one code in the SQLite file HOME_DIR\Databases\theDB and returns it formatted: as
    ''' serial text through FormatRS232Command when RS232 is True, or as converted IR code
    ''' otherwise. A CodeID that parses as Long is bound as a number so it matches integer keys;
    ''' anything else is bound as text. When several rows match only the last is kept, and no match
    ''' returns "".
    ''' </summary>
    Function GetDatabaseCommand(ByVal theDB As String, ByVal theCodeID As String, ByVal RS232 As Boolean) As String

        Dim con As New SQLiteConnection("Data Source=" & HOME_DIR & "Databases\" & theDB)
        Dim cmd As New SQLiteCommand("SELECT IRCode,SerialCode,SerialCodeType FROM M_Codes WHERE [CodeID] = @CodeID", con)
        Dim CodeIDNumber As Long
        If Long.TryParse(theCodeID, CodeIDNumber) Then
            cmd.Parameters.AddWithValue("@CodeID", CodeIDNumber)
        Else
            cmd.Parameters.AddWithValue("@CodeID", theCodeID)
        End If
        con.Open()
        Dim dr As SQLiteDataReader = Nothing

        Dim ReturnedValue As String = ""

        Try
        dr = cmd.ExecuteReader()
        Dim Importer As New clsIRDatabase.clsConverter

        While dr.Read()
            If RS232 Then 'Check if RS232 or IR
                ReturnedValue = FormatRS232Command(dr.GetString(1), dr.GetValue(2))
            Else
                ReturnedValue = Importer.ReturnConvertedIRCode(dr.GetString(0), numImportRepeat.Value, cboTargetEmitter.SelectedIndex, numImportPort.Value.ToString, numImportModule.Value.ToString & ":" & numImportPort.Value.ToString)
            End If
        End While

        Finally
            ' Runs whether reading succeeds or throws, so once the connection has opened, the
            ' reader and connection are closed on every path.
            If dr IsNot Nothing Then dr.Close()
            con.Close()
        End Try
        Return ReturnedValue
    End Function

    ''' <summary>
    ''' Shows the code for a selected database node in txtData. Node tags start with a type letter
    ''' that Substring(1) removes. Only "C" code nodes are handled, and their database is tagged on
    ''' the ancestor four levels up; ImageIndex 3 marks a serial code.
    ''' </summary>
    Private Sub treeDatabase_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeDatabase.AfterSelect
        Dim DBConnection As String = e.Node.Tag.ToString
        If DBConnection.Substring(0, 1) <> "C" Then Exit Sub
        DBConnection = e.Node.Parent.Parent.Parent.Parent.Tag.ToString
        Dim DBCode As String = e.Node.Tag
        Dim RS232 As Boolean = False
        If e.Node.ImageIndex = 3 Then RS232 = True

        DBConnection = GetDatabaseCommand(DBConnection.Substring(1), DBCode.Substring(1), RS232)
        ' Results longer than 4 characters that begin with EECF, in upper or lower case, are
        ' replaced by a placeholder text instead of being shown.
        If DBConnection.Length > 4 Then If DBConnection.Substring(0, 4) = "EECF" Or DBConnection.Substring(0, 4) = "eecf" Then DBConnection = "*** ENCRYPTED DATABASE CODE ***"

        txtData.Text = DBConnection
    End Sub

#End Region

#Region " Treeview "

    Private Sub treeDatabase_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeDatabase.NodeMouseClick
    End Sub

    ''' <summary>
    ''' The module and port inputs apply only to emitter index 0 and are disabled for every other
    ''' choice.
    ''' </summary>
    Private Sub cboTargetEmitter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTargetEmitter.SelectedIndexChanged
        If cboTargetEmitter.SelectedIndex = 0 Then
            Label12.Enabled = True
            Label16.Enabled = True
            numImportModule.Enabled = True
            numImportPort.Enabled = True
        Else
            Label12.Enabled = False
            Label16.Enabled = False
            numImportModule.Enabled = False
            numImportPort.Enabled = False
        End If
    End Sub

    Private Sub PanelEx2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelEx2.Click
    End Sub

    ''' <summary>
    ''' Builds clsCommand objects from the database tree selection and hands them to
    ''' ImportFromArrayList. A "C" node imports one code, with its database four levels up. An "S"
    ''' section node imports every child code, with the database three levels up. Any other
    ''' selection collects nothing and shows an error.
    ''' </summary>
    Public Sub ImportProntoDatabaseCodes()
        If treeDatabase.Nodes.Count = 0 Then
            MessageBox.Show(rm.GetString("String945"), rm.GetString("StringERROR"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim TempCLS As clsCommand
        Dim TempArray As New ArrayList

        Dim BaseNode As TreeNode = treeDatabase.SelectedNode : Dim ChildNode As TreeNode
        If BaseNode Is Nothing Then Exit Sub
        Dim DBCode, DBConnection As String
        Dim RS232 As Boolean = False

        DBConnection = BaseNode.Tag
        If DBConnection.Substring(0, 1) = "C" Then 'Only code selected
            DBConnection = BaseNode.Parent.Parent.Parent.Parent.Tag.ToString
            DBCode = BaseNode.Tag
            TempCLS = New clsCommand
            If BaseNode.ImageIndex = 3 Then RS232 = True
            TempCLS.Command = GetDatabaseCommand(DBConnection.Substring(1), DBCode.Substring(1), RS232)
            TempCLS.Name = BaseNode.Text
            TempArray.Add(TempCLS)
        End If

        If DBConnection.Substring(0, 1) = "S" Then ' Section Selected
            DBConnection = BaseNode.Parent.Parent.Parent.Tag.ToString
            For Each ChildNode In BaseNode.Nodes
                DBCode = ChildNode.Tag
                TempCLS = New clsCommand
                RS232 = False
                If ChildNode.ImageIndex = 3 Then RS232 = True
                TempCLS.Command = GetDatabaseCommand(DBConnection.Substring(1), DBCode.Substring(1), RS232)
                TempCLS.Name = ChildNode.Text
                TempArray.Add(TempCLS)
            Next
        End If

        ' Blank commands come from codes that GetDatabaseCommand could not find or convert. When
        ' any exist, a second question, defaulting to No, must also be answered Yes. Any answer
        ' other than Yes, including Cancel, stops before importing.
        Dim Blanks As Integer = 0
        If TempArray.Count > 0 Then

            For Each TempCLS In TempArray
                If TempCLS.Command = "" Then Blanks += 1
            Next

            If MessageBox.Show(rm.GetString("String946") & " " & CurrentGroup & " " & rm.GetString("String946a"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            If Blanks > 0 Then If MessageBox.Show(rm.GetString("String947"), rm.GetString("StringERROR"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            ImportFromArrayList(TempArray)
        Else
            MessageBox.Show(rm.GetString("String948"), rm.GetString("StringERROR"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

#End Region

#Region "Import from GC Databases"

    ''' <summary>
    ''' Imports codes listed in cboCodes, whose text sits in GCDB_Codes one position lower because
    ''' combo entry 0 has no code. Selecting entry 0 imports every code; any other entry imports
    ''' just that one. Each code gets the chosen repeat count and a module:port address. Emitter 0
    ''' or 2 keeps the sendir form, emitter 1 converts it twice, and any other index collects
    ''' nothing.
    ''' </summary>
    Public Sub ImportOnlineDatabaseCodes()
        If cboCodes.Items.Count = 0 Then
            MessageBox.Show(rm.GetString("String949"), rm.GetString("StringERROR"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim TempCLS As clsCommand : Dim i As Integer
        Dim Importer As New clsIRDatabase.clsConverter
        Dim X, Y As Integer : Dim TheCode, IRCode, ConvertedCode As String
        ConvertedCode = ""
        Dim TempArray As New ArrayList

        For i = 1 To cboCodes.Items.Count - 1
            If i = cboCodes.SelectedIndex Or cboCodes.SelectedIndex = 0 Then
                TempCLS = New clsCommand
                TheCode = GCDB_Codes(i - 1)
                ' X and Y are the first two commas, and the field between them is replaced by the
                ' repeat count, so the code needs at least two commas. For example,
                ' "38000,1,1,343,171" with repeat 3 gives X=5, Y=7 and "38000,3,1,343,171". For
                ' module 1 and port 2 this is stored as "sendir,1:2,1,38000,3,1,343,171".
                X = TheCode.IndexOf(",") : Y = TheCode.IndexOf(",", X + 1)
                IRCode = TheCode.Substring(0, X) & "," & numImportRepeat.Value.ToString & TheCode.Substring(Y)
                TempCLS.Command = "sendir," & numImportModule.Value.ToString & ":" & numImportPort.Value.ToString & ",1," & IRCode
                TempCLS.Name = cboCodes.Items(i)
                If cboTargetEmitter.SelectedIndex = 0 Or cboTargetEmitter.SelectedIndex = 2 Then TempArray.Add(TempCLS)
                If cboTargetEmitter.SelectedIndex = 1 Then
                    ConvertedCode = Importer.ConvertGlobalCacheToProntoRaw(TempCLS.Command, numImportRepeat.Value)
                    TempCLS.Command = Importer.ConvertProntoRawToKeene(ConvertedCode, numImportRepeat.Value)
                    TempArray.Add(TempCLS)
                End If
            End If
        Next

        ' Nothing is asked or imported when no code was collected.
        If TempArray.Count > 0 Then
            If MessageBox.Show(rm.GetString("String946") & " " & CurrentGroup & rm.GetString("String946a"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            ImportFromArrayList(TempArray)
        End If
    End Sub

#End Region

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#Region " Import From 4.1 Database "

    ''' <summary>
    ''' Imports commands from a binary .dc1 file. The Undo snapshot is taken before the dialog
    ''' opens, copying each command through Copy into a new ArrayList so the import can be reversed;
    ''' it is replaced even if the user cancels. SavedFileBinder is set before Deserialize so it
    ''' resolves the stored types. A root object that is not an ArrayList fails the cast and shows
    ''' the error message.
    ''' </summary>
    Private Sub Button12_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim Success As Boolean = False

        With Undo
            .UndoType = UndoTypes.CommandList
            .UndoObject = New ArrayList((From c As clsCommand In Device.Commands Select c.Copy()).ToArray())
            .UndoDateTime = Now
            .UndoDescription = rm.GetString("String950")
        End With

        With OpenFileDialog1
            .Filter = rm.GetString("String938") & "|*.dc1"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim FS As New FileStream(.FileName, FileMode.Open)
                Dim BF As New BinaryFormatter
                BF.Binder = New SavedFileBinder
                Dim TempArrayList As New ArrayList
                Try
                    TempArrayList = CType(BF.Deserialize(FS), ArrayList)
                    Success = True
                Catch ex As Exception
                    MessageBox.Show(rm.GetString("String449"), rm.GetString("StringERROR"), Windows.Forms.MessageBoxButtons.OK)
                End Try
                ' Closed after the Try, so the file is released whether deserialization succeeded
                ' or failed.
                FS.Close()
                If Success Then
                    If MessageBox.Show(rm.GetString("String946") & " " & CurrentGroup & rm.GetString("String946a"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    Else
                        ImportFromArrayList(TempArrayList)
                    End If
                End If
            End If

        End With
    End Sub

#End Region

#Region " Import from Text File "

    ''' <summary>
    ''' Imports commands from a text file, one per line as [name], then a tab, then the code; the
    ''' code is stored as written, without conversion. For example, "[Power]&lt;tab&gt;A1B2" gives
    ''' Y=6, name "Power", X=7 and code "A1B2". A line is skipped if it does not start with "[", has
    ''' an empty name "[]", has no tab after "]" or has nothing after the tab. The confirmation is
    ''' asked even if no line was usable.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        With Undo
            .UndoType = UndoTypes.CommandList
            .UndoObject = New ArrayList((From c As clsCommand In Device.Commands Select c.Copy()).ToArray())
            .UndoDateTime = Now
            .UndoDescription = rm.GetString("String950")
        End With

        With OpenFileDialog1
            .Filter = rm.GetString("String951") & "|*.txt"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim SR = New System.IO.StreamReader(.FileName)
                Dim TempLine As String
                Dim TempCLS As clsCommand
                Dim TempArrayList As New ArrayList
                Dim X, Y As Integer
                Dim TempName, TempCode As String

                Do While SR.Peek <> -1
                    TempLine = SR.ReadLine
                    TempName = "" : TempCode = ""

                    If TempLine.Length > 0 Then
                        If TempLine.Substring(0, 1) = "[" Then
                            Y = TempLine.IndexOf("]")
                            If Y > 1 Then
                                TempName = TempLine.Substring(1, Y - 1)
                                If TempName <> "" Then
                                    X = TempLine.IndexOf(Chr(9), Y)
                                    If X > 1 Then
                                        TempCode = TempLine.Substring(X + 1)
                                        If TempCode <> "" Then
                                            TempCLS = New clsCommand
                                            TempCLS.Name = TempName
                                            TempCLS.Command = TempCode
                                            TempArrayList.Add(TempCLS)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Loop
                SR.Close()

                If MessageBox.Show(rm.GetString("String946") & " " & CurrentGroup & rm.GetString("String946a"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ImportFromArrayList(TempArrayList)
                End If
            End If
        End With
    End Sub
#End Region

#Region " Treeview "

    ''' <summary>
    ''' Reruns the AfterSelect handler on every click, so clicking the node that is already
    ''' selected, which raises no AfterSelect, still refreshes the form.
    ''' </summary>
    Private Sub treeCommand_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeCommand.NodeMouseClick
        treeCommand_AfterSelect(sender, New TreeViewEventArgs(e.Node))
    End Sub

#End Region

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup

    End Sub

#Region " Empty eventhandlers"
    Private Sub lblDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDevice.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click

    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click

    End Sub

    Private Sub numImportRepeat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numImportRepeat.ValueChanged

    End Sub

    Private Sub numImportModule_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numImportModule.ValueChanged

    End Sub

    Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click

    End Sub

    Private Sub numImportPort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numImportPort.ValueChanged

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

    End Sub

    Private Sub txtData_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtData.TextChanged

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub txtPrefix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrefix.TextChanged

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click

    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click

    End Sub

    Private Sub PanelEx4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelEx4.Click

    End Sub

    Private Sub PanelEx1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelEx1.Click

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub PanelEx3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelEx3.Click

    End Sub

    ''' <summary>
    ''' Imports codes from an XML file by plain text search rather than an XML parser. Each &lt;Code
    ''' name="..."&gt; element is located, and its name and inner text are cut out. The text is
    ''' converted with the current repeat, emitter, port and module settings, and codes that convert
    ''' to "" are dropped. Any exception closes the reader and shows an error.
    ''' </summary>
    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        With Undo
            .UndoType = UndoTypes.CommandList
            .UndoObject = New ArrayList((From c As clsCommand In Device.Commands Select c.Copy()).ToArray())
            .UndoDateTime = Now
            .UndoDescription = rm.GetString("String863")
        End With

        With OpenFileDialog1
            .Filter = rm.GetString("String952") & "|*.xml"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim Start, Finish As Integer
                Dim SR As System.IO.StreamReader = Nothing

                Try
                    SR = New System.IO.StreamReader(.FileName)
                    Dim TempCLS As clsCommand
                    Dim TempArrayList As New ArrayList
                    Dim TempLine As String
                    Dim TempName, TempCode As String
                    TempLine = SR.ReadToEnd

                    TempName = "" : TempCode = ""

                    Dim Importer As New clsIRDatabase.clsConverter
                    Dim ConvertedCodeReturn As String

                    If TempLine.Length > 0 Then
                        Start = TempLine.IndexOf("<Code name=")
                        Do While Start > 1
                            Finish = TempLine.IndexOf(">", Start)
                            If Finish > 1 Then

                                ' Start + 12 skips <Code name= (11 characters) and the opening
                                ' quote, and the length drops the closing quote. For <Code
                                ' name="Power"> at Start, Finish is Start + 18, so the length is
                                ' 18 - 13 = 5, giving "Power".
                                TempName = TempLine.Substring(Start + 12, Finish - Start - 13)
                                If TempName <> "" Then

                                    ' Start moves to the closing tag, and the next search begins
                                    ' there so the inner text is not scanned again; with an empty
                                    ' name, Start is set past the tag instead.
                                    Start = TempLine.IndexOf("</Code>", Start)
                                    If Start > 1 Then

                                        TempCode = TempLine.Substring(Finish + 1, Start - Finish - 1)
                                        ConvertedCodeReturn = Importer.ReturnConvertedIRCode(TempCode, numImportRepeat.Value, cboTargetEmitter.SelectedIndex, numImportPort.Value.ToString, numImportModule.Value.ToString & ":" & numImportPort.Value.ToString)

                                        If ConvertedCodeReturn <> "" Then
                                            TempCLS = New clsCommand
                                            TempCLS.Name = TempName
                                            TempCLS.Command = ConvertedCodeReturn
                                            TempArrayList.Add(TempCLS)
                                        End If


                                    End If
                                Else
                                    Start = Finish
                                End If
                            Else
                                Exit Do
                            End If

                            Start = TempLine.IndexOf("<Code name=", Start)
                        Loop
                    End If
                    SR.Close()

                    If MessageBox.Show(rm.GetString("String946") & " " & CurrentGroup & rm.GetString("String946a"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ImportFromArrayList(TempArrayList)
                    End If
                Catch ex As Exception
                    If SR IsNot Nothing Then SR.Close()
                    MessageBox.Show(rm.GetString("String953"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                End Try
            End If
        End With
    End Sub

#End Region
End Class
