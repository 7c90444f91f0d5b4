' Reacts to clicks in the project tree. A left click on a page or subpage node focuses that page's
' open document tab, or opens a new tab for it. It then shows the ribbon tab that fits the node
' kind, which is read from the first letter of the node's Tag. A context-menu action toggles a
' subpage node's icon between 9 (visible) and 10 (hidden). It copies that state onto the matching
' page objects and refocuses the page. Page tags join an orientation letter to a page ID, so "O12"
' is portrait page 12 and "A12" is landscape page 12. The methods share CurrentProjectID,
' CurrentPageID and previousSelectedNode, and they find open tabs by searching DotNetBarManager1's
' visible bars for an item whose PageInfo tag matches.
Imports System.Windows.Forms.VisualStyles
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports JalneRoControlLibrary
Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Data.SQLite
Imports DevComponents.DotNetBar
Imports System.Resources
Imports clsIRDatabase.clsDatabase
Imports Renci.SshNet
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Click events for showing and hiding subpages"


    ''' <summary>
    ''' Acts only on subpage nodes, which show image 9 or 10. For any other node it hides the first
    ''' context menu item and returns False. Otherwise it returns True after flipping the icon and
    ''' updating the page objects.
    ''' </summary>
    Function ShowHideSubPageContextMenuClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim currentTreenode As TreeNode = treeProjects.SelectedNode

        If currentTreenode.ImageIndex = 9 Or currentTreenode.ImageIndex = 10 Then
            'handled
        Else
            treeProjects.ContextMenu.MenuItems(0).Visible = False
            Return False
        End If

        ' The project ID must be resolved before Projects is indexed below.
        CurrentProjectID = CInt(GetProjectIDFromNode(currentTreenode))

        'update the image next to the subpage ...
        If currentTreenode.ImageIndex = 10 Then
            currentTreenode.ImageIndex = 9
            currentTreenode.SelectedImageIndex = 9
        Else
            currentTreenode.ImageIndex = 10
            currentTreenode.SelectedImageIndex = 10
        End If

        '..and then update the PageObject Representing the SubPage
        Dim tmpPage As clsPage
        Dim tmpPageObject As clsPageObject

        ' The parent node is the page, and its Tag holds the orientation letter and the page ID.
        ' Substring(1) strips the letter, so "O12" gives the key "12".
        Dim nodePageID As String = currentTreenode.Parent.Tag.ToString
        Dim blnPortrait As Boolean = False

        tmpPage = Projects(CurrentProjectID).pages(nodePageID.Substring(1))

        ' Orientation here comes from the parent node's text compared with the localized
        ' "Portrait" resource string, not from the tag letter.
        If currentTreenode.Parent.Text = rm.GetString("Portrait") Then blnPortrait = True

        For Each tmpPageObject In tmpPage.Objects
            ' And binds tighter than Or, so an object matches when its SubpageName equals the node
            ' text and it is visible in the orientation of this page node. Objects shown only in
            ' the other orientation are left unchanged.
            If (tmpPageObject.SubpageName = currentTreenode.Text) And blnPortrait = True And tmpPageObject.PortraitVisible = True Or (tmpPageObject.SubpageName = currentTreenode.Text) And blnPortrait = False And tmpPageObject.LandscapeVisible = True Then
                ' The icon was already flipped above, so image 9 here means the toggle just made
                ' the subpage visible.
                If currentTreenode.ImageIndex = 9 Then
                    'visible  
                    tmpPageObject.SubPageVisible = True
                Else
                    'invisible
                    tmpPageObject.SubPageVisible = False
                End If
            End If
        Next

        ' Refocuses the page's open tab so the change shows; if the page has no open tab, nothing
        ' happens.
        RedrawLoadedUpPage(CStr(currentTreenode.Parent.Tag), CurrentProjectID)

        Return True

    End Function
#End Region

    ''' <summary>
    ''' Finds the open tab for a page tag and focuses it. "O" means portrait and "A" means
    ''' landscape; tags with any other first letter do nothing. The first visible item whose
    ''' PageInfo matches the page ID, project and orientation is selected. The Page Layout ribbon
    ''' tab is checked and the property tabs are hidden. The method returns on that first match,
    ''' whether RecalcLayout succeeds or throws.
    ''' </summary>
    Sub RedrawLoadedUpPage(ByVal PageNodeTag As String, ByVal CurrentProjectID As Integer)

        Dim blnPortrait As Boolean = False

        If PageNodeTag.Substring(0, 1) = "O" Then blnPortrait = True
        If PageNodeTag.Substring(0, 1) = "A" Then blnPortrait = False

        If PageNodeTag.Substring(0, 1) = "O" Or PageNodeTag.Substring(0, 1) = "A" Then

            For Each child As Bar In DotNetBarManager1.Bars
                If child.Visible = True Then
                    For Each childChil As DockContainerItem In child.Items

                        If childChil.Visible Then

                            ' Every visible item in these bars is read as carrying a PageInfo in
                            ' its Tag.
                            Dim tmpPageInfo As PageInfo = childChil.Tag

                            ' All three of page ID, project and orientation must match, so the
                            ' portrait and landscape views of one page are separate tabs.
                            If childChil.Visible = True And tmpPageInfo.PageID = CInt(PageNodeTag.Substring(1)) And tmpPageInfo.ProjectID = CurrentProjectID And tmpPageInfo.Portrait = blnPortrait Then

                                'set the focus on the 'portrait version of the page'
                                ribPageLayout.Checked = True
                                ribPageLayout.Visible = True
                                ribObjectProperties.Visible = False
                                ribDeviceProperties.Visible = False
                                ribProcessorProperties.Visible = False
                                ribSubPageProperties.Visible = False
                                ribGroupProperties.Visible = False

                                child.SelectedDockContainerItem = childChil
                                childChil.Control.Focus()

                                ' An exception from RecalcLayout is swallowed; the method returns
                                ' either way.
                                Try
                                    child.RecalcLayout()
                                    Return
                                Catch ex As Exception
                                    Return
                                End Try

                            End If

                        End If

                    Next
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Uses the same tab search as RedrawLoadedUpPage, then scans the controls on the matched page.
    ''' BORDER, LIMIT and GROUPOBJECTBOX are skipped, and every other control is treated as a
    ''' clsButton tagged with a PageObjectInfo. The first control whose page object is a subpage
    ''' object named SubPageName is raised, and Exit Sub ends the whole search.
    ''' </summary>
    Sub BringSubpagetoFront(ByVal PageNodeTag As String, ByVal CurrentProjectID As Integer, ByVal SubPageName As String)

        Dim blnPortrait As Boolean = False

        If PageNodeTag.Substring(0, 1) = "O" Then blnPortrait = True
        If PageNodeTag.Substring(0, 1) = "A" Then blnPortrait = False

        If PageNodeTag.Substring(0, 1) = "O" Or PageNodeTag.Substring(0, 1) = "A" Then

            For Each child As Bar In DotNetBarManager1.Bars
                If child.Visible = True Then
                    For Each childChil As DockContainerItem In child.Items

                        If childChil.Visible Then

                            Dim tmpPageInfo As PageInfo = childChil.Tag

                            If childChil.Visible = True And tmpPageInfo.PageID = CInt(PageNodeTag.Substring(1)) And tmpPageInfo.ProjectID = CurrentProjectID And tmpPageInfo.Portrait = blnPortrait Then

                                'loop here and find the subpage with the required name, then bring this subpage to the front
                                'find the subpage and bring it to the front

                                For Each objTmpControl As Object In childChil.Control.Controls

                                    ' Name is read late-bound, because objTmpControl is typed as
                                    ' Object.
                                    If objTmpControl.name = "BORDER" Or objTmpControl.name = "LIMIT" Or objTmpControl.name = "GROUPOBJECTBOX" Then
                                        'Do nothing 
                                    Else

                                        'loop through all the objects on the page and see if any of them match the required name for a subpage

                                        Dim objPage As clsButton = objTmpControl
                                        Dim objTmpID As PageObjectInfo = objPage.Tag


                                        ' The project comes from the control's own tag, while the
                                        ' page comes from the tab's PageInfo.
                                        Dim tmpPageObject As clsPageObject = Projects(objTmpID.ProjectID).pages(tmpPageInfo.PageID).objects(objTmpID.ObjectID)

                                        'Is this object pointing to a subpage with the required name ?
                                        If tmpPageObject.ObjectType = PageObjectType.Object_SubPage And tmpPageObject.SubpageName = SubPageName Then
                                            'bring this to the front 
                                            objPage.BringToFront()

                                            Exit Sub

                                        End If
                                    End If
                                Next

                            End If

                        End If

                    Next
                End If
            Next

        End If

    End Sub

#Region "Tree Projects NodeSelect Events"

    ''' <summary>
    ''' Highlights the clicked node and restores the colours of the node clicked before it. A right
    ''' click is sent to the context-menu handler. A left click opens or focuses the page and then
    ''' picks the ribbon tab from the tag letter.
    ''' </summary>
    Private Sub treeProjects_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeProjects.NodeMouseClick

        Dim child As Bar


        treeProjects.SelectedNode = e.Node
        treeProjects.SelectedNode.BackColor = Color.LightBlue
        treeProjects.SelectedNode.ForeColor = Color.White
        ' Colours are reset only when a different node was clicked; otherwise clicking the same
        ' node again would undo its highlight.
        If previousSelectedNode IsNot Nothing AndAlso previousSelectedNode IsNot treeProjects.SelectedNode Then
            previousSelectedNode.BackColor = treeProjects.BackColor
            previousSelectedNode.ForeColor = treeProjects.ForeColor
        End If

        previousSelectedNode = treeProjects.SelectedNode

        ' Set before the right-click branch, so the context-menu handler sees the project of the
        ' clicked node.
        CurrentProjectID = CInt(GetProjectIDFromNode(e.Node))

        If e.Button = Windows.Forms.MouseButtons.Right Then
            handleTreeProjectsRightClick(e)
            Return
        End If

        'Has a page, subpage, device, group or controller been selected ?
        Dim currentTreeNode As TreeNode
        Dim tmpNodeTag As String = CStr(e.Node.Tag)

        Dim boolIsPage As Boolean = False
        Dim blnPotrait As Boolean = False

        Dim oldSelected As TreeNode

        oldSelected = Nothing
        currentTreeNode = e.Node

        ' For a subpage node the work is done on its parent page. The subpage is kept in
        ' oldSelected so it can be raised later in the "O"/"A" case.
        If tmpNodeTag.Substring(0, 1) = "S" Then
            'subpage selected , we need to see if the parent of the subpage is selected 
            oldSelected = currentTreeNode
            currentTreeNode = currentTreeNode.Parent
        End If

        'does the current page have a screen , if so we need to see if its open
        tmpNodeTag = CStr(currentTreeNode.Tag)

        ' In a single-line If, both statements after the colon belong to Then, so only "O" sets
        ' portrait.
        If tmpNodeTag.Substring(0, 1) = "O" Then boolIsPage = True : blnPotrait = True
        If tmpNodeTag.Substring(0, 1) = "A" Then boolIsPage = True

        If boolIsPage Then

            ' Picking a page resets the show-selected-state toggle and its caption.
            btnShowSelectedState.Checked = False
            btnShowSelectedState.Text = rm.GetString("String180")


            Dim boolPageFound As Boolean = False

            For Each child In DotNetBarManager1.Bars
                If child.Visible = True Then
                    For Each childChil As DockContainerItem In child.Items

                        If childChil.Visible Then

                            Dim tmpPageInfo As PageInfo = childChil.Tag

                            If childChil.Visible = True And tmpPageInfo.PageID = CInt(tmpNodeTag.Substring(1)) And tmpPageInfo.ProjectID = CurrentProjectID And tmpPageInfo.Portrait = blnPotrait Then

                                'set the focus on the 'portrait version of the page'

                                boolPageFound = True
                                child.SelectedDockContainerItem = childChil

                                childChil.Control.Focus()

                                ' Leaves both loops on the first match and skips the code that
                                ' opens a new tab.
                                GoTo skipPage

                            End If

                        End If

                    Next
                End If

            Next

            ' If we get here then the page is CLOSED  ...  so open it .....

            If boolPageFound = False Then
                ' No open tab was found, so a new tab is added to the first page document bar.
                Dim targetBar = GetFirstPageDocumentBar()

                ' see if this is a folder up where it can be an offset

                Dim targetProject As String = ""

                ' The tab title names the node three levels up. If a fourth ancestor exists, that
                ' node's text is used instead.
                targetProject = currentTreeNode.Parent.Parent.Parent.Text

                If currentTreeNode.Parent.Parent.Parent.Parent Is Nothing Then
                    'Do nothing
                Else
                    targetProject = currentTreeNode.Parent.Parent.Parent.Parent.Text
                End If

                ' The item is named by the page tag. Its caption reads "parent - page (project)",
                ' for example "Portrait - Main (Demo)".
                Dim NewPageSubpage = New DevComponents.DotNetBar.DockContainerItem(tmpNodeTag, currentTreeNode.Parent.Text & " - " & currentTreeNode.Text & " (" & targetProject & ")")

                Dim tmpPageInfo As New PageInfo

                tmpPageInfo.PageID = CInt(tmpNodeTag.Substring(1))
                tmpPageInfo.ProjectID = CurrentProjectID
                tmpPageInfo.Portrait = blnPotrait

                NewPageSubpage.Tag = tmpPageInfo

                ' The PageInfo assigned above is also passed to GetPageLayout along with the page
                ' and orientation.
                NewPageSubpage.Control = GetPageLayout(Projects(CurrentProjectID), Projects(CurrentProjectID).pages(CInt(tmpNodeTag.Substring(1))), blnPotrait, tmpPageInfo, False, CurrentProjectID, CInt(tmpNodeTag.Substring(1)))

                targetBar.Items.Add(NewPageSubpage)
                ' Selects the new tab so it shows in front of any others in the bar.
                targetBar.SelectedDockTab = targetBar.Items.IndexOf(NewPageSubpage)

                NewPageSubpage.Control.Focus()

                targetBar.RecalcLayout()


            End If

        End If

' Reached after a page tab is focused or opened, and also directly for nodes that are not pages.
skipPage:

        ' Re-read because currentTreeNode may have been swapped for the parent page. A clicked "S"
        ' node therefore usually lands in the "O"/"A" case.
        tmpNodeTag = CStr(currentTreeNode.Tag)
        Select Case tmpNodeTag.Substring(0, 1)


            Case "O", "A"

                'This is either page
                CurrentPageID = CInt(tmpNodeTag.Substring(1))
                CurrentProjectID = CInt(GetProjectIDFromNode(currentTreeNode))

                'bring this page to the front
                RedrawLoadedUpPage(tmpNodeTag, CurrentProjectID)

                ' oldSelected is set only when a subpage node was clicked. Only visible subpages
                ' (image 9) are brought to the front.
                If Not IsNothing(oldSelected) Then
                    If oldSelected.ImageIndex = 9 Then
                        BringSubpagetoFront(tmpNodeTag, CurrentProjectID, oldSelected.Text)
                    End If
                End If

            ' Tags starting with S take their page ID from the parent node's tag.
            Case "S"
                tmpNodeTag = CStr(currentTreeNode.Parent.Tag)
                CurrentPageID = CInt(tmpNodeTag.Substring(1))
                CurrentProjectID = CInt(GetProjectIDFromNode(currentTreeNode))

                RedrawLoadedUpPage(tmpNodeTag, CurrentProjectID)

            Case "L"

                CurrentPageID = CInt(tmpNodeTag.Substring(1))
                CurrentProjectID = CInt(GetProjectIDFromNode(currentTreeNode))

                ribProjectSettings.Checked = True
                ribObjectProperties.Visible = False
                ribDeviceProperties.Visible = False
                ribProcessorProperties.Visible = False
                ribSubPageProperties.Visible = False
                ribGroupProperties.Visible = False
                ribPageLayout.Visible = False

            ' Image 11 on the node or on its parent selects the processor properties tab in place
            ' of the device properties tab.
            Case "D", "G"

                ribObjectProperties.Visible = False


                'Group OR device was selected
                If currentTreeNode.SelectedImageIndex = 11 Or currentTreeNode.Parent.SelectedImageIndex = 11 Then
                    'If the tree node after for devices and groups is the processor icon then we are asking for processor properites
                    ribProcessorProperties.Visible = True
                    ribProcessorProperties.Checked = True

                    ribDeviceProperties.Visible = False
                Else
                    'here we are setting the device properites ribbon
                    ribDeviceProperties.Visible = True
                    ribDeviceProperties.Checked = True

                    ribProcessorProperties.Visible = False
                End If

                ribSubPageProperties.Visible = False
                ribGroupProperties.Visible = False
                ribPageLayout.Visible = False

            Case "C"
                'controller was selected
                ribObjectProperties.Visible = False

                ' A controller looks two levels up for the processor icon.
                If currentTreeNode.Parent.Parent.SelectedImageIndex = 11 Then
                    'If the tree node after for devices and groups is the processor icon then we are asking for processor properites
                    ribProcessorProperties.Visible = True
                    ribProcessorProperties.Checked = True

                    ribDeviceProperties.Visible = False
                Else
                    'here we are setting the device properites ribbon
                    ribDeviceProperties.Visible = True
                    ribDeviceProperties.Checked = True

                    ribProcessorProperties.Visible = False
                End If

                ribSubPageProperties.Visible = False
                ribGroupProperties.Visible = False
                ribPageLayout.Visible = False

            Case "Q"

                ribProjectSettings.Checked = True
                ribObjectProperties.Visible = False
                ribDeviceProperties.Visible = False
                ribProcessorProperties.Visible = False
                ribSubPageProperties.Visible = False
                ribGroupProperties.Visible = False
                ribPageLayout.Visible = False

                ' A node whose text equals resource String1044 only resets the ribbon. Exit Sub
                ' also skips hiding the preview button below.
                If currentTreeNode.Text = rm.GetString("String1044") Then
                    Exit Sub
                Else
                    'Maybe a subpage has been selected, or find out if it has been deleted (doubleclick)

                    Dim boolSubPageFound As Boolean

                    boolSubPageFound = False

                    ' The page is the grandparent of this node; its tag letter is stripped to get
                    ' the ID.
                    CurrentPageID = CInt(currentTreeNode.Parent.Parent.Tag.ToString.Substring(1))

                    For Each tmpsubpage As clsSubPage In Projects(CurrentProjectID).pages(CurrentPageID).subpages
                        'Find and match with the subpage ....
                        If tmpsubpage.Name = currentTreeNode.Text Then boolSubPageFound = True
                    Next

                    ' If the name is not among the page's subpages, the node is treated as stale
                    ' and removed from the tree.
                    If boolSubPageFound Then

                        ribSubPageProperties.Visible = True
                        ribSubPageProperties.Checked = True
                        ribPageLayout.Visible = True

                        'hide the others
                        ribObjectProperties.Visible = False
                        ribDeviceProperties.Visible = False
                        ribProcessorProperties.Visible = False
                        ribGroupProperties.Visible = False
                    Else

                        ' Selection moves to the parent before Remove, so the tree does not keep a
                        ' detached node selected.
                        treeProjects.SelectedNode = currentTreeNode.Parent


                        currentTreeNode.Remove()

                    End If

                End If

            Case Else

                ribProjectSettings.Checked = True
                ribObjectProperties.Visible = False
                ribDeviceProperties.Visible = False
                ribProcessorProperties.Visible = False
                ribSubPageProperties.Visible = False
                ribGroupProperties.Visible = False
                ribPageLayout.Visible = False

        End Select

        ' The preview button is hidden for every node kind except controllers. Paths that exit
        ' early never reach this.
        Select Case tmpNodeTag.Substring(0, 1)

            Case "C"
                'the preview button stays as it is for controllers

            Case Else
                'disable the preview button
                butPreview.Visible = False
        End Select

    End Sub
#End Region

#Region "Tree Project Double Click Events"

    Private Sub treeProjects_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeProjects.NodeMouseDoubleClick

    End Sub

#End Region

    Public Sub BarTabClick(ByVal Sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Forwards focus to BarTabClick, passing the sender's late-bound parent and a fresh EventArgs.
    ''' BarTabClick's body is empty, so this currently has no effect.
    ''' </summary>
    Public Sub PageObjectGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tmp As New EventArgs


        Me.BarTabClick(sender.parent, tmp)


    End Sub


End Class
