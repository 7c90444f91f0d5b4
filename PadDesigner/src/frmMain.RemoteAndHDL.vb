' Event handlers on the main form that copy ribbon control values into the project model and open
' configuration dialogs. Flip checkboxes write to the page object behind the selected button,
' located by the project, page and object IDs held in that button's Tag. The RF remote checkbox
' writes to the device shown in the property grid. Changes made while NotLoaded is True never
' reach the model.
Imports GlobalCache.IRDatabase
Imports System.Net.Mail
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.IO.Ports
Imports Ionic.Zip
Imports DevComponents.DotNetBar
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports QRCoder

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " Project Saving "

    Private Sub chkSlideFlipYValue_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkSlideFlipYValue.CheckedChanged
        If Me.NotLoaded = True Then Exit Sub
        ' Without a selected button there is no Tag to locate the object, so the change is
        ' dropped.
        If Me.CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim Info As PageObjectInfo = DirectCast(Me.CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim Obj As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)
        Obj.SlideFlipYValue = chkSlideFlipYValue.Checked
    End Sub

    Private Sub chkSlideFlipXY_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkSlideFlipXY.CheckedChanged
        If Me.NotLoaded = True Then Exit Sub
        If Me.CurrentlySelectedButton Is Nothing Then Exit Sub
        Dim Info As PageObjectInfo = DirectCast(Me.CurrentlySelectedButton.Tag, PageObjectInfo)
        Dim Obj As clsPageObject = Projects(Info.ProjectID).pages(Info.PageID).objects(Info.ObjectID)
        Obj.SlideFlipXY = chkSlideFlipXY.Checked
    End Sub

    Private Sub btnConfigureRemote_Click(sender As System.Object, e As System.EventArgs) Handles btnConfigureRemote.Click
        Dim x As New frmRemoteButtonSetup
        x.ShowDialog()
        ' A form shown with ShowDialog is not disposed on close, so it is released here.
        x.Dispose()
    End Sub

    Private Sub chkRFRemoteLink_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkRFRemoteLink.CheckedChanged
        If NotLoaded = True Then Exit Sub
        Dim D As clsDevice = AdvPropertyGrid1.SelectedObject

        ' The flag is written only for JalneRo_Processor devices; for any other device the device
        ' and the setup button stay as they were.
        If D.DeviceType <> DeviceTypes.JalneRo_Processor Then Exit Sub

        ' The setup button's enabled state always follows the integration flag just written.
        If chkRFRemoteLink.Checked = True Then
            D.RFRemoteIntegration = True
            btnConfigureRemote.Enabled = True
        Else
            D.RFRemoteIntegration = False
            btnConfigureRemote.Enabled = False
        End If

    End Sub

    Private Sub btnHDLCentroDriver_Click(sender As System.Object, e As System.EventArgs) Handles btnHDLCentroDriver.Click
        ConfigureCentroDynamicDriverComponents("SubnetID", "Channel", "HDL System Configuration", True)
    End Sub
#End Region

End Class
