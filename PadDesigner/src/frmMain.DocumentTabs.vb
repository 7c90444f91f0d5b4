' Keeps the project tree, ribbon and current-page state in step with the docked page tabs. When a
' tab becomes active, the handler records its project, page and orientation as current and
' refreshes the page properties. For a subpage it also resizes the border. It then selects the
' matching orientation node in treeProjects, found through GetPageNode, and reconfigures the
' object buttons on the tab. Closing a tab clears the undo history and switches the ribbon tab by
' the selected node's tag prefix. Tree nodes are found by keys built from letter prefixes and IDs,
' and GetProjectIDFromNode reads the project ID from a tag beginning with P.
Imports PadDesigner.BNM.Widgets
Imports JalneRoControlLibrary
Imports PadDesigner.BNM
Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.AdvTree
Imports System.Text
Imports PadDesigner.DevComponents.DotNetBar.Controls

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub DotNetBarManager1_ActiveDockContainerChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ActiveDockContainerChangedEventArgs) Handles DotNetBarManager1.ActiveDockContainerChanged
        ' In non-debug builds any runtime error skips to the next statement, so a missing node or
        ' control does not stop the rest of the handler.
        If DEBUG_VERSION = False Then On Error Resume Next

        ' These are reset on every container change, active or not, so the selected-state toggle
        ' and properties group never carry over from the previous page.
        btnShowSelectedState.Checked = False
        btnShowSelectedState.Text = rm.GetString("String180")
        ribGroupProperties.Visible = False
        If e.IsActive Then
            Dim myPageInfo As PageInfo = CType(e.Item.Tag, PageInfo)
            ' Highlighting is cleared only when the tab shows a different project, page or
            ' orientation; reactivating the same view keeps it.
            If CurrentProjectID <> myPageInfo.ProjectID Or CurrentPageID <> myPageInfo.PageID Or CurrentPageOrientationPortrait <> myPageInfo.Portrait Then
                ClearObjectHighlighting(False)
            End If
            CurrentProjectID = myPageInfo.ProjectID
            CurrentPageID = myPageInfo.PageID
            CurrentPageOrientationPortrait = myPageInfo.Portrait

            Dim myPage As clsPage
            myPage = Projects(CurrentProjectID).pages(CurrentPageID)
            Dim myFolder As String = myPage.PageFolder
            RefreshPageProperties(myPageInfo.Portrait)

            If myPage.Subpage Then
                ' The page being viewed is a subpage. Resize the subpage object if necessary
                If myPageInfo.Portrait Then
                    ' Only the cached preview for the shown orientation is disposed and cleared,
                    ' since the border size may change below; the other orientation's preview is
                    ' kept.
                    If myPage.PortraitPreviewImage IsNot Nothing Then
                        myPage.PortraitPreviewImage.Dispose()
                        myPage.PortraitPreviewImage = Nothing
                    End If
                Else
                    If myPage.LandscapePreviewImage IsNot Nothing Then
                        myPage.LandscapePreviewImage.Dispose()
                        myPage.LandscapePreviewImage = Nothing
                    End If
                End If
                ' Only the control named BORDER is resized; scrolling subpages use their scrolling
                ' dimensions, others the fixed page size for the orientation.
                For Each myObject As Object In e.Item.Control.Controls
                    If myObject.name = "BORDER" Then
                        If myPageInfo.Portrait Then
                            ' The subpage is in portrait mode
                            If myPage.ScrollingSubpage Then
                                myObject.size = New Size(myPage.ScrollingPortraitWidth, myPage.ScrollingPortraitHeight)
                            Else
                                myObject.size = New Size(myPage.PortraitWidth, myPage.PortraitHeight)
                            End If
                        Else
                            If myPage.ScrollingSubpage Then
                                myObject.size = New Size(myPage.ScrollingLandscapeWidth, myPage.ScrollingLandscapeHeight)
                            Else
                                myObject.size = New Size(myPage.LandscapeWidth, myPage.LandscapeHeight)
                            End If
                        End If
                    End If
                Next
            End If
            Dim myNode As TreeNode
            If CurrentPageOrientationPortrait Then
                ' Portrait views sit under child key O plus the page ID, and landscape views under
                ' A plus the page ID, beneath the page node returned by GetPageNode.
                myNode = GetPageNode(myPage.Name, CurrentProjectID).Nodes("O" & CurrentPageID.ToString)
            Else
                myNode = GetPageNode(myPage.Name, CurrentProjectID).Nodes("A" & CurrentPageID.ToString)
            End If

            If myNode Is Nothing Then
                GoTo SkipNodeSelection
            End If
            ' When a child node is selected, the selection moves only if its parent's tag differs
            ' from the target's tag; a selected root node is always replaced.
            If IsNothing(treeProjects.SelectedNode.Parent) = False Then
                If treeProjects.SelectedNode.Parent.Tag <> myNode.Tag Then
                    treeProjects.SelectedNode = myNode
                End If
            Else
                treeProjects.SelectedNode = myNode
            End If

SkipNodeSelection:
            For Each myObject As Object In e.Item.Control.Controls
                ' Every control other than the three markers is treated as an object button whose
                ' Tag is a PageObjectInfo, and it is reconfigured from the stored object data.
                If Not (myObject.name = "BORDER" Or myObject.name = "LIMIT" Or myObject.name = "GROUPOBJECTBOX") Then
                    Dim myButton As clsButton = CType(myObject, clsButton)
                    Dim myObjectInfo As PageObjectInfo = CType(myButton.Tag, PageObjectInfo)
                    ConfigurePageObject(myButton, Projects(myObjectInfo.ProjectID).pages(myPageInfo.PageID).objects(myObjectInfo.ObjectID), myObjectInfo.ProjectID, False, False)
                End If
            Next
        End If
    End Sub

    Private Sub DotNetBarManager1_DockTabClosing(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.DockTabClosingEventArgs) Handles DotNetBarManager1.DockTabClosing
        Undo.Clear()
        ' The first character of the selected node's tag picks the ribbon tab: O, A and L nodes
        ' open Page Layout, and anything else opens Project Settings.
        Select Case CType(treeProjects.SelectedNode.Tag, String).Substring(0, 1)
            Case "O", "A", "L"
                ribPageLayout.Checked = True
            Case Else
                ribProjectSettings.Checked = True
        End Select
        ribObjectProperties.Visible = False
        ribDeviceProperties.Visible = False
        ribProcessorProperties.Visible = False
    End Sub

    ''' <summary>
    ''' Climbs through parents until it finds a tag starting with P, then returns the number after
    ''' it; for example, tag P3 gives 3. Tags such as _P3_Pages start with an underscore and are
    ''' passed over.
    ''' </summary>
    Public Function GetProjectIDFromNode(ByVal theNode As TreeNode)
        Dim myTagPrefix As String = CType(theNode.Tag, String).Substring(0, 1)
        If myTagPrefix <> "P" Then Return GetProjectIDFromNode(theNode.Parent)
        Return CInt(CType(theNode.Tag, String).Substring(1))
    End Function

    Public Function GetPageNode(ByVal theName As String, ByVal ProjectID As Integer) As TreeNode
        ' myCount is the page's position in the pages collection and forms the L key; for example,
        ' the third page is L2. Pages in a folder are looked up under that folder's _F node. The
        ' first name match wins, and Nothing is returned when no page matches.
        Dim myCount As Integer = 0
        For Each myPage As clsPage In Projects(ProjectID).pages
            If myPage.Name = theName Then
                If myPage.PageFolder = "" Then
                    Return treeProjects.Nodes.Item("P" & ProjectID.ToString).Nodes.Item("_P" & ProjectID.ToString & "_Pages").Nodes.Item("L" & myCount.ToString)
                Else
                    Return treeProjects.Nodes.Item("P" & ProjectID.ToString).Nodes.Item("_P" & ProjectID.ToString & "_Pages").Nodes.Item("_P" & ProjectID.ToString & "_F" & GetPageFolderIDFromName(myPage.PageFolder, ProjectID)).Nodes.Item("L" & myCount.ToString)
                End If
            End If
            myCount += 1
        Next
        Return Nothing
    End Function

End Class
