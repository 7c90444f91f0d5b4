Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports COMMON

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Builds the node for one page under parentNodx with the key and tag "L{Position}", plus a
    ''' Portrait child "O{Position}" and a Landscape child "A{Position}". For Position 3 these are
    ''' "L3", "O3" and "A3". Position must be the page's index in p.Pages, because PageNameChanged
    ''' finds the node again by "L{i}" with that index.
    ''' </summary>
    Public Function AddPageToProjectTree(ByVal thePage As clsPage, ByVal ProjectID As Integer, ByVal Position As Integer, ByVal parentNodx As TreeNode) As TreeNode

        Dim nd As TreeNode

        nd = parentNodx.Nodes.Add("L" & Position.ToString, thePage.Name, 2, 2)
        ' Sub-pages get image 6, so the ImageIndex = 2 test in ReDrawTreeSubPages never matches
        ' them.
        If thePage.Subpage = True Then
            nd.ImageIndex = 6
            nd.SelectedImageIndex = 6
        End If
        nd.Tag = "L" & Position.ToString
        ' Portrait is added first and Landscape second, because ReDrawTreeSubPages reaches them as
        ' Nodes(0) and Nodes(1).
        nd.Nodes.Add("O" & Position.ToString, rm.GetString("Portrait"), 3, 3)
        nd.Nodes.Item("O" & Position.ToString).Tag = "O" & Position.ToString
        nd.Nodes.Add("A" & Position.ToString, rm.GetString("Landscape"), 3, 3)
        nd.Nodes.Item("A" & Position.ToString).Tag = "A" & Position.ToString


        If thePage.Subpage = False Then

            If thePage.SubPages.Count > 0 Then

                Dim snd As TreeNode

                ' SLINKS is added after the two orientation nodes, so it never takes position 0 or
                ' 1.
                snd = nd.Nodes.Add("SLINKS", rm.GetString("String1044"), 4, 4)
                snd.Tag = "SLINKS"
                Dim i As Integer = 0
                ' Link keys are "Q{n}", numbered from 0 in SubPages order.
                For Each sp As clsSubPage In thePage.SubPages
                    snd = nd.Nodes.Item("SLINKS").Nodes.Add("Q" & i.ToString, sp.Name, 4, 4)
                    snd.Tag = "Q" & i.ToString
                    i = i + 1
                Next

            End If
            ' Runs with Collapse set to True, but the ExpandAll below then opens every descendant
            ' of the new page node, including both orientation lists.
            ReDrawTreeSubPages(thePage, parentNodx, thePage.Name, True)

        End If
        nd.ExpandAll()

        Return nd

    End Function

    ''' <summary>
    ''' Finds the page's node among the direct children of n by its text and the plain-page image
    ''' index 2, then rebuilds its Portrait and Landscape lists from the page objects that name a
    ''' sub-page. Sub-page nodes use image 9 when SubPageVisible is set and 10 otherwise, and
    ''' RecursiveChangeSubPageNodeName finds them by those two indexes. If no child matches, or the
    ''' match has no children, nothing changes.
    ''' </summary>
    Public Sub ReDrawTreeSubPages(ByVal thePage As clsPage, ByVal n As TreeNode, ByVal thePageName As String, ByVal Collapse As Boolean)

        Dim parentNode As TreeNode

        parentNode = n

        Dim found As Boolean = False

        For Each nd As TreeNode In n.Nodes
            If nd.Text = thePageName And nd.ImageIndex = 2 Then
                parentNode = nd
                found = True
                Exit For
            End If
        Next

        Dim i As Integer = 0

        ' The found test keeps the fallback parentNode = n from ever being edited.
        If found And parentNode.Nodes.Count > 0 Then

            ' Both lists are emptied before the rebuild, so repeated calls do not add duplicate
            ' nodes.
            parentNode.Nodes(0).Nodes.Clear()
            parentNode.Nodes(1).Nodes.Clear()

            ' One counter i is shared by both lists, so keys stay unique within the page. An
            ' object X shown in both orientations gets S0 under Portrait and S1 under Landscape. A
            ' later landscape-only object Y then gets S2.
            For Each obj In thePage.Objects

                If obj.SubpageName <> "" And (obj.PortraitVisible) Then

                    Dim tmp As TreeNode
                    If obj.SubPageVisible Then
                        tmp = parentNode.Nodes(0).Nodes.Add("S" & i.ToString, obj.SubpageName, 9, 9)
                    Else
                        tmp = parentNode.Nodes(0).Nodes.Add("S" & i.ToString, obj.SubpageName, 10, 10)
                    End If

                    tmp.Tag = "S" & i.ToString
                    i = i + 1

                End If

                If obj.SubpageName <> "" And (obj.LandscapeVisible) Then

                    Dim tmp As TreeNode

                    If obj.SubPageVisible Then
                        tmp = parentNode.Nodes(1).Nodes.Add("S" & i.ToString, obj.SubpageName, 9, 9)
                    Else
                        tmp = parentNode.Nodes(1).Nodes.Add("S" & i.ToString, obj.SubpageName, 10, 10)
                    End If

                    tmp.Tag = "S" & i.ToString
                    i = i + 1
                End If

            Next

            If Collapse Then
                parentNode.Nodes(0).Collapse()
                parentNode.Nodes(1).Collapse()
            Else
                parentNode.Nodes(0).ExpandAll()
                parentNode.Nodes(1).ExpandAll()
            End If

        End If

    End Sub

    Public Sub CreateNewProject()

        Dim lm As Microsoft.Win32.RegistryKey

        ' Needs the key that EnterRegistryKeys creates. The stored "True" or "False" string
        ' converts to Boolean.
        lm = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)
        Dim showStartupScreen As Boolean = lm.GetValue("ShowStartupScreen")
        lm.Close()

        Dim frm As New frmNewProjectSelection
        frm.CopyProject = -1
        frm.ShowRecent = False
        frm.ShowLanguage = False
        frm.chkShowAtStartup.Visible = False
        frm.ShowDialog()
        ' An empty name means the dialog closed without a project, so nothing is opened. A chosen
        ' project takes the same load path as any opened file.
        If frm.ProjectFilename <> "" Then
            OpenProjectFile(frm.ProjectFilename)
        End If
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' The one item of treeProjects' context menu: shows or hides the right-clicked sub-page.
    ''' </summary>
    Private Sub NewProject(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowHideSubPageContextMenuClick(sender, e)
    End Sub

    Private Sub ButtonItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem2.Click
        CreateNewProject()
    End Sub

    ''' <summary>
    ''' Handles NameChanged for every page of a loaded project. It always works on
    ''' Projects(CurrentProjectID), so the renamed page must belong to the current project. Each
    ''' PageJump action that targets OldName is retargeted: in project startup, Pebble menu and
    ''' wake-up actions, in each object's eight action lists, and in page startup actions. Object
    ''' SubpageName and PageJump values, and sub-page link names, change as well. Tree labels are
    ''' then refreshed.
    ''' </summary>
    Public Sub PageNameChanged(ByVal OldName As String, ByVal NewName As String)

        Dim proj As clsProject

        proj = Projects(CurrentProjectID)

        'check startup and wakup actions for a link to the old page name
        Dim i As Integer = 0

        For Each ac As clsAction In proj.StartupActions
            If ac.Type = ActionTypes.PageJump And ac.Target = OldName Then
                ac.Target = NewName
            End If
        Next

        For Each mnu As clsPebbleMenuItem In proj.PebbleMenus
            For Each ac As clsAction In mnu.Actions
                If ac.Type = ActionTypes.PageJump And ac.Target = OldName Then
                    ac.Target = NewName
                End If
            Next
        Next

        For Each ac As clsAction In proj.WakeUpActions
            If ac.Type = ActionTypes.PageJump And ac.Target = OldName Then
                ac.Target = NewName
            End If
        Next


        'page loop
        For Each p As clsPage In proj.Pages
            ' Deleted pages are skipped only for the tree label. Their references below are still
            ' renamed.
            If Not p.Deleted Then
                If p.PageFolder = "" Then
                    ' Every live page's label is reset to its current name, not only the label of
                    ' the renamed page.
                    treeProjects.Nodes("P" + CurrentProjectID.ToString).Nodes("_P" & CurrentProjectID.ToString & "_Pages").Nodes("L" & i.ToString).Text = p.Name
                Else
                    ' GetPageFolderIDFromName must return the same 1-based folder number used in
                    ' the "_P{id}_F{n}" keys.
                    treeProjects.Nodes("P" + CurrentProjectID.ToString).Nodes("_P" & CurrentProjectID.ToString & "_Pages").Nodes("_P" & CurrentProjectID.ToString & "_F" + GetPageFolderIDFromName(p.PageFolder, CurrentProjectID).ToString).Nodes("L" & i.ToString).Text = p.Name
                End If
            End If

            'object loop
            For Each obj As clsPageObject In p.Objects
                If obj.SubpageName = OldName Then
                    obj.SubpageName = NewName
                End If

                If obj.PageJump = OldName Then
                    obj.PageJump = NewName
                End If

                For c As Integer = 0 To 7
                    For Each ac As clsAction In obj.Actions(c)
                        If ac.Type = ActionTypes.PageJump And ac.Target = OldName Then
                            ac.Target = NewName
                        End If
                    Next
                Next
            Next

            'subpage loop
            For Each sup As clsSubPage In p.SubPages
                If sup.Name = OldName Then
                    sup.Name = NewName
                End If

            Next

            'startup actions loop
            For Each ac As clsAction In p.StartupActions
                If ac.Type = ActionTypes.PageJump And ac.Target = OldName Then
                    ac.Target = NewName
                End If
            Next
            i = i + 1
        Next

        ' Sub-page nodes can sit at any depth under the project's pages node, so the whole subtree
        ' is walked.
        RecursiveChangeSubPageNodeName(treeProjects.Nodes("P" + CurrentProjectID.ToString).Nodes("_P" & CurrentProjectID.ToString & "_Pages"), OldName, NewName)

    End Sub

    ''' <summary>
    ''' Walks depth-first and renames each node with image 9 or 10 whose text is OldName. It always
    ''' returns True, and PageNameChanged does not use the result.
    ''' </summary>
    Public Function RecursiveChangeSubPageNodeName(ByVal nodx As TreeNode, ByVal OldName As String, ByVal NewName As String) As Object
        If (nodx.ImageIndex = 9 Or nodx.ImageIndex = 10) And nodx.Text = OldName Then
            nodx.Text = NewName
        End If

        For Each subNode As Object In nodx.Nodes
            RecursiveChangeSubPageNodeName(subNode, OldName, NewName)
        Next

        Return True

    End Function

    Public Sub DeviceNameChanged(ByVal OldName As String, ByVal NewName As String)

    End Sub

    Public Sub decodeImageTest()

        Dim sr As New StreamReader("C:\shared\rawdata.txt")
        Dim s As String = sr.ReadToEnd

        Dim a As Integer
        Dim fs As FileStream
        Dim bytes As Byte()
        Dim ok As Boolean = False

        sr.Close()

        ok = False
        Dim res As String = ""

        ' res collects only the characters A–Z, a–z, 0–9, '+' and '/' (codes 65–90, 97–122, 48–57,
        ' 43 and 47).
        For i As Integer = 0 To s.Length - 1

            ok = False
            a = Asc(s.Substring(i, 1))
            If a >= 65 And a <= 90 Then ok = True
            If a >= 97 And a <= 122 Then ok = True
            If a >= 48 And a <= 57 Then ok = True
            If a = 43 Then ok = True
            If a = 47 Then ok = True
            If Not ok Then a = 5
            If ok Then res = res & s.Substring(i, 1)

        Next

        ' Decodes s, the text as read, and Convert.FromBase64String throws a FormatException if s
        ' is not valid Base64.
        bytes = Convert.FromBase64String(s)
        fs = New FileStream("C:\shared\tryme.png", FileMode.Create)
        fs.Write(bytes, 0, bytes.Length)
        fs.Close()

    End Sub

    ''' <summary>
    ''' Names that are empty or shorter than 5 characters are refused. Unless DEBUG_VERSION is set,
    ''' the last three characters must be "PAD" in any case, so "a.pad" passes and "file.txt" is
    ''' refused.
    ''' </summary>
    Public Sub OpenProjectFile(ByVal theFile As String)

        If theFile = "" Then Exit Sub
        If theFile.Length < 5 Then Exit Sub
        If theFile.Substring(theFile.Length - 3, 3).ToUpper <> "PAD" Then
            If Not DEBUG_VERSION Then
                Exit Sub
            End If
        End If

        Dim p As clsProject

        'File may not be already open
        Dim ok As Boolean = True
        ' Names are compared as exact strings, so "C:\A.pad" and "c:\a.pad" count as different
        ' files.
        If Projects.Count > 0 Then

            For Each p In Projects
                If p.Filename = theFile Then
                    MessageBox.Show(rm.GetString("String442"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ok = False
                    Exit For
                End If
            Next

        End If

        If ok Then

            'check if backup exists 
            If File.Exists(theFile + ".bak") Then
                If MessageBox.Show(rm.GetString("String443") & " " & File.GetCreationTime(theFile + ".bak").ToString("dd MMM yyyy HH:mm") & " - " & rm.GetString("String444"), rm.GetString("WARNING"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    'restore from backup
                    If Not File.Exists(theFile + ".sav") Then
                        FileCopy(theFile, theFile + ".sav")
                    End If
                    FileCopy(theFile + ".bak", theFile)
                End If
            End If

            If File.Exists(theFile) Then

                'backup file
                Dim f As String = theFile + Now.ToString("yyyyMMdd")
                Try
                    If Not File.Exists(f) Then
                        File.Copy(theFile, f)
                    End If
                Catch ex As Exception
                    MessageBox.Show(rm.GetString("String445"), rm.GetString("WARNING"), MessageBoxButtons.OK)
                End Try

                'Load in project file
                Dim fsx As New FileStream(theFile, FileMode.Open)
                Dim formatter As BinaryFormatter = New BinaryFormatter
                formatter.Binder = New SavedFileBinder

                ' The stream is closed even when Deserialize throws, and the exception then passes
                ' to the caller with the project not yet registered.
                Try
                    p = formatter.Deserialize(fsx)
                Finally
                    fsx.Close()
                End Try
                ' Files saved by a newer version are refused before anything is added to Projects.
                If p.Version > CURRENT_VERSION Then
                    MessageBox.Show(rm.GetString("String446"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                    Exit Sub
                End If

                Dim fi As New FileInfo(p.Filename)

                ' Only the file name part is compared. A renamed copy gets a new UID, while the
                ' same name in another folder keeps the old one.
                If Path.GetFileName(p.Filename) <> Path.GetFileName(theFile) Then
                    p.UID = GenerateRandomIDString(10)
                End If

                p.Filename = theFile
                p.Name = Path.GetFileNameWithoutExtension(theFile)

                ConfirmVersion(p)

                'clean up project file
                CleanProjectFile(p)

                'Add it to the central list
                Projects.Add(p)

                Dim dev As clsDevice

                ' SaveProject detaches these handlers for the write and attaches them again
                ' afterwards.
                For Each pg As clsPage In p.Pages
                    AddHandler pg.NameChanged, AddressOf PageNameChanged
                Next

                For Each dev In p.Devices
                    dev.Deleted = False
                Next

                ' A project's ID is its position in Projects. The third open project gets ID 2 and
                ' the tree node "P2".
                CurrentProjectID = Projects.Count - 1
                p.ID = CurrentProjectID

                ButtonItem15.Checked = True

                'Add project to tree view
                AddProjectToTree(CurrentProjectID)
                PopulateObjectTree(False)
                AddToRecentFileList(theFile)

                ribProjectSettings.Visible = True : ribProjectSettings.Checked = True
                ribObjectProperties.Visible = False
                ribDeviceProperties.Visible = False
                ribProcessorProperties.Visible = False

                'get rid of sav file
                If File.Exists(theFile + ".sav") Then
                    File.Delete(theFile + ".sav")
                End If

            Else
                MessageBox.Show(rm.GetString("String447"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps five registry slots, most recent first. j is the last slot holding s, or 5 if none
    ''' does, and slots j-1 to 1 each move down one before s goes into slot 1. With slots A,B,C,D,E,
    ''' opening C gives C,A,B,D,E, while a new F gives F,A,B,C,D and E drops off.
    ''' </summary>
    Public Sub AddToRecentFileList(ByVal s As String)

        Dim lm As Microsoft.Win32.RegistryKey
        Dim e As Exception
        Dim i As Integer
        Dim j As Integer

        'write to registry
        lm = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\JalneRo\\PadDesigner", True)
        j = 5

        For i = 1 To 5
            If lm.GetValue("RecentFile" & i.ToString) = s Then
                j = i
            End If

        Next

        If j > 1 Then

            For i = j To 2 Step -1
                Dim t As String = ""
                ' If a slot cannot be read, t stays empty and the slot below becomes "".
                Try
                    t = lm.GetValue("RecentFile" & (i - 1).ToString)
                Catch ex As Exception
                    e = ex
                End Try
                lm.SetValue("RecentFile" & i.ToString, t)
            Next

        End If

        lm.SetValue("RecentFile1", s)
        lm.Close()

        LoadUpRecentFiles()

    End Sub

    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        OpenProject()
    End Sub

    ''' <summary>
    ''' Does nothing when no project is open. The undo history is cleared before the current project
    ''' is saved without a backup.
    ''' </summary>
    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click

        If treeProjects.Nodes.Count = 0 Then Exit Sub
        Undo.Clear()
        SaveProject(CurrentProjectID, False)

    End Sub

End Class
