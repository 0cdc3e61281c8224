Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents imgLEDs As System.Windows.Forms.ImageList
    Friend WithEvents picLED1 As System.Windows.Forms.PictureBox
    Friend WithEvents timTicker As System.Windows.Forms.Timer
    Friend WithEvents picHrsMaj2 As System.Windows.Forms.PictureBox
    Friend WithEvents picHrsMaj1 As System.Windows.Forms.PictureBox
    Friend WithEvents picHrsMin2 As System.Windows.Forms.PictureBox
    Friend WithEvents picHrsMin1 As System.Windows.Forms.PictureBox
    Friend WithEvents picHrsMin4 As System.Windows.Forms.PictureBox
    Friend WithEvents picHrsMin8 As System.Windows.Forms.PictureBox
    Friend WithEvents picMinMin8 As System.Windows.Forms.PictureBox
    Friend WithEvents picMinMin4 As System.Windows.Forms.PictureBox
    Friend WithEvents picMinMin1 As System.Windows.Forms.PictureBox
    Friend WithEvents picMinMin2 As System.Windows.Forms.PictureBox
    Friend WithEvents picMinMaj1 As System.Windows.Forms.PictureBox
    Friend WithEvents picMinMaj2 As System.Windows.Forms.PictureBox
    Friend WithEvents picSecMin8 As System.Windows.Forms.PictureBox
    Friend WithEvents picSecMin4 As System.Windows.Forms.PictureBox
    Friend WithEvents picSecMin1 As System.Windows.Forms.PictureBox
    Friend WithEvents picSecMin2 As System.Windows.Forms.PictureBox
    Friend WithEvents picSecMaj1 As System.Windows.Forms.PictureBox
    Friend WithEvents picSecMaj2 As System.Windows.Forms.PictureBox
    Friend WithEvents picSecMaj4 As System.Windows.Forms.PictureBox
    Friend WithEvents picMinMaj4 As System.Windows.Forms.PictureBox
    Friend WithEvents picHrsMaj4 As System.Windows.Forms.PictureBox
    Friend WithEvents picHrsMaj8 As System.Windows.Forms.PictureBox
    Friend WithEvents picMinMaj8 As System.Windows.Forms.PictureBox
    Friend WithEvents picSecMaj8 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuMainFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpTopics As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboLEDColors As System.Windows.Forms.ComboBox
    Friend WithEvents cmdDoneOptions As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboLEDFormat As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents sbpStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents timAlarmTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents grpAbout As System.Windows.Forms.GroupBox
    Friend WithEvents cmdUnsetAlarm As System.Windows.Forms.Button
    Friend WithEvents cmdSetAlarm As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents sbpAMPM As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpAlarm As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpMain As System.Windows.Forms.StatusBarPanel
    Friend WithEvents cmdDoneAbout As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rad12h As System.Windows.Forms.RadioButton
    Friend WithEvents stbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents rad24h As System.Windows.Forms.RadioButton
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents mnuToolsAlarms As System.Windows.Forms.MenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents grpAlarm As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDoneAlarm As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.imgLEDs = New System.Windows.Forms.ImageList(Me.components)
        Me.picLED1 = New System.Windows.Forms.PictureBox
        Me.picHrsMaj2 = New System.Windows.Forms.PictureBox
        Me.picHrsMaj1 = New System.Windows.Forms.PictureBox
        Me.picHrsMin2 = New System.Windows.Forms.PictureBox
        Me.picHrsMin1 = New System.Windows.Forms.PictureBox
        Me.picHrsMin4 = New System.Windows.Forms.PictureBox
        Me.picHrsMin8 = New System.Windows.Forms.PictureBox
        Me.picMinMin8 = New System.Windows.Forms.PictureBox
        Me.picMinMin4 = New System.Windows.Forms.PictureBox
        Me.picMinMin1 = New System.Windows.Forms.PictureBox
        Me.picMinMin2 = New System.Windows.Forms.PictureBox
        Me.picMinMaj1 = New System.Windows.Forms.PictureBox
        Me.picMinMaj2 = New System.Windows.Forms.PictureBox
        Me.picSecMin8 = New System.Windows.Forms.PictureBox
        Me.picSecMin4 = New System.Windows.Forms.PictureBox
        Me.picSecMin1 = New System.Windows.Forms.PictureBox
        Me.picSecMin2 = New System.Windows.Forms.PictureBox
        Me.picSecMaj1 = New System.Windows.Forms.PictureBox
        Me.picSecMaj2 = New System.Windows.Forms.PictureBox
        Me.picSecMaj4 = New System.Windows.Forms.PictureBox
        Me.picMinMaj4 = New System.Windows.Forms.PictureBox
        Me.picHrsMaj4 = New System.Windows.Forms.PictureBox
        Me.picHrsMaj8 = New System.Windows.Forms.PictureBox
        Me.picMinMaj8 = New System.Windows.Forms.PictureBox
        Me.picSecMaj8 = New System.Windows.Forms.PictureBox
        Me.timTicker = New System.Windows.Forms.Timer(Me.components)
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuMainFile = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuMainTools = New System.Windows.Forms.MenuItem
        Me.mnuToolsAlarms = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuToolsOptions = New System.Windows.Forms.MenuItem
        Me.mnuMainHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpTopics = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
        Me.grpOptions = New System.Windows.Forms.GroupBox
        Me.rad24h = New System.Windows.Forms.RadioButton
        Me.rad12h = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboLEDFormat = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboLEDColors = New System.Windows.Forms.ComboBox
        Me.cmdDoneOptions = New System.Windows.Forms.Button
        Me.grpAbout = New System.Windows.Forms.GroupBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.cmdDoneAbout = New System.Windows.Forms.Button
        Me.grpAlarm = New System.Windows.Forms.GroupBox
        Me.cmdDoneAlarm = New System.Windows.Forms.Button
        Me.stbStatus = New System.Windows.Forms.StatusBar
        Me.sbpMain = New System.Windows.Forms.StatusBarPanel
        Me.sbpAlarm = New System.Windows.Forms.StatusBarPanel
        Me.sbpAMPM = New System.Windows.Forms.StatusBarPanel
        Me.timAlarmTime = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdSetAlarm = New System.Windows.Forms.Button
        Me.cmdUnsetAlarm = New System.Windows.Forms.Button
        Me.sbpStatus = New System.Windows.Forms.StatusBarPanel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.grpOptions.SuspendLayout()
        Me.grpAbout.SuspendLayout()
        Me.grpAlarm.SuspendLayout()
        CType(Me.sbpMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpAMPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgLEDs
        '
        Me.imgLEDs.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgLEDs.ImageStream = CType(resources.GetObject("imgLEDs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLEDs.TransparentColor = System.Drawing.Color.Transparent
        '
        'picLED1
        '
        Me.picLED1.Location = New System.Drawing.Point(224, 72)
        Me.picLED1.Name = "picLED1"
        Me.picLED1.Size = New System.Drawing.Size(16, 16)
        Me.picLED1.TabIndex = 0
        Me.picLED1.TabStop = False
        '
        'picHrsMaj2
        '
        Me.picHrsMaj2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picHrsMaj2.Location = New System.Drawing.Point(8, 56)
        Me.picHrsMaj2.Name = "picHrsMaj2"
        Me.picHrsMaj2.Size = New System.Drawing.Size(16, 16)
        Me.picHrsMaj2.TabIndex = 0
        Me.picHrsMaj2.TabStop = False
        '
        'picHrsMaj1
        '
        Me.picHrsMaj1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picHrsMaj1.Location = New System.Drawing.Point(8, 80)
        Me.picHrsMaj1.Name = "picHrsMaj1"
        Me.picHrsMaj1.Size = New System.Drawing.Size(16, 16)
        Me.picHrsMaj1.TabIndex = 1
        Me.picHrsMaj1.TabStop = False
        '
        'picHrsMin2
        '
        Me.picHrsMin2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picHrsMin2.Location = New System.Drawing.Point(32, 56)
        Me.picHrsMin2.Name = "picHrsMin2"
        Me.picHrsMin2.Size = New System.Drawing.Size(16, 16)
        Me.picHrsMin2.TabIndex = 2
        Me.picHrsMin2.TabStop = False
        '
        'picHrsMin1
        '
        Me.picHrsMin1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picHrsMin1.Location = New System.Drawing.Point(32, 80)
        Me.picHrsMin1.Name = "picHrsMin1"
        Me.picHrsMin1.Size = New System.Drawing.Size(16, 16)
        Me.picHrsMin1.TabIndex = 3
        Me.picHrsMin1.TabStop = False
        '
        'picHrsMin4
        '
        Me.picHrsMin4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picHrsMin4.Location = New System.Drawing.Point(32, 32)
        Me.picHrsMin4.Name = "picHrsMin4"
        Me.picHrsMin4.Size = New System.Drawing.Size(16, 16)
        Me.picHrsMin4.TabIndex = 4
        Me.picHrsMin4.TabStop = False
        '
        'picHrsMin8
        '
        Me.picHrsMin8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picHrsMin8.Location = New System.Drawing.Point(32, 8)
        Me.picHrsMin8.Name = "picHrsMin8"
        Me.picHrsMin8.Size = New System.Drawing.Size(16, 16)
        Me.picHrsMin8.TabIndex = 5
        Me.picHrsMin8.TabStop = False
        '
        'picMinMin8
        '
        Me.picMinMin8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMinMin8.Location = New System.Drawing.Point(80, 8)
        Me.picMinMin8.Name = "picMinMin8"
        Me.picMinMin8.Size = New System.Drawing.Size(16, 16)
        Me.picMinMin8.TabIndex = 11
        Me.picMinMin8.TabStop = False
        '
        'picMinMin4
        '
        Me.picMinMin4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMinMin4.Location = New System.Drawing.Point(80, 32)
        Me.picMinMin4.Name = "picMinMin4"
        Me.picMinMin4.Size = New System.Drawing.Size(16, 16)
        Me.picMinMin4.TabIndex = 10
        Me.picMinMin4.TabStop = False
        '
        'picMinMin1
        '
        Me.picMinMin1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMinMin1.Location = New System.Drawing.Point(80, 80)
        Me.picMinMin1.Name = "picMinMin1"
        Me.picMinMin1.Size = New System.Drawing.Size(16, 16)
        Me.picMinMin1.TabIndex = 9
        Me.picMinMin1.TabStop = False
        '
        'picMinMin2
        '
        Me.picMinMin2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMinMin2.Location = New System.Drawing.Point(80, 56)
        Me.picMinMin2.Name = "picMinMin2"
        Me.picMinMin2.Size = New System.Drawing.Size(16, 16)
        Me.picMinMin2.TabIndex = 8
        Me.picMinMin2.TabStop = False
        '
        'picMinMaj1
        '
        Me.picMinMaj1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMinMaj1.Location = New System.Drawing.Point(56, 80)
        Me.picMinMaj1.Name = "picMinMaj1"
        Me.picMinMaj1.Size = New System.Drawing.Size(16, 16)
        Me.picMinMaj1.TabIndex = 7
        Me.picMinMaj1.TabStop = False
        '
        'picMinMaj2
        '
        Me.picMinMaj2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMinMaj2.Location = New System.Drawing.Point(56, 56)
        Me.picMinMaj2.Name = "picMinMaj2"
        Me.picMinMaj2.Size = New System.Drawing.Size(16, 16)
        Me.picMinMaj2.TabIndex = 6
        Me.picMinMaj2.TabStop = False
        '
        'picSecMin8
        '
        Me.picSecMin8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSecMin8.Location = New System.Drawing.Point(128, 8)
        Me.picSecMin8.Name = "picSecMin8"
        Me.picSecMin8.Size = New System.Drawing.Size(16, 16)
        Me.picSecMin8.TabIndex = 17
        Me.picSecMin8.TabStop = False
        '
        'picSecMin4
        '
        Me.picSecMin4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSecMin4.Location = New System.Drawing.Point(128, 32)
        Me.picSecMin4.Name = "picSecMin4"
        Me.picSecMin4.Size = New System.Drawing.Size(16, 16)
        Me.picSecMin4.TabIndex = 16
        Me.picSecMin4.TabStop = False
        '
        'picSecMin1
        '
        Me.picSecMin1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSecMin1.Location = New System.Drawing.Point(128, 80)
        Me.picSecMin1.Name = "picSecMin1"
        Me.picSecMin1.Size = New System.Drawing.Size(16, 16)
        Me.picSecMin1.TabIndex = 15
        Me.picSecMin1.TabStop = False
        '
        'picSecMin2
        '
        Me.picSecMin2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSecMin2.Location = New System.Drawing.Point(128, 56)
        Me.picSecMin2.Name = "picSecMin2"
        Me.picSecMin2.Size = New System.Drawing.Size(16, 16)
        Me.picSecMin2.TabIndex = 14
        Me.picSecMin2.TabStop = False
        '
        'picSecMaj1
        '
        Me.picSecMaj1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSecMaj1.Location = New System.Drawing.Point(104, 80)
        Me.picSecMaj1.Name = "picSecMaj1"
        Me.picSecMaj1.Size = New System.Drawing.Size(16, 16)
        Me.picSecMaj1.TabIndex = 13
        Me.picSecMaj1.TabStop = False
        '
        'picSecMaj2
        '
        Me.picSecMaj2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSecMaj2.Location = New System.Drawing.Point(104, 56)
        Me.picSecMaj2.Name = "picSecMaj2"
        Me.picSecMaj2.Size = New System.Drawing.Size(16, 16)
        Me.picSecMaj2.TabIndex = 12
        Me.picSecMaj2.TabStop = False
        '
        'picSecMaj4
        '
        Me.picSecMaj4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSecMaj4.Location = New System.Drawing.Point(104, 32)
        Me.picSecMaj4.Name = "picSecMaj4"
        Me.picSecMaj4.Size = New System.Drawing.Size(16, 16)
        Me.picSecMaj4.TabIndex = 18
        Me.picSecMaj4.TabStop = False
        '
        'picMinMaj4
        '
        Me.picMinMaj4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMinMaj4.Location = New System.Drawing.Point(56, 32)
        Me.picMinMaj4.Name = "picMinMaj4"
        Me.picMinMaj4.Size = New System.Drawing.Size(16, 16)
        Me.picMinMaj4.TabIndex = 19
        Me.picMinMaj4.TabStop = False
        '
        'picHrsMaj4
        '
        Me.picHrsMaj4.BackColor = System.Drawing.SystemColors.Control
        Me.picHrsMaj4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picHrsMaj4.Location = New System.Drawing.Point(8, 32)
        Me.picHrsMaj4.Name = "picHrsMaj4"
        Me.picHrsMaj4.Size = New System.Drawing.Size(16, 16)
        Me.picHrsMaj4.TabIndex = 20
        Me.picHrsMaj4.TabStop = False
        '
        'picHrsMaj8
        '
        Me.picHrsMaj8.BackColor = System.Drawing.SystemColors.Control
        Me.picHrsMaj8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picHrsMaj8.Location = New System.Drawing.Point(8, 8)
        Me.picHrsMaj8.Name = "picHrsMaj8"
        Me.picHrsMaj8.Size = New System.Drawing.Size(16, 16)
        Me.picHrsMaj8.TabIndex = 21
        Me.picHrsMaj8.TabStop = False
        '
        'picMinMaj8
        '
        Me.picMinMaj8.BackColor = System.Drawing.SystemColors.Control
        Me.picMinMaj8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMinMaj8.Location = New System.Drawing.Point(56, 8)
        Me.picMinMaj8.Name = "picMinMaj8"
        Me.picMinMaj8.Size = New System.Drawing.Size(16, 16)
        Me.picMinMaj8.TabIndex = 22
        Me.picMinMaj8.TabStop = False
        '
        'picSecMaj8
        '
        Me.picSecMaj8.BackColor = System.Drawing.SystemColors.Control
        Me.picSecMaj8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSecMaj8.Location = New System.Drawing.Point(104, 8)
        Me.picSecMaj8.Name = "picSecMaj8"
        Me.picSecMaj8.Size = New System.Drawing.Size(16, 16)
        Me.picSecMaj8.TabIndex = 23
        Me.picSecMaj8.TabStop = False
        '
        'timTicker
        '
        Me.timTicker.Enabled = True
        Me.timTicker.Interval = 1000
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMainFile, Me.mnuMainTools, Me.mnuMainHelp})
        '
        'mnuMainFile
        '
        Me.mnuMainFile.Index = 0
        Me.mnuMainFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileExit})
        Me.mnuMainFile.Text = "File"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 0
        Me.mnuFileExit.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuMainTools
        '
        Me.mnuMainTools.Index = 1
        Me.mnuMainTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsAlarms, Me.MenuItem1, Me.mnuToolsOptions})
        Me.mnuMainTools.Text = "Tools"
        '
        'mnuToolsAlarms
        '
        Me.mnuToolsAlarms.Index = 0
        Me.mnuToolsAlarms.Text = "Alarms..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'mnuToolsOptions
        '
        Me.mnuToolsOptions.Index = 2
        Me.mnuToolsOptions.Text = "Options..."
        '
        'mnuMainHelp
        '
        Me.mnuMainHelp.Index = 2
        Me.mnuMainHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpTopics, Me.MenuItem6, Me.mnuHelpAbout})
        Me.mnuMainHelp.Text = "Help"
        '
        'mnuHelpTopics
        '
        Me.mnuHelpTopics.Index = 0
        Me.mnuHelpTopics.Text = "Topics..."
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "-"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 2
        Me.mnuHelpAbout.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHelpAbout.Text = "About Binary Clock..."
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.rad24h)
        Me.grpOptions.Controls.Add(Me.rad12h)
        Me.grpOptions.Controls.Add(Me.Label3)
        Me.grpOptions.Controls.Add(Me.Label2)
        Me.grpOptions.Controls.Add(Me.cboLEDFormat)
        Me.grpOptions.Controls.Add(Me.Label1)
        Me.grpOptions.Controls.Add(Me.cboLEDColors)
        Me.grpOptions.Location = New System.Drawing.Point(160, 8)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(240, 88)
        Me.grpOptions.TabIndex = 24
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Options:"
        Me.grpOptions.Visible = False
        '
        'rad24h
        '
        Me.rad24h.Location = New System.Drawing.Point(176, 64)
        Me.rad24h.Name = "rad24h"
        Me.rad24h.Size = New System.Drawing.Size(56, 16)
        Me.rad24h.TabIndex = 32
        Me.rad24h.Text = "24 Hr"
        '
        'rad12h
        '
        Me.rad12h.Checked = True
        Me.rad12h.Location = New System.Drawing.Point(112, 64)
        Me.rad12h.Name = "rad12h"
        Me.rad12h.Size = New System.Drawing.Size(56, 16)
        Me.rad12h.TabIndex = 31
        Me.rad12h.TabStop = True
        Me.rad12h.Text = "12 Hr"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Time Format:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(96, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "LED Layout:"
        '
        'cboLEDFormat
        '
        Me.cboLEDFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLEDFormat.Items.AddRange(New Object() {"Vertical", "Horizontal"})
        Me.cboLEDFormat.Location = New System.Drawing.Point(96, 32)
        Me.cboLEDFormat.MaxDropDownItems = 2
        Me.cboLEDFormat.Name = "cboLEDFormat"
        Me.cboLEDFormat.Size = New System.Drawing.Size(136, 21)
        Me.cboLEDFormat.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "LED Color:"
        '
        'cboLEDColors
        '
        Me.cboLEDColors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLEDColors.Items.AddRange(New Object() {"Blue", "Green", "Red", "Yellow"})
        Me.cboLEDColors.Location = New System.Drawing.Point(8, 32)
        Me.cboLEDColors.MaxDropDownItems = 4
        Me.cboLEDColors.Name = "cboLEDColors"
        Me.cboLEDColors.Size = New System.Drawing.Size(80, 21)
        Me.cboLEDColors.TabIndex = 26
        '
        'cmdDoneOptions
        '
        Me.cmdDoneOptions.Location = New System.Drawing.Point(408, 72)
        Me.cmdDoneOptions.Name = "cmdDoneOptions"
        Me.cmdDoneOptions.TabIndex = 28
        Me.cmdDoneOptions.Text = "Done"
        Me.cmdDoneOptions.Visible = False
        '
        'grpAbout
        '
        Me.grpAbout.Controls.Add(Me.LinkLabel1)
        Me.grpAbout.Controls.Add(Me.Label5)
        Me.grpAbout.Controls.Add(Me.Label4)
        Me.grpAbout.Controls.Add(Me.lblVersion)
        Me.grpAbout.Location = New System.Drawing.Point(160, 8)
        Me.grpAbout.Name = "grpAbout"
        Me.grpAbout.Size = New System.Drawing.Size(240, 88)
        Me.grpAbout.TabIndex = 29
        Me.grpAbout.TabStop = False
        Me.grpAbout.Text = "About:"
        Me.grpAbout.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(8, 64)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(224, 16)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "author@clockmaker.example"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "(C) 2005 Example Author"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(224, 17)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Binary Clock"
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(8, 32)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(224, 16)
        Me.lblVersion.TabIndex = 0
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdDoneAbout
        '
        Me.cmdDoneAbout.Location = New System.Drawing.Point(408, 72)
        Me.cmdDoneAbout.Name = "cmdDoneAbout"
        Me.cmdDoneAbout.Size = New System.Drawing.Size(75, 24)
        Me.cmdDoneAbout.TabIndex = 30
        Me.cmdDoneAbout.Text = "Done"
        Me.cmdDoneAbout.Visible = False
        '
        'grpAlarm
        '
        Me.grpAlarm.Controls.Add(Me.cmdUnsetAlarm)
        Me.grpAlarm.Controls.Add(Me.cmdSetAlarm)
        Me.grpAlarm.Controls.Add(Me.Label7)
        Me.grpAlarm.Controls.Add(Me.timAlarmTime)
        Me.grpAlarm.Location = New System.Drawing.Point(160, 8)
        Me.grpAlarm.Name = "grpAlarm"
        Me.grpAlarm.Size = New System.Drawing.Size(240, 88)
        Me.grpAlarm.TabIndex = 31
        Me.grpAlarm.TabStop = False
        Me.grpAlarm.Text = "Alarm:"
        Me.grpAlarm.Visible = False
        '
        'cmdDoneAlarm
        '
        Me.cmdDoneAlarm.Location = New System.Drawing.Point(408, 72)
        Me.cmdDoneAlarm.Name = "cmdDoneAlarm"
        Me.cmdDoneAlarm.Size = New System.Drawing.Size(75, 24)
        Me.cmdDoneAlarm.TabIndex = 32
        Me.cmdDoneAlarm.Text = "Done"
        Me.cmdDoneAlarm.Visible = False
        '
        'stbStatus
        '
        Me.stbStatus.Location = New System.Drawing.Point(0, 99)
        Me.stbStatus.Name = "stbStatus"
        Me.stbStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpMain, Me.sbpAMPM, Me.sbpAlarm, Me.sbpStatus})
        Me.stbStatus.ShowPanels = True
        Me.stbStatus.Size = New System.Drawing.Size(490, 24)
        Me.stbStatus.SizingGrip = False
        Me.stbStatus.TabIndex = 33
        '
        'sbpMain
        '
        Me.sbpMain.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.sbpMain.ToolTipText = "Click to briefly show time"
        '
        'sbpAlarm
        '
        Me.sbpAlarm.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.sbpAlarm.ToolTipText = "Alarm ON/OFF"
        Me.sbpAlarm.Width = 32
        '
        'sbpAMPM
        '
        Me.sbpAMPM.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.sbpAMPM.ToolTipText = "AM/PM"
        Me.sbpAMPM.Width = 27
        '
        'timAlarmTime
        '
        Me.timAlarmTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.timAlarmTime.Location = New System.Drawing.Point(8, 48)
        Me.timAlarmTime.Name = "timAlarmTime"
        Me.timAlarmTime.ShowUpDown = True
        Me.timAlarmTime.Size = New System.Drawing.Size(136, 20)
        Me.timAlarmTime.TabIndex = 0
        Me.timAlarmTime.Value = New Date(2005, 8, 23, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Time for alarm:"
        '
        'cmdSetAlarm
        '
        Me.cmdSetAlarm.Location = New System.Drawing.Point(152, 24)
        Me.cmdSetAlarm.Name = "cmdSetAlarm"
        Me.cmdSetAlarm.TabIndex = 3
        Me.cmdSetAlarm.Text = "Set"
        '
        'cmdUnsetAlarm
        '
        Me.cmdUnsetAlarm.Location = New System.Drawing.Point(152, 56)
        Me.cmdUnsetAlarm.Name = "cmdUnsetAlarm"
        Me.cmdUnsetAlarm.TabIndex = 4
        Me.cmdUnsetAlarm.Text = "Unset"
        '
        'sbpStatus
        '
        Me.sbpStatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpStatus.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.sbpStatus.Width = 331
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(416, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 48)
        Me.PictureBox1.TabIndex = 34
        Me.PictureBox1.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(490, 123)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.stbStatus)
        Me.Controls.Add(Me.cmdDoneAlarm)
        Me.Controls.Add(Me.grpAlarm)
        Me.Controls.Add(Me.cmdDoneAbout)
        Me.Controls.Add(Me.picSecMaj8)
        Me.Controls.Add(Me.picMinMaj8)
        Me.Controls.Add(Me.picHrsMaj8)
        Me.Controls.Add(Me.picHrsMaj4)
        Me.Controls.Add(Me.picMinMaj4)
        Me.Controls.Add(Me.picSecMaj4)
        Me.Controls.Add(Me.picSecMin8)
        Me.Controls.Add(Me.picSecMin4)
        Me.Controls.Add(Me.picSecMin1)
        Me.Controls.Add(Me.picSecMin2)
        Me.Controls.Add(Me.picSecMaj1)
        Me.Controls.Add(Me.picSecMaj2)
        Me.Controls.Add(Me.picMinMin8)
        Me.Controls.Add(Me.picMinMin4)
        Me.Controls.Add(Me.picMinMin1)
        Me.Controls.Add(Me.picMinMin2)
        Me.Controls.Add(Me.picMinMaj1)
        Me.Controls.Add(Me.picMinMaj2)
        Me.Controls.Add(Me.picHrsMin8)
        Me.Controls.Add(Me.picHrsMin4)
        Me.Controls.Add(Me.picHrsMin1)
        Me.Controls.Add(Me.picHrsMin2)
        Me.Controls.Add(Me.picHrsMaj1)
        Me.Controls.Add(Me.picHrsMaj2)
        Me.Controls.Add(Me.cmdDoneOptions)
        Me.Controls.Add(Me.grpAbout)
        Me.Controls.Add(Me.grpOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMain
        Me.Name = "frmMain"
        Me.Text = "  Binary Clock"
        Me.grpOptions.ResumeLayout(False)
        Me.grpAbout.ResumeLayout(False)
        Me.grpAlarm.ResumeLayout(False)
        CType(Me.sbpMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpAMPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
