' Redraws pages shown in DotNetBar dock windows and aligns the objects on them. Each dock item is
' tagged with a PageInfo that ties it to a project, a page and an orientation. RefreshPage
' rebuilds the layout control of every visible dock that shows a given page. The three alignment
' handlers follow one pattern: record an undo snapshot of the current page, then find the dock for
' the current project, page and orientation. They measure the controls whose flat border is
' visible, move them on screen, and write the matching coordinate back to the page's object model.
' Stored coordinates are offset by the position of the control named LIMIT, so model values are
' relative to it rather than to the layout control.
Imports DevComponents.DotNetBar
Imports DevComponents.AdvTree
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports Ionic.Zip
Imports PadDesigner.clsIRDatabase
Partial Public Class frmMain
    Inherits Office2007RibbonForm


    ''' <summary>
    ''' Redraws a page in every visible dock that shows it, whatever that dock's orientation. It
    ''' throws away the old layout control and asks GetPageLayout for a new one built from the
    ''' current project and page data. Docks for other pages are left as they are.
    ''' </summary>
    Sub RefreshPage(ByVal TheProjectID As Integer, ByVal ThePageID As Integer)

        Dim objProject As clsProject = modGeneral.Projects.Item(TheProjectID)
        Dim objPage As clsPage = objProject.Pages.Item(ThePageID)

        Dim objBar As Bar
        Dim dock As DockContainerItem
        Dim pinfo As PageInfo

        Dim lngTop As Integer = Integer.MinValue 'Get the highest button
        Dim lngBottom As Integer = Integer.MinValue 'Get the lowest button
        Dim lngRight As Integer = Integer.MinValue 'Get the right-most button

        Dim ThePage As clsPage
        Dim dname As clsRegion
        Dim TheArray As New ArrayList
        Dim theobj As Object

        ' Only visible bars and visible dock items are searched, so a hidden dock showing the page
        ' keeps its old layout.
        For Each objBar In Me.DotNetBarManager1.Bars
            If objBar.Visible Then
                For Each dock In objBar.Items

                    If dock.Visible Then
                        ' The Tag of each dock item is read as a PageInfo. The match below uses
                        ' only the project and page IDs, so portrait and landscape views of the
                        ' same page are both redrawn, each with its own pinfo.Portrait.
                        pinfo = dock.Tag
                        If pinfo.ProjectID = TheProjectID And pinfo.PageID = ThePageID Then

                            ' The old layout control is disposed before the new one is assigned so
                            ' its child controls are released. The replacement reuses the dock's
                            ' own PageInfo for its orientation.
                            dock.Control.Dispose()


                            'Draw the page and dock it
                            dock.Control = GetPageLayout(modGeneral.Projects(TheProjectID), modGeneral.Projects(TheProjectID).pages(ThePageID), pinfo.Portrait, pinfo, False, TheProjectID, ThePageID) 'Draw the page layout


                        End If
                    End If

                Next
            End If
        Next

    End Sub


    ''' <summary>
    ''' Aligns the selected objects of the current page to the left edge of the left-most one.
    ''' Selection is read from the screen: a control counts as selected when its
    ''' FlatAppearance.BorderSize is above zero.
    ''' </summary>
    Private Sub ButtonItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem53.Click
        ' Without a current page there is nothing to align.
        If CurrentPageID < 0 Then Exit Sub

        Dim objProject As clsProject = modGeneral.Projects.Item(modGeneral.CurrentProjectID)
        Dim objPage As clsPage = objProject.Pages.Item(modGeneral.CurrentPageID)


        Dim objBar As Bar
        Dim dock As DockContainerItem
        Dim pinfo As PageInfo
        Dim img, grpbox As PictureBox
        Dim ctl As Object
        Dim PageToolTip As ToolTip

        Dim intLeft As Integer = Integer.MaxValue 'Get the left most button
        Dim limit As Integer


        'Undo stuff
        modGeneral.Undo.UndoProjectID = modGeneral.CurrentProjectID
        ' The undo snapshot is a copy of the whole page taken before any object moves, so one undo
        ' restores every position changed below. It is recorded even when nothing turns out to be
        ' selected.
        modGeneral.Undo.UndoObjectID = modGeneral.CurrentPageID
        modGeneral.Undo.UndoType = UndoTypes.Page
        modGeneral.Undo.UndoObject = objPage.Copy(True)
        modGeneral.Undo.UndoDateTime = Now
        modGeneral.Undo.UndoDescription = modGeneral.rm.GetString("String1072")


        For Each objBar In Me.DotNetBarManager1.Bars
            If objBar.Visible Then
                For Each dock In objBar.Items

                    If dock.Visible Then
                        pinfo = dock.Tag
                        ' Unlike RefreshPage, the orientation must match too, because the
                        ' positions written back go to either the portrait or the landscape
                        ' coordinates.
                        If pinfo.ProjectID = modGeneral.CurrentProjectID And pinfo.PageID = modGeneral.CurrentPageID And pinfo.Portrait = modGeneral.CurrentPageOrientationPortrait Then
                            grpbox = dock.Control.Controls.Item("GROUPOBJECTBOX")
                            ' LIMIT's Left is the screen offset of the page origin, and negating
                            ' it turns a screen position into a model position. For example, with
                            ' LIMIT at Left 20, a button moved to Left 50 is stored as X 30.
                            limit = -dock.Control.Controls.Item("LIMIT").Left


                            For Each ctl In dock.Control.Controls
                                ' BORDER, LIMIT and GROUPOBJECTBOX belong to the layout frame and
                                ' are never measured or moved. Controls are late-bound through
                                ' Object, so name, FlatAppearance and left are resolved at run
                                ' time.
                                If ctl.name = "BORDER" Or ctl.name = "LIMIT" Or ctl.name = "GROUPOBJECTBOX" Then
                                ElseIf ctl.FlatAppearance.BorderSize > 0 Then
                                    'Find the left-most object
                                    If ctl.left < intLeft Then
                                        ' After this pass intLeft holds the smallest Left among
                                        ' the selected controls. With no selection it stays at
                                        ' Integer.MaxValue, but the second pass then moves
                                        ' nothing.
                                        intLeft = ctl.left
                                    End If

                                End If

                            Next


                            ' The second pass runs only after the extreme is known, because moving
                            ' controls during the search would change it.
                            For Each ctl In dock.Control.Controls
                                If ctl.name = "BORDER" Or ctl.name = "LIMIT" Or ctl.name = "GROUPOBJECTBOX" Then
                                Else
                                    'Get the Tag of the control
                                    Dim tg As PageObjectInfo = ctl.tag

                                    If ctl.FlatAppearance.BorderSize > 0 Then
                                        'Change the button position
                                        ctl.left = intLeft
                                        ' Each object keeps separate portrait and landscape
                                        ' positions. The control's own PageObjectInfo tag decides
                                        ' which one is updated, and its ObjectID indexes the
                                        ' page's Objects collection.
                                        If tg.Portrait = True Then
                                            objPage.Objects(tg.ObjectID).portrait_X = intLeft + limit
                                        Else
                                            objPage.Objects(tg.ObjectID).landscape_X = intLeft + limit
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Lines up the right edges of the selected objects with the right-most edge among them. It
    ''' uses the same selection, undo and LIMIT offset rules as the left alignment.
    ''' </summary>
    Private Sub ButtonItem55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem55.Click
        If CurrentPageID < 0 Then Exit Sub

        Dim objProject As clsProject = modGeneral.Projects.Item(modGeneral.CurrentProjectID)
        Dim objPage As clsPage = objProject.Pages.Item(modGeneral.CurrentPageID)

        Dim objBar As Bar
        Dim dock As DockContainerItem
        Dim pinfo As PageInfo
        Dim img, grpbox As PictureBox
        Dim ctl As Object
        Dim PageToolTip As ToolTip


        ' Despite its name, intLeft here tracks the largest right edge (Left plus Width). It
        ' starts at Integer.MinValue so the first selected control always replaces it.
        Dim intLeft As Integer = Integer.MinValue 'Get the right most button
        Dim limit As Integer


        'Undo stuff
        modGeneral.Undo.UndoProjectID = modGeneral.CurrentProjectID
        modGeneral.Undo.UndoObjectID = modGeneral.CurrentPageID
        modGeneral.Undo.UndoType = UndoTypes.Page
        modGeneral.Undo.UndoObject = objPage.Copy(True)
        modGeneral.Undo.UndoDateTime = Now
        modGeneral.Undo.UndoDescription = modGeneral.rm.GetString("String1072")


        For Each objBar In Me.DotNetBarManager1.Bars
            If objBar.Visible Then
                For Each dock In objBar.Items

                    If dock.Visible Then
                        pinfo = dock.Tag
                        If pinfo.ProjectID = modGeneral.CurrentProjectID And pinfo.PageID = modGeneral.CurrentPageID And pinfo.Portrait = modGeneral.CurrentPageOrientationPortrait Then
                            grpbox = dock.Control.Controls.Item("GROUPOBJECTBOX")
                            limit = -dock.Control.Controls.Item("LIMIT").Left


                            For Each ctl In dock.Control.Controls
                                If ctl.name = "BORDER" Or ctl.name = "LIMIT" Or ctl.name = "GROUPOBJECTBOX" Then
                                ElseIf ctl.FlatAppearance.BorderSize > 0 Then
                                    'Find the right-most object
                                    If ctl.left + ctl.width > intLeft Then
                                        intLeft = ctl.left + ctl.width
                                    End If

                                End If

                            Next


                            For Each ctl In dock.Control.Controls
                                If ctl.name = "BORDER" Or ctl.name = "LIMIT" Or ctl.name = "GROUPOBJECTBOX" Then
                                Else
                                    'Get the Tag of the control
                                    Dim tg As PageObjectInfo = ctl.tag

                                    If ctl.FlatAppearance.BorderSize > 0 Then
                                        'Change the button position
                                        ctl.left = intLeft - ctl.width
                                        ' Each control's new Left is the shared right edge minus
                                        ' its own width. For example, right edges 100 and 130 with
                                        ' widths 40 and 60 give an edge of 130, so the controls
                                        ' get Left 90 and 70. With LIMIT at Left 20 they are
                                        ' stored as X 70 and 50.
                                        If tg.Portrait = True Then
                                            objPage.Objects(tg.ObjectID).portrait_X = intLeft - ctl.width + limit
                                        Else
                                            objPage.Objects(tg.ObjectID).landscape_X = intLeft - ctl.width + limit
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Centres the selected objects vertically on the average of their vertical centres. It uses
    ''' the same selection, undo and LIMIT offset rules as the horizontal alignments, but works on
    ''' Top and the Y coordinates.
    ''' </summary>
    Private Sub ButtonItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem51.Click
        If CurrentPageID < 0 Then Exit Sub

        Dim objProject As clsProject = modGeneral.Projects.Item(modGeneral.CurrentProjectID)
        Dim objPage As clsPage = objProject.Pages.Item(modGeneral.CurrentPageID)


        Dim objBar As Bar
        Dim dock As DockContainerItem
        Dim pinfo As PageInfo
        Dim img, grpbox As PictureBox
        Dim ctl As Object
        Dim PageToolTip As ToolTip

        Dim lngTop As Integer = Integer.MinValue 'Get the highest button
        Dim limit As Integer
        Dim count As Integer = Integer.MaxValue 'Get the lowest button
        Dim total As Integer = 0
        Dim lngAverage As Integer


        'Undo stuff
        modGeneral.Undo.UndoProjectID = modGeneral.CurrentProjectID
        modGeneral.Undo.UndoObjectID = modGeneral.CurrentPageID
        modGeneral.Undo.UndoType = UndoTypes.Page
        modGeneral.Undo.UndoObject = objPage.Copy(True)
        modGeneral.Undo.UndoDateTime = Now
        modGeneral.Undo.UndoDescription = modGeneral.rm.GetString("String1072")


        For Each objBar In Me.DotNetBarManager1.Bars
            If objBar.Visible Then
                For Each dock In objBar.Items

                    If dock.Visible Then
                        pinfo = dock.Tag
                        If pinfo.ProjectID = modGeneral.CurrentProjectID And pinfo.PageID = modGeneral.CurrentPageID And pinfo.Portrait = modGeneral.CurrentPageOrientationPortrait Then
                            grpbox = dock.Control.Controls.Item("GROUPOBJECTBOX")
                            ' Here the offset comes from LIMIT's Top, since Y positions are being
                            ' written.
                            limit = -dock.Control.Controls.Item("LIMIT").Top
                            ' The sum and the count are reset for each matching dock, so each dock
                            ' averages only its own controls.
                            lngAverage = 0
                            total = 0


                            ' Height / 2 is a Double division, so a half-pixel centre is rounded
                            ' each time the sum is stored back into the Integer lngAverage. The
                            ' average is rounded the same way when it is divided.
                            For Each ctl In dock.Control.Controls
                                If ctl.name = "BORDER" Or ctl.name = "LIMIT" Or ctl.name = "GROUPOBJECTBOX" Then
                                ElseIf ctl.FlatAppearance.BorderSize > 0 Then
                                    'add up the vertical centres
                                    lngAverage += ctl.top + (ctl.height / 2)
                                    ' total is the divisor of the average below; with nothing
                                    ' selected it stays 0 and nothing moves.
                                    total += 1

                                End If

                            Next

                            'get the average
                            If total > 0 Then lngAverage = lngAverage / total

                            ' For example, tops 10 and 50 with heights 20 and 40 give centres 20
                            ' and 70 and an average of 45, so the controls get Top 35 and 25. With
                            ' LIMIT at Top 20 they are stored as Y 15 and 5.
                            For Each ctl In dock.Control.Controls
                                If ctl.name = "BORDER" Or ctl.name = "LIMIT" Or ctl.name = "GROUPOBJECTBOX" Then
                                Else
                                    'Get the Tag of the control
                                    Dim tg As PageObjectInfo = ctl.tag

                                    If ctl.FlatAppearance.BorderSize > 0 Then
                                        'Change the button position
                                        ctl.top = lngAverage - (ctl.height / 2)
                                        ' As in the horizontal handlers, the tag's Portrait flag
                                        ' picks which Y coordinate of the object is written. The
                                        ' stored value is the same Top that was just set on
                                        ' screen, shifted by the LIMIT offset.
                                        If tg.Portrait = True Then
                                            objPage.Objects(tg.ObjectID).portrait_y = lngAverage - (ctl.height / 2) + limit
                                        Else
                                            objPage.Objects(tg.ObjectID).landscape_y = lngAverage - (ctl.height / 2) + limit
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        Next

    End Sub

End Class
