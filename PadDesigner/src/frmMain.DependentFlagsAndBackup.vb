' Event handlers on the main designer form that act on the page currently open in the active
' project. They cover editing a page's load actions in a modal action dialog, copying checkbox and
' combo values onto the selected page object, making bordered objects on the open page match the
' smallest or largest of them, and highlighting every visible object on that page. A timer also
' saves backups of projects that have a filename. The handlers find the open page by walking the
' visible bars of DotNetBarManager1 and matching each item's PageInfo tag to CurrentProjectID,
' CurrentPageID and CurrentPageOrientationPortrait. The property handlers read
' CurrentlySelectedButton.Tag, so an object must already be selected.
Imports DevComponents.DotNetBar
Imports clsIRDatabase
Imports DevComponents.DotNetBar.Controls
Imports JalneRoControlLibrary
Imports System.Drawing.Imaging
Imports System.Data
Imports System.Net.Sockets
Imports System.Text

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Opens the action editor for the current page's startup actions, with repeating allowed.
    ''' Subpages are refused with a message before the dialog is built.
    ''' </summary>
    Private Sub ButtonItem72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem72.Click
        Dim a As frmAction
        Dim thePage As clsPage

        ' A negative CurrentPageID means no page is open, so there is nothing to edit.
        If CurrentPageID < 0 Then Exit Sub
        thePage = Projects(CurrentProjectID).pages(CurrentPageID)
        If thePage.Subpage = True Then
            MessageBox.Show(rm.GetString("String1092"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        a = New frmAction

        SetActionWindowDefaults(a)

        a.theActions = Projects(CurrentProjectID).pages(CurrentPageID).startupactions
        a.ActionType = ActionClassTypes.PageLoad
        a.project = Projects(CurrentProjectID)
        a.Caption = rm.GetString("String1093")
        a.AllowRepeat = True

        a.ShowDialog()
        ' The edited list is assigned back to the page only when the dialog reports UndoUsed as
        ' True; otherwise this handler makes no assignment.
        If a.UndoUsed = True Then
            Projects(CurrentProjectID).pages(CurrentPageID).startupactions = a.theActions
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' explicitly.
        a.Dispose()

    End Sub

    Private Sub cboDependentFlagValue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDependentFlagValue.SelectedIndexChanged
        Dim xx As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim thePageObject As clsPageObject = Projects(xx.ProjectID).pages(xx.PageID).objects(xx.ObjectID)

        ' Index 0 maps to True, and every other index maps to False, including -1 when nothing is
        ' chosen.
        If cboDependentFlagValue.SelectedIndex = 0 Then
            thePageObject.ActionEnableFlagValue = True
        Else
            thePageObject.ActionEnableFlagValue = False
        End If
    End Sub

    ''' <summary>
    ''' Resizes every bordered object on the open page to the dimensions of the bordered object with
    ''' the smallest area. For example, 40x30 (area 1200) and 50x20 (area 1000) both become 50x20.
    ''' Because the comparison is strict, the first of several equal areas wins.
    ''' </summary>
    Private Sub ButtonItem73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem73.Click
        Dim thePage As clsPage
        Dim theProject As clsProject

        Dim w As Integer
        Dim h As Integer
        Dim s As Integer

        ' Starting at Integer.MaxValue means the first bordered object always becomes the initial
        ' minimum.
        Dim w2 As Integer = Integer.MaxValue
        Dim h2 As Integer = Integer.MaxValue
        Dim s2 As Integer = Integer.MaxValue

        Dim po As PageObjectInfo
        Dim poX As clsPageObject
        Dim a As clsActionStep
        Dim New_Action_ID As Integer
        Dim x As Integer
        Dim b As Integer

        Dim thebar As Bar
        Dim thePageItem As DockContainerItem
        Dim pi As PageInfo
        Dim hightlight As PictureBox
        Dim btnX As Object
        Dim ObjectsToBeResized As New ArrayList

        If CurrentPageID < 0 Then Exit Sub

        theProject = Projects(CurrentProjectID)
        thePage = theProject.pages(CurrentPageID)


        ' The whole page is copied into Undo before any change is made, even when fewer than two
        ' objects end up qualifying.
        Undo.UndoProjectID = CurrentProjectID
        Undo.UndoObjectID = CurrentPageID
        Undo.UndoType = UndoTypes.Page
        Undo.UndoObject = thePage.Copy(True)
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String1094")

        Dim x1 As Integer

        For Each thebar In DotNetBarManager1.Bars
            If thebar.Visible = True Then
                For Each thePageItem In thebar.Items
                    If thePageItem.Visible = True Then
                        pi = thePageItem.Tag
                        If pi.ProjectID = CurrentProjectID And pi.PageID = CurrentPageID And pi.Portrait = CurrentPageOrientationPortrait Then
                            hightlight = thePageItem.Control.Controls("GROUPOBJECTBOX")

                            For Each btnX In thePageItem.Control.Controls

                                ' The frame controls named BORDER, LIMIT and GROUPOBJECTBOX fall
                                ' into the empty branch so they are never measured or resized. A
                                ' border size above zero is how objects are marked when
                                ' highlighted.
                                If btnX.name = "BORDER" Or btnX.name = "LIMIT" Or btnX.name = "GROUPOBJECTBOX" Then
                                ElseIf btnX.FlatAppearance.BorderSize > 0 Then
                                    If btnX.width * btnX.height < s2 Then
                                        s2 = btnX.width * btnX.height
                                        w2 = btnX.width
                                        h2 = btnX.height
                                    End If
                                    ObjectsToBeResized.Add(btnX)
                                End If

                            Next


                            ' With only one bordered object there is nothing to match, so resizing
                            ' needs at least two.
                            If ObjectsToBeResized.Count > 1 Then

                                For x1 = 0 To ObjectsToBeResized.Count - 1

                                    btnX = ObjectsToBeResized.Item(x1)
                                    po = btnX.tag

                                    ' Subpage objects keep their size, but they were still
                                    ' measured above, so a subpage can set the size applied to the
                                    ' others.
                                    If thePage.objects(po.ObjectID).ObjectType <> PageObjectType.Object_SubPage Then

                                        ' Both the control and the stored page object get the new
                                        ' size, keeping what is shown and what is saved in step.
                                        btnX.width = w2
                                        btnX.height = h2

                                        thePage.objects(po.ObjectID).height = h2
                                        thePage.objects(po.ObjectID).width = w2

                                        ConfigurePageObject(btnX, thePage.objects(po.ObjectID), po.ProjectID, False, False)

                                    End If
                                Next


                            End If
                        End If
                    End If
                Next
            End If
        Next


    End Sub

    ''' <summary>
    ''' Mirrors the shrink handler but uses the largest area. With 40x30 (area 1200) and 50x20 (area
    ''' 1000), both become 40x30, and among equal areas the first one found is kept.
    ''' </summary>
    Private Sub ButtonItem74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem74.Click
        Dim thePage As clsPage
        Dim theProject As clsProject

        Dim w As Integer
        Dim h As Integer
        Dim s As Integer

        ' Integer.MinValue guarantees the first bordered object replaces the starting maximum.
        Dim w2 As Integer = Integer.MinValue
        Dim h2 As Integer = Integer.MinValue
        Dim s2 As Integer = Integer.MinValue

        Dim po As PageObjectInfo
        Dim poX As clsPageObject
        Dim a As clsActionStep
        Dim New_Action_ID As Integer
        Dim x As Integer
        Dim b As Integer

        Dim thebar As Bar
        Dim thePageItem As DockContainerItem
        Dim pi As PageInfo
        Dim hightlight As PictureBox
        Dim btnX As Object
        Dim ObjectsToBeResized As New ArrayList

        If CurrentPageID < 0 Then Exit Sub

        theProject = Projects(CurrentProjectID)
        thePage = theProject.pages(CurrentPageID)


        Undo.UndoProjectID = CurrentProjectID
        Undo.UndoObjectID = CurrentPageID
        Undo.UndoType = UndoTypes.Page
        Undo.UndoObject = thePage.Copy(True)
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String1094")

        Dim x1 As Integer

        For Each thebar In DotNetBarManager1.Bars
            If thebar.Visible = True Then
                For Each thePageItem In thebar.Items
                    If thePageItem.Visible = True Then
                        pi = thePageItem.Tag
                        If pi.ProjectID = CurrentProjectID And pi.PageID = CurrentPageID And pi.Portrait = CurrentPageOrientationPortrait Then
                            hightlight = thePageItem.Control.Controls("GROUPOBJECTBOX")

                            For Each btnX In thePageItem.Control.Controls

                                If btnX.name = "BORDER" Or btnX.name = "LIMIT" Or btnX.name = "GROUPOBJECTBOX" Then
                                ElseIf btnX.FlatAppearance.BorderSize > 0 Then
                                    ' The strict greater-than comparison means a later object of
                                    ' equal area never replaces the earlier one.
                                    If btnX.width * btnX.height > s2 Then
                                        s2 = btnX.width * btnX.height
                                        w2 = btnX.width
                                        h2 = btnX.height
                                    End If
                                    ObjectsToBeResized.Add(btnX)
                                End If

                            Next


                            If ObjectsToBeResized.Count > 1 Then

                                For x1 = 0 To ObjectsToBeResized.Count - 1

                                    btnX = ObjectsToBeResized.Item(x1)
                                    po = btnX.tag

                                    If thePage.objects(po.ObjectID).ObjectType <> PageObjectType.Object_SubPage Then

                                        btnX.width = w2
                                        btnX.height = h2

                                        thePage.objects(po.ObjectID).height = h2
                                        thePage.objects(po.ObjectID).width = w2

                                        ConfigurePageObject(btnX, thePage.objects(po.ObjectID), po.ProjectID, False, False)

                                    End If
                                Next


                            End If
                        End If
                    End If
                Next
            End If
        Next


    End Sub

    ''' <summary>
    ''' Highlights every visible object on the open page by giving it a one-pixel border in the
    ''' highlight colour. This is the same border test the resize handlers use to pick objects.
    ''' </summary>
    Private Sub ButtonItem75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem75.Click
        Dim po As PageObjectInfo
        Dim thePage As clsPage
        Dim theProject As clsProject
        Dim thebar As Bar
        Dim thePageItem As DockContainerItem
        Dim pi As PageInfo
        Dim hightlight As PictureBox
        Dim btnX As Object
        Dim bb As Integer
        Dim a As Boolean

        If CurrentPageID = -1 Then Exit Sub

        theProject = Projects(CurrentProjectID)
        thePage = theProject.pages(CurrentPageID)

        a = False

        ' Existing highlighting is cleared first so the result depends only on this pass.
        ClearObjectHighlighting(False)

        For Each thebar In DotNetBarManager1.Bars
            If thebar.Visible = True Then
                For Each thePageItem In thebar.Items
                    If thePageItem.Visible = True Then
                        pi = thePageItem.Tag
                        If pi.ProjectID = CurrentProjectID And pi.PageID = CurrentPageID And pi.Portrait = CurrentPageOrientationPortrait Then
                            hightlight = thePageItem.Control.Controls("GROUPOBJECTBOX")
                            bb = 0 - thePageItem.Control.Controls("LIMIT").Left

                            For Each btnX In thePageItem.Control.Controls

                                ' Hidden controls and the frame controls are skipped, so they stay
                                ' unhighlighted.
                                If btnX.name = "BORDER" Or btnX.name = "LIMIT" Or btnX.name = "GROUPOBJECTBOX" Or btnX.visible = False Then
                                Else

                                    po = btnX.tag

                                    ' The group properties panel replaces the object panel as soon
                                    ' as one object qualifies. If none qualify, the panels are
                                    ' left unchanged.
                                    ribGroupProperties.Visible = True
                                    ribGroupProperties.Checked = True
                                    ribObjectProperties.Visible = False

                                    btnX.FlatAppearance.BorderSize = 1
                                    btnX.FlatAppearance.BorderColor = colorObjectHighlight.SelectedColor

                                    a = True

                                End If

                            Next

                            ' Only the first matching page view is processed; the handler returns
                            ' without scanning the remaining bars.
                            Exit Sub

                        End If

                    End If
                Next
            End If
        Next

    End Sub

    Private Sub docBar_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles docBar.ItemClick

    End Sub

    Private Sub chkCrestronRequestFeedback_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkCrestronRequestFeedback.CheckedChanged
        ' NotLoaded guards against writing to the selected object while the form's controls are
        ' still being filled in.
        If NotLoaded = True Then Exit Sub
        Dim xx As PageObjectInfo = CurrentlySelectedButton.Tag
        Dim thePageObject As clsPageObject = Projects(xx.ProjectID).pages(xx.PageID).objects(xx.ObjectID)
        thePageObject.CrestronRequestFeedback = chkCrestronRequestFeedback.Checked
    End Sub

    ''' <summary>
    ''' AutoSaveBackupTime holds the next due time. A tick more than one second past it saves all
    ''' projects that have a filename and pushes the next due time five minutes ahead. For example,
    ''' with a due time of 10:00:00 and a tick at 10:00:02, the difference is 2, so saving runs and
    ''' the next due time becomes 10:05:02.
    ''' </summary>
    Private Sub tmrSaveBackup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSaveBackup.Tick
        Dim PRJID As Integer
        If DateDiff(DateInterval.Second, AutoSaveBackupTime, Now) > 1 Then
            ' The next due time is set before saving starts, so a slow or failing save does not
            ' cause immediate repeats on later ticks.
            AutoSaveBackupTime = Now.AddMinutes(5)
            For PRJID = 0 To Projects.Count - 1
                ' Projects with an empty filename have never been saved and are skipped.
                If Projects(PRJID).filename <> "" Then
                    Try
                        ' Each save is wrapped separately and exceptions are discarded, so one
                        ' failing project does not stop the others or the timer.
                        SaveProject(PRJID, True)
                    Catch ex As Exception
                    End Try
                End If
            Next
        End If

    End Sub

    Private Sub frmMain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

    End Sub

    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' The minimum size of 600x400 is enforced only when a user resize ends, so the window can
        ' be dragged smaller until the mouse is released.
        If Me.Width < 600 Then Me.Width = 600
        If Me.Height < 400 Then Me.Height = 400
    End Sub

    Private Sub ButtonItem76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem76.Click
        CreateNewPage(True)
    End Sub
End Class
