' These methods copy the stored settings of the selected device, subpage or project into the main
' form's ribbon controls, and show or hide ribbon tabs and control groups to suit the kind of
' object shown. Every method reads from projects(currentProjectID), and the subpage refresh also
' indexes pages(currentPageID), so both indexes must point at loaded entries before any call. The
' device refresh also rebuilds the processor-link list from the current project's devices. Ribbon
' layout is recalculated after visibility changes so the bars rearrange around the hidden items.
Imports System.IO.Compression
Imports System.Runtime.Serialization.Formatters.Soap

Imports System.Drawing.Text
Imports System.Text
Imports Microsoft.Win32
Imports JalneRoControlLibrary
Imports DevComponents.DotNetBar.Controls
Imports System.Net
Imports System.Net.Sockets
Imports DevComponents.DotNetBar

Imports Renci.SshNet
Imports Renci.SshNet.Common

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Procedure Pages"
   Private Sub PageObject_Click(sender As Object, e As EventArgs)

   End Sub
#End Region

#Region "RefreshDeviceProperties"

    ''' <summary>
    ''' Fills the controls shared by both tabs first, then branches on whether the device is a
    ''' processor, which decides whether the Device or the Processor ribbon tab is shown.
    ''' </summary>
    Public Sub RefreshDeviceProperties(ByVal o As clsDevice)
        chkUDP.Checked = o.UDP
        chkDisconnectAfterEachCommand.Checked = o.DisconnectAfterEachCommand
        txtIPAddress.Text = o.IPAddress
        numDevicePort.Value = o.Port
        txtInitialCommand.Text = o.InitialCommand
        txtCommandSuffix.Text = o.CommandSuffix
        chkmaintainConnection.Checked = o.MaintainConnection
        ' The processor tab's address box takes the same IPAddress as the device tab, so both tabs
        ' always show one address.
        txtProcessorIPAddress.Text = o.IPAddress
        txtProcessorRemoteIPAddress.Text = o.RemoteIPAddress
        numProcessorRemotePort.Value = o.RemotePort
        chkProcessorVariableStore.Checked = o.ProcessorVariableStore
        numDeviceProcessorID.Value = o.ProcessorNetworkID
        chkNestIntegration.Checked = o.ProcessorNestIntegration
        txtNestKey.Text = o.ProcessorNestKey
        If Not o.DeviceType = DeviceTypes.JalneRo_Processor Then
            If ribProcessorProperties.Visible = True Then  'change DeviceProperties tab from ribProcessorProperties tab to ribDeviceProperties
                ribProcessorProperties.Visible = False
                ribDeviceProperties.Visible = True
                ribDeviceProperties.Checked = True
            End If

            ' CentroC devices hide the type selector, UDP option, command suffix and related
            ' groups, leaving only the settings that apply to them.
            If o.DeviceType = DeviceTypes.JalneRo_CentroC Then
                cboDeviceType.Visible = False
                chkUDP.Visible = False
                ButtonItem112.Visible = False
                LabelItem25.Visible = False
                LabelItem26.Visible = False
                txtCommandSuffix.Visible = False
                ButtonItem113.Visible = False
                ItemContainer86.Visible = False
                ItemContainer87.Visible = False
                ItemContainer88.Visible = False
            Else
                ' The enum value is used directly as the list position, so the combo's items must
                ' stay in DeviceTypes order; a type whose value is 2 selects the third entry.
                cboDeviceType.SelectedIndex = o.DeviceType
                cboDeviceType.Visible = True
                chkUDP.Visible = True
                ButtonItem112.Visible = True
                LabelItem25.Visible = True
                LabelItem26.Visible = True
                txtCommandSuffix.Visible = True
                ButtonItem113.Visible = True
                ItemContainer86.Visible = True
                ItemContainer87.Visible = True
                ItemContainer88.Visible = True
            End If
            ' Recalculate only after all visibility changes, or the bar keeps gaps where hidden
            ' items were.
            RibbonBar10.RecalcLayout()
            RibbonPanel4.PerformLayout()

            cboProcessorLink.Items.Clear()          'so we can link to a PadProcessor
            cboProcessorLink.Items.Add("None")

            ' Positions count from the "None" entry at 0. With processors A and B and
            ' IndirectProcessor "B", indexcurrent becomes 2. With no match, it stays 0, which
            ' selects "None".
            Dim indexcurrent As Integer = 0
            Dim indexvalue As Integer = 0

            For Each dx As clsDevice In projects(currentProjectID).devices
                ' Deleted processors are skipped, so they are neither listed nor counted toward
                ' positions. If two names are equal, the later one's position wins.
                If dx.DeviceType = DeviceTypes.JalneRo_Processor And Not dx.Deleted Then
                    cboProcessorLink.Items.Add(dx.Name)
                    indexvalue = indexvalue + 1
                    If dx.Name = o.IndirectProcessor Then indexcurrent = indexvalue
                End If

            Next

            cboProcessorLink.SelectedIndex = indexcurrent

            chkProcessorLinkRouteCommands.Checked = o.IndirectProcessorRouteCommands
            chkProcessorLink.Checked = o.IndirectProcessorLink

        Else         ' PadProcessor
            ' Processor-only bars are shown here.
            RibbonBar58.Visible = True
            RibbonBar59.Visible = True
            RibbonBar54.Visible = True
            ButtonItem139.Visible = True
            chkProcessorVariableStore.Visible = True

            If ribDeviceProperties.Visible = True Then   ' change ribbon tab from Device Properties Tab to Processor Properites tab
                ribProcessorProperties.Visible = True
                ribDeviceProperties.Visible = False
                ribProcessorProperties.Checked = True
            End If

        End If

        ' The remote endpoint is set for every device type because both tabs show it.
        txtRemoteIPAddress.Text = o.RemoteIPAddress
        numRemotePort.Value = o.RemotePort

        ' Both tabs' labels show the same localized prefix followed by the number of commands.
        LabelItem11.Text = rm.GetString("String512") & " " & o.Commands.Count.ToString
        LabelItem81.Text = rm.GetString("String512") & " " & o.Commands.Count.ToString

    End Sub


#End Region

#Region "Refresh Page"
    ''' <summary>
    ''' Matches the tree node's text against subpage names in the current page. The first
    ''' non-deleted match wins. If nothing matches, the controls keep their previous values.
    ''' </summary>
    Public Sub RefreshSubPageProperties(ByVal nodx As TreeNode)

        For Each a As clsSubPage In projects(currentProjectID).pages(currentPageID).subpages
            If a.Name = nodx.Text And Not a.Deleted Then
                butSubPageTransitionFlag.Text = a.DisplayFlag
                butSubPageTransitionFlag.Tooltip = a.DisplayFlag
                ' DisplayTransition is used directly as a list position in the transition combo.
                cboSubPageTransition.SelectedIndex = a.DisplayTransition
                Exit For
            End If
        Next

    End Sub

#End Region

#Region "RefreshProjectProperties"

    Public Sub RefreshProjectProperties()
        txtPassword.Text = projects(currentProjectID).password
        cboOrientations.SelectedIndex = projects(currentProjectID).Orientations

        ' A locked project offers "Unlock" and shows ItemContainer54. An unlocked project offers
        ' "Lock" and hides it.
        If projects(currentProjectID).locked = True Then
            ButtonItem65.Text = rm.GetString("Unlock")
            ItemContainer54.Visible = True
        Else
            ButtonItem65.Text = rm.GetString("Lock")
            ItemContainer54.Visible = False
        End If

        chkHideStatusBar.Checked = projects(currentProjectID).hidestatusbar    'visible false
        chkStatusBarLight.Checked = projects(currentProjectID).statusbarlightcontent   ' content light

        btnMakeProjectFitScreen.Checked = projects(currentProjectID).makeprojectfitscreen
        ' The button caption follows the checked state read from the project.
        If btnMakeProjectFitScreen.Checked = True Then
            btnMakeProjectFitScreen.Text = rm.GetString("Enabled")
        Else
            btnMakeProjectFitScreen.Text = rm.GetString("Disabled")
        End If
        numX.Value = projects(currentProjectID).width
        numY.Value = projects(currentProjectID).height

        ' Relayout after the lock container's visibility may have changed.
        RibbonBar23.RecalcLayout()
        RibbonPanel1.PerformLayout()
    End Sub

#End Region

End Class
