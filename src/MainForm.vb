Imports System.Data.Common
Imports System.Data.Entity
Imports System.Drawing.Imaging
Imports System.IO.Ports
Imports System.Net.NetworkInformation
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared WithEvents can be wired with Handles clauses. Assigning a different object
    ''' to one of them moves those handlers from the old object to the new one, and setting it to
    ''' Nothing unhooks them.
    ''' </summary>
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TechnicalSupportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddConsoleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStripTreeView As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SetUpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenAllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuCopyZone As ToolStripMenuItem
    Friend WithEvents mnuPasteZone As ToolStripMenuItem
    Friend WithEvents EndUserLicenseAgreementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RefreshControllerListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ctxMenuCopy As ToolStripMenuItem
    Friend WithEvents ctxMenuPaste As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents OpenAllTreeLevelsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CloseAllTreeLevelsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents StatusStripTreeView As StatusStrip
    Friend WithEvents ToolStripMessage As ToolStripStatusLabel
    Friend WithEvents TextBoxImage As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBoxNotes As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBoxIP As TextBox
    Friend WithEvents TextBoxMAC As TextBox
    Friend WithEvents TextBoxType As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TreeViewControlers As TreeView
    Friend WithEvents TabControlPages As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents PanelSettings As Panel
    Friend WithEvents LabelBreadCrumb As Label
    Friend WithEvents BtnSaveToControler As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ComboBoxFriday As ComboBox
    Friend WithEvents LabelFriday As Label
    Friend WithEvents LabelMinutes As Label
    Friend WithEvents ComboBoxSunday As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents ComboBoxSaturday As ComboBox
    Friend WithEvents Label20 As Label
    Friend WithEvents cbRampInterval As ComboBox
    Friend WithEvents mnuBackupCtrl As ToolStripMenuItem
    Friend WithEvents mnuRestoreCtrl As ToolStripMenuItem
    Friend WithEvents TrackBarInputAMax As TrackBar
    Friend WithEvents TrackBarInputAMin As TrackBar
    Friend WithEvents TrackBarInputBMax As TrackBar
    Friend WithEvents TrackBarInputBMin As TrackBar
    Friend WithEvents LblInputAMax As Label
    Friend WithEvents LblInputAMin As Label
    Friend WithEvents LblInputBMax As Label
    Friend WithEvents LblInputBMin As Label
    Friend WithEvents LabelSchedType As Label
    Friend WithEvents txtFilterTree As WaterMarkTextBox

    Private _deviceController As DeviceController
    Private _settings As Settings
    Private _db As DataContext
    Private _demoPic As PictureBox
    Private _zoneDataReturnString As String
    Private _zoneNumber As Integer
    Private _zoneFullName As String
    Private _lastControllerName As String
    Private _copyZoneDataReturnString As String
    Private _copyZoneFullName As String
    Private _copyZoneOldVersion As Boolean
    Private _copyZoneEqSettings As ZoneEqualizer
    Private _PasteStatus As Boolean
    Private _copyFromVersion As String
    Private _imagePath As String
    Private _lanTimeout As Integer
    Private _demoModeOn As Boolean
    Private _currentController As Controller
    Private _isMute As Boolean

    ''' <summary>
    ''' The WithEvents rule applies here too. Its Handles clauses follow whatever browser instance
    ''' is assigned to this field, so a replacement browser must be assigned here, not held only in
    ''' a local variable, for its events to be handled.
    ''' </summary>
    Private WithEvents ChromeBrowser As CefSharp.WinForms.ChromiumWebBrowser
    Private ShowDebugMsgBox As Boolean
    Private _PicWin As ZonePictureForm
    Private _pasteZones As List(Of Zone)
    Private _copyZoneId As Integer
    Private _halfVol As Boolean
    Private _emitterType As Integer
    Private _spectrumType As Integer
    Private _selectSched As Integer
    Private rootNode As TreeNode
    ''' <summary>
    ''' This holds a query, not a loaded list. Each enumeration runs it again against the database,
    ''' so contents can differ between two loops. It only works while the Entity Framework context
    ''' that built it has not been disposed.
    ''' </summary>
    Private _controllers As IOrderedQueryable(Of Controller)
    Private _multiZoneCopyRunning As Boolean
    Private _backupFilename As String
    Private _waitDialog As WaitPopup

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure MyBase.Dispose still runs if disposing the component container
        ' throws, so the form's own window handle and child controls are released either way.
        Try
            ' Managed components are disposed only on an explicit Dispose call. When disposing is
            ' False this runs from finalization, where other managed objects may already be gone.
            ' components stays Nothing if the designer never created a container, hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must stay last, so the base class tears down the form and its controls after
            ' the container has released its members.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
