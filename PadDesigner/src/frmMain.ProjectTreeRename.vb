' Keeps a project's data in step with a rename typed into the project tree. When a label edit
' ends, the handler reads the edited node's Tag: its first character picks the kind of item (page,
' device or page folder) and the rest identifies the item in the current project. It rejects names
' that are already in use or reserved, stores the new name, then walks the places in the project
' that refer to the item by its old name (actions, device links, object settings, folder parents)
' and rewrites them. Each rejection sets e.CancelEdit and exits before anything is changed, so the
' tree keeps its old text and the data stays as it was.
Imports DevComponents.DotNetBar
Imports System.Drawing.Drawing2D
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.XML

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Runs after the user finishes editing a node label in treeProjects. References are matched by
    ''' exact, case-sensitive string equality on the old name, so a reference stored with different
    ''' casing is left as it is. A node whose Tag starts with any letter other than L, D or F falls
    ''' through the Select Case with no data change, and the tree still shows the new text because
    ''' the edit is not cancelled.
    ''' </summary>
    Private Sub treeProjects_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles treeProjects.AfterLabelEdit

        ' Label is Nothing when the user ends the edit with Escape or without changing the text.
        ' Cancelling keeps the node as it was and keeps Nothing out of the comparisons below.
        If e.Label Is Nothing Then
            e.CancelEdit = True
            Exit Sub
        End If

        'find out the item that this label has changed
        Dim str1 As String = e.Node.Tag
        Dim objAction As clsAction
        Dim a As Integer
        Dim objDevice As clsDevice
        Dim objPageFolder As clsPageFolder
        Dim x As Integer
        Dim objCustomAction As clsNumberCustomAction
        Dim objNumber As clsNumberVariable
        Dim strOldName As String
        Dim objPage As clsPage
        Dim objObject As clsPageObject
        ' All lookups and reference updates below act only on the current project.
        Dim objProject As clsProject = Projects(CurrentProjectID)

        a = 0

        ' For example, a Tag of "L12" selects the page branch, and "12" becomes the key into
        ' objProject.Pages.
        Select Case str1.Substring(0, 1)
            Case "L"

                'the link nodes contain the name (for compatibility with xfinity remotes) so if this names gets changed then 
                'we must go through the xfinity remote actions and update
                'unfortunately this means we must look through all the other nodes on the tree that may have plink numbers to get the old name

                'problem is that for slinks the link text may differ from the target page name in which case changing the target page name
                'will not perform the link checking we perform for plinks so it's all duplicated here

                'first before we do anything, check to see if the new name is in use 
                For Each objPage In objProject.Pages
                    ' This duplicate check is case-sensitive, so "Kitchen" and "kitchen" can
                    ' coexist. Renaming a page to its own current name also matches here and is
                    ' cancelled, which leaves the page unchanged.
                    If objPage.Name = e.Label Then
                        'in use, cancel the rename
                        e.CancelEdit = True
                        Exit Sub
                    End If
                Next

                ' Reserved names are compared case-insensitively against the localized "Pages"
                ' text, the literal NONE and one more resource string. As blank, only an empty
                ' label or a single space is rejected, so other whitespace-only labels pass.
                If e.Label = " " Or e.Label = "" Or e.Label.ToUpper = rm.GetString("Pages").ToUpper Or e.Label.ToUpper = "NONE" Or e.Label.ToUpper = rm.GetString("String548").ToUpper Then
                    e.CancelEdit = True
                    Exit Sub
                End If

                ' The old name must be read before the assignment on the next line, because every
                ' loop that follows searches for references that still hold it.
                strOldName = objProject.Pages(e.Node.Tag.ToString.Substring(1)).name
                objProject.Pages(e.Node.Tag.ToString.Substring(1)).name = e.Label

                ' Only pages that have a subpage whose Name equals the new label are visited. For
                ' each of them, the SLINKS child of that page's tree node is searched, and link
                ' nodes showing the old name get the new text. Only tree node text changes here,
                ' not stored data.
                For Each objPageItem As clsPage In Projects(CurrentProjectID).pages
                    For Each objSubPage As clsSubPage In objPageItem.SubPages
                        If objSubPage.Name = e.Label Then
                            Dim objPageNode As TreeNode
                            objPageNode = GetPageNode(objPageItem.Name, CurrentProjectID)
                            ' Nodes("SLINKS") returns Nothing when no child has that key, so pages
                            ' without such a child node are skipped.
                            If objPageNode.Nodes("SLINKS") IsNot Nothing Then
                                For Each objNode As TreeNode In objPageNode.Nodes("SLINKS").Nodes
                                    If objNode.Text = strOldName Then
                                        'link has been renamed
                                        objNode.Text = e.Label
                                    End If
                                Next
                            End If
                        End If
                    Next
                Next

                'we have to scan the startup page actions, pebble menu actions and run on wake up actions for page change actions that target 
                'this page and update them with the new page name
                For Each objAction In objProject.StartupActions
                    ' Only PageJump actions are retargeted. Actions of other types whose Target
                    ' happens to equal the old name are left alone.
                    If objAction.Target = strOldName And objAction.Type = ActionTypes.PageJump Then
                        objAction.Target = e.Label
                    End If
                Next

                For Each PebbleMenuItem As clsPebbleMenuItem In objProject.PebbleMenus
                    For Each objAction In PebbleMenuItem.Actions
                        If objAction.Target = strOldName And objAction.Type = ActionTypes.PageJump Then
                            objAction.Target = e.Label
                        End If
                    Next
                Next

                For Each objAction In objProject.WakeUpActions
                    If objAction.Target = strOldName And objAction.Type = ActionTypes.PageJump Then
                        objAction.Target = e.Label
                    End If
                Next

                ' Each number variable's custom actions carry their own action lists, so page
                ' jumps nested there are updated as well.
                For Each objNumber In Projects(CurrentProjectID).numbers
                    'Loop through actions of custom values
                    For Each objCustomAction In objNumber.CustomActions
                        For Each objAction In objCustomAction.Actions
                            If objAction.Target = strOldName And objAction.Type = ActionTypes.PageJump Then
                                objAction.Target = e.Label
                            End If
                        Next
                    Next
                Next

                For Each objDevice In Projects(CurrentProjectID).devices

                    ' Condition items are typed As Object, so .Actions is resolved by late binding
                    ' at run time.
                    For Each ActionConditionItem As Object In objDevice.ActionConditions
                        For Each objAction In ActionConditionItem.Actions
                            If objAction.Target = strOldName And objAction.Type = ActionTypes.PageJump Then
                                objAction.Target = e.Label
                            End If
                        Next
                    Next
                    For Each ActionConditionItem As Object In objDevice.LinkedProcessorActionConditions
                        For Each objAction In ActionConditionItem.Actions
                            If objAction.Target = strOldName And objAction.Type = ActionTypes.PageJump Then
                                objAction.Target = e.Label
                            End If
                        Next
                    Next
                    ' Each COM port setting of a device carries its own action conditions, which
                    ' are searched the same way.
                    For Each ComPortItem As clsComPortSettings In objDevice.ComPortSettings
                        For Each ActionConditionItem As Object In ComPortItem.ActionConditions
                            For Each objAction In ActionConditionItem.Actions
                                If objAction.Target = strOldName And objAction.Type = ActionTypes.PageJump Then
                                    objAction.Target = e.Label
                                End If
                            Next
                        Next
                    Next

                Next

                ' Page startup actions and the actions of every object on every page are scanned
                ' last.
                For Each objPage In objProject.Pages
                    For Each objAction In objPage.StartupActions
                        If objAction.Target = strOldName And objAction.Type = ActionTypes.PageJump Then
                            objAction.Target = e.Label
                        End If
                    Next
                    For Each objObject In objPage.Objects
                        'down to the actions
                        For x = 0 To 7
                            For Each objAction In objObject.Actions(x)
                                If objAction.Target = strOldName And objAction.Type = ActionTypes.PageJump Then
                                    objAction.Target = e.Label
                                End If
                            Next
                        Next
                    Next
                Next

            ' In the device branch, the remainder of the Tag is the key into objProject.Devices.
            Case "D"

                For Each objDevice In objProject.Devices
                    ' This check is case-sensitive like the page check, and renaming a device to
                    ' its own name is cancelled here as well.
                    If objDevice.Name = e.Label Then
                        'in use, cancel the rename
                        e.CancelEdit = True
                        Exit Sub
                    End If
                Next

                ' Unlike pages, devices reserve only NONE (in any casing), besides the empty and
                ' single-space labels.
                If e.Label = " " Or e.Label = "" Or e.Label.ToUpper = "NONE" Then
                    e.CancelEdit = True
                    Exit Sub
                End If

                strOldName = objProject.Devices(e.Node.Tag.ToString.Substring(1)).name
                objProject.Devices(e.Node.Tag.ToString.Substring(1)).name = e.Label

                'until there is a more graceful way of handling this, we will update the details of any events that
                'rely on this device's renamed items.
                'we have to scan the startup page actions, pebble menu actions and run on wake up actions for send command actions that target 
                'this device and update them with the new device name
                For Each objAction In objProject.StartupActions
                    ' Device references are retargeted only for SendCommand, ConnectToDevice and
                    ' DisconnectFromDevice actions. A PageJump whose target is a page sharing the
                    ' old name keeps that target.
                    If objAction.Target = strOldName And (objAction.Type = ActionTypes.SendCommand Or objAction.Type = ActionTypes.ConnectToDevice Or objAction.Type = ActionTypes.DisconnectFromDevice) Then
                        objAction.Target = e.Label
                    End If
                Next

                For Each PebbleMenuItem As clsPebbleMenuItem In objProject.PebbleMenus
                    For Each objAction In PebbleMenuItem.Actions
                        If objAction.Target = strOldName And (objAction.Type = ActionTypes.SendCommand Or objAction.Type = ActionTypes.ConnectToDevice Or objAction.Type = ActionTypes.DisconnectFromDevice) Then
                            objAction.Target = e.Label
                        End If
                    Next
                Next

                For Each objAction In objProject.WakeUpActions
                    If objAction.Target = strOldName And (objAction.Type = ActionTypes.SendCommand Or objAction.Type = ActionTypes.ConnectToDevice Or objAction.Type = ActionTypes.DisconnectFromDevice) Then
                        objAction.Target = e.Label
                    End If
                Next

                For Each objDevice In Projects(CurrentProjectID).devices

                    ' Other devices can name this device in IndirectProcessor. That field is
                    ' compared by name alone, with no action type involved.
                    If objDevice.IndirectProcessor = strOldName Then
                        objDevice.IndirectProcessor = e.Label
                    End If

                    ' Timed macros are scanned only in this device branch; the page branch does
                    ' not look at them.
                    For Each objTimedMacro As clsTimedMacro In objDevice.TimedMacros
                        For Each objAction In objTimedMacro.Actions
                            If objAction.Target = strOldName And (objAction.Type = ActionTypes.SendCommand Or objAction.Type = ActionTypes.ConnectToDevice Or objAction.Type = ActionTypes.DisconnectFromDevice) Then
                                objAction.Target = e.Label
                            End If
                        Next
                    Next

                    ' Direct, linked-processor and per-COM-port action conditions are searched in
                    ' turn, using the same three action types.
                    For Each ActionConditionItem As Object In objDevice.ActionConditions
                        For Each objAction In ActionConditionItem.Actions
                            If objAction.Target = strOldName And (objAction.Type = ActionTypes.SendCommand Or objAction.Type = ActionTypes.ConnectToDevice Or objAction.Type = ActionTypes.DisconnectFromDevice) Then
                                objAction.Target = e.Label
                            End If
                        Next
                    Next
                    For Each ActionConditionItem As Object In objDevice.LinkedProcessorActionConditions
                        For Each objAction In ActionConditionItem.Actions
                            If objAction.Target = strOldName And (objAction.Type = ActionTypes.SendCommand Or objAction.Type = ActionTypes.ConnectToDevice Or objAction.Type = ActionTypes.DisconnectFromDevice) Then
                                objAction.Target = e.Label
                            End If
                        Next
                    Next
                    For Each ComPortItem As clsComPortSettings In objDevice.ComPortSettings
                        For Each ActionConditionItem As Object In ComPortItem.ActionConditions
                            For Each objAction In ActionConditionItem.Actions
                                If objAction.Target = strOldName And (objAction.Type = ActionTypes.SendCommand Or objAction.Type = ActionTypes.ConnectToDevice Or objAction.Type = ActionTypes.DisconnectFromDevice) Then
                                    objAction.Target = e.Label
                                End If
                            Next
                        Next
                    Next
                Next

                For Each objNumber In Projects(CurrentProjectID).numbers
                    'Loop through actions of custom action values.  Unfortunately these are not referenced by name
                    For Each objCustomAction In objNumber.CustomActions
                        For Each objAction In objCustomAction.Actions
                            If objAction.Target = strOldName And (objAction.Type = ActionTypes.SendCommand Or objAction.Type = ActionTypes.ConnectToDevice Or objAction.Type = ActionTypes.DisconnectFromDevice) Then
                                objAction.Target = e.Label
                            End If
                        Next
                    Next
                Next

                ' Page startup actions are checked first. Then, for each object, its device-name
                ' properties are checked, and after them its action lists.
                For Each objPage In objProject.Pages
                    For Each objAction In objPage.StartupActions
                        If objAction.Target = strOldName And (objAction.Type = ActionTypes.SendCommand Or objAction.Type = ActionTypes.ConnectToDevice Or objAction.Type = ActionTypes.DisconnectFromDevice) Then
                            objAction.Target = e.Label
                        End If
                    Next
                    For Each objObject In objPage.Objects
                        ' Each object keeps a separate device-name property per integration. Each
                        ' property that equals the old name is renamed on its own, so one object
                        ' can have several of them updated.
                        If objObject.CrestronDevice = strOldName Then
                            objObject.CrestronDevice = e.Label
                        End If
                        If objObject.LutronDevice = strOldName Then
                            objObject.LutronDevice = e.Label
                        End If
                        If objObject.RakoDevice = strOldName Then
                            objObject.RakoDevice = e.Label
                        End If
                        If objObject.MarineMagicEyeDevice = strOldName Then
                            objObject.MarineMagicEyeDevice = e.Label
                        End If
                        If objObject.LegoolusDevice = strOldName Then
                            objObject.LegoolusDevice = e.Label
                        End If
                        If objObject.NuvoDevice = strOldName Then
                            objObject.NuvoDevice = e.Label
                        End If
                        If objObject.OpusDevice = strOldName Then
                            objObject.OpusDevice = e.Label
                        End If
                        ' OpusServerTransmitID is compared against the old device name in the same
                        ' way as the device properties around it.
                        If objObject.OpusServerTransmitID = strOldName Then
                            objObject.OpusServerTransmitID = e.Label
                        End If
                        If objObject.SystemlineControllerDevice = strOldName Then
                            objObject.SystemlineControllerDevice = e.Label
                        End If
                        If objObject.SystemlineMusicServerDevice = strOldName Then
                            objObject.SystemlineMusicServerDevice = e.Label
                        End If
                        If objObject.CBusLightingDevice = strOldName Then
                            objObject.CBusLightingDevice = e.Label
                        End If
                        If objObject.LegrandMyHomeDevice = strOldName Then
                            objObject.LegrandMyHomeDevice = e.Label
                        End If
                        If objObject.FutronixDevice = strOldName Then
                            objObject.FutronixDevice = e.Label
                        End If
                        If objObject.HDLDevice = strOldName Then
                            objObject.HDLDevice = e.Label
                        End If
                        If objObject.ArtnetDevice = strOldName Then
                            objObject.ArtnetDevice = e.Label
                        End If
                        'down to the actions
                        For x = 0 To 7
                            ' Indexes 0 through 7 of the object's Actions are scanned for the
                            ' three device action types.
                            For Each objAction In objObject.Actions(x)
                                If objAction.Target = strOldName And (objAction.Type = ActionTypes.SendCommand Or objAction.Type = ActionTypes.ConnectToDevice Or objAction.Type = ActionTypes.DisconnectFromDevice) Then
                                    objAction.Target = e.Label
                                End If
                            Next
                        Next
                    Next
                Next

            ' In the folder branch, the folder is found by comparing names, not through the Tag
            ' remainder.
            Case "F"

                For Each objPageFolder In objProject.PageFolders
                    ' Folder names are compared case-sensitively. Renaming a folder to its current
                    ' name is cancelled here.
                    If objPageFolder.Name = e.Label Then
                        'in use, cancel the rename
                        e.CancelEdit = True
                        Exit Sub
                    End If
                Next

                ' Folders cannot take the localized "Pages" name in any casing, an empty label or
                ' a single space. Unlike pages and devices, NONE is allowed.
                If e.Label = " " Or e.Label = "" Or e.Label.ToUpper = rm.GetString("Pages").ToUpper Then
                    e.CancelEdit = True
                    Exit Sub
                End If

                'brute force!
                strOldName = e.Node.Text
                ' The old name comes from the node text, which still shows the pre-edit name while
                ' this handler runs. Only the first folder with that name is renamed, hence the
                ' Exit For.
                For Each objPageFolder In objProject.PageFolders
                    If objPageFolder.Name = strOldName Then
                        objPageFolder.Name = e.Label
                        Exit For
                    End If
                Next
                ' Child folders refer to their parent by name, so every Parent equal to the old
                ' name is rewritten to keep the nesting.
                For Each objPageFolder In objProject.PageFolders
                    If objPageFolder.Parent = strOldName Then
                        objPageFolder.Parent = e.Label
                    End If
                Next
                ' Pages also record their folder by name, so each page in the renamed folder is
                ' pointed at the new name.
                For Each objPage In objProject.Pages
                    If objPage.PageFolder = strOldName Then
                        objPage.PageFolder = e.Label
                    End If
                Next

        End Select

    End Sub

End Class
