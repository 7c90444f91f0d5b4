' Declares the commands form's controls, a Win32 SendMessage import and per-form state (selection
' tracking, project ID, device, four lists, a web client); the constructor builds the layout and
' Dispose releases the component container before the base form.
Imports PadDesigner.GCDB_GetCodes
Imports Microsoft.Win32
Imports System.Net
Imports DevComponents.DotNetBar


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCommands
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents cboCodeset As System.Windows.Forms.ComboBox
    Friend WithEvents lblCodeset As System.Windows.Forms.Label
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents cboCodes As System.Windows.Forms.ComboBox
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnCodesetHelp As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents btnTestCommand As System.Windows.Forms.Button

    ''' <summary>
    ''' Bound to the ANSI entry point SendMessageA with Integer wParam and lParam, so only numeric
    ''' message arguments can be passed.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer


    Private FirstTime As Boolean = True
    Private previousSelectedNOde As TreeNode = Nothing
    Public ProjectID As Integer

    Public Device As clsDevice

    Dim CurrentGroup As String = ""

    Dim SelectedCommand As String = ""

    ''' <summary>
    ''' Each form instance starts with these four lists empty, and they are untyped, so items read
    ''' back need casting.
    ''' </summary>
    Private GCDB_Manufacturers As New ArrayList
    Private GCDB_DeviceTypes As New ArrayList
    Private GCDB_Codesets As New ArrayList
    Private GCDB_Codes As New ArrayList

    'Define a webclient for internet database
    Dim wc As New WebClient

    Public Default_Dir As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
