' Runs ribbon commands of the main designer form: aligning the selected buttons of the open page
' to one horizontal center, spacing them evenly on the vertical axis, creating and opening
' projects, deleting a subpage, and filling the shared Copier container for copy and paste. The
' layout commands find the open page by scanning visible dock bars for the item whose PageInfo tag
' matches the current project, page and orientation. They treat a control as selected when its
' flat border is wider than zero, and they move both the on-screen control and the stored portrait
' or landscape coordinate. Each layout command stores a copy of the page in Undo before it changes
' anything. The copy commands record the source and then put page info or page objects into
' Copier.Items, depending on which ribbon panel is showing.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.IO.Compression
Imports System.Media
Imports System.Security.Cryptography
Imports System.Data.SQLite
Imports Microsoft.Win32

Partial Public Class frmMain

    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Variables and Properties"

#End Region

    ''' <summary>
    ''' Aligns the selected buttons on the open page to the mean of their horizontal centers.
    ''' Example: lefts 10 and 50 with widths 20 and 40 give centers 20 and 70 and a mean of 45, so
    ''' the new lefts are 35 and 25.
    ''' </summary>
    Private Sub ButtonItem54_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem54.Click
        If CurrentPageID < 0 Then Exit Sub
        Dim x As Integer
        Dim b As Bar
        Dim i As DockContainerItem
        Dim po As clsPage
        Dim poi As PageInfo
        Dim smallestleft As Integer = Integer.MinValue
        Dim biggest As Integer = Integer.MaxValue
        Dim cnt As Integer = 0

        Dim pr As clsProject
        pr = Projects(CurrentProjectID)
        po = pr.Pages(CurrentPageID)
        Dim pic As PictureBox
        Dim obj As Object
        Dim adjustment As Integer

        ' The whole page is snapshotted before any move, so the alignment can be undone as one
        ' page-level step; the snapshot is stored even when nothing is selected.
        Undo.UndoProjectID = CurrentProjectID
        Undo.UndoObjectID = CurrentPageID
        Undo.UndoType = UndoTypes.Page
        Undo.UndoObject = po.Copy(True)
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String1072")

        'Gather up the init information for these items
        For Each b In Me.DotNetBarManager1.Bars 'check the bar is visible so we don't dereference objects we don't need
            If b.Visible Then
                For Each i In b.Items 'hold up to date with visible pages ?
                    If i.Visible Then
                        poi = i.Tag
                        ' Only the dock item that shows the current page in its current
                        ' orientation is edited; other open pages and the other orientation are
                        ' left alone.
                        If poi.ProjectID = CurrentProjectID And poi.PageID = CurrentPageID And poi.Portrait = CurrentPageOrientationPortrait Then
                            pic = i.Control.Controls("GROUPOBJECTBOX")
                            ' LIMIT's left edge marks the page origin inside the panel, and
                            ' negating it gives the offset that turns panel coordinates into
                            ' stored page coordinates. Example: a LIMIT.Left of 5 makes the
                            ' adjustment -5, so a control at left 35 is saved as x 30.
                            adjustment = i.Control.Controls("LIMIT").Left * -1
                            For Each obj In i.Control.Controls
                                ' BORDER, LIMIT and GROUPOBJECTBOX are the panel's own helper
                                ' controls and are never moved; any other control with a border
                                ' wider than zero counts as selected.
                                If obj.name = "BORDER" Or obj.name = "LIMIT" Or obj.name = "GROUPOBJECTBOX" Then
                                ElseIf obj.FlatAppearance.BorderSize > 0 Then
                                    ' The "/" gives a Double, which is rounded when it is assigned
                                    ' to the Integer sum.
                                    x = x + obj.left + (obj.width / 2)
                                    cnt += 1
                                End If
                            Next
                            ' With no selected controls, cnt stays zero, the division is skipped
                            ' and the next loop finds nothing to move.
                            If cnt > 0 Then x = x / cnt

                            For Each obj In i.Control.Controls
                                If obj.name = "BORDER" Or obj.name = "LIMIT" Or obj.name = "GROUPOBJECTBOX" Then
                                Else
                                    Dim info As PageObjectInfo = obj.tag
                                    If obj.FlatAppearance.BorderSize > 0 Then
                                        obj.left = x - (obj.width / 2)
                                        ' The object's own tag decides whether the portrait or the
                                        ' landscape coordinate is written, so the on-screen move
                                        ' and the stored value stay in step.
                                        If info.Portrait = True Then
                                            po.Objects(info.ObjectID).portrait_x = x - (obj.width / 2) + adjustment
                                        Else
                                            po.Objects(info.ObjectID).landscape_x = x - (obj.width / 2) + adjustment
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
    ''' Spreads the selected buttons so their vertical centers are evenly spaced between the highest
    ''' and lowest center. Example: centers 100, 130 and 220 give a space of 120/2 = 60, so the
    ''' objects end up centered at 100, 160, and the last one stays at 220.
    ''' </summary>
    Private Sub ButtonItem56_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem56.Click
        If CurrentPageID < 0 Then Exit Sub
        Dim b As Bar
        Dim i As DockContainerItem
        Dim po As clsPage
        Dim poi As PageInfo

        Dim smallesttop As Integer = Integer.MaxValue
        Dim biggesttop As Integer = Integer.MinValue

        Dim pr As clsProject
        pr = Projects(CurrentProjectID)
        po = pr.Pages(CurrentPageID)

        Dim pic As PictureBox
        Dim obj As Object
        Dim adjustment As Integer

        Dim arrList As New ArrayList
        Dim toppos As Integer
        Dim x As Integer

        Undo.UndoProjectID = CurrentProjectID
        Undo.UndoObjectID = CurrentPageID
        Undo.UndoType = UndoTypes.Page
        Undo.UndoObject = po.Copy(True)
        Undo.UndoDateTime = Now
        Undo.UndoDescription = rm.GetString("String1073")

        'Gather up the init information for these items
        For Each b In Me.DotNetBarManager1.Bars 'check the bar is visible so we don't dereference objects we don't need
            If b.Visible Then
                For Each i In b.Items 'hold up to date with visible pages ?
                    If i.Visible Then
                        poi = i.Tag
                        If poi.ProjectID = CurrentProjectID And poi.PageID = CurrentPageID And poi.Portrait = CurrentPageOrientationPortrait Then
                            pic = i.Control.Controls("GROUPOBJECTBOX")
                            ' As in the horizontal alignment, negating LIMIT's top turns panel Y
                            ' values into stored page Y values.
                            adjustment = i.Control.Controls("LIMIT").Top * -1
                            For Each obj In i.Control.Controls
                                If obj.name = "BORDER" Or obj.name = "LIMIT" Or obj.name = "GROUPOBJECTBOX" Then
                                ElseIf obj.FlatAppearance.BorderSize > 0 Then
                                    ' The extremes are taken over vertical centers, not top edges,
                                    ' so objects of different heights line up by their middles.
                                    If obj.top + obj.height / 2 < smallesttop Then smallesttop = obj.top + obj.height / 2
                                    If obj.top + obj.height / 2 > biggesttop Then biggesttop = obj.top + obj.height / 2
                                    arrList.Add(obj)
                                End If
                            Next
                            ' With two or fewer selected, there is nothing between the ends to
                            ' spread, so the handler leaves; the undo snapshot has already been
                            ' replaced by then.
                            If arrList.Count <= 2 Then Exit Sub 'EXIT SUB EARLY
                            toppos = smallesttop 'first pos
                            Dim space As Integer = (biggesttop - smallesttop) / (arrList.Count - 1)
                            ' Each pass takes the remaining object with the smallest top, centers
                            ' it on toppos and then steps toppos by the gap. The loop stops with
                            ' one object left, which keeps its current position as the bottom end.
                            Do While arrList.Count > 1
                                smallesttop = Integer.MaxValue
                                Dim mypos As Integer
                                For x = 0 To arrList.Count - 1
                                    obj = arrList(x)
                                    If obj.top < smallesttop Then
                                        smallesttop = obj.top
                                        mypos = x
                                    End If
                                Next
                                obj = arrList(mypos)
                                Dim info As PageObjectInfo = obj.tag
                                obj.top = toppos - (obj.height / 2)
                                If info.Portrait = True Then
                                    po.Objects(info.ObjectID).portrait_Y = toppos - (obj.height / 2) + adjustment 'this needs to be added
                                Else
                                    po.Objects(info.ObjectID).landscape_Y = toppos - (obj.height / 2) + adjustment
                                End If
                                toppos += space
                                arrList.RemoveAt(mypos)
                            Loop
                        End If
                    End If
                Next
            End If
        Next

    End Sub

    Private Sub ButtonItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem41.Click
        CreateNewProject()
    End Sub

    Private Sub Office2007StartButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Office2007StartButton1.Click

    End Sub

    ''' <summary>
    ''' Shows the open dialog limited to .pad files, with a localized description, and passes the
    ''' chosen path to OpenProjectFile; cancelling does nothing.
    ''' </summary>
    Public Sub OpenProject()
        With OpenFileDialog2
            .Filter = rm.GetString("String704") & "|*.pad"
            If DEBUG_VERSION Then
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                OpenProjectFile(.FileName)
            End If
        End With


    End Sub

    Private Sub ButtonItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem43.Click
        OpenProject()
    End Sub

    Private Sub RibbonPanel6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonPanel6.Click

    End Sub

    Private Sub ButtonItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub cboTransition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTransition.Click

    End Sub

    ''' <summary>
    ''' After a Yes on a prompt that defaults to Cancel, flags the subpage named like the selected
    ''' tree node as deleted rather than removing it from the collection.
    ''' </summary>
    Private Sub ButtonItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem42.Click
        Dim subPage As clsSubPage
        If MessageBox.Show(rm.GetString("String1074"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3) = Windows.Forms.DialogResult.Yes Then
            For Each subPage In Projects(CurrentProjectID).pages(CurrentPageID).subpages
                ' Subpages already flagged are skipped, so only a live one with that name is
                ' flagged, and the handler stops after the first match.
                If (subPage.Name = treeProjects.SelectedNode.Text) And (Not subPage.Deleted) Then


                    subPage.Deleted = True


                    Dim par As TreeNode = treeProjects.SelectedNode.Parent
                    treeProjects.SelectedNode.Remove()
                    treeProjects.SelectedNode = par
                    ' A left click on the parent node is simulated so the form refreshes its view
                    ' as if the user had chosen that node.
                    Dim newargs As New TreeNodeMouseClickEventArgs(par, MouseButtons.Left, 1, 1, 1)
                    treeProjects_NodeMouseClick(treeProjects, newargs)

                    Exit Sub
                End If
            Next
        End If

    End Sub

#Region "copy paste"


    ''' <summary>
    ''' Resets the shared Copier, records the source project, page, orientation and file, then picks
    ''' what to copy from the visible ribbon panel. Group properties means several objects, object
    ''' properties means one object, and a focused tree whose node tag starts with "L" means a page.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click

        Copier.Items.Clear()
        Copier.CopyType = clsCopyContainer.CopyTypes.Copy
        Copier.Contains = clsCopyContainer.CopyContains.Blank
        ' The Copy methods below clear the items and reset the type and contents, but these source
        ' fields stay as set here.
        Copier.ProjectID = CurrentProjectID
        Copier.PageID = CurrentPageID
        Copier.Portrait = CurrentPageOrientationPortrait
        Copier.Projectfilename = Projects(CurrentProjectID).filename
        If ribGroupProperties.Visible = True Then
            'Copy selected objects
            CopyGroupObjects()
            Exit Sub
        ElseIf ribObjectProperties.Visible = True Then
            'Copy current selected object.
            CopyObject()
            Exit Sub
        ElseIf treeProjects.Focused = True AndAlso treeProjects.SelectedNode.Tag.ToString.Substring(0, 1) = "L" Then
            'Copy page.
            CopyPage(treeProjects.SelectedNode)
        End If
    End Sub

    ''' <summary>
    ''' Stores a PageInfo for the page behind the tree node. The tag's first character is the type
    ''' letter and the rest is the page ID, so "L12" gives page 12. Only the project and page are
    ''' set.
    ''' </summary>
    Public Sub CopyPage(ByVal nodx As TreeNode)
        Dim poi As New PageInfo
        poi.ProjectID = CurrentProjectID
        poi.PageID = CInt(nodx.Tag.ToString.Substring(1))

        Copier.Items.Clear()
        Copier.CopyType = clsCopyContainer.CopyTypes.Copy
        Copier.Contains = clsCopyContainer.CopyContains.Page

        Copier.Items.Add(poi)

    End Sub

    Public Sub CopyObject()

        Copier.Items.Clear()
        Copier.CopyType = clsCopyContainer.CopyTypes.Copy
        Copier.Contains = clsCopyContainer.CopyContains.PageObject

        Dim poi As PageObjectInfo
        ' The selected button's tag locates its page, and the page's object entry, not the button
        ' itself, goes into Copier.
        poi = CurrentlySelectedButton.Tag
        Dim po As clsPage = Projects(poi.ProjectID).pages(poi.PageID)
        Copier.Items.Add(po.Objects(poi.ObjectID))
        ' Focus moves to the panel that holds the button.
        CurrentlySelectedButton.Parent.Focus()

    End Sub


    ''' <summary>
    ''' Collects the selected objects of the open page into Copier, reading the selection from the
    ''' same dock item the layout commands use.
    ''' </summary>
    Public Sub CopyGroupObjects()

        Copier.Items.Clear()
        Copier.CopyType = clsCopyContainer.CopyTypes.Copy
        Copier.Contains = clsCopyContainer.CopyContains.PageObject

        Dim b As Bar
        Dim i As DockContainerItem
        Dim x As Integer
        Dim smallestleft As Integer

        Dim pic As PictureBox
        Dim obj As Object
        Dim pr As clsProject
        pr = Projects(CurrentProjectID)
        Dim po As clsPage
        po = pr.pages(CurrentPageID)
        'Gather up the init information for these items
        For Each b In Me.DotNetBarManager1.Bars 'check the bar is visible so we don't dereference objects we don't need
            If b.Visible Then
                For Each i In b.Items 'hold up to date with visible pages ?
                    If i.Visible Then
                        Dim poi As PageInfo = i.Tag
                        If poi.ProjectID = CurrentProjectID And poi.PageID = CurrentPageID And poi.Portrait = CurrentPageOrientationPortrait Then

                            pic = i.Control.Controls("GROUPOBJECTBOX")
                            smallestleft = i.Control.Controls("LIMIT").Left * -1
                            ' Controls are walked from the last index to the first, so
                            ' Copier.Items holds them in reverse panel order.
                            For x = i.Control.Controls.Count - 1 To 0 Step -1
                                obj = i.Control.Controls(x)
                                If obj.name = "BORDER" Or obj.name = "LIMIT" Or obj.name = "GROUPOBJECTBOX" Then
                                Else
                                    Dim poii As PageObjectInfo = obj.tag
                                    If obj.FlatAppearance.BorderSize > 0 Then
                                        'FYI ITEMS ARE ADDED BACKWARDS.
                                        Copier.Items.Add(po.objects.item(poii.ObjectID))
                                    End If
                                End If
                            Next
                            ' Stops after the first dock item that matches the current page, so
                            ' objects are copied from one view only.
                            Exit Sub
                        End If
                    End If
                Next
            End If
        Next

    End Sub

#End Region

End Class
