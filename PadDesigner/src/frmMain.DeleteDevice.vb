' Two ribbon actions of the main designer form. The first copies the position of each bordered
' object on the current page into the other orientation wherever it is hidden there, then rebuilds
' any open popup that shows the same page in that other orientation. The second removes the device
' selected in the project tree. It first searches the project's startup, wake-up, menu, variable,
' processor and page actions, plus the device fields on page objects, for anything that uses the
' device, and it stops with a message at the first match. Only when nothing refers to the device
' is it flagged deleted and its tree node and property ribbons taken away.
Imports System.Xml.Serialization
Imports System.Data.SQLite
Imports System.Text
Imports DevComponents.DotNetBar.Controls
Imports System.Net.Sockets
Imports System.Threading.Thread
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports System.Media

Partial Public Class frmMain
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Runs two passes over the docked popups: the first changes the page model for the current
    ''' orientation, and the second rebuilds the opposite-orientation views from that model.
    ''' </summary>
    Private Sub ButtonItem61_Click(sender As Object, e As EventArgs) Handles ButtonItem61.Click

        ' Only Yes goes on; No, Cancel and closing the box all leave without changes.
        If MessageBox.Show(rm.GetString("String1080"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Dim b As Bar
        Dim d As DockContainerItem
        Dim pi As PageInfo, cnt As Integer
        Dim ctrl As Object

        Dim p As clsPage, ob As clsPageObject, ob2 As clsPageObject

        Dim bnew As Button, pi2 As PageObjectInfo, nx As Integer

        'REDISPLAY CURRENT POPUPS
        Dim proj As clsProject = Projects(CurrentProjectID)
        ' Objects are fetched from this page by the ObjectID stored in each control's tag.
        p = proj.Pages(CurrentPageID)
        For Each b In DotNetBarManager1.Bars
            If Not b.Visible Then Continue For
            For Each d In b.Items

                If Not d.Visible Then Continue For

                pi = d.Tag
                ' Each dock item's tag is a PageInfo; only popups showing the current project,
                ' page and orientation are used in this pass.
                If Not ((pi.ProjectID = CurrentProjectID) And (pi.PageID = CurrentPageID) And (pi.Portrait = CurrentPageOrientationPortrait)) Then Continue For

                For Each ctrl In d.Control.Controls
                    ' Controls with these names are skipped, and only the rest are read as page
                    ' objects through their tag.
                    If (ctrl.name = "BORDER") Or (ctrl.name = "LIMIT") Or (ctrl.name = "GROUPOBJECTBOX") Then Continue For

                    pi2 = ctrl.tag
                    'GET OBJECT
                    If (ctrl.FlatAppearance.BorderSize > 0) Then
                        ' Only controls drawn with a visible border (border size above zero) are
                        ' processed.
                        ob = p.Objects(pi2.ObjectID)

                        nx = 0
                        ' The count includes the object itself, so 1 means its subpage name is
                        ' unique on the page; two subpage objects naming the same subpage give nx
                        ' = 2 and are skipped.
                        If ob.ObjectType = PageObjectType.Object_SubPage Then
                            For Each ob2 In Projects(CurrentProjectID).pages(CurrentPageID).objects
                                If ob2.ObjectType = PageObjectType.Object_SubPage And ob2.SubpageName = ob.SubpageName Then nx += 1
                            Next
                            If nx > 1 Then
                                ' This continues the loop over the popup's controls, leaving the
                                ' object untouched.
                                Continue For
                            End If
                        End If

                        If nx <= 1 Then
                            ' The object keeps any position it already has in the other
                            ' orientation; only a hidden one is placed. Example: at portrait (40,
                            ' 80) and hidden in landscape, it becomes visible in landscape at (40,
                            ' 80).
                            If CurrentPageOrientationPortrait Then
                                If Not ob.LandscapeVisible Then
                                    ob.Landscape_X = ob.Portrait_X
                                    ob.Landscape_Y = ob.Portrait_Y
                                    ob.LandscapeVisible = True
                                End If
                            Else
                                If Not ob.PortraitVisible Then
                                    ob.Portrait_X = ob.Landscape_X
                                    ob.Portrait_Y = ob.Landscape_Y
                                    ob.PortraitVisible = True
                                End If
                            End If
                        End If
                    End If

                Next

            Next
        Next

        'UPDATE POPUPS OTHER ORIENTATION
        For Each b In DotNetBarManager1.Bars
            If Not b.Visible Then Continue For
            For Each d In b.Items

                If Not d.Visible Then Continue For

                pi = d.Tag
                If Not ((pi.ProjectID = CurrentProjectID) And (pi.PageID = CurrentPageID) And (pi.Portrait = Not CurrentPageOrientationPortrait)) Then Continue For

                'REDRAW OPPOSITE ORIENTATION
                d.Control.Dispose()
                ' The old control is disposed before GetPageLayout builds a new one from the
                ' updated page model in the popup's own orientation, so objects made visible in
                ' the first pass show up.
                d.Control = GetPageLayout(Projects(pi.ProjectID), Projects(pi.ProjectID).pages(pi.PageID), pi.Portrait, pi, False, pi.ProjectID, pi.PageID)

            Next
        Next

    End Sub

    ''' <summary>
    ''' Called from the ribbon button below; does nothing unless the selected tree node is a device
    ''' node.
    ''' </summary>
    Public Sub DeleteDevice()
        'DELETE DEVICE

        If treeProjects.Nodes.Count = 0 Then Exit Sub

        ' The selected node's tag string is the key used to tell device nodes apart and to find
        ' the device.
        Dim n As TreeNode = treeProjects.SelectedNode, sNodeKey As String = n.Tag, i As Integer, act As clsAction, p As Integer, n2 As TreeNode
        Dim st As clsPebbleMenuItem
        Dim cact As clsNumberCustomAction
        Dim cpsettings As clsComPortSettings, actc As clsActionCondition
        Dim proj As clsProject, dev As clsDevice, pg As clsPage, po As clsPageObject, dev2 As clsDevice, nv As clsNumberVariable
        Dim tm As clsTimedMacro


        ' Only keys beginning with "D" are handled; any other selected node falls through and
        ' nothing happens.
        If sNodeKey.Substring(0, 1) = "D" Then
            If MessageBox.Show(rm.GetString("String1081") + " " + n.Text + "? " + rm.GetString("String562"), rm.GetString("WARNING"), MessageBoxButtons.YesNoCancel) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            ' Undo history is cleared once the user confirms, before any of the checks below, so
            ' it is gone even if a check then blocks the removal.
            Undo.Clear()

            ' The device node's grandparent holds the project; the first character of its tag is
            ' dropped and the rest is converted to the project index.
            p = n.Parent.Parent.Tag.ToString.Substring(1)
            proj = Projects(p)

            ' The rest of the device node's key after the "D" picks the device from the project.
            dev = proj.Devices(sNodeKey.Substring(1))

            'CHECK STARTUP COMMANDS
            For Each act In proj.StartupActions
                ' An action counts as a use only when its Target equals the device's name and its
                ' type is SendCommand; other action types naming the device do not block. The same
                ' rule is applied in each check below.
                If (act.Target = dev.Name) And (act.Type = ActionTypes.SendCommand) Then
                    MessageBox.Show(rm.GetString("String788"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Next

            'CHECK PEBBLE MENU COMMANDS
            For Each st In proj.PebbleMenus
                For Each act In st.Actions
                    If (act.Target = dev.Name) And (act.Type = ActionTypes.SendCommand) Then
                        MessageBox.Show(rm.GetString("String1132"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Next
            Next

            'CHECK WAKE UP COMMANDS
            For Each act In proj.WakeUpActions
                If (act.Target = dev.Name) And (act.Type = ActionTypes.SendCommand) Then
                    MessageBox.Show(rm.GetString("String787"), rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Next

            'CHECK NUMERIC VARIABLE CUSTOM COMMANDS
            For Each nv In proj.numbers
                For Each cact In nv.CustomActions
                    For Each act In cact.Actions
                        If (act.Target = dev.Name) And (act.Type = ActionTypes.SendCommand) Then
                            ' The message adds the variable's name so the user can find the
                            ' blocking custom action.
                            MessageBox.Show(rm.GetString("String666") + " " + nv.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    Next
                Next
            Next

            'CHECK OTHER DEVICES ACTION CONDITIONS, INDIRECT PROCESSOR
            For Each dev2 In proj.devices
                'CHECK TIMED MACROS
                For Each tm In dev2.TimedMacros
                    ' This device loop also visits the device being deleted, and devices already
                    ' flagged deleted, so their macros and conditions are searched as well.
                    For Each act In tm.Actions
                        If (act.Target = dev.Name) And (act.Type = ActionTypes.SendCommand) Then
                            MessageBox.Show("Cannot remove - in use within a processor macro", rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    Next
                Next


                'INDIRECT PROCESSOR
                If dev2.IndirectProcessor = dev.Name Then
                    ' Any device that names this one as its indirect processor blocks the removal.
                    MessageBox.Show(rm.GetString("String1082") + " " + dev2.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                'ACTION CONDITIONS
                For Each actc In dev2.ActionConditions
                    For Each act In actc.Actions
                        If (act.Target = dev.Name) And (act.Type = ActionTypes.SendCommand) Then
                            MessageBox.Show(rm.GetString("String668") + " " + dev2.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    Next
                Next

                'INDIRECT PROCESSOR ACTION CONDITIONS
                For Each actc In dev2.LinkedProcessorActionConditions
                    For Each act In actc.Actions
                        If (act.Target = dev.Name) And (act.Type = ActionTypes.SendCommand) Then
                            MessageBox.Show(rm.GetString("String668") + " " + dev2.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    Next
                Next

                'COM PORT SETTINGS
                For Each cpsettings In dev2.ComPortSettings
                    For Each actc In cpsettings.ActionConditions
                        For Each act In actc.Actions
                            If (act.Target = dev.Name) And (act.Type = ActionTypes.SendCommand) Then
                                MessageBox.Show(rm.GetString("String670") + " " + dev2.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        Next
                    Next
                Next

            Next

            'CHECK PAGES IN PROJECT
            For Each pg In proj.Pages

                'CHECK COMMAND SEQUENCE
                For Each act In pg.StartupActions
                    If (act.Target = dev.Name) And (act.Type = ActionTypes.SendCommand) Then
                        MessageBox.Show(rm.GetString("String911") + " " + pg.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Next

                'CHECK OBJECTS IN PAGE
                For Each po In pg.Objects
                    ' Objects hidden in both orientations are skipped, so their device fields and
                    ' actions never block removal.
                    If Not po.PortraitVisible And Not po.LandscapeVisible Then Continue For

                    'CHECK DEVICE SELECTIONS
                    If (po.ArtnetDevice = dev.Name) Or (po.HDLDevice = dev.Name) Or (po.FutronixDevice = dev.Name) Or (po.CrestronDevice = dev.Name) Or (po.LutronDevice = dev.Name) Or (po.RakoDevice = dev.Name) Or (po.MarineMagicEyeDevice = dev.Name) Or (po.LegoolusDevice = dev.Name) Or (po.NuvoDevice = dev.Name) Or (po.OpusDevice = dev.Name) Or (po.OpusServerTransmitID = dev.Name) Or (po.SystemlineControllerDevice = dev.Name) Or (po.SystemlineMusicServerDevice = dev.Name) Or (po.LegrandMyHomeDevice = dev.Name) Or (po.CBusLightingDevice = dev.Name) Then
                        'DEVICE FOUND TO DELETE - CANNOT
                        MessageBox.Show(rm.GetString("String1083") + " " + pg.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' A match in any one of the device-name fields listed above blocks the
                        ' removal, and the message names the page.
                        Exit Sub
                    End If

                    'ACTIONS
                    For i = 0 To 7
                        ' Each page object carries eight action lists, indexed 0 to 7, and all of
                        ' them are searched.
                        For Each act In po.Actions(i)
                            If (act.Target = dev.Name) And (act.Type = ActionTypes.SendCommand) Then
                                MessageBox.Show(rm.GetString("String814") + " " + pg.Name, rm.GetString("StringERROR"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        Next
                    Next

                Next
            Next

            'SAFE TO DELETE
            dev.IndirectProcessor = ""
            ' The device is not removed from the project's collection. It is only flagged, after
            ' its own indirect processor link is cleared.
            dev.IndirectProcessorLink = False
            dev.Deleted = True

            ' The parent is kept before Remove, because after removal the node is no longer in the
            ' tree and cannot give its parent for the new selection.
            n2 = n.Parent
            n.Remove()
            treeProjects.SelectedNode = n2

            'SELECT PROJECT SETTINGS
            ribProjectSettings.Checked = True

            'CLOSE DEVICE SETTINGS RIBBON
            ribObjectProperties.Visible = False
            ' All property ribbons are hidden so none stays open for the removed device.
            ribDeviceProperties.Visible = False
            ribProcessorProperties.Visible = False
            ribSubPageProperties.Visible = False
            ribGroupProperties.Visible = False
            ribPageLayout.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Ribbon button that starts device removal.
    ''' </summary>
    Private Sub ButtonItem62_Click(sender As Object, e As EventArgs) Handles ButtonItem62.Click
        DeleteDevice()
    End Sub
End Class
