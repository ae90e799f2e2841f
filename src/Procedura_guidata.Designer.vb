Partial Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinguaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControllaAggiornamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New QuareNor.DratefenTabControl()
        Me.TabPage35 = New QuareNor.DratefenTabPage()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label_versione = New System.Windows.Forms.Label()
        Me.TabPage30 = New QuareNor.DratefenTabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnRicercaAut = New System.Windows.Forms.Button()
        Me.btnRicercaMan = New System.Windows.Forms.Button()
        Me.btnOffline = New System.Windows.Forms.Button()
        Me.TabPage31 = New QuareNor.DratefenTabPage()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.pBarRicercaAut = New System.Windows.Forms.ProgressBar()
        Me.btnStopRicAut = New System.Windows.Forms.Button()
        Me.TabPage2 = New QuareNor.DratefenTabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBoxMode = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.ComboBoxMeasureUnit = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.SenseRatio = New System.Windows.Forms.NumericUpDown()
        Me.DratefenGroupBoxCellFullScale = New QuareNor.DratefenGroupBox()
        Me.CellFullScale = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxUnitCellFullScale = New System.Windows.Forms.TextBox()
        Me.GroupBoxKnownWeight = New QuareNor.DratefenGroupBox()
        Me.KnownWeight = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxKnonWeight = New System.Windows.Forms.TextBox()
        Me.GroupBoxADCPolarity = New QuareNor.DratefenGroupBox()
        Me.ComboBoxADCPolarity = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New QuareNor.DratefenTabPage()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.ComboBoxADCSpeed = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SampleNr = New System.Windows.Forms.NumericUpDown()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.ComboBoxHysteresis = New System.Windows.Forms.ComboBox()
        Me.DratefenGroupBoxResolution = New QuareNor.DratefenGroupBox()
        Me.NumericUpDownResolution = New System.Windows.Forms.NumericUpDown()
        Me.TabPage4 = New QuareNor.DratefenTabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBoxInOutSelect = New System.Windows.Forms.ComboBox()
        Me.GroupBoxDigOutConf = New QuareNor.DratefenGroupBox()
        Me.ComboBoxOutMode = New System.Windows.Forms.ComboBox()
        Me.GroupBoxNCNO = New QuareNor.DratefenGroupBox()
        Me.ComboBoxNoNcOut = New System.Windows.Forms.ComboBox()
        Me.GroupBoxThreshold = New QuareNor.DratefenGroupBox()
        Me.Threshold = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxThreshold = New System.Windows.Forms.TextBox()
        Me.TabPage8 = New QuareNor.DratefenTabPage()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.PictureBoxDip1Completed = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip2Completed = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip3Completed = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip4Completed = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip5Completed = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip6Completed = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip7Completed = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip8Completed = New System.Windows.Forms.PictureBox()
        Me.LabelDIP1 = New System.Windows.Forms.Label()
        Me.LabelDIP2 = New System.Windows.Forms.Label()
        Me.LabelDIP3 = New System.Windows.Forms.Label()
        Me.LabelDIP4 = New System.Windows.Forms.Label()
        Me.LabelDIP5 = New System.Windows.Forms.Label()
        Me.LabelDIP6 = New System.Windows.Forms.Label()
        Me.LabelDIP7 = New System.Windows.Forms.Label()
        Me.LabelDIP8 = New System.Windows.Forms.Label()
        Me.LabelBaud = New System.Windows.Forms.Label()
        Me.LabelAddr = New System.Windows.Forms.Label()
        Me.btnSaveCfgFile = New System.Windows.Forms.Button()
        Me.Btn_InviaCfg = New System.Windows.Forms.Button()
        Me.ButtonSendConfigurationAndCell = New System.Windows.Forms.Button()
        Me.ButtonTornaMenuCfg = New System.Windows.Forms.Button()
        Me.pBar1 = New System.Windows.Forms.ProgressBar()
        Me.TabPage27 = New QuareNor.DratefenTabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnNuovaCfg = New System.Windows.Forms.Button()
        Me.btnModCfg = New System.Windows.Forms.Button()
        Me.btnTestCfg = New System.Windows.Forms.Button()
        Me.btnSendMultipleStrum = New System.Windows.Forms.Button()
        Me.TabPage28 = New QuareNor.DratefenTabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.btnLoadStrum = New System.Windows.Forms.Button()
        Me.pBar2 = New System.Windows.Forms.ProgressBar()
        Me.TabPage29 = New QuareNor.DratefenTabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSendStrum = New System.Windows.Forms.Button()
        Me.btnChangeCfg = New System.Windows.Forms.Button()
        Me.pBar3 = New System.Windows.Forms.ProgressBar()
        Me.TabPage33 = New QuareNor.DratefenTabPage()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TextBoxADCVAL = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TextBoxInteger = New System.Windows.Forms.TextBox()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.TextBoxNETWeight = New System.Windows.Forms.TextBox()
        Me.Label196 = New System.Windows.Forms.Label()
        Me.TextBoxADCPolarity = New System.Windows.Forms.TextBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.TextBoxFPConfig = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TextBoxRatioVal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxRatioFrom = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxFuncMode = New System.Windows.Forms.TextBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.TextBoxAnalogOut = New System.Windows.Forms.TextBox()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.TextBoxDigitalInOut = New System.Windows.Forms.TextBox()
        Me.PictureBoxStable = New System.Windows.Forms.PictureBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.PictureBoxNegative = New System.Windows.Forms.PictureBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.PictureBoxOverweight = New System.Windows.Forms.PictureBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.PictureBoxThreshold = New System.Windows.Forms.PictureBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.NumericUpDownKnownWeight = New System.Windows.Forms.NumericUpDown()
        Me.ButtonSetKnown = New System.Windows.Forms.Button()
        Me.ButtonGetTareRAM = New System.Windows.Forms.Button()
        Me.ButtonCellCalibration = New System.Windows.Forms.Button()
        Me.pBarReading = New System.Windows.Forms.ProgressBar()
        Me.TabPage1 = New QuareNor.DratefenTabPage()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.cmbModbusCom = New System.Windows.Forms.ComboBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.cmbModbusBaud = New System.Windows.Forms.ComboBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.cmbModbusParity = New System.Windows.Forms.ComboBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.numModbusAddr = New System.Windows.Forms.NumericUpDown()
        Me.TabPage7 = New QuareNor.DratefenTabPage()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.cmbMBon = New System.Windows.Forms.ComboBox()
        Me.DratefenGroupBoxProtocol = New QuareNor.DratefenGroupBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.NumericUpDownModbusNewAddr = New System.Windows.Forms.NumericUpDown()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.ComboBoxNewBaud = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.ComboBoxNewParity = New System.Windows.Forms.ComboBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.NumericUpDownDelay = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.DWeight = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxDPeso = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.DTime = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxFPConfig = New System.Windows.Forms.ComboBox()
        Me.TabPage5 = New QuareNor.DratefenTabPage()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.TextBoxADCVALWithout = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TextBoxNetWithout = New System.Windows.Forms.TextBox()
        Me.ProgressBarWithout = New System.Windows.Forms.ProgressBar()
        Me.ButtonGetTareFLASHUNKNOWN = New System.Windows.Forms.Button()
        Me.ButtonEndCalWithout = New System.Windows.Forms.Button()
        Me.TabPage6 = New QuareNor.DratefenTabPage()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TextBoxADCVALWith = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TextBoxNETWEIGHTwith = New System.Windows.Forms.TextBox()
        Me.ProgressBarWith = New System.Windows.Forms.ProgressBar()
        Me.ButtonGetTareKnown = New System.Windows.Forms.Button()
        Me.ButtonGetKnown = New System.Windows.Forms.Button()
        Me.ButtonEndCalWith = New System.Windows.Forms.Button()
        Me.TabPage10 = New QuareNor.DratefenTabPage()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.PictureBoxDip1 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip2 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip3 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip4 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip5 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip6 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip7 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDip8 = New System.Windows.Forms.PictureBox()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.TabPage9 = New QuareNor.DratefenTabPage()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.ComboBoxOutType = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.MaxOutWeight = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxUnitMeasOut100 = New System.Windows.Forms.TextBox()
        Me.TextBox100Out = New System.Windows.Forms.TextBox()
        Me.TextBoxUnitMis100Out = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.MinOutWeight = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxUnitMeasOut0 = New System.Windows.Forms.TextBox()
        Me.TextBox0Out = New System.Windows.Forms.TextBox()
        Me.TextBoxUnitMis0Out = New System.Windows.Forms.TextBox()
        Me.TabPage26 = New QuareNor.DratefenTabPage()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.numAddrSendMult = New System.Windows.Forms.NumericUpDown()
        Me.btn_sendClone = New System.Windows.Forms.Button()
        Me.pBarMult = New System.Windows.Forms.ProgressBar()
        Me.btnIndietro = New System.Windows.Forms.Button()
        Me.btnAvanti = New System.Windows.Forms.Button()
        Me.ButtonHome = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.txtStato = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage35.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        Me.TabPage31.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.SenseRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DratefenGroupBoxCellFullScale.SuspendLayout()
        CType(Me.CellFullScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxKnownWeight.SuspendLayout()
        CType(Me.KnownWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxADCPolarity.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.SampleNr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DratefenGroupBoxResolution.SuspendLayout()
        CType(Me.NumericUpDownResolution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBoxDigOutConf.SuspendLayout()
        Me.GroupBoxNCNO.SuspendLayout()
        Me.GroupBoxThreshold.SuspendLayout()
        CType(Me.Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.PictureBoxDip1Completed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip2Completed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip3Completed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip4Completed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip5Completed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip6Completed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip7Completed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip8Completed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage27.SuspendLayout()
        Me.TabPage28.SuspendLayout()
        Me.TabPage29.SuspendLayout()
        Me.TabPage33.SuspendLayout()
        CType(Me.PictureBoxStable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxNegative, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxOverweight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownKnownWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.numModbusAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.DratefenGroupBoxProtocol.SuspendLayout()
        CType(Me.NumericUpDownModbusNewAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        CType(Me.PictureBoxDip1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDip8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.MaxOutWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MinOutWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage26.SuspendLayout()
        CType(Me.numAddrSendMult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(640, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.LinguaToolStripMenuItem, Me.ControllaAggiornamentoToolStripMenuItem, Me.HelpToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Text = "File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Working folder..."
        '
        'LinguaToolStripMenuItem
        '
        Me.LinguaToolStripMenuItem.Name = "LinguaToolStripMenuItem"
        Me.LinguaToolStripMenuItem.Text = "Language..."
        '
        'ControllaAggiornamentoToolStripMenuItem
        '
        Me.ControllaAggiornamentoToolStripMenuItem.Name = "ControllaAggiornamentoToolStripMenuItem"
        Me.ControllaAggiornamentoToolStripMenuItem.Text = "Check for updates"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage35)
        Me.TabControl1.Controls.Add(Me.TabPage30)
        Me.TabControl1.Controls.Add(Me.TabPage31)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage27)
        Me.TabControl1.Controls.Add(Me.TabPage28)
        Me.TabControl1.Controls.Add(Me.TabPage29)
        Me.TabControl1.Controls.Add(Me.TabPage33)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage26)
        Me.TabControl1.Location = New System.Drawing.Point(12, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(616, 410)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage35
        '
        Me.TabPage35.Controls.Add(Me.Label123)
        Me.TabPage35.Controls.Add(Me.Label_versione)
        Me.TabPage35.Location = New System.Drawing.Point(4, 22)
        Me.TabPage35.Name = "TabPage35"
        Me.TabPage35.Size = New System.Drawing.Size(608, 384)
        Me.TabPage35.TabIndex = 0
        '
        'Label123
        '
        Me.Label123.Location = New System.Drawing.Point(20, 54)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(560, 20)
        Me.Label123.TabIndex = 0
        Me.Label123.Text = "Setup wizard for the load cell weighing transmitter"
        '
        'Label_versione
        '
        Me.Label_versione.Location = New System.Drawing.Point(20, 88)
        Me.Label_versione.Name = "Label_versione"
        Me.Label_versione.Size = New System.Drawing.Size(200, 20)
        Me.Label_versione.TabIndex = 1
        Me.Label_versione.Text = "VER"
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me.Label13)
        Me.TabPage30.Controls.Add(Me.btnRicercaAut)
        Me.TabPage30.Controls.Add(Me.btnRicercaMan)
        Me.TabPage30.Controls.Add(Me.btnOffline)
        Me.TabPage30.Location = New System.Drawing.Point(4, 22)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Size = New System.Drawing.Size(608, 384)
        Me.TabPage30.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(20, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(400, 20)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Connect the instrument:"
        '
        'btnRicercaAut
        '
        Me.btnRicercaAut.Location = New System.Drawing.Point(20, 54)
        Me.btnRicercaAut.Name = "btnRicercaAut"
        Me.btnRicercaAut.Size = New System.Drawing.Size(200, 30)
        Me.btnRicercaAut.TabIndex = 1
        Me.btnRicercaAut.Text = "Automatic search"
        '
        'btnRicercaMan
        '
        Me.btnRicercaMan.Location = New System.Drawing.Point(20, 94)
        Me.btnRicercaMan.Name = "btnRicercaMan"
        Me.btnRicercaMan.Size = New System.Drawing.Size(200, 30)
        Me.btnRicercaMan.TabIndex = 2
        Me.btnRicercaMan.Text = "Manual connection"
        '
        'btnOffline
        '
        Me.btnOffline.Location = New System.Drawing.Point(20, 134)
        Me.btnOffline.Name = "btnOffline"
        Me.btnOffline.Size = New System.Drawing.Size(200, 30)
        Me.btnOffline.TabIndex = 3
        Me.btnOffline.Text = "Work offline"
        '
        'TabPage31
        '
        Me.TabPage31.Controls.Add(Me.Label106)
        Me.TabPage31.Controls.Add(Me.pBarRicercaAut)
        Me.TabPage31.Controls.Add(Me.btnStopRicAut)
        Me.TabPage31.Location = New System.Drawing.Point(4, 22)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Size = New System.Drawing.Size(608, 384)
        Me.TabPage31.TabIndex = 2
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(20, 20)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(560, 20)
        Me.Label106.TabIndex = 0
        Me.Label106.Text = "Searching the serial ports for the instrument..."
        '
        'pBarRicercaAut
        '
        Me.pBarRicercaAut.Location = New System.Drawing.Point(20, 54)
        Me.pBarRicercaAut.Name = "pBarRicercaAut"
        Me.pBarRicercaAut.Size = New System.Drawing.Size(560, 20)
        Me.pBarRicercaAut.TabIndex = 1
        '
        'btnStopRicAut
        '
        Me.btnStopRicAut.Location = New System.Drawing.Point(20, 88)
        Me.btnStopRicAut.Name = "btnStopRicAut"
        Me.btnStopRicAut.Size = New System.Drawing.Size(200, 30)
        Me.btnStopRicAut.TabIndex = 2
        Me.btnStopRicAut.Text = "Stop"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.ComboBoxMode)
        Me.TabPage2.Controls.Add(Me.Label65)
        Me.TabPage2.Controls.Add(Me.ComboBoxMeasureUnit)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.SenseRatio)
        Me.TabPage2.Controls.Add(Me.DratefenGroupBoxCellFullScale)
        Me.TabPage2.Controls.Add(Me.GroupBoxKnownWeight)
        Me.TabPage2.Controls.Add(Me.GroupBoxADCPolarity)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(608, 384)
        Me.TabPage2.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(20, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(210, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Functioning mode"
        '
        'ComboBoxMode
        '
        Me.ComboBoxMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMode.Items.AddRange(New Object() {"Cell full scale (no known weight)", "Known weight"})
        Me.ComboBoxMode.Location = New System.Drawing.Point(240, 20)
        Me.ComboBoxMode.Name = "ComboBoxMode"
        Me.ComboBoxMode.Size = New System.Drawing.Size(300, 21)
        Me.ComboBoxMode.TabIndex = 1
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(20, 54)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(210, 20)
        Me.Label65.TabIndex = 2
        Me.Label65.Text = "Measure unit"
        '
        'ComboBoxMeasureUnit
        '
        Me.ComboBoxMeasureUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMeasureUnit.Items.AddRange(New Object() {"g", "kg", "t", "lb", "oz", "N", "-"})
        Me.ComboBoxMeasureUnit.Location = New System.Drawing.Point(240, 54)
        Me.ComboBoxMeasureUnit.Name = "ComboBoxMeasureUnit"
        Me.ComboBoxMeasureUnit.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxMeasureUnit.TabIndex = 3
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(20, 88)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(210, 20)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "Sense ratio (mV/V)"
        '
        'SenseRatio
        '
        Me.SenseRatio.DecimalPlaces = 4
        Me.SenseRatio.Location = New System.Drawing.Point(240, 88)
        Me.SenseRatio.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.SenseRatio.Name = "SenseRatio"
        Me.SenseRatio.Size = New System.Drawing.Size(120, 20)
        Me.SenseRatio.TabIndex = 5
        '
        'DratefenGroupBoxCellFullScale
        '
        Me.DratefenGroupBoxCellFullScale.Controls.Add(Me.CellFullScale)
        Me.DratefenGroupBoxCellFullScale.Controls.Add(Me.TextBoxUnitCellFullScale)
        Me.DratefenGroupBoxCellFullScale.Location = New System.Drawing.Point(20, 122)
        Me.DratefenGroupBoxCellFullScale.Name = "DratefenGroupBoxCellFullScale"
        Me.DratefenGroupBoxCellFullScale.Size = New System.Drawing.Size(560, 52)
        Me.DratefenGroupBoxCellFullScale.TabIndex = 6
        Me.DratefenGroupBoxCellFullScale.Text = "Cell full scale"
        '
        'CellFullScale
        '
        Me.CellFullScale.DecimalPlaces = 2
        Me.CellFullScale.Location = New System.Drawing.Point(220, 20)
        Me.CellFullScale.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.CellFullScale.Name = "CellFullScale"
        Me.CellFullScale.Size = New System.Drawing.Size(120, 20)
        Me.CellFullScale.TabIndex = 0
        '
        'TextBoxUnitCellFullScale
        '
        Me.TextBoxUnitCellFullScale.Location = New System.Drawing.Point(350, 20)
        Me.TextBoxUnitCellFullScale.Name = "TextBoxUnitCellFullScale"
        Me.TextBoxUnitCellFullScale.ReadOnly = True
        Me.TextBoxUnitCellFullScale.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxUnitCellFullScale.TabIndex = 1
        '
        'GroupBoxKnownWeight
        '
        Me.GroupBoxKnownWeight.Controls.Add(Me.KnownWeight)
        Me.GroupBoxKnownWeight.Controls.Add(Me.TextBoxKnonWeight)
        Me.GroupBoxKnownWeight.Location = New System.Drawing.Point(20, 182)
        Me.GroupBoxKnownWeight.Name = "GroupBoxKnownWeight"
        Me.GroupBoxKnownWeight.Size = New System.Drawing.Size(560, 52)
        Me.GroupBoxKnownWeight.TabIndex = 7
        Me.GroupBoxKnownWeight.Text = "Known weight"
        '
        'KnownWeight
        '
        Me.KnownWeight.DecimalPlaces = 2
        Me.KnownWeight.Location = New System.Drawing.Point(220, 20)
        Me.KnownWeight.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.KnownWeight.Name = "KnownWeight"
        Me.KnownWeight.Size = New System.Drawing.Size(120, 20)
        Me.KnownWeight.TabIndex = 0
        '
        'TextBoxKnonWeight
        '
        Me.TextBoxKnonWeight.Location = New System.Drawing.Point(350, 20)
        Me.TextBoxKnonWeight.Name = "TextBoxKnonWeight"
        Me.TextBoxKnonWeight.ReadOnly = True
        Me.TextBoxKnonWeight.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxKnonWeight.TabIndex = 1
        '
        'GroupBoxADCPolarity
        '
        Me.GroupBoxADCPolarity.Controls.Add(Me.ComboBoxADCPolarity)
        Me.GroupBoxADCPolarity.Location = New System.Drawing.Point(20, 242)
        Me.GroupBoxADCPolarity.Name = "GroupBoxADCPolarity"
        Me.GroupBoxADCPolarity.Size = New System.Drawing.Size(560, 52)
        Me.GroupBoxADCPolarity.TabIndex = 8
        Me.GroupBoxADCPolarity.Text = "ADC polarity"
        '
        'ComboBoxADCPolarity
        '
        Me.ComboBoxADCPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxADCPolarity.Items.AddRange(New Object() {"Bipolar", "Unipolar"})
        Me.ComboBoxADCPolarity.Location = New System.Drawing.Point(220, 20)
        Me.ComboBoxADCPolarity.Name = "ComboBoxADCPolarity"
        Me.ComboBoxADCPolarity.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxADCPolarity.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label57)
        Me.TabPage3.Controls.Add(Me.ComboBoxADCSpeed)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.SampleNr)
        Me.TabPage3.Controls.Add(Me.Label59)
        Me.TabPage3.Controls.Add(Me.ComboBoxHysteresis)
        Me.TabPage3.Controls.Add(Me.DratefenGroupBoxResolution)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(608, 384)
        Me.TabPage3.TabIndex = 4
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(20, 20)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(210, 20)
        Me.Label57.TabIndex = 0
        Me.Label57.Text = "ADC speed"
        '
        'ComboBoxADCSpeed
        '
        Me.ComboBoxADCSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxADCSpeed.Items.AddRange(New Object() {"Speed 1 (code 27)", "Speed 2 (code 55)", "Speed 3 (code 82)", "Speed 4 (code 109)", "Speed 5 (code 155)", "Speed 6 (code 183)", "Speed 7 (code 210)", "Speed 8 (code 237)"})
        Me.ComboBoxADCSpeed.Location = New System.Drawing.Point(240, 20)
        Me.ComboBoxADCSpeed.Name = "ComboBoxADCSpeed"
        Me.ComboBoxADCSpeed.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxADCSpeed.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(20, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(210, 20)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Samples number"
        '
        'SampleNr
        '
        Me.SampleNr.Location = New System.Drawing.Point(240, 54)
        Me.SampleNr.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.SampleNr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SampleNr.Name = "SampleNr"
        Me.SampleNr.Size = New System.Drawing.Size(120, 20)
        Me.SampleNr.TabIndex = 3
        Me.SampleNr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(20, 88)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(210, 20)
        Me.Label59.TabIndex = 4
        Me.Label59.Text = "Resolution"
        '
        'ComboBoxHysteresis
        '
        Me.ComboBoxHysteresis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHysteresis.Items.AddRange(New Object() {"Maximum resolution", "Set resolution"})
        Me.ComboBoxHysteresis.Location = New System.Drawing.Point(240, 88)
        Me.ComboBoxHysteresis.Name = "ComboBoxHysteresis"
        Me.ComboBoxHysteresis.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxHysteresis.TabIndex = 5
        '
        'DratefenGroupBoxResolution
        '
        Me.DratefenGroupBoxResolution.Controls.Add(Me.NumericUpDownResolution)
        Me.DratefenGroupBoxResolution.Location = New System.Drawing.Point(20, 122)
        Me.DratefenGroupBoxResolution.Name = "DratefenGroupBoxResolution"
        Me.DratefenGroupBoxResolution.Size = New System.Drawing.Size(560, 52)
        Me.DratefenGroupBoxResolution.TabIndex = 6
        Me.DratefenGroupBoxResolution.Text = "Resolution value"
        '
        'NumericUpDownResolution
        '
        Me.NumericUpDownResolution.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDownResolution.Location = New System.Drawing.Point(220, 20)
        Me.NumericUpDownResolution.Maximum = New Decimal(New Integer() {127000, 0, 0, 0})
        Me.NumericUpDownResolution.Name = "NumericUpDownResolution"
        Me.NumericUpDownResolution.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDownResolution.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.ComboBoxInOutSelect)
        Me.TabPage4.Controls.Add(Me.GroupBoxDigOutConf)
        Me.TabPage4.Controls.Add(Me.GroupBoxNCNO)
        Me.TabPage4.Controls.Add(Me.GroupBoxThreshold)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(608, 384)
        Me.TabPage4.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(20, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(210, 20)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Digital input/output"
        '
        'ComboBoxInOutSelect
        '
        Me.ComboBoxInOutSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxInOutSelect.Items.AddRange(New Object() {"Output", "Input"})
        Me.ComboBoxInOutSelect.Location = New System.Drawing.Point(240, 20)
        Me.ComboBoxInOutSelect.Name = "ComboBoxInOutSelect"
        Me.ComboBoxInOutSelect.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxInOutSelect.TabIndex = 1
        '
        'GroupBoxDigOutConf
        '
        Me.GroupBoxDigOutConf.Controls.Add(Me.ComboBoxOutMode)
        Me.GroupBoxDigOutConf.Location = New System.Drawing.Point(20, 54)
        Me.GroupBoxDigOutConf.Name = "GroupBoxDigOutConf"
        Me.GroupBoxDigOutConf.Size = New System.Drawing.Size(560, 52)
        Me.GroupBoxDigOutConf.TabIndex = 2
        Me.GroupBoxDigOutConf.Text = "Digital output mode"
        '
        'ComboBoxOutMode
        '
        Me.ComboBoxOutMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOutMode.Items.AddRange(New Object() {"Stable weight", "Threshold", "Overweight", "Negative weight"})
        Me.ComboBoxOutMode.Location = New System.Drawing.Point(220, 20)
        Me.ComboBoxOutMode.Name = "ComboBoxOutMode"
        Me.ComboBoxOutMode.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxOutMode.TabIndex = 0
        '
        'GroupBoxNCNO
        '
        Me.GroupBoxNCNO.Controls.Add(Me.ComboBoxNoNcOut)
        Me.GroupBoxNCNO.Location = New System.Drawing.Point(20, 114)
        Me.GroupBoxNCNO.Name = "GroupBoxNCNO"
        Me.GroupBoxNCNO.Size = New System.Drawing.Size(560, 52)
        Me.GroupBoxNCNO.TabIndex = 3
        Me.GroupBoxNCNO.Text = "Output contact"
        '
        'ComboBoxNoNcOut
        '
        Me.ComboBoxNoNcOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNoNcOut.Items.AddRange(New Object() {"NO (normally open)", "NC (normally closed)"})
        Me.ComboBoxNoNcOut.Location = New System.Drawing.Point(220, 20)
        Me.ComboBoxNoNcOut.Name = "ComboBoxNoNcOut"
        Me.ComboBoxNoNcOut.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxNoNcOut.TabIndex = 0
        '
        'GroupBoxThreshold
        '
        Me.GroupBoxThreshold.Controls.Add(Me.Threshold)
        Me.GroupBoxThreshold.Controls.Add(Me.TextBoxThreshold)
        Me.GroupBoxThreshold.Location = New System.Drawing.Point(20, 174)
        Me.GroupBoxThreshold.Name = "GroupBoxThreshold"
        Me.GroupBoxThreshold.Size = New System.Drawing.Size(560, 52)
        Me.GroupBoxThreshold.TabIndex = 4
        Me.GroupBoxThreshold.Text = "Threshold"
        '
        'Threshold
        '
        Me.Threshold.DecimalPlaces = 2
        Me.Threshold.Location = New System.Drawing.Point(220, 20)
        Me.Threshold.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.Threshold.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.Threshold.Name = "Threshold"
        Me.Threshold.Size = New System.Drawing.Size(120, 20)
        Me.Threshold.TabIndex = 0
        '
        'TextBoxThreshold
        '
        Me.TextBoxThreshold.Location = New System.Drawing.Point(350, 20)
        Me.TextBoxThreshold.Name = "TextBoxThreshold"
        Me.TextBoxThreshold.ReadOnly = True
        Me.TextBoxThreshold.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxThreshold.TabIndex = 1
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label87)
        Me.TabPage8.Controls.Add(Me.PictureBoxDip1Completed)
        Me.TabPage8.Controls.Add(Me.PictureBoxDip2Completed)
        Me.TabPage8.Controls.Add(Me.PictureBoxDip3Completed)
        Me.TabPage8.Controls.Add(Me.PictureBoxDip4Completed)
        Me.TabPage8.Controls.Add(Me.PictureBoxDip5Completed)
        Me.TabPage8.Controls.Add(Me.PictureBoxDip6Completed)
        Me.TabPage8.Controls.Add(Me.PictureBoxDip7Completed)
        Me.TabPage8.Controls.Add(Me.PictureBoxDip8Completed)
        Me.TabPage8.Controls.Add(Me.LabelDIP1)
        Me.TabPage8.Controls.Add(Me.LabelDIP2)
        Me.TabPage8.Controls.Add(Me.LabelDIP3)
        Me.TabPage8.Controls.Add(Me.LabelDIP4)
        Me.TabPage8.Controls.Add(Me.LabelDIP5)
        Me.TabPage8.Controls.Add(Me.LabelDIP6)
        Me.TabPage8.Controls.Add(Me.LabelDIP7)
        Me.TabPage8.Controls.Add(Me.LabelDIP8)
        Me.TabPage8.Controls.Add(Me.LabelBaud)
        Me.TabPage8.Controls.Add(Me.LabelAddr)
        Me.TabPage8.Controls.Add(Me.btnSaveCfgFile)
        Me.TabPage8.Controls.Add(Me.Btn_InviaCfg)
        Me.TabPage8.Controls.Add(Me.ButtonSendConfigurationAndCell)
        Me.TabPage8.Controls.Add(Me.ButtonTornaMenuCfg)
        Me.TabPage8.Controls.Add(Me.pBar1)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(608, 384)
        Me.TabPage8.TabIndex = 6
        '
        'Label87
        '
        Me.Label87.Location = New System.Drawing.Point(20, 20)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(560, 20)
        Me.Label87.TabIndex = 0
        Me.Label87.Text = "The configuration is ready. DIP switches of the instrument:"
        '
        'PictureBoxDip1Completed
        '
        Me.PictureBoxDip1Completed.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip1Completed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip1Completed.Location = New System.Drawing.Point(20, 54)
        Me.PictureBoxDip1Completed.Name = "PictureBoxDip1Completed"
        Me.PictureBoxDip1Completed.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip1Completed.TabIndex = 1
        '
        'PictureBoxDip2Completed
        '
        Me.PictureBoxDip2Completed.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip2Completed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip2Completed.Location = New System.Drawing.Point(70, 54)
        Me.PictureBoxDip2Completed.Name = "PictureBoxDip2Completed"
        Me.PictureBoxDip2Completed.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip2Completed.TabIndex = 2
        '
        'PictureBoxDip3Completed
        '
        Me.PictureBoxDip3Completed.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip3Completed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip3Completed.Location = New System.Drawing.Point(120, 54)
        Me.PictureBoxDip3Completed.Name = "PictureBoxDip3Completed"
        Me.PictureBoxDip3Completed.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip3Completed.TabIndex = 3
        '
        'PictureBoxDip4Completed
        '
        Me.PictureBoxDip4Completed.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip4Completed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip4Completed.Location = New System.Drawing.Point(170, 54)
        Me.PictureBoxDip4Completed.Name = "PictureBoxDip4Completed"
        Me.PictureBoxDip4Completed.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip4Completed.TabIndex = 4
        '
        'PictureBoxDip5Completed
        '
        Me.PictureBoxDip5Completed.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip5Completed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip5Completed.Location = New System.Drawing.Point(220, 54)
        Me.PictureBoxDip5Completed.Name = "PictureBoxDip5Completed"
        Me.PictureBoxDip5Completed.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip5Completed.TabIndex = 5
        '
        'PictureBoxDip6Completed
        '
        Me.PictureBoxDip6Completed.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip6Completed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip6Completed.Location = New System.Drawing.Point(270, 54)
        Me.PictureBoxDip6Completed.Name = "PictureBoxDip6Completed"
        Me.PictureBoxDip6Completed.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip6Completed.TabIndex = 6
        '
        'PictureBoxDip7Completed
        '
        Me.PictureBoxDip7Completed.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip7Completed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip7Completed.Location = New System.Drawing.Point(320, 54)
        Me.PictureBoxDip7Completed.Name = "PictureBoxDip7Completed"
        Me.PictureBoxDip7Completed.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip7Completed.TabIndex = 7
        '
        'PictureBoxDip8Completed
        '
        Me.PictureBoxDip8Completed.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip8Completed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip8Completed.Location = New System.Drawing.Point(370, 54)
        Me.PictureBoxDip8Completed.Name = "PictureBoxDip8Completed"
        Me.PictureBoxDip8Completed.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip8Completed.TabIndex = 8
        '
        'LabelDIP1
        '
        Me.LabelDIP1.Location = New System.Drawing.Point(28, 108)
        Me.LabelDIP1.Name = "LabelDIP1"
        Me.LabelDIP1.Size = New System.Drawing.Size(20, 20)
        Me.LabelDIP1.TabIndex = 9
        Me.LabelDIP1.Text = "1"
        '
        'LabelDIP2
        '
        Me.LabelDIP2.Location = New System.Drawing.Point(78, 108)
        Me.LabelDIP2.Name = "LabelDIP2"
        Me.LabelDIP2.Size = New System.Drawing.Size(20, 20)
        Me.LabelDIP2.TabIndex = 10
        Me.LabelDIP2.Text = "2"
        '
        'LabelDIP3
        '
        Me.LabelDIP3.Location = New System.Drawing.Point(128, 108)
        Me.LabelDIP3.Name = "LabelDIP3"
        Me.LabelDIP3.Size = New System.Drawing.Size(20, 20)
        Me.LabelDIP3.TabIndex = 11
        Me.LabelDIP3.Text = "3"
        '
        'LabelDIP4
        '
        Me.LabelDIP4.Location = New System.Drawing.Point(178, 108)
        Me.LabelDIP4.Name = "LabelDIP4"
        Me.LabelDIP4.Size = New System.Drawing.Size(20, 20)
        Me.LabelDIP4.TabIndex = 12
        Me.LabelDIP4.Text = "4"
        '
        'LabelDIP5
        '
        Me.LabelDIP5.Location = New System.Drawing.Point(228, 108)
        Me.LabelDIP5.Name = "LabelDIP5"
        Me.LabelDIP5.Size = New System.Drawing.Size(20, 20)
        Me.LabelDIP5.TabIndex = 13
        Me.LabelDIP5.Text = "5"
        '
        'LabelDIP6
        '
        Me.LabelDIP6.Location = New System.Drawing.Point(278, 108)
        Me.LabelDIP6.Name = "LabelDIP6"
        Me.LabelDIP6.Size = New System.Drawing.Size(20, 20)
        Me.LabelDIP6.TabIndex = 14
        Me.LabelDIP6.Text = "6"
        '
        'LabelDIP7
        '
        Me.LabelDIP7.Location = New System.Drawing.Point(328, 108)
        Me.LabelDIP7.Name = "LabelDIP7"
        Me.LabelDIP7.Size = New System.Drawing.Size(20, 20)
        Me.LabelDIP7.TabIndex = 15
        Me.LabelDIP7.Text = "7"
        '
        'LabelDIP8
        '
        Me.LabelDIP8.Location = New System.Drawing.Point(378, 108)
        Me.LabelDIP8.Name = "LabelDIP8"
        Me.LabelDIP8.Size = New System.Drawing.Size(20, 20)
        Me.LabelDIP8.TabIndex = 16
        Me.LabelDIP8.Text = "8"
        '
        'LabelBaud
        '
        Me.LabelBaud.Location = New System.Drawing.Point(420, 54)
        Me.LabelBaud.Name = "LabelBaud"
        Me.LabelBaud.Size = New System.Drawing.Size(180, 20)
        Me.LabelBaud.TabIndex = 17
        Me.LabelBaud.Text = "Baud rate: unchanged"
        '
        'LabelAddr
        '
        Me.LabelAddr.Location = New System.Drawing.Point(420, 84)
        Me.LabelAddr.Name = "LabelAddr"
        Me.LabelAddr.Size = New System.Drawing.Size(180, 20)
        Me.LabelAddr.TabIndex = 18
        Me.LabelAddr.Text = "Address: unchanged"
        '
        'btnSaveCfgFile
        '
        Me.btnSaveCfgFile.Location = New System.Drawing.Point(20, 156)
        Me.btnSaveCfgFile.Name = "btnSaveCfgFile"
        Me.btnSaveCfgFile.Size = New System.Drawing.Size(200, 30)
        Me.btnSaveCfgFile.TabIndex = 19
        Me.btnSaveCfgFile.Text = "Save to file"
        '
        'Btn_InviaCfg
        '
        Me.Btn_InviaCfg.Location = New System.Drawing.Point(20, 190)
        Me.Btn_InviaCfg.Name = "Btn_InviaCfg"
        Me.Btn_InviaCfg.Size = New System.Drawing.Size(200, 30)
        Me.Btn_InviaCfg.TabIndex = 20
        Me.Btn_InviaCfg.Text = "Send to the instrument"
        '
        'ButtonSendConfigurationAndCell
        '
        Me.ButtonSendConfigurationAndCell.Location = New System.Drawing.Point(20, 224)
        Me.ButtonSendConfigurationAndCell.Name = "ButtonSendConfigurationAndCell"
        Me.ButtonSendConfigurationAndCell.Size = New System.Drawing.Size(200, 30)
        Me.ButtonSendConfigurationAndCell.TabIndex = 21
        Me.ButtonSendConfigurationAndCell.Text = "Send and calibrate"
        '
        'ButtonTornaMenuCfg
        '
        Me.ButtonTornaMenuCfg.Location = New System.Drawing.Point(20, 258)
        Me.ButtonTornaMenuCfg.Name = "ButtonTornaMenuCfg"
        Me.ButtonTornaMenuCfg.Size = New System.Drawing.Size(200, 30)
        Me.ButtonTornaMenuCfg.TabIndex = 22
        Me.ButtonTornaMenuCfg.Text = "Back to the menu"
        '
        'pBar1
        '
        Me.pBar1.Location = New System.Drawing.Point(20, 298)
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Size = New System.Drawing.Size(560, 20)
        Me.pBar1.TabIndex = 23
        Me.pBar1.Visible = False
        '
        'TabPage27
        '
        Me.TabPage27.Controls.Add(Me.Label3)
        Me.TabPage27.Controls.Add(Me.btnNuovaCfg)
        Me.TabPage27.Controls.Add(Me.btnModCfg)
        Me.TabPage27.Controls.Add(Me.btnTestCfg)
        Me.TabPage27.Controls.Add(Me.btnSendMultipleStrum)
        Me.TabPage27.Location = New System.Drawing.Point(4, 22)
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.Size = New System.Drawing.Size(608, 384)
        Me.TabPage27.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(400, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Choose what to do:"
        '
        'btnNuovaCfg
        '
        Me.btnNuovaCfg.Location = New System.Drawing.Point(20, 54)
        Me.btnNuovaCfg.Name = "btnNuovaCfg"
        Me.btnNuovaCfg.Size = New System.Drawing.Size(260, 30)
        Me.btnNuovaCfg.TabIndex = 1
        Me.btnNuovaCfg.Text = "New configuration"
        '
        'btnModCfg
        '
        Me.btnModCfg.Location = New System.Drawing.Point(20, 88)
        Me.btnModCfg.Name = "btnModCfg"
        Me.btnModCfg.Size = New System.Drawing.Size(260, 30)
        Me.btnModCfg.TabIndex = 2
        Me.btnModCfg.Text = "Modify a configuration"
        '
        'btnTestCfg
        '
        Me.btnTestCfg.Location = New System.Drawing.Point(20, 122)
        Me.btnTestCfg.Name = "btnTestCfg"
        Me.btnTestCfg.Size = New System.Drawing.Size(260, 30)
        Me.btnTestCfg.TabIndex = 3
        Me.btnTestCfg.Text = "Test the instrument"
        '
        'btnSendMultipleStrum
        '
        Me.btnSendMultipleStrum.Location = New System.Drawing.Point(20, 156)
        Me.btnSendMultipleStrum.Name = "btnSendMultipleStrum"
        Me.btnSendMultipleStrum.Size = New System.Drawing.Size(260, 30)
        Me.btnSendMultipleStrum.TabIndex = 4
        Me.btnSendMultipleStrum.Text = "Clone to several instruments"
        '
        'TabPage28
        '
        Me.TabPage28.Controls.Add(Me.Label34)
        Me.TabPage28.Controls.Add(Me.btnLoadFile)
        Me.TabPage28.Controls.Add(Me.btnLoadStrum)
        Me.TabPage28.Controls.Add(Me.pBar2)
        Me.TabPage28.Location = New System.Drawing.Point(4, 22)
        Me.TabPage28.Name = "TabPage28"
        Me.TabPage28.Size = New System.Drawing.Size(608, 384)
        Me.TabPage28.TabIndex = 8
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(20, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(400, 20)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Load the configuration from:"
        '
        'btnLoadFile
        '
        Me.btnLoadFile.Location = New System.Drawing.Point(20, 54)
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.Size = New System.Drawing.Size(200, 30)
        Me.btnLoadFile.TabIndex = 1
        Me.btnLoadFile.Text = "A file"
        '
        'btnLoadStrum
        '
        Me.btnLoadStrum.Location = New System.Drawing.Point(20, 88)
        Me.btnLoadStrum.Name = "btnLoadStrum"
        Me.btnLoadStrum.Size = New System.Drawing.Size(200, 30)
        Me.btnLoadStrum.TabIndex = 2
        Me.btnLoadStrum.Text = "The instrument"
        '
        'pBar2
        '
        Me.pBar2.Location = New System.Drawing.Point(20, 122)
        Me.pBar2.Name = "pBar2"
        Me.pBar2.Size = New System.Drawing.Size(560, 20)
        Me.pBar2.TabIndex = 3
        Me.pBar2.Visible = False
        '
        'TabPage29
        '
        Me.TabPage29.Controls.Add(Me.Label5)
        Me.TabPage29.Controls.Add(Me.btnSendStrum)
        Me.TabPage29.Controls.Add(Me.btnChangeCfg)
        Me.TabPage29.Controls.Add(Me.pBar3)
        Me.TabPage29.Location = New System.Drawing.Point(4, 22)
        Me.TabPage29.Name = "TabPage29"
        Me.TabPage29.Size = New System.Drawing.Size(608, 384)
        Me.TabPage29.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(400, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "The configuration is loaded."
        '
        'btnSendStrum
        '
        Me.btnSendStrum.Location = New System.Drawing.Point(20, 54)
        Me.btnSendStrum.Name = "btnSendStrum"
        Me.btnSendStrum.Size = New System.Drawing.Size(200, 30)
        Me.btnSendStrum.TabIndex = 1
        Me.btnSendStrum.Text = "Send to the instrument"
        '
        'btnChangeCfg
        '
        Me.btnChangeCfg.Location = New System.Drawing.Point(20, 88)
        Me.btnChangeCfg.Name = "btnChangeCfg"
        Me.btnChangeCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnChangeCfg.TabIndex = 2
        Me.btnChangeCfg.Text = "Change the configuration"
        '
        'pBar3
        '
        Me.pBar3.Location = New System.Drawing.Point(20, 122)
        Me.pBar3.Name = "pBar3"
        Me.pBar3.Size = New System.Drawing.Size(560, 20)
        Me.pBar3.TabIndex = 3
        Me.pBar3.Visible = False
        '
        'TabPage33
        '
        Me.TabPage33.Controls.Add(Me.Label61)
        Me.TabPage33.Controls.Add(Me.TextBoxADCVAL)
        Me.TabPage33.Controls.Add(Me.Label80)
        Me.TabPage33.Controls.Add(Me.TextBoxInteger)
        Me.TabPage33.Controls.Add(Me.Label144)
        Me.TabPage33.Controls.Add(Me.TextBoxNETWeight)
        Me.TabPage33.Controls.Add(Me.Label196)
        Me.TabPage33.Controls.Add(Me.TextBoxADCPolarity)
        Me.TabPage33.Controls.Add(Me.Label137)
        Me.TabPage33.Controls.Add(Me.TextBoxFPConfig)
        Me.TabPage33.Controls.Add(Me.Label75)
        Me.TabPage33.Controls.Add(Me.TextBoxRatioVal)
        Me.TabPage33.Controls.Add(Me.Label2)
        Me.TabPage33.Controls.Add(Me.TextBoxRatioFrom)
        Me.TabPage33.Controls.Add(Me.Label4)
        Me.TabPage33.Controls.Add(Me.TextBoxFuncMode)
        Me.TabPage33.Controls.Add(Me.Label113)
        Me.TabPage33.Controls.Add(Me.TextBoxAnalogOut)
        Me.TabPage33.Controls.Add(Me.Label151)
        Me.TabPage33.Controls.Add(Me.TextBoxDigitalInOut)
        Me.TabPage33.Controls.Add(Me.PictureBoxStable)
        Me.TabPage33.Controls.Add(Me.Label81)
        Me.TabPage33.Controls.Add(Me.PictureBoxNegative)
        Me.TabPage33.Controls.Add(Me.Label82)
        Me.TabPage33.Controls.Add(Me.PictureBoxOverweight)
        Me.TabPage33.Controls.Add(Me.Label83)
        Me.TabPage33.Controls.Add(Me.PictureBoxThreshold)
        Me.TabPage33.Controls.Add(Me.Label84)
        Me.TabPage33.Controls.Add(Me.Label68)
        Me.TabPage33.Controls.Add(Me.NumericUpDownKnownWeight)
        Me.TabPage33.Controls.Add(Me.ButtonSetKnown)
        Me.TabPage33.Controls.Add(Me.ButtonGetTareRAM)
        Me.TabPage33.Controls.Add(Me.ButtonCellCalibration)
        Me.TabPage33.Controls.Add(Me.pBarReading)
        Me.TabPage33.Location = New System.Drawing.Point(4, 22)
        Me.TabPage33.Name = "TabPage33"
        Me.TabPage33.Size = New System.Drawing.Size(608, 384)
        Me.TabPage33.TabIndex = 10
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(20, 20)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(140, 20)
        Me.Label61.TabIndex = 0
        Me.Label61.Text = "ADC value"
        '
        'TextBoxADCVAL
        '
        Me.TextBoxADCVAL.Location = New System.Drawing.Point(160, 20)
        Me.TextBoxADCVAL.Name = "TextBoxADCVAL"
        Me.TextBoxADCVAL.ReadOnly = True
        Me.TextBoxADCVAL.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxADCVAL.TabIndex = 1
        '
        'Label80
        '
        Me.Label80.Location = New System.Drawing.Point(20, 54)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(140, 20)
        Me.Label80.TabIndex = 2
        Me.Label80.Text = "Signal (%)"
        '
        'TextBoxInteger
        '
        Me.TextBoxInteger.Location = New System.Drawing.Point(160, 54)
        Me.TextBoxInteger.Name = "TextBoxInteger"
        Me.TextBoxInteger.ReadOnly = True
        Me.TextBoxInteger.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxInteger.TabIndex = 3
        '
        'Label144
        '
        Me.Label144.Location = New System.Drawing.Point(20, 88)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(140, 20)
        Me.Label144.TabIndex = 4
        Me.Label144.Text = "Net weight"
        '
        'TextBoxNETWeight
        '
        Me.TextBoxNETWeight.Location = New System.Drawing.Point(160, 88)
        Me.TextBoxNETWeight.Name = "TextBoxNETWeight"
        Me.TextBoxNETWeight.ReadOnly = True
        Me.TextBoxNETWeight.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxNETWeight.TabIndex = 5
        '
        'Label196
        '
        Me.Label196.Location = New System.Drawing.Point(20, 122)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(140, 20)
        Me.Label196.TabIndex = 6
        Me.Label196.Text = "ADC polarity"
        '
        'TextBoxADCPolarity
        '
        Me.TextBoxADCPolarity.Location = New System.Drawing.Point(160, 122)
        Me.TextBoxADCPolarity.Name = "TextBoxADCPolarity"
        Me.TextBoxADCPolarity.ReadOnly = True
        Me.TextBoxADCPolarity.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxADCPolarity.TabIndex = 7
        '
        'Label137
        '
        Me.Label137.Location = New System.Drawing.Point(20, 156)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(140, 20)
        Me.Label137.TabIndex = 8
        Me.Label137.Text = "Float order"
        '
        'TextBoxFPConfig
        '
        Me.TextBoxFPConfig.Location = New System.Drawing.Point(160, 156)
        Me.TextBoxFPConfig.Name = "TextBoxFPConfig"
        Me.TextBoxFPConfig.ReadOnly = True
        Me.TextBoxFPConfig.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxFPConfig.TabIndex = 9
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(20, 190)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(140, 20)
        Me.Label75.TabIndex = 10
        Me.Label75.Text = "Ratio"
        '
        'TextBoxRatioVal
        '
        Me.TextBoxRatioVal.Location = New System.Drawing.Point(160, 190)
        Me.TextBoxRatioVal.Name = "TextBoxRatioVal"
        Me.TextBoxRatioVal.ReadOnly = True
        Me.TextBoxRatioVal.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxRatioVal.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 20)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Ratio from"
        '
        'TextBoxRatioFrom
        '
        Me.TextBoxRatioFrom.Location = New System.Drawing.Point(160, 224)
        Me.TextBoxRatioFrom.Name = "TextBoxRatioFrom"
        Me.TextBoxRatioFrom.ReadOnly = True
        Me.TextBoxRatioFrom.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxRatioFrom.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(300, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 20)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Mode"
        '
        'TextBoxFuncMode
        '
        Me.TextBoxFuncMode.Location = New System.Drawing.Point(440, 20)
        Me.TextBoxFuncMode.Name = "TextBoxFuncMode"
        Me.TextBoxFuncMode.ReadOnly = True
        Me.TextBoxFuncMode.Size = New System.Drawing.Size(140, 20)
        Me.TextBoxFuncMode.TabIndex = 15
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(300, 54)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(130, 20)
        Me.Label113.TabIndex = 16
        Me.Label113.Text = "Analog output"
        '
        'TextBoxAnalogOut
        '
        Me.TextBoxAnalogOut.Location = New System.Drawing.Point(440, 54)
        Me.TextBoxAnalogOut.Name = "TextBoxAnalogOut"
        Me.TextBoxAnalogOut.ReadOnly = True
        Me.TextBoxAnalogOut.Size = New System.Drawing.Size(140, 20)
        Me.TextBoxAnalogOut.TabIndex = 17
        '
        'Label151
        '
        Me.Label151.Location = New System.Drawing.Point(300, 88)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(130, 20)
        Me.Label151.TabIndex = 18
        Me.Label151.Text = "Digital I/O"
        '
        'TextBoxDigitalInOut
        '
        Me.TextBoxDigitalInOut.Location = New System.Drawing.Point(440, 88)
        Me.TextBoxDigitalInOut.Name = "TextBoxDigitalInOut"
        Me.TextBoxDigitalInOut.ReadOnly = True
        Me.TextBoxDigitalInOut.Size = New System.Drawing.Size(140, 20)
        Me.TextBoxDigitalInOut.TabIndex = 19
        '
        'PictureBoxStable
        '
        Me.PictureBoxStable.BackgroundImage = Global.QuareNor.My.Resources.Resources.led_spento
        Me.PictureBoxStable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxStable.Location = New System.Drawing.Point(300, 122)
        Me.PictureBoxStable.Name = "PictureBoxStable"
        Me.PictureBoxStable.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxStable.TabIndex = 20
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(326, 122)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(100, 20)
        Me.Label81.TabIndex = 21
        Me.Label81.Text = "Stable"
        '
        'PictureBoxNegative
        '
        Me.PictureBoxNegative.BackgroundImage = Global.QuareNor.My.Resources.Resources.led_spento
        Me.PictureBoxNegative.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxNegative.Location = New System.Drawing.Point(440, 122)
        Me.PictureBoxNegative.Name = "PictureBoxNegative"
        Me.PictureBoxNegative.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxNegative.TabIndex = 22
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(466, 122)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(100, 20)
        Me.Label82.TabIndex = 23
        Me.Label82.Text = "Negative"
        '
        'PictureBoxOverweight
        '
        Me.PictureBoxOverweight.BackgroundImage = Global.QuareNor.My.Resources.Resources.led_spento
        Me.PictureBoxOverweight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxOverweight.Location = New System.Drawing.Point(300, 156)
        Me.PictureBoxOverweight.Name = "PictureBoxOverweight"
        Me.PictureBoxOverweight.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxOverweight.TabIndex = 24
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(326, 156)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(100, 20)
        Me.Label83.TabIndex = 25
        Me.Label83.Text = "Overweight"
        '
        'PictureBoxThreshold
        '
        Me.PictureBoxThreshold.BackgroundImage = Global.QuareNor.My.Resources.Resources.led_spento
        Me.PictureBoxThreshold.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxThreshold.Location = New System.Drawing.Point(440, 156)
        Me.PictureBoxThreshold.Name = "PictureBoxThreshold"
        Me.PictureBoxThreshold.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxThreshold.TabIndex = 26
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(466, 156)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(100, 20)
        Me.Label84.TabIndex = 27
        Me.Label84.Text = "Threshold"
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(300, 190)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(130, 20)
        Me.Label68.TabIndex = 28
        Me.Label68.Text = "Known weight"
        '
        'NumericUpDownKnownWeight
        '
        Me.NumericUpDownKnownWeight.DecimalPlaces = 2
        Me.NumericUpDownKnownWeight.Location = New System.Drawing.Point(440, 190)
        Me.NumericUpDownKnownWeight.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDownKnownWeight.Name = "NumericUpDownKnownWeight"
        Me.NumericUpDownKnownWeight.Size = New System.Drawing.Size(140, 20)
        Me.NumericUpDownKnownWeight.TabIndex = 29
        '
        'ButtonSetKnown
        '
        Me.ButtonSetKnown.Location = New System.Drawing.Point(20, 264)
        Me.ButtonSetKnown.Name = "ButtonSetKnown"
        Me.ButtonSetKnown.Size = New System.Drawing.Size(180, 30)
        Me.ButtonSetKnown.TabIndex = 30
        Me.ButtonSetKnown.Text = "Set known weight"
        '
        'ButtonGetTareRAM
        '
        Me.ButtonGetTareRAM.Location = New System.Drawing.Point(210, 264)
        Me.ButtonGetTareRAM.Name = "ButtonGetTareRAM"
        Me.ButtonGetTareRAM.Size = New System.Drawing.Size(180, 30)
        Me.ButtonGetTareRAM.TabIndex = 31
        Me.ButtonGetTareRAM.Text = "Tare (RAM)"
        '
        'ButtonCellCalibration
        '
        Me.ButtonCellCalibration.Location = New System.Drawing.Point(400, 264)
        Me.ButtonCellCalibration.Name = "ButtonCellCalibration"
        Me.ButtonCellCalibration.Size = New System.Drawing.Size(180, 30)
        Me.ButtonCellCalibration.TabIndex = 32
        Me.ButtonCellCalibration.Text = "Cell calibration"
        '
        'pBarReading
        '
        Me.pBarReading.Location = New System.Drawing.Point(20, 302)
        Me.pBarReading.Name = "pBarReading"
        Me.pBarReading.Size = New System.Drawing.Size(560, 20)
        Me.pBarReading.TabIndex = 33
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label109)
        Me.TabPage1.Controls.Add(Me.cmbModbusCom)
        Me.TabPage1.Controls.Add(Me.Label110)
        Me.TabPage1.Controls.Add(Me.cmbModbusBaud)
        Me.TabPage1.Controls.Add(Me.Label111)
        Me.TabPage1.Controls.Add(Me.cmbModbusParity)
        Me.TabPage1.Controls.Add(Me.Label112)
        Me.TabPage1.Controls.Add(Me.numModbusAddr)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(608, 384)
        Me.TabPage1.TabIndex = 11
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(20, 20)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(210, 20)
        Me.Label109.TabIndex = 0
        Me.Label109.Text = "Serial port"
        '
        'cmbModbusCom
        '
        Me.cmbModbusCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusCom.Location = New System.Drawing.Point(240, 20)
        Me.cmbModbusCom.Name = "cmbModbusCom"
        Me.cmbModbusCom.Size = New System.Drawing.Size(220, 21)
        Me.cmbModbusCom.TabIndex = 1
        '
        'Label110
        '
        Me.Label110.Location = New System.Drawing.Point(20, 54)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(210, 20)
        Me.Label110.TabIndex = 2
        Me.Label110.Text = "Baud rate"
        '
        'cmbModbusBaud
        '
        Me.cmbModbusBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusBaud.Items.AddRange(New Object() {"2400 baud", "4800 baud", "9600 baud", "19200 baud", "38400 baud", "57600 baud", "115200 baud"})
        Me.cmbModbusBaud.Location = New System.Drawing.Point(240, 54)
        Me.cmbModbusBaud.Name = "cmbModbusBaud"
        Me.cmbModbusBaud.Size = New System.Drawing.Size(220, 21)
        Me.cmbModbusBaud.TabIndex = 3
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(20, 88)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(210, 20)
        Me.Label111.TabIndex = 4
        Me.Label111.Text = "Parity"
        '
        'cmbModbusParity
        '
        Me.cmbModbusParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusParity.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.cmbModbusParity.Location = New System.Drawing.Point(240, 88)
        Me.cmbModbusParity.Name = "cmbModbusParity"
        Me.cmbModbusParity.Size = New System.Drawing.Size(220, 21)
        Me.cmbModbusParity.TabIndex = 5
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(20, 122)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(210, 20)
        Me.Label112.TabIndex = 6
        Me.Label112.Text = "Address"
        '
        'numModbusAddr
        '
        Me.numModbusAddr.Location = New System.Drawing.Point(240, 122)
        Me.numModbusAddr.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.numModbusAddr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numModbusAddr.Name = "numModbusAddr"
        Me.numModbusAddr.Size = New System.Drawing.Size(120, 20)
        Me.numModbusAddr.TabIndex = 7
        Me.numModbusAddr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label148)
        Me.TabPage7.Controls.Add(Me.cmbMBon)
        Me.TabPage7.Controls.Add(Me.DratefenGroupBoxProtocol)
        Me.TabPage7.Controls.Add(Me.Label56)
        Me.TabPage7.Controls.Add(Me.DWeight)
        Me.TabPage7.Controls.Add(Me.TextBoxDPeso)
        Me.TabPage7.Controls.Add(Me.Label54)
        Me.TabPage7.Controls.Add(Me.DTime)
        Me.TabPage7.Controls.Add(Me.Label1)
        Me.TabPage7.Controls.Add(Me.ComboBoxFPConfig)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(608, 384)
        Me.TabPage7.TabIndex = 12
        '
        'Label148
        '
        Me.Label148.Location = New System.Drawing.Point(20, 20)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(210, 20)
        Me.Label148.TabIndex = 0
        Me.Label148.Text = "Modbus line configuration"
        '
        'cmbMBon
        '
        Me.cmbMBon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBon.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cmbMBon.Location = New System.Drawing.Point(240, 20)
        Me.cmbMBon.Name = "cmbMBon"
        Me.cmbMBon.Size = New System.Drawing.Size(220, 21)
        Me.cmbMBon.TabIndex = 1
        '
        'DratefenGroupBoxProtocol
        '
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label139)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.NumericUpDownModbusNewAddr)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label138)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.ComboBoxNewBaud)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label89)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.ComboBoxNewParity)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label119)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.NumericUpDownDelay)
        Me.DratefenGroupBoxProtocol.Location = New System.Drawing.Point(20, 54)
        Me.DratefenGroupBoxProtocol.Name = "DratefenGroupBoxProtocol"
        Me.DratefenGroupBoxProtocol.Size = New System.Drawing.Size(560, 140)
        Me.DratefenGroupBoxProtocol.TabIndex = 2
        Me.DratefenGroupBoxProtocol.Text = "Modbus line"
        '
        'Label139
        '
        Me.Label139.Location = New System.Drawing.Point(10, 20)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(210, 20)
        Me.Label139.TabIndex = 0
        Me.Label139.Text = "New address"
        '
        'NumericUpDownModbusNewAddr
        '
        Me.NumericUpDownModbusNewAddr.Location = New System.Drawing.Point(220, 20)
        Me.NumericUpDownModbusNewAddr.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDownModbusNewAddr.Name = "NumericUpDownModbusNewAddr"
        Me.NumericUpDownModbusNewAddr.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDownModbusNewAddr.TabIndex = 1
        '
        'Label138
        '
        Me.Label138.Location = New System.Drawing.Point(10, 50)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(210, 20)
        Me.Label138.TabIndex = 2
        Me.Label138.Text = "Baud rate"
        '
        'ComboBoxNewBaud
        '
        Me.ComboBoxNewBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNewBaud.Items.AddRange(New Object() {"2400 baud", "4800 baud", "9600 baud", "19200 baud", "38400 baud", "57600 baud", "115200 baud"})
        Me.ComboBoxNewBaud.Location = New System.Drawing.Point(220, 50)
        Me.ComboBoxNewBaud.Name = "ComboBoxNewBaud"
        Me.ComboBoxNewBaud.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxNewBaud.TabIndex = 3
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(10, 80)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(210, 20)
        Me.Label89.TabIndex = 4
        Me.Label89.Text = "Parity"
        '
        'ComboBoxNewParity
        '
        Me.ComboBoxNewParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNewParity.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.ComboBoxNewParity.Location = New System.Drawing.Point(220, 80)
        Me.ComboBoxNewParity.Name = "ComboBoxNewParity"
        Me.ComboBoxNewParity.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxNewParity.TabIndex = 5
        '
        'Label119
        '
        Me.Label119.Location = New System.Drawing.Point(10, 110)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(210, 20)
        Me.Label119.TabIndex = 6
        Me.Label119.Text = "Response delay"
        '
        'NumericUpDownDelay
        '
        Me.NumericUpDownDelay.Location = New System.Drawing.Point(220, 110)
        Me.NumericUpDownDelay.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDownDelay.Name = "NumericUpDownDelay"
        Me.NumericUpDownDelay.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDownDelay.TabIndex = 7
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(20, 200)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(210, 20)
        Me.Label56.TabIndex = 3
        Me.Label56.Text = "Delta weight"
        '
        'DWeight
        '
        Me.DWeight.DecimalPlaces = 2
        Me.DWeight.Location = New System.Drawing.Point(240, 200)
        Me.DWeight.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DWeight.Name = "DWeight"
        Me.DWeight.Size = New System.Drawing.Size(120, 20)
        Me.DWeight.TabIndex = 4
        '
        'TextBoxDPeso
        '
        Me.TextBoxDPeso.Location = New System.Drawing.Point(370, 200)
        Me.TextBoxDPeso.Name = "TextBoxDPeso"
        Me.TextBoxDPeso.ReadOnly = True
        Me.TextBoxDPeso.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxDPeso.TabIndex = 5
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(20, 234)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(210, 20)
        Me.Label54.TabIndex = 6
        Me.Label54.Text = "Delta time"
        '
        'DTime
        '
        Me.DTime.Location = New System.Drawing.Point(240, 234)
        Me.DTime.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.DTime.Name = "DTime"
        Me.DTime.Size = New System.Drawing.Size(120, 20)
        Me.DTime.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 268)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(210, 20)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Floating point order"
        '
        'ComboBoxFPConfig
        '
        Me.ComboBoxFPConfig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFPConfig.Items.AddRange(New Object() {"FP H/L STANDARD", "FP L/H"})
        Me.ComboBoxFPConfig.Location = New System.Drawing.Point(240, 268)
        Me.ComboBoxFPConfig.Name = "ComboBoxFPConfig"
        Me.ComboBoxFPConfig.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxFPConfig.TabIndex = 9
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label92)
        Me.TabPage5.Controls.Add(Me.Label79)
        Me.TabPage5.Controls.Add(Me.TextBoxADCVALWithout)
        Me.TabPage5.Controls.Add(Me.Label78)
        Me.TabPage5.Controls.Add(Me.TextBoxNetWithout)
        Me.TabPage5.Controls.Add(Me.ProgressBarWithout)
        Me.TabPage5.Controls.Add(Me.ButtonGetTareFLASHUNKNOWN)
        Me.TabPage5.Controls.Add(Me.ButtonEndCalWithout)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(608, 384)
        Me.TabPage5.TabIndex = 13
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(20, 20)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(560, 20)
        Me.Label92.TabIndex = 0
        Me.Label92.Text = "Unload the scale, then acquire the tare."
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(20, 54)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(140, 20)
        Me.Label79.TabIndex = 1
        Me.Label79.Text = "ADC value"
        '
        'TextBoxADCVALWithout
        '
        Me.TextBoxADCVALWithout.Location = New System.Drawing.Point(160, 54)
        Me.TextBoxADCVALWithout.Name = "TextBoxADCVALWithout"
        Me.TextBoxADCVALWithout.ReadOnly = True
        Me.TextBoxADCVALWithout.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxADCVALWithout.TabIndex = 2
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(20, 88)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(140, 20)
        Me.Label78.TabIndex = 3
        Me.Label78.Text = "Net weight"
        '
        'TextBoxNetWithout
        '
        Me.TextBoxNetWithout.Location = New System.Drawing.Point(160, 88)
        Me.TextBoxNetWithout.Name = "TextBoxNetWithout"
        Me.TextBoxNetWithout.ReadOnly = True
        Me.TextBoxNetWithout.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxNetWithout.TabIndex = 4
        '
        'ProgressBarWithout
        '
        Me.ProgressBarWithout.Location = New System.Drawing.Point(20, 122)
        Me.ProgressBarWithout.Name = "ProgressBarWithout"
        Me.ProgressBarWithout.Size = New System.Drawing.Size(560, 20)
        Me.ProgressBarWithout.TabIndex = 5
        '
        'ButtonGetTareFLASHUNKNOWN
        '
        Me.ButtonGetTareFLASHUNKNOWN.Location = New System.Drawing.Point(20, 156)
        Me.ButtonGetTareFLASHUNKNOWN.Name = "ButtonGetTareFLASHUNKNOWN"
        Me.ButtonGetTareFLASHUNKNOWN.Size = New System.Drawing.Size(200, 30)
        Me.ButtonGetTareFLASHUNKNOWN.TabIndex = 6
        Me.ButtonGetTareFLASHUNKNOWN.Text = "Acquire the tare"
        '
        'ButtonEndCalWithout
        '
        Me.ButtonEndCalWithout.Location = New System.Drawing.Point(20, 190)
        Me.ButtonEndCalWithout.Name = "ButtonEndCalWithout"
        Me.ButtonEndCalWithout.Size = New System.Drawing.Size(200, 30)
        Me.ButtonEndCalWithout.TabIndex = 7
        Me.ButtonEndCalWithout.Text = "End calibration"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label70)
        Me.TabPage6.Controls.Add(Me.Label71)
        Me.TabPage6.Controls.Add(Me.Label77)
        Me.TabPage6.Controls.Add(Me.TextBoxADCVALWith)
        Me.TabPage6.Controls.Add(Me.Label76)
        Me.TabPage6.Controls.Add(Me.TextBoxNETWEIGHTwith)
        Me.TabPage6.Controls.Add(Me.ProgressBarWith)
        Me.TabPage6.Controls.Add(Me.ButtonGetTareKnown)
        Me.TabPage6.Controls.Add(Me.ButtonGetKnown)
        Me.TabPage6.Controls.Add(Me.ButtonEndCalWith)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(608, 384)
        Me.TabPage6.TabIndex = 14
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(20, 20)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(560, 20)
        Me.Label70.TabIndex = 0
        Me.Label70.Text = "1. Unload the scale, then acquire the tare."
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(20, 54)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(560, 20)
        Me.Label71.TabIndex = 1
        Me.Label71.Text = "2. Load the known weight, then acquire it."
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(20, 88)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(140, 20)
        Me.Label77.TabIndex = 2
        Me.Label77.Text = "ADC value"
        '
        'TextBoxADCVALWith
        '
        Me.TextBoxADCVALWith.Location = New System.Drawing.Point(160, 88)
        Me.TextBoxADCVALWith.Name = "TextBoxADCVALWith"
        Me.TextBoxADCVALWith.ReadOnly = True
        Me.TextBoxADCVALWith.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxADCVALWith.TabIndex = 3
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(20, 122)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(140, 20)
        Me.Label76.TabIndex = 4
        Me.Label76.Text = "Net weight"
        '
        'TextBoxNETWEIGHTwith
        '
        Me.TextBoxNETWEIGHTwith.Location = New System.Drawing.Point(160, 122)
        Me.TextBoxNETWEIGHTwith.Name = "TextBoxNETWEIGHTwith"
        Me.TextBoxNETWEIGHTwith.ReadOnly = True
        Me.TextBoxNETWEIGHTwith.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxNETWEIGHTwith.TabIndex = 5
        '
        'ProgressBarWith
        '
        Me.ProgressBarWith.Location = New System.Drawing.Point(20, 156)
        Me.ProgressBarWith.Name = "ProgressBarWith"
        Me.ProgressBarWith.Size = New System.Drawing.Size(560, 20)
        Me.ProgressBarWith.TabIndex = 6
        '
        'ButtonGetTareKnown
        '
        Me.ButtonGetTareKnown.Location = New System.Drawing.Point(20, 190)
        Me.ButtonGetTareKnown.Name = "ButtonGetTareKnown"
        Me.ButtonGetTareKnown.Size = New System.Drawing.Size(200, 30)
        Me.ButtonGetTareKnown.TabIndex = 7
        Me.ButtonGetTareKnown.Text = "Acquire the tare"
        '
        'ButtonGetKnown
        '
        Me.ButtonGetKnown.Location = New System.Drawing.Point(20, 224)
        Me.ButtonGetKnown.Name = "ButtonGetKnown"
        Me.ButtonGetKnown.Size = New System.Drawing.Size(200, 30)
        Me.ButtonGetKnown.TabIndex = 8
        Me.ButtonGetKnown.Text = "Acquire the known weight"
        '
        'ButtonEndCalWith
        '
        Me.ButtonEndCalWith.Location = New System.Drawing.Point(20, 258)
        Me.ButtonEndCalWith.Name = "ButtonEndCalWith"
        Me.ButtonEndCalWith.Size = New System.Drawing.Size(200, 30)
        Me.ButtonEndCalWith.TabIndex = 9
        Me.ButtonEndCalWith.Text = "End calibration"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Label153)
        Me.TabPage10.Controls.Add(Me.PictureBoxDip1)
        Me.TabPage10.Controls.Add(Me.PictureBoxDip2)
        Me.TabPage10.Controls.Add(Me.PictureBoxDip3)
        Me.TabPage10.Controls.Add(Me.PictureBoxDip4)
        Me.TabPage10.Controls.Add(Me.PictureBoxDip5)
        Me.TabPage10.Controls.Add(Me.PictureBoxDip6)
        Me.TabPage10.Controls.Add(Me.PictureBoxDip7)
        Me.TabPage10.Controls.Add(Me.PictureBoxDip8)
        Me.TabPage10.Controls.Add(Me.Label134)
        Me.TabPage10.Controls.Add(Me.Label135)
        Me.TabPage10.Controls.Add(Me.Label140)
        Me.TabPage10.Controls.Add(Me.Label141)
        Me.TabPage10.Controls.Add(Me.Label142)
        Me.TabPage10.Controls.Add(Me.Label143)
        Me.TabPage10.Controls.Add(Me.Label145)
        Me.TabPage10.Controls.Add(Me.Label146)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(608, 384)
        Me.TabPage10.TabIndex = 15
        '
        'Label153
        '
        Me.Label153.Location = New System.Drawing.Point(20, 20)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(560, 20)
        Me.Label153.TabIndex = 0
        Me.Label153.Text = "Set the DIP switches of the instrument as shown:"
        '
        'PictureBoxDip1
        '
        Me.PictureBoxDip1.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip1.Location = New System.Drawing.Point(20, 54)
        Me.PictureBoxDip1.Name = "PictureBoxDip1"
        Me.PictureBoxDip1.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip1.TabIndex = 1
        '
        'PictureBoxDip2
        '
        Me.PictureBoxDip2.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip2.Location = New System.Drawing.Point(70, 54)
        Me.PictureBoxDip2.Name = "PictureBoxDip2"
        Me.PictureBoxDip2.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip2.TabIndex = 2
        '
        'PictureBoxDip3
        '
        Me.PictureBoxDip3.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip3.Location = New System.Drawing.Point(120, 54)
        Me.PictureBoxDip3.Name = "PictureBoxDip3"
        Me.PictureBoxDip3.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip3.TabIndex = 3
        '
        'PictureBoxDip4
        '
        Me.PictureBoxDip4.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip4.Location = New System.Drawing.Point(170, 54)
        Me.PictureBoxDip4.Name = "PictureBoxDip4"
        Me.PictureBoxDip4.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip4.TabIndex = 4
        '
        'PictureBoxDip5
        '
        Me.PictureBoxDip5.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip5.Location = New System.Drawing.Point(220, 54)
        Me.PictureBoxDip5.Name = "PictureBoxDip5"
        Me.PictureBoxDip5.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip5.TabIndex = 5
        '
        'PictureBoxDip6
        '
        Me.PictureBoxDip6.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip6.Location = New System.Drawing.Point(270, 54)
        Me.PictureBoxDip6.Name = "PictureBoxDip6"
        Me.PictureBoxDip6.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip6.TabIndex = 6
        '
        'PictureBoxDip7
        '
        Me.PictureBoxDip7.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip7.Location = New System.Drawing.Point(320, 54)
        Me.PictureBoxDip7.Name = "PictureBoxDip7"
        Me.PictureBoxDip7.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip7.TabIndex = 7
        '
        'PictureBoxDip8
        '
        Me.PictureBoxDip8.BackgroundImage = Global.QuareNor.My.Resources.Resources.dip_generic_off
        Me.PictureBoxDip8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxDip8.Location = New System.Drawing.Point(370, 54)
        Me.PictureBoxDip8.Name = "PictureBoxDip8"
        Me.PictureBoxDip8.Size = New System.Drawing.Size(30, 50)
        Me.PictureBoxDip8.TabIndex = 8
        '
        'Label134
        '
        Me.Label134.Location = New System.Drawing.Point(28, 108)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(20, 20)
        Me.Label134.TabIndex = 9
        Me.Label134.Text = "1"
        '
        'Label135
        '
        Me.Label135.Location = New System.Drawing.Point(78, 108)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(20, 20)
        Me.Label135.TabIndex = 10
        Me.Label135.Text = "2"
        '
        'Label140
        '
        Me.Label140.Location = New System.Drawing.Point(128, 108)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(20, 20)
        Me.Label140.TabIndex = 11
        Me.Label140.Text = "3"
        '
        'Label141
        '
        Me.Label141.Location = New System.Drawing.Point(178, 108)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(20, 20)
        Me.Label141.TabIndex = 12
        Me.Label141.Text = "4"
        '
        'Label142
        '
        Me.Label142.Location = New System.Drawing.Point(228, 108)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(20, 20)
        Me.Label142.TabIndex = 13
        Me.Label142.Text = "5"
        '
        'Label143
        '
        Me.Label143.Location = New System.Drawing.Point(278, 108)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(20, 20)
        Me.Label143.TabIndex = 14
        Me.Label143.Text = "6"
        '
        'Label145
        '
        Me.Label145.Location = New System.Drawing.Point(328, 108)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(20, 20)
        Me.Label145.TabIndex = 15
        Me.Label145.Text = "7"
        '
        'Label146
        '
        Me.Label146.Location = New System.Drawing.Point(378, 108)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(20, 20)
        Me.Label146.TabIndex = 16
        Me.Label146.Text = "8"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Label118)
        Me.TabPage9.Controls.Add(Me.ComboBoxOutType)
        Me.TabPage9.Controls.Add(Me.Label40)
        Me.TabPage9.Controls.Add(Me.MaxOutWeight)
        Me.TabPage9.Controls.Add(Me.TextBoxUnitMeasOut100)
        Me.TabPage9.Controls.Add(Me.TextBox100Out)
        Me.TabPage9.Controls.Add(Me.TextBoxUnitMis100Out)
        Me.TabPage9.Controls.Add(Me.Label41)
        Me.TabPage9.Controls.Add(Me.MinOutWeight)
        Me.TabPage9.Controls.Add(Me.TextBoxUnitMeasOut0)
        Me.TabPage9.Controls.Add(Me.TextBox0Out)
        Me.TabPage9.Controls.Add(Me.TextBoxUnitMis0Out)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(608, 384)
        Me.TabPage9.TabIndex = 16
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(20, 20)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(210, 20)
        Me.Label118.TabIndex = 0
        Me.Label118.Text = "Analog output type"
        '
        'ComboBoxOutType
        '
        Me.ComboBoxOutType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOutType.Items.AddRange(New Object() {"0-10V", "0-5V", "0-20mA", "4-20mA"})
        Me.ComboBoxOutType.Location = New System.Drawing.Point(240, 20)
        Me.ComboBoxOutType.Name = "ComboBoxOutType"
        Me.ComboBoxOutType.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxOutType.TabIndex = 1
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(20, 54)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(210, 20)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = "Net weight for max out"
        '
        'MaxOutWeight
        '
        Me.MaxOutWeight.DecimalPlaces = 2
        Me.MaxOutWeight.Location = New System.Drawing.Point(240, 54)
        Me.MaxOutWeight.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.MaxOutWeight.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.MaxOutWeight.Name = "MaxOutWeight"
        Me.MaxOutWeight.Size = New System.Drawing.Size(120, 20)
        Me.MaxOutWeight.TabIndex = 3
        '
        'TextBoxUnitMeasOut100
        '
        Me.TextBoxUnitMeasOut100.Location = New System.Drawing.Point(370, 54)
        Me.TextBoxUnitMeasOut100.Name = "TextBoxUnitMeasOut100"
        Me.TextBoxUnitMeasOut100.ReadOnly = True
        Me.TextBoxUnitMeasOut100.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxUnitMeasOut100.TabIndex = 4
        '
        'TextBox100Out
        '
        Me.TextBox100Out.Location = New System.Drawing.Point(440, 54)
        Me.TextBox100Out.Name = "TextBox100Out"
        Me.TextBox100Out.ReadOnly = True
        Me.TextBox100Out.Size = New System.Drawing.Size(50, 20)
        Me.TextBox100Out.TabIndex = 5
        '
        'TextBoxUnitMis100Out
        '
        Me.TextBoxUnitMis100Out.Location = New System.Drawing.Point(500, 54)
        Me.TextBoxUnitMis100Out.Name = "TextBoxUnitMis100Out"
        Me.TextBoxUnitMis100Out.ReadOnly = True
        Me.TextBoxUnitMis100Out.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxUnitMis100Out.TabIndex = 6
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(20, 88)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(210, 20)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "Net weight for min out"
        '
        'MinOutWeight
        '
        Me.MinOutWeight.DecimalPlaces = 2
        Me.MinOutWeight.Location = New System.Drawing.Point(240, 88)
        Me.MinOutWeight.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.MinOutWeight.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.MinOutWeight.Name = "MinOutWeight"
        Me.MinOutWeight.Size = New System.Drawing.Size(120, 20)
        Me.MinOutWeight.TabIndex = 8
        '
        'TextBoxUnitMeasOut0
        '
        Me.TextBoxUnitMeasOut0.Location = New System.Drawing.Point(370, 88)
        Me.TextBoxUnitMeasOut0.Name = "TextBoxUnitMeasOut0"
        Me.TextBoxUnitMeasOut0.ReadOnly = True
        Me.TextBoxUnitMeasOut0.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxUnitMeasOut0.TabIndex = 9
        '
        'TextBox0Out
        '
        Me.TextBox0Out.Location = New System.Drawing.Point(440, 88)
        Me.TextBox0Out.Name = "TextBox0Out"
        Me.TextBox0Out.ReadOnly = True
        Me.TextBox0Out.Size = New System.Drawing.Size(50, 20)
        Me.TextBox0Out.TabIndex = 10
        '
        'TextBoxUnitMis0Out
        '
        Me.TextBoxUnitMis0Out.Location = New System.Drawing.Point(500, 88)
        Me.TextBoxUnitMis0Out.Name = "TextBoxUnitMis0Out"
        Me.TextBoxUnitMis0Out.ReadOnly = True
        Me.TextBoxUnitMis0Out.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxUnitMis0Out.TabIndex = 11
        '
        'TabPage26
        '
        Me.TabPage26.Controls.Add(Me.Label94)
        Me.TabPage26.Controls.Add(Me.numAddrSendMult)
        Me.TabPage26.Controls.Add(Me.btn_sendClone)
        Me.TabPage26.Controls.Add(Me.pBarMult)
        Me.TabPage26.Location = New System.Drawing.Point(4, 22)
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.Size = New System.Drawing.Size(608, 384)
        Me.TabPage26.TabIndex = 17
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(20, 20)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(210, 20)
        Me.Label94.TabIndex = 0
        Me.Label94.Text = "Address of the instrument to send"
        '
        'numAddrSendMult
        '
        Me.numAddrSendMult.Location = New System.Drawing.Point(240, 20)
        Me.numAddrSendMult.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.numAddrSendMult.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numAddrSendMult.Name = "numAddrSendMult"
        Me.numAddrSendMult.Size = New System.Drawing.Size(120, 20)
        Me.numAddrSendMult.TabIndex = 1
        Me.numAddrSendMult.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_sendClone
        '
        Me.btn_sendClone.Location = New System.Drawing.Point(20, 54)
        Me.btn_sendClone.Name = "btn_sendClone"
        Me.btn_sendClone.Size = New System.Drawing.Size(200, 30)
        Me.btn_sendClone.TabIndex = 2
        Me.btn_sendClone.Text = "Send the configuration"
        '
        'pBarMult
        '
        Me.pBarMult.Location = New System.Drawing.Point(20, 88)
        Me.pBarMult.Name = "pBarMult"
        Me.pBarMult.Size = New System.Drawing.Size(560, 20)
        Me.pBarMult.TabIndex = 3
        Me.pBarMult.Visible = False
        '
        'btnIndietro
        '
        Me.btnIndietro.Location = New System.Drawing.Point(230, 448)
        Me.btnIndietro.Name = "btnIndietro"
        Me.btnIndietro.Size = New System.Drawing.Size(90, 30)
        Me.btnIndietro.TabIndex = 2
        Me.btnIndietro.Text = "< Back"
        '
        'btnAvanti
        '
        Me.btnAvanti.Location = New System.Drawing.Point(326, 448)
        Me.btnAvanti.Name = "btnAvanti"
        Me.btnAvanti.Size = New System.Drawing.Size(90, 30)
        Me.btnAvanti.TabIndex = 3
        Me.btnAvanti.Text = "Next >"
        '
        'ButtonHome
        '
        Me.ButtonHome.Location = New System.Drawing.Point(442, 448)
        Me.ButtonHome.Name = "ButtonHome"
        Me.ButtonHome.Size = New System.Drawing.Size(90, 30)
        Me.ButtonHome.TabIndex = 4
        Me.ButtonHome.Text = "Home"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(538, 448)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(90, 30)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "Help"
        '
        'txtStato
        '
        Me.txtStato.Location = New System.Drawing.Point(12, 488)
        Me.txtStato.Name = "txtStato"
        Me.txtStato.ReadOnly = True
        Me.txtStato.Size = New System.Drawing.Size(616, 20)
        Me.txtStato.TabIndex = 6
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 50
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Procedura_guidata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 520)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnIndietro)
        Me.Controls.Add(Me.btnAvanti)
        Me.Controls.Add(Me.ButtonHome)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.txtStato)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Procedura_guidata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transmitter setup wizard"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage35.ResumeLayout(False)
        Me.TabPage30.ResumeLayout(False)
        Me.TabPage31.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.SenseRatio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DratefenGroupBoxCellFullScale.ResumeLayout(False)
        CType(Me.CellFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxKnownWeight.ResumeLayout(False)
        CType(Me.KnownWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxADCPolarity.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.SampleNr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DratefenGroupBoxResolution.ResumeLayout(False)
        CType(Me.NumericUpDownResolution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBoxDigOutConf.ResumeLayout(False)
        Me.GroupBoxNCNO.ResumeLayout(False)
        Me.GroupBoxThreshold.ResumeLayout(False)
        CType(Me.Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.PictureBoxDip1Completed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip2Completed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip3Completed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip4Completed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip5Completed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip6Completed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip7Completed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip8Completed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage27.ResumeLayout(False)
        Me.TabPage28.ResumeLayout(False)
        Me.TabPage29.ResumeLayout(False)
        Me.TabPage33.ResumeLayout(False)
        CType(Me.PictureBoxStable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxNegative, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxOverweight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownKnownWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.numModbusAddr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.DratefenGroupBoxProtocol.ResumeLayout(False)
        CType(Me.NumericUpDownModbusNewAddr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        CType(Me.PictureBoxDip1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDip8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        CType(Me.MaxOutWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MinOutWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage26.ResumeLayout(False)
        CType(Me.numAddrSendMult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox38 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox39 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox40 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox41 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox42 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox43 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox44 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox45 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox46 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox47 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox48 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox49 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox50 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox51 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox52 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox53 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox54 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox55 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox56 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox57 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox22 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox58 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox23 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox59 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox60 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox61 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox24 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox62 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBoxRatioVal As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxRatioFrom As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAnalogOut As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDigitalInOut As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxDip1Completed As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDip2Completed As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDip3Completed As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDip4Completed As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDip5Completed As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDip6Completed As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDip7Completed As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDip8Completed As System.Windows.Forms.PictureBox
    Friend WithEvents LabelDIP1 As System.Windows.Forms.Label
    Friend WithEvents LabelDIP2 As System.Windows.Forms.Label
    Friend WithEvents LabelDIP3 As System.Windows.Forms.Label
    Friend WithEvents LabelDIP4 As System.Windows.Forms.Label
    Friend WithEvents LabelDIP5 As System.Windows.Forms.Label
    Friend WithEvents LabelDIP6 As System.Windows.Forms.Label
    Friend WithEvents LabelDIP7 As System.Windows.Forms.Label
    Friend WithEvents LabelDIP8 As System.Windows.Forms.Label
    Friend WithEvents LabelBaud As System.Windows.Forms.Label
    Friend WithEvents LabelAddr As System.Windows.Forms.Label
    Friend WithEvents btn_sendClone As System.Windows.Forms.Button
    Friend WithEvents btnSendMultipleStrum As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
