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
    ''' <summary>
    ''' Filled only by LoadTree, where each Section node's Tag holds its Controller and each zone
    ''' node's Tag holds the zone's zero-based index as an Integer; AfterSelect tells the two apart
    ''' by that Tag type.
    ''' </summary>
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
    ''' <summary>
    ''' Every change of its text rebuilds the whole tree through LoadTree, so typing filters the
    ''' controller list live.
    ''' </summary>
    Friend WithEvents txtFilterTree As WaterMarkTextBox

    ''' <summary>
    ''' Replaced by ReadZone each time a zone is read, so save, mute and copy all talk to the
    ''' controller of the zone last read, not to whatever node is selected now.
    ''' </summary>
    Private _deviceController As DeviceController
    Private _settings As Settings
    ''' <summary>
    ''' Created once in MainForm_Load; the _controllers query is built on this context and only runs
    ''' while it is alive.
    ''' </summary>
    Private _db As DataContext
    Private _demoPic As PictureBox
    ''' <summary>
    ''' The pipe-separated settings of the zone last read, as the device returned them. It is
    ''' Nothing when no zone has been read, and that disables the settings panel and the copy and
    ''' paste menus.
    ''' </summary>
    Private _zoneDataReturnString As String
    ''' <summary>
    ''' Zero-based, so the node "Zone 1" gives 0.
    ''' </summary>
    Private _zoneNumber As Integer
    Private _zoneFullName As String
    Private _lastControllerName As String
    ''' <summary>
    ''' This and the copy fields below are all set together by mnuCopyZone_Click and read later by
    ''' PasteZone, which may run on the background worker.
    ''' </summary>
    Private _copyZoneDataReturnString As String
    Private _copyZoneFullName As String
    ''' <summary>
    ''' True when the source firmware compares as 6.6.1 or lower, the same test ReadZone uses to
    ''' pick the field layout.
    ''' </summary>
    Private _copyZoneOldVersion As Boolean
    Private _copyZoneEqSettings As ZoneEqualizer
    ''' <summary>
    ''' True only after a copy whose zone read and equalizer read both succeeded; a failed copy sets
    ''' it back to False, which disables paste.
    ''' </summary>
    Private _PasteStatus As Boolean
    Private _copyFromVersion As String
    Private _imagePath As String
    Private _lanTimeout As Integer
    Private _demoModeOn As Boolean
    ''' <summary>
    ''' Taken from the selected Section node, or from the parent of a selected zone node; it is
    ''' Nothing for the root and the City, Building and Floor nodes.
    ''' </summary>
    Private _currentController As Controller
    ''' <summary>
    ''' True when the last successful SendVolumes sent zeros to the zone.
    ''' </summary>
    Private _isMute As Boolean

    ''' <summary>
    ''' The WithEvents rule applies here too. Its Handles clauses follow whatever browser instance
    ''' is assigned to this field, so a replacement browser must be assigned here, not held only in
    ''' a local variable, for its events to be handled.
    ''' </summary>
    Private WithEvents ChromeBrowser As CefSharp.WinForms.ChromiumWebBrowser
    Private ShowDebugMsgBox As Boolean
    Private _PicWin As ZonePictureForm
    ''' <summary>
    ''' The target zones chosen in ZoneSelector, walked by the background worker and counted again
    ''' in RunWorkerCompleted.
    ''' </summary>
    Private _pasteZones As List(Of Zone)
    Private _copyZoneId As Integer
    Private _halfVol As Boolean
    ''' <summary>
    ''' Item 14 of the zone data, stored by ReadZone.
    ''' </summary>
    Private _emitterType As Integer
    ''' <summary>
    ''' Item 15 of the zone data, stored by ReadZone.
    ''' </summary>
    Private _spectrumType As Integer
    ''' <summary>
    ''' Index into ScheduleFields, and also the schedule number sent by SetZoneSchedule on save.
    ''' </summary>
    Private _selectSched As Integer
    Private rootNode As TreeNode
    ''' <summary>
    ''' This holds a query, not a loaded list. Each enumeration runs it again against the database,
    ''' so contents can differ between two loops. It only works while the Entity Framework context
    ''' that built it has not been disposed.
    ''' </summary>
    Private _controllers As IOrderedQueryable(Of Controller)
    ''' <summary>
    ''' True from the start of a multi-zone paste until the worker completes; while it is set, both
    ''' multi-copy menu items stay disabled.
    ''' </summary>
    Private _multiZoneCopyRunning As Boolean
    ''' <summary>
    ''' Kept in a field so the name is still known after the save dialog has been disposed.
    ''' </summary>
    Private _backupFilename As String
    ''' <summary>
    ''' Shown during backup and restore, which run on the UI thread.
    ''' </summary>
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

    ''' <summary>
    ''' Day start, night start and ramp interval fields of schedule 0 (masking), 1 (input A) and
    ''' 2 (input B).
    ''' </summary>
    Private Shared ReadOnly ScheduleFields()() As Integer = {({7, 8, 9}), ({33, 34, 37}), ({35, 36, 38})}

    ''' <summary>
    ''' The order matters because LoadTree reads both _db and _settings. Path.Combine returns the
    ''' setting unchanged when it is already an absolute path, and otherwise resolves it under the
    ''' program folder.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _db = DataContextFactory.GetDataContext()
        _settings = New Settings()
        _imagePath = IO.Path.Combine(Application.StartupPath, _settings(SettingsKeys.ImagesPath))
        LoadTree()
    End Sub

    ''' <summary>
    ''' Builds rootNode > City > Building > Floor > Section, the controller, with its zones below.
    ''' The filter keeps the controllers whose levels, IP address or notes hold its text.
    ''' </summary>
    Private Sub LoadTree() Handles txtFilterTree.TextChanged, RefreshControllerListToolStripMenuItem.Click, ToolStripMenuItem1.Click
        ' These become the tooltips of the four tree depths, in City, Building, Floor, Section
        ' order.
        Dim levelNames() As String = {_settings(SettingsKeys.Level1Name), _settings(SettingsKeys.Level2Name), _settings(SettingsKeys.Level3Name), _settings(SettingsKeys.Level4Name)}
        ' The query is deferred and runs when the For Each below enumerates it. Nodes are added in
        ' query order, so this ordering also sets the order of siblings at each level.
        _controllers = From c In _db.Controllers Order By c.City, c.Building, c.Floor, c.Section
        ' BeginUpdate suppresses redrawing until EndUpdate, so clearing and refilling the tree
        ' paints only once.
        TreeViewControlers.BeginUpdate()
        TreeViewControlers.Nodes.Clear()
        rootNode = TreeViewControlers.Nodes.Add("Controllers")
        For Each controller As Controller In _controllers
            Dim levels() As String = {controller.City, controller.Building, controller.Floor, controller.Section}
            ' The fields are joined with "|", so the filter can also match across two fields. For
            ' example, "Paris|HQ" matches City Paris with Building HQ. An empty filter gives
            ' IndexOf 0, so every controller is kept.
            Dim searchText As String = String.Join("|", levels) & "|" & controller.IPAddress & "|" & controller.Notes
            If searchText.IndexOf(txtFilterTree.Text, StringComparison.OrdinalIgnoreCase) < 0 Then Continue For
            Dim node As TreeNode = rootNode
            For level As Integer = 0 To 3
                ' Looking a child up by key returns Nothing when it is absent, and the If then
                ' adds it, so controllers sharing a City share that City node. TreeNodeCollection
                ' key lookup ignores case.
                node = If(node.Nodes(levels(level)), node.Nodes.Add(levels(level), levels(level)))
                node.ToolTipText = levelNames(level)
            Next
            ' When two controllers have the same four levels, they reach the same Section node.
            ' The later one overwrites this Tag, and its zones are added after the first one's.
            node.Tag = controller
            ' One child per zone, as many as Utils.ControllerTypeToCount gives for the controller
            ' type.
            For zone As Integer = 1 To Utils.ControllerTypeToCount(controller.Type)
                ' The Integer tag is what marks a zone node. For example, the node "Zone 3"
                ' carries 2, the index the device calls use.
                node.Nodes.Add("Zone " & zone).Tag = zone - 1
            Next
        Next
        rootNode.Expand()
        ' While filtering, all levels are opened so that every matching controller is visible.
        If txtFilterTree.Text <> "" Then TreeViewControlers.ExpandAll()
        TreeViewControlers.EndUpdate()
    End Sub

    Private Sub TreeViewControlers_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeViewControlers.NodeMouseClick
        ' The context menu acts on the node it was opened on.
        If e.Button = MouseButtons.Right Then TreeViewControlers.SelectedNode = e.Node
    End Sub

    Private Sub TreeViewControlers_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewControlers.AfterSelect
        ' Only zone nodes carry an Integer Tag; Section nodes carry a Controller, and all others
        ' carry Nothing.
        Dim isZone As Boolean = TypeOf e.Node.Tag Is Integer
        _currentController = TryCast(If(isZone, e.Node.Parent, e.Node).Tag, Controller)
        ' The ?. operators clear the detail boxes when the selection is not within a controller.
        TextBoxType.Text = _currentController?.Type
        TextBoxMAC.Text = _currentController?.MACAddress
        TextBoxIP.Text = _currentController?.IPAddress
        TextBoxNotes.Text = _currentController?.Notes
        LabelBreadCrumb.Text = e.Node.FullPath
        mnuBackupCtrl.Enabled = _currentController IsNot Nothing
        mnuRestoreCtrl.Enabled = _currentController IsNot Nothing
        ' Cleared before reading, so a zone whose read fails, or a non-zone node, leaves the panel
        ' and the copy menus disabled.
        _zoneDataReturnString = Nothing
        If isZone Then
            _zoneFullName = e.Node.FullPath
            ReadZone(e.Node.Tag)
        End If
        PanelSettings.Enabled = _zoneDataReturnString IsNot Nothing
    End Sub

    ''' <summary>
    ''' A new device object is built per call from the credentials stored with the controller, so
    ''' the form never reuses one across controllers.
    ''' </summary>
    Private Shared Function NewDevice(controller As Controller) As DeviceController
        Return New DeviceController With {.Username = controller.UserName, .Password = controller.UserPassword, .IPAddress = controller.IPAddress}
    End Function

    ''' <summary>
    ''' Shows the zone's picture and its controller's web page, and reads the zone into the panel.
    ''' </summary>
    Private Sub ReadZone(zone As Integer)
        _zoneNumber = zone
        ' A newly read zone starts unmuted on screen, because the panel shows the volumes the
        ' device reports.
        _isMute = False
        btnMute.Text = "Mute"
        ' The image property is picked by name from the one-based zone number; for example, zone
        ' index 0 reads ImageZone1.
        Dim imageFile As String = CallByName(_currentController, "ImageZone" & (zone + 1), CallType.Get)
        TextBoxImage.Text = imageFile
        ' A missing name becomes "", so the combined path is the image folder itself. File.Exists
        ' is False for a folder, and no picture is shown.
        imageFile = IO.Path.Combine(_imagePath, If(imageFile, ""))
        PictureBoxImage.Image = If(IO.File.Exists(imageFile), Image.FromFile(imageFile), Nothing)
        ' Opens the controller's own web page at the root of its IP address.
        WebBrowserControler.Navigate($"http://{_currentController.IPAddress}/")

        _deviceController = NewDevice(_currentController)
        Dim result As OperationResult = _deviceController.GetZoneSettings(zone)
        If Not result.Success Then
            ToolStripMessage.Text = $"Controller {_currentController.IPAddress} does not answer: {result.ErrorMsg}"
            ' Returning here leaves _zoneDataReturnString as Nothing, so AfterSelect disables the
            ' settings panel.
            Return
        End If
        _zoneDataReturnString = result.Data
        ' The positions used below, from 0 to 32, are fixed field numbers in the device's reply.
        Dim items() As String = result.Data.Split("|"c)
        ' Firmware up to 6.6.1 has one level per input (items 4 and 5), later firmware a day and a
        ' night level (items 29 to 32).
        Dim newFirmware As Boolean = _deviceController.Version > "6.6.1"
        txtZoneName.Text = items(0)
        lblVersion.Text = _deviceController.Version
        _emitterType = CInt(items(14))
        _spectrumType = CInt(items(15))
        ' TrackBar.Value throws ArgumentOutOfRangeException when the device value is outside the
        ' bar's Minimum to Maximum range.
        TrackBarDay.Value = CInt(items(1))
        TrackBarNight.Value = CInt(items(2))
        If newFirmware Then
            TrackBarInputAMax.Value = CInt(items(29))
            TrackBarInputAMin.Value = CInt(items(30))
            TrackBarInputBMax.Value = CInt(items(31))
            TrackBarInputBMin.Value = CInt(items(32))
        Else
            TrackBarInputA.Value = CInt(items(4))
            TrackBarInputB.Value = CInt(items(5))
        End If
        ' Only the bars of the layout that the firmware uses can be moved, so SendVolumes always
        ' sends values that were shown.
        For Each bar As TrackBar In {TrackBarInputA, TrackBarInputB}
            bar.Enabled = Not newFirmware
        Next
        For Each bar As TrackBar In {TrackBarInputAMax, TrackBarInputAMin, TrackBarInputBMax, TrackBarInputBMin}
            bar.Enabled = newFirmware
        Next
        ' The auto ramp setting is item 16 on newer firmware and item 6 on older firmware.
        ComboBoxAutoRamp.SelectedIndex = CInt(items(If(newFirmware, 16, 6)))
        ComboBoxFriday.SelectedIndex = CInt(items(10))
        ComboBoxSaturday.SelectedIndex = CInt(items(11))
        ComboBoxSunday.SelectedIndex = CInt(items(12))
        ' Older firmware offers only schedule 0, the masking schedule.
        cbScheduleType.Enabled = newFirmware
        cbScheduleType.SelectedIndex = 0
        ' Setting the index to 0 raises SelectedIndexChanged only if it was something else. The
        ' direct call makes sure the time boxes are loaded from this zone's data even when the
        ' index was already 0.
        cbScheduleType_SelectedIndexChanged(cbScheduleType, EventArgs.Empty)
        ToolStripMessage.Text = "Read " & _zoneFullName
    End Sub

    Private Sub cbScheduleType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbScheduleType.SelectedIndexChanged
        _selectSched = cbScheduleType.SelectedIndex
        ' The times are taken from the cached zone data, so switching schedules does not contact
        ' the device and does not show unsaved edits from the other schedule.
        Dim items() As String = _zoneDataReturnString.Split("|"c)
        Dim fields() As Integer = ScheduleFields(_selectSched)
        ' The device stores each time as minutes since midnight. For example, 450 gives 450 \ 60 =
        ' 7 hours and 450 Mod 60 = 30 minutes.
        spinDayHours.Value = CInt(items(fields(0))) \ 60
        spinDayMinutes.Value = CInt(items(fields(0))) Mod 60
        spinNightHours.Value = CInt(items(fields(1))) \ 60
        spinNightMinutes.Value = CInt(items(fields(1))) Mod 60
        ' Text rather than SelectedIndex, so a value that is not in the list still shows.
        cbRampInterval.Text = items(fields(2))
    End Sub

    Private Sub TrackBar_ValueChanged(sender As Object, e As EventArgs) Handles TrackBarDay.ValueChanged, TrackBarNight.ValueChanged, TrackBarInputA.ValueChanged,
            TrackBarInputB.ValueChanged, TrackBarInputAMax.ValueChanged, TrackBarInputAMin.ValueChanged, TrackBarInputBMax.ValueChanged, TrackBarInputBMin.ValueChanged
        ' All eight labels are refreshed whichever bar moved; each Integer is converted to text on
        ' assignment.
        lblVolDay.Text = TrackBarDay.Value
        lblVolNight.Text = TrackBarNight.Value
        LabelInputAVal.Text = TrackBarInputA.Value
        LabelInputBVal.Text = TrackBarInputB.Value
        LabelInputAMaxVal.Text = TrackBarInputAMax.Value
        LabelInputAMinVal.Text = TrackBarInputAMin.Value
        LabelInputBMaxVal.Text = TrackBarInputBMax.Value
        LabelInputBMinVal.Text = TrackBarInputBMin.Value
    End Sub

    ''' <summary>
    ''' Sends the panel's volumes to the zone, or 0 for each when mute is set.
    ''' </summary>
    Private Function SendVolumes(mute As Boolean) As OperationResult
        ' With mute set, every level becomes 0. Otherwise each level is the bar's position.
        Dim level As Func(Of TrackBar, Integer) = Function(bar) If(mute, 0, bar.Value)
        ' Newer firmware takes day, night and four input limits. Older firmware takes a single
        ' level per input plus the auto ramp index as text.
        If _deviceController.Version > "6.6.1" Then
            Return _deviceController.SetZoneVolumes(_zoneNumber, level(TrackBarDay), level(TrackBarNight),
                                                    level(TrackBarInputAMax), level(TrackBarInputAMin), level(TrackBarInputBMax), level(TrackBarInputBMin))
        End If
        Return _deviceController.SetZoneVolumes(_zoneNumber, level(TrackBarDay), level(TrackBarNight), level(TrackBarInputA), level(TrackBarInputB),
                                                CStr(ComboBoxAutoRamp.SelectedIndex))
    End Function

    Private Sub BtnSaveToControler_Click(sender As Object, e As EventArgs) Handles BtnSaveToControler.Click
        ' The ramp interval is checked before anything is written, so a bad entry sends nothing at
        ' all.
        If Not Integer.TryParse(cbRampInterval.Text, Nothing) Then
            ToolStripMessage.Text = "Ramp interval must be a number of minutes"
            Return
        End If
        ' Split from the last read, so the auto ramp settings other than item 16 are written back
        ' with the values the device reported.
        Dim items() As String = _zoneDataReturnString.Split("|"c)
        ' Each write runs only if the previous one succeeded, so the first failure stops the
        ' chain, and its message is the one shown.
        Dim result As OperationResult = _deviceController.SetZoneName(_zoneNumber, txtZoneName.Text)
        If result.Success Then result = SendVolumes(False)
        If result.Success Then
            ' Only the schedule chosen in cbScheduleType is written, together with the Friday,
            ' Saturday and Sunday choices.
            result = _deviceController.SetZoneSchedule(_zoneNumber, _selectSched, Utils.TimeToMinutes(spinDayHours.Value, spinDayMinutes.Value),
                                                       Utils.TimeToMinutes(spinNightHours.Value, spinNightMinutes.Value), CInt(cbRampInterval.Text),
                                                       ComboBoxFriday.SelectedIndex, ComboBoxSaturday.SelectedIndex, ComboBoxSunday.SelectedIndex)
        End If
        ' Above 6.6.1 auto ramping is item 16 of the auto ramp settings, which keep their other values.
        If result.Success AndAlso _deviceController.Version > "6.6.1" Then
            result = _deviceController.SetZoneAutoRampSettings(
                _zoneNumber, _deviceController.Version, ComboBoxAutoRamp.SelectedIndex, CInt(items(39)), CInt(items(17)), CInt(items(18)), CInt(items(19)),
                items(20), items(21), items(22), items(23), items(24), items(25), CInt(items(26)), CInt(items(27)), CInt(items(28)))
        End If
        ' The panel's copy of the zone becomes what the controller now holds.
        If result.Success Then
            ' If this read fails, the status reports the save as failed even though the writes
            ' before it went through.
            result = _deviceController.GetZoneSettings(_zoneNumber)
            If result.Success Then _zoneDataReturnString = result.Data
        End If
        ' Saving sends the unmuted panel volumes, so the mute state is reset to match.
        _isMute = False
        btnMute.Text = "Mute"
        ToolStripMessage.Text = If(result.Success, "Saved " & _zoneFullName, "Cannot save zone: " & result.ErrorMsg)
    End Sub

    Private Sub btnMute_Click(sender As Object, e As EventArgs) Handles btnMute.Click
        ' For example, with _isMute False this sends zeros; on success _isMute becomes True and
        ' the button reads "Unmute".
        Dim result As OperationResult = SendVolumes(Not _isMute)
        ' The flag flips only when the device accepted the volumes, so it keeps following what the
        ' zone actually plays.
        If result.Success Then _isMute = Not _isMute
        btnMute.Text = If(_isMute, "Unmute", "Mute")
        ToolStripMessage.Text = If(result.Success, If(_isMute, "Muted ", "Unmuted ") & _zoneFullName, "Cannot set volumes: " & result.ErrorMsg)
    End Sub

    Private Sub ButtonLargeImage_Click(sender As Object, e As EventArgs) Handles ButtonLargeImage.Click
        ' Each click opens a new window; _PicWin holds only the most recent one.
        _PicWin = New ZonePictureForm(PictureBoxImage.Image, _zoneFullName)
        ' Shown with this form as owner, so it stays above the main window and closes with it.
        _PicWin.Show(Me)
    End Sub

    Private Sub SetUpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetUpToolStripMenuItem.Click, ControllersManagementToolStripMenuItem.Click
        ' Using disposes the dialog after it closes. The tree is then rebuilt so that added,
        ' changed or removed controllers appear.
        Using setup As New ControllerSetupForm
            setup.ShowDialog(Me)
        End Using
        LoadTree()
    End Sub

    Private Sub OpenAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenAllToolStripMenuItem.Click
        ' Does nothing when no node is selected.
        TreeViewControlers.SelectedNode?.ExpandAll()
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Passing False also collapses every node below the selected one.
        TreeViewControlers.SelectedNode?.Collapse(False)
    End Sub

    Private Sub OpenAllTreeLevelsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenAllTreeLevelsToolStripMenuItem.Click
        TreeViewControlers.ExpandAll()
    End Sub

    Private Sub CloseAllTreeLevelsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseAllTreeLevelsToolStripMenuItem.Click
        TreeViewControlers.CollapseAll()
    End Sub

    ''' <summary>
    ''' Also runs each time the tree's context menu opens, so both menus reflect the current zone
    ''' and copy state. Paste needs both a zone read and a successful copy.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click, ContextMenuStripTreeView.Opening
        Dim zoneRead As Boolean = _zoneDataReturnString IsNot Nothing
        mnuCopyZone.Enabled = zoneRead
        ctxMenuCopy.Enabled = zoneRead
        mnuPasteZone.Enabled = zoneRead AndAlso _PasteStatus
        ctxMenuPaste.Enabled = zoneRead AndAlso _PasteStatus
        mnuMultiZoneCopy.Enabled = zoneRead AndAlso Not _multiZoneCopyRunning
        ctxMenuMultiCopy.Enabled = zoneRead AndAlso Not _multiZoneCopyRunning
    End Sub

    ''' <summary>
    ''' Remembers the selected zone's settings as its controller holds them now.
    ''' </summary>
    Private Sub mnuCopyZone_Click(sender As Object, e As EventArgs) Handles mnuCopyZone.Click, ctxMenuCopy.Click
        ' Reads the device again rather than using _zoneDataReturnString, so unsaved edits in the
        ' panel are not part of the copy.
        Dim result As OperationResult = _deviceController.GetZoneSettings(_zoneNumber)
        Dim eqResult As OperationResult = _deviceController.GetZoneEqualizerSettings(_zoneNumber)
        _PasteStatus = result.Success AndAlso eqResult.Success
        If Not _PasteStatus Then
            ' If() shows the zone read's message unless that is Nothing, and otherwise the
            ' equalizer read's message.
            ToolStripMessage.Text = "Cannot copy zone: " & If(result.ErrorMsg, eqResult.ErrorMsg)
            Return
        End If
        _copyZoneDataReturnString = result.Data
        _copyZoneEqSettings = eqResult.Payload
        _copyZoneId = _zoneNumber
        _copyFromVersion = _deviceController.Version
        ' Uses the same "6.6.1" comparison as ReadZone, but the result is inverted.
        _copyZoneOldVersion = _copyFromVersion <= "6.6.1"
        _copyZoneFullName = _zoneFullName
        ToolStripMessage.Text = "Copied " & _copyZoneFullName
    End Sub

    ''' <summary>
    ''' Writes the copied zone to a zone of a controller as a restore does; reading the target zone
    ''' first gives the device's firmware version.
    ''' </summary>
    Private Function PasteZone(controller As Controller, zone As Integer) As OperationResult
        Dim device As DeviceController = NewDevice(controller)
        ' The target zone is read first, so an unreachable controller fails here before any
        ' restore is attempted.
        Dim result As OperationResult = device.GetZoneSettings(zone)
        ' RestoreZone is given the source firmware version along with the copied zone data and
        ' equalizer settings.
        If result.Success Then result = ControllerBackup.RestoreZone(device, zone, _copyZoneDataReturnString, _copyZoneEqSettings, _copyFromVersion)
        Return result
    End Function

    Private Sub mnuPasteZone_Click(sender As Object, e As EventArgs) Handles mnuPasteZone.Click, ctxMenuPaste.Click
        Dim result As OperationResult = PasteZone(_currentController, _zoneNumber)
        ' Re-reads the zone so the panel shows what was pasted.
        If result.Success Then ReadZone(_zoneNumber)
        ToolStripMessage.Text = If(result.Success, $"Pasted {_copyZoneFullName} to {_zoneFullName}", "Cannot paste zone: " & result.ErrorMsg)
    End Sub

    Private Sub mnuMultiZoneCopy_Click(sender As Object, e As EventArgs) Handles mnuMultiZoneCopy.Click, ctxMenuMultiCopy.Click
        ' The selector is given the controller Id and zone index of the current zone.
        Using selector As New ZoneSelector(_currentController.Id, _zoneNumber)
            ' A cancelled selection returns before any copy or paste.
            If selector.ShowDialog(Me) <> DialogResult.OK Then Return
            _pasteZones = selector.SelectedZones
        End Using
        ' Runs the copy handler first, so the source settings are read fresh from the device. If
        ' that copy fails, _PasteStatus is False and nothing is pasted.
        mnuCopyZone_Click(sender, e)
        If Not _PasteStatus Then Return
        _multiZoneCopyRunning = True
        ToolStripProgressBar1.Maximum = _pasteZones.Count
        ToolStripProgressBar1.Value = 0
        ToolStripProgressBar1.Visible = True
        ' The query is turned into a list here on the UI thread, so the worker looks up
        ' controllers in this snapshot and never touches the database context.
        BackgroundWorker1.RunWorkerAsync(_controllers.ToList())
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim controllers As List(Of Controller) = e.Argument
        Dim failed As New List(Of String)
        For Each zone As Zone In _pasteZones
            ' Each target's controller is found by Id in the snapshot. Failures are collected, and
            ' the loop goes on to the remaining zones.
            If Not PasteZone(controllers.First(Function(c) c.Id = zone.ControllerId), zone.ZoneNumber).Success Then
                failed.Add($"{zone.Section} {zone.Zone}")
            End If
            ' The percentage argument is not used; each report advances the bar by one step in
            ' ProgressChanged.
            BackgroundWorker1.ReportProgress(0)
        Next
        e.Result = failed
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' PerformStep adds the bar's Step, which is 1 by default. With Maximum set to the zone
        ' count, five zones fill the bar in five steps.
        ToolStripProgressBar1.PerformStep()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim failed As List(Of String) = e.Result
        _multiZoneCopyRunning = False
        ToolStripProgressBar1.Visible = False
        ' With no failures this reports the count of target zones. Otherwise it lists each failed
        ' Section and zone, separated by commas.
        ToolStripMessage.Text = If(failed.Count = 0, $"Pasted {_copyZoneFullName} to {_pasteZones.Count} zones", "Cannot paste to " & String.Join(", ", failed))
    End Sub

    Private Sub ShowWaitPopup()
        _waitDialog = New WaitPopup()
        _waitDialog.Show(Me)
        ' Refresh paints the popup at once, because the backup or restore that follows blocks the
        ' UI thread, so the message loop cannot paint it.
        _waitDialog.Refresh()
    End Sub

    Private Sub mnuBackupCtrl_Click(sender As Object, e As EventArgs) Handles mnuBackupCtrl.Click
        ' The file name is suggested from the controller's Section with the .qtb extension.
        Using dialog As New SaveFileDialog With {.FileName = _currentController.Section & ".qtb", .Filter = "Controller backup (*.qtb)|*.qtb|All files (*.*)|*.*"}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            _backupFilename = dialog.FileName
        End Using
        ShowWaitPopup()
        Dim result As OperationResult = ControllerBackup.Backup(_currentController)
        ' The file is written only when the backup succeeded, so a failure never overwrites an
        ' existing file.
        If result.Success Then IO.File.WriteAllText(_backupFilename, result.Data)
        ' The popup is closed before the result box, so the two are never shown together.
        _waitDialog.Close()
        MessageBox.Show(If(result.Success, "Controller backup saved to " & _backupFilename, result.ErrorMsg), "Backup Controller")
    End Sub

    Private Sub mnuRestoreCtrl_Click(sender As Object, e As EventArgs) Handles mnuRestoreCtrl.Click
        Dim data As String
        Using dialog As New OpenFileDialog With {.Filter = "Controller backup (*.qtb)|*.qtb|All files (*.*)|*.*"}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            ' The whole backup file is read as text and handed to ControllerBackup.Restore as it
            ' is.
            data = IO.File.ReadAllText(dialog.FileName)
        End Using
        ShowWaitPopup()
        Dim result As OperationResult = ControllerBackup.Restore(_currentController, data)
        _waitDialog.Close()
        MessageBox.Show(If(result.Success, "Controller restored", result.ErrorMsg), "Restore Controller")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        MessageBox.Show($"{My.Application.Info.ProductName} {My.Application.Info.Version}", "About")
    End Sub

    ''' <summary>
    ''' Shows one of the text files shipped beside the program.
    ''' </summary>
    Private Sub HelpText_Click(sender As Object, e As EventArgs) Handles EndUserLicenseAgreementToolStripMenuItem.Click, FAQToolStripMenuItem.Click, TechnicalSupportToolStripMenuItem.Click
        ' Chosen by which menu item raised the event; any sender other than FAQ or EULA gets the
        ' technical support file.
        Dim file As String = If(sender Is FAQToolStripMenuItem, "FAQ.txt", If(sender Is EndUserLicenseAgreementToolStripMenuItem, "EULA.txt", "TechnicalSupport.txt"))
        ' The file is read from the program folder, and the clicked item's text becomes the
        ' caption.
        MessageBox.Show(IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, file)), CType(sender, ToolStripMenuItem).Text)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

End Class
