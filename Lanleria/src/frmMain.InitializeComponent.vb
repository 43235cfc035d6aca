#Region "Imports"

Imports Forms = System.Windows.Forms
Imports System.IO
Imports System.Threading
Imports System.Threading.Thread

#End Region

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReaderTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DP120ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.P033ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BaudRateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tcMain = New System.Windows.Forms.TabControl
        Me.tpISO = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.gbB2P0 = New System.Windows.Forms.GroupBox
        Me.txtSameObject_ISO = New System.Windows.Forms.TextBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.txtCheckSumP3 = New System.Windows.Forms.TextBox
        Me.txtMaxWatts_ISO = New System.Windows.Forms.TextBox
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.txtMXDT_ISO = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.txtSpare61_ISO = New System.Windows.Forms.TextBox
        Me.txtIPL5_ISO = New System.Windows.Forms.TextBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.txtIPL0_ISO = New System.Windows.Forms.TextBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.txtSpare60_ISO = New System.Windows.Forms.TextBox
        Me.txtIPL4_ISO = New System.Windows.Forms.TextBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.txtIPL3_ISO = New System.Windows.Forms.TextBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.txtModel_ISO = New System.Windows.Forms.TextBox
        Me.txtIPL2_ISO = New System.Windows.Forms.TextBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.txtIPL1_ISO = New System.Windows.Forms.TextBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.txtDeltaT_ISO = New System.Windows.Forms.TextBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.txtMaxHoldtime_ISO = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtDateYear_ISO = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtCOB_ISO = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.txtJoulesPerStep_ISO = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.txtMaxStep_ISO = New System.Windows.Forms.TextBox
        Me.Label107 = New System.Windows.Forms.Label
        Me.txtDateDay_ISO = New System.Windows.Forms.TextBox
        Me.Label122 = New System.Windows.Forms.Label
        Me.txtDateMonth_ISO = New System.Windows.Forms.TextBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.txtTimeSec_ISO = New System.Windows.Forms.TextBox
        Me.Label128 = New System.Windows.Forms.Label
        Me.txtTimeHour_ISO = New System.Windows.Forms.TextBox
        Me.txtTimeMin_ISO = New System.Windows.Forms.TextBox
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.txtLKPS_ISO = New System.Windows.Forms.TextBox
        Me.Label130 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtTotalCoolingTime_iso = New System.Windows.Forms.TextBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.txtCoolTime7_ISO = New System.Windows.Forms.TextBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.txtCoolTime6_ISO = New System.Windows.Forms.TextBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.txtCoolTime5_ISO = New System.Windows.Forms.TextBox
        Me.Label94 = New System.Windows.Forms.Label
        Me.txtCoolTime4_ISO = New System.Windows.Forms.TextBox
        Me.Label95 = New System.Windows.Forms.Label
        Me.txtCoolTime3_ISO = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.txtCoolTime2_ISO = New System.Windows.Forms.TextBox
        Me.Label97 = New System.Windows.Forms.Label
        Me.txtCoolTime1_ISO = New System.Windows.Forms.TextBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtCheckSumP2 = New System.Windows.Forms.TextBox
        Me.txtSpare45_ISO = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.txtPulseDelay_ISO = New System.Windows.Forms.TextBox
        Me.txtSpare44_ISO = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.txtSleepTime_ISO = New System.Windows.Forms.TextBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.txtCoolTime9_iso = New System.Windows.Forms.TextBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.txtCoolTime8_ISO = New System.Windows.Forms.TextBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.txtCoolTime10_ISO = New System.Windows.Forms.TextBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.txtSpare41_ISO = New System.Windows.Forms.TextBox
        Me.txtSpare43_ISO = New System.Windows.Forms.TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.txtSpare40_ISO = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.txtSpare42_ISO = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.pnlBar = New System.Windows.Forms.Panel
        Me.btnReadTagISO = New System.Windows.Forms.Button
        Me.btnWriteTag_ISO = New System.Windows.Forms.Button
        Me.btnPrintScreen_ISO = New System.Windows.Forms.Button
        Me.btnClearField_ISO = New System.Windows.Forms.Button
        Me.Label131 = New System.Windows.Forms.Label
        Me.txtTagID_ISO = New System.Windows.Forms.TextBox
        Me.btnBrowseProfile_ISO = New System.Windows.Forms.Button
        Me.Label132 = New System.Windows.Forms.Label
        Me.txtProfile_ISO = New System.Windows.Forms.TextBox
        Me.tp240 = New System.Windows.Forms.TabPage
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtModelNumber_240 = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtLotNumber_240 = New System.Windows.Forms.TextBox
        Me.txtSpare7_240 = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtSpare6_240 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtSpare5_240 = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtSpare4_240 = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtSpare3_240 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSpare2_240 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtSpare1_240 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.txtDateMonth_240 = New System.Windows.Forms.TextBox
        Me.txtDateDay_240 = New System.Windows.Forms.TextBox
        Me.btnReadTag_240 = New System.Windows.Forms.Button
        Me.btnWriteTag_240 = New System.Windows.Forms.Button
        Me.btnPrintScreen_240 = New System.Windows.Forms.Button
        Me.btnClearField_240 = New System.Windows.Forms.Button
        Me.txtCRCLSB_240 = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.txtCRCMSB_240 = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.txtPulseDelay_240 = New System.Windows.Forms.TextBox
        Me.txtSameObjectTime_240 = New System.Windows.Forms.TextBox
        Me.txtMaxHoldtime_240 = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtCT1_240 = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.txtCOB_240 = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtCT10_240 = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtCT9_240 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtCT8_240 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtCT7_240 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtCT6_240 = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtCT5_240 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtCT4_240 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtCT3_240 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtCT2_240 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtJoulesPerStep_240 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtMxDT_240 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtSleepTime_240 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtMaxWatts_240 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtMaxStep_240 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtIPL11_240 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtIPL10_240 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtIPL9_240 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtIPL8_240 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtIPL7_240 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtIPL6_240 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtipl5_240 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtIPL4_240 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtIPL3_240 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtIPL2_240 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtIPL1_240 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtDeltaT_240 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtCDCLSB_240 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDateYear_240 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTimeMin_240 = New System.Windows.Forms.TextBox
        Me.txtTimeSec_240 = New System.Windows.Forms.TextBox
        Me.txtTimeHour_240 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtLKPS_240 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTagID_240 = New System.Windows.Forms.TextBox
        Me.btnBrowseProfile240 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtProfile_240 = New System.Windows.Forms.TextBox
        Me.BW = New System.ComponentModel.BackgroundWorker
        Me.StatStrip = New System.Windows.Forms.StatusStrip
        Me.tsslMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SFD = New System.Windows.Forms.SaveFileDialog
        Me.PicStatus = New System.Windows.Forms.PictureBox
        Me.lblBadTags = New System.Windows.Forms.Label
        Me.lblGoodTags = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.tcMain.SuspendLayout()
        Me.tpISO.SuspendLayout()
        Me.gbB2P0.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tp240.SuspendLayout()
        Me.StatStrip.SuspendLayout()
        CType(Me.PicStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ReaderTypeToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(909, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveProfileToolStripMenuItem, Me.LoadProfileToolStripMenuItem, Me.SetupToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'SaveProfileToolStripMenuItem
        '
        Me.SaveProfileToolStripMenuItem.Name = "SaveProfileToolStripMenuItem"
        Me.SaveProfileToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.SaveProfileToolStripMenuItem.Text = "&Save Profile"
        '
        'LoadProfileToolStripMenuItem
        '
        Me.LoadProfileToolStripMenuItem.Name = "LoadProfileToolStripMenuItem"
        Me.LoadProfileToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.LoadProfileToolStripMenuItem.Text = "&Load Profile"
        '
        'SetupToolStripMenuItem
        '
        Me.SetupToolStripMenuItem.Name = "SetupToolStripMenuItem"
        Me.SetupToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.SetupToolStripMenuItem.Text = "Setup"
        Me.SetupToolStripMenuItem.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ReaderTypeToolStripMenuItem
        '
        Me.ReaderTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DP120ToolStripMenuItem, Me.P033ToolStripMenuItem, Me.BaudRateToolStripMenuItem})
        Me.ReaderTypeToolStripMenuItem.Name = "ReaderTypeToolStripMenuItem"
        Me.ReaderTypeToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.ReaderTypeToolStripMenuItem.Text = "Reader Type"
        '
        'DP120ToolStripMenuItem
        '
        Me.DP120ToolStripMenuItem.Checked = True
        Me.DP120ToolStripMenuItem.CheckOnClick = True
        Me.DP120ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DP120ToolStripMenuItem.Name = "DP120ToolStripMenuItem"
        Me.DP120ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.DP120ToolStripMenuItem.Text = "DP120"
        '
        'P033ToolStripMenuItem
        '
        Me.P033ToolStripMenuItem.CheckOnClick = True
        Me.P033ToolStripMenuItem.Name = "P033ToolStripMenuItem"
        Me.P033ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.P033ToolStripMenuItem.Text = "P033"
        '
        'BaudRateToolStripMenuItem
        '
        Me.BaudRateToolStripMenuItem.Name = "BaudRateToolStripMenuItem"
        Me.BaudRateToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.BaudRateToolStripMenuItem.Text = "Baud Rate ..."
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpISO)
        Me.tcMain.Controls.Add(Me.tp240)
        Me.tcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcMain.Location = New System.Drawing.Point(0, 24)
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(909, 557)
        Me.tcMain.TabIndex = 2
        '
        'tpISO
        '
        Me.tpISO.BackColor = System.Drawing.Color.SteelBlue
        Me.tpISO.Controls.Add(Me.Button1)
        Me.tpISO.Controls.Add(Me.gbB2P0)
        Me.tpISO.Controls.Add(Me.GroupBox6)
        Me.tpISO.Controls.Add(Me.GroupBox5)
        Me.tpISO.Controls.Add(Me.GroupBox1)
        Me.tpISO.Controls.Add(Me.pnlBar)
        Me.tpISO.Controls.Add(Me.btnReadTagISO)
        Me.tpISO.Controls.Add(Me.btnWriteTag_ISO)
        Me.tpISO.Controls.Add(Me.btnPrintScreen_ISO)
        Me.tpISO.Controls.Add(Me.btnClearField_ISO)
        Me.tpISO.Controls.Add(Me.Label131)
        Me.tpISO.Controls.Add(Me.txtTagID_ISO)
        Me.tpISO.Controls.Add(Me.btnBrowseProfile_ISO)
        Me.tpISO.Controls.Add(Me.Label132)
        Me.tpISO.Controls.Add(Me.txtProfile_ISO)
        Me.tpISO.Location = New System.Drawing.Point(4, 22)
        Me.tpISO.Name = "tpISO"
        Me.tpISO.Padding = New System.Windows.Forms.Padding(3)
        Me.tpISO.Size = New System.Drawing.Size(901, 531)
        Me.tpISO.TabIndex = 1
        Me.tpISO.Text = "ISO Tags"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(484, 491)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 17)
        Me.Button1.TabIndex = 392
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'gbB2P0
        '
        Me.gbB2P0.BackColor = System.Drawing.Color.Transparent
        Me.gbB2P0.Controls.Add(Me.txtSameObject_ISO)
        Me.gbB2P0.Controls.Add(Me.Label100)
        Me.gbB2P0.Controls.Add(Me.txtCheckSumP3)
        Me.gbB2P0.Controls.Add(Me.txtMaxWatts_ISO)
        Me.gbB2P0.Controls.Add(Me.Label108)
        Me.gbB2P0.Controls.Add(Me.Label106)
        Me.gbB2P0.Controls.Add(Me.txtMXDT_ISO)
        Me.gbB2P0.Controls.Add(Me.Label102)
        Me.gbB2P0.Controls.Add(Me.txtSpare61_ISO)
        Me.gbB2P0.Controls.Add(Me.txtIPL5_ISO)
        Me.gbB2P0.Controls.Add(Me.Label113)
        Me.gbB2P0.Controls.Add(Me.Label109)
        Me.gbB2P0.Controls.Add(Me.txtIPL0_ISO)
        Me.gbB2P0.Controls.Add(Me.Label114)
        Me.gbB2P0.Controls.Add(Me.txtSpare60_ISO)
        Me.gbB2P0.Controls.Add(Me.txtIPL4_ISO)
        Me.gbB2P0.Controls.Add(Me.Label110)
        Me.gbB2P0.Controls.Add(Me.Label115)
        Me.gbB2P0.Controls.Add(Me.txtIPL3_ISO)
        Me.gbB2P0.Controls.Add(Me.Label116)
        Me.gbB2P0.Controls.Add(Me.txtModel_ISO)
        Me.gbB2P0.Controls.Add(Me.txtIPL2_ISO)
        Me.gbB2P0.Controls.Add(Me.Label117)
        Me.gbB2P0.Controls.Add(Me.txtIPL1_ISO)
        Me.gbB2P0.Controls.Add(Me.Label118)
        Me.gbB2P0.Controls.Add(Me.txtDeltaT_ISO)
        Me.gbB2P0.Controls.Add(Me.Label119)
        Me.gbB2P0.Controls.Add(Me.Label112)
        Me.gbB2P0.Controls.Add(Me.txtMaxHoldtime_ISO)
        Me.gbB2P0.Controls.Add(Me.Label75)
        Me.gbB2P0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbB2P0.ForeColor = System.Drawing.Color.Yellow
        Me.gbB2P0.Location = New System.Drawing.Point(366, 257)
        Me.gbB2P0.Name = "gbB2P0"
        Me.gbB2P0.Size = New System.Drawing.Size(512, 169)
        Me.gbB2P0.TabIndex = 385
        Me.gbB2P0.TabStop = False
        Me.gbB2P0.Text = "Page 3 / Blocks 0 - 3"
        '
        'txtSameObject_ISO
        '
        Me.txtSameObject_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSameObject_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSameObject_ISO.Location = New System.Drawing.Point(393, 26)
        Me.txtSameObject_ISO.Name = "txtSameObject_ISO"
        Me.txtSameObject_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtSameObject_ISO.TabIndex = 41
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.LightYellow
        Me.Label100.Location = New System.Drawing.Point(295, 26)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(82, 17)
        Me.Label100.TabIndex = 327
        Me.Label100.Text = "Same Object Time"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCheckSumP3
        '
        Me.txtCheckSumP3.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCheckSumP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCheckSumP3.Location = New System.Drawing.Point(393, 124)
        Me.txtCheckSumP3.Name = "txtCheckSumP3"
        Me.txtCheckSumP3.Size = New System.Drawing.Size(40, 22)
        Me.txtCheckSumP3.TabIndex = 45
        '
        'txtMaxWatts_ISO
        '
        Me.txtMaxWatts_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtMaxWatts_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMaxWatts_ISO.Location = New System.Drawing.Point(249, 74)
        Me.txtMaxWatts_ISO.Name = "txtMaxWatts_ISO"
        Me.txtMaxWatts_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtMaxWatts_ISO.TabIndex = 38
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.LightYellow
        Me.Label108.Location = New System.Drawing.Point(310, 128)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(77, 13)
        Me.Label108.TabIndex = 332
        Me.Label108.Text = "CheckSum"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.LightYellow
        Me.Label106.Location = New System.Drawing.Point(162, 74)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(71, 17)
        Me.Label106.TabIndex = 336
        Me.Label106.Text = "Max Watts"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMXDT_ISO
        '
        Me.txtMXDT_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtMXDT_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMXDT_ISO.Location = New System.Drawing.Point(249, 99)
        Me.txtMXDT_ISO.Name = "txtMXDT_ISO"
        Me.txtMXDT_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtMXDT_ISO.TabIndex = 39
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.LightYellow
        Me.Label102.Location = New System.Drawing.Point(165, 99)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(68, 17)
        Me.Label102.TabIndex = 323
        Me.Label102.Text = "MXDT"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpare61_ISO
        '
        Me.txtSpare61_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare61_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare61_ISO.Location = New System.Drawing.Point(393, 101)
        Me.txtSpare61_ISO.Name = "txtSpare61_ISO"
        Me.txtSpare61_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtSpare61_ISO.TabIndex = 44
        '
        'txtIPL5_ISO
        '
        Me.txtIPL5_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL5_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL5_ISO.Location = New System.Drawing.Point(249, 23)
        Me.txtIPL5_ISO.Name = "txtIPL5_ISO"
        Me.txtIPL5_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtIPL5_ISO.TabIndex = 36
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.LightYellow
        Me.Label113.Location = New System.Drawing.Point(156, 28)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(77, 13)
        Me.Label113.TabIndex = 322
        Me.Label113.Text = "IPL5"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.LightYellow
        Me.Label109.Location = New System.Drawing.Point(287, 101)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(90, 17)
        Me.Label109.TabIndex = 330
        Me.Label109.Text = "Spare"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL0_ISO
        '
        Me.txtIPL0_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL0_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL0_ISO.Location = New System.Drawing.Point(99, 28)
        Me.txtIPL0_ISO.Name = "txtIPL0_ISO"
        Me.txtIPL0_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtIPL0_ISO.TabIndex = 31
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.LightYellow
        Me.Label114.Location = New System.Drawing.Point(6, 33)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(77, 13)
        Me.Label114.TabIndex = 320
        Me.Label114.Text = "IPL0"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpare60_ISO
        '
        Me.txtSpare60_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare60_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare60_ISO.Location = New System.Drawing.Point(393, 76)
        Me.txtSpare60_ISO.Name = "txtSpare60_ISO"
        Me.txtSpare60_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtSpare60_ISO.TabIndex = 43
        '
        'txtIPL4_ISO
        '
        Me.txtIPL4_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL4_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL4_ISO.Location = New System.Drawing.Point(99, 124)
        Me.txtIPL4_ISO.Name = "txtIPL4_ISO"
        Me.txtIPL4_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtIPL4_ISO.TabIndex = 35
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.LightYellow
        Me.Label110.Location = New System.Drawing.Point(287, 76)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(90, 17)
        Me.Label110.TabIndex = 328
        Me.Label110.Text = "Spare"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.LightYellow
        Me.Label115.Location = New System.Drawing.Point(6, 129)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(77, 13)
        Me.Label115.TabIndex = 318
        Me.Label115.Text = "IPL4"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL3_ISO
        '
        Me.txtIPL3_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL3_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL3_ISO.Location = New System.Drawing.Point(99, 100)
        Me.txtIPL3_ISO.Name = "txtIPL3_ISO"
        Me.txtIPL3_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtIPL3_ISO.TabIndex = 34
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.LightYellow
        Me.Label116.Location = New System.Drawing.Point(6, 105)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(77, 13)
        Me.Label116.TabIndex = 316
        Me.Label116.Text = "IPL3"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtModel_ISO
        '
        Me.txtModel_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtModel_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtModel_ISO.Location = New System.Drawing.Point(393, 51)
        Me.txtModel_ISO.Name = "txtModel_ISO"
        Me.txtModel_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtModel_ISO.TabIndex = 42
        '
        'txtIPL2_ISO
        '
        Me.txtIPL2_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL2_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL2_ISO.Location = New System.Drawing.Point(99, 76)
        Me.txtIPL2_ISO.Name = "txtIPL2_ISO"
        Me.txtIPL2_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtIPL2_ISO.TabIndex = 33
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.LightYellow
        Me.Label117.Location = New System.Drawing.Point(6, 81)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(77, 13)
        Me.Label117.TabIndex = 314
        Me.Label117.Text = "IPL2"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL1_ISO
        '
        Me.txtIPL1_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL1_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL1_ISO.Location = New System.Drawing.Point(99, 52)
        Me.txtIPL1_ISO.Name = "txtIPL1_ISO"
        Me.txtIPL1_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtIPL1_ISO.TabIndex = 32
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.LightYellow
        Me.Label118.Location = New System.Drawing.Point(6, 57)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(77, 13)
        Me.Label118.TabIndex = 312
        Me.Label118.Text = "IPL1"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDeltaT_ISO
        '
        Me.txtDeltaT_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtDeltaT_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeltaT_ISO.Location = New System.Drawing.Point(249, 47)
        Me.txtDeltaT_ISO.Name = "txtDeltaT_ISO"
        Me.txtDeltaT_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtDeltaT_ISO.TabIndex = 37
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.LightYellow
        Me.Label119.Location = New System.Drawing.Point(156, 52)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(77, 13)
        Me.Label119.TabIndex = 310
        Me.Label119.Text = "Delta t:"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.Transparent
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.LightYellow
        Me.Label112.Location = New System.Drawing.Point(143, 124)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(90, 17)
        Me.Label112.TabIndex = 324
        Me.Label112.Text = "Max Hold Time"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMaxHoldtime_ISO
        '
        Me.txtMaxHoldtime_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtMaxHoldtime_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMaxHoldtime_ISO.Location = New System.Drawing.Point(249, 124)
        Me.txtMaxHoldtime_ISO.Name = "txtMaxHoldtime_ISO"
        Me.txtMaxHoldtime_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtMaxHoldtime_ISO.TabIndex = 40
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.LightYellow
        Me.Label75.Location = New System.Drawing.Point(287, 51)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(90, 17)
        Me.Label75.TabIndex = 384
        Me.Label75.Text = "Model"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.txtDateYear_ISO)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.txtCOB_ISO)
        Me.GroupBox6.Controls.Add(Me.Label86)
        Me.GroupBox6.Controls.Add(Me.txtJoulesPerStep_ISO)
        Me.GroupBox6.Controls.Add(Me.Label99)
        Me.GroupBox6.Controls.Add(Me.txtMaxStep_ISO)
        Me.GroupBox6.Controls.Add(Me.Label107)
        Me.GroupBox6.Controls.Add(Me.txtDateDay_ISO)
        Me.GroupBox6.Controls.Add(Me.Label122)
        Me.GroupBox6.Controls.Add(Me.txtDateMonth_ISO)
        Me.GroupBox6.Controls.Add(Me.Label121)
        Me.GroupBox6.Controls.Add(Me.Label120)
        Me.GroupBox6.Controls.Add(Me.txtTimeSec_ISO)
        Me.GroupBox6.Controls.Add(Me.Label128)
        Me.GroupBox6.Controls.Add(Me.txtTimeHour_ISO)
        Me.GroupBox6.Controls.Add(Me.txtTimeMin_ISO)
        Me.GroupBox6.Controls.Add(Me.Label127)
        Me.GroupBox6.Controls.Add(Me.Label126)
        Me.GroupBox6.Controls.Add(Me.Label125)
        Me.GroupBox6.Controls.Add(Me.txtLKPS_ISO)
        Me.GroupBox6.Controls.Add(Me.Label130)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox6.Location = New System.Drawing.Point(17, 88)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(425, 137)
        Me.GroupBox6.TabIndex = 391
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Page 0 / Blocks 0 - 3"
        '
        'txtDateYear_ISO
        '
        Me.txtDateYear_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtDateYear_ISO.Location = New System.Drawing.Point(271, 42)
        Me.txtDateYear_ISO.Name = "txtDateYear_ISO"
        Me.txtDateYear_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtDateYear_ISO.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.LightYellow
        Me.Label12.Location = New System.Drawing.Point(276, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 352
        Me.Label12.Text = "(Yr)"
        '
        'txtCOB_ISO
        '
        Me.txtCOB_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCOB_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCOB_ISO.Location = New System.Drawing.Point(100, 23)
        Me.txtCOB_ISO.Name = "txtCOB_ISO"
        Me.txtCOB_ISO.Size = New System.Drawing.Size(50, 22)
        Me.txtCOB_ISO.TabIndex = 1
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.LightYellow
        Me.Label86.Location = New System.Drawing.Point(6, 28)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(77, 13)
        Me.Label86.TabIndex = 350
        Me.Label86.Text = "COB"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJoulesPerStep_ISO
        '
        Me.txtJoulesPerStep_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtJoulesPerStep_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtJoulesPerStep_ISO.Location = New System.Drawing.Point(100, 69)
        Me.txtJoulesPerStep_ISO.Name = "txtJoulesPerStep_ISO"
        Me.txtJoulesPerStep_ISO.Size = New System.Drawing.Size(50, 22)
        Me.txtJoulesPerStep_ISO.TabIndex = 3
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.LightYellow
        Me.Label99.Location = New System.Drawing.Point(15, 74)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(77, 13)
        Me.Label99.TabIndex = 329
        Me.Label99.Text = "Joules/Step"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMaxStep_ISO
        '
        Me.txtMaxStep_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtMaxStep_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMaxStep_ISO.Location = New System.Drawing.Point(100, 46)
        Me.txtMaxStep_ISO.Name = "txtMaxStep_ISO"
        Me.txtMaxStep_ISO.Size = New System.Drawing.Size(50, 22)
        Me.txtMaxStep_ISO.TabIndex = 2
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.LightYellow
        Me.Label107.Location = New System.Drawing.Point(7, 51)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(77, 13)
        Me.Label107.TabIndex = 334
        Me.Label107.Text = "Max Step"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDateDay_ISO
        '
        Me.txtDateDay_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtDateDay_ISO.Location = New System.Drawing.Point(363, 42)
        Me.txtDateDay_ISO.Name = "txtDateDay_ISO"
        Me.txtDateDay_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtDateDay_ISO.TabIndex = 7
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.LightYellow
        Me.Label122.Location = New System.Drawing.Point(179, 49)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(77, 13)
        Me.Label122.TabIndex = 276
        Me.Label122.Text = "Date (LKPS)"
        '
        'txtDateMonth_ISO
        '
        Me.txtDateMonth_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtDateMonth_ISO.Location = New System.Drawing.Point(317, 42)
        Me.txtDateMonth_ISO.Name = "txtDateMonth_ISO"
        Me.txtDateMonth_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtDateMonth_ISO.TabIndex = 6
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.LightYellow
        Me.Label121.Location = New System.Drawing.Point(314, 26)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(43, 13)
        Me.Label121.TabIndex = 279
        Me.Label121.Text = "(Mnth)"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.LightYellow
        Me.Label120.Location = New System.Drawing.Point(368, 26)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(37, 13)
        Me.Label120.TabIndex = 280
        Me.Label120.Text = "(Day)"
        '
        'txtTimeSec_ISO
        '
        Me.txtTimeSec_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtTimeSec_ISO.Location = New System.Drawing.Point(363, 91)
        Me.txtTimeSec_ISO.Name = "txtTimeSec_ISO"
        Me.txtTimeSec_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtTimeSec_ISO.TabIndex = 10
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.BackColor = System.Drawing.Color.Transparent
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.ForeColor = System.Drawing.Color.LightYellow
        Me.Label128.Location = New System.Drawing.Point(178, 98)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(77, 13)
        Me.Label128.TabIndex = 266
        Me.Label128.Text = "Time (LKPS)"
        '
        'txtTimeHour_ISO
        '
        Me.txtTimeHour_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtTimeHour_ISO.Location = New System.Drawing.Point(271, 91)
        Me.txtTimeHour_ISO.Name = "txtTimeHour_ISO"
        Me.txtTimeHour_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtTimeHour_ISO.TabIndex = 8
        '
        'txtTimeMin_ISO
        '
        Me.txtTimeMin_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtTimeMin_ISO.Location = New System.Drawing.Point(317, 91)
        Me.txtTimeMin_ISO.Name = "txtTimeMin_ISO"
        Me.txtTimeMin_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtTimeMin_ISO.TabIndex = 9
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.Color.LightYellow
        Me.Label127.Location = New System.Drawing.Point(268, 75)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(42, 13)
        Me.Label127.TabIndex = 270
        Me.Label127.Text = "(Hour)"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.LightYellow
        Me.Label126.Location = New System.Drawing.Point(322, 75)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(35, 13)
        Me.Label126.TabIndex = 271
        Me.Label126.Text = "(Min)"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.LightYellow
        Me.Label125.Location = New System.Drawing.Point(366, 75)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(37, 13)
        Me.Label125.TabIndex = 272
        Me.Label125.Text = "(Sec)"
        '
        'txtLKPS_ISO
        '
        Me.txtLKPS_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtLKPS_ISO.Location = New System.Drawing.Point(100, 92)
        Me.txtLKPS_ISO.Name = "txtLKPS_ISO"
        Me.txtLKPS_ISO.Size = New System.Drawing.Size(50, 22)
        Me.txtLKPS_ISO.TabIndex = 4
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.Color.LightYellow
        Me.Label130.Location = New System.Drawing.Point(46, 97)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(38, 13)
        Me.Label130.TabIndex = 262
        Me.Label130.Text = "LKPS"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.txtTotalCoolingTime_iso)
        Me.GroupBox5.Controls.Add(Me.Label82)
        Me.GroupBox5.Controls.Add(Me.txtCoolTime7_ISO)
        Me.GroupBox5.Controls.Add(Me.Label90)
        Me.GroupBox5.Controls.Add(Me.txtCoolTime6_ISO)
        Me.GroupBox5.Controls.Add(Me.Label91)
        Me.GroupBox5.Controls.Add(Me.txtCoolTime5_ISO)
        Me.GroupBox5.Controls.Add(Me.Label94)
        Me.GroupBox5.Controls.Add(Me.txtCoolTime4_ISO)
        Me.GroupBox5.Controls.Add(Me.Label95)
        Me.GroupBox5.Controls.Add(Me.txtCoolTime3_ISO)
        Me.GroupBox5.Controls.Add(Me.Label96)
        Me.GroupBox5.Controls.Add(Me.txtCoolTime2_ISO)
        Me.GroupBox5.Controls.Add(Me.Label97)
        Me.GroupBox5.Controls.Add(Me.txtCoolTime1_ISO)
        Me.GroupBox5.Controls.Add(Me.Label83)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox5.Location = New System.Drawing.Point(465, 88)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(411, 151)
        Me.GroupBox5.TabIndex = 390
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Page 1 / Blocks 0 - 3"
        '
        'txtTotalCoolingTime_iso
        '
        Me.txtTotalCoolingTime_iso.BackColor = System.Drawing.Color.AliceBlue
        Me.txtTotalCoolingTime_iso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalCoolingTime_iso.Location = New System.Drawing.Point(317, 112)
        Me.txtTotalCoolingTime_iso.Name = "txtTotalCoolingTime_iso"
        Me.txtTotalCoolingTime_iso.Size = New System.Drawing.Size(40, 22)
        Me.txtTotalCoolingTime_iso.TabIndex = 18
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.LightYellow
        Me.Label82.Location = New System.Drawing.Point(192, 116)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(109, 13)
        Me.Label82.TabIndex = 350
        Me.Label82.Text = "CheckSum"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoolTime7_ISO
        '
        Me.txtCoolTime7_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCoolTime7_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoolTime7_ISO.Location = New System.Drawing.Point(317, 89)
        Me.txtCoolTime7_ISO.Name = "txtCoolTime7_ISO"
        Me.txtCoolTime7_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtCoolTime7_ISO.TabIndex = 17
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.LightYellow
        Me.Label90.Location = New System.Drawing.Point(192, 93)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(109, 13)
        Me.Label90.TabIndex = 348
        Me.Label90.Text = "Cooling Time 7"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoolTime6_ISO
        '
        Me.txtCoolTime6_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCoolTime6_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoolTime6_ISO.Location = New System.Drawing.Point(317, 67)
        Me.txtCoolTime6_ISO.Name = "txtCoolTime6_ISO"
        Me.txtCoolTime6_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtCoolTime6_ISO.TabIndex = 16
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.LightYellow
        Me.Label91.Location = New System.Drawing.Point(192, 71)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(109, 13)
        Me.Label91.TabIndex = 347
        Me.Label91.Text = "Cooling Time 6"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoolTime5_ISO
        '
        Me.txtCoolTime5_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCoolTime5_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoolTime5_ISO.Location = New System.Drawing.Point(317, 45)
        Me.txtCoolTime5_ISO.Name = "txtCoolTime5_ISO"
        Me.txtCoolTime5_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtCoolTime5_ISO.TabIndex = 15
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.LightYellow
        Me.Label94.Location = New System.Drawing.Point(192, 49)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(109, 13)
        Me.Label94.TabIndex = 344
        Me.Label94.Text = "Cooling Time 5"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoolTime4_ISO
        '
        Me.txtCoolTime4_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCoolTime4_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoolTime4_ISO.Location = New System.Drawing.Point(135, 113)
        Me.txtCoolTime4_ISO.Name = "txtCoolTime4_ISO"
        Me.txtCoolTime4_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtCoolTime4_ISO.TabIndex = 14
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.LightYellow
        Me.Label95.Location = New System.Drawing.Point(10, 117)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(109, 13)
        Me.Label95.TabIndex = 343
        Me.Label95.Text = "Cooling Time 4"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoolTime3_ISO
        '
        Me.txtCoolTime3_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCoolTime3_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoolTime3_ISO.Location = New System.Drawing.Point(135, 91)
        Me.txtCoolTime3_ISO.Name = "txtCoolTime3_ISO"
        Me.txtCoolTime3_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtCoolTime3_ISO.TabIndex = 13
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.LightYellow
        Me.Label96.Location = New System.Drawing.Point(10, 95)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(109, 13)
        Me.Label96.TabIndex = 342
        Me.Label96.Text = "Cooling Time 3"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoolTime2_ISO
        '
        Me.txtCoolTime2_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCoolTime2_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoolTime2_ISO.Location = New System.Drawing.Point(135, 69)
        Me.txtCoolTime2_ISO.Name = "txtCoolTime2_ISO"
        Me.txtCoolTime2_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtCoolTime2_ISO.TabIndex = 12
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.LightYellow
        Me.Label97.Location = New System.Drawing.Point(10, 73)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(109, 13)
        Me.Label97.TabIndex = 341
        Me.Label97.Text = "Cooling Time 2"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoolTime1_ISO
        '
        Me.txtCoolTime1_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCoolTime1_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoolTime1_ISO.Location = New System.Drawing.Point(135, 47)
        Me.txtCoolTime1_ISO.Name = "txtCoolTime1_ISO"
        Me.txtCoolTime1_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtCoolTime1_ISO.TabIndex = 11
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.LightYellow
        Me.Label83.Location = New System.Drawing.Point(10, 51)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(109, 13)
        Me.Label83.TabIndex = 331
        Me.Label83.Text = "Cooling Time 1"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtCheckSumP2)
        Me.GroupBox1.Controls.Add(Me.txtSpare45_ISO)
        Me.GroupBox1.Controls.Add(Me.Label93)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.txtPulseDelay_ISO)
        Me.GroupBox1.Controls.Add(Me.txtSpare44_ISO)
        Me.GroupBox1.Controls.Add(Me.Label71)
        Me.GroupBox1.Controls.Add(Me.Label101)
        Me.GroupBox1.Controls.Add(Me.txtSleepTime_ISO)
        Me.GroupBox1.Controls.Add(Me.Label103)
        Me.GroupBox1.Controls.Add(Me.txtCoolTime9_iso)
        Me.GroupBox1.Controls.Add(Me.Label88)
        Me.GroupBox1.Controls.Add(Me.txtCoolTime8_ISO)
        Me.GroupBox1.Controls.Add(Me.Label89)
        Me.GroupBox1.Controls.Add(Me.txtCoolTime10_ISO)
        Me.GroupBox1.Controls.Add(Me.Label87)
        Me.GroupBox1.Controls.Add(Me.txtSpare41_ISO)
        Me.GroupBox1.Controls.Add(Me.txtSpare43_ISO)
        Me.GroupBox1.Controls.Add(Me.Label81)
        Me.GroupBox1.Controls.Add(Me.txtSpare40_ISO)
        Me.GroupBox1.Controls.Add(Me.Label78)
        Me.GroupBox1.Controls.Add(Me.Label80)
        Me.GroupBox1.Controls.Add(Me.txtSpare42_ISO)
        Me.GroupBox1.Controls.Add(Me.Label79)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox1.Location = New System.Drawing.Point(17, 237)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(333, 238)
        Me.GroupBox1.TabIndex = 386
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Page 2 / Blocks 0 - 3"
        '
        'txtCheckSumP2
        '
        Me.txtCheckSumP2.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCheckSumP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCheckSumP2.Location = New System.Drawing.Point(136, 173)
        Me.txtCheckSumP2.Name = "txtCheckSumP2"
        Me.txtCheckSumP2.Size = New System.Drawing.Size(40, 22)
        Me.txtCheckSumP2.TabIndex = 24
        '
        'txtSpare45_ISO
        '
        Me.txtSpare45_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare45_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare45_ISO.Location = New System.Drawing.Point(259, 173)
        Me.txtSpare45_ISO.Name = "txtSpare45_ISO"
        Me.txtSpare45_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtSpare45_ISO.TabIndex = 30
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.LightYellow
        Me.Label93.Location = New System.Drawing.Point(12, 176)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(109, 13)
        Me.Label93.TabIndex = 402
        Me.Label93.Text = "CheckSum"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.LightYellow
        Me.Label70.Location = New System.Drawing.Point(199, 173)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(54, 20)
        Me.Label70.TabIndex = 388
        Me.Label70.Text = "Spare"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPulseDelay_ISO
        '
        Me.txtPulseDelay_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtPulseDelay_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPulseDelay_ISO.Location = New System.Drawing.Point(136, 146)
        Me.txtPulseDelay_ISO.Name = "txtPulseDelay_ISO"
        Me.txtPulseDelay_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtPulseDelay_ISO.TabIndex = 23
        '
        'txtSpare44_ISO
        '
        Me.txtSpare44_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare44_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare44_ISO.Location = New System.Drawing.Point(259, 147)
        Me.txtSpare44_ISO.Name = "txtSpare44_ISO"
        Me.txtSpare44_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtSpare44_ISO.TabIndex = 29
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.LightYellow
        Me.Label71.Location = New System.Drawing.Point(199, 147)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(54, 20)
        Me.Label71.TabIndex = 386
        Me.Label71.Text = "Spare"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.LightYellow
        Me.Label101.Location = New System.Drawing.Point(12, 149)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(109, 13)
        Me.Label101.TabIndex = 400
        Me.Label101.Text = "Pulse Delay"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSleepTime_ISO
        '
        Me.txtSleepTime_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSleepTime_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSleepTime_ISO.Location = New System.Drawing.Point(136, 119)
        Me.txtSleepTime_ISO.Name = "txtSleepTime_ISO"
        Me.txtSleepTime_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtSleepTime_ISO.TabIndex = 22
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.LightYellow
        Me.Label103.Location = New System.Drawing.Point(12, 122)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(109, 13)
        Me.Label103.TabIndex = 399
        Me.Label103.Text = "Sleep Time"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoolTime9_iso
        '
        Me.txtCoolTime9_iso.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCoolTime9_iso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoolTime9_iso.Location = New System.Drawing.Point(136, 65)
        Me.txtCoolTime9_iso.Name = "txtCoolTime9_iso"
        Me.txtCoolTime9_iso.Size = New System.Drawing.Size(40, 22)
        Me.txtCoolTime9_iso.TabIndex = 20
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.LightYellow
        Me.Label88.Location = New System.Drawing.Point(12, 68)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(109, 13)
        Me.Label88.TabIndex = 350
        Me.Label88.Text = "Cooling Time 9"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoolTime8_ISO
        '
        Me.txtCoolTime8_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCoolTime8_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoolTime8_ISO.Location = New System.Drawing.Point(136, 38)
        Me.txtCoolTime8_ISO.Name = "txtCoolTime8_ISO"
        Me.txtCoolTime8_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtCoolTime8_ISO.TabIndex = 19
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.LightYellow
        Me.Label89.Location = New System.Drawing.Point(12, 41)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(109, 13)
        Me.Label89.TabIndex = 349
        Me.Label89.Text = "Cooling Time 8"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoolTime10_ISO
        '
        Me.txtCoolTime10_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCoolTime10_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoolTime10_ISO.Location = New System.Drawing.Point(136, 92)
        Me.txtCoolTime10_ISO.Name = "txtCoolTime10_ISO"
        Me.txtCoolTime10_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtCoolTime10_ISO.TabIndex = 21
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.LightYellow
        Me.Label87.Location = New System.Drawing.Point(12, 95)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(109, 13)
        Me.Label87.TabIndex = 396
        Me.Label87.Text = "Cooling Time 10"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpare41_ISO
        '
        Me.txtSpare41_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare41_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare41_ISO.Location = New System.Drawing.Point(259, 69)
        Me.txtSpare41_ISO.Name = "txtSpare41_ISO"
        Me.txtSpare41_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtSpare41_ISO.TabIndex = 26
        '
        'txtSpare43_ISO
        '
        Me.txtSpare43_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare43_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare43_ISO.Location = New System.Drawing.Point(259, 121)
        Me.txtSpare43_ISO.Name = "txtSpare43_ISO"
        Me.txtSpare43_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtSpare43_ISO.TabIndex = 28
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.LightYellow
        Me.Label81.Location = New System.Drawing.Point(199, 43)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(54, 20)
        Me.Label81.TabIndex = 374
        Me.Label81.Text = "Spare"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpare40_ISO
        '
        Me.txtSpare40_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare40_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare40_ISO.Location = New System.Drawing.Point(259, 43)
        Me.txtSpare40_ISO.Name = "txtSpare40_ISO"
        Me.txtSpare40_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtSpare40_ISO.TabIndex = 25
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.LightYellow
        Me.Label78.Location = New System.Drawing.Point(199, 121)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(54, 20)
        Me.Label78.TabIndex = 380
        Me.Label78.Text = "Spare"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.LightYellow
        Me.Label80.Location = New System.Drawing.Point(199, 69)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(54, 20)
        Me.Label80.TabIndex = 376
        Me.Label80.Text = "Spare"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpare42_ISO
        '
        Me.txtSpare42_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare42_ISO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare42_ISO.Location = New System.Drawing.Point(259, 95)
        Me.txtSpare42_ISO.Name = "txtSpare42_ISO"
        Me.txtSpare42_ISO.Size = New System.Drawing.Size(40, 22)
        Me.txtSpare42_ISO.TabIndex = 27
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.LightYellow
        Me.Label79.Location = New System.Drawing.Point(199, 95)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(54, 20)
        Me.Label79.TabIndex = 378
        Me.Label79.Text = "Spare"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlBar
        '
        Me.pnlBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBar.BackColor = System.Drawing.Color.MidnightBlue
        Me.pnlBar.Location = New System.Drawing.Point(3, 58)
        Me.pnlBar.Name = "pnlBar"
        Me.pnlBar.Size = New System.Drawing.Size(906, 10)
        Me.pnlBar.TabIndex = 384
        '
        'btnReadTagISO
        '
        Me.btnReadTagISO.Location = New System.Drawing.Point(505, 439)
        Me.btnReadTagISO.Name = "btnReadTagISO"
        Me.btnReadTagISO.Size = New System.Drawing.Size(94, 36)
        Me.btnReadTagISO.TabIndex = 48
        Me.btnReadTagISO.Text = "Read Tag"
        Me.btnReadTagISO.UseVisualStyleBackColor = True
        '
        'btnWriteTag_ISO
        '
        Me.btnWriteTag_ISO.Location = New System.Drawing.Point(782, 439)
        Me.btnWriteTag_ISO.Name = "btnWriteTag_ISO"
        Me.btnWriteTag_ISO.Size = New System.Drawing.Size(94, 36)
        Me.btnWriteTag_ISO.TabIndex = 46
        Me.btnWriteTag_ISO.Text = "Write Tag"
        Me.btnWriteTag_ISO.UseVisualStyleBackColor = True
        '
        'btnPrintScreen_ISO
        '
        Me.btnPrintScreen_ISO.Location = New System.Drawing.Point(253, 481)
        Me.btnPrintScreen_ISO.Name = "btnPrintScreen_ISO"
        Me.btnPrintScreen_ISO.Size = New System.Drawing.Size(94, 36)
        Me.btnPrintScreen_ISO.TabIndex = 49
        Me.btnPrintScreen_ISO.Text = "Print Screen"
        Me.btnPrintScreen_ISO.UseVisualStyleBackColor = True
        Me.btnPrintScreen_ISO.Visible = False
        '
        'btnClearField_ISO
        '
        Me.btnClearField_ISO.Location = New System.Drawing.Point(366, 439)
        Me.btnClearField_ISO.Name = "btnClearField_ISO"
        Me.btnClearField_ISO.Size = New System.Drawing.Size(94, 36)
        Me.btnClearField_ISO.TabIndex = 47
        Me.btnClearField_ISO.Text = "Clear Field"
        Me.btnClearField_ISO.UseVisualStyleBackColor = True
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.LightYellow
        Me.Label131.Location = New System.Drawing.Point(3, 8)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(55, 16)
        Me.Label131.TabIndex = 260
        Me.Label131.Text = "Tag ID"
        '
        'txtTagID_ISO
        '
        Me.txtTagID_ISO.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtTagID_ISO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagID_ISO.Location = New System.Drawing.Point(64, 6)
        Me.txtTagID_ISO.Name = "txtTagID_ISO"
        Me.txtTagID_ISO.Size = New System.Drawing.Size(148, 22)
        Me.txtTagID_ISO.TabIndex = 259
        Me.txtTagID_ISO.TabStop = False
        '
        'btnBrowseProfile_ISO
        '
        Me.btnBrowseProfile_ISO.Location = New System.Drawing.Point(804, 8)
        Me.btnBrowseProfile_ISO.Name = "btnBrowseProfile_ISO"
        Me.btnBrowseProfile_ISO.Size = New System.Drawing.Size(35, 21)
        Me.btnBrowseProfile_ISO.TabIndex = 258
        Me.btnBrowseProfile_ISO.TabStop = False
        Me.btnBrowseProfile_ISO.Text = "..."
        Me.btnBrowseProfile_ISO.UseVisualStyleBackColor = True
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.Color.LightYellow
        Me.Label132.Location = New System.Drawing.Point(521, 11)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(43, 13)
        Me.Label132.TabIndex = 257
        Me.Label132.Text = "Profile"
        '
        'txtProfile_ISO
        '
        Me.txtProfile_ISO.BackColor = System.Drawing.Color.AliceBlue
        Me.txtProfile_ISO.Location = New System.Drawing.Point(570, 10)
        Me.txtProfile_ISO.Name = "txtProfile_ISO"
        Me.txtProfile_ISO.Size = New System.Drawing.Size(228, 20)
        Me.txtProfile_ISO.TabIndex = 256
        Me.txtProfile_ISO.TabStop = False
        '
        'tp240
        '
        Me.tp240.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.tp240.Controls.Add(Me.Label56)
        Me.tp240.Controls.Add(Me.Label60)
        Me.tp240.Controls.Add(Me.lblGoodTags)
        Me.tp240.Controls.Add(Me.lblBadTags)
        Me.tp240.Controls.Add(Me.PicStatus)
        Me.tp240.Controls.Add(Me.Label55)
        Me.tp240.Controls.Add(Me.txtModelNumber_240)
        Me.tp240.Controls.Add(Me.Label54)
        Me.tp240.Controls.Add(Me.txtLotNumber_240)
        Me.tp240.Controls.Add(Me.txtSpare7_240)
        Me.tp240.Controls.Add(Me.Label53)
        Me.tp240.Controls.Add(Me.txtSpare6_240)
        Me.tp240.Controls.Add(Me.Label47)
        Me.tp240.Controls.Add(Me.txtSpare5_240)
        Me.tp240.Controls.Add(Me.Label50)
        Me.tp240.Controls.Add(Me.txtSpare4_240)
        Me.tp240.Controls.Add(Me.Label52)
        Me.tp240.Controls.Add(Me.txtSpare3_240)
        Me.tp240.Controls.Add(Me.Label4)
        Me.tp240.Controls.Add(Me.txtSpare2_240)
        Me.tp240.Controls.Add(Me.Label9)
        Me.tp240.Controls.Add(Me.txtSpare1_240)
        Me.tp240.Controls.Add(Me.Label46)
        Me.tp240.Controls.Add(Me.Label11)
        Me.tp240.Controls.Add(Me.Label69)
        Me.tp240.Controls.Add(Me.Label92)
        Me.tp240.Controls.Add(Me.txtDateMonth_240)
        Me.tp240.Controls.Add(Me.txtDateDay_240)
        Me.tp240.Controls.Add(Me.btnReadTag_240)
        Me.tp240.Controls.Add(Me.btnWriteTag_240)
        Me.tp240.Controls.Add(Me.btnPrintScreen_240)
        Me.tp240.Controls.Add(Me.btnClearField_240)
        Me.tp240.Controls.Add(Me.txtCRCLSB_240)
        Me.tp240.Controls.Add(Me.Label64)
        Me.tp240.Controls.Add(Me.txtCRCMSB_240)
        Me.tp240.Controls.Add(Me.Label65)
        Me.tp240.Controls.Add(Me.txtPulseDelay_240)
        Me.tp240.Controls.Add(Me.txtSameObjectTime_240)
        Me.tp240.Controls.Add(Me.txtMaxHoldtime_240)
        Me.tp240.Controls.Add(Me.Label51)
        Me.tp240.Controls.Add(Me.txtCT1_240)
        Me.tp240.Controls.Add(Me.Label57)
        Me.tp240.Controls.Add(Me.Label58)
        Me.tp240.Controls.Add(Me.Label59)
        Me.tp240.Controls.Add(Me.txtCOB_240)
        Me.tp240.Controls.Add(Me.Label48)
        Me.tp240.Controls.Add(Me.txtCT10_240)
        Me.tp240.Controls.Add(Me.Label49)
        Me.tp240.Controls.Add(Me.txtCT9_240)
        Me.tp240.Controls.Add(Me.Label42)
        Me.tp240.Controls.Add(Me.txtCT8_240)
        Me.tp240.Controls.Add(Me.Label43)
        Me.tp240.Controls.Add(Me.txtCT7_240)
        Me.tp240.Controls.Add(Me.Label44)
        Me.tp240.Controls.Add(Me.txtCT6_240)
        Me.tp240.Controls.Add(Me.Label45)
        Me.tp240.Controls.Add(Me.Label41)
        Me.tp240.Controls.Add(Me.Label40)
        Me.tp240.Controls.Add(Me.txtCT5_240)
        Me.tp240.Controls.Add(Me.Label36)
        Me.tp240.Controls.Add(Me.txtCT4_240)
        Me.tp240.Controls.Add(Me.Label37)
        Me.tp240.Controls.Add(Me.txtCT3_240)
        Me.tp240.Controls.Add(Me.Label38)
        Me.tp240.Controls.Add(Me.txtCT2_240)
        Me.tp240.Controls.Add(Me.Label39)
        Me.tp240.Controls.Add(Me.Label35)
        Me.tp240.Controls.Add(Me.txtJoulesPerStep_240)
        Me.tp240.Controls.Add(Me.Label30)
        Me.tp240.Controls.Add(Me.Label31)
        Me.tp240.Controls.Add(Me.Label32)
        Me.tp240.Controls.Add(Me.txtMxDT_240)
        Me.tp240.Controls.Add(Me.Label33)
        Me.tp240.Controls.Add(Me.txtSleepTime_240)
        Me.tp240.Controls.Add(Me.Label34)
        Me.tp240.Controls.Add(Me.Label29)
        Me.tp240.Controls.Add(Me.Label28)
        Me.tp240.Controls.Add(Me.txtMaxWatts_240)
        Me.tp240.Controls.Add(Me.Label27)
        Me.tp240.Controls.Add(Me.txtMaxStep_240)
        Me.tp240.Controls.Add(Me.Label26)
        Me.tp240.Controls.Add(Me.txtIPL11_240)
        Me.tp240.Controls.Add(Me.Label25)
        Me.tp240.Controls.Add(Me.txtIPL10_240)
        Me.tp240.Controls.Add(Me.Label24)
        Me.tp240.Controls.Add(Me.txtIPL9_240)
        Me.tp240.Controls.Add(Me.Label23)
        Me.tp240.Controls.Add(Me.txtIPL8_240)
        Me.tp240.Controls.Add(Me.Label22)
        Me.tp240.Controls.Add(Me.txtIPL7_240)
        Me.tp240.Controls.Add(Me.Label21)
        Me.tp240.Controls.Add(Me.txtIPL6_240)
        Me.tp240.Controls.Add(Me.Label20)
        Me.tp240.Controls.Add(Me.txtipl5_240)
        Me.tp240.Controls.Add(Me.Label19)
        Me.tp240.Controls.Add(Me.txtIPL4_240)
        Me.tp240.Controls.Add(Me.Label18)
        Me.tp240.Controls.Add(Me.txtIPL3_240)
        Me.tp240.Controls.Add(Me.Label17)
        Me.tp240.Controls.Add(Me.txtIPL2_240)
        Me.tp240.Controls.Add(Me.Label16)
        Me.tp240.Controls.Add(Me.txtIPL1_240)
        Me.tp240.Controls.Add(Me.Label15)
        Me.tp240.Controls.Add(Me.txtDeltaT_240)
        Me.tp240.Controls.Add(Me.Label14)
        Me.tp240.Controls.Add(Me.txtCDCLSB_240)
        Me.tp240.Controls.Add(Me.Label13)
        Me.tp240.Controls.Add(Me.Label10)
        Me.tp240.Controls.Add(Me.txtDateYear_240)
        Me.tp240.Controls.Add(Me.Label8)
        Me.tp240.Controls.Add(Me.Label7)
        Me.tp240.Controls.Add(Me.Label6)
        Me.tp240.Controls.Add(Me.txtTimeMin_240)
        Me.tp240.Controls.Add(Me.txtTimeSec_240)
        Me.tp240.Controls.Add(Me.txtTimeHour_240)
        Me.tp240.Controls.Add(Me.Label5)
        Me.tp240.Controls.Add(Me.Label3)
        Me.tp240.Controls.Add(Me.txtLKPS_240)
        Me.tp240.Controls.Add(Me.Label2)
        Me.tp240.Controls.Add(Me.txtTagID_240)
        Me.tp240.Controls.Add(Me.btnBrowseProfile240)
        Me.tp240.Controls.Add(Me.Label1)
        Me.tp240.Controls.Add(Me.txtProfile_240)
        Me.tp240.Location = New System.Drawing.Point(4, 22)
        Me.tp240.Name = "tp240"
        Me.tp240.Padding = New System.Windows.Forms.Padding(3)
        Me.tp240.Size = New System.Drawing.Size(901, 531)
        Me.tp240.TabIndex = 0
        Me.tp240.Text = "240 Tags"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.LightYellow
        Me.Label55.Location = New System.Drawing.Point(667, 134)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(88, 13)
        Me.Label55.TabIndex = 223
        Me.Label55.Text = "Model Number"
        '
        'txtModelNumber_240
        '
        Me.txtModelNumber_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtModelNumber_240.Location = New System.Drawing.Point(766, 131)
        Me.txtModelNumber_240.Name = "txtModelNumber_240"
        Me.txtModelNumber_240.Size = New System.Drawing.Size(73, 20)
        Me.txtModelNumber_240.TabIndex = 222
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.LightYellow
        Me.Label54.Location = New System.Drawing.Point(667, 108)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(72, 13)
        Me.Label54.TabIndex = 221
        Me.Label54.Text = "Lot Number"
        '
        'txtLotNumber_240
        '
        Me.txtLotNumber_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtLotNumber_240.Location = New System.Drawing.Point(766, 105)
        Me.txtLotNumber_240.Name = "txtLotNumber_240"
        Me.txtLotNumber_240.Size = New System.Drawing.Size(73, 20)
        Me.txtLotNumber_240.TabIndex = 220
        '
        'txtSpare7_240
        '
        Me.txtSpare7_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare7_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare7_240.Location = New System.Drawing.Point(587, 358)
        Me.txtSpare7_240.Name = "txtSpare7_240"
        Me.txtSpare7_240.Size = New System.Drawing.Size(40, 20)
        Me.txtSpare7_240.TabIndex = 218
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.LightYellow
        Me.Label53.Location = New System.Drawing.Point(494, 358)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(77, 13)
        Me.Label53.TabIndex = 219
        Me.Label53.Text = "Spare 7"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpare6_240
        '
        Me.txtSpare6_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare6_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare6_240.Location = New System.Drawing.Point(587, 338)
        Me.txtSpare6_240.Name = "txtSpare6_240"
        Me.txtSpare6_240.Size = New System.Drawing.Size(40, 20)
        Me.txtSpare6_240.TabIndex = 214
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.LightYellow
        Me.Label47.Location = New System.Drawing.Point(494, 338)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(77, 13)
        Me.Label47.TabIndex = 217
        Me.Label47.Text = "Spare 6"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpare5_240
        '
        Me.txtSpare5_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare5_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare5_240.Location = New System.Drawing.Point(587, 318)
        Me.txtSpare5_240.Name = "txtSpare5_240"
        Me.txtSpare5_240.Size = New System.Drawing.Size(40, 20)
        Me.txtSpare5_240.TabIndex = 213
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.LightYellow
        Me.Label50.Location = New System.Drawing.Point(494, 318)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(77, 13)
        Me.Label50.TabIndex = 216
        Me.Label50.Text = "Spare 5"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpare4_240
        '
        Me.txtSpare4_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare4_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare4_240.Location = New System.Drawing.Point(587, 298)
        Me.txtSpare4_240.Name = "txtSpare4_240"
        Me.txtSpare4_240.Size = New System.Drawing.Size(40, 20)
        Me.txtSpare4_240.TabIndex = 212
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.LightYellow
        Me.Label52.Location = New System.Drawing.Point(494, 298)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(77, 13)
        Me.Label52.TabIndex = 215
        Me.Label52.Text = "Spare 4"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpare3_240
        '
        Me.txtSpare3_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare3_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare3_240.Location = New System.Drawing.Point(575, 212)
        Me.txtSpare3_240.Name = "txtSpare3_240"
        Me.txtSpare3_240.Size = New System.Drawing.Size(40, 20)
        Me.txtSpare3_240.TabIndex = 208
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.LightYellow
        Me.Label4.Location = New System.Drawing.Point(482, 212)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 211
        Me.Label4.Text = "Spare 3"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpare2_240
        '
        Me.txtSpare2_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare2_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare2_240.Location = New System.Drawing.Point(575, 192)
        Me.txtSpare2_240.Name = "txtSpare2_240"
        Me.txtSpare2_240.Size = New System.Drawing.Size(40, 20)
        Me.txtSpare2_240.TabIndex = 207
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.LightYellow
        Me.Label9.Location = New System.Drawing.Point(482, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 13)
        Me.Label9.TabIndex = 210
        Me.Label9.Text = "Spare 2"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpare1_240
        '
        Me.txtSpare1_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSpare1_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpare1_240.Location = New System.Drawing.Point(575, 172)
        Me.txtSpare1_240.Name = "txtSpare1_240"
        Me.txtSpare1_240.Size = New System.Drawing.Size(40, 20)
        Me.txtSpare1_240.TabIndex = 206
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.LightYellow
        Me.Label46.Location = New System.Drawing.Point(482, 172)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(77, 13)
        Me.Label46.TabIndex = 209
        Me.Label46.Text = "Spare 1"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.LightYellow
        Me.Label11.Location = New System.Drawing.Point(621, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(97, 13)
        Me.Label11.TabIndex = 205
        Me.Label11.Text = "B1-P0 CRC LSB"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.LightYellow
        Me.Label69.Location = New System.Drawing.Point(568, 57)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(40, 13)
        Me.Label69.TabIndex = 204
        Me.Label69.Text = "(DAY)"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.LightYellow
        Me.Label92.Location = New System.Drawing.Point(516, 57)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(43, 13)
        Me.Label92.TabIndex = 203
        Me.Label92.Text = "(MON)"
        '
        'txtDateMonth_240
        '
        Me.txtDateMonth_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtDateMonth_240.Location = New System.Drawing.Point(520, 73)
        Me.txtDateMonth_240.Name = "txtDateMonth_240"
        Me.txtDateMonth_240.Size = New System.Drawing.Size(40, 20)
        Me.txtDateMonth_240.TabIndex = 201
        '
        'txtDateDay_240
        '
        Me.txtDateDay_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtDateDay_240.Location = New System.Drawing.Point(565, 73)
        Me.txtDateDay_240.Name = "txtDateDay_240"
        Me.txtDateDay_240.Size = New System.Drawing.Size(40, 20)
        Me.txtDateDay_240.TabIndex = 202
        '
        'btnReadTag_240
        '
        Me.btnReadTag_240.Location = New System.Drawing.Point(701, 321)
        Me.btnReadTag_240.Name = "btnReadTag_240"
        Me.btnReadTag_240.Size = New System.Drawing.Size(118, 36)
        Me.btnReadTag_240.TabIndex = 55
        Me.btnReadTag_240.Text = "Read Tag"
        Me.btnReadTag_240.UseVisualStyleBackColor = True
        '
        'btnWriteTag_240
        '
        Me.btnWriteTag_240.Location = New System.Drawing.Point(701, 367)
        Me.btnWriteTag_240.Name = "btnWriteTag_240"
        Me.btnWriteTag_240.Size = New System.Drawing.Size(118, 36)
        Me.btnWriteTag_240.TabIndex = 56
        Me.btnWriteTag_240.Text = "Write Tag"
        Me.btnWriteTag_240.UseVisualStyleBackColor = True
        '
        'btnPrintScreen_240
        '
        Me.btnPrintScreen_240.Location = New System.Drawing.Point(701, 413)
        Me.btnPrintScreen_240.Name = "btnPrintScreen_240"
        Me.btnPrintScreen_240.Size = New System.Drawing.Size(118, 36)
        Me.btnPrintScreen_240.TabIndex = 60
        Me.btnPrintScreen_240.Text = "Print Screen"
        Me.btnPrintScreen_240.UseVisualStyleBackColor = True
        '
        'btnClearField_240
        '
        Me.btnClearField_240.Location = New System.Drawing.Point(701, 275)
        Me.btnClearField_240.Name = "btnClearField_240"
        Me.btnClearField_240.Size = New System.Drawing.Size(118, 36)
        Me.btnClearField_240.TabIndex = 54
        Me.btnClearField_240.Text = "Clear Field"
        Me.btnClearField_240.UseVisualStyleBackColor = True
        '
        'txtCRCLSB_240
        '
        Me.txtCRCLSB_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCRCLSB_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRCLSB_240.Location = New System.Drawing.Point(587, 398)
        Me.txtCRCLSB_240.Name = "txtCRCLSB_240"
        Me.txtCRCLSB_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCRCLSB_240.TabIndex = 53
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.LightYellow
        Me.Label64.Location = New System.Drawing.Point(492, 397)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(89, 20)
        Me.Label64.TabIndex = 122
        Me.Label64.Text = "CRC LSB"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCRCMSB_240
        '
        Me.txtCRCMSB_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCRCMSB_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRCMSB_240.Location = New System.Drawing.Point(587, 378)
        Me.txtCRCMSB_240.Name = "txtCRCMSB_240"
        Me.txtCRCMSB_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCRCMSB_240.TabIndex = 52
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.LightYellow
        Me.Label65.Location = New System.Drawing.Point(489, 377)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(92, 20)
        Me.Label65.TabIndex = 120
        Me.Label65.Text = "CRC MSB"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPulseDelay_240
        '
        Me.txtPulseDelay_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtPulseDelay_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPulseDelay_240.Location = New System.Drawing.Point(255, 194)
        Me.txtPulseDelay_240.Name = "txtPulseDelay_240"
        Me.txtPulseDelay_240.Size = New System.Drawing.Size(40, 20)
        Me.txtPulseDelay_240.TabIndex = 51
        '
        'txtSameObjectTime_240
        '
        Me.txtSameObjectTime_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSameObjectTime_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSameObjectTime_240.Location = New System.Drawing.Point(255, 214)
        Me.txtSameObjectTime_240.Name = "txtSameObjectTime_240"
        Me.txtSameObjectTime_240.Size = New System.Drawing.Size(40, 20)
        Me.txtSameObjectTime_240.TabIndex = 50
        '
        'txtMaxHoldtime_240
        '
        Me.txtMaxHoldtime_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtMaxHoldtime_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMaxHoldtime_240.Location = New System.Drawing.Point(575, 154)
        Me.txtMaxHoldtime_240.Name = "txtMaxHoldtime_240"
        Me.txtMaxHoldtime_240.Size = New System.Drawing.Size(40, 20)
        Me.txtMaxHoldtime_240.TabIndex = 49
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.LightYellow
        Me.Label51.Location = New System.Drawing.Point(472, 154)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(97, 13)
        Me.Label51.TabIndex = 106
        Me.Label51.Text = "Max Hold Time"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCT1_240
        '
        Me.txtCT1_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCT1_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCT1_240.Location = New System.Drawing.Point(255, 254)
        Me.txtCT1_240.Name = "txtCT1_240"
        Me.txtCT1_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCT1_240.TabIndex = 39
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.LightYellow
        Me.Label57.Location = New System.Drawing.Point(145, 254)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(94, 20)
        Me.Label57.TabIndex = 94
        Me.Label57.Text = "CT1"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Yellow
        Me.Label58.Location = New System.Drawing.Point(584, 275)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(43, 15)
        Me.Label58.TabIndex = 93
        Me.Label58.Text = "B3-P2"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Yellow
        Me.Label59.Location = New System.Drawing.Point(572, 131)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(43, 15)
        Me.Label59.TabIndex = 92
        Me.Label59.Text = "B3-P1"
        '
        'txtCOB_240
        '
        Me.txtCOB_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCOB_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCOB_240.Location = New System.Drawing.Point(413, 332)
        Me.txtCOB_240.Name = "txtCOB_240"
        Me.txtCOB_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCOB_240.TabIndex = 36
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.LightYellow
        Me.Label48.Location = New System.Drawing.Point(320, 332)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(77, 13)
        Me.Label48.TabIndex = 86
        Me.Label48.Text = "COB"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCT10_240
        '
        Me.txtCT10_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCT10_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCT10_240.Location = New System.Drawing.Point(413, 312)
        Me.txtCT10_240.Name = "txtCT10_240"
        Me.txtCT10_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCT10_240.TabIndex = 35
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.LightYellow
        Me.Label49.Location = New System.Drawing.Point(323, 315)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(74, 17)
        Me.Label49.TabIndex = 84
        Me.Label49.Text = "CT10"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCT9_240
        '
        Me.txtCT9_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCT9_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCT9_240.Location = New System.Drawing.Point(410, 216)
        Me.txtCT9_240.Name = "txtCT9_240"
        Me.txtCT9_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCT9_240.TabIndex = 34
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.LightYellow
        Me.Label42.Location = New System.Drawing.Point(317, 216)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(77, 13)
        Me.Label42.TabIndex = 82
        Me.Label42.Text = "CT9"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCT8_240
        '
        Me.txtCT8_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCT8_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCT8_240.Location = New System.Drawing.Point(410, 196)
        Me.txtCT8_240.Name = "txtCT8_240"
        Me.txtCT8_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCT8_240.TabIndex = 33
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.LightYellow
        Me.Label43.Location = New System.Drawing.Point(317, 196)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(77, 13)
        Me.Label43.TabIndex = 80
        Me.Label43.Text = "CT8"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCT7_240
        '
        Me.txtCT7_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCT7_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCT7_240.Location = New System.Drawing.Point(410, 176)
        Me.txtCT7_240.Name = "txtCT7_240"
        Me.txtCT7_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCT7_240.TabIndex = 32
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.LightYellow
        Me.Label44.Location = New System.Drawing.Point(317, 176)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(77, 13)
        Me.Label44.TabIndex = 78
        Me.Label44.Text = "CT7"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCT6_240
        '
        Me.txtCT6_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCT6_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCT6_240.Location = New System.Drawing.Point(410, 156)
        Me.txtCT6_240.Name = "txtCT6_240"
        Me.txtCT6_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCT6_240.TabIndex = 31
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.LightYellow
        Me.Label45.Location = New System.Drawing.Point(307, 156)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(87, 13)
        Me.Label45.TabIndex = 76
        Me.Label45.Text = "CT6"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Yellow
        Me.Label41.Location = New System.Drawing.Point(410, 292)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(43, 15)
        Me.Label41.TabIndex = 75
        Me.Label41.Text = "B3-P0"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Yellow
        Me.Label40.Location = New System.Drawing.Point(410, 128)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(43, 15)
        Me.Label40.TabIndex = 74
        Me.Label40.Text = "B2-P3"
        '
        'txtCT5_240
        '
        Me.txtCT5_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCT5_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCT5_240.Location = New System.Drawing.Point(255, 385)
        Me.txtCT5_240.Name = "txtCT5_240"
        Me.txtCT5_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCT5_240.TabIndex = 30
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.LightYellow
        Me.Label36.Location = New System.Drawing.Point(162, 385)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 13)
        Me.Label36.TabIndex = 72
        Me.Label36.Text = "CT5"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCT4_240
        '
        Me.txtCT4_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCT4_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCT4_240.Location = New System.Drawing.Point(255, 365)
        Me.txtCT4_240.Name = "txtCT4_240"
        Me.txtCT4_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCT4_240.TabIndex = 29
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.LightYellow
        Me.Label37.Location = New System.Drawing.Point(162, 365)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(77, 13)
        Me.Label37.TabIndex = 70
        Me.Label37.Text = "CT4"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCT3_240
        '
        Me.txtCT3_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCT3_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCT3_240.Location = New System.Drawing.Point(255, 345)
        Me.txtCT3_240.Name = "txtCT3_240"
        Me.txtCT3_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCT3_240.TabIndex = 28
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.LightYellow
        Me.Label38.Location = New System.Drawing.Point(162, 345)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(77, 13)
        Me.Label38.TabIndex = 68
        Me.Label38.Text = "CT3"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCT2_240
        '
        Me.txtCT2_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCT2_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCT2_240.Location = New System.Drawing.Point(255, 325)
        Me.txtCT2_240.Name = "txtCT2_240"
        Me.txtCT2_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCT2_240.TabIndex = 27
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.LightYellow
        Me.Label39.Location = New System.Drawing.Point(152, 325)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(87, 13)
        Me.Label39.TabIndex = 66
        Me.Label39.Text = "CT2"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Yellow
        Me.Label35.Location = New System.Drawing.Point(252, 303)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(43, 15)
        Me.Label35.TabIndex = 65
        Me.Label35.Text = "B2-P2"
        '
        'txtJoulesPerStep_240
        '
        Me.txtJoulesPerStep_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtJoulesPerStep_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtJoulesPerStep_240.Location = New System.Drawing.Point(255, 234)
        Me.txtJoulesPerStep_240.Name = "txtJoulesPerStep_240"
        Me.txtJoulesPerStep_240.Size = New System.Drawing.Size(40, 20)
        Me.txtJoulesPerStep_240.TabIndex = 26
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.LightYellow
        Me.Label30.Location = New System.Drawing.Point(145, 234)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(94, 20)
        Me.Label30.TabIndex = 63
        Me.Label30.Text = "Joules Per Step"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.LightYellow
        Me.Label31.Location = New System.Drawing.Point(145, 214)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(94, 20)
        Me.Label31.TabIndex = 61
        Me.Label31.Text = "Same Object "
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.LightYellow
        Me.Label32.Location = New System.Drawing.Point(145, 194)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(94, 20)
        Me.Label32.TabIndex = 59
        Me.Label32.Text = "Pulse Delay"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMxDT_240
        '
        Me.txtMxDT_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtMxDT_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMxDT_240.Location = New System.Drawing.Point(255, 174)
        Me.txtMxDT_240.Name = "txtMxDT_240"
        Me.txtMxDT_240.Size = New System.Drawing.Size(40, 20)
        Me.txtMxDT_240.TabIndex = 23
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.LightYellow
        Me.Label33.Location = New System.Drawing.Point(145, 174)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(94, 20)
        Me.Label33.TabIndex = 57
        Me.Label33.Text = "MxDT"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSleepTime_240
        '
        Me.txtSleepTime_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSleepTime_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSleepTime_240.Location = New System.Drawing.Point(255, 154)
        Me.txtSleepTime_240.Name = "txtSleepTime_240"
        Me.txtSleepTime_240.Size = New System.Drawing.Size(40, 20)
        Me.txtSleepTime_240.TabIndex = 22
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.LightYellow
        Me.Label34.Location = New System.Drawing.Point(145, 154)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(94, 20)
        Me.Label34.TabIndex = 55
        Me.Label34.Text = "Sleep Time"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Yellow
        Me.Label29.Location = New System.Drawing.Point(252, 126)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 15)
        Me.Label29.TabIndex = 54
        Me.Label29.Text = "B2-P1"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Yellow
        Me.Label28.Location = New System.Drawing.Point(96, 126)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 15)
        Me.Label28.TabIndex = 53
        Me.Label28.Text = "B2-P0"
        '
        'txtMaxWatts_240
        '
        Me.txtMaxWatts_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtMaxWatts_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMaxWatts_240.Location = New System.Drawing.Point(99, 414)
        Me.txtMaxWatts_240.Name = "txtMaxWatts_240"
        Me.txtMaxWatts_240.Size = New System.Drawing.Size(40, 20)
        Me.txtMaxWatts_240.TabIndex = 21
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.LightYellow
        Me.Label27.Location = New System.Drawing.Point(6, 414)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 13)
        Me.Label27.TabIndex = 51
        Me.Label27.Text = "Max Watts"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMaxStep_240
        '
        Me.txtMaxStep_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtMaxStep_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMaxStep_240.Location = New System.Drawing.Point(99, 394)
        Me.txtMaxStep_240.Name = "txtMaxStep_240"
        Me.txtMaxStep_240.Size = New System.Drawing.Size(40, 20)
        Me.txtMaxStep_240.TabIndex = 20
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.LightYellow
        Me.Label26.Location = New System.Drawing.Point(6, 394)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 13)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "Max Step"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL11_240
        '
        Me.txtIPL11_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL11_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL11_240.Location = New System.Drawing.Point(99, 374)
        Me.txtIPL11_240.Name = "txtIPL11_240"
        Me.txtIPL11_240.Size = New System.Drawing.Size(40, 20)
        Me.txtIPL11_240.TabIndex = 19
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.LightYellow
        Me.Label25.Location = New System.Drawing.Point(6, 374)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(77, 13)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "IPL11"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL10_240
        '
        Me.txtIPL10_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL10_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL10_240.Location = New System.Drawing.Point(99, 354)
        Me.txtIPL10_240.Name = "txtIPL10_240"
        Me.txtIPL10_240.Size = New System.Drawing.Size(40, 20)
        Me.txtIPL10_240.TabIndex = 18
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.LightYellow
        Me.Label24.Location = New System.Drawing.Point(6, 354)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 13)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "IPL10"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL9_240
        '
        Me.txtIPL9_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL9_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL9_240.Location = New System.Drawing.Point(99, 334)
        Me.txtIPL9_240.Name = "txtIPL9_240"
        Me.txtIPL9_240.Size = New System.Drawing.Size(40, 20)
        Me.txtIPL9_240.TabIndex = 17
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.LightYellow
        Me.Label23.Location = New System.Drawing.Point(6, 334)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 13)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "IPL9"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL8_240
        '
        Me.txtIPL8_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL8_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL8_240.Location = New System.Drawing.Point(99, 314)
        Me.txtIPL8_240.Name = "txtIPL8_240"
        Me.txtIPL8_240.Size = New System.Drawing.Size(40, 20)
        Me.txtIPL8_240.TabIndex = 16
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.LightYellow
        Me.Label22.Location = New System.Drawing.Point(6, 314)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 13)
        Me.Label22.TabIndex = 41
        Me.Label22.Text = "IPL8"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL7_240
        '
        Me.txtIPL7_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL7_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL7_240.Location = New System.Drawing.Point(99, 294)
        Me.txtIPL7_240.Name = "txtIPL7_240"
        Me.txtIPL7_240.Size = New System.Drawing.Size(40, 20)
        Me.txtIPL7_240.TabIndex = 15
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.LightYellow
        Me.Label21.Location = New System.Drawing.Point(6, 294)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 13)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "IPL7"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL6_240
        '
        Me.txtIPL6_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL6_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL6_240.Location = New System.Drawing.Point(99, 274)
        Me.txtIPL6_240.Name = "txtIPL6_240"
        Me.txtIPL6_240.Size = New System.Drawing.Size(40, 20)
        Me.txtIPL6_240.TabIndex = 14
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.LightYellow
        Me.Label20.Location = New System.Drawing.Point(6, 274)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 13)
        Me.Label20.TabIndex = 37
        Me.Label20.Text = "IPL6"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtipl5_240
        '
        Me.txtipl5_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtipl5_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtipl5_240.Location = New System.Drawing.Point(99, 254)
        Me.txtipl5_240.Name = "txtipl5_240"
        Me.txtipl5_240.Size = New System.Drawing.Size(40, 20)
        Me.txtipl5_240.TabIndex = 13
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.LightYellow
        Me.Label19.Location = New System.Drawing.Point(6, 254)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 13)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "IPL5"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL4_240
        '
        Me.txtIPL4_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL4_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL4_240.Location = New System.Drawing.Point(99, 234)
        Me.txtIPL4_240.Name = "txtIPL4_240"
        Me.txtIPL4_240.Size = New System.Drawing.Size(40, 20)
        Me.txtIPL4_240.TabIndex = 12
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.LightYellow
        Me.Label18.Location = New System.Drawing.Point(6, 234)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 13)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "IPL4"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL3_240
        '
        Me.txtIPL3_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL3_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL3_240.Location = New System.Drawing.Point(99, 214)
        Me.txtIPL3_240.Name = "txtIPL3_240"
        Me.txtIPL3_240.Size = New System.Drawing.Size(40, 20)
        Me.txtIPL3_240.TabIndex = 11
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.LightYellow
        Me.Label17.Location = New System.Drawing.Point(6, 214)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 13)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "IPL3"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL2_240
        '
        Me.txtIPL2_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL2_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL2_240.Location = New System.Drawing.Point(99, 194)
        Me.txtIPL2_240.Name = "txtIPL2_240"
        Me.txtIPL2_240.Size = New System.Drawing.Size(40, 20)
        Me.txtIPL2_240.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.LightYellow
        Me.Label16.Location = New System.Drawing.Point(6, 194)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "IPL2"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPL1_240
        '
        Me.txtIPL1_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtIPL1_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPL1_240.Location = New System.Drawing.Point(99, 174)
        Me.txtIPL1_240.Name = "txtIPL1_240"
        Me.txtIPL1_240.Size = New System.Drawing.Size(40, 20)
        Me.txtIPL1_240.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.LightYellow
        Me.Label15.Location = New System.Drawing.Point(6, 174)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "IPL1"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDeltaT_240
        '
        Me.txtDeltaT_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtDeltaT_240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeltaT_240.Location = New System.Drawing.Point(99, 154)
        Me.txtDeltaT_240.Name = "txtDeltaT_240"
        Me.txtDeltaT_240.Size = New System.Drawing.Size(40, 20)
        Me.txtDeltaT_240.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.LightYellow
        Me.Label14.Location = New System.Drawing.Point(6, 154)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Delta t:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCDCLSB_240
        '
        Me.txtCDCLSB_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtCDCLSB_240.Location = New System.Drawing.Point(720, 73)
        Me.txtCDCLSB_240.Name = "txtCDCLSB_240"
        Me.txtCDCLSB_240.Size = New System.Drawing.Size(40, 20)
        Me.txtCDCLSB_240.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.LightYellow
        Me.Label13.Location = New System.Drawing.Point(392, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Date (LKPS)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.LightYellow
        Me.Label10.Location = New System.Drawing.Point(483, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "(YR)"
        '
        'txtDateYear_240
        '
        Me.txtDateYear_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtDateYear_240.Location = New System.Drawing.Point(475, 73)
        Me.txtDateYear_240.Name = "txtDateYear_240"
        Me.txtDateYear_240.Size = New System.Drawing.Size(40, 20)
        Me.txtDateYear_240.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.LightYellow
        Me.Label8.Location = New System.Drawing.Point(329, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "(Sec)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.LightYellow
        Me.Label7.Location = New System.Drawing.Point(285, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "(Min)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.LightYellow
        Me.Label6.Location = New System.Drawing.Point(231, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "(Hour)"
        '
        'txtTimeMin_240
        '
        Me.txtTimeMin_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtTimeMin_240.Location = New System.Drawing.Point(280, 73)
        Me.txtTimeMin_240.Name = "txtTimeMin_240"
        Me.txtTimeMin_240.Size = New System.Drawing.Size(40, 20)
        Me.txtTimeMin_240.TabIndex = 3
        '
        'txtTimeSec_240
        '
        Me.txtTimeSec_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtTimeSec_240.Location = New System.Drawing.Point(326, 73)
        Me.txtTimeSec_240.Name = "txtTimeSec_240"
        Me.txtTimeSec_240.Size = New System.Drawing.Size(40, 20)
        Me.txtTimeSec_240.TabIndex = 4
        '
        'txtTimeHour_240
        '
        Me.txtTimeHour_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtTimeHour_240.Location = New System.Drawing.Point(234, 73)
        Me.txtTimeHour_240.Name = "txtTimeHour_240"
        Me.txtTimeHour_240.Size = New System.Drawing.Size(40, 20)
        Me.txtTimeHour_240.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.LightYellow
        Me.Label5.Location = New System.Drawing.Point(141, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Time (LKPS)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.LightYellow
        Me.Label3.Location = New System.Drawing.Point(50, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "LKPS"
        '
        'txtLKPS_240
        '
        Me.txtLKPS_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtLKPS_240.Location = New System.Drawing.Point(45, 73)
        Me.txtLKPS_240.Name = "txtLKPS_240"
        Me.txtLKPS_240.Size = New System.Drawing.Size(49, 20)
        Me.txtLKPS_240.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.LightYellow
        Me.Label2.Location = New System.Drawing.Point(17, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Tag ID"
        '
        'txtTagID_240
        '
        Me.txtTagID_240.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtTagID_240.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagID_240.Location = New System.Drawing.Point(78, 18)
        Me.txtTagID_240.Name = "txtTagID_240"
        Me.txtTagID_240.Size = New System.Drawing.Size(195, 22)
        Me.txtTagID_240.TabIndex = 3
        Me.txtTagID_240.TabStop = False
        '
        'btnBrowseProfile240
        '
        Me.btnBrowseProfile240.Location = New System.Drawing.Point(784, 17)
        Me.btnBrowseProfile240.Name = "btnBrowseProfile240"
        Me.btnBrowseProfile240.Size = New System.Drawing.Size(35, 21)
        Me.btnBrowseProfile240.TabIndex = 200
        Me.btnBrowseProfile240.Text = "..."
        Me.btnBrowseProfile240.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightYellow
        Me.Label1.Location = New System.Drawing.Point(572, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Profile"
        '
        'txtProfile_240
        '
        Me.txtProfile_240.BackColor = System.Drawing.Color.AliceBlue
        Me.txtProfile_240.Location = New System.Drawing.Point(624, 19)
        Me.txtProfile_240.Name = "txtProfile_240"
        Me.txtProfile_240.Size = New System.Drawing.Size(154, 20)
        Me.txtProfile_240.TabIndex = 0
        Me.txtProfile_240.TabStop = False
        '
        'StatStrip
        '
        Me.StatStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslMessage})
        Me.StatStrip.Location = New System.Drawing.Point(0, 559)
        Me.StatStrip.Name = "StatStrip"
        Me.StatStrip.Size = New System.Drawing.Size(909, 22)
        Me.StatStrip.TabIndex = 4
        Me.StatStrip.Text = "StatusStrip2"
        '
        'tsslMessage
        '
        Me.tsslMessage.Name = "tsslMessage"
        Me.tsslMessage.Size = New System.Drawing.Size(121, 17)
        Me.tsslMessage.Text = "ToolStripStatusLabel1"
        '
        'tmrMain
        '
        Me.tmrMain.Enabled = True
        Me.tmrMain.Interval = 500
        '
        'OFD
        '
        Me.OFD.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PicStatus
        '
        Me.PicStatus.BackColor = System.Drawing.Color.Transparent
        Me.PicStatus.Image = My.Resources.Resources.Green_Check_Mark_Clipart
        Me.PicStatus.Location = New System.Drawing.Point(356, 374)
        Me.PicStatus.Name = "PicStatus"
        Me.PicStatus.Size = New System.Drawing.Size(113, 108)
        Me.PicStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStatus.TabIndex = 394
        Me.PicStatus.TabStop = False
        '
        'lblBadTags
        '
        Me.lblBadTags.AutoSize = True
        Me.lblBadTags.BackColor = System.Drawing.Color.Transparent
        Me.lblBadTags.ForeColor = System.Drawing.Color.Yellow
        Me.lblBadTags.Location = New System.Drawing.Point(35, 491)
        Me.lblBadTags.Name = "lblBadTags"
        Me.lblBadTags.Size = New System.Drawing.Size(13, 13)
        Me.lblBadTags.TabIndex = 395
        Me.lblBadTags.Text = "0"
        Me.lblBadTags.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGoodTags
        '
        Me.lblGoodTags.AutoSize = True
        Me.lblGoodTags.BackColor = System.Drawing.Color.Transparent
        Me.lblGoodTags.ForeColor = System.Drawing.Color.Yellow
        Me.lblGoodTags.Location = New System.Drawing.Point(96, 491)
        Me.lblGoodTags.Name = "lblGoodTags"
        Me.lblGoodTags.Size = New System.Drawing.Size(13, 13)
        Me.lblGoodTags.TabIndex = 396
        Me.lblGoodTags.Text = "0"
        Me.lblGoodTags.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.ForeColor = System.Drawing.Color.Yellow
        Me.Label56.Location = New System.Drawing.Point(94, 470)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(60, 13)
        Me.Label56.TabIndex = 398
        Me.Label56.Text = "Good Tags"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.ForeColor = System.Drawing.Color.Yellow
        Me.Label60.Location = New System.Drawing.Point(27, 469)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(53, 13)
        Me.Label60.TabIndex = 397
        Me.Label60.Text = "Bad Tags"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(909, 581)
        Me.Controls.Add(Me.StatStrip)
        Me.Controls.Add(Me.tcMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Lanleria Tag Initializer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tcMain.ResumeLayout(False)
        Me.tpISO.ResumeLayout(False)
        Me.tpISO.PerformLayout()
        Me.gbB2P0.ResumeLayout(False)
        Me.gbB2P0.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tp240.ResumeLayout(False)
        Me.tp240.PerformLayout()
        Me.StatStrip.ResumeLayout(False)
        Me.StatStrip.PerformLayout()
        CType(Me.PicStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
