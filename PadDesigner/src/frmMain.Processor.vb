' Handlers on the main form for processor-type devices and for editing the selected page object.
' AddJalneRoProcessor creates a processor or CentroC device with a unique default name and
' type-specific defaults, adds it to the current project and the project tree, and then opens its
' properties ribbon. Most other handlers read the device currently shown in AdvPropertyGrid1, copy
' a control's value into it or open a modal dialog on it, and then refresh the grid row. Handlers
' that react to value changes exit early while NotLoaded is set, so filling the controls does not
' write back into the model.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Math
Imports System.Text
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar.Controls

Imports Ionic.Zip
Imports System.Data.SQLite
Imports QRCoder
Imports Renci.SshNet

Imports System.Resources

Partial Public Class frmMain
    Inherits Office2007RibbonForm

#Region "Process Device Types"


    ''' <summary>
    ''' Adds a new device of the given processor type to the current project. Only JalneRo_Processor
    ''' and JalneRo_CentroC receive port, terminator and location defaults; any other type gets only
    ''' a name and command groups.
    ''' </summary>
    Public Sub AddJalneRoProcessor(ByVal ProcessorType As DeviceTypes)


        ' Only an empty project list is checked here, so CurrentProjectID is assumed to point at a
        ' valid project whenever at least one is loaded.
        If (Projects.Count = 0) Then
            MessageBox.Show(rm.GetString("String432"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'See if there is already a processor by the same name and if so increment filename auto increment
        Dim namecounter As Integer = 1

        ' The numeric suffix must be unique, so scanning starts at 1.
        Dim p As clsProject = Projects.Item(CurrentProjectID)

' The scan starts again from the first device after each increment, which finds the smallest
' unused number. For example, devices named with suffixes 1 and 2 give 3, and a lone suffix 2
' gives 1.
NAMECHECK:
        For Each dev As clsDevice In p.Devices
            ' An exact string comparison is used, so a renamed device or a different letter case
            ' does not block a number.
            If (dev.Name = rm.GetString("String42") + " " + namecounter.ToString) Then
                namecounter += 1
                GoTo NAMECHECK
            End If
        Next

        Dim newdev As New clsDevice
        newdev.Name = rm.GetString("String42") + " " + namecounter.ToString

        ' DeviceType must be set before the Select Case below, which branches on it.
        newdev.DeviceType = ProcessorType

        Select Case newdev.DeviceType
            Case DeviceTypes.JalneRo_Processor
                newdev.Port = 5000
                newdev.RemotePort = 5000
                ' VB string literals do not process escapes, so this stores the literal characters
                ' backslash, x, 0, A. Whatever reads ResponseTerminator must interpret that text
                ' itself.
                newdev.ResponseTerminator = "\x0A"

                ' A processor starts with a London region, city and coordinates. CentroC devices
                ' get no location values.
                newdev.ProcessorRegion = "Europe"
                newdev.ProcessorCity = "London"
                newdev.ProcessorLatitude = 51.5072
                newdev.ProcessorLongitude = -0.1275

                ' A processor sends commands with no suffix, while a CentroC appends the same CRLF
                ' text that it expects as a terminator.
                newdev.CommandSuffix = ""

            Case DeviceTypes.JalneRo_CentroC
                newdev.Port = 7500
                newdev.RemotePort = 7500
                newdev.ResponseTerminator = "\x0D\x0A"
                newdev.CommandSuffix = "\x0D\x0A"

        End Select

        ' Default command groups are built on the device before it joins the project, so the tree
        ' and grid never see it without them.
        AddProcessorCommandGroups(newdev)

        ' The device's index in p.Devices becomes part of its tree key and tag, so tree nodes
        ' depend on list positions staying stable.
        p.Devices.Add(newdev)

        Dim NewTreeNode As TreeNode

        ' The node goes under the "_P{id}_Devices" child of the "P{id}" project node, keyed
        ' "D{index}". The index is Count - 1 because the device was just appended.
        NewTreeNode = treeProjects.Nodes("P" + CurrentProjectID.ToString).Nodes("_P" + CurrentProjectID.ToString + "_Devices").Nodes.Add("D" + (p.Devices.Count - 1).ToString, rm.GetString("String42") + " " + namecounter.ToString)
        NewTreeNode.Tag = "D" + (p.Devices.Count - 1).ToString

        ' Image 11 marks a processor. Every other type passed in, including CentroC, gets image
        ' 12.
        If (ProcessorType = DeviceTypes.JalneRo_Processor) Then
            NewTreeNode.ImageIndex = 11
            NewTreeNode.SelectedImageIndex = 11
        Else
            NewTreeNode.ImageIndex = 12
            NewTreeNode.SelectedImageIndex = 12
        End If

        ButtonItem15.Checked = True
        treeProjects.SelectedNode = NewTreeNode
        treeProjects.Focus()

        ' The label opens for editing at once, so the user can rename the default name straight
        ' away.
        NewTreeNode.BeginEdit()

        'Set Default Properties

        If (ProcessorType = DeviceTypes.JalneRo_Processor) Then
            ribProcessorProperties.Visible = True
            ribProcessorProperties.Checked = True
            ribDeviceProperties.Visible = False
        Else
            ribProcessorProperties.Visible = False
            ribDeviceProperties.Checked = True
            ribDeviceProperties.Visible = True
        End If


        ribObjectProperties.Visible = False
        RefreshDeviceProperties(newdev)

    End Sub


    Private Sub ButtonItem131_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem131.Click
        AddJalneRoProcessor(DeviceTypes.JalneRo_Processor)
    End Sub

    Private Sub ribProcessorProperties_Click(sender As Object, e As EventArgs) Handles ribProcessorProperties.Click
        ribGroupProperties.Visible = False
    End Sub

    Private Sub RibbonBar53_DialogLauncherMouseDown(sender As Object, e As MouseEventArgs) Handles RibbonBar53.DialogLauncherMouseDown
        ' The dialog launcher toggles the extra item container, and the bar and panel are then
        ' laid out again so the change shows.
        ItemContainer138.Visible = Not ItemContainer138.Visible
        RibbonBar53.RecalcLayout()
        RibbonPanel8.PerformLayout()
    End Sub

    Private Sub RibbonBar53_ItemClick(sender As Object, e As EventArgs) Handles RibbonBar53.ItemClick

    End Sub
#End Region

    Private Sub ButtonItem135_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem135.Click
        DeleteDevice()
    End Sub


    ''' <summary>
    ''' The IP is stored only for processor and CentroC devices, but the grid row is refreshed for
    ''' any selected device.
    ''' </summary>
    Private Sub txtProcessorIPAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProcessorIPAddress.TextChanged
        If (NotLoaded) Then Exit Sub

        Dim d As clsDevice = AdvPropertyGrid1.SelectedObject

        If (d.DeviceType = DeviceTypes.JalneRo_Processor Or d.DeviceType = DeviceTypes.JalneRo_CentroC) Then
            d.IPAddress = txtProcessorIPAddress.Text
        End If

        Me.AdvPropertyGrid1.UpdatePropertyValue("IPAddress")
    End Sub

    ''' <summary>
    ''' Same rule as the local IP handler, applied to RemoteIPAddress.
    ''' </summary>
    Private Sub txtProcessorRemoteIPAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProcessorRemoteIPAddress.TextChanged
        If (NotLoaded) Then Exit Sub

        Dim d As clsDevice = AdvPropertyGrid1.SelectedObject
        If (d.DeviceType = DeviceTypes.JalneRo_Processor Or d.DeviceType = DeviceTypes.JalneRo_CentroC) Then
            d.RemoteIPAddress = txtProcessorRemoteIPAddress.Text
        End If
        Me.AdvPropertyGrid1.UpdatePropertyValue("RemoteIPAddress")
    End Sub

    Private Sub chkProcessorUDP_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs)
    End Sub

    ''' <summary>
    ''' Opens the command editor on the selected device and then rebuilds that device's command
    ''' nodes in the tree.
    ''' </summary>
    Private Sub ButtonItem134_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem134.Click

        Dim d As clsDevice = AdvPropertyGrid1.SelectedObject

        Dim frm As New frmCommands
        SetCommandWindowDefaults(frm)
        frm.Device = d
        frm.ProjectID = CurrentProjectID
        frm.Default_Dir = HOME_DIR + "Commands"
        frm.ShowDialog()
        frm.Dispose()

        ' The label is updated after the dialog closes, so it shows the command count as edited.
        LabelItem81.Text = rm.GetString("String512") + " " + d.Commands.Count.ToString

        ' The selected node may be the device itself, one of its groups (tag starting "G", one
        ' level below) or one of its commands (tag starting "C", two levels below). The code walks
        ' up to the device node before refreshing.
        Dim newnode As TreeNode = treeProjects.SelectedNode
        Dim tagvalue As String = newnode.Tag
        If (tagvalue.Substring(0, 1) = "G") Then newnode = newnode.Parent
        If (tagvalue.Substring(0, 1) = "C") Then newnode = newnode.Parent.Parent

        'Assign icons to commands
        RefreshDeviceCommandList(d, newnode)

    End Sub


    ''' <summary>
    ''' Only JalneRo_Processor devices open the configuration dialog. Afterwards the IP that the
    ''' dialog may have changed is copied into both IP text boxes.
    ''' </summary>
    Private Sub ButtonItem128_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem128.Click

        Dim d As clsDevice = AdvPropertyGrid1.SelectedObject

        If (d.DeviceType = DeviceTypes.JalneRo_Processor) Then
            Dim frm As New frmConfigureProcessor
            frm.theDevice = d
            frm.p = Projects.Item(CurrentProjectID)
            frm.ShowDialog()
            frm.Dispose()

            txtProcessorIPAddress.Text = d.IPAddress
            txtIPAddress.Text = d.IPAddress
        End If
    End Sub

    ''' <summary>
    ''' Builds a text file of UI strings from every file in c:\translate. For each source file it
    ''' writes the file name between blank lines, followed by cleaned strings from matching lines.
    ''' </summary>
    Sub ExtractText()

        ' Create new DirectoryInfo object.
        Dim di As New DirectoryInfo("c:\translate")

        ' Get a reference to each file in that directory.
        Dim fiArr As FileInfo() = di.GetFiles("*.*")
        Dim fri As FileInfo
        Dim sr As StreamReader = Nothing

        Dim theline As String

        ' The output file is created inside the folder being scanned, and it is skipped in the
        ' loop so it is not read while being written.
        Dim sw As New StreamWriter("c:\translate\Translate.txt")

        Try
        ' The file list was taken before the writer was created, so the skip check by name is what
        ' excludes Translate.txt.
        For Each fri In fiArr
            If (fri.Name.Equals("Translate.txt", StringComparison.OrdinalIgnoreCase)) Then Continue For
            sr = New StreamReader(fri.FullName)

            sw.WriteLine()
            sw.WriteLine()
            sw.WriteLine(fri.Name)
            sw.WriteLine()
            sw.WriteLine()

            While (sr.Peek <> -1)

                theline = sr.ReadLine()

                ' A line qualifies if it mentions one of the UI patterns and has a double quote
                ' after its first character. For example, Label1.Text = "Hello" qualifies.
                If ((theline.Contains(".Text") Or theline.Contains("ToolTip") Or theline.Contains("Items.Add") Or theline.Contains("MessageBox.")) AndAlso theline.IndexOf("""") > 0) Then

                    ' Everything from the first quote onward is kept, and then quotes, brackets
                    ' and common MessageBox enum names are removed. "Hello" ends as Hello, and a
                    ' line that becomes empty is not written.
                    theline = theline.Substring(theline.IndexOf(""""))
                    theline = theline.Replace("""", "")

                    theline = theline.Replace("(", "")
                    theline = theline.Replace(")", "")

                    theline = theline.Replace("{", "")
                    theline = theline.Replace("}", "")

                    theline = theline.Replace("MessageBoxButtons.OK", "")

                    theline = theline.Replace("MessageBoxIcon.Exclamation", "")
                    theline = theline.Replace("ERROR, ,", "")
                    theline = theline.Replace("MessageBoxButtons.YesNo", "")
                    theline = theline.Replace("Windows.Forms.DialogResult.Yes", "")

                    theline = theline.Replace("MessageBoxButtons.YesNoCancel", "")
                    theline = theline.Replace("MessageBoxIcon.Question", "")

                    If (theline <> "") Then sw.WriteLine(theline)


                End If

            End While

            sr.Close()

        Next

        Finally
            ' The reader that is still open, if any, and the writer are closed even when reading
            ' throws, so the files are not left locked.
            If (sr IsNot Nothing) Then sr.Close()
            sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Uploads the current project to a processor after saving it.
    ''' </summary>
    Private Sub ButtonItem136_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem136.Click

        ' The preview image is disposed and cleared first, which releases its resources before the
        ' upload dialog runs.
        If (butPreview.BackgroundImage IsNot Nothing) Then
            butPreview.BackgroundImage.Dispose()
            butPreview.BackgroundImage = Nothing
        End If


        If (CurrentProjectID = -1) Then
            MessageBox.Show(rm.GetString("String435"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Nothing is uploaded from a project with no devices.
        If (Projects(CurrentProjectID).devices.count = 0) Then
            MessageBox.Show(rm.GetString("String436"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The backup timer is stopped for the save and the modal upload and restarted afterwards,
        ' so a timed backup cannot run in the middle of them.
        tmrSaveBackup.Enabled = False
        SaveProject(CurrentProjectID, True)

        Dim f As New frmProcessorUpload
        f.p = Projects.Item(CurrentProjectID)

        f.ShowDialog()
        f.Dispose()


        tmrSaveBackup.Enabled = True
    End Sub


    ''' <summary>
    ''' Stores the linked processor by its displayed name rather than by index. A processor cannot
    ''' itself be linked, so the change is ignored for one.
    ''' </summary>
    Private Sub cboProcessorLink_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProcessorLink.SelectedIndexChanged
        If (NotLoaded) Then Exit Sub

        Dim sel As clsDevice = Me.AdvPropertyGrid1.SelectedObject

        If (sel.DeviceType = DeviceTypes.JalneRo_Processor) Then Exit Sub

        sel.IndirectProcessor = cboProcessorLink.Text

    End Sub


    ''' <summary>
    ''' Saves the link flag and enables or disables the link controls to match.
    ''' </summary>
    Private Sub chkProcessorLink_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkProcessorLink.CheckedChanged
        If (NotLoaded) Then Exit Sub

        Dim d As clsDevice = Me.AdvPropertyGrid1.SelectedObject
        d.IndirectProcessorLink = chkProcessorLink.Checked

        If (chkProcessorLink.Checked) Then
            cboProcessorLink.Enabled = True
            LabelItem86.Enabled = True
            ButtonItem146.Enabled = True

            numDeviceProcessorID.Enabled = True

            Me.chkProcessorLinkRouteCommands.Enabled = True
            Me.ButtonItem138.Enabled = True

            ' Each module button is enabled only when the device type combo is at that module's
            ' index.
            If (cboDeviceType.SelectedIndex = 12) Then       'Heatmiser
                btnHeatmiserModule.Enabled = True
            Else
                btnHeatmiserModule.Enabled = False
            End If

            If (cboDeviceType.SelectedIndex = 15) Then       'HeatmiserNeo
                btnHeatmiserNeoModule.Enabled = True
            Else
                btnHeatmiserNeoModule.Enabled = False
            End If

            If (cboDeviceType.SelectedIndex = 16) Then      'Texecom
                btnTexecomModule.Enabled = True
            Else
                btnTexecomModule.Enabled = False
            End If

            If (cboDeviceType.SelectedIndex = 3) Then       'Rako Centro
                btnRakoCentroModule.Enabled = True
            Else
                btnRakoCentroModule.Enabled = False
            End If

            ' The Artnet and HDL buttons also require their feature flags, in addition to the
            ' matching index.
            If (cboDeviceType.SelectedIndex = 17 And ARTNET_ENABLED) Then
                btnArtnetModule.Enabled = True
            Else
                btnArtnetModule.Enabled = False
            End If

            If (cboDeviceType.SelectedIndex = 14 And HDL_ENABLED) Then
                btnHDLCentroDriver.Enabled = True
            Else
                btnHDLCentroDriver.Enabled = False
            End If


        Else

            btnHeatmiserModule.Enabled = False
            btnHeatmiserNeoModule.Enabled = False
            btnTexecomModule.Enabled = False
            btnHDLCentroDriver.Enabled = False
            btnRakoCentroModule.Enabled = False
            btnArtnetModule.Enabled = False

            cboProcessorLink.Enabled = False
            LabelItem86.Enabled = False
            ButtonItem146.Enabled = False
            numDeviceProcessorID.Enabled = False
            chkProcessorLinkRouteCommands.Enabled = False
            ' Resetting the combo to item 0 raises its SelectedIndexChanged handler, which writes
            ' item 0's text into IndirectProcessor for any device that is not a processor.
            cboProcessorLink.SelectedIndex = 0
            ButtonItem138.Enabled = False

        End If
    End Sub

    Private Sub chkProcessorLinkFeedback_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs)

    End Sub

    ''' <summary>
    ''' Saves the routing flag on the selected device. No type check is made here.
    ''' </summary>
    Private Sub chkProcessorLinkRouteCommands_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkProcessorLinkRouteCommands.CheckedChanged
        If (NotLoaded) Then Exit Sub

        Dim d As clsDevice = Me.AdvPropertyGrid1.SelectedObject
        d.IndirectProcessorRouteCommands = chkProcessorLinkRouteCommands.Checked
    End Sub


    Private Sub ButtonItem83_Click_1(sender As System.Object, e As System.EventArgs) Handles ButtonItem83.Click
        MessageBox.Show(rm.GetString("String437") + vbCrLf + vbCrLf + PRO_SERIAL_NUMBER, rm.GetString("INFORMATION"), MessageBoxButtons.OK, MessageBoxIcon.Question)
    End Sub

    Private Sub ButtonItem130_Click(sender As System.Object, e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' At most one device in the project should hold the processor variable store. Only a processor
    ''' can set the flag from this checkbox.
    ''' </summary>
    Private Sub chkProcessorVariableStore_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkProcessorVariableStore.CheckedChanged

        If (NotLoaded) Then Exit Sub

        Dim d As clsDevice = Me.AdvPropertyGrid1.SelectedObject

        If (d.DeviceType = DeviceTypes.JalneRo_Processor) Then
            d.ProcessorVariableStore = chkProcessorVariableStore.Checked
        End If

        ' When the selected device holds the store, the flag is cleared on every other device,
        ' matched by name. A device that shares the same name keeps its flag.
        If (d.ProcessorVariableStore = True) Then
            For Each dev As clsDevice In Projects(CurrentProjectID).devices
                If (dev.Name <> d.Name) Then
                    dev.ProcessorVariableStore = False
                End If
            Next
        End If
    End Sub

    Private Sub ButtonItem133_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem133.Click
        Dim d As clsDevice = Me.AdvPropertyGrid1.SelectedObject

        Dim f As New frmProcessorSchedules
        f.processor = d
        f.p = Projects.Item(CurrentProjectID)
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ButtonItem140_Click(sender As Object, e As EventArgs) Handles ButtonItem140.Click

        ' Both an empty project list and a project ID of -1 block the label setup dialog.
        If (Projects.Count = 0 Or CurrentProjectID = -1) Then
            MessageBox.Show(rm.GetString("String432"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim f As New frmLabelSetup
        f.p = Projects(CurrentProjectID)
        SetLabelWindowDefaults(f)

        f.ShowDialog()
        f.Dispose()

    End Sub

    Private Sub ButtonItem141_Click(sender As Object, e As EventArgs) Handles ButtonItem141.Click

        ' Same guard as the label setup, applied before the number setup dialog.
        If (Projects.Count = 0 Or CurrentProjectID = -1) Then
            MessageBox.Show(rm.GetString("String432"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim f As New frmNumberSetup
        f.p = Projects(CurrentProjectID)
        SetNumberWindowDefaults(f)

        f.ShowDialog()
        f.Dispose()

    End Sub

    Private Sub ButtonItem139_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem139.Click
    End Sub

    Private Sub ButtonItem142_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem142.Click

        Dim d As clsDevice = Me.AdvPropertyGrid1.SelectedObject

        Dim f As New frmProcessorRS232Setup
        f.d = d
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ButtonItem143_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem143.Click
        ResizeSubPageToImageSize(True)
    End Sub

    Private Sub ButtonItem145_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem145.Click

        Dim d As clsDevice = Me.AdvPropertyGrid1.SelectedObject

        Dim f As New frmProcessorInputSettings
        f.d = d
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' The dialog edits the linked processor's action conditions for this device, and the device's
    ''' ResponseTerminator is round-tripped through the dialog.
    ''' </summary>
    Private Sub ButtonItem138_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem138.Click
        'view processor feedback
        Dim d As clsDevice = Me.AdvPropertyGrid1.SelectedObject

        Dim f As New frmFeedback
        f.DeviceName = d.Name
        f.ProjectID = CurrentProjectID

        f.theActionConditions = d.LinkedProcessorActionConditions

        f.ResponseTerminator = d.ResponseTerminator

        f.ShowDialog()

        ' The terminator is copied back after the dialog closes, whichever way the dialog was
        ' closed.
        d.ResponseTerminator = f.ResponseTerminator

        f.Dispose()


        Dim newnode As TreeNode = treeProjects.SelectedNode
        Dim tagvalue As String = newnode.Tag
        If (tagvalue.Substring(0, 1) = "G") Then newnode = newnode.Parent
        If (tagvalue.Substring(0, 1) = "C") Then newnode = newnode.Parent.Parent

    End Sub

    ''' <summary>
    ''' The selected page object is found through the PageObjectInfo in the button's Tag (project,
    ''' then page, then object index). The button is then redrawn from the model.
    ''' </summary>
    Private Sub colHighlightColor_SelectedColorChanged(sender As System.Object, e As System.EventArgs) Handles colHighlightColor.SelectedColorChanged
        Dim info As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim po As clsPageObject = Projects(info.ProjectID).pages(info.PageID).objects(info.ObjectID)
        po.TextHighlightColor = colHighlightColor.SelectedColor
        ConfigurePageObject(CurrentlySelectedButton, po, info.ProjectID, False, False)
        AdvPropertyGrid1.UpdatePropertyValue("TextHighlightColor")
    End Sub

    Private Sub RibbonBar16_DialogLauncherMouseDown1(sender As Object, e As MouseEventArgs) Handles RibbonBar16.DialogLauncherMouseDown
        ItemContainer31.Visible = Not ItemContainer31.Visible
        RibbonBar16.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar16_ItemClick_1(sender As Object, e As EventArgs) Handles RibbonBar16.ItemClick

    End Sub

    ''' <summary>
    ''' Performs the same toggle as the RibbonBar16 dialog launcher, so both controls show or hide
    ''' the same container.
    ''' </summary>
    Private Sub ButtonItem23_Click_1(sender As System.Object, e As System.EventArgs) Handles ButtonItem23.Click
        ItemContainer31.Visible = Not ItemContainer31.Visible
        RibbonBar16.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    ''' <summary>
    ''' Writes the new height to the model and redraws the button.
    ''' </summary>
    Private Sub numObjectHeight_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numObjectHeight.ValueChanged

        If (NotLoaded) Then Exit Sub

        Dim info As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim po As clsPageObject = Projects(info.ProjectID).pages(info.PageID).objects(info.ObjectID)

        po.Height = numObjectHeight.Value

        ConfigurePageObject(CurrentlySelectedButton, po, info.ProjectID, False, True)
        ' The spinner is then set to the button's actual height. If that differs from what the
        ' user entered, ValueChanged fires again with the button's value.
        numObjectHeight.Value = CurrentlySelectedButton.Height

        AdvPropertyGrid1.UpdatePropertyValue("Height")
    End Sub

    ''' <summary>
    ''' Writes the new width to the model and redraws the button. As with height, the spinner is
    ''' then synced to the button's actual width.
    ''' </summary>
    Private Sub numObjectWidth_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numObjectWidth.ValueChanged

        If (NotLoaded) Then Exit Sub

        Dim info As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim po As clsPageObject = Projects(info.ProjectID).pages(info.PageID).objects(info.ObjectID)

        po.Width = numObjectWidth.Value

        ConfigurePageObject(CurrentlySelectedButton, po, info.ProjectID, False, True)
        numObjectWidth.Value = CurrentlySelectedButton.Width

        AdvPropertyGrid1.UpdatePropertyValue("Width")
    End Sub

    ''' <summary>
    ''' Updates the X value for the current orientation only, and then shifts the button by the
    ''' difference instead of redrawing it.
    ''' </summary>
    Private Sub numObjectX_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numObjectX.ValueChanged

        If (NotLoaded) Then Exit Sub

        Dim info As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim previous As Integer = 0

        Dim po As clsPageObject = Projects(info.ProjectID).pages(info.PageID).objects(info.ObjectID)

        If CurrentPageOrientationPortrait Then
            ' The difference is the new value minus the stored X. For example, if Portrait_X is
            ' 100 and 120 is entered, previous is 20 and the button's Left grows by 20.
            previous = numObjectX.Value - po.Portrait_X
            po.Portrait_X = numObjectX.Value
            AdvPropertyGrid1.UpdatePropertyValue("Portrait_X")
        Else
            previous = numObjectX.Value - po.Landscape_X
            po.Landscape_X = numObjectX.Value
            AdvPropertyGrid1.UpdatePropertyValue("Landscape_X")
        End If
        CurrentlySelectedButton.Left += previous
    End Sub


End Class
