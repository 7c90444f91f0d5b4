' Lets a command dragged from the project tree be dropped onto a button on a page canvas. During
' the drag, the mouse-move handler keeps the floating butPreview control centred on the cursor.
' For command nodes it also calls CheckForButtonUnderneath, which hit-tests the preview against
' the visible bars and gives the control underneath a one-pixel coloured border. DropCommand finds
' its target by that border rather than by position, so the highlight is the state the two steps
' share and must be set before the drop. The chosen button's press or release action list then
' gains or updates a SendCommand action built from the selected tree node.
#Region " Imports "

Imports System.Reflection
Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar
Imports DevComponents.Tree

#End Region

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " Variables "

#End Region

#Region " Drag Drop Button Preview "

    ''' <summary>
    ''' Fires on every mouse move over the preview, but does nothing unless DragDropImageInProgress
    ''' is set.
    ''' </summary>
    Private Sub butPreview_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles butPreview.MouseMove

        If DragDropImageInProgress Then

            'we need to adjust where the image can be placed in relation to the cursor, 
            'in essence so that it moves with the program window as well as the desktop

            Dim newX As Integer = Windows.Forms.Control.MousePosition.X - Me.Left - butPreview.Width / 2
            ' MousePosition is in screen coordinates, so subtracting the form's Left and Top makes
            ' it form-relative, and subtracting half the size centres the preview. For example,
            ' cursor X 500, form Left 100 and width 48 give Left 376. The / operator yields a
            ' Double that is rounded back into the Integer.
            Dim newY As Integer = Windows.Forms.Control.MousePosition.Y - Me.Top - butPreview.Height / 2

            butPreview.Left = newX
            butPreview.Top = newY

            Me.Refresh()

            'read the type of object we are dragging and make sure it's not a command
            'as we now only highlight buttons with color
            Dim ReadTagCode As String = treeProjects.SelectedNode.Tag
            ' Only the first character of the selected node's Tag is kept, and the highlight check
            ' below runs only when it is "C".
            ReadTagCode = ReadTagCode.Substring(0, 1)
            ' VB's And does not short-circuit, so every operand, ButtonItem75.Image.Width
            ' included, is evaluated even when the code is not "C".
            If ReadTagCode = "C" And ButtonItem15.Checked = True And butPreview.Width = ButtonItem75.Image.Width Then
                Me.CheckForButtonUnderneath()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Highlights at most one control under the preview's top-left corner, clearing earlier
    ''' highlights first, and clears highlighting when nothing is hit.
    ''' </summary>
    Public Sub CheckForButtonUnderneath()

        Dim objBar As Bar
        Dim Highlight_Made As Boolean
        Highlight_Made = False
        For Each objBar In DotNetBarManager1.Bars

            If objBar.Visible Then

                ' The preview's top-left corner is tested against the bar's bounds, offset by the
                ' navigation pane width horizontally and by the ribbon height plus 28 vertically.
                ' Both ends are exclusive.
                If butPreview.Left > objBar.Left + navPaneLeft.Width And butPreview.Left < objBar.Left + objBar.Width + navPaneLeft.Width Then
                    If butPreview.Top > objBar.Top + RibbonControl1.Height + 28 And butPreview.Top < objBar.Top + objBar.Height + RibbonControl1.Height + 28 Then

                        'Check to make sure there are panes within the bar
                        If objBar.Items.Count = 0 Then Exit For

                        Dim PagePointer As PageInfo
                        ' The selected tab's Tag holds a PageInfo whose IDs locate its project and
                        ' page in Projects.
                        PagePointer = CType(objBar.SelectedDockContainerItem.Tag, PageInfo)
                        Dim project As clsProject
                        project = CType(Projects(PagePointer.ProjectID), clsProject)
                        Dim page As clsPage
                        page = CType(project.Pages(PagePointer.PageID), clsPage)

                        Dim GuiObject As Object
                        Dim LIMITobject As PictureBox

                        Dim LimitTop As Integer
                        Dim LimitLeft As Integer
                        LIMITobject = objBar.SelectedDockContainerItem.Control.Controls.Item("LIMIT")

                        LimitLeft = 0 - LIMITobject.Left
                        LimitTop = 0 - LIMITobject.Top

                        Dim NewLeft As Integer
                        Dim NewTop As Integer
                        ' Converts the form-relative preview position into the canvas's own
                        ' coordinates. For example, preview Left 400, bar Left 0, nav pane 200 and
                        ' splitter 5 give 400-0-200-5-3 = 192, which becomes 216 after the 24
                        ' added below.
                        NewLeft = butPreview.Left - objBar.Left - navPaneLeft.Width - ExpandableSplitter1.Width - 3
                        NewTop = butPreview.Top - objBar.Top - RibbonControl1.Height - 28

                        'adjust for the DB indicator
                        NewLeft = NewLeft + 24
                        NewTop = NewTop + 24

                        'see if a normal button is visible at this location
                        For Each GuiObject In objBar.SelectedDockContainerItem.Control.Controls

                            ' Canvas helper controls are skipped so only page objects can be
                            ' highlighted. GuiObject is typed Object, so these members are
                            ' late-bound and resolved at run time.
                            If GuiObject.name = "BORDER" Then Continue For
                            If GuiObject.name = "LIMIT" Then Continue For
                            If GuiObject.name = "GROUPOBJECTBOX" Then Continue For

                            ' The point must lie strictly inside the control. With Left 200 and
                            ' Width 40, NewLeft 216 passes because 200 < 216 and 40 > 16.
                            If GuiObject.left < NewLeft And _
                                    GuiObject.width > (NewLeft - GuiObject.left) And _
                                    GuiObject.top < NewTop And _
                                    GuiObject.height > (NewTop - GuiObject.top) And _
                                    GuiObject.visible = True Then

                                'clear any other button with highlighting first
                                Call ClearObjectHighlighting(False)

                                'highlight
                                GuiObject.FlatAppearance.BorderSize = 1
                                GuiObject.FlatAppearance.BorderColor = colorObjectHighlight.SelectedColor
                                Highlight_Made = True

                                ' Leaving here stops at the first hit, so no later control is also
                                ' highlighted, and the final clear is skipped.
                                Exit Sub

                            End If

                        Next

                        ' Only the first bar containing the point is examined; if none of its
                        ' controls is hit, execution falls through to the final clear.
                        Exit For

                    End If
                End If

            End If

        Next

        'if we get to here then no object is highlighted
        'clear any other button with highlighting
        If Highlight_Made = False Then Call ClearObjectHighlighting(False)

    End Sub

    ''' <summary>
    ''' Applies the dragged command to the highlighted button. Only the first visible bar under the
    ''' preview is searched, and only the first highlighted control across its visible panes is
    ''' used. If no such control exists, nothing changes.
    ''' </summary>
    Public Sub DropCommand()

        Dim objBar As Bar
        Dim objPane As DockContainerItem
        Dim CommandTreeNode As TreeNode
        ' The node's own text becomes the command name, and the text of the node two levels up
        ' becomes the target.
        CommandTreeNode = treeProjects.SelectedNode

        'we now need to check to see if we have dropped the command onto anything.
        Dim bolcommandDroppedOnSomething As Boolean
        bolcommandDroppedOnSomething = False
        For Each objBar In DotNetBarManager1.Bars

            If objBar.Visible Then

                If butPreview.Left > objBar.Left + navPaneLeft.Width And butPreview.Left < objBar.Left + objBar.Width + navPaneLeft.Width Then
                    If butPreview.Top > objBar.Top + RibbonControl1.Height + 28 And butPreview.Top < objBar.Top + objBar.Height + RibbonControl1.Height + 28 Then
                        'canvas is visible underneath the finish location, so we can check...

                        'Check to make sure there are panes within the bar
                        If objBar.Items.Count = 0 Then Exit Sub

                        Dim GuiObject As Object
                        Dim ObjectPosition As Integer = 0
                        Dim counter As Integer = 0
                        Dim buffer As Integer = 0

                        'loop through all button panes
                        For Each objPane In objBar.Items

                            If objPane.Visible Then

                                For Each GuiObject In objPane.Control.Controls

                                    If GuiObject.name = "BORDER" Then Continue For
                                    If GuiObject.name = "LIMIT" Then Continue For
                                    If GuiObject.name = "GROUPOBJECTBOX" Then Continue For
                                    ' Controls with a border size of zero or less are passed over,
                                    ' so only a control marked by CheckForButtonUnderneath can
                                    ' receive the drop.
                                    If GuiObject.FlatAppearance.BorderSize <= 0 Then Continue For

                                    'get the object pointer reference
                                    Dim PageObjInfo As PageObjectInfo
                                    PageObjInfo = CType(GuiObject.tag, PageObjectInfo)

                                    Dim PageObj As clsPageObject
                                    PageObj = Projects(PageObjInfo.ProjectID).pages(PageObjInfo.PageID).objects(PageObjInfo.ObjectID)
                                    ' Any highlighted object other than a button aborts the drop
                                    ' with an error message.
                                    If Not PageObj.ObjectType = PageObjectType.Object_Button Then
                                        MessageBox.Show(rm.GetString("StringERROR"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Exit Sub
                                    End If

                                    'we now need to check if the button has nothing added to it - OR - has an existing "Enter Manually"
                                    'command in it.

                                    Dim ActionList As ArrayList
                                    ' Actions(1) is used when dragging to the push event and
                                    ' Actions(0) otherwise, matching the Press and Release class
                                    ' types given to new actions below.
                                    If chkCommandDragToPushEvent.Checked Then
                                        ActionList = PageObj.Actions(1)
                                    Else
                                        ActionList = PageObj.Actions(0)
                                    End If

                                    Dim Action As clsAction

                                    For Each Action In ActionList

                                        ' counter counts SendCommand actions other than "Enter
                                        ' Manually", and ObjectPosition ends at the index of the
                                        ' last one. For example, [SendCommand Vol, another type,
                                        ' SendCommand Enter Manually] gives counter 1 and
                                        ' ObjectPosition 0.
                                        If Action.Type = ActionTypes.SendCommand And Not Action.CommandName = "Enter Manually" Then
                                            counter = counter + 1
                                            ObjectPosition = buffer
                                        End If
                                        buffer = buffer + 1

                                    Next

                                    If counter > 1 Then

                                        ' With several commands already present, the user can only
                                        ' append another; No leaves the list unchanged.
                                        If MessageBox.Show(rm.GetString("String1062"), rm.GetString("WARNING"), MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then Exit Sub

                                        Action = New clsAction()
                                        'update action
                                        If chkCommandDragToPushEvent.Checked Then
                                            Action.ActionClassType = ActionClassTypes.Press
                                        Else
                                            Action.ActionClassType = ActionClassTypes.Release
                                        End If
                                        Action.Type = ActionTypes.SendCommand
                                        Action.CommandName = CommandTreeNode.Text
                                        Action.Target = CommandTreeNode.Parent.Parent.Text
                                        ActionList.Add(Action)

                                    End If

                                    If counter = 1 Then

                                        Dim result As DialogResult
                                        ' With exactly one command, Yes overwrites that action's
                                        ' name and target in place, No appends a new action, and
                                        ' Cancel leaves the list as it is.
                                        result = MessageBox.Show(rm.GetString("String1063"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                                        If result = Windows.Forms.DialogResult.Cancel Then
                                            Exit Sub
                                        End If

                                        If result = DialogResult.Yes Then
                                            Action = ActionList(ObjectPosition)
                                            'update the action
                                            Action.CommandName = CommandTreeNode.Text
                                            Action.Target = CommandTreeNode.Parent.Parent.Text
                                        End If

                                        If result = Windows.Forms.DialogResult.No Then

                                            Action = New clsAction()
                                            'update action
                                            If chkCommandDragToPushEvent.Checked Then
                                                Action.ActionClassType = ActionClassTypes.Press
                                            Else
                                                Action.ActionClassType = ActionClassTypes.Release
                                            End If
                                            Action.Type = ActionTypes.SendCommand
                                            Action.CommandName = CommandTreeNode.Text
                                            Action.Target = CommandTreeNode.Parent.Parent.Text
                                            ActionList.Add(Action)

                                        End If


                                    End If

                                    If counter = 0 Then

                                        Action = New clsAction()
                                        'update action
                                        If chkCommandDragToPushEvent.Checked Then
                                            Action.ActionClassType = ActionClassTypes.Press
                                        Else
                                            Action.ActionClassType = ActionClassTypes.Release
                                        End If
                                        Action.Type = ActionTypes.SendCommand
                                        Action.CommandName = CommandTreeNode.Text
                                        Action.Target = CommandTreeNode.Parent.Parent.Text
                                        ActionList.Add(Action)

                                    End If

                                    ' Beeps to confirm and stops, so at most one button receives
                                    ' the command per drop.
                                    Beep()
                                    Exit Sub

                                Next

                            End If

                        Next

                        ' A bar under the preview ends the search even when none of its panes held
                        ' a highlighted control.
                        Exit Sub

                    End If
                End If

            End If

        Next

    End Sub

#End Region

End Class
