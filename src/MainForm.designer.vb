Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.FileToolStripMenuItem = New ToolStripMenuItem()
        Me.EditToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New ToolStripMenuItem()
        Me.mnuBackupCtrl = New ToolStripMenuItem()
        Me.mnuRestoreCtrl = New ToolStripMenuItem()
        Me.mnuBackupSeperator = New ToolStripSeparator()
        Me.ExitToolStripMenuItem = New ToolStripMenuItem()
        Me.mnuCopyZone = New ToolStripMenuItem()
        Me.mnuPasteZone = New ToolStripMenuItem()
        Me.mnuMultiZoneCopy = New ToolStripMenuItem()
        Me.ControllersManagementToolStripMenuItem = New ToolStripMenuItem()
        Me.RefreshControllerListToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.OpenAllTreeLevelsToolStripMenuItem = New ToolStripMenuItem()
        Me.CloseAllTreeLevelsToolStripMenuItem = New ToolStripMenuItem()
        Me.FAQToolStripMenuItem = New ToolStripMenuItem()
        Me.TechnicalSupportToolStripMenuItem = New ToolStripMenuItem()
        Me.EndUserLicenseAgreementToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator5 = New ToolStripSeparator()
        Me.AboutToolStripMenuItem = New ToolStripMenuItem()
        Me.SetUpToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New ToolStripMenuItem()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.OpenAllToolStripMenuItem = New ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.ctxMenuCopy = New ToolStripMenuItem()
        Me.ctxMenuPaste = New ToolStripMenuItem()
        Me.ctxMenuMultiCopy = New ToolStripMenuItem()
        Me.ToolStripMessage = New ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New ToolStripProgressBar()
        Me.MenuStrip1 = New MenuStrip()
        Me.ContextMenuStripTreeView = New ContextMenuStrip(Me.components)
        Me.txtFilterTree = New WaterMarkTextBox()
        Me.TreeViewControlers = New TreeView()
        Me.Panel1 = New Panel()
        Me.LabelBreadCrumb = New Label()
        Me.Label1 = New Label()
        Me.Label2 = New Label()
        Me.Label3 = New Label()
        Me.TextBoxType = New TextBox()
        Me.TextBoxMAC = New TextBox()
        Me.TextBoxIP = New TextBox()
        Me.Label4 = New Label()
        Me.TextBoxNotes = New TextBox()
        Me.TabControlPages = New TabControl()
        Me.TabPage1 = New TabPage()
        Me.TabPage2 = New TabPage()
        Me.TabPage3 = New TabPage()
        Me.PanelSettings = New Panel()
        Me.Label29 = New Label()
        Me.txtZoneName = New TextBox()
        Me.Label16 = New Label()
        Me.lblVersion = New Label()
        Me.GroupBox1 = New GroupBox()
        Me.Label6 = New Label()
        Me.TrackBarDay = New TrackBar()
        Me.lblVolDay = New Label()
        Me.Label7 = New Label()
        Me.TrackBarNight = New TrackBar()
        Me.lblVolNight = New Label()
        Me.LblInputA = New Label()
        Me.TrackBarInputA = New TrackBar()
        Me.LabelInputAVal = New Label()
        Me.LblInputB = New Label()
        Me.TrackBarInputB = New TrackBar()
        Me.LabelInputBVal = New Label()
        Me.LblInputAMax = New Label()
        Me.TrackBarInputAMax = New TrackBar()
        Me.LabelInputAMaxVal = New Label()
        Me.LblInputAMin = New Label()
        Me.TrackBarInputAMin = New TrackBar()
        Me.LabelInputAMinVal = New Label()
        Me.LblInputBMax = New Label()
        Me.TrackBarInputBMax = New TrackBar()
        Me.LabelInputBMaxVal = New Label()
        Me.LblInputBMin = New Label()
        Me.TrackBarInputBMin = New TrackBar()
        Me.LabelInputBMinVal = New Label()
        Me.LabelAutoRamp = New Label()
        Me.ComboBoxAutoRamp = New ComboBox()
        Me.GroupBox3 = New GroupBox()
        Me.LabelSchedType = New Label()
        Me.cbScheduleType = New ComboBox()
        Me.Label11 = New Label()
        Me.spinDayHours = New NumericUpDown()
        Me.Label12 = New Label()
        Me.spinDayMinutes = New NumericUpDown()
        Me.Label13 = New Label()
        Me.Label14 = New Label()
        Me.spinNightHours = New NumericUpDown()
        Me.Label18 = New Label()
        Me.spinNightMinutes = New NumericUpDown()
        Me.Label15 = New Label()
        Me.Label19 = New Label()
        Me.cbRampInterval = New ComboBox()
        Me.LabelMinutes = New Label()
        Me.LabelFriday = New Label()
        Me.ComboBoxFriday = New ComboBox()
        Me.Label20 = New Label()
        Me.ComboBoxSaturday = New ComboBox()
        Me.Label21 = New Label()
        Me.ComboBoxSunday = New ComboBox()
        Me.BtnSaveToControler = New Button()
        Me.btnMute = New Button()
        Me.Label5 = New Label()
        Me.TextBoxImage = New TextBox()
        Me.ButtonLargeImage = New Button()
        Me.PictureBoxImage = New PictureBox()
        Me.WebBrowserControler = New WebBrowser()
        Me.StatusStripTreeView = New StatusStrip()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.TrackBarDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarNight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarInputA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarInputB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarInputAMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarInputAMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarInputBMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarInputBMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinDayHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinDayMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinNightHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinNightMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStripTreeView.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControlPages.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.PanelSettings.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStripTreeView.SuspendLayout()
        Me.SuspendLayout()
        'FileToolStripMenuItem
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.mnuBackupCtrl, Me.mnuRestoreCtrl, Me.mnuBackupSeperator, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        'EditToolStripMenuItem
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.mnuCopyZone, Me.mnuPasteZone, Me.mnuMultiZoneCopy})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Text = "&Edit"
        'ToolsToolStripMenuItem
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.ControllersManagementToolStripMenuItem, Me.RefreshControllerListToolStripMenuItem, Me.ToolStripSeparator3, Me.OpenAllTreeLevelsToolStripMenuItem, Me.CloseAllTreeLevelsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        'HelpToolStripMenuItem
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.FAQToolStripMenuItem, Me.TechnicalSupportToolStripMenuItem, Me.EndUserLicenseAgreementToolStripMenuItem, Me.ToolStripSeparator5, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "&Help"
        'mnuBackupCtrl
        Me.mnuBackupCtrl.Name = "mnuBackupCtrl"
        Me.mnuBackupCtrl.Text = "Backup Controller"
        Me.mnuBackupCtrl.Enabled = False
        'mnuRestoreCtrl
        Me.mnuRestoreCtrl.Name = "mnuRestoreCtrl"
        Me.mnuRestoreCtrl.Text = "Restore Controller"
        Me.mnuRestoreCtrl.Enabled = False
        'mnuBackupSeperator
        Me.mnuBackupSeperator.Name = "mnuBackupSeperator"
        'ExitToolStripMenuItem
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "Exit"
        'mnuCopyZone
        Me.mnuCopyZone.Name = "mnuCopyZone"
        Me.mnuCopyZone.Text = "Copy Zone"
        'mnuPasteZone
        Me.mnuPasteZone.Name = "mnuPasteZone"
        Me.mnuPasteZone.Text = "Paste Zone"
        'mnuMultiZoneCopy
        Me.mnuMultiZoneCopy.Name = "mnuMultiZoneCopy"
        Me.mnuMultiZoneCopy.Text = "Multi Zone Copy"
        'ControllersManagementToolStripMenuItem
        Me.ControllersManagementToolStripMenuItem.Name = "ControllersManagementToolStripMenuItem"
        Me.ControllersManagementToolStripMenuItem.Text = "Controllers Management"
        'RefreshControllerListToolStripMenuItem
        Me.RefreshControllerListToolStripMenuItem.Name = "RefreshControllerListToolStripMenuItem"
        Me.RefreshControllerListToolStripMenuItem.Text = "Refresh Controller List"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        'OpenAllTreeLevelsToolStripMenuItem
        Me.OpenAllTreeLevelsToolStripMenuItem.Name = "OpenAllTreeLevelsToolStripMenuItem"
        Me.OpenAllTreeLevelsToolStripMenuItem.Text = "Open All Tree Levels"
        'CloseAllTreeLevelsToolStripMenuItem
        Me.CloseAllTreeLevelsToolStripMenuItem.Name = "CloseAllTreeLevelsToolStripMenuItem"
        Me.CloseAllTreeLevelsToolStripMenuItem.Text = "Close All Tree Levels"
        'FAQToolStripMenuItem
        Me.FAQToolStripMenuItem.Name = "FAQToolStripMenuItem"
        Me.FAQToolStripMenuItem.Text = "FAQ"
        'TechnicalSupportToolStripMenuItem
        Me.TechnicalSupportToolStripMenuItem.Name = "TechnicalSupportToolStripMenuItem"
        Me.TechnicalSupportToolStripMenuItem.Text = "Technical Support"
        'EndUserLicenseAgreementToolStripMenuItem
        Me.EndUserLicenseAgreementToolStripMenuItem.Name = "EndUserLicenseAgreementToolStripMenuItem"
        Me.EndUserLicenseAgreementToolStripMenuItem.Text = "End User License Agreement"
        'ToolStripSeparator5
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        'AboutToolStripMenuItem
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "About"
        'SetUpToolStripMenuItem
        Me.SetUpToolStripMenuItem.Name = "SetUpToolStripMenuItem"
        Me.SetUpToolStripMenuItem.Text = "Set Up"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Refresh"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        'OpenAllToolStripMenuItem
        Me.OpenAllToolStripMenuItem.Name = "OpenAllToolStripMenuItem"
        Me.OpenAllToolStripMenuItem.Text = "Open All"
        'CloseAllToolStripMenuItem
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Text = "Close All"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        'ctxMenuCopy
        Me.ctxMenuCopy.Name = "ctxMenuCopy"
        Me.ctxMenuCopy.Text = "Copy"
        'ctxMenuPaste
        Me.ctxMenuPaste.Name = "ctxMenuPaste"
        Me.ctxMenuPaste.Text = "Paste"
        'ctxMenuMultiCopy
        Me.ctxMenuMultiCopy.Name = "ctxMenuMultiCopy"
        Me.ctxMenuMultiCopy.Text = "Multi Copy"
        'ToolStripMessage
        Me.ToolStripMessage.Name = "ToolStripMessage"
        Me.ToolStripMessage.Text = "Ready"
        'ToolStripProgressBar1
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Step = 1
        Me.ToolStripProgressBar1.Visible = False
        'MenuStrip1
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        'ContextMenuStripTreeView
        Me.ContextMenuStripTreeView.Items.AddRange(New ToolStripItem() {Me.SetUpToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.OpenAllToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ToolStripSeparator2, Me.ctxMenuCopy, Me.ctxMenuPaste, Me.ctxMenuMultiCopy})
        Me.ContextMenuStripTreeView.Name = "ContextMenuStripTreeView"
        'txtFilterTree
        Me.txtFilterTree.Location = New Point(12, 30)
        Me.txtFilterTree.Name = "txtFilterTree"
        Me.txtFilterTree.Size = New Size(260, 20)
        Me.txtFilterTree.WatermarkText = "Filter"
        Me.txtFilterTree.WatermarkColor = Color.Gray
        'TreeViewControlers
        Me.TreeViewControlers.Location = New Point(12, 56)
        Me.TreeViewControlers.Name = "TreeViewControlers"
        Me.TreeViewControlers.Size = New Size(260, 540)
        Me.TreeViewControlers.Anchor = CType(AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left, AnchorStyles)
        Me.TreeViewControlers.ContextMenuStrip = Me.ContextMenuStripTreeView
        Me.TreeViewControlers.HideSelection = False
        Me.TreeViewControlers.PathSeparator = " > "
        Me.TreeViewControlers.ShowNodeToolTips = True
        'Panel1
        Me.Panel1.Controls.Add(Me.TextBoxNotes)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TextBoxIP)
        Me.Panel1.Controls.Add(Me.TextBoxMAC)
        Me.Panel1.Controls.Add(Me.TextBoxType)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.LabelBreadCrumb)
        Me.Panel1.Location = New Point(280, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New Size(700, 95)
        'LabelBreadCrumb
        Me.LabelBreadCrumb.AutoSize = True
        Me.LabelBreadCrumb.Location = New Point(3, 5)
        Me.LabelBreadCrumb.Name = "LabelBreadCrumb"
        Me.LabelBreadCrumb.Text = ""
        Me.LabelBreadCrumb.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold)
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New Point(3, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Type"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New Point(190, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "MAC"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New Point(380, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "IP"
        'TextBoxType
        Me.TextBoxType.Location = New Point(55, 30)
        Me.TextBoxType.Name = "TextBoxType"
        Me.TextBoxType.Size = New Size(120, 20)
        Me.TextBoxType.ReadOnly = True
        'TextBoxMAC
        Me.TextBoxMAC.Location = New Point(230, 30)
        Me.TextBoxMAC.Name = "TextBoxMAC"
        Me.TextBoxMAC.Size = New Size(140, 20)
        Me.TextBoxMAC.ReadOnly = True
        'TextBoxIP
        Me.TextBoxIP.Location = New Point(405, 30)
        Me.TextBoxIP.Name = "TextBoxIP"
        Me.TextBoxIP.Size = New Size(160, 20)
        Me.TextBoxIP.ReadOnly = True
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New Point(3, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Notes"
        'TextBoxNotes
        Me.TextBoxNotes.Location = New Point(55, 60)
        Me.TextBoxNotes.Name = "TextBoxNotes"
        Me.TextBoxNotes.Size = New Size(630, 20)
        Me.TextBoxNotes.ReadOnly = True
        'TabControlPages
        Me.TabControlPages.Controls.Add(Me.TabPage1)
        Me.TabControlPages.Controls.Add(Me.TabPage2)
        Me.TabControlPages.Controls.Add(Me.TabPage3)
        Me.TabControlPages.Location = New Point(280, 125)
        Me.TabControlPages.Name = "TabControlPages"
        Me.TabControlPages.Size = New Size(700, 470)
        'TabPage1
        Me.TabPage1.Controls.Add(Me.PanelSettings)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Zone Settings"
        'TabPage2
        Me.TabPage2.Controls.Add(Me.PictureBoxImage)
        Me.TabPage2.Controls.Add(Me.ButtonLargeImage)
        Me.TabPage2.Controls.Add(Me.TextBoxImage)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Picture"
        'TabPage3
        Me.TabPage3.Controls.Add(Me.WebBrowserControler)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Web Page"
        'PanelSettings
        Me.PanelSettings.Controls.Add(Me.btnMute)
        Me.PanelSettings.Controls.Add(Me.BtnSaveToControler)
        Me.PanelSettings.Controls.Add(Me.GroupBox3)
        Me.PanelSettings.Controls.Add(Me.GroupBox1)
        Me.PanelSettings.Controls.Add(Me.lblVersion)
        Me.PanelSettings.Controls.Add(Me.Label16)
        Me.PanelSettings.Controls.Add(Me.txtZoneName)
        Me.PanelSettings.Controls.Add(Me.Label29)
        Me.PanelSettings.Name = "PanelSettings"
        Me.PanelSettings.Dock = DockStyle.Fill
        Me.PanelSettings.Enabled = False
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Location = New Point(10, 12)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Zone name"
        'txtZoneName
        Me.txtZoneName.Location = New Point(80, 9)
        Me.txtZoneName.Name = "txtZoneName"
        Me.txtZoneName.Size = New Size(220, 20)
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New Point(320, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Firmware"
        'lblVersion
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New Point(380, 12)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Text = ""
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.ComboBoxAutoRamp)
        Me.GroupBox1.Controls.Add(Me.LabelAutoRamp)
        Me.GroupBox1.Controls.Add(Me.LabelInputBMinVal)
        Me.GroupBox1.Controls.Add(Me.TrackBarInputBMin)
        Me.GroupBox1.Controls.Add(Me.LblInputBMin)
        Me.GroupBox1.Controls.Add(Me.LabelInputBMaxVal)
        Me.GroupBox1.Controls.Add(Me.TrackBarInputBMax)
        Me.GroupBox1.Controls.Add(Me.LblInputBMax)
        Me.GroupBox1.Controls.Add(Me.LabelInputAMinVal)
        Me.GroupBox1.Controls.Add(Me.TrackBarInputAMin)
        Me.GroupBox1.Controls.Add(Me.LblInputAMin)
        Me.GroupBox1.Controls.Add(Me.LabelInputAMaxVal)
        Me.GroupBox1.Controls.Add(Me.TrackBarInputAMax)
        Me.GroupBox1.Controls.Add(Me.LblInputAMax)
        Me.GroupBox1.Controls.Add(Me.LabelInputBVal)
        Me.GroupBox1.Controls.Add(Me.TrackBarInputB)
        Me.GroupBox1.Controls.Add(Me.LblInputB)
        Me.GroupBox1.Controls.Add(Me.LabelInputAVal)
        Me.GroupBox1.Controls.Add(Me.TrackBarInputA)
        Me.GroupBox1.Controls.Add(Me.LblInputA)
        Me.GroupBox1.Controls.Add(Me.lblVolNight)
        Me.GroupBox1.Controls.Add(Me.TrackBarNight)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblVolDay)
        Me.GroupBox1.Controls.Add(Me.TrackBarDay)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New Point(10, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New Size(400, 385)
        Me.GroupBox1.Text = "Volumes"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New Point(10, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Masking day"
        'TrackBarDay
        Me.TrackBarDay.Location = New Point(100, 20)
        Me.TrackBarDay.Name = "TrackBarDay"
        Me.TrackBarDay.Size = New Size(240, 45)
        Me.TrackBarDay.Maximum = 100
        Me.TrackBarDay.TickStyle = TickStyle.None
        'lblVolDay
        Me.lblVolDay.AutoSize = True
        Me.lblVolDay.Location = New Point(350, 25)
        Me.lblVolDay.Name = "lblVolDay"
        Me.lblVolDay.Text = "0"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New Point(10, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Masking night"
        'TrackBarNight
        Me.TrackBarNight.Location = New Point(100, 60)
        Me.TrackBarNight.Name = "TrackBarNight"
        Me.TrackBarNight.Size = New Size(240, 45)
        Me.TrackBarNight.Maximum = 100
        Me.TrackBarNight.TickStyle = TickStyle.None
        'lblVolNight
        Me.lblVolNight.AutoSize = True
        Me.lblVolNight.Location = New Point(350, 65)
        Me.lblVolNight.Name = "lblVolNight"
        Me.lblVolNight.Text = "0"
        'LblInputA
        Me.LblInputA.AutoSize = True
        Me.LblInputA.Location = New Point(10, 105)
        Me.LblInputA.Name = "LblInputA"
        Me.LblInputA.Text = "Input A"
        'TrackBarInputA
        Me.TrackBarInputA.Location = New Point(100, 100)
        Me.TrackBarInputA.Name = "TrackBarInputA"
        Me.TrackBarInputA.Size = New Size(240, 45)
        Me.TrackBarInputA.Maximum = 100
        Me.TrackBarInputA.TickStyle = TickStyle.None
        'LabelInputAVal
        Me.LabelInputAVal.AutoSize = True
        Me.LabelInputAVal.Location = New Point(350, 105)
        Me.LabelInputAVal.Name = "LabelInputAVal"
        Me.LabelInputAVal.Text = "0"
        'LblInputB
        Me.LblInputB.AutoSize = True
        Me.LblInputB.Location = New Point(10, 145)
        Me.LblInputB.Name = "LblInputB"
        Me.LblInputB.Text = "Input B"
        'TrackBarInputB
        Me.TrackBarInputB.Location = New Point(100, 140)
        Me.TrackBarInputB.Name = "TrackBarInputB"
        Me.TrackBarInputB.Size = New Size(240, 45)
        Me.TrackBarInputB.Maximum = 100
        Me.TrackBarInputB.TickStyle = TickStyle.None
        'LabelInputBVal
        Me.LabelInputBVal.AutoSize = True
        Me.LabelInputBVal.Location = New Point(350, 145)
        Me.LabelInputBVal.Name = "LabelInputBVal"
        Me.LabelInputBVal.Text = "0"
        'LblInputAMax
        Me.LblInputAMax.AutoSize = True
        Me.LblInputAMax.Location = New Point(10, 185)
        Me.LblInputAMax.Name = "LblInputAMax"
        Me.LblInputAMax.Text = "Input A day"
        'TrackBarInputAMax
        Me.TrackBarInputAMax.Location = New Point(100, 180)
        Me.TrackBarInputAMax.Name = "TrackBarInputAMax"
        Me.TrackBarInputAMax.Size = New Size(240, 45)
        Me.TrackBarInputAMax.Maximum = 100
        Me.TrackBarInputAMax.TickStyle = TickStyle.None
        'LabelInputAMaxVal
        Me.LabelInputAMaxVal.AutoSize = True
        Me.LabelInputAMaxVal.Location = New Point(350, 185)
        Me.LabelInputAMaxVal.Name = "LabelInputAMaxVal"
        Me.LabelInputAMaxVal.Text = "0"
        'LblInputAMin
        Me.LblInputAMin.AutoSize = True
        Me.LblInputAMin.Location = New Point(10, 225)
        Me.LblInputAMin.Name = "LblInputAMin"
        Me.LblInputAMin.Text = "Input A night"
        'TrackBarInputAMin
        Me.TrackBarInputAMin.Location = New Point(100, 220)
        Me.TrackBarInputAMin.Name = "TrackBarInputAMin"
        Me.TrackBarInputAMin.Size = New Size(240, 45)
        Me.TrackBarInputAMin.Maximum = 100
        Me.TrackBarInputAMin.TickStyle = TickStyle.None
        'LabelInputAMinVal
        Me.LabelInputAMinVal.AutoSize = True
        Me.LabelInputAMinVal.Location = New Point(350, 225)
        Me.LabelInputAMinVal.Name = "LabelInputAMinVal"
        Me.LabelInputAMinVal.Text = "0"
        'LblInputBMax
        Me.LblInputBMax.AutoSize = True
        Me.LblInputBMax.Location = New Point(10, 265)
        Me.LblInputBMax.Name = "LblInputBMax"
        Me.LblInputBMax.Text = "Input B day"
        'TrackBarInputBMax
        Me.TrackBarInputBMax.Location = New Point(100, 260)
        Me.TrackBarInputBMax.Name = "TrackBarInputBMax"
        Me.TrackBarInputBMax.Size = New Size(240, 45)
        Me.TrackBarInputBMax.Maximum = 100
        Me.TrackBarInputBMax.TickStyle = TickStyle.None
        'LabelInputBMaxVal
        Me.LabelInputBMaxVal.AutoSize = True
        Me.LabelInputBMaxVal.Location = New Point(350, 265)
        Me.LabelInputBMaxVal.Name = "LabelInputBMaxVal"
        Me.LabelInputBMaxVal.Text = "0"
        'LblInputBMin
        Me.LblInputBMin.AutoSize = True
        Me.LblInputBMin.Location = New Point(10, 305)
        Me.LblInputBMin.Name = "LblInputBMin"
        Me.LblInputBMin.Text = "Input B night"
        'TrackBarInputBMin
        Me.TrackBarInputBMin.Location = New Point(100, 300)
        Me.TrackBarInputBMin.Name = "TrackBarInputBMin"
        Me.TrackBarInputBMin.Size = New Size(240, 45)
        Me.TrackBarInputBMin.Maximum = 100
        Me.TrackBarInputBMin.TickStyle = TickStyle.None
        'LabelInputBMinVal
        Me.LabelInputBMinVal.AutoSize = True
        Me.LabelInputBMinVal.Location = New Point(350, 305)
        Me.LabelInputBMinVal.Name = "LabelInputBMinVal"
        Me.LabelInputBMinVal.Text = "0"
        'LabelAutoRamp
        Me.LabelAutoRamp.AutoSize = True
        Me.LabelAutoRamp.Location = New Point(10, 353)
        Me.LabelAutoRamp.Name = "LabelAutoRamp"
        Me.LabelAutoRamp.Text = "Auto ramp"
        'ComboBoxAutoRamp
        Me.ComboBoxAutoRamp.Location = New Point(100, 350)
        Me.ComboBoxAutoRamp.Name = "ComboBoxAutoRamp"
        Me.ComboBoxAutoRamp.Size = New Size(100, 21)
        Me.ComboBoxAutoRamp.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxAutoRamp.Items.AddRange(New Object() {"Off", "On"})
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.ComboBoxSunday)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.ComboBoxSaturday)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.ComboBoxFriday)
        Me.GroupBox3.Controls.Add(Me.LabelFriday)
        Me.GroupBox3.Controls.Add(Me.LabelMinutes)
        Me.GroupBox3.Controls.Add(Me.cbRampInterval)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.spinNightMinutes)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.spinNightHours)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.spinDayMinutes)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.spinDayHours)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.cbScheduleType)
        Me.GroupBox3.Controls.Add(Me.LabelSchedType)
        Me.GroupBox3.Location = New Point(420, 38)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New Size(260, 235)
        Me.GroupBox3.Text = "Schedule"
        'LabelSchedType
        Me.LabelSchedType.AutoSize = True
        Me.LabelSchedType.Location = New Point(10, 25)
        Me.LabelSchedType.Name = "LabelSchedType"
        Me.LabelSchedType.Text = "Schedule"
        'cbScheduleType
        Me.cbScheduleType.Location = New Point(90, 22)
        Me.cbScheduleType.Name = "cbScheduleType"
        Me.cbScheduleType.Size = New Size(150, 21)
        Me.cbScheduleType.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbScheduleType.Items.AddRange(New Object() {"Masking", "Input A", "Input B"})
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New Point(10, 58)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Day start"
        'spinDayHours
        Me.spinDayHours.Location = New Point(90, 55)
        Me.spinDayHours.Name = "spinDayHours"
        Me.spinDayHours.Size = New Size(45, 20)
        Me.spinDayHours.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New Point(137, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "h"
        'spinDayMinutes
        Me.spinDayMinutes.Location = New Point(155, 55)
        Me.spinDayMinutes.Name = "spinDayMinutes"
        Me.spinDayMinutes.Size = New Size(45, 20)
        Me.spinDayMinutes.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New Point(202, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "min"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New Point(10, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Night start"
        'spinNightHours
        Me.spinNightHours.Location = New Point(90, 85)
        Me.spinNightHours.Name = "spinNightHours"
        Me.spinNightHours.Size = New Size(45, 20)
        Me.spinNightHours.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New Point(137, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "h"
        'spinNightMinutes
        Me.spinNightMinutes.Location = New Point(155, 85)
        Me.spinNightMinutes.Name = "spinNightMinutes"
        Me.spinNightMinutes.Size = New Size(45, 20)
        Me.spinNightMinutes.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New Point(202, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "min"
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New Point(10, 118)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Ramp interval"
        'cbRampInterval
        Me.cbRampInterval.Location = New Point(90, 115)
        Me.cbRampInterval.Name = "cbRampInterval"
        Me.cbRampInterval.Size = New Size(60, 21)
        Me.cbRampInterval.Items.AddRange(New Object() {"5", "10", "15", "30", "60"})
        'LabelMinutes
        Me.LabelMinutes.AutoSize = True
        Me.LabelMinutes.Location = New Point(155, 118)
        Me.LabelMinutes.Name = "LabelMinutes"
        Me.LabelMinutes.Text = "minutes"
        'LabelFriday
        Me.LabelFriday.AutoSize = True
        Me.LabelFriday.Location = New Point(10, 151)
        Me.LabelFriday.Name = "LabelFriday"
        Me.LabelFriday.Text = "Friday"
        'ComboBoxFriday
        Me.ComboBoxFriday.Location = New Point(90, 148)
        Me.ComboBoxFriday.Name = "ComboBoxFriday"
        Me.ComboBoxFriday.Size = New Size(150, 21)
        Me.ComboBoxFriday.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxFriday.Items.AddRange(New Object() {"Normal", "Night all day", "Day all day"})
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New Point(10, 179)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Saturday"
        'ComboBoxSaturday
        Me.ComboBoxSaturday.Location = New Point(90, 176)
        Me.ComboBoxSaturday.Name = "ComboBoxSaturday"
        Me.ComboBoxSaturday.Size = New Size(150, 21)
        Me.ComboBoxSaturday.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxSaturday.Items.AddRange(New Object() {"Normal", "Night all day", "Day all day"})
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New Point(10, 207)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Sunday"
        'ComboBoxSunday
        Me.ComboBoxSunday.Location = New Point(90, 204)
        Me.ComboBoxSunday.Name = "ComboBoxSunday"
        Me.ComboBoxSunday.Size = New Size(150, 21)
        Me.ComboBoxSunday.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxSunday.Items.AddRange(New Object() {"Normal", "Night all day", "Day all day"})
        'BtnSaveToControler
        Me.BtnSaveToControler.Location = New Point(420, 290)
        Me.BtnSaveToControler.Name = "BtnSaveToControler"
        Me.BtnSaveToControler.Size = New Size(150, 30)
        Me.BtnSaveToControler.Text = "Save to controller"
        'btnMute
        Me.btnMute.Location = New Point(580, 290)
        Me.btnMute.Name = "btnMute"
        Me.btnMute.Size = New Size(100, 30)
        Me.btnMute.Text = "Mute"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New Point(10, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Picture file"
        'TextBoxImage
        Me.TextBoxImage.Location = New Point(80, 9)
        Me.TextBoxImage.Name = "TextBoxImage"
        Me.TextBoxImage.Size = New Size(450, 20)
        Me.TextBoxImage.ReadOnly = True
        'ButtonLargeImage
        Me.ButtonLargeImage.Location = New Point(540, 7)
        Me.ButtonLargeImage.Name = "ButtonLargeImage"
        Me.ButtonLargeImage.Size = New Size(140, 24)
        Me.ButtonLargeImage.Text = "Large picture"
        'PictureBoxImage
        Me.PictureBoxImage.Location = New Point(10, 38)
        Me.PictureBoxImage.Name = "PictureBoxImage"
        Me.PictureBoxImage.Size = New Size(670, 395)
        Me.PictureBoxImage.SizeMode = PictureBoxSizeMode.Zoom
        'WebBrowserControler
        Me.WebBrowserControler.Name = "WebBrowserControler"
        Me.WebBrowserControler.Dock = DockStyle.Fill
        'StatusStripTreeView
        Me.StatusStripTreeView.Items.AddRange(New ToolStripItem() {Me.ToolStripMessage, Me.ToolStripProgressBar1})
        Me.StatusStripTreeView.Name = "StatusStripTreeView"
        'BackgroundWorker1
        Me.BackgroundWorker1.WorkerReportsProgress = True
        'MainForm
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(992, 628)
        Me.Controls.Add(Me.StatusStripTreeView)
        Me.Controls.Add(Me.TabControlPages)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TreeViewControlers)
        Me.Controls.Add(Me.txtFilterTree)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "SynoDex"
        CType(Me.TrackBarDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarNight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarInputA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarInputB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarInputAMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarInputAMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarInputBMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarInputBMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinDayHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinDayMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinNightHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinNightMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStripTreeView.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControlPages.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.PanelSettings.ResumeLayout(False)
        Me.PanelSettings.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.StatusStripTreeView.ResumeLayout(False)
        Me.StatusStripTreeView.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbScheduleType As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents spinNightMinutes As NumericUpDown
    Friend WithEvents Label15 As Label
    Friend WithEvents spinNightHours As NumericUpDown
    Friend WithEvents Label18 As Label
    Friend WithEvents spinDayMinutes As NumericUpDown
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents spinDayHours As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents LabeldB As Label
    Friend WithEvents LabelInputBVal As Label
    Friend WithEvents LabelInputBMaxVal As Label
    Friend WithEvents LabelInputBMinVal As Label
    Friend WithEvents LabelInputAVal As Label
    Friend WithEvents LabelInputAMaxVal As Label
    Friend WithEvents LabelInputAMinVal As Label
    Friend WithEvents lblVolNight As Label
    Friend WithEvents lblVolDay As Label
    Friend WithEvents LblMinAudio As Label
    Friend WithEvents LblMaxAudio As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents ComboBoxAutoRamp As ComboBox
    Friend WithEvents LabelAutoRamp As Label
    Friend WithEvents LblInputB As Label
    Friend WithEvents TrackBarInputB As TrackBar
    Friend WithEvents LblInputA As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupCurrMasking As GroupBox
    Friend WithEvents GroupCurrInpA As GroupBox
    Friend WithEvents GroupCurrInpB As GroupBox
    Friend WithEvents lblMaskVol As Label
    Friend WithEvents lblInpAVol As Label
    Friend WithEvents lblInpBVol As Label
    Friend WithEvents TrackBarInputA As TrackBar
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents PictureBoxImage As PictureBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents WebBrowserControler As WebBrowser
    Friend WithEvents TrackBarDay As TrackBar
    Friend WithEvents TrackBarNight As TrackBar
    Friend WithEvents ButtonLargeImage As Button
    Friend WithEvents FAQToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ControllersManagementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label16 As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents LblCurrMask As Label
    Friend WithEvents LblCurrInpA As Label
    Friend WithEvents LblCurrInpB As Label
    Friend WithEvents btnMute As Button
    Friend WithEvents Label29 As Label
    Friend WithEvents txtZoneName As TextBox
    Friend WithEvents mnuMultiZoneCopy As ToolStripMenuItem
    Friend WithEvents ctxMenuMultiCopy As ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    Friend WithEvents mnuBackupSeperator As ToolStripSeparator
End Class
