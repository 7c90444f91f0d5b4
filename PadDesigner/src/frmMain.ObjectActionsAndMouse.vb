' Handles selecting, dragging and resizing page objects on the designer surface, and the ribbon
' commands that label or edit the selected object. PageObject_MouseDown chooses between a resize
' and a drag and records the start point in DragObjectStartX/Y. It also sets the current project,
' page and selection, and updates highlighting and the ribbon. PageObject_MouseMove then applies
' the drag or resize using the flags and start point that MouseDown left. A button's
' FlatAppearance.BorderSize is its highlight state: above zero means highlighted, and a drag moves
' every highlighted sibling. ClickEditText and ClickEditCrestronJoin act on
' CurrentlySelectedButton, so a press must have selected an object first.
Imports System.Math
Imports System.Resources
Imports System.Text
Imports PadDesigner.clsHardware
Imports PadDesigner.frmMain.clsProjectFileItem
Imports DevComponents.DotNetBar
Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Public Sub RefreshObjectActions(ByVal o As clsPageObject)
        ' Index 1 of Actions feeds the push label and index 0 the release label; lists 2 to 7 are
        ' summed below as gestures.
        Me.btnPushActions.Text = o.Actions(1).Count.ToString & " " & modGeneral.rm.GetString("String1048")
        Me.btnReleaseActions.Text = o.Actions(0).Count.ToString & " " & modGeneral.rm.GetString("String1049")
        Dim GestureCount As Integer = 0
        ' For example, lists 2 to 7 holding 1, 0, 2, 0, 0 and 3 actions give a gesture label that
        ' starts with 6.
        GestureCount = o.Actions(2).count + o.Actions(3).count + o.Actions(4).count + o.Actions(5).count + o.Actions(6).count + o.Actions(7).count
        Me.btnGestureActions.Text = GestureCount.ToString & " " & modGeneral.rm.GetString("String1050")
        Me.RibbonBar9.Refresh()
    End Sub

    Private Sub PageGroup_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub PageGroup_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub PageGroup_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub PageObject_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        ' A double click runs the release actions handler for the left button or the push actions
        ' handler for the right, only while RibbonBar9 is enabled. The Exit Sub leaves selection
        ' and highlighting untouched.
        If e.Clicks = 2 Then
            If RibbonBar9.Enabled Then
                If e.Button = Windows.Forms.MouseButtons.Left Then btnReleaseActions_Click(sender, New EventArgs)
                If e.Button = Windows.Forms.MouseButtons.Right Then btnPushActions_Click(sender, New EventArgs)
            End If
            Exit Sub
        End If

        Dim ButtonCurrentlyBeingClicked As Button = sender
        TempButtonState = "MOUSEDOWN"

        If e.Button = Windows.Forms.MouseButtons.Left Then
            '
            ' Determine if object is going to be dragged or sized
            '
            If e.X >= sender.width - 5 And e.Y >= sender.height - 5 Then
                ' A press within 5 pixels of the bottom right corner starts a resize, and the
                ' press point is kept so MouseMove can hold the pointer's distance from the
                ' corner. Clearing the border here means the highlighting step below always
                ' highlights the object again.
                DragObjectSizeInProgress = True
                ButtonCurrentlyBeingClicked.FlatAppearance.BorderSize = 0
                DragObjectStartX = e.X
                DragObjectStartY = e.Y
            Else
                DragObjectInProgress = True
                ' Int32.MaxValue marks the grab point as unset; the first MouseMove replaces it
                ' with the pointer position.
                DragObjectStartX = Int32.MaxValue
                DragObjectStartY = Int32.MaxValue
            End If

            If Not CurrentlySelectedButton Is Nothing Then
                Dim o As PageObjectInfo = CurrentlySelectedButton.Tag
                Try
                    Dim j As clsPageObject = Projects.Item(o.ProjectID).pages(o.PageID).Objects(o.ObjectID)
                    ' Changing the selection turns off the selected-state preview and reconfigures
                    ' the previous button. Any failure in that lookup or reconfigure is swallowed,
                    ' so the new selection still goes ahead.
                    If btnShowSelectedState.Checked Then
                        btnShowSelectedState.Checked = False
                        btnShowSelectedState.Text = modGeneral.rm.GetString("String180")
                        ConfigurePageObject(CurrentlySelectedButton, j, o.ProjectID, False, False)
                    End If
                Catch ex As Exception
                End Try
            End If
        End If

        CurrentlySelectedButton = sender
        Dim o2 As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim p As clsPage = Projects.Item(o2.ProjectID).pages(o2.PageID)

        ' These form-wide values follow the pressed object, so later ribbon commands act on its
        ' project and page.
        CurrentProjectID = o2.ProjectID
        CurrentPageID = o2.PageID
        CurrentPageOrientationPortrait = o2.Portrait

        Dim currentobject As clsPageObject = p.Objects(o2.ObjectID)

        '
        ' Images cannot be brought to front otherwise you cannot then send to back.
        '
        If currentobject.ObjectType <> PageObjectType.Object_Image Then
            sender.BringToFront()
        End If

        ribObjectProperties.Visible = True
        ribDeviceProperties.Visible = False
        ribProcessorProperties.Visible = False
        ribObjectProperties.Checked = True

        ribObjectProperties.Tag = sender.tag
        RefreshObjectProperties()


        ' A Ctrl press on a highlighted object removes it from the set. A plain press on an
        ' unhighlighted one clears the others first, while Ctrl adds it to them. A plain press on
        ' an already highlighted object keeps the whole set, so the group can be dragged together.
        If ButtonCurrentlyBeingClicked.FlatAppearance.BorderSize > 0 Then
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                ButtonCurrentlyBeingClicked.FlatAppearance.BorderSize = 0
            End If
        Else
            If (Control.ModifierKeys And Keys.Control) <> Keys.Control Then ClearObjectHighlighting(False)
            ButtonCurrentlyBeingClicked.FlatAppearance.BorderSize = 1
            ButtonCurrentlyBeingClicked.FlatAppearance.BorderColor = colorObjectHighlight.SelectedColor
        End If

        ' A return above 1 from ClearObjectHighlighting(True) switches the ribbon to group
        ' properties in place of object properties.
        If ClearObjectHighlighting(True) > 1 Then
            ribGroupProperties.Visible = True
            ribGroupProperties.Checked = True
            ribObjectProperties.Visible = False
        Else
            ribObjectProperties.Visible = True
            ribGroupProperties.Visible = False
            ribObjectProperties.Checked = True
            ribGroupProperties.Refresh()
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' BORDER and LIMIT are sent back after the object, so they stay behind it at the
            ' bottom of the order.
            ButtonCurrentlyBeingClicked.SendToBack()
            ButtonCurrentlyBeingClicked.Parent.Controls("BORDER").SendToBack()
            ButtonCurrentlyBeingClicked.Parent.Controls("LIMIT").SendToBack()
        End If
    End Sub

    ''' <summary>
    ''' Carries out the drag or resize that PageObject_MouseDown started; PageObject_MouseUp then
    ''' writes the new geometry to the page objects. A drag moves every highlighted object, as
    ''' the release stores every highlighted object.
    ''' </summary>
    Private Sub PageObject_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim b As Button = sender

        If Not DragObjectInProgress And Not DragObjectSizeInProgress Then
            ' The resize cursor shows where a press would start a resize.
            If e.X >= b.Width - 5 And e.Y >= b.Height - 5 Then
                b.Cursor = Cursors.SizeNWSE
            Else
                b.Cursor = Cursors.Default
            End If
            Exit Sub
        End If
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        If DragObjectSizeInProgress Then
            ' The pointer keeps its distance from the bottom right corner. An object that
            ' maintains its aspect ratio takes its height from the width.
            Dim offsetX As Integer = b.Width - DragObjectStartX
            Dim offsetY As Integer = b.Height - DragObjectStartY
            ' Example: width 100 and a press at X 97 give offsetX 3. A move to X 120 makes w 123
            ' and stores 120 as the new start. Width and height never go below 5.
            Dim w As Integer = Math.Max(5, e.X + offsetX)
            Dim h As Integer = Math.Max(5, e.Y + offsetY)
            Dim o As PageObjectInfo = b.Tag
            Dim po As clsPageObject = Projects(o.ProjectID).pages(o.PageID).objects(o.ObjectID)
            ' For a stored 200 by 100 object and w 123, h is CInt(61.5), which rounds to the even
            ' 62.
            If po.MaintainAspectRatio And po.Width > 0 And po.Height > 0 Then h = Math.Max(5, CInt(w * po.Height / po.Width))
            b.Size = New Size(w, h)
            DragObjectStartX = w - offsetX
            DragObjectStartY = h - offsetY
            Exit Sub
        End If

        ' The first move records where the object was grabbed.
        If DragObjectStartX = Int32.MaxValue Then
            DragObjectStartX = e.X
            DragObjectStartY = e.Y
            Exit Sub
        End If

        ' The mouse position is relative to the button being moved, so the grab point stays valid
        ' and each move shifts by the pointer's distance from it.
        Dim dx As Integer = e.X - DragObjectStartX
        Dim dy As Integer = e.Y - DragObjectStartY
        ' With snap to grid the grabbed object lands on the grid, measured from the LIMIT origin,
        ' and the others keep their distance from it.
        Dim grid As Integer = CInt(numGridSize.Value)
        If chkSnapToGrid.Checked And grid > 0 Then
            Dim limit As Control = b.Parent.Controls("LIMIT")
            ' Example: grid 10, LIMIT left 20, button left 53 and dx 4 give Round(3.7) = 4, so dx
            ' becomes 7 and the button lands at 60. Math.Round rounds halves to even.
            dx = CInt(Math.Round((b.Left + dx - limit.Left) / grid)) * grid + limit.Left - b.Left
            dy = CInt(Math.Round((b.Top + dy - limit.Top) / grid)) * grid + limit.Top - b.Top
        End If
        If dx = 0 And dy = 0 Then Exit Sub

        For Each ctrl As Control In b.Parent.Controls
            If ctrl.Name = "BORDER" Or ctrl.Name = "LIMIT" Or ctrl.Name = "GROUPOBJECTBOX" Then Continue For
            ' Every sibling other than the three named controls must be a Button for this cast.
            If CType(ctrl, Button).FlatAppearance.BorderSize > 0 Then ctrl.Location = New Point(ctrl.Left + dx, ctrl.Top + dy)
        Next
    End Sub

    Public Sub ClickEditText()
        ' CurrentlySelectedButton must already have been set by PageObject_MouseDown.
        Dim o As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim j As clsPageObject = Projects.Item(o.ProjectID).pages(o.PageID).objects(o.ObjectID)
        If (j.ObjectType = PageObjectType.Object_Button Or j.ObjectType = PageObjectType.Object_Label) Then
            Dim NewText As String = ""
            ' InputBox returns an empty string on Cancel, so Cancel and blank input both leave the
            ' text unchanged. Only buttons and labels reach this prompt.
            NewText = InputBox(modGeneral.rm.GetString("String1051"), modGeneral.rm.GetString("String1052"), "")
            If NewText <> "" Then txtTextLabel.Text = NewText
        End If
    End Sub

    Public Sub ClickEditCrestronJoin()
        Dim o As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim j As clsPageObject = Projects.Item(o.ProjectID).pages(o.PageID).objects(o.ObjectID)
        If j.ObjectType = PageObjectType.Object_Button Or j.ObjectType = PageObjectType.Object_Gauge Then
            Dim NewText As String = ""
            NewText = InputBox(modGeneral.rm.GetString("String1053"), modGeneral.rm.GetString("String1052"), "")
            ' IsNumeric accepts decimals, which CInt rounds: "12.6" becomes 13. A value beyond the
            ' Integer range is ignored.
            If NewText <> "" AndAlso IsNumeric(NewText) AndAlso CDbl(NewText) >= Integer.MinValue AndAlso CDbl(NewText) <= Integer.MaxValue Then
                Dim I As Integer = CInt(NewText)
                ' A join outside the numCrestronJoin range is ignored rather than clamped.
                If I >= numCrestronJoin.Minimum And I <= numCrestronJoin.Maximum Then
                    numCrestronJoin.Value = I
                End If
            End If
        End If
    End Sub

End Class
