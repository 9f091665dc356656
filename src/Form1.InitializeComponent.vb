Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.TabControlMain = New System.Windows.Forms.TabControl
        Me.tabWelcome = New System.Windows.Forms.TabPage
        Me.pnlWelcome = New System.Windows.Forms.Panel
        Me.rtbWelcome = New System.Windows.Forms.RichTextBox
        Me.lnkReadMe = New System.Windows.Forms.LinkLabel
        Me.pbxWelcomeXtremaText = New System.Windows.Forms.PictureBox
        Me.pbxWelcomeXtrema = New System.Windows.Forms.PictureBox
        Me.lnkZENVARO = New System.Windows.Forms.LinkLabel
        Me.lnkXTREMA = New System.Windows.Forms.LinkLabel
        Me.tabUpdate = New System.Windows.Forms.TabPage
        Me.pnlConfigPorts = New System.Windows.Forms.Panel
        Me.lblRequestACOMPort = New System.Windows.Forms.Label
        Me.btnOKtoSelectPort = New System.Windows.Forms.Button
        Me.lblCheckingPorts = New System.Windows.Forms.Label
        Me.btnCheckCOMPort = New System.Windows.Forms.Button
        Me.ProgressBarCOMPort = New System.Windows.Forms.ProgressBar
        Me.btnPrev = New System.Windows.Forms.Button
        Me.cbxCOMM1 = New System.Windows.Forms.CheckBox
        Me.cbxCOMM2 = New System.Windows.Forms.CheckBox
        Me.cbxCOMM3 = New System.Windows.Forms.CheckBox
        Me.cbxCOMM4 = New System.Windows.Forms.CheckBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.tbxReceived = New System.Windows.Forms.TextBox
        Me.ProgressBarUpdate = New System.Windows.Forms.ProgressBar
        Me.lblCompletionStatus = New System.Windows.Forms.Label
        Me.btnLoadXtrema = New System.Windows.Forms.Button
        Me.btnXtremaLoadFile = New System.Windows.Forms.Button
        Me.tbxFileName = New System.Windows.Forms.TextBox
        Me.tabCapture = New System.Windows.Forms.TabPage
        Me.pnlCaptureConfig = New System.Windows.Forms.Panel
        Me.btnRefreshCaptureGraph = New System.Windows.Forms.Button
        Me.btnXtremaCaptureFile = New System.Windows.Forms.Button
        Me.tbxCaptureFileName = New System.Windows.Forms.TextBox
        Me.lblCaptureColorInstructions = New System.Windows.Forms.Label
        Me.tbxCapturemMISC = New System.Windows.Forms.TextBox
        Me.tbxCapturemAh_HP = New System.Windows.Forms.TextBox
        Me.tbxCaptureInputV_Watts = New System.Windows.Forms.TextBox
        Me.tbxCaptureTemp = New System.Windows.Forms.TextBox
        Me.tbxCaptureAmps = New System.Windows.Forms.TextBox
        Me.tbxCaptureVolts = New System.Windows.Forms.TextBox
        Me.cbxCapturemMISC = New System.Windows.Forms.CheckBox
        Me.cbxCapturemAh_HP = New System.Windows.Forms.CheckBox
        Me.cbxCaptureInputV_Watts = New System.Windows.Forms.CheckBox
        Me.cbxCaptureTemp = New System.Windows.Forms.CheckBox
        Me.cbxCaptureAmps = New System.Windows.Forms.CheckBox
        Me.cbxCaptureVolts = New System.Windows.Forms.CheckBox
        Me.pnlCaptureInstant = New System.Windows.Forms.Panel
        Me.lblCaptureRunTimeDataLabel = New System.Windows.Forms.Label
        Me.lblCaptureRunTimeData = New System.Windows.Forms.Label
        Me.lblCaptureMiscLabel = New System.Windows.Forms.Label
        Me.lblCapturemAh_HPLabel = New System.Windows.Forms.Label
        Me.lblCaptureInputV_WattsLabel = New System.Windows.Forms.Label
        Me.lblCaptureTempLabel = New System.Windows.Forms.Label
        Me.lblCaptureAmpsLabel = New System.Windows.Forms.Label
        Me.lblCaptureVoltsLabel = New System.Windows.Forms.Label
        Me.lblCaptureInstantaneousTitle = New System.Windows.Forms.Label
        Me.lblCaptureMisc = New System.Windows.Forms.Label
        Me.lblCapturemAh_HP = New System.Windows.Forms.Label
        Me.lblCaptureInputV_Watts = New System.Windows.Forms.Label
        Me.lblCaptureTemp = New System.Windows.Forms.Label
        Me.lblCaptureAmps = New System.Windows.Forms.Label
        Me.lblCaptureVolts = New System.Windows.Forms.Label
        Me.pnlCaptureGraph = New System.Windows.Forms.Panel
        Me.pnlAnalyzePortsBorder = New System.Windows.Forms.Panel
        Me.tabAnalyze = New System.Windows.Forms.TabPage
        Me.SBAnalyze = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel6 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel7 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel8 = New System.Windows.Forms.StatusBarPanel
        Me.pnlAnalyzeConfigBase = New System.Windows.Forms.Panel
        Me.btnAnalyxeBaseDeSelectAll = New System.Windows.Forms.Button
        Me.btnAnalyxeBaseSelectAll = New System.Windows.Forms.Button
        Me.btnAnalyzeBase = New System.Windows.Forms.Button
        Me.tbxAnalyzeBaseFileName = New System.Windows.Forms.TextBox
        Me.cbxAnalyzeCompareGraphs = New System.Windows.Forms.CheckBox
        Me.tbxAnalyzeBaseMisc = New System.Windows.Forms.TextBox
        Me.tbxAnalyzeBasemAh_HP = New System.Windows.Forms.TextBox
        Me.tbxAnalyzeBaseInput_Watts = New System.Windows.Forms.TextBox
        Me.tbxAnalyzeBaseTemp = New System.Windows.Forms.TextBox
        Me.tbxAnalyzeBaseAmps = New System.Windows.Forms.TextBox
        Me.tbxAnalyzeBaseVolts = New System.Windows.Forms.TextBox
        Me.cbxAnalyzeBaseMisc = New System.Windows.Forms.CheckBox
        Me.cbxAnalyzeBasemAh_HP = New System.Windows.Forms.CheckBox
        Me.cbxAnalyzeBaseInput_Watts = New System.Windows.Forms.CheckBox
        Me.cbxAnalyzeBaseTemp = New System.Windows.Forms.CheckBox
        Me.cbxAnalyzeBaseVolts = New System.Windows.Forms.CheckBox
        Me.cbxAnalyzeBaseAmps = New System.Windows.Forms.CheckBox
        Me.pnlAnalyzeConfigCompare = New System.Windows.Forms.Panel
        Me.btnAnalyxeCompareDeSelectAll = New System.Windows.Forms.Button
        Me.btnAnalyxeCompareSelectAll = New System.Windows.Forms.Button
        Me.btnAnalyzeCompare = New System.Windows.Forms.Button
        Me.tbxAnalyzeCompareFileName = New System.Windows.Forms.TextBox
        Me.tbxAnalyzeCompareMisc = New System.Windows.Forms.TextBox
        Me.tbxAnalyzeComparemAh_HP = New System.Windows.Forms.TextBox
        Me.tbxAnalyzeCompareInput_Watts = New System.Windows.Forms.TextBox
        Me.tbxAnalyzeCompareTemp = New System.Windows.Forms.TextBox
        Me.tbxAnalyzeCompareAmps = New System.Windows.Forms.TextBox
        Me.tbxAnalyzeCompareVolts = New System.Windows.Forms.TextBox
        Me.cbxAnalyzeCompareMisc = New System.Windows.Forms.CheckBox
        Me.cbxAnalyzeCompareMiscmAh_HP = New System.Windows.Forms.CheckBox
        Me.cbxAnalyzeCompareInput_Watts = New System.Windows.Forms.CheckBox
        Me.cbxAnalyzeCompareTemp = New System.Windows.Forms.CheckBox
        Me.cbxAnalyzeCompareAmps = New System.Windows.Forms.CheckBox
        Me.cbxAnalyzeCompareVolts = New System.Windows.Forms.CheckBox
        Me.pnlAnalyzeGraph = New System.Windows.Forms.Panel
        Me.pnlAnalyzeGraphMouseClick = New System.Windows.Forms.Panel
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlAnalyzeBoxOuter = New System.Windows.Forms.Panel
        Me.pnlAnalyzeBoxInner = New System.Windows.Forms.Panel
        Me.lblAnalyzePanelMoveable = New System.Windows.Forms.Label
        Me.lblMouseBasemAhr = New System.Windows.Forms.Label
        Me.lblMouseCompareInput_Watts = New System.Windows.Forms.Label
        Me.lblMouseCompareTitle = New System.Windows.Forms.Label
        Me.lblMouseBaseTitle = New System.Windows.Forms.Label
        Me.lblMouseCompareTemp = New System.Windows.Forms.Label
        Me.lblMouseComparemAh_HP = New System.Windows.Forms.Label
        Me.lblMouseBaseVolts = New System.Windows.Forms.Label
        Me.lblMouseBaseAmps = New System.Windows.Forms.Label
        Me.lblMouseBaseTemp = New System.Windows.Forms.Label
        Me.lblMouseBaseInput_Watts = New System.Windows.Forms.Label
        Me.lblMouseBasemAh_HP = New System.Windows.Forms.Label
        Me.lblMouseCompareVolts = New System.Windows.Forms.Label
        Me.lblMouseCompareAmps = New System.Windows.Forms.Label
        Me.lblMouseComparemAhr = New System.Windows.Forms.Label
        Me.lblMouseTitle = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuPrintPreview = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpContents = New System.Windows.Forms.MenuItem
        Me.mnuAboutNorteZa = New System.Windows.Forms.MenuItem
        Me.tmrDemoCapture = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReadTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCheckPortsOnLoad = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReadCommPort = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCaptureTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCaptureReadCommPort = New System.Windows.Forms.Timer(Me.components)
        Me.tmrProcessCaptureData = New System.Windows.Forms.Timer(Me.components)
        Me.PrintXtremaDocumentCapture = New System.Drawing.Printing.PrintDocument
        Me.PrintXtremaDialog = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintXtremaDocumentAnalyze = New System.Drawing.Printing.PrintDocument
        Me.TabControlMain.SuspendLayout()
        Me.tabWelcome.SuspendLayout()
        Me.pnlWelcome.SuspendLayout()
        Me.tabUpdate.SuspendLayout()
        Me.pnlConfigPorts.SuspendLayout()
        Me.tabCapture.SuspendLayout()
        Me.pnlCaptureConfig.SuspendLayout()
        Me.pnlCaptureInstant.SuspendLayout()
        Me.tabAnalyze.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnalyzeConfigBase.SuspendLayout()
        Me.pnlAnalyzeConfigCompare.SuspendLayout()
        Me.pnlAnalyzeGraph.SuspendLayout()
        Me.pnlAnalyzeGraphMouseClick.SuspendLayout()
        Me.pnlAnalyzeBoxOuter.SuspendLayout()
        Me.pnlAnalyzeBoxInner.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControlMain
        '
        Me.TabControlMain.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlMain.Controls.Add(Me.tabWelcome)
        Me.TabControlMain.Controls.Add(Me.tabUpdate)
        Me.TabControlMain.Controls.Add(Me.tabCapture)
        Me.TabControlMain.Controls.Add(Me.tabAnalyze)
        Me.TabControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlMain.ItemSize = New System.Drawing.Size(100, 20)
        Me.TabControlMain.Location = New System.Drawing.Point(0, 0)
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.SelectedIndex = 0
        Me.TabControlMain.Size = New System.Drawing.Size(872, 573)
        Me.TabControlMain.TabIndex = 0
        '
        'tabWelcome
        '
        Me.tabWelcome.BackColor = System.Drawing.Color.White
        Me.tabWelcome.Controls.Add(Me.pnlWelcome)
        Me.tabWelcome.Controls.Add(Me.lnkReadMe)
        Me.tabWelcome.Controls.Add(Me.pbxWelcomeXtremaText)
        Me.tabWelcome.Controls.Add(Me.pbxWelcomeXtrema)
        Me.tabWelcome.Controls.Add(Me.lnkZENVARO)
        Me.tabWelcome.Controls.Add(Me.lnkXTREMA)
        Me.tabWelcome.Location = New System.Drawing.Point(4, 4)
        Me.tabWelcome.Name = "tabWelcome"
        Me.tabWelcome.Size = New System.Drawing.Size(864, 545)
        Me.tabWelcome.TabIndex = 0
        Me.tabWelcome.Text = "  Welcome  "
        '
        'pnlWelcome
        '
        Me.pnlWelcome.BackColor = System.Drawing.Color.White
        Me.pnlWelcome.Controls.Add(Me.rtbWelcome)
        Me.pnlWelcome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWelcome.Location = New System.Drawing.Point(0, 0)
        Me.pnlWelcome.Name = "pnlWelcome"
        Me.pnlWelcome.Size = New System.Drawing.Size(864, 545)
        Me.pnlWelcome.TabIndex = 6
        Me.pnlWelcome.Visible = False
        '
        'rtbWelcome
        '
        Me.rtbWelcome.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbWelcome.Cursor = System.Windows.Forms.Cursors.Default
        Me.rtbWelcome.Location = New System.Drawing.Point(10, 10)
        Me.rtbWelcome.Name = "rtbWelcome"
        Me.rtbWelcome.ReadOnly = True
        Me.rtbWelcome.TabIndex = 5
        Me.rtbWelcome.Text = "RichTextBox1"
        Me.rtbWelcome.Visible = False
        '
        'lnkReadMe
        '
        Me.lnkReadMe.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkReadMe.LinkArea = New System.Windows.Forms.LinkArea(6, 4)
        Me.lnkReadMe.Location = New System.Drawing.Point(64, 424)
        Me.lnkReadMe.Name = "lnkReadMe"
        Me.lnkReadMe.Size = New System.Drawing.Size(176, 48)
        Me.lnkReadMe.TabIndex = 4
        Me.lnkReadMe.TabStop = True
        Me.lnkReadMe.Text = "Click here to see the latest README file"
        '
        'pbxWelcomeXtremaText
        '
        Me.pbxWelcomeXtremaText.BackColor = System.Drawing.Color.White
        Me.pbxWelcomeXtremaText.Image = CType(resources.GetObject("pbxWelcomeXtremaText.Image"), System.Drawing.Image)
        Me.pbxWelcomeXtremaText.Location = New System.Drawing.Point(272, 48)
        Me.pbxWelcomeXtremaText.Name = "pbxWelcomeXtremaText"
        Me.pbxWelcomeXtremaText.Size = New System.Drawing.Size(224, 56)
        Me.pbxWelcomeXtremaText.TabIndex = 3
        Me.pbxWelcomeXtremaText.TabStop = False
        '
        'pbxWelcomeXtrema
        '
        Me.pbxWelcomeXtrema.BackColor = System.Drawing.Color.White
        Me.pbxWelcomeXtrema.Image = CType(resources.GetObject("pbxWelcomeXtrema.Image"), System.Drawing.Image)
        Me.pbxWelcomeXtrema.Location = New System.Drawing.Point(312, 184)
        Me.pbxWelcomeXtrema.Name = "pbxWelcomeXtrema"
        Me.pbxWelcomeXtrema.Size = New System.Drawing.Size(480, 360)
        Me.pbxWelcomeXtrema.TabIndex = 2
        Me.pbxWelcomeXtrema.TabStop = False
        '
        'lnkZENVARO
        '
        Me.lnkZENVARO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkZENVARO.Location = New System.Drawing.Point(96, 344)
        Me.lnkZENVARO.Name = "lnkZENVARO"
        Me.lnkZENVARO.TabIndex = 1
        Me.lnkZENVARO.TabStop = True
        Me.lnkZENVARO.Text = "ZENVARO"
        Me.lnkZENVARO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkXTREMA
        '
        Me.lnkXTREMA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkXTREMA.Location = New System.Drawing.Point(96, 280)
        Me.lnkXTREMA.Name = "lnkXTREMA"
        Me.lnkXTREMA.TabIndex = 0
        Me.lnkXTREMA.TabStop = True
        Me.lnkXTREMA.Text = "XTREMA"
        Me.lnkXTREMA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabUpdate
        '
        Me.tabUpdate.BackColor = System.Drawing.Color.White
        Me.tabUpdate.Controls.Add(Me.pnlConfigPorts)
        Me.tabUpdate.Controls.Add(Me.tbxReceived)
        Me.tabUpdate.Controls.Add(Me.ProgressBarUpdate)
        Me.tabUpdate.Controls.Add(Me.lblCompletionStatus)
        Me.tabUpdate.Controls.Add(Me.btnLoadXtrema)
        Me.tabUpdate.Controls.Add(Me.btnXtremaLoadFile)
        Me.tabUpdate.Controls.Add(Me.tbxFileName)
        Me.tabUpdate.Location = New System.Drawing.Point(4, 4)
        Me.tabUpdate.Name = "tabUpdate"
        Me.tabUpdate.Size = New System.Drawing.Size(864, 545)
        Me.tabUpdate.TabIndex = 2
        Me.tabUpdate.Text = "  Update  "
        '
        'pnlConfigPorts
        '
        Me.pnlConfigPorts.Controls.Add(Me.lblRequestACOMPort)
        Me.pnlConfigPorts.Controls.Add(Me.btnOKtoSelectPort)
        Me.pnlConfigPorts.Controls.Add(Me.lblCheckingPorts)
        Me.pnlConfigPorts.Controls.Add(Me.btnCheckCOMPort)
        Me.pnlConfigPorts.Controls.Add(Me.ProgressBarCOMPort)
        Me.pnlConfigPorts.Controls.Add(Me.btnPrev)
        Me.pnlConfigPorts.Controls.Add(Me.cbxCOMM1)
        Me.pnlConfigPorts.Controls.Add(Me.cbxCOMM2)
        Me.pnlConfigPorts.Controls.Add(Me.cbxCOMM3)
        Me.pnlConfigPorts.Controls.Add(Me.cbxCOMM4)
        Me.pnlConfigPorts.Controls.Add(Me.btnNext)
        Me.pnlConfigPorts.Location = New System.Drawing.Point(8, 24)
        Me.pnlConfigPorts.Name = "pnlConfigPorts"
        Me.pnlConfigPorts.Size = New System.Drawing.Size(768, 144)
        Me.pnlConfigPorts.TabIndex = 15
        '
        'lblRequestACOMPort
        '
        Me.lblRequestACOMPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRequestACOMPort.ForeColor = System.Drawing.Color.Red
        Me.lblRequestACOMPort.Location = New System.Drawing.Point(96, 40)
        Me.lblRequestACOMPort.Name = "lblRequestACOMPort"
        Me.lblRequestACOMPort.Size = New System.Drawing.Size(296, 23)
        Me.lblRequestACOMPort.TabIndex = 22
        Me.lblRequestACOMPort.Text = "Please Select a COM PORT"
        Me.lblRequestACOMPort.Visible = False
        '
        'btnOKtoSelectPort
        '
        Me.btnOKtoSelectPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOKtoSelectPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOKtoSelectPort.Location = New System.Drawing.Point(656, 40)
        Me.btnOKtoSelectPort.Name = "btnOKtoSelectPort"
        Me.btnOKtoSelectPort.TabIndex = 21
        Me.btnOKtoSelectPort.Text = "OK"
        Me.btnOKtoSelectPort.Visible = False
        '
        'lblCheckingPorts
        '
        Me.lblCheckingPorts.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckingPorts.ForeColor = System.Drawing.Color.Red
        Me.lblCheckingPorts.Location = New System.Drawing.Point(248, 112)
        Me.lblCheckingPorts.Name = "lblCheckingPorts"
        Me.lblCheckingPorts.Size = New System.Drawing.Size(208, 23)
        Me.lblCheckingPorts.TabIndex = 20
        Me.lblCheckingPorts.Text = "Checking For Com Ports"
        '
        'btnCheckCOMPort
        '
        Me.btnCheckCOMPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnCheckCOMPort.Location = New System.Drawing.Point(56, 72)
        Me.btnCheckCOMPort.Name = "btnCheckCOMPort"
        Me.btnCheckCOMPort.Size = New System.Drawing.Size(136, 23)
        Me.btnCheckCOMPort.TabIndex = 19
        Me.btnCheckCOMPort.Text = "Check for Com Ports"
        '
        'ProgressBarCOMPort
        '
        Me.ProgressBarCOMPort.Location = New System.Drawing.Point(400, 112)
        Me.ProgressBarCOMPort.Name = "ProgressBarCOMPort"
        Me.ProgressBarCOMPort.Size = New System.Drawing.Size(248, 23)
        Me.ProgressBarCOMPort.TabIndex = 18
        '
        'btnPrev
        '
        Me.btnPrev.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnPrev.Location = New System.Drawing.Point(16, 112)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.TabIndex = 17
        Me.btnPrev.Text = "Prev"
        '
        'cbxCOMM1
        '
        Me.cbxCOMM1.Location = New System.Drawing.Point(120, 112)
        Me.cbxCOMM1.Name = "cbxCOMM1"
        Me.cbxCOMM1.TabIndex = 16
        Me.cbxCOMM1.Text = "COMM1"
        '
        'cbxCOMM2
        '
        Me.cbxCOMM2.Location = New System.Drawing.Point(248, 112)
        Me.cbxCOMM2.Name = "cbxCOMM2"
        Me.cbxCOMM2.TabIndex = 15
        Me.cbxCOMM2.Text = "COMM2"
        '
        'cbxCOMM3
        '
        Me.cbxCOMM3.Location = New System.Drawing.Point(384, 112)
        Me.cbxCOMM3.Name = "cbxCOMM3"
        Me.cbxCOMM3.TabIndex = 14
        Me.cbxCOMM3.Text = "COMM3"
        '
        'cbxCOMM4
        '
        Me.cbxCOMM4.Location = New System.Drawing.Point(528, 112)
        Me.cbxCOMM4.Name = "cbxCOMM4"
        Me.cbxCOMM4.TabIndex = 13
        Me.cbxCOMM4.Text = "COMM4"
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnNext.Location = New System.Drawing.Point(664, 112)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.TabIndex = 12
        Me.btnNext.Text = "Next"
        '
        'tbxReceived
        '
        Me.tbxReceived.Location = New System.Drawing.Point(536, 256)
        Me.tbxReceived.Name = "tbxReceived"
        Me.tbxReceived.Size = New System.Drawing.Size(200, 20)
        Me.tbxReceived.TabIndex = 9
        Me.tbxReceived.Text = ""
        '
        'ProgressBarUpdate
        '
        Me.ProgressBarUpdate.Location = New System.Drawing.Point(32, 352)
        Me.ProgressBarUpdate.Name = "ProgressBarUpdate"
        Me.ProgressBarUpdate.Size = New System.Drawing.Size(256, 23)
        Me.ProgressBarUpdate.TabIndex = 8
        '
        'lblCompletionStatus
        '
        Me.lblCompletionStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompletionStatus.ForeColor = System.Drawing.Color.Red
        Me.lblCompletionStatus.Location = New System.Drawing.Point(8, 312)
        Me.lblCompletionStatus.Name = "lblCompletionStatus"
        Me.lblCompletionStatus.Size = New System.Drawing.Size(304, 30)
        Me.lblCompletionStatus.TabIndex = 7
        Me.lblCompletionStatus.Text = "Xtrema Update Successful"
        Me.lblCompletionStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnLoadXtrema
        '
        Me.btnLoadXtrema.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnLoadXtrema.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadXtrema.Location = New System.Drawing.Point(72, 280)
        Me.btnLoadXtrema.Name = "btnLoadXtrema"
        Me.btnLoadXtrema.Size = New System.Drawing.Size(176, 23)
        Me.btnLoadXtrema.TabIndex = 6
        Me.btnLoadXtrema.Text = "Update Device"
        '
        'btnXtremaLoadFile
        '
        Me.btnXtremaLoadFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnXtremaLoadFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXtremaLoadFile.Location = New System.Drawing.Point(496, 184)
        Me.btnXtremaLoadFile.Name = "btnXtremaLoadFile"
        Me.btnXtremaLoadFile.Size = New System.Drawing.Size(200, 23)
        Me.btnXtremaLoadFile.TabIndex = 5
        Me.btnXtremaLoadFile.Text = "Select Update File"
        '
        'tbxFileName
        '
        Me.tbxFileName.Location = New System.Drawing.Point(64, 184)
        Me.tbxFileName.Name = "tbxFileName"
        Me.tbxFileName.Size = New System.Drawing.Size(360, 20)
        Me.tbxFileName.TabIndex = 4
        Me.tbxFileName.Text = ""
        '
        'tabCapture
        '
        Me.tabCapture.BackColor = System.Drawing.Color.White
        Me.tabCapture.Controls.Add(Me.pnlCaptureConfig)
        Me.tabCapture.Controls.Add(Me.pnlCaptureInstant)
        Me.tabCapture.Controls.Add(Me.pnlCaptureGraph)
        Me.tabCapture.Controls.Add(Me.pnlAnalyzePortsBorder)
        Me.tabCapture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabCapture.Location = New System.Drawing.Point(4, 4)
        Me.tabCapture.Name = "tabCapture"
        Me.tabCapture.Size = New System.Drawing.Size(864, 545)
        Me.tabCapture.TabIndex = 3
        Me.tabCapture.Text = "  Capture  "
        '
        'pnlCaptureConfig
        '
        Me.pnlCaptureConfig.BackColor = System.Drawing.Color.White
        Me.pnlCaptureConfig.Controls.Add(Me.btnRefreshCaptureGraph)
        Me.pnlCaptureConfig.Controls.Add(Me.btnXtremaCaptureFile)
        Me.pnlCaptureConfig.Controls.Add(Me.tbxCaptureFileName)
        Me.pnlCaptureConfig.Controls.Add(Me.lblCaptureColorInstructions)
        Me.pnlCaptureConfig.Controls.Add(Me.tbxCapturemMISC)
        Me.pnlCaptureConfig.Controls.Add(Me.tbxCapturemAh_HP)
        Me.pnlCaptureConfig.Controls.Add(Me.tbxCaptureInputV_Watts)
        Me.pnlCaptureConfig.Controls.Add(Me.tbxCaptureTemp)
        Me.pnlCaptureConfig.Controls.Add(Me.tbxCaptureAmps)
        Me.pnlCaptureConfig.Controls.Add(Me.tbxCaptureVolts)
        Me.pnlCaptureConfig.Controls.Add(Me.cbxCapturemMISC)
        Me.pnlCaptureConfig.Controls.Add(Me.cbxCapturemAh_HP)
        Me.pnlCaptureConfig.Controls.Add(Me.cbxCaptureInputV_Watts)
        Me.pnlCaptureConfig.Controls.Add(Me.cbxCaptureTemp)
        Me.pnlCaptureConfig.Controls.Add(Me.cbxCaptureAmps)
        Me.pnlCaptureConfig.Controls.Add(Me.cbxCaptureVolts)
        Me.pnlCaptureConfig.Location = New System.Drawing.Point(30, 30)
        Me.pnlCaptureConfig.Name = "pnlCaptureConfig"
        Me.pnlCaptureConfig.Size = New System.Drawing.Size(728, 90)
        Me.pnlCaptureConfig.TabIndex = 4
        '
        'btnRefreshCaptureGraph
        '
        Me.btnRefreshCaptureGraph.BackColor = System.Drawing.Color.Silver
        Me.btnRefreshCaptureGraph.Location = New System.Drawing.Point(616, 8)
        Me.btnRefreshCaptureGraph.Name = "btnRefreshCaptureGraph"
        Me.btnRefreshCaptureGraph.Size = New System.Drawing.Size(96, 24)
        Me.btnRefreshCaptureGraph.TabIndex = 16
        Me.btnRefreshCaptureGraph.Text = "Button1 Graph"
        Me.btnRefreshCaptureGraph.Visible = False
        '
        'btnXtremaCaptureFile
        '
        Me.btnXtremaCaptureFile.BackColor = System.Drawing.Color.Lime
        Me.btnXtremaCaptureFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXtremaCaptureFile.Location = New System.Drawing.Point(584, 46)
        Me.btnXtremaCaptureFile.Name = "btnXtremaCaptureFile"
        Me.btnXtremaCaptureFile.Size = New System.Drawing.Size(136, 23)
        Me.btnXtremaCaptureFile.TabIndex = 15
        Me.btnXtremaCaptureFile.Text = "Save Capture  / START"
        '
        'tbxCaptureFileName
        '
        Me.tbxCaptureFileName.Location = New System.Drawing.Point(240, 48)
        Me.tbxCaptureFileName.Name = "tbxCaptureFileName"
        Me.tbxCaptureFileName.ReadOnly = True
        Me.tbxCaptureFileName.Size = New System.Drawing.Size(328, 20)
        Me.tbxCaptureFileName.TabIndex = 14
        Me.tbxCaptureFileName.Text = ""
        '
        'lblCaptureColorInstructions
        '
        Me.lblCaptureColorInstructions.Location = New System.Drawing.Point(24, 56)
        Me.lblCaptureColorInstructions.Name = "lblCaptureColorInstructions"
        Me.lblCaptureColorInstructions.Size = New System.Drawing.Size(208, 14)
        Me.lblCaptureColorInstructions.TabIndex = 13
        Me.lblCaptureColorInstructions.Text = "Click on a color box to change the color."
        '
        'tbxCapturemMISC
        '
        Me.tbxCapturemMISC.BackColor = System.Drawing.Color.Purple
        Me.tbxCapturemMISC.Location = New System.Drawing.Point(512, 24)
        Me.tbxCapturemMISC.Name = "tbxCapturemMISC"
        Me.tbxCapturemMISC.Size = New System.Drawing.Size(25, 20)
        Me.tbxCapturemMISC.TabIndex = 12
        Me.tbxCapturemMISC.Text = ""
        '
        'tbxCapturemAh_HP
        '
        Me.tbxCapturemAh_HP.BackColor = System.Drawing.Color.Olive
        Me.tbxCapturemAh_HP.Location = New System.Drawing.Point(416, 24)
        Me.tbxCapturemAh_HP.Name = "tbxCapturemAh_HP"
        Me.tbxCapturemAh_HP.Size = New System.Drawing.Size(25, 20)
        Me.tbxCapturemAh_HP.TabIndex = 11
        Me.tbxCapturemAh_HP.Text = ""
        '
        'tbxCaptureInputV_Watts
        '
        Me.tbxCaptureInputV_Watts.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tbxCaptureInputV_Watts.Location = New System.Drawing.Point(304, 24)
        Me.tbxCaptureInputV_Watts.Name = "tbxCaptureInputV_Watts"
        Me.tbxCaptureInputV_Watts.Size = New System.Drawing.Size(25, 20)
        Me.tbxCaptureInputV_Watts.TabIndex = 10
        Me.tbxCaptureInputV_Watts.Text = ""
        '
        'tbxCaptureTemp
        '
        Me.tbxCaptureTemp.BackColor = System.Drawing.Color.Blue
        Me.tbxCaptureTemp.Location = New System.Drawing.Point(200, 24)
        Me.tbxCaptureTemp.Name = "tbxCaptureTemp"
        Me.tbxCaptureTemp.Size = New System.Drawing.Size(25, 20)
        Me.tbxCaptureTemp.TabIndex = 9
        Me.tbxCaptureTemp.Text = ""
        '
        'tbxCaptureAmps
        '
        Me.tbxCaptureAmps.BackColor = System.Drawing.Color.Red
        Me.tbxCaptureAmps.Location = New System.Drawing.Point(104, 24)
        Me.tbxCaptureAmps.Name = "tbxCaptureAmps"
        Me.tbxCaptureAmps.Size = New System.Drawing.Size(25, 20)
        Me.tbxCaptureAmps.TabIndex = 8
        Me.tbxCaptureAmps.Text = ""
        '
        'tbxCaptureVolts
        '
        Me.tbxCaptureVolts.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tbxCaptureVolts.Location = New System.Drawing.Point(24, 24)
        Me.tbxCaptureVolts.Name = "tbxCaptureVolts"
        Me.tbxCaptureVolts.Size = New System.Drawing.Size(25, 20)
        Me.tbxCaptureVolts.TabIndex = 7
        Me.tbxCaptureVolts.Text = ""
        '
        'cbxCapturemMISC
        '
        Me.cbxCapturemMISC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxCapturemMISC.Location = New System.Drawing.Point(512, 0)
        Me.cbxCapturemMISC.Name = "cbxCapturemMISC"
        Me.cbxCapturemMISC.Size = New System.Drawing.Size(88, 24)
        Me.cbxCapturemMISC.TabIndex = 6
        Me.cbxCapturemMISC.Text = "Misc"
        '
        'cbxCapturemAh_HP
        '
        Me.cbxCapturemAh_HP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxCapturemAh_HP.Location = New System.Drawing.Point(416, 0)
        Me.cbxCapturemAh_HP.Name = "cbxCapturemAh_HP"
        Me.cbxCapturemAh_HP.Size = New System.Drawing.Size(75, 24)
        Me.cbxCapturemAh_HP.TabIndex = 5
        Me.cbxCapturemAh_HP.Text = "mAh/HP"
        '
        'cbxCaptureInputV_Watts
        '
        Me.cbxCaptureInputV_Watts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxCaptureInputV_Watts.Location = New System.Drawing.Point(304, 0)
        Me.cbxCaptureInputV_Watts.Name = "cbxCaptureInputV_Watts"
        Me.cbxCaptureInputV_Watts.Size = New System.Drawing.Size(96, 24)
        Me.cbxCaptureInputV_Watts.TabIndex = 4
        Me.cbxCaptureInputV_Watts.Text = "Input/Watts"
        '
        'cbxCaptureTemp
        '
        Me.cbxCaptureTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxCaptureTemp.Location = New System.Drawing.Point(200, 0)
        Me.cbxCaptureTemp.Name = "cbxCaptureTemp"
        Me.cbxCaptureTemp.Size = New System.Drawing.Size(75, 24)
        Me.cbxCaptureTemp.TabIndex = 3
        Me.cbxCaptureTemp.Text = "Temp"
        '
        'cbxCaptureAmps
        '
        Me.cbxCaptureAmps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxCaptureAmps.Location = New System.Drawing.Point(104, 0)
        Me.cbxCaptureAmps.Name = "cbxCaptureAmps"
        Me.cbxCaptureAmps.Size = New System.Drawing.Size(88, 24)
        Me.cbxCaptureAmps.TabIndex = 2
        Me.cbxCaptureAmps.Text = "Amps"
        '
        'cbxCaptureVolts
        '
        Me.cbxCaptureVolts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxCaptureVolts.Location = New System.Drawing.Point(24, 0)
        Me.cbxCaptureVolts.Name = "cbxCaptureVolts"
        Me.cbxCaptureVolts.Size = New System.Drawing.Size(50, 24)
        Me.cbxCaptureVolts.TabIndex = 0
        Me.cbxCaptureVolts.Text = "Volts"
        '
        'pnlCaptureInstant
        '
        Me.pnlCaptureInstant.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureRunTimeDataLabel)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureRunTimeData)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureMiscLabel)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCapturemAh_HPLabel)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureInputV_WattsLabel)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureTempLabel)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureAmpsLabel)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureVoltsLabel)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureInstantaneousTitle)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureMisc)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCapturemAh_HP)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureInputV_Watts)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureTemp)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureAmps)
        Me.pnlCaptureInstant.Controls.Add(Me.lblCaptureVolts)
        Me.pnlCaptureInstant.Location = New System.Drawing.Point(560, 120)
        Me.pnlCaptureInstant.Name = "pnlCaptureInstant"
        Me.pnlCaptureInstant.Size = New System.Drawing.Size(200, 424)
        Me.pnlCaptureInstant.TabIndex = 3
        '
        'lblCaptureRunTimeDataLabel
        '
        Me.lblCaptureRunTimeDataLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureRunTimeDataLabel.Location = New System.Drawing.Point(40, 272)
        Me.lblCaptureRunTimeDataLabel.Name = "lblCaptureRunTimeDataLabel"
        Me.lblCaptureRunTimeDataLabel.TabIndex = 14
        Me.lblCaptureRunTimeDataLabel.Text = "Run Time"
        Me.lblCaptureRunTimeDataLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaptureRunTimeData
        '
        Me.lblCaptureRunTimeData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCaptureRunTimeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureRunTimeData.Location = New System.Drawing.Point(8, 304)
        Me.lblCaptureRunTimeData.Name = "lblCaptureRunTimeData"
        Me.lblCaptureRunTimeData.Size = New System.Drawing.Size(176, 23)
        Me.lblCaptureRunTimeData.TabIndex = 13
        Me.lblCaptureRunTimeData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaptureMiscLabel
        '
        Me.lblCaptureMiscLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureMiscLabel.Location = New System.Drawing.Point(72, 352)
        Me.lblCaptureMiscLabel.Name = "lblCaptureMiscLabel"
        Me.lblCaptureMiscLabel.TabIndex = 12
        Me.lblCaptureMiscLabel.Text = "Misc"
        '
        'lblCapturemAh_HPLabel
        '
        Me.lblCapturemAh_HPLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapturemAh_HPLabel.Location = New System.Drawing.Point(70, 240)
        Me.lblCapturemAh_HPLabel.Name = "lblCapturemAh_HPLabel"
        Me.lblCapturemAh_HPLabel.TabIndex = 11
        Me.lblCapturemAh_HPLabel.Text = "mAh/HP"
        '
        'lblCaptureInputV_WattsLabel
        '
        Me.lblCaptureInputV_WattsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureInputV_WattsLabel.Location = New System.Drawing.Point(70, 200)
        Me.lblCaptureInputV_WattsLabel.Name = "lblCaptureInputV_WattsLabel"
        Me.lblCaptureInputV_WattsLabel.TabIndex = 10
        Me.lblCaptureInputV_WattsLabel.Text = "InputV/Watts"
        '
        'lblCaptureTempLabel
        '
        Me.lblCaptureTempLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureTempLabel.Location = New System.Drawing.Point(70, 160)
        Me.lblCaptureTempLabel.Name = "lblCaptureTempLabel"
        Me.lblCaptureTempLabel.TabIndex = 9
        Me.lblCaptureTempLabel.Text = "Temp"
        '
        'lblCaptureAmpsLabel
        '
        Me.lblCaptureAmpsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureAmpsLabel.Location = New System.Drawing.Point(70, 112)
        Me.lblCaptureAmpsLabel.Name = "lblCaptureAmpsLabel"
        Me.lblCaptureAmpsLabel.TabIndex = 8
        Me.lblCaptureAmpsLabel.Text = "Amps"
        '
        'lblCaptureVoltsLabel
        '
        Me.lblCaptureVoltsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureVoltsLabel.Location = New System.Drawing.Point(70, 64)
        Me.lblCaptureVoltsLabel.Name = "lblCaptureVoltsLabel"
        Me.lblCaptureVoltsLabel.TabIndex = 7
        Me.lblCaptureVoltsLabel.Text = "Volts"
        '
        'lblCaptureInstantaneousTitle
        '
        Me.lblCaptureInstantaneousTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureInstantaneousTitle.ForeColor = System.Drawing.Color.Black
        Me.lblCaptureInstantaneousTitle.Location = New System.Drawing.Point(16, 8)
        Me.lblCaptureInstantaneousTitle.Name = "lblCaptureInstantaneousTitle"
        Me.lblCaptureInstantaneousTitle.Size = New System.Drawing.Size(168, 48)
        Me.lblCaptureInstantaneousTitle.TabIndex = 6
        Me.lblCaptureInstantaneousTitle.Text = "Instantaneous  Results"
        Me.lblCaptureInstantaneousTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaptureMisc
        '
        Me.lblCaptureMisc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCaptureMisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureMisc.Location = New System.Drawing.Point(16, 352)
        Me.lblCaptureMisc.Name = "lblCaptureMisc"
        Me.lblCaptureMisc.Size = New System.Drawing.Size(60, 23)
        Me.lblCaptureMisc.TabIndex = 5
        Me.lblCaptureMisc.Text = "-"
        Me.lblCaptureMisc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCapturemAh_HP
        '
        Me.lblCapturemAh_HP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCapturemAh_HP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapturemAh_HP.Location = New System.Drawing.Point(8, 240)
        Me.lblCapturemAh_HP.Name = "lblCapturemAh_HP"
        Me.lblCapturemAh_HP.Size = New System.Drawing.Size(60, 23)
        Me.lblCapturemAh_HP.TabIndex = 4
        Me.lblCapturemAh_HP.Text = "-"
        Me.lblCapturemAh_HP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCaptureInputV_Watts
        '
        Me.lblCaptureInputV_Watts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCaptureInputV_Watts.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureInputV_Watts.Location = New System.Drawing.Point(8, 200)
        Me.lblCaptureInputV_Watts.Name = "lblCaptureInputV_Watts"
        Me.lblCaptureInputV_Watts.Size = New System.Drawing.Size(60, 23)
        Me.lblCaptureInputV_Watts.TabIndex = 3
        Me.lblCaptureInputV_Watts.Text = "-"
        Me.lblCaptureInputV_Watts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCaptureTemp
        '
        Me.lblCaptureTemp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCaptureTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureTemp.Location = New System.Drawing.Point(8, 160)
        Me.lblCaptureTemp.Name = "lblCaptureTemp"
        Me.lblCaptureTemp.Size = New System.Drawing.Size(60, 23)
        Me.lblCaptureTemp.TabIndex = 2
        Me.lblCaptureTemp.Text = "-"
        Me.lblCaptureTemp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCaptureAmps
        '
        Me.lblCaptureAmps.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCaptureAmps.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureAmps.Location = New System.Drawing.Point(8, 112)
        Me.lblCaptureAmps.Name = "lblCaptureAmps"
        Me.lblCaptureAmps.Size = New System.Drawing.Size(60, 23)
        Me.lblCaptureAmps.TabIndex = 1
        Me.lblCaptureAmps.Text = "-"
        Me.lblCaptureAmps.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCaptureVolts
        '
        Me.lblCaptureVolts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCaptureVolts.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureVolts.Location = New System.Drawing.Point(8, 64)
        Me.lblCaptureVolts.Name = "lblCaptureVolts"
        Me.lblCaptureVolts.Size = New System.Drawing.Size(60, 23)
        Me.lblCaptureVolts.TabIndex = 0
        Me.lblCaptureVolts.Text = "-"
        Me.lblCaptureVolts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlCaptureGraph
        '
        Me.pnlCaptureGraph.BackColor = System.Drawing.Color.White
        Me.pnlCaptureGraph.Location = New System.Drawing.Point(30, 120)
        Me.pnlCaptureGraph.Name = "pnlCaptureGraph"
        Me.pnlCaptureGraph.Size = New System.Drawing.Size(448, 312)
        Me.pnlCaptureGraph.TabIndex = 1
        '
        'pnlAnalyzePortsBorder
        '
        Me.pnlAnalyzePortsBorder.BackColor = System.Drawing.Color.Blue
        Me.pnlAnalyzePortsBorder.Location = New System.Drawing.Point(3, 195)
        Me.pnlAnalyzePortsBorder.Name = "pnlAnalyzePortsBorder"
        Me.pnlAnalyzePortsBorder.Size = New System.Drawing.Size(778, 154)
        Me.pnlAnalyzePortsBorder.TabIndex = 3
        Me.pnlAnalyzePortsBorder.Visible = False
        '
        'tabAnalyze
        '
        Me.tabAnalyze.BackColor = System.Drawing.Color.White
        Me.tabAnalyze.Controls.Add(Me.SBAnalyze)
        Me.tabAnalyze.Controls.Add(Me.pnlAnalyzeConfigBase)
        Me.tabAnalyze.Controls.Add(Me.pnlAnalyzeConfigCompare)
        Me.tabAnalyze.Controls.Add(Me.pnlAnalyzeGraph)
        Me.tabAnalyze.Controls.Add(Me.pnlAnalyzeBoxOuter)
        Me.tabAnalyze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAnalyze.Location = New System.Drawing.Point(4, 4)
        Me.tabAnalyze.Name = "tabAnalyze"
        Me.tabAnalyze.Size = New System.Drawing.Size(864, 545)
        Me.tabAnalyze.TabIndex = 4
        Me.tabAnalyze.Text = "  Analyze  "
        '
        'SBAnalyze
        '
        Me.SBAnalyze.Location = New System.Drawing.Point(0, 523)
        Me.SBAnalyze.Name = "SBAnalyze"
        Me.SBAnalyze.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel6, Me.StatusBarPanel7, Me.StatusBarPanel8})
        Me.SBAnalyze.ShowPanels = True
        Me.SBAnalyze.Size = New System.Drawing.Size(864, 22)
        Me.SBAnalyze.TabIndex = 3
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Width = 125
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Width = 125
        '
        'StatusBarPanel5
        '
        Me.StatusBarPanel5.Width = 125
        '
        'StatusBarPanel6
        '
        Me.StatusBarPanel6.Width = 125
        '
        'StatusBarPanel7
        '
        Me.StatusBarPanel7.Width = 125
        '
        'StatusBarPanel8
        '
        Me.StatusBarPanel8.Text = "StatusBarPanel8"
        '
        'pnlAnalyzeConfigBase
        '
        Me.pnlAnalyzeConfigBase.BackColor = System.Drawing.Color.White
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.btnAnalyxeBaseDeSelectAll)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.btnAnalyxeBaseSelectAll)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.btnAnalyzeBase)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.tbxAnalyzeBaseFileName)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.cbxAnalyzeCompareGraphs)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.tbxAnalyzeBaseMisc)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.tbxAnalyzeBasemAh_HP)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.tbxAnalyzeBaseInput_Watts)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.tbxAnalyzeBaseTemp)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.tbxAnalyzeBaseAmps)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.tbxAnalyzeBaseVolts)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.cbxAnalyzeBaseMisc)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.cbxAnalyzeBasemAh_HP)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.cbxAnalyzeBaseInput_Watts)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.cbxAnalyzeBaseTemp)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.cbxAnalyzeBaseVolts)
        Me.pnlAnalyzeConfigBase.Controls.Add(Me.cbxAnalyzeBaseAmps)
        Me.pnlAnalyzeConfigBase.Location = New System.Drawing.Point(30, 30)
        Me.pnlAnalyzeConfigBase.Name = "pnlAnalyzeConfigBase"
        Me.pnlAnalyzeConfigBase.Size = New System.Drawing.Size(810, 72)
        Me.pnlAnalyzeConfigBase.TabIndex = 1
        '
        'btnAnalyxeBaseDeSelectAll
        '
        Me.btnAnalyxeBaseDeSelectAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAnalyxeBaseDeSelectAll.Location = New System.Drawing.Point(656, 8)
        Me.btnAnalyxeBaseDeSelectAll.Name = "btnAnalyxeBaseDeSelectAll"
        Me.btnAnalyxeBaseDeSelectAll.TabIndex = 16
        Me.btnAnalyxeBaseDeSelectAll.Text = "Deselect All"
        '
        'btnAnalyxeBaseSelectAll
        '
        Me.btnAnalyxeBaseSelectAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAnalyxeBaseSelectAll.Location = New System.Drawing.Point(568, 8)
        Me.btnAnalyxeBaseSelectAll.Name = "btnAnalyxeBaseSelectAll"
        Me.btnAnalyxeBaseSelectAll.TabIndex = 15
        Me.btnAnalyxeBaseSelectAll.Text = "Select All"
        '
        'btnAnalyzeBase
        '
        Me.btnAnalyzeBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAnalyzeBase.Location = New System.Drawing.Point(584, 46)
        Me.btnAnalyzeBase.Name = "btnAnalyzeBase"
        Me.btnAnalyzeBase.Size = New System.Drawing.Size(115, 23)
        Me.btnAnalyzeBase.TabIndex = 14
        Me.btnAnalyzeBase.Text = "Open Base File"
        '
        'tbxAnalyzeBaseFileName
        '
        Me.tbxAnalyzeBaseFileName.Location = New System.Drawing.Point(240, 48)
        Me.tbxAnalyzeBaseFileName.Name = "tbxAnalyzeBaseFileName"
        Me.tbxAnalyzeBaseFileName.ReadOnly = True
        Me.tbxAnalyzeBaseFileName.Size = New System.Drawing.Size(328, 20)
        Me.tbxAnalyzeBaseFileName.TabIndex = 13
        Me.tbxAnalyzeBaseFileName.Text = ""
        '
        'cbxAnalyzeCompareGraphs
        '
        Me.cbxAnalyzeCompareGraphs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeCompareGraphs.Location = New System.Drawing.Point(592, 3)
        Me.cbxAnalyzeCompareGraphs.Name = "cbxAnalyzeCompareGraphs"
        Me.cbxAnalyzeCompareGraphs.Size = New System.Drawing.Size(144, 24)
        Me.cbxAnalyzeCompareGraphs.TabIndex = 12
        Me.cbxAnalyzeCompareGraphs.Text = "Compare Graphs?"
        Me.cbxAnalyzeCompareGraphs.Visible = False
        '
        'tbxAnalyzeBaseMisc
        '
        Me.tbxAnalyzeBaseMisc.Location = New System.Drawing.Point(512, 24)
        Me.tbxAnalyzeBaseMisc.Name = "tbxAnalyzeBaseMisc"
        Me.tbxAnalyzeBaseMisc.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeBaseMisc.TabIndex = 11
        Me.tbxAnalyzeBaseMisc.Text = ""
        Me.tbxAnalyzeBaseMisc.Visible = False
        '
        'tbxAnalyzeBasemAh_HP
        '
        Me.tbxAnalyzeBasemAh_HP.BackColor = System.Drawing.Color.Olive
        Me.tbxAnalyzeBasemAh_HP.Location = New System.Drawing.Point(416, 24)
        Me.tbxAnalyzeBasemAh_HP.Name = "tbxAnalyzeBasemAh_HP"
        Me.tbxAnalyzeBasemAh_HP.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeBasemAh_HP.TabIndex = 10
        Me.tbxAnalyzeBasemAh_HP.Text = ""
        '
        'tbxAnalyzeBaseInput_Watts
        '
        Me.tbxAnalyzeBaseInput_Watts.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tbxAnalyzeBaseInput_Watts.Location = New System.Drawing.Point(304, 24)
        Me.tbxAnalyzeBaseInput_Watts.Name = "tbxAnalyzeBaseInput_Watts"
        Me.tbxAnalyzeBaseInput_Watts.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeBaseInput_Watts.TabIndex = 9
        Me.tbxAnalyzeBaseInput_Watts.Text = ""
        '
        'tbxAnalyzeBaseTemp
        '
        Me.tbxAnalyzeBaseTemp.BackColor = System.Drawing.Color.Blue
        Me.tbxAnalyzeBaseTemp.Location = New System.Drawing.Point(200, 24)
        Me.tbxAnalyzeBaseTemp.Name = "tbxAnalyzeBaseTemp"
        Me.tbxAnalyzeBaseTemp.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeBaseTemp.TabIndex = 8
        Me.tbxAnalyzeBaseTemp.Text = ""
        '
        'tbxAnalyzeBaseAmps
        '
        Me.tbxAnalyzeBaseAmps.BackColor = System.Drawing.Color.Red
        Me.tbxAnalyzeBaseAmps.Location = New System.Drawing.Point(104, 24)
        Me.tbxAnalyzeBaseAmps.Name = "tbxAnalyzeBaseAmps"
        Me.tbxAnalyzeBaseAmps.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeBaseAmps.TabIndex = 7
        Me.tbxAnalyzeBaseAmps.Text = ""
        '
        'tbxAnalyzeBaseVolts
        '
        Me.tbxAnalyzeBaseVolts.BackColor = System.Drawing.Color.Black
        Me.tbxAnalyzeBaseVolts.Location = New System.Drawing.Point(24, 24)
        Me.tbxAnalyzeBaseVolts.Name = "tbxAnalyzeBaseVolts"
        Me.tbxAnalyzeBaseVolts.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeBaseVolts.TabIndex = 6
        Me.tbxAnalyzeBaseVolts.Text = ""
        '
        'cbxAnalyzeBaseMisc
        '
        Me.cbxAnalyzeBaseMisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeBaseMisc.Location = New System.Drawing.Point(512, 0)
        Me.cbxAnalyzeBaseMisc.Name = "cbxAnalyzeBaseMisc"
        Me.cbxAnalyzeBaseMisc.Size = New System.Drawing.Size(64, 24)
        Me.cbxAnalyzeBaseMisc.TabIndex = 5
        Me.cbxAnalyzeBaseMisc.Text = "Misc"
        Me.cbxAnalyzeBaseMisc.Visible = False
        '
        'cbxAnalyzeBasemAh_HP
        '
        Me.cbxAnalyzeBasemAh_HP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeBasemAh_HP.Location = New System.Drawing.Point(416, 0)
        Me.cbxAnalyzeBasemAh_HP.Name = "cbxAnalyzeBasemAh_HP"
        Me.cbxAnalyzeBasemAh_HP.Size = New System.Drawing.Size(80, 24)
        Me.cbxAnalyzeBasemAh_HP.TabIndex = 4
        Me.cbxAnalyzeBasemAh_HP.Text = "mAh/HP"
        '
        'cbxAnalyzeBaseInput_Watts
        '
        Me.cbxAnalyzeBaseInput_Watts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeBaseInput_Watts.Location = New System.Drawing.Point(304, 0)
        Me.cbxAnalyzeBaseInput_Watts.Name = "cbxAnalyzeBaseInput_Watts"
        Me.cbxAnalyzeBaseInput_Watts.Size = New System.Drawing.Size(88, 24)
        Me.cbxAnalyzeBaseInput_Watts.TabIndex = 3
        Me.cbxAnalyzeBaseInput_Watts.Text = "Input/Watts"
        '
        'cbxAnalyzeBaseTemp
        '
        Me.cbxAnalyzeBaseTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeBaseTemp.Location = New System.Drawing.Point(200, 0)
        Me.cbxAnalyzeBaseTemp.Name = "cbxAnalyzeBaseTemp"
        Me.cbxAnalyzeBaseTemp.Size = New System.Drawing.Size(64, 24)
        Me.cbxAnalyzeBaseTemp.TabIndex = 2
        Me.cbxAnalyzeBaseTemp.Text = "Temp"
        '
        'cbxAnalyzeBaseVolts
        '
        Me.cbxAnalyzeBaseVolts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeBaseVolts.Location = New System.Drawing.Point(24, 0)
        Me.cbxAnalyzeBaseVolts.Name = "cbxAnalyzeBaseVolts"
        Me.cbxAnalyzeBaseVolts.Size = New System.Drawing.Size(56, 24)
        Me.cbxAnalyzeBaseVolts.TabIndex = 0
        Me.cbxAnalyzeBaseVolts.Text = "Volts"
        '
        'cbxAnalyzeBaseAmps
        '
        Me.cbxAnalyzeBaseAmps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeBaseAmps.Location = New System.Drawing.Point(104, 0)
        Me.cbxAnalyzeBaseAmps.Name = "cbxAnalyzeBaseAmps"
        Me.cbxAnalyzeBaseAmps.Size = New System.Drawing.Size(88, 24)
        Me.cbxAnalyzeBaseAmps.TabIndex = 1
        Me.cbxAnalyzeBaseAmps.Text = "Amps"
        '
        'pnlAnalyzeConfigCompare
        '
        Me.pnlAnalyzeConfigCompare.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.btnAnalyxeCompareDeSelectAll)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.btnAnalyxeCompareSelectAll)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.btnAnalyzeCompare)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.tbxAnalyzeCompareFileName)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.tbxAnalyzeCompareMisc)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.tbxAnalyzeComparemAh_HP)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.tbxAnalyzeCompareInput_Watts)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.tbxAnalyzeCompareTemp)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.tbxAnalyzeCompareAmps)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.tbxAnalyzeCompareVolts)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.cbxAnalyzeCompareMisc)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.cbxAnalyzeCompareMiscmAh_HP)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.cbxAnalyzeCompareInput_Watts)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.cbxAnalyzeCompareTemp)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.cbxAnalyzeCompareAmps)
        Me.pnlAnalyzeConfigCompare.Controls.Add(Me.cbxAnalyzeCompareVolts)
        Me.pnlAnalyzeConfigCompare.Location = New System.Drawing.Point(30, 100)
        Me.pnlAnalyzeConfigCompare.Name = "pnlAnalyzeConfigCompare"
        Me.pnlAnalyzeConfigCompare.Size = New System.Drawing.Size(810, 72)
        Me.pnlAnalyzeConfigCompare.TabIndex = 2
        Me.pnlAnalyzeConfigCompare.Visible = False
        '
        'btnAnalyxeCompareDeSelectAll
        '
        Me.btnAnalyxeCompareDeSelectAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAnalyxeCompareDeSelectAll.Location = New System.Drawing.Point(656, 8)
        Me.btnAnalyxeCompareDeSelectAll.Name = "btnAnalyxeCompareDeSelectAll"
        Me.btnAnalyxeCompareDeSelectAll.TabIndex = 15
        Me.btnAnalyxeCompareDeSelectAll.Text = "Deselect All"
        '
        'btnAnalyxeCompareSelectAll
        '
        Me.btnAnalyxeCompareSelectAll.Location = New System.Drawing.Point(568, 8)
        Me.btnAnalyxeCompareSelectAll.Name = "btnAnalyxeCompareSelectAll"
        Me.btnAnalyxeCompareSelectAll.TabIndex = 14
        Me.btnAnalyxeCompareSelectAll.Text = "Select All"
        '
        'btnAnalyzeCompare
        '
        Me.btnAnalyzeCompare.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAnalyzeCompare.Location = New System.Drawing.Point(584, 46)
        Me.btnAnalyzeCompare.Name = "btnAnalyzeCompare"
        Me.btnAnalyzeCompare.Size = New System.Drawing.Size(115, 23)
        Me.btnAnalyzeCompare.TabIndex = 13
        Me.btnAnalyzeCompare.Text = "Open Compare File"
        '
        'tbxAnalyzeCompareFileName
        '
        Me.tbxAnalyzeCompareFileName.Location = New System.Drawing.Point(240, 48)
        Me.tbxAnalyzeCompareFileName.Name = "tbxAnalyzeCompareFileName"
        Me.tbxAnalyzeCompareFileName.ReadOnly = True
        Me.tbxAnalyzeCompareFileName.Size = New System.Drawing.Size(328, 20)
        Me.tbxAnalyzeCompareFileName.TabIndex = 12
        Me.tbxAnalyzeCompareFileName.Text = ""
        '
        'tbxAnalyzeCompareMisc
        '
        Me.tbxAnalyzeCompareMisc.Location = New System.Drawing.Point(512, 24)
        Me.tbxAnalyzeCompareMisc.Name = "tbxAnalyzeCompareMisc"
        Me.tbxAnalyzeCompareMisc.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeCompareMisc.TabIndex = 11
        Me.tbxAnalyzeCompareMisc.Text = ""
        Me.tbxAnalyzeCompareMisc.Visible = False
        '
        'tbxAnalyzeComparemAh_HP
        '
        Me.tbxAnalyzeComparemAh_HP.BackColor = System.Drawing.Color.DarkKhaki
        Me.tbxAnalyzeComparemAh_HP.Location = New System.Drawing.Point(416, 24)
        Me.tbxAnalyzeComparemAh_HP.Name = "tbxAnalyzeComparemAh_HP"
        Me.tbxAnalyzeComparemAh_HP.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeComparemAh_HP.TabIndex = 10
        Me.tbxAnalyzeComparemAh_HP.Text = ""
        '
        'tbxAnalyzeCompareInput_Watts
        '
        Me.tbxAnalyzeCompareInput_Watts.BackColor = System.Drawing.Color.PaleGreen
        Me.tbxAnalyzeCompareInput_Watts.Location = New System.Drawing.Point(304, 24)
        Me.tbxAnalyzeCompareInput_Watts.Name = "tbxAnalyzeCompareInput_Watts"
        Me.tbxAnalyzeCompareInput_Watts.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeCompareInput_Watts.TabIndex = 9
        Me.tbxAnalyzeCompareInput_Watts.Text = ""
        '
        'tbxAnalyzeCompareTemp
        '
        Me.tbxAnalyzeCompareTemp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.tbxAnalyzeCompareTemp.Location = New System.Drawing.Point(200, 24)
        Me.tbxAnalyzeCompareTemp.Name = "tbxAnalyzeCompareTemp"
        Me.tbxAnalyzeCompareTemp.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeCompareTemp.TabIndex = 8
        Me.tbxAnalyzeCompareTemp.Text = ""
        '
        'tbxAnalyzeCompareAmps
        '
        Me.tbxAnalyzeCompareAmps.BackColor = System.Drawing.Color.LightCoral
        Me.tbxAnalyzeCompareAmps.Location = New System.Drawing.Point(104, 24)
        Me.tbxAnalyzeCompareAmps.Name = "tbxAnalyzeCompareAmps"
        Me.tbxAnalyzeCompareAmps.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeCompareAmps.TabIndex = 7
        Me.tbxAnalyzeCompareAmps.Text = ""
        '
        'tbxAnalyzeCompareVolts
        '
        Me.tbxAnalyzeCompareVolts.BackColor = System.Drawing.Color.Gray
        Me.tbxAnalyzeCompareVolts.Location = New System.Drawing.Point(24, 24)
        Me.tbxAnalyzeCompareVolts.Name = "tbxAnalyzeCompareVolts"
        Me.tbxAnalyzeCompareVolts.Size = New System.Drawing.Size(25, 20)
        Me.tbxAnalyzeCompareVolts.TabIndex = 6
        Me.tbxAnalyzeCompareVolts.Text = ""
        '
        'cbxAnalyzeCompareMisc
        '
        Me.cbxAnalyzeCompareMisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeCompareMisc.Location = New System.Drawing.Point(512, 0)
        Me.cbxAnalyzeCompareMisc.Name = "cbxAnalyzeCompareMisc"
        Me.cbxAnalyzeCompareMisc.Size = New System.Drawing.Size(80, 24)
        Me.cbxAnalyzeCompareMisc.TabIndex = 5
        Me.cbxAnalyzeCompareMisc.Text = "Misc"
        Me.cbxAnalyzeCompareMisc.Visible = False
        '
        'cbxAnalyzeCompareMiscmAh_HP
        '
        Me.cbxAnalyzeCompareMiscmAh_HP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeCompareMiscmAh_HP.Location = New System.Drawing.Point(416, 0)
        Me.cbxAnalyzeCompareMiscmAh_HP.Name = "cbxAnalyzeCompareMiscmAh_HP"
        Me.cbxAnalyzeCompareMiscmAh_HP.Size = New System.Drawing.Size(72, 24)
        Me.cbxAnalyzeCompareMiscmAh_HP.TabIndex = 4
        Me.cbxAnalyzeCompareMiscmAh_HP.Text = "mAh/HP"
        '
        'cbxAnalyzeCompareInput_Watts
        '
        Me.cbxAnalyzeCompareInput_Watts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeCompareInput_Watts.Location = New System.Drawing.Point(304, 0)
        Me.cbxAnalyzeCompareInput_Watts.Name = "cbxAnalyzeCompareInput_Watts"
        Me.cbxAnalyzeCompareInput_Watts.Size = New System.Drawing.Size(88, 24)
        Me.cbxAnalyzeCompareInput_Watts.TabIndex = 3
        Me.cbxAnalyzeCompareInput_Watts.Text = "Input/Watts"
        '
        'cbxAnalyzeCompareTemp
        '
        Me.cbxAnalyzeCompareTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeCompareTemp.Location = New System.Drawing.Point(200, 0)
        Me.cbxAnalyzeCompareTemp.Name = "cbxAnalyzeCompareTemp"
        Me.cbxAnalyzeCompareTemp.Size = New System.Drawing.Size(64, 24)
        Me.cbxAnalyzeCompareTemp.TabIndex = 2
        Me.cbxAnalyzeCompareTemp.Text = "Temp"
        '
        'cbxAnalyzeCompareAmps
        '
        Me.cbxAnalyzeCompareAmps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeCompareAmps.Location = New System.Drawing.Point(104, 0)
        Me.cbxAnalyzeCompareAmps.Name = "cbxAnalyzeCompareAmps"
        Me.cbxAnalyzeCompareAmps.Size = New System.Drawing.Size(80, 24)
        Me.cbxAnalyzeCompareAmps.TabIndex = 1
        Me.cbxAnalyzeCompareAmps.Text = "Amps"
        '
        'cbxAnalyzeCompareVolts
        '
        Me.cbxAnalyzeCompareVolts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAnalyzeCompareVolts.Location = New System.Drawing.Point(24, 0)
        Me.cbxAnalyzeCompareVolts.Name = "cbxAnalyzeCompareVolts"
        Me.cbxAnalyzeCompareVolts.Size = New System.Drawing.Size(56, 24)
        Me.cbxAnalyzeCompareVolts.TabIndex = 0
        Me.cbxAnalyzeCompareVolts.Text = "Volts"
        '
        'pnlAnalyzeGraph
        '
        Me.pnlAnalyzeGraph.BackColor = System.Drawing.Color.White
        Me.pnlAnalyzeGraph.Controls.Add(Me.pnlAnalyzeGraphMouseClick)
        Me.pnlAnalyzeGraph.Location = New System.Drawing.Point(30, 175)
        Me.pnlAnalyzeGraph.Name = "pnlAnalyzeGraph"
        Me.pnlAnalyzeGraph.Size = New System.Drawing.Size(810, 304)
        Me.pnlAnalyzeGraph.TabIndex = 0
        '
        'pnlAnalyzeGraphMouseClick
        '
        Me.pnlAnalyzeGraphMouseClick.BackColor = System.Drawing.Color.White
        Me.pnlAnalyzeGraphMouseClick.Controls.Add(Me.TextBox1)
        Me.pnlAnalyzeGraphMouseClick.Controls.Add(Me.Label1)
        Me.pnlAnalyzeGraphMouseClick.Location = New System.Drawing.Point(168, 144)
        Me.pnlAnalyzeGraphMouseClick.Name = "pnlAnalyzeGraphMouseClick"
        Me.pnlAnalyzeGraphMouseClick.Size = New System.Drawing.Size(462, 112)
        Me.pnlAnalyzeGraphMouseClick.TabIndex = 0
        Me.pnlAnalyzeGraphMouseClick.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(40, 32)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(360, 64)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "TextBox1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(56, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        '
        'pnlAnalyzeBoxOuter
        '
        Me.pnlAnalyzeBoxOuter.BackColor = System.Drawing.Color.Blue
        Me.pnlAnalyzeBoxOuter.Controls.Add(Me.pnlAnalyzeBoxInner)
        Me.pnlAnalyzeBoxOuter.Location = New System.Drawing.Point(0, 496)
        Me.pnlAnalyzeBoxOuter.Name = "pnlAnalyzeBoxOuter"
        Me.pnlAnalyzeBoxOuter.Size = New System.Drawing.Size(700, 145)
        Me.pnlAnalyzeBoxOuter.TabIndex = 17
        Me.pnlAnalyzeBoxOuter.Visible = False
        '
        'pnlAnalyzeBoxInner
        '
        Me.pnlAnalyzeBoxInner.BackColor = System.Drawing.Color.White
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblAnalyzePanelMoveable)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseBasemAhr)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseCompareInput_Watts)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseCompareTitle)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseBaseTitle)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseCompareTemp)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseComparemAh_HP)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseBaseVolts)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseBaseAmps)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseBaseTemp)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseBaseInput_Watts)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseBasemAh_HP)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseCompareVolts)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseCompareAmps)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseComparemAhr)
        Me.pnlAnalyzeBoxInner.Controls.Add(Me.lblMouseTitle)
        Me.pnlAnalyzeBoxInner.Location = New System.Drawing.Point(10, 10)
        Me.pnlAnalyzeBoxInner.Name = "pnlAnalyzeBoxInner"
        Me.pnlAnalyzeBoxInner.Size = New System.Drawing.Size(680, 125)
        Me.pnlAnalyzeBoxInner.TabIndex = 0
        '
        'lblAnalyzePanelMoveable
        '
        Me.lblAnalyzePanelMoveable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnalyzePanelMoveable.ForeColor = System.Drawing.Color.Red
        Me.lblAnalyzePanelMoveable.Location = New System.Drawing.Point(24, 96)
        Me.lblAnalyzePanelMoveable.Name = "lblAnalyzePanelMoveable"
        Me.lblAnalyzePanelMoveable.Size = New System.Drawing.Size(648, 23)
        Me.lblAnalyzePanelMoveable.TabIndex = 17
        Me.lblAnalyzePanelMoveable.Text = "To move this box, click on the blue border and drag it to a new location. To clos" & _
        "e this box, right click."
        Me.lblAnalyzePanelMoveable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMouseBasemAhr
        '
        Me.lblMouseBasemAhr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseBasemAhr.Location = New System.Drawing.Point(576, 32)
        Me.lblMouseBasemAhr.Name = "lblMouseBasemAhr"
        Me.lblMouseBasemAhr.TabIndex = 15
        Me.lblMouseBasemAhr.Text = "lblMouseBasemAhr"
        Me.lblMouseBasemAhr.Visible = False
        '
        'lblMouseCompareInput_Watts
        '
        Me.lblMouseCompareInput_Watts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseCompareInput_Watts.Location = New System.Drawing.Point(360, 56)
        Me.lblMouseCompareInput_Watts.Name = "lblMouseCompareInput_Watts"
        Me.lblMouseCompareInput_Watts.TabIndex = 10
        Me.lblMouseCompareInput_Watts.Text = "CompInput_Watts"
        Me.lblMouseCompareInput_Watts.Visible = False
        '
        'lblMouseCompareTitle
        '
        Me.lblMouseCompareTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseCompareTitle.Location = New System.Drawing.Point(16, 56)
        Me.lblMouseCompareTitle.Name = "lblMouseCompareTitle"
        Me.lblMouseCompareTitle.Size = New System.Drawing.Size(56, 23)
        Me.lblMouseCompareTitle.TabIndex = 14
        Me.lblMouseCompareTitle.Text = "Compare:"
        Me.lblMouseCompareTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMouseCompareTitle.Visible = False
        '
        'lblMouseBaseTitle
        '
        Me.lblMouseBaseTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseBaseTitle.Location = New System.Drawing.Point(16, 32)
        Me.lblMouseBaseTitle.Name = "lblMouseBaseTitle"
        Me.lblMouseBaseTitle.Size = New System.Drawing.Size(56, 23)
        Me.lblMouseBaseTitle.TabIndex = 13
        Me.lblMouseBaseTitle.Text = "Base:"
        Me.lblMouseBaseTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMouseBaseTitle.Visible = False
        '
        'lblMouseCompareTemp
        '
        Me.lblMouseCompareTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseCompareTemp.Location = New System.Drawing.Point(256, 56)
        Me.lblMouseCompareTemp.Name = "lblMouseCompareTemp"
        Me.lblMouseCompareTemp.TabIndex = 9
        Me.lblMouseCompareTemp.Text = "CompareTemp"
        Me.lblMouseCompareTemp.Visible = False
        '
        'lblMouseComparemAh_HP
        '
        Me.lblMouseComparemAh_HP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseComparemAh_HP.Location = New System.Drawing.Point(464, 56)
        Me.lblMouseComparemAh_HP.Name = "lblMouseComparemAh_HP"
        Me.lblMouseComparemAh_HP.TabIndex = 11
        Me.lblMouseComparemAh_HP.Text = "ComparemAh_HP"
        Me.lblMouseComparemAh_HP.Visible = False
        '
        'lblMouseBaseVolts
        '
        Me.lblMouseBaseVolts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseBaseVolts.Location = New System.Drawing.Point(72, 32)
        Me.lblMouseBaseVolts.Name = "lblMouseBaseVolts"
        Me.lblMouseBaseVolts.Size = New System.Drawing.Size(75, 23)
        Me.lblMouseBaseVolts.TabIndex = 2
        Me.lblMouseBaseVolts.Text = "BaseVolts"
        Me.lblMouseBaseVolts.Visible = False
        '
        'lblMouseBaseAmps
        '
        Me.lblMouseBaseAmps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseBaseAmps.Location = New System.Drawing.Point(160, 32)
        Me.lblMouseBaseAmps.Name = "lblMouseBaseAmps"
        Me.lblMouseBaseAmps.TabIndex = 3
        Me.lblMouseBaseAmps.Text = "BaseAmps"
        Me.lblMouseBaseAmps.Visible = False
        '
        'lblMouseBaseTemp
        '
        Me.lblMouseBaseTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseBaseTemp.Location = New System.Drawing.Point(256, 32)
        Me.lblMouseBaseTemp.Name = "lblMouseBaseTemp"
        Me.lblMouseBaseTemp.TabIndex = 4
        Me.lblMouseBaseTemp.Text = "BaseTemp"
        Me.lblMouseBaseTemp.Visible = False
        '
        'lblMouseBaseInput_Watts
        '
        Me.lblMouseBaseInput_Watts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseBaseInput_Watts.Location = New System.Drawing.Point(360, 32)
        Me.lblMouseBaseInput_Watts.Name = "lblMouseBaseInput_Watts"
        Me.lblMouseBaseInput_Watts.TabIndex = 5
        Me.lblMouseBaseInput_Watts.Text = "BaseInput_Watts"
        Me.lblMouseBaseInput_Watts.Visible = False
        '
        'lblMouseBasemAh_HP
        '
        Me.lblMouseBasemAh_HP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseBasemAh_HP.Location = New System.Drawing.Point(464, 32)
        Me.lblMouseBasemAh_HP.Name = "lblMouseBasemAh_HP"
        Me.lblMouseBasemAh_HP.TabIndex = 6
        Me.lblMouseBasemAh_HP.Text = "BasemAh_HP"
        Me.lblMouseBasemAh_HP.Visible = False
        '
        'lblMouseCompareVolts
        '
        Me.lblMouseCompareVolts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseCompareVolts.Location = New System.Drawing.Point(72, 56)
        Me.lblMouseCompareVolts.Name = "lblMouseCompareVolts"
        Me.lblMouseCompareVolts.Size = New System.Drawing.Size(75, 23)
        Me.lblMouseCompareVolts.TabIndex = 7
        Me.lblMouseCompareVolts.Text = "CompareVolts"
        Me.lblMouseCompareVolts.Visible = False
        '
        'lblMouseCompareAmps
        '
        Me.lblMouseCompareAmps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseCompareAmps.Location = New System.Drawing.Point(160, 56)
        Me.lblMouseCompareAmps.Name = "lblMouseCompareAmps"
        Me.lblMouseCompareAmps.TabIndex = 8
        Me.lblMouseCompareAmps.Text = "CompareAmps"
        Me.lblMouseCompareAmps.Visible = False
        '
        'lblMouseComparemAhr
        '
        Me.lblMouseComparemAhr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseComparemAhr.Location = New System.Drawing.Point(576, 56)
        Me.lblMouseComparemAhr.Name = "lblMouseComparemAhr"
        Me.lblMouseComparemAhr.TabIndex = 16
        Me.lblMouseComparemAhr.Text = "lblMouseComparemAhr"
        Me.lblMouseComparemAhr.Visible = False
        '
        'lblMouseTitle
        '
        Me.lblMouseTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMouseTitle.Location = New System.Drawing.Point(184, 8)
        Me.lblMouseTitle.Name = "lblMouseTitle"
        Me.lblMouseTitle.Size = New System.Drawing.Size(304, 23)
        Me.lblMouseTitle.TabIndex = 12
        Me.lblMouseTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMouseTitle.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrintPreview, Me.mnuPrint, Me.mnuExit})
        Me.mnuFile.Text = "File"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Index = 0
        Me.mnuPrintPreview.Text = "Print Preview"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 1
        Me.mnuPrint.Text = "Print"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 2
        Me.mnuExit.Text = "Exit"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 1
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me.mnuAboutNorteZa})
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Index = 0
        Me.mnuHelpContents.Text = "Help Contents"
        '
        'mnuAboutNorteZa
        '
        Me.mnuAboutNorteZa.Index = 1
        Me.mnuAboutNorteZa.Text = "About NorteZa"
        '
        'tmrDemoCapture
        '
        Me.tmrDemoCapture.Interval = 7000
        '
        'tmrReadTimeout
        '
        Me.tmrReadTimeout.Interval = 3000
        '
        'tmrCheckPortsOnLoad
        '
        Me.tmrCheckPortsOnLoad.Interval = 1000
        '
        'tmrReadCommPort
        '
        Me.tmrReadCommPort.Interval = 20
        '
        'tmrCaptureTimeout
        '
        Me.tmrCaptureTimeout.Interval = 10000
        '
        'tmrProcessCaptureData
        '
        Me.tmrProcessCaptureData.Interval = 1000
        '
        'PrintXtremaDialog
        '
        Me.PrintXtremaDialog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintXtremaDialog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintXtremaDialog.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintXtremaDialog.Enabled = True
        Me.PrintXtremaDialog.Icon = CType(resources.GetObject("PrintXtremaDialog.Icon"), System.Drawing.Icon)
        Me.PrintXtremaDialog.Location = New System.Drawing.Point(127, 17)
        Me.PrintXtremaDialog.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintXtremaDialog.Name = "PrintXtremaDialog"
        Me.PrintXtremaDialog.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintXtremaDialog.Visible = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(872, 573)
        Me.Controls.Add(Me.TabControlMain)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "NorteZa"
        Me.TabControlMain.ResumeLayout(False)
        Me.tabWelcome.ResumeLayout(False)
        Me.pnlWelcome.ResumeLayout(False)
        Me.tabUpdate.ResumeLayout(False)
        Me.pnlConfigPorts.ResumeLayout(False)
        Me.tabCapture.ResumeLayout(False)
        Me.pnlCaptureConfig.ResumeLayout(False)
        Me.pnlCaptureInstant.ResumeLayout(False)
        Me.tabAnalyze.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnalyzeConfigBase.ResumeLayout(False)
        Me.pnlAnalyzeConfigCompare.ResumeLayout(False)
        Me.pnlAnalyzeGraph.ResumeLayout(False)
        Me.pnlAnalyzeGraphMouseClick.ResumeLayout(False)
        Me.pnlAnalyzeBoxOuter.ResumeLayout(False)
        Me.pnlAnalyzeBoxInner.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
