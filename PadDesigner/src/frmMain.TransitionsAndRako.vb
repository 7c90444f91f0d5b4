Imports DevComponents.DotNetBar
Imports System.Data.SQLite
Imports JalneRoControlLibrary

Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging


Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    '*******************************************************************************************************
    '
    ' The handlers for the Delete and Rename Icons for Folders, Pages and Subpages
    ' We pass the selected node to the appropriate methods
    '
    '*******************************************************************************************************
    Private Sub ButtonItem78_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem78.Click

        ' Exit if there are no projects
        If Me.treeProjects.Nodes.Count = 0 Then Exit Sub

        ' The Undo Status string
        Dim strUndoStatus As String

        'Clear Undo List
        modGeneral.Undo.Clear()

        ' Get the selected node
        Dim tempNode As TreeNode = Me.treeProjects.SelectedNode
        If tempNode Is Nothing Then Exit Sub

        ' Get the selected node tag, the first character denotes if its a folder, page or subpage
        Select Case CStr(tempNode.Tag)


            ' If its a folder, delete it
            Case Is = "F"

                ' Delete the folder using the appropriate function
                DeleteFolder(tempNode)


            ' Folder tags are exactly "F"; every other tag starts with one letter for its kind,
            ' and subpage tags go on with the page ID, so from here on only the first character is
            ' tested.
            Case Else

                ' If we are a page, or you have selected a subpage, get the page, not the subpage
                If CStr(tempNode.Tag).Substring(0, 1) = "O" Or CStr(tempNode.Tag).Substring(0, 1) = "A" Then

                    ' Get the PARENT node if it is the Subpage or object selected
                    tempNode = tempNode.Parent
                End If


                ' Only a page node, or a subpage node lifted to its page above, gets deleted. Any
                ' other kind ends at the warning instead.
                If CStr(tempNode.Tag).Substring(0, 1) = "L" Then

                    ' Delete the page, the ID of the currently selected page
                    ' Gets retrived in the DeletePage() function
                    DeletePage(tempNode)
                Else
                    MessageBox.Show(rm.GetString("String1095"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

        End Select

    End Sub


    ''' <summary>
    ''' This only opens in-place editing on the selected node. Unlike delete, a folder, page or
    ''' subpage can each be renamed.
    ''' </summary>
    Private Sub ButtonItem77_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem77.Click

        ' Exit if there are no projects
        If Me.treeProjects.Nodes.Count = 0 Then Exit Sub


        ' Get the selected node
        Dim tempNode As TreeNode = Me.treeProjects.SelectedNode


        ' Folders can be renamed, as can pages and subpages
        tempNode.BeginEdit()
    End Sub

    ''' <summary>
    ''' Hovering changes state that other handlers read. CurrentProjectID, and for subpage nodes
    ''' CurrentPageID, are set here, so the advanced handlers act on whatever was last hovered; the
    ''' subpage transition takes them again from the selected subpage node.
    ''' </summary>
    Private Sub treeProjects_NodeMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseHoverEventArgs) Handles treeProjects.NodeMouseHover

        Dim intWidth As Integer
        Dim intHeight As Integer

        Dim blnPortrait As Boolean

        ' Set the current Project - although we probably already have
        CurrentProjectID = GetProjectIDFromNode(e.Node)

        ' "C" nodes get a small preview icon, "O" and "A" nodes a subpage image, and any other
        ' node hides the button.
        Select Case CStr(e.Node.Tag).Substring(0, 1)

            ' Display the Preview button
            Case "C"

                treeProjects.SelectedNode = e.Node

                ' The new node is highlighted before the previous one is reset to the tree
                ' colours.
                treeProjects.SelectedNode.BackColor = System.Drawing.Color.LightBlue
                treeProjects.SelectedNode.ForeColor = System.Drawing.Color.White

                ' Set the previous node - only has impact if cliked on a different node
                If Not previousSelectedNode Is Nothing AndAlso previousSelectedNode IsNot treeProjects.SelectedNode Then
                    previousSelectedNode.BackColor = treeProjects.BackColor
                    previousSelectedNode.ForeColor = treeProjects.ForeColor
                End If

                ' Set the previously clicked node
                previousSelectedNode = treeProjects.SelectedNode

                ' Set preview button parameters
                Dim oldPreviewImage As System.Drawing.Image = butPreview.BackgroundImage
                butPreview.BackgroundImage = New System.Drawing.Bitmap(ButtonItem75.Image)
                If oldPreviewImage IsNot Nothing Then oldPreviewImage.Dispose()
                butPreview.Tag = e.Node.Parent.Text
                butPreview.Text = ""
                butPreview.Left = CurrentbutPreviewLeft
                butPreview.Top = CurrentbutPreviewTop
                ResizeButton(butPreview, 32, 32)
                ' For "C" nodes butPreview.Tag ends as the TreeNode itself, while subpage nodes
                ' store the parent node's text. Code reading the tag must handle both types.
                butPreview.Tag = e.Node
                butPreview.Visible = True

                ' Allow for the keystroke CTRL+V for paste
                treeProjects.Focus()

            ' Display a Subpage Preview button
            Case "O", "A"

                ' If we haev not tld the app to show the previews
                ' then just exit
                If Me.ButtonItem11.Checked = False Then
                    ' Previews are switched off through ButtonItem11, so the button is hidden
                    ' rather than left on an old image.
                    butPreview.Visible = False
                    Exit Sub
                End If


                ' Set the current page as this is now the current sec
                CurrentPageID = CInt(CStr(e.Node.Tag).Substring(1))

                ' Set the current Project
                CurrentProjectID = GetProjectIDFromNode(e.Node)



                ' Check to see if this page has a subpage
                If Not Projects(CurrentProjectID).pages(CurrentPageID).subpage Then
                    butPreview.Visible = False
                    Exit Sub
                End If

                ' "O" takes the portrait size and "A" the landscape size. blnPortrait tells
                ' ReturnSubPageImage which layout to render.
                If CStr(e.Node.Tag).Substring(0, 1) = "O" Then


                    ' Find out if the current layout is POrtrait or Landscape
                    ' so we can set the size of the preview button correctly
                    intWidth = CInt(Projects(CurrentProjectID).pages(CurrentPageID).portraitwidth)

                    intHeight = CInt(Projects(CurrentProjectID).pages(CurrentPageID).portraitHeight)

                    blnPortrait = True
                End If

                If CStr(e.Node.Tag).Substring(0, 1) = "A" Then

                    blnPortrait = False
                    intWidth = CInt(Projects(CurrentProjectID).pages(CurrentPageID).landscapewidth)

                    intHeight = CInt(Projects(CurrentProjectID).pages(CurrentPageID).landscapeHeight)

                End If

                ' Set the button image properties
                ' Pass the project id and the page we are on now
                Dim oldPreviewImage As System.Drawing.Image = butPreview.BackgroundImage
                butPreview.BackgroundImage = ReturnSubPageImage(CurrentProjectID, CurrentPageID, blnPortrait)
                If oldPreviewImage IsNot Nothing Then oldPreviewImage.Dispose()
                butPreview.Tag = e.Node.Parent.Text
                ' The subpage node text is kept on ButtonItem11 as well as on the tree.
                ButtonItem11.Tag = e.Node.Text
                butPreview.Text = ""
                butPreview.Left = CurrentbutPreviewLeft
                butPreview.Top = CurrentbutPreviewTop
                ' Subpage previews are 100 by 100, against 32 by 32 for the "C" icon.
                ResizeButton(butPreview, 100, 100)
                butPreview.Visible = True

            Case Else

                ' Nothing so close the button
                butPreview.Visible = False
                Me.Refresh()

        End Select

    End Sub


    '*******************************************************************************************************
    '
    ' cboTransition_SelectedIndexChanged
    ' --------------------------------
    ' We want to store the transition value in the selected object
    ' This object could be a button or a memo for example
    '
    '
    '*******************************************************************************************************
    Private Sub cboTransition_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTransition.SelectedIndexChanged


        ' We have to be careful here when the user re-opens a programme or
        ' changes the background
        ' They raise the change of this combobox selection erroneously
        ' This code ruins everything! The project open finishes with an incorrect set of buttons 
        '
        'Exit!!

        If NotLoaded Then Exit Sub

        ' Tag must hold a PageObjectInfo or CType throws. Only NotLoaded is checked here, not
        ' whether a button is selected.
        With CType(CurrentlySelectedButton.Tag, PageObjectInfo)

            ' find the page object
            Dim pa_o As clsPageObject = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)
            ' Set the transition info
            pa_o.DisplayTransition = cboTransition.SelectedIndex

        End With


    End Sub

    Private Sub chkPushHighlight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPushHighlight.Click

    End Sub

    Private Sub cboSubPageTransition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubPageTransition.SelectedIndexChanged

        ' We have to be careful here when the user re-opens a programme or
        ' changes the background
        ' They raise the change of this combobox selection erroneously
        ' This code ruins everything! The project open finishes with an incorrect set of buttons 
        '
        'Exit!!

        If NotLoaded Then Exit Sub


        ' The page is taken again from the selected subpage node (its grandparent), as a hover
        ' may have changed the current IDs since.
        Dim spNode As TreeNode = treeProjects.SelectedNode
        If spNode IsNot Nothing AndAlso CStr(spNode.Tag).StartsWith("Q") Then
            CurrentProjectID = GetProjectIDFromNode(spNode)
            CurrentPageID = CInt(spNode.Parent.Parent.Tag.ToString.Substring(1))
        End If

        ' The subpage is found by name against the selected node text. With duplicate names only
        ' the first match is updated, and with no match nothing changes.
        For Each tempSP As clsSubPage In Projects(CurrentProjectID).pages(CurrentPageID).subpages

            ' Find out which subpage we are 
            If tempSP.Name = treeProjects.SelectedNode.Text Then

                tempSP.DisplayTransition = cboSubPageTransition.SelectedIndex
                Exit For

            End If

        Next

    End Sub

    Private Sub ButtonItem64_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItem64.Click

        Dim pgo As clsPageObject

        ' Exit if no object selected
        If CurrentlySelectedButton Is Nothing Then Exit Sub

        ' sp is passed as Nothing so the form works on the page object rather than a subpage.
        With CType(CurrentlySelectedButton.Tag, PageObjectInfo)


            ' Get the page object as we are on a page object , not a subpage object
            pgo = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)


            ' Instantiate a new instance of the frmDisplayAdvanced Form
            Dim frmADP As New frmDisplayAdvanced

            ' I should'nt need to pass the subpage object , but I will pass it anyway
            ' for use later
            frmADP.pa_o = pgo
            frmADP.pa = Projects(.ProjectID).pages(.PageID)
            frmADP.sp = Nothing

            frmADP.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frmADP.Dispose()

        End With

    End Sub

    ''' <summary>
    ''' This is the subpage counterpart of ButtonItem64. pa_o is Nothing and pa is not set, and only
    ''' the first subpage whose name matches opens the form.
    ''' </summary>
    Private Sub ButtonItem68_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItem68.Click

        For Each tempsp As clsSubPage In Projects(CurrentProjectID).pages(CurrentPageID).subpages

            If tempsp.Name = treeProjects.SelectedNode.Text Then

                ' Instantiate a new instance of the frmDisplayAdvanced Form
                Dim frmADP As New frmDisplayAdvanced

                With frmADP


                    ' I should'nt need to pass the subpage object , but I will pass it anyway
                    ' for use later
                    .pa_o = Nothing
                    .sp = tempsp

                    .ShowDialog()
                    .Dispose()

                    Exit Sub

                End With

            End If

        Next

    End Sub

    Private Sub LabelItem40_Click(sender As System.Object, e As System.EventArgs) Handles lblRakoSceneChannel.Click

    End Sub

    ''' <summary>
    ''' The dialog launcher and ButtonItem79 toggle the same container, so both must stay in step.
    ''' </summary>
    Private Sub RibbonBar29_DialogLauncherMouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar29.DialogLauncherMouseDown

        ItemContainer67.Visible = Not ItemContainer67.Visible

        ' Update and recalc the display
        RibbonBar29.RecalcLayout()
        ' The ribbon bar is recalculated first so the panel lays out with the bar's new size.
        RibbonPanel3.PerformLayout()

    End Sub

    Private Sub RibbonBar29_ItemClick(sender As System.Object, e As System.EventArgs) Handles RibbonBar29.ItemClick

    End Sub

    Private Sub ButtonItem79_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem79.Click
        ItemContainer67.Visible = Not ItemContainer67.Visible

        ' Update and recalc the display
        RibbonBar29.RecalcLayout()
        RibbonPanel3.PerformLayout()

    End Sub

    Private Sub chkRako_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkRako.CheckedChanged

        If NotLoaded Then Exit Sub

        ' Tag is not cast here, so ProjectID, PageID and ObjectID are resolved late at run time.
        ' The other handlers cast to PageObjectInfo.
        With CurrentlySelectedButton.Tag

            ' find the page object
            Dim pa_o As clsPageObject = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)


            ' A Rako link cannot sit beside any other controller link. Adding a new link type
            ' means adding it to this test.
            If chkRako.Checked = True _
                        And (pa_o.ArtnetLink = True Or pa_o.FutronixLink = True Or pa_o.HDLLink = True _
                        Or pa_o.CrestronLink = True Or pa_o.LutronLink = True Or pa_o.MarineMagicEyeLink = True _
                        Or pa_o.LegoolusLink = True Or pa_o.NuvoLink = True Or pa_o.OpusLink = True _
                        Or pa_o.SystemlineControllerLink = True Or pa_o.SystemlineMusicServerLink = True Or pa_o.LegrandMyHomeLink = True Or pa_o.CBusLightingLink = True) Then
                ' Unchecking here raises CheckedChanged again. That nested call stores RakoLink =
                ' False and disables the Rako controls before the message shows.
                chkRako.Checked = False
                MessageBox.Show(rm.GetString("String1070"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            ' Store data
            pa_o.RakoLink = chkRako.Checked

            ' Update Upload options
            If chkRako.Checked = True Then
                cboRakoProcessor.Enabled = True
                LabelItem37.Enabled = True
                LabelItem39.Enabled = True
                lblRakoSceneChannel.Enabled = True
                numRakoRoom.Enabled = True
                numRakoSceneChannel.Enabled = True

                ' Gauges use the channel caption and have no button type. Buttons use the scene
                ' caption, and the scene field stays open only for the Normal type (index 0).
                If pa_o.ObjectType = PageObjectType.Object_Gauge Then
                    lblRakoSceneChannel.Text = rm.GetString("String219")
                    cboRakoButtonType.Enabled = False
                Else
                    lblRakoSceneChannel.Text = rm.GetString("String210")

                    cboRakoButtonType.Enabled = True
                    If cboRakoButtonType.SelectedIndex = 0 Then
                        lblRakoSceneChannel.Enabled = True
                        numRakoSceneChannel.Enabled = True
                    Else
                        lblRakoSceneChannel.Enabled = False
                        numRakoSceneChannel.Enabled = False
                    End If
                End If
            Else
                ' With the link off every Rako control is disabled, but the stored room, scene and
                ' processor values are kept.
                cboRakoProcessor.Enabled = False
                LabelItem37.Enabled = False
                LabelItem39.Enabled = False
                lblRakoSceneChannel.Enabled = False
                numRakoRoom.Enabled = False
                numRakoSceneChannel.Enabled = False
                cboRakoButtonType.Enabled = False
            End If
        End With

    End Sub

    ''' <summary>
    ''' The processor is stored as the combo's display text, not its index.
    ''' </summary>
    Private Sub cboRakoProcessor_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboRakoProcessor.SelectedIndexChanged

        ' We have to be careful here when the user re-opens a programme or
        ' changes the background
        ' They raise the change of this combobox selection erroneously
        ' This code ruins everything! The project open finishes with an incorrect set of buttons 
        '
        'Exit!!

        If NotLoaded Then Exit Sub

        With CType(CurrentlySelectedButton.Tag, PageObjectInfo)

            ' find the page object
            Dim pa_o As clsPageObject = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)
            ' Set the processor info
            pa_o.RakoDevice = cboRakoProcessor.Text

        End With

    End Sub

    Private Sub numRakoRoom_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numRakoRoom.ValueChanged

        ' We have to be careful here when the user re-opens a programme or
        ' changes the background
        ' They raise the change of this combobox selection erroneously
        ' This code ruins everything! The project open finishes with an incorrect set of buttons 
        '
        'Exit!!
        If NotLoaded Then Exit Sub

        With CType(CurrentlySelectedButton.Tag, PageObjectInfo)

            ' find the page object
            Dim pa_o As clsPageObject = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)
            ' Set the room info
            pa_o.RakoRoom = Convert.ToInt32(numRakoRoom.Value)

        End With

    End Sub

    Private Sub numRakoSceneChannel_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numRakoSceneChannel.ValueChanged

        ' We have to be careful here when the user re-opens a programme or
        ' changes the background
        ' They raise the change of this combobox selection erroneously
        ' This code ruins everything! The project open finishes with an incorrect set of buttons 
        '
        'Exit!!
        If NotLoaded Then Exit Sub

        With CType(CurrentlySelectedButton.Tag, PageObjectInfo)

            ' find the page object
            Dim pa_o As clsPageObject = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)
            ' Set the scene / channel info
            pa_o.RakoSceneChannel = Convert.ToInt32(numRakoSceneChannel.Value)

        End With


    End Sub

    Private Sub chkRako_Click(sender As System.Object, e As System.EventArgs) Handles chkRako.Click

    End Sub

    Private Sub cboRakoButtonType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboRakoButtonType.SelectedIndexChanged
        ' We have to be careful here when the user re-opens a programme or
        ' changes the background
        ' They raise the change of this combobox selection erroneously
        ' This code ruins everything! The project open finishes with an incorrect set of buttons 
        '
        'Exit!!
        If NotLoaded Then Exit Sub

        With CType(CurrentlySelectedButton.Tag, PageObjectInfo)

            ' find the page object
            Dim pa_o As clsPageObject = Projects(.ProjectID).pages(.PageID).objects(.ObjectID)
            ' All three flags are cleared first, so at most one is ever true and Normal (index 0)
            ' leaves all false.
            pa_o.RakoFadeDown = False
            pa_o.RakoFadeUp = False
            pa_o.RakoSceneSave = False

            ' These are re-enabled before the Select so that Normal ends with the scene field
            ' usable.
            lblRakoSceneChannel.Enabled = True
            numRakoSceneChannel.Enabled = True

            ' Set the button type info
            Select Case cboRakoButtonType.SelectedIndex

                Case 0
                    ' Normal - nothing selected

                Case 1
                    ' Scene Save
                    pa_o.RakoSceneSave = True
                    lblRakoSceneChannel.Enabled = False
                    numRakoSceneChannel.Enabled = False
                    ' Setting the value raises numRakoSceneChannel_ValueChanged, which stores 0 in
                    ' RakoSceneChannel while the form is loaded.
                    numRakoSceneChannel.Value = 0

                Case 2
                    ' fade Up
                    pa_o.RakoFadeUp = True
                    lblRakoSceneChannel.Enabled = False
                    numRakoSceneChannel.Enabled = False
                    numRakoSceneChannel.Value = 0

                Case 3
                    ' Fade down
                    pa_o.RakoFadeDown = True
                    lblRakoSceneChannel.Enabled = False
                    numRakoSceneChannel.Enabled = False
                    numRakoSceneChannel.Value = 0

            End Select

        End With

    End Sub

    Private Sub ItemPanelImages_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ItemPanelImages.MouseDown
        ' Any click on the image panel hides the hover preview.
        butPreview.Visible = False
    End Sub

    Private Sub ItemPanelImages_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ItemPanelImages.MouseMove

    End Sub
End Class
