''' <summary>
''' Lets the user pick a command of TheDevice for a send command action. TheCommand holds the
''' current name when the form opens and the chosen one after OK; Cancel leaves it as it was.
''' "Enter Manually" stands for a typed command, and a processor also offers its macros as
''' "EXECUTE MACRO : " plus the macro name, the form the build looks for.
''' </summary>
Public Class frmSelectCommand
    Public TheDevice As clsDevice
    Public TheCommand As String = ""

    Private Sub frmSelectCommand_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblDevice.Text = rm.GetString("Device") & ": " & TheDevice.Name
        FillInCommands()
    End Sub

    ''' <summary>
    ''' Command nodes carry their command name in Tag; group nodes have none. Commands are shown
    ''' under their group, as in the command editor.
    ''' </summary>
    Private Sub FillInCommands()
        Dim n As TreeNode
        Dim SelNode As TreeNode

        treeCommands.Nodes.Clear()
        SelNode = treeCommands.Nodes.Add("Enter Manually")
        SelNode.Tag = "Enter Manually"

        For Each g As clsCommandGroup In TheDevice.CommandGroups
            Dim GroupNode As TreeNode = treeCommands.Nodes.Add(g.Name)
            For Each c As clsCommand In TheDevice.Commands
                If c.Group = g.Name Then
                    n = GroupNode.Nodes.Add(c.Name)
                    n.Tag = c.Name
                    If c.Name = TheCommand Then SelNode = n
                End If
            Next
        Next

        If TheDevice.DeviceType = DeviceTypes.JalneRo_Processor And TheDevice.TimedMacros.Count > 0 Then
            Dim MacroNode As TreeNode = treeCommands.Nodes.Add("Macros")
            For Each m As clsTimedMacro In TheDevice.TimedMacros
                n = MacroNode.Nodes.Add("EXECUTE MACRO : " & m.Name)
                n.Tag = n.Text
                If n.Text = TheCommand Then SelNode = n
            Next
        End If

        treeCommands.SelectedNode = SelNode
        SelNode.EnsureVisible()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A group node is not a command, so OK waits for a command to be chosen.
        If treeCommands.SelectedNode Is Nothing OrElse treeCommands.SelectedNode.Tag Is Nothing Then Exit Sub
        TheCommand = treeCommands.SelectedNode.Tag
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub treeCommands_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeCommands.NodeMouseDoubleClick
        If e.Node.Tag Is Nothing Then Exit Sub
        treeCommands.SelectedNode = e.Node
        btnSave_Click(sender, e)
    End Sub
End Class
