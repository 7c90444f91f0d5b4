' Event handlers that copy values from the property controls onto the currently selected page
' object, plus alignment and highlight routines. A control counts as selected when its
' FlatAppearance.BorderSize is nonzero. The two alignment handlers look for that marker on the
' controls of the docked page container that matches the current project, page and orientation.
' They move those controls, then write the new Y back into the page's object model, after first
' storing a snapshot of the page in Undo. ClearObjectHighlighting reads the same marker to count
' highlighted controls and can optionally reset it.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.FtpWebRequest
Imports System.Xml.XPath
Imports Ionic
Imports System.Data.SQLite
Imports clsIRDatabase
Imports DevComponents.DotNetBar
Imports QRCode

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Finds the selected object through the project, page and object IDs held in
    ''' CurrentlySelectedButton.Tag and stores the combo text on it.
    ''' </summary>
    Private Sub cboImageLabels_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboImageLabels.SelectedIndexChanged
        Dim pi As PageObjectInfo
        Dim nc As clsPageObject
        pi = CurrentlySelectedButton.Tag
        nc = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)
        nc.ImageLabelVariable = cboImageLabels.Text
        ' Refreshes only this named property so the grid shows the value that was just assigned
        ' instead of a stale one.
        Me.AdvPropertyGrid1.UpdatePropertyValue("ImageLabelVariable")
    End Sub

    ''' <summary>
    ''' Same lookup as the image label handler, but the combo text goes to TextLabelVariable.
    ''' </summary>
    Private Sub cboTextLabels_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboTextLabels.SelectedIndexChanged
        Dim pi As PageObjectInfo
        Dim nc As clsPageObject
        pi = CurrentlySelectedButton.Tag
        nc = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)
        nc.TextLabelVariable = cboTextLabels.Text
        Me.AdvPropertyGrid1.UpdatePropertyValue("TextLabelVariable")
    End Sub

    Private Sub chkImageRefresh_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkImageRefresh.CheckedChanged
        Dim pi As PageObjectInfo
        Dim nc As clsPageObject

        ' While NotLoaded is True the handler returns without writing, so check changes raised
        ' during that time never reach the model.
        If NotLoaded = True Then Exit Sub

        pi = CurrentlySelectedButton.Tag
        nc = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)
        nc.ImageRefresh = chkImageRefresh.Checked
    End Sub

    Private Sub numImageRefreshRate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numImageRefreshRate.ValueChanged
        Dim pi As PageObjectInfo
        Dim nc As clsPageObject

        If NotLoaded = True Then Exit Sub

        ' With no selected button there is no Tag to read the IDs from, so the handler stops here.
        If CurrentlySelectedButton Is Nothing Then
            Exit Sub
        End If


        pi = CurrentlySelectedButton.Tag
        nc = Projects(pi.ProjectID).pages(pi.PageID).objects(pi.ObjectID)
        nc.ImageRefreshRate = numImageRefreshRate.Value
    End Sub

    ''' <summary>
    ''' Both ribbon property tabs hide the group properties panel when clicked.
    ''' </summary>
    Private Sub ribDeviceProperties_Click(sender As System.Object, e As System.EventArgs) Handles ribDeviceProperties.Click
        Me.ribGroupProperties.Visible = False
    End Sub

    Private Sub ribObjectProperties_Click(sender As System.Object, e As System.EventArgs) Handles ribObjectProperties.Click
        Me.ribGroupProperties.Visible = False
    End Sub

    ''' <summary>
    ''' Aligns the top edges of all highlighted controls to the smallest top among them. For
    ''' example, tops of 40, 25 and 60 all become 25, and if LIMIT.Top is 10 the model stores 25 -
    ''' 10 = 15.
    ''' </summary>
    Private Sub ButtonItem50_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem50.Click
        ' A negative page ID means no page is current, so nothing is indexed or snapshotted.
        If CurrentPageID < 0 Then Exit Sub
        Dim Pages As clsProject
        Dim Page As clsPage
        Dim MoveToMove As Integer


        Pages = Projects(CurrentProjectID)
        Page = Pages.Pages(CurrentPageID)

        ' Seeded with MaxValue so that any real top replaces it. If nothing is highlighted, step 2
        ' uses the same filter and moves nothing.
        MoveToMove = Integer.MaxValue

        ' The page snapshot from Page.Copy(True) is stored before any control moves. UndoObjectID
        ' receives the page ID because the undo entry is page-typed.
        With Undo
            .UndoProjectID = CurrentProjectID
            .UndoObjectID = CurrentPageID
            .UndoType = UndoTypes.Page
            .UndoObject = Page.Copy(True)
            .UndoDateTime = Now
            .UndoDescription = rm.GetString("String1072")
        End With

        For Each bar As DevComponents.DotNetBar.Bar In DotNetBarManager1.Bars
            If bar.Visible = True Then
                For Each di2 As DockContainerItem In bar.Items
                    If di2.Visible = True Then
                        Dim di2info As PageInfo = di2.Tag
                        ' Only the container showing the current project, page and orientation is
                        ' processed; other open pages are left alone.
                        If di2info.ProjectID = modGeneral.CurrentProjectID And di2info.PageID = modGeneral.CurrentPageID And di2info.Portrait = modGeneral.CurrentPageOrientationPortrait Then
                            Dim pb As PictureBox = di2.Control.Controls("GROUPOBJECTBOX")
                            ' LimitY is the negated top of the LIMIT control, so adding it turns a
                            ' control's on-screen top into a model Y measured from LIMIT.
                            Dim LimitY As Integer = 0 - di2.Control.Controls("LIMIT").Top
                            'Step 1: find the smallest top of all objects
                            For Each object1 In di2.Control.Controls
                                ' BORDER, LIMIT and GROUPOBJECTBOX are helper controls of the page
                                ' surface, not page objects, so they are never aligned.
                                If object1.name = "BORDER" Or object1.name = "LIMIT" Or object1.name = "GROUPOBJECTBOX" Then
                                    Continue For
                                End If
                                ' A nonzero border width is the highlight marker, so only
                                ' highlighted controls set the shared top.
                                If object1.FlatAppearance.BorderSize > 0 Then
                                    If object1.top < MoveToMove Then
                                        MoveToMove = object1.top
                                    End If
                                End If
                            Next
                            'Step 2: Move all selected objects to the correct Y coordinate
                            For Each object1 In di2.Control.Controls
                                If object1.name = "BORDER" Or object1.name = "LIMIT" Or object1.name = "GROUPOBJECTBOX" Then Continue For
                                Dim pi As PageObjectInfo = object1.tag
                                If object1.FlatAppearance.BorderSize > 0 Then
                                    object1.top = MoveToMove
                                    ' The object's own Portrait flag from its tag decides whether
                                    ' the portrait or the landscape Y is written.
                                    If pi.Portrait = True Then
                                        Page.Objects(pi.ObjectID).portrait_Y = MoveToMove + LimitY
                                    Else
                                        Page.Objects(pi.ObjectID).landscape_Y = MoveToMove + LimitY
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
    ''' Aligns the bottom edges of highlighted controls to the largest bottom among them. For
    ''' example, (top 40, height 20), (25, 50) and (60, 10) give bottoms 60, 75 and 70, so the
    ''' target is 75 and the new tops are 55, 25 and 65.
    ''' </summary>
    Private Sub ButtonItem52_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItem52.Click
        If CurrentPageID < 0 Then Exit Sub
        Dim Pages As clsProject
        Dim Page As clsPage
        Dim MoveToMove As Integer


        Pages = Projects(CurrentProjectID)
        Page = Pages.Pages(CurrentPageID)

        ' Seeded with MinValue so that the first highlighted bottom always replaces it.
        MoveToMove = Integer.MinValue

        With Undo
            .UndoProjectID = CurrentProjectID
            .UndoObjectID = CurrentPageID
            .UndoType = UndoTypes.Page
            .UndoObject = Page.Copy(True)
            .UndoDateTime = Now
            .UndoDescription = rm.GetString("String1072")
        End With

        For Each bar As DevComponents.DotNetBar.Bar In DotNetBarManager1.Bars
            If bar.Visible = True Then
                For Each di2 As DockContainerItem In bar.Items
                    If di2.Visible = True Then
                        Dim di2info As PageInfo = di2.Tag
                        If di2info.ProjectID = modGeneral.CurrentProjectID And di2info.PageID = modGeneral.CurrentPageID And di2info.Portrait = modGeneral.CurrentPageOrientationPortrait Then
                            Dim pb As PictureBox = di2.Control.Controls("GROUPOBJECTBOX")
                            Dim LimitY As Integer = 0 - di2.Control.Controls("LIMIT").Top
                            'Step 1: find the largest bottom of all objects
                            For Each object1 In di2.Control.Controls
                                If object1.name = "BORDER" Or object1.name = "LIMIT" Or object1.name = "GROUPOBJECTBOX" Then
                                    Continue For
                                End If
                                If object1.FlatAppearance.BorderSize > 0 Then
                                    If (object1.top + object1.height) > MoveToMove Then
                                        MoveToMove = object1.top + object1.height
                                    End If
                                End If
                            Next
                            'Step 2: Move all selected objects to the correct Y coordinate
                            For Each object1 In di2.Control.Controls
                                If object1.name = "BORDER" Or object1.name = "LIMIT" Or object1.name = "GROUPOBJECTBOX" Then Continue For
                                Dim pi As PageObjectInfo = object1.tag
                                If object1.FlatAppearance.BorderSize > 0 Then
                                    ' Subtracting each control's own height puts its bottom edge,
                                    ' not its top, on the shared line, so controls of different
                                    ' heights still line up.
                                    object1.top = MoveToMove - object1.height
                                    If pi.Portrait = True Then
                                        Page.Objects(pi.ObjectID).portrait_Y = MoveToMove - object1.height + LimitY
                                    Else
                                        Page.Objects(pi.ObjectID).landscape_Y = MoveToMove - object1.height + LimitY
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
    ''' Walks every visible docked container, not only the current page, and counts controls whose
    ''' border is nonzero. When JustCount is False it also sets every page object's border to zero.
    ''' The returned count reflects the state before clearing, so zero means nothing was
    ''' highlighted.
    ''' </summary>
    Public Function ClearObjectHighlighting(JustCount As Boolean) As Integer
        Dim BorderCount As Integer = 0

        For Each bar As DevComponents.DotNetBar.Bar In DotNetBarManager1.Bars
            If bar.Visible = True Then
                For Each di2 As DockContainerItem In bar.Items
                    If di2.Visible = True Then
                        For Each obj In di2.Control.Controls
                            If obj.name = "BORDER" Or obj.name = "LIMIT" Or obj.name = "GROUPOBJECTBOX" Then Continue For
                            If obj.FlatAppearance.BorderSize <> 0 Then
                                BorderCount += 1
                            End If
                            ' The reset applies to every non-helper control, including ones
                            ' already at zero; only the count depends on the border check above.
                            If Not JustCount Then
                                obj.FlatAppearance.BorderSize = 0
                            End If
                        Next
                    End If
                Next
            End If
        Next

        Return BorderCount
    End Function


End Class
