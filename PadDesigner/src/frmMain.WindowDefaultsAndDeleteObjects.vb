' Handles the main form's ribbon panel toggles, restores saved window sizes from the registry,
' writes edits from property controls back into the selected page object or device, spreads the
' highlighted controls on the open page evenly across its width, and hides highlighted controls as
' a delete. The layout and delete routines share one path: find the visible dock container whose
' PageInfo matches CurrentProjectID, CurrentPageID and CurrentPageOrientationPortrait, skip its
' BORDER, LIMIT and GROUPOBJECTBOX controls, and treat the other controls with a flat border above
' zero as the ones to act on. Both save a copy of the whole page in Undo before changing anything,
' so one undo step restores the page.
Imports System.Resources
Imports System.Security.Cryptography
Imports System.Text
Imports Multiwidgets
Imports CompactFramework.CEBridge.Lib
Imports DevComponents.DotNetBar

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Hiding or showing the container changes the bar's size, so the bar is recalculated first and
    ''' the panel laid out after, so the panel uses the new size.
    ''' </summary>
    Private Sub RibbonBar15_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar15.DialogLauncherMouseDown
        ItemContainer47.Visible = Not ItemContainer47.Visible
        RibbonBar15.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar21_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RibbonBar21.DialogLauncherMouseDown
        ItemContainer46.Visible = Not ItemContainer46.Visible
        RibbonBar21.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub RibbonBar21_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonBar21.ItemClick

    End Sub

    Private Sub RibbonBar15_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonBar15.ItemClick

    End Sub

    ''' <summary>
    ''' The change goes to the stored page object, found through the IDs in the button's
    ''' PageObjectInfo tag, and to the on-screen button, the text box and the property grid row, so
    ''' all four agree.
    ''' </summary>
    Private Sub ButtonItem49_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem49.Click
        Dim CurrentObjectInfo As PageObjectInfo 'Used to keep info on the current object this is referencing in an easy to get to way
        Dim tmpPageObject As clsPageObject 'we use pageobject in groupbox as others may not be using asections

        CurrentObjectInfo = DirectCast(CurrentlySelectedButton.Tag, PageObjectInfo)
        tmpPageObject = Projects(CurrentObjectInfo.ProjectID).pages(CurrentObjectInfo.PageID).objects(CurrentObjectInfo.ObjectID)
        tmpPageObject.TextLabel = ""

        CurrentlySelectedButton.Text = ""
        txtTextLabel.Text = ""
        txtTextLabel.Focus()
        AdvPropertyGrid1.UpdatePropertyValue("TextLabel")
    End Sub

    ''' <summary>
    ''' Does the same toggle as the RibbonBar15 dialog launcher, so either control opens or closes
    ''' the same container.
    ''' </summary>
    Private Sub ButtonItem45_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem45.Click
        ItemContainer47.Visible = Not ItemContainer47.Visible
        RibbonBar15.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    Private Sub ButtonItem48_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem48.Click
        ItemContainer46.Visible = Not ItemContainer46.Visible
        RibbonBar21.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    ''' <summary>
    ''' Unlike the toggles above, this only ever shows the container.
    ''' </summary>
    Private Sub ButtonItem29_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem29.Click
        ItemContainer13.Visible = True
        RibbonBar7.RecalcLayout()
        RibbonPanel3.PerformLayout()
    End Sub

    ''' <summary>
    ''' If a value name is missing, GetValue returns Nothing, so CInt gives a width or height of 0
    ''' and CBool gives False. Width and height are set before the form is maximised, so they remain
    ''' the size the window goes back to when restored.
    ''' </summary>
    Public Sub SetMainWindowDefaults()
        'Get the display registry Key
        Dim rk As Microsoft.Win32.RegistryKey
        rk = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)

        Me.Width = CInt(rk.GetValue("MainWindowWidth"))
        Me.Height = CInt(rk.GetValue("MainWindowHeight"))
        If CBool(rk.GetValue("MainWindowMaximised")) = True Then
            Me.WindowState = FormWindowState.Maximized
        End If

        rk.Close()
    End Sub

    ''' <summary>
    ''' Reads the same registry key as SetMainWindowDefaults but with the Command value names, and
    ''' also sets the show-database check box on the window passed in.
    ''' </summary>
    Public Sub SetCommandWindowDefaults(ByVal SettingsWindow As frmCommands)
        'Get the display registry Key
        Dim rk As Microsoft.Win32.RegistryKey
        rk = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)

        SettingsWindow.Width = CInt(rk.GetValue("CommandWindowWidth"))
        SettingsWindow.Height = CInt(rk.GetValue("CommandWindowHeight"))
        If CBool(rk.GetValue("CommandWindowMaximised")) = True Then
            SettingsWindow.WindowState = FormWindowState.Maximized
        End If
        SettingsWindow.chkShowIRDatabase.Checked = CBool(rk.GetValue("CommandWindowShowDatabase"))

        rk.Close()
    End Sub

    Private Sub numLutronButton_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numLutronButton.ValueChanged
        Dim CurrentObjectInfo As PageObjectInfo 'Used to keep info on the current object this is referencing in an easy to get to way
        Dim tmpPageObject As clsPageObject

        ' Returns without writing while NotLoaded is True.
        If NotLoaded = True Then Exit Sub

        CurrentObjectInfo = CType(CurrentlySelectedButton.Tag, PageObjectInfo)
        tmpPageObject = Projects(CurrentObjectInfo.ProjectID).pages(CurrentObjectInfo.PageID).objects(CurrentObjectInfo.ObjectID)
        tmpPageObject.LutronButton = numLutronButton.Value

        AdvPropertyGrid1.UpdatePropertyValue("LutronButton")
    End Sub

    Private Sub ribStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ribStart.Click

    End Sub

    Private Sub txtInitialCommand_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInitialCommand.TextChanged
        Dim Device As clsDevice

        If NotLoaded = True Then Exit Sub

        ' The cast expects the property grid to be showing a clsDevice when this text box is
        ' edited.
        Device = DirectCast(AdvPropertyGrid1.SelectedObject, clsDevice)
        Device.InitialCommand = txtInitialCommand.Text
        AdvPropertyGrid1.UpdatePropertyValue("InitialCommand")
    End Sub


    Private Sub ribGroupProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ribGroupProperties.Click

    End Sub

    ''' <summary>
    ''' Moves the marked controls on the current page so their centres are evenly spaced between the
    ''' leftmost and rightmost centres, keeping the two outer centres where they are.
    ''' </summary>
    Private Sub ButtonItem57_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem57.Click
        If CurrentPageID < 0 Then Exit Sub
        Dim bar1 As Bar
        Dim ctrDockContainer As DockContainerItem
        Dim tmpPageInfo As PageInfo
        Dim tmpControl As Object
        Dim tmpGroupBox As PictureBox
        Dim ItemOffset As Integer
        Dim tmpPageObject As PageObjectInfo
        Dim CurrentProject As clsProject = CType((Projects(CurrentProjectID)), clsProject)
        Dim CurrentPage As clsPage = CType(CurrentProject.Pages(CurrentPageID), clsPage)
        Dim LeftMostValue As Integer = Integer.MaxValue
        Dim RightMostValue As Integer = Integer.MinValue
        Dim ItemSpacing As Integer
        Dim ObjectArray As New ArrayList()
        Dim LeftMostPosition As Integer
        Dim LeftMostObjectIndex As Integer
        Dim i As Integer

        'Set the Undo Variables
        Undo.UndoProjectID = CurrentProjectID
        ' For a page-level undo, UndoObjectID holds the page ID, and the copy is taken before any
        ' control moves.
        Undo.UndoObjectID = CurrentPageID
        Undo.UndoType = UndoTypes.Page
        Undo.UndoObject = CurrentPage.Copy(True)
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String1073")


        For Each bar1 In DotNetBarManager1.Bars
            If bar1.Visible Then
                For Each ctrDockContainer In bar1.Items
                    If ctrDockContainer.Visible Then
                        tmpPageInfo = DirectCast(ctrDockContainer.Tag, PageInfo)
                        If tmpPageInfo.ProjectID = CurrentProjectID And tmpPageInfo.PageID = CurrentPageID And tmpPageInfo.Portrait = CurrentPageOrientationPortrait Then
                            tmpGroupBox = DirectCast(ctrDockContainer.Control.Controls("GROUPOBJECTBOX"), PictureBox)
                            ' LIMIT's Left is subtracted from a control's on-screen Left to get
                            ' the X value stored in the page object, so stored positions are
                            ' measured from the LIMIT control.
                            ItemOffset = -(ctrDockContainer.Control.Controls("LIMIT").Left)
                            For Each tmpControl In ctrDockContainer.Control.Controls
                                If tmpControl.name = "BORDER" Or tmpControl.name = "LIMIT" Or tmpControl.name = "GROUPOBJECTBOX" Then

                                ElseIf tmpControl.FlatAppearance.BorderSize > 0 Then

                                    'Find the Leftmost and Rightmost item
                                    If tmpControl.left + tmpControl.width / 2 < LeftMostValue Then
                                        ' The "/" operator gives a Double, and storing it in an
                                        ' Integer rounds to the nearest whole number, with halves
                                        ' going to the even number. For example, Left 11 with
                                        ' width 5 gives 13.5, which becomes 14.
                                        LeftMostValue = tmpControl.left + tmpControl.width / 2
                                    End If
                                    If tmpControl.left + tmpControl.width / 2 > RightMostValue Then
                                        RightMostValue = tmpControl.left + tmpControl.width / 2
                                    End If

                                    'Add the button to the array
                                    ObjectArray.Add(tmpControl)
                                End If
                            Next
                            ' Return ends the whole method, not just this container. With two
                            ' objects or fewer, the two end centres already fix every position, so
                            ' nothing would move.
                            If ObjectArray.Count <= 2 Then Return 'Not enough objects to distribute

                            ' From here on, LeftMostPosition is the target centre for the next
                            ' control, beginning at the leftmost centre.
                            LeftMostPosition = LeftMostValue

                            'we have to find out how much space we need between each object
                            ItemSpacing = (RightMostValue - LeftMostValue) / (ObjectArray.Count - 1)

                            'Now start an arrangement
                            Do Until ObjectArray.Count <= 1
                                'Find the Leftmost Button;
                                LeftMostValue = Integer.MaxValue
                                ' Selects the remaining control with the smallest Left, so
                                ' controls keep their left-to-right order. Because the test is
                                ' strictly "less than", the earlier one in the list wins a tie.
                                For i = 0 To ObjectArray.Count - 1
                                    tmpControl = ObjectArray.Item(i)
                                    If tmpControl.left < LeftMostValue Then
                                        LeftMostValue = tmpControl.left
                                        LeftMostObjectIndex = i
                                    End If
                                Next

                                'Now move that button
                                tmpControl = ObjectArray.Item(LeftMostObjectIndex)
                                tmpPageObject = DirectCast(tmpControl.tag, PageObjectInfo)

                                ' Centres the control on the target. For example, a target of 70
                                ' with width 40 gives Left 50. If LIMIT is at 20, the stored X
                                ' becomes 30.
                                tmpControl.left = LeftMostPosition - tmpControl.width / 2
                                ' Only the X for the orientation the object was placed in is
                                ' changed, so the other orientation's layout stays as it was.
                                If tmpPageObject.Portrait Then
                                    CurrentPage.Objects(tmpPageObject.ObjectID).portrait_X = LeftMostPosition - tmpControl.width / 2 + ItemOffset
                                Else
                                    CurrentPage.Objects(tmpPageObject.ObjectID).landscape_X = LeftMostPosition - tmpControl.width / 2 + ItemOffset
                                End If

                                'reflect changes
                                LeftMostPosition = LeftMostPosition + ItemSpacing
                                ' Removing the placed control shrinks the list. The loop stops at
                                ' one left because the last control's target is the rightmost
                                ' centre, which it already has.
                                ObjectArray.RemoveAt(LeftMostObjectIndex)
                            Loop
                        End If

                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Used as a delete, but the page objects stay in their collection. Each marked one is made
    ''' invisible in its own orientation and its control is hidden.
    ''' </summary>
    Public Sub DeleteMultipleObjects(ByVal UndoDescription As String)
        Dim bar1 As Bar
        Dim ctrDockContainer As DockContainerItem
        Dim tmpPageInfo As PageInfo
        Dim tmpControl As Object
        Dim tmpGroupBox As PictureBox
        Dim ItemOffset As Integer
        Dim tmpPageObjectInfo As PageObjectInfo

        ' Only Yes proceeds. No and Cancel leave the page and the undo step unchanged.
        If MessageBox.Show(rm.GetString("String1078"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The undo copy is taken only after the user confirms, so a refusal leaves the earlier
            ' undo step in place.
            Undo.UndoProjectID = CurrentProjectID
            Undo.UndoObjectID = CurrentPageID
            Undo.UndoType = UndoTypes.Page
            Undo.UndoObject = Projects(CurrentProjectID).pages(CurrentPageID).Copy(True)
            Undo.UndoDateTime = Now
            Undo.UndoDescription = UndoDescription
            Dim CurrentProject As clsProject = CType((Projects(CurrentProjectID)), clsProject) 'this makes easy reading fo the code
            Dim CurrentPage As clsPage = CType(CurrentProject.Pages(CurrentPageID), clsPage)
            Dim LeftMostValue As Integer = Integer.MaxValue

            For Each bar1 In DotNetBarManager1.Bars
                If bar1.Visible Then
                    For Each ctrDockContainer In bar1.Items
                        If ctrDockContainer.Visible Then
                            tmpPageInfo = DirectCast(ctrDockContainer.Tag, PageInfo)
                            If tmpPageInfo.ProjectID = CurrentProjectID And tmpPageInfo.PageID = CurrentPageID And tmpPageInfo.Portrait = CurrentPageOrientationPortrait Then
                                tmpGroupBox = DirectCast(ctrDockContainer.Control.Controls("GROUPOBJECTBOX"), PictureBox)
                                ItemOffset = -(ctrDockContainer.Control.Controls("LIMIT").Left)
                                For Each tmpControl In ctrDockContainer.Control.Controls
                                    ' The frame controls are skipped because their tags do not
                                    ' hold a PageObjectInfo, which the cast below needs.
                                    If tmpControl.name = "BORDER" Or tmpControl.name = "LIMIT" Or tmpControl.name = "GROUPOBJECTBOX" Then

                                    Else
                                        tmpPageObjectInfo = DirectCast(tmpControl.tag, PageObjectInfo)
                                        If tmpControl.FlatAppearance.BorderSize > 0 Then
                                            If tmpPageObjectInfo.Portrait Then
                                                ' The object is looked up through its own tag IDs,
                                                ' not through CurrentPage, and only the visibility
                                                ' flag for its orientation is cleared.
                                                Projects(tmpPageObjectInfo.ProjectID).pages(tmpPageObjectInfo.PageID).objects(tmpPageObjectInfo.ObjectID).PortraitVisible = False
                                            Else
                                                Projects(tmpPageObjectInfo.ProjectID).pages(tmpPageObjectInfo.PageID).objects(tmpPageObjectInfo.ObjectID).LandscapeVisible = False
                                            End If
                                            tmpControl.Visible = False
                                        End If
                                    End If
                                Next
                            End If

                        End If
                    Next
                End If
            Next

            'Reload the Whole Tree
            Dim e As System.Windows.Forms.TreeViewEventArgs
            ' The tree's selection handler is called directly with a made-up mouse event, so the
            ' selected node is reloaded as if it had been clicked again.
            e = New System.Windows.Forms.TreeViewEventArgs(treeProjects.SelectedNode, TreeViewAction.ByMouse)
            treeProjects_AfterSelect(treeProjects, e)
            ' Cleared after the reload because the button it pointed to may now be hidden.
            CurrentlySelectedButton = Nothing

            ' Pages with no folder are redrawn under the project's "_P<id>_Pages" node. Pages in a
            ' folder are redrawn under "_P<id>_F<folderId>" beneath that node, with the folder ID
            ' looked up from the folder name.
            If CurrentPage.PageFolder = "" Then
                ReDrawTreeSubPages(CurrentPage, treeProjects.Nodes("P" & CurrentProjectID.ToString).Nodes("_P" & CurrentProjectID.ToString & "_Pages"), CurrentPage.Name, False) 'redraws the treeview from where we are
            Else
                ReDrawTreeSubPages(CurrentPage, treeProjects.Nodes("P" & CurrentProjectID.ToString).Nodes("_P" & CurrentProjectID.ToString & "_Pages").Nodes("_P" & CurrentProjectID.ToString & "_F" & GetPageFolderIDFromName(CurrentPage.PageFolder, CurrentProjectID)), CurrentPage.Name, False) 'redraws the treeview from where we are
            End If
        End If
    End Sub

    Private Sub ButtonItem59_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem59.Click
        ' The undo description comes from the resource manager, so the undo entry shows the label
        ' for this button's delete.
        DeleteMultipleObjects(rm.GetString("String1079"))
    End Sub

    Private Sub frmMain_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

    End Sub

    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick

    End Sub

End Class
