Imports VB = Microsoft.VisualBasic
Partial Friend Class f76DepRelPerfilEstatistico
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76DepRelPerfilEstatistico))
        Me.chkAnalitico = New VBLibrary.VB6CheckBox
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label96 = New VBLibrary.VB6Label
        Me.CRFILIAL1 = New CRSelFilial80.CRFILIAL
        Me.frEstrLot = New VBLibrary.VB6Frame
        Me.cmdPLst_002 = New VBLibrary.VB6CommandButton
        Me.txSubDvLot = New VBLibrary.VB6TextBox
        Me.opEstrLot_001 = New VBLibrary.VB6OptionButton
        Me.opEstrLot_000 = New VBLibrary.VB6OptionButton
        Me.SSTab_param = New VBLibrary.VB6SSTab
        Me.SSTab_param_TabPage0 = New System.Windows.Forms.TabPage
        Me.frmidade = New VBLibrary.VB6Frame
        Me.txtidade_019 = New VBLibrary.VB6TextBox
        Me.txtidade_018 = New VBLibrary.VB6TextBox
        Me.txtidade_017 = New VBLibrary.VB6TextBox
        Me.txtidade_016 = New VBLibrary.VB6TextBox
        Me.txtidade_015 = New VBLibrary.VB6TextBox
        Me.txtidade_014 = New VBLibrary.VB6TextBox
        Me.txtidade_013 = New VBLibrary.VB6TextBox
        Me.txtidade_012 = New VBLibrary.VB6TextBox
        Me.txtidade_011 = New VBLibrary.VB6TextBox
        Me.txtidade_010 = New VBLibrary.VB6TextBox
        Me.txtidade_009 = New VBLibrary.VB6TextBox
        Me.txtidade_008 = New VBLibrary.VB6TextBox
        Me.txtidade_007 = New VBLibrary.VB6TextBox
        Me.txtidade_006 = New VBLibrary.VB6TextBox
        Me.txtidade_005 = New VBLibrary.VB6TextBox
        Me.txtidade_004 = New VBLibrary.VB6TextBox
        Me.txtidade_003 = New VBLibrary.VB6TextBox
        Me.txtidade_002 = New VBLibrary.VB6TextBox
        Me.txtidade_001 = New VBLibrary.VB6TextBox
        Me.txtidade_000 = New VBLibrary.VB6TextBox
        Me.Label6_009 = New VBLibrary.VB6Label
        Me.Label6_008 = New VBLibrary.VB6Label
        Me.Label6_007 = New VBLibrary.VB6Label
        Me.Label6_006 = New VBLibrary.VB6Label
        Me.Label6_005 = New VBLibrary.VB6Label
        Me.Label5_009 = New VBLibrary.VB6Label
        Me.Label5_008 = New VBLibrary.VB6Label
        Me.Label5_007 = New VBLibrary.VB6Label
        Me.Label5_006 = New VBLibrary.VB6Label
        Me.Label5_005 = New VBLibrary.VB6Label
        Me.Label4_009 = New VBLibrary.VB6Label
        Me.Label4_008 = New VBLibrary.VB6Label
        Me.Label4_007 = New VBLibrary.VB6Label
        Me.Label4_006 = New VBLibrary.VB6Label
        Me.Label4_005 = New VBLibrary.VB6Label
        Me.Label6_004 = New VBLibrary.VB6Label
        Me.Label6_003 = New VBLibrary.VB6Label
        Me.Label6_002 = New VBLibrary.VB6Label
        Me.Label6_001 = New VBLibrary.VB6Label
        Me.Label6_000 = New VBLibrary.VB6Label
        Me.Label5_004 = New VBLibrary.VB6Label
        Me.Label5_003 = New VBLibrary.VB6Label
        Me.Label5_002 = New VBLibrary.VB6Label
        Me.Label5_001 = New VBLibrary.VB6Label
        Me.Label5_000 = New VBLibrary.VB6Label
        Me.Label4_004 = New VBLibrary.VB6Label
        Me.Label4_003 = New VBLibrary.VB6Label
        Me.Label4_002 = New VBLibrary.VB6Label
        Me.Label4_001 = New VBLibrary.VB6Label
        Me.Label4_000 = New VBLibrary.VB6Label
        Me.SSTab_param_TabPage1 = New System.Windows.Forms.TabPage
        Me.cmdTpDepDesmTodos = New VBLibrary.VB6CommandButton
        Me.cmdTpDepSelTodos = New VBLibrary.VB6CommandButton
        Me.Frame4 = New VBLibrary.VB6Frame
        Me.lstTpDep = New VBLibrary.VB6ListBox
        Me.SSTab_param_TabPage2 = New System.Windows.Forms.TabPage
        Me.cmdTpBenDesmTodos = New VBLibrary.VB6CommandButton
        Me.cmdTpBenSelTodos = New VBLibrary.VB6CommandButton
        Me.Frame5 = New VBLibrary.VB6Frame
        Me.lstTpBen = New VBLibrary.VB6ListBox
        Me.Line1 = New VBLibrary.VB6Line
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.chkcargo_000 = New VBLibrary.VB6CheckBox
        Me.chkcargo_001 = New VBLibrary.VB6CheckBox
        Me.chkcargo_002 = New VBLibrary.VB6CheckBox
        Me.optOpcEmis_000 = New VBLibrary.VB6OptionButton
        Me.optOpcEmis_001 = New VBLibrary.VB6OptionButton
        Me.optOpcEmis_002 = New VBLibrary.VB6OptionButton
        Me.txNomeLotacao = New VBLibrary.VB6TextBox
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.lstTpPes = New VBLibrary.VB6ListBox
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton
        Me.cmdDesmTodos = New VBLibrary.VB6CommandButton
        Me.PL1 = New CRPLst80.PL
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.optOpc_004 = New VBLibrary.VB6OptionButton
        Me.optOpc_003 = New VBLibrary.VB6OptionButton
        Me.optOpc_002 = New VBLibrary.VB6OptionButton
        Me.optOpc_001 = New VBLibrary.VB6OptionButton
        Me.optOpc_000 = New VBLibrary.VB6OptionButton
        Me.txeDataFinal = New VBLibrary.VB6MaskEdBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Shape2 = New VBLibrary.VB6Shape
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Shape1 = New VBLibrary.VB6Shape
        Me.Label1 = New VBLibrary.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEstrLot.SuspendLayout()
        CType(Me.SSTab_param, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab_param.SuspendLayout()
        Me.SSTab_param_TabPage0.SuspendLayout()
        Me.frmidade.SuspendLayout()
        Me.SSTab_param_TabPage1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SSTab_param_TabPage2.SuspendLayout()
        Me.Frame5.SuspendLayout()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkAnalitico
        '
        Me.chkAnalitico.BackColor = System.Drawing.SystemColors.Control
        Me.chkAnalitico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAnalitico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAnalitico.Location = New System.Drawing.Point(420, 284)
        Me.chkAnalitico.Name = "chkAnalitico"
        Me.chkAnalitico.Size = New System.Drawing.Size(135, 16)
        Me.chkAnalitico.TabIndex = 95
        Me.chkAnalitico.Text = "Versão Analitica"
        Me.ToolTip1.SetToolTip(Me.chkAnalitico, "Identifica os dependentes participantes das estatísticas.")
        Me.chkAnalitico.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label96)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(558, 49)
        Me.Picture1.TabIndex = 81
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 83
        Me.lblTitulo.Text = "Impressão"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(28, 24)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(228, 13)
        Me.Label96.TabIndex = 82
        Me.Label96.Text = "Emissão do Perfil Estatístico dos dependentes."
        '
        'CRFILIAL1
        '
        Me.CRFILIAL1.BackColor = System.Drawing.SystemColors.Control
        Me.CRFILIAL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRFILIAL1.Location = New System.Drawing.Point(72, 312)
        Me.CRFILIAL1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRFILIAL1.Name = "CRFILIAL1"
        Me.CRFILIAL1.Size = New System.Drawing.Size(365, 24)
        Me.CRFILIAL1.TabIndex = 80
        '
        'frEstrLot
        '
        Me.frEstrLot.BackColor = System.Drawing.SystemColors.Control
        Me.frEstrLot.Controls.Add(Me.cmdPLst_002)
        Me.frEstrLot.Controls.Add(Me.txSubDvLot)
        Me.frEstrLot.Controls.Add(Me.opEstrLot_001)
        Me.frEstrLot.Controls.Add(Me.opEstrLot_000)
        Me.frEstrLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEstrLot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEstrLot.Location = New System.Drawing.Point(172, 213)
        Me.frEstrLot.Name = "frEstrLot"
        Me.frEstrLot.Size = New System.Drawing.Size(241, 83)
        Me.frEstrLot.TabIndex = 73
        Me.frEstrLot.TabStop = False
        Me.frEstrLot.Text = "Código da Lotação"
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(212, 56)
        Me.cmdPLst_002.Name = "cmdPLst_002"
        Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
        Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_002.TabIndex = 13
        Me.cmdPLst_002.Text = "..."
        Me.cmdPLst_002.UseVisualStyleBackColor = False
        '
        'txSubDvLot
        '
        Me.txSubDvLot.Enabled = False
        Me.txSubDvLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSubDvLot.Location = New System.Drawing.Point(32, 57)
        Me.txSubDvLot.Name = "txSubDvLot"
        Me.txSubDvLot.Size = New System.Drawing.Size(177, 20)
        Me.txSubDvLot.TabIndex = 74
        '
        'opEstrLot_001
        '
        Me.opEstrLot_001.BackColor = System.Drawing.SystemColors.Control
        Me.opEstrLot_001.Enabled = False
        Me.opEstrLot_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEstrLot_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEstrLot_001.Location = New System.Drawing.Point(16, 38)
        Me.opEstrLot_001.Name = "opEstrLot_001"
        Me.opEstrLot_001.Size = New System.Drawing.Size(103, 16)
        Me.opEstrLot_001.TabIndex = 12
        Me.opEstrLot_001.TabStop = True
        Me.opEstrLot_001.Text = "Sub-divisão"
        Me.opEstrLot_001.UseVisualStyleBackColor = False
        '
        'opEstrLot_000
        '
        Me.opEstrLot_000.BackColor = System.Drawing.SystemColors.Control
        Me.opEstrLot_000.Checked = True
        Me.opEstrLot_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEstrLot_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEstrLot_000.Location = New System.Drawing.Point(16, 17)
        Me.opEstrLot_000.Name = "opEstrLot_000"
        Me.opEstrLot_000.Size = New System.Drawing.Size(83, 16)
        Me.opEstrLot_000.TabIndex = 11
        Me.opEstrLot_000.TabStop = True
        Me.opEstrLot_000.Text = "Inteiro"
        Me.opEstrLot_000.UseVisualStyleBackColor = False
        '
        'SSTab_param
        '
        Me.SSTab_param.Controls.Add(Me.SSTab_param_TabPage0)
        Me.SSTab_param.Controls.Add(Me.SSTab_param_TabPage1)
        Me.SSTab_param.Controls.Add(Me.SSTab_param_TabPage2)
        Me.SSTab_param.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_param.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab_param.Location = New System.Drawing.Point(12, 372)
        Me.SSTab_param.Margin = New System.Windows.Forms.Padding(15, 3, 15, 3)
        Me.SSTab_param.Multiline = True
        Me.SSTab_param.Name = "SSTab_param"
        Me.SSTab_param.SelectedIndex = 0
        Me.SSTab_param.ShowToolTips = True
        Me.SSTab_param.Size = New System.Drawing.Size(533, 177)
        Me.SSTab_param.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab_param.Tab = 2
        Me.SSTab_param.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab_param.TabIndex = 41
        Me.SSTab_param.TabMaxWidth = 0
        Me.SSTab_param.TabStop = False
        '
        'SSTab_param_TabPage0
        '
        Me.SSTab_param_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_param_TabPage0.Controls.Add(Me.frmidade)
        Me.SSTab_param_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_param_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_param_TabPage0.Name = "SSTab_param_TabPage0"
        Me.SSTab_param_TabPage0.Size = New System.Drawing.Size(525, 149)
        Me.SSTab_param_TabPage0.TabIndex = 0
        Me.SSTab_param_TabPage0.Text = "Faixas por Idade"
        '
        'frmidade
        '
        Me.frmidade.BackColor = System.Drawing.SystemColors.Control
        Me.frmidade.Controls.Add(Me.txtidade_019)
        Me.frmidade.Controls.Add(Me.txtidade_018)
        Me.frmidade.Controls.Add(Me.txtidade_017)
        Me.frmidade.Controls.Add(Me.txtidade_016)
        Me.frmidade.Controls.Add(Me.txtidade_015)
        Me.frmidade.Controls.Add(Me.txtidade_014)
        Me.frmidade.Controls.Add(Me.txtidade_013)
        Me.frmidade.Controls.Add(Me.txtidade_012)
        Me.frmidade.Controls.Add(Me.txtidade_011)
        Me.frmidade.Controls.Add(Me.txtidade_010)
        Me.frmidade.Controls.Add(Me.txtidade_009)
        Me.frmidade.Controls.Add(Me.txtidade_008)
        Me.frmidade.Controls.Add(Me.txtidade_007)
        Me.frmidade.Controls.Add(Me.txtidade_006)
        Me.frmidade.Controls.Add(Me.txtidade_005)
        Me.frmidade.Controls.Add(Me.txtidade_004)
        Me.frmidade.Controls.Add(Me.txtidade_003)
        Me.frmidade.Controls.Add(Me.txtidade_002)
        Me.frmidade.Controls.Add(Me.txtidade_001)
        Me.frmidade.Controls.Add(Me.txtidade_000)
        Me.frmidade.Controls.Add(Me.Label6_009)
        Me.frmidade.Controls.Add(Me.Label6_008)
        Me.frmidade.Controls.Add(Me.Label6_007)
        Me.frmidade.Controls.Add(Me.Label6_006)
        Me.frmidade.Controls.Add(Me.Label6_005)
        Me.frmidade.Controls.Add(Me.Label5_009)
        Me.frmidade.Controls.Add(Me.Label5_008)
        Me.frmidade.Controls.Add(Me.Label5_007)
        Me.frmidade.Controls.Add(Me.Label5_006)
        Me.frmidade.Controls.Add(Me.Label5_005)
        Me.frmidade.Controls.Add(Me.Label4_009)
        Me.frmidade.Controls.Add(Me.Label4_008)
        Me.frmidade.Controls.Add(Me.Label4_007)
        Me.frmidade.Controls.Add(Me.Label4_006)
        Me.frmidade.Controls.Add(Me.Label4_005)
        Me.frmidade.Controls.Add(Me.Label6_004)
        Me.frmidade.Controls.Add(Me.Label6_003)
        Me.frmidade.Controls.Add(Me.Label6_002)
        Me.frmidade.Controls.Add(Me.Label6_001)
        Me.frmidade.Controls.Add(Me.Label6_000)
        Me.frmidade.Controls.Add(Me.Label5_004)
        Me.frmidade.Controls.Add(Me.Label5_003)
        Me.frmidade.Controls.Add(Me.Label5_002)
        Me.frmidade.Controls.Add(Me.Label5_001)
        Me.frmidade.Controls.Add(Me.Label5_000)
        Me.frmidade.Controls.Add(Me.Label4_004)
        Me.frmidade.Controls.Add(Me.Label4_003)
        Me.frmidade.Controls.Add(Me.Label4_002)
        Me.frmidade.Controls.Add(Me.Label4_001)
        Me.frmidade.Controls.Add(Me.Label4_000)
        Me.frmidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmidade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmidade.Location = New System.Drawing.Point(36, 8)
        Me.frmidade.Name = "frmidade"
        Me.frmidade.Size = New System.Drawing.Size(457, 133)
        Me.frmidade.TabIndex = 42
        Me.frmidade.TabStop = False
        Me.frmidade.Text = "Idade"
        '
        'txtidade_019
        '
        Me.txtidade_019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_019.Location = New System.Drawing.Point(376, 100)
        Me.txtidade_019.MaxLength = 3
        Me.txtidade_019.Name = "txtidade_019"
        Me.txtidade_019.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_019.TabIndex = 36
        '
        'txtidade_018
        '
        Me.txtidade_018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_018.Location = New System.Drawing.Point(323, 100)
        Me.txtidade_018.MaxLength = 3
        Me.txtidade_018.Name = "txtidade_018"
        Me.txtidade_018.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_018.TabIndex = 35
        '
        'txtidade_017
        '
        Me.txtidade_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_017.Location = New System.Drawing.Point(376, 80)
        Me.txtidade_017.MaxLength = 3
        Me.txtidade_017.Name = "txtidade_017"
        Me.txtidade_017.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_017.TabIndex = 34
        '
        'txtidade_016
        '
        Me.txtidade_016.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_016.Location = New System.Drawing.Point(323, 80)
        Me.txtidade_016.MaxLength = 3
        Me.txtidade_016.Name = "txtidade_016"
        Me.txtidade_016.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_016.TabIndex = 33
        '
        'txtidade_015
        '
        Me.txtidade_015.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_015.Location = New System.Drawing.Point(376, 60)
        Me.txtidade_015.MaxLength = 3
        Me.txtidade_015.Name = "txtidade_015"
        Me.txtidade_015.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_015.TabIndex = 32
        '
        'txtidade_014
        '
        Me.txtidade_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_014.Location = New System.Drawing.Point(323, 60)
        Me.txtidade_014.MaxLength = 3
        Me.txtidade_014.Name = "txtidade_014"
        Me.txtidade_014.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_014.TabIndex = 31
        '
        'txtidade_013
        '
        Me.txtidade_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_013.Location = New System.Drawing.Point(376, 40)
        Me.txtidade_013.MaxLength = 3
        Me.txtidade_013.Name = "txtidade_013"
        Me.txtidade_013.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_013.TabIndex = 30
        '
        'txtidade_012
        '
        Me.txtidade_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_012.Location = New System.Drawing.Point(323, 40)
        Me.txtidade_012.MaxLength = 3
        Me.txtidade_012.Name = "txtidade_012"
        Me.txtidade_012.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_012.TabIndex = 29
        '
        'txtidade_011
        '
        Me.txtidade_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_011.Location = New System.Drawing.Point(376, 20)
        Me.txtidade_011.MaxLength = 3
        Me.txtidade_011.Name = "txtidade_011"
        Me.txtidade_011.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_011.TabIndex = 28
        '
        'txtidade_010
        '
        Me.txtidade_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_010.Location = New System.Drawing.Point(323, 20)
        Me.txtidade_010.MaxLength = 3
        Me.txtidade_010.Name = "txtidade_010"
        Me.txtidade_010.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_010.TabIndex = 27
        '
        'txtidade_009
        '
        Me.txtidade_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_009.Location = New System.Drawing.Point(140, 100)
        Me.txtidade_009.MaxLength = 3
        Me.txtidade_009.Name = "txtidade_009"
        Me.txtidade_009.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_009.TabIndex = 26
        '
        'txtidade_008
        '
        Me.txtidade_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_008.Location = New System.Drawing.Point(87, 100)
        Me.txtidade_008.MaxLength = 3
        Me.txtidade_008.Name = "txtidade_008"
        Me.txtidade_008.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_008.TabIndex = 25
        '
        'txtidade_007
        '
        Me.txtidade_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_007.Location = New System.Drawing.Point(140, 80)
        Me.txtidade_007.MaxLength = 3
        Me.txtidade_007.Name = "txtidade_007"
        Me.txtidade_007.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_007.TabIndex = 24
        '
        'txtidade_006
        '
        Me.txtidade_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_006.Location = New System.Drawing.Point(87, 80)
        Me.txtidade_006.MaxLength = 3
        Me.txtidade_006.Name = "txtidade_006"
        Me.txtidade_006.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_006.TabIndex = 23
        '
        'txtidade_005
        '
        Me.txtidade_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_005.Location = New System.Drawing.Point(140, 60)
        Me.txtidade_005.MaxLength = 3
        Me.txtidade_005.Name = "txtidade_005"
        Me.txtidade_005.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_005.TabIndex = 22
        '
        'txtidade_004
        '
        Me.txtidade_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_004.Location = New System.Drawing.Point(87, 60)
        Me.txtidade_004.MaxLength = 3
        Me.txtidade_004.Name = "txtidade_004"
        Me.txtidade_004.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_004.TabIndex = 21
        '
        'txtidade_003
        '
        Me.txtidade_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_003.Location = New System.Drawing.Point(140, 40)
        Me.txtidade_003.MaxLength = 3
        Me.txtidade_003.Name = "txtidade_003"
        Me.txtidade_003.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_003.TabIndex = 20
        '
        'txtidade_002
        '
        Me.txtidade_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_002.Location = New System.Drawing.Point(87, 40)
        Me.txtidade_002.MaxLength = 3
        Me.txtidade_002.Name = "txtidade_002"
        Me.txtidade_002.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_002.TabIndex = 19
        '
        'txtidade_001
        '
        Me.txtidade_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_001.Location = New System.Drawing.Point(140, 20)
        Me.txtidade_001.MaxLength = 3
        Me.txtidade_001.Name = "txtidade_001"
        Me.txtidade_001.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_001.TabIndex = 18
        '
        'txtidade_000
        '
        Me.txtidade_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_000.Location = New System.Drawing.Point(87, 20)
        Me.txtidade_000.MaxLength = 3
        Me.txtidade_000.Name = "txtidade_000"
        Me.txtidade_000.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_000.TabIndex = 17
        '
        'Label6_009
        '
        Me.Label6_009.AutoSize = True
        Me.Label6_009.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_009.Location = New System.Drawing.Point(408, 104)
        Me.Label6_009.Name = "Label6_009"
        Me.Label6_009.Size = New System.Drawing.Size(30, 13)
        Me.Label6_009.TabIndex = 72
        Me.Label6_009.Text = "anos"
        '
        'Label6_008
        '
        Me.Label6_008.AutoSize = True
        Me.Label6_008.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_008.Location = New System.Drawing.Point(408, 84)
        Me.Label6_008.Name = "Label6_008"
        Me.Label6_008.Size = New System.Drawing.Size(30, 13)
        Me.Label6_008.TabIndex = 71
        Me.Label6_008.Text = "anos"
        '
        'Label6_007
        '
        Me.Label6_007.AutoSize = True
        Me.Label6_007.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_007.Location = New System.Drawing.Point(408, 64)
        Me.Label6_007.Name = "Label6_007"
        Me.Label6_007.Size = New System.Drawing.Size(30, 13)
        Me.Label6_007.TabIndex = 70
        Me.Label6_007.Text = "anos"
        '
        'Label6_006
        '
        Me.Label6_006.AutoSize = True
        Me.Label6_006.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_006.Location = New System.Drawing.Point(408, 44)
        Me.Label6_006.Name = "Label6_006"
        Me.Label6_006.Size = New System.Drawing.Size(30, 13)
        Me.Label6_006.TabIndex = 69
        Me.Label6_006.Text = "anos"
        '
        'Label6_005
        '
        Me.Label6_005.AutoSize = True
        Me.Label6_005.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_005.Location = New System.Drawing.Point(408, 24)
        Me.Label6_005.Name = "Label6_005"
        Me.Label6_005.Size = New System.Drawing.Size(30, 13)
        Me.Label6_005.TabIndex = 68
        Me.Label6_005.Text = "anos"
        '
        'Label5_009
        '
        Me.Label5_009.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_009.Location = New System.Drawing.Point(259, 104)
        Me.Label5_009.Name = "Label5_009"
        Me.Label5_009.Size = New System.Drawing.Size(62, 13)
        Me.Label5_009.TabIndex = 67
        Me.Label5_009.Text = "Faixa 10: De"
        '
        'Label5_008
        '
        Me.Label5_008.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_008.Location = New System.Drawing.Point(259, 84)
        Me.Label5_008.Name = "Label5_008"
        Me.Label5_008.Size = New System.Drawing.Size(62, 13)
        Me.Label5_008.TabIndex = 66
        Me.Label5_008.Text = "Faixa 9:   De"
        '
        'Label5_007
        '
        Me.Label5_007.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_007.Location = New System.Drawing.Point(259, 64)
        Me.Label5_007.Name = "Label5_007"
        Me.Label5_007.Size = New System.Drawing.Size(62, 13)
        Me.Label5_007.TabIndex = 65
        Me.Label5_007.Text = "Faixa 8:   De"
        '
        'Label5_006
        '
        Me.Label5_006.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_006.Location = New System.Drawing.Point(259, 44)
        Me.Label5_006.Name = "Label5_006"
        Me.Label5_006.Size = New System.Drawing.Size(62, 13)
        Me.Label5_006.TabIndex = 64
        Me.Label5_006.Text = "Faixa 7:   De"
        '
        'Label5_005
        '
        Me.Label5_005.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_005.Location = New System.Drawing.Point(259, 24)
        Me.Label5_005.Name = "Label5_005"
        Me.Label5_005.Size = New System.Drawing.Size(62, 13)
        Me.Label5_005.TabIndex = 63
        Me.Label5_005.Text = "Faixa 6:   De"
        '
        'Label4_009
        '
        Me.Label4_009.AutoSize = True
        Me.Label4_009.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_009.Location = New System.Drawing.Point(352, 104)
        Me.Label4_009.Name = "Label4_009"
        Me.Label4_009.Size = New System.Drawing.Size(22, 13)
        Me.Label4_009.TabIndex = 62
        Me.Label4_009.Text = "até"
        '
        'Label4_008
        '
        Me.Label4_008.AutoSize = True
        Me.Label4_008.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_008.Location = New System.Drawing.Point(352, 84)
        Me.Label4_008.Name = "Label4_008"
        Me.Label4_008.Size = New System.Drawing.Size(22, 13)
        Me.Label4_008.TabIndex = 61
        Me.Label4_008.Text = "até"
        '
        'Label4_007
        '
        Me.Label4_007.AutoSize = True
        Me.Label4_007.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_007.Location = New System.Drawing.Point(352, 64)
        Me.Label4_007.Name = "Label4_007"
        Me.Label4_007.Size = New System.Drawing.Size(22, 13)
        Me.Label4_007.TabIndex = 60
        Me.Label4_007.Text = "até"
        '
        'Label4_006
        '
        Me.Label4_006.AutoSize = True
        Me.Label4_006.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_006.Location = New System.Drawing.Point(352, 44)
        Me.Label4_006.Name = "Label4_006"
        Me.Label4_006.Size = New System.Drawing.Size(22, 13)
        Me.Label4_006.TabIndex = 59
        Me.Label4_006.Text = "até"
        '
        'Label4_005
        '
        Me.Label4_005.AutoSize = True
        Me.Label4_005.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_005.Location = New System.Drawing.Point(352, 24)
        Me.Label4_005.Name = "Label4_005"
        Me.Label4_005.Size = New System.Drawing.Size(22, 13)
        Me.Label4_005.TabIndex = 58
        Me.Label4_005.Text = "até"
        '
        'Label6_004
        '
        Me.Label6_004.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_004.Location = New System.Drawing.Point(172, 104)
        Me.Label6_004.Name = "Label6_004"
        Me.Label6_004.Size = New System.Drawing.Size(35, 13)
        Me.Label6_004.TabIndex = 57
        Me.Label6_004.Text = "anos"
        '
        'Label6_003
        '
        Me.Label6_003.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_003.Location = New System.Drawing.Point(172, 84)
        Me.Label6_003.Name = "Label6_003"
        Me.Label6_003.Size = New System.Drawing.Size(35, 13)
        Me.Label6_003.TabIndex = 56
        Me.Label6_003.Text = "anos"
        '
        'Label6_002
        '
        Me.Label6_002.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_002.Location = New System.Drawing.Point(172, 64)
        Me.Label6_002.Name = "Label6_002"
        Me.Label6_002.Size = New System.Drawing.Size(35, 13)
        Me.Label6_002.TabIndex = 55
        Me.Label6_002.Text = "anos"
        '
        'Label6_001
        '
        Me.Label6_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_001.Location = New System.Drawing.Point(172, 44)
        Me.Label6_001.Name = "Label6_001"
        Me.Label6_001.Size = New System.Drawing.Size(35, 13)
        Me.Label6_001.TabIndex = 54
        Me.Label6_001.Text = "anos"
        '
        'Label6_000
        '
        Me.Label6_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_000.Location = New System.Drawing.Point(172, 24)
        Me.Label6_000.Name = "Label6_000"
        Me.Label6_000.Size = New System.Drawing.Size(35, 13)
        Me.Label6_000.TabIndex = 53
        Me.Label6_000.Text = "anos"
        '
        'Label5_004
        '
        Me.Label5_004.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_004.Location = New System.Drawing.Point(23, 104)
        Me.Label5_004.Name = "Label5_004"
        Me.Label5_004.Size = New System.Drawing.Size(62, 13)
        Me.Label5_004.TabIndex = 52
        Me.Label5_004.Text = "Faixa 5:   De"
        '
        'Label5_003
        '
        Me.Label5_003.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_003.Location = New System.Drawing.Point(23, 84)
        Me.Label5_003.Name = "Label5_003"
        Me.Label5_003.Size = New System.Drawing.Size(62, 13)
        Me.Label5_003.TabIndex = 51
        Me.Label5_003.Text = "Faixa 4:   De"
        '
        'Label5_002
        '
        Me.Label5_002.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_002.Location = New System.Drawing.Point(23, 64)
        Me.Label5_002.Name = "Label5_002"
        Me.Label5_002.Size = New System.Drawing.Size(62, 13)
        Me.Label5_002.TabIndex = 50
        Me.Label5_002.Text = "Faixa 3:   De"
        '
        'Label5_001
        '
        Me.Label5_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_001.Location = New System.Drawing.Point(23, 44)
        Me.Label5_001.Name = "Label5_001"
        Me.Label5_001.Size = New System.Drawing.Size(62, 13)
        Me.Label5_001.TabIndex = 49
        Me.Label5_001.Text = "Faixa 2:   De"
        '
        'Label5_000
        '
        Me.Label5_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_000.Location = New System.Drawing.Point(23, 24)
        Me.Label5_000.Name = "Label5_000"
        Me.Label5_000.Size = New System.Drawing.Size(62, 13)
        Me.Label5_000.TabIndex = 48
        Me.Label5_000.Text = "Faixa 1:   De"
        '
        'Label4_004
        '
        Me.Label4_004.AutoSize = True
        Me.Label4_004.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_004.Location = New System.Drawing.Point(115, 103)
        Me.Label4_004.Name = "Label4_004"
        Me.Label4_004.Size = New System.Drawing.Size(22, 13)
        Me.Label4_004.TabIndex = 47
        Me.Label4_004.Text = "até"
        '
        'Label4_003
        '
        Me.Label4_003.AutoSize = True
        Me.Label4_003.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_003.Location = New System.Drawing.Point(115, 83)
        Me.Label4_003.Name = "Label4_003"
        Me.Label4_003.Size = New System.Drawing.Size(22, 13)
        Me.Label4_003.TabIndex = 46
        Me.Label4_003.Text = "até"
        '
        'Label4_002
        '
        Me.Label4_002.AutoSize = True
        Me.Label4_002.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_002.Location = New System.Drawing.Point(115, 63)
        Me.Label4_002.Name = "Label4_002"
        Me.Label4_002.Size = New System.Drawing.Size(22, 13)
        Me.Label4_002.TabIndex = 45
        Me.Label4_002.Text = "até"
        '
        'Label4_001
        '
        Me.Label4_001.AutoSize = True
        Me.Label4_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_001.Location = New System.Drawing.Point(115, 43)
        Me.Label4_001.Name = "Label4_001"
        Me.Label4_001.Size = New System.Drawing.Size(22, 13)
        Me.Label4_001.TabIndex = 44
        Me.Label4_001.Text = "até"
        '
        'Label4_000
        '
        Me.Label4_000.AutoSize = True
        Me.Label4_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_000.Location = New System.Drawing.Point(115, 23)
        Me.Label4_000.Name = "Label4_000"
        Me.Label4_000.Size = New System.Drawing.Size(22, 13)
        Me.Label4_000.TabIndex = 43
        Me.Label4_000.Text = "até"
        '
        'SSTab_param_TabPage1
        '
        Me.SSTab_param_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_param_TabPage1.Controls.Add(Me.cmdTpDepDesmTodos)
        Me.SSTab_param_TabPage1.Controls.Add(Me.cmdTpDepSelTodos)
        Me.SSTab_param_TabPage1.Controls.Add(Me.Frame4)
        Me.SSTab_param_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_param_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_param_TabPage1.Name = "SSTab_param_TabPage1"
        Me.SSTab_param_TabPage1.Size = New System.Drawing.Size(525, 149)
        Me.SSTab_param_TabPage1.TabIndex = 1
        Me.SSTab_param_TabPage1.Text = "Tipos de Dependentes"
        '
        'cmdTpDepDesmTodos
        '
        Me.cmdTpDepDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTpDepDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTpDepDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTpDepDesmTodos.Location = New System.Drawing.Point(412, 108)
        Me.cmdTpDepDesmTodos.Name = "cmdTpDepDesmTodos"
        Me.cmdTpDepDesmTodos.Size = New System.Drawing.Size(101, 22)
        Me.cmdTpDepDesmTodos.TabIndex = 88
        Me.cmdTpDepDesmTodos.Text = "&Desmarca Todos"
        Me.cmdTpDepDesmTodos.UseVisualStyleBackColor = False
        '
        'cmdTpDepSelTodos
        '
        Me.cmdTpDepSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTpDepSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTpDepSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTpDepSelTodos.Location = New System.Drawing.Point(412, 76)
        Me.cmdTpDepSelTodos.Name = "cmdTpDepSelTodos"
        Me.cmdTpDepSelTodos.Size = New System.Drawing.Size(101, 22)
        Me.cmdTpDepSelTodos.TabIndex = 87
        Me.cmdTpDepSelTodos.Text = "&Seleciona Todos"
        Me.cmdTpDepSelTodos.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.lstTpDep)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(36, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(358, 135)
        Me.Frame4.TabIndex = 85
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Seleção de Tipos de Dependentes"
        '
        'lstTpDep
        '
        Me.lstTpDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTpDep.Location = New System.Drawing.Point(16, 20)
        Me.lstTpDep.Name = "lstTpDep"
        Me.lstTpDep.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstTpDep.Size = New System.Drawing.Size(329, 108)
        Me.lstTpDep.Sorted = True
        Me.lstTpDep.TabIndex = 86
        '
        'SSTab_param_TabPage2
        '
        Me.SSTab_param_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_param_TabPage2.Controls.Add(Me.cmdTpBenDesmTodos)
        Me.SSTab_param_TabPage2.Controls.Add(Me.cmdTpBenSelTodos)
        Me.SSTab_param_TabPage2.Controls.Add(Me.Frame5)
        Me.SSTab_param_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_param_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_param_TabPage2.Name = "SSTab_param_TabPage2"
        Me.SSTab_param_TabPage2.Size = New System.Drawing.Size(525, 149)
        Me.SSTab_param_TabPage2.TabIndex = 2
        Me.SSTab_param_TabPage2.Text = "Tipos de Beneficiários"
        '
        'cmdTpBenDesmTodos
        '
        Me.cmdTpBenDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTpBenDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTpBenDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTpBenDesmTodos.Location = New System.Drawing.Point(412, 108)
        Me.cmdTpBenDesmTodos.Name = "cmdTpBenDesmTodos"
        Me.cmdTpBenDesmTodos.Size = New System.Drawing.Size(101, 22)
        Me.cmdTpBenDesmTodos.TabIndex = 92
        Me.cmdTpBenDesmTodos.Text = "&Desmarca Todos"
        Me.cmdTpBenDesmTodos.UseVisualStyleBackColor = False
        '
        'cmdTpBenSelTodos
        '
        Me.cmdTpBenSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTpBenSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTpBenSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTpBenSelTodos.Location = New System.Drawing.Point(412, 76)
        Me.cmdTpBenSelTodos.Name = "cmdTpBenSelTodos"
        Me.cmdTpBenSelTodos.Size = New System.Drawing.Size(101, 22)
        Me.cmdTpBenSelTodos.TabIndex = 91
        Me.cmdTpBenSelTodos.Text = "&Seleciona Todos"
        Me.cmdTpBenSelTodos.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.lstTpBen)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(36, 8)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(358, 135)
        Me.Frame5.TabIndex = 89
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Seleção de Tipos de Dependentes"
        '
        'lstTpBen
        '
        Me.lstTpBen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTpBen.Location = New System.Drawing.Point(16, 20)
        Me.lstTpBen.Name = "lstTpBen"
        Me.lstTpBen.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstTpBen.Size = New System.Drawing.Size(329, 108)
        Me.lstTpBen.Sorted = True
        Me.lstTpBen.TabIndex = 90
        '
        'Line1
        '
        Me.Line1.Container = Me.frmidade
        Me.Line1.Name = "Line1"
        Me.Line1.Name6 = "Line1"
        Me.Line1.ParentForm = Me
        Me.Line1.X1 = CType(3420.0!, Single)
        Me.Line1.X2 = CType(3420.0!, Single)
        Me.Line1.Y1 = CType(300.0!, Single)
        Me.Line1.Y2 = CType(1800.0!, Single)
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkcargo_000)
        Me.Frame2.Controls.Add(Me.chkcargo_001)
        Me.Frame2.Controls.Add(Me.chkcargo_002)
        Me.Frame2.Controls.Add(Me.optOpcEmis_000)
        Me.Frame2.Controls.Add(Me.optOpcEmis_001)
        Me.Frame2.Controls.Add(Me.optOpcEmis_002)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 213)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(153, 83)
        Me.Frame2.TabIndex = 39
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Opções de Quebra"
        '
        'chkcargo_000
        '
        Me.chkcargo_000.BackColor = System.Drawing.SystemColors.Control
        Me.chkcargo_000.Enabled = False
        Me.chkcargo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcargo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcargo_000.Location = New System.Drawing.Point(92, 20)
        Me.chkcargo_000.Name = "chkcargo_000"
        Me.chkcargo_000.Size = New System.Drawing.Size(57, 17)
        Me.chkcargo_000.TabIndex = 78
        Me.chkcargo_000.Text = "Cargo"
        Me.chkcargo_000.UseVisualStyleBackColor = False
        '
        'chkcargo_001
        '
        Me.chkcargo_001.BackColor = System.Drawing.SystemColors.Control
        Me.chkcargo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcargo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcargo_001.Location = New System.Drawing.Point(92, 40)
        Me.chkcargo_001.Name = "chkcargo_001"
        Me.chkcargo_001.Size = New System.Drawing.Size(57, 17)
        Me.chkcargo_001.TabIndex = 77
        Me.chkcargo_001.Text = "Cargo"
        Me.chkcargo_001.UseVisualStyleBackColor = False
        '
        'chkcargo_002
        '
        Me.chkcargo_002.BackColor = System.Drawing.SystemColors.Control
        Me.chkcargo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcargo_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcargo_002.Location = New System.Drawing.Point(92, 60)
        Me.chkcargo_002.Name = "chkcargo_002"
        Me.chkcargo_002.Size = New System.Drawing.Size(57, 17)
        Me.chkcargo_002.TabIndex = 76
        Me.chkcargo_002.Text = "Cargo"
        Me.chkcargo_002.UseVisualStyleBackColor = False
        '
        'optOpcEmis_000
        '
        Me.optOpcEmis_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_000.Location = New System.Drawing.Point(16, 20)
        Me.optOpcEmis_000.Name = "optOpcEmis_000"
        Me.optOpcEmis_000.Size = New System.Drawing.Size(73, 16)
        Me.optOpcEmis_000.TabIndex = 8
        Me.optOpcEmis_000.TabStop = True
        Me.optOpcEmis_000.Text = "Empresa"
        Me.optOpcEmis_000.UseVisualStyleBackColor = False
        '
        'optOpcEmis_001
        '
        Me.optOpcEmis_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_001.Location = New System.Drawing.Point(16, 40)
        Me.optOpcEmis_001.Name = "optOpcEmis_001"
        Me.optOpcEmis_001.Size = New System.Drawing.Size(73, 16)
        Me.optOpcEmis_001.TabIndex = 9
        Me.optOpcEmis_001.TabStop = True
        Me.optOpcEmis_001.Text = "Filial"
        Me.optOpcEmis_001.UseVisualStyleBackColor = False
        '
        'optOpcEmis_002
        '
        Me.optOpcEmis_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_002.Location = New System.Drawing.Point(16, 60)
        Me.optOpcEmis_002.Name = "optOpcEmis_002"
        Me.optOpcEmis_002.Size = New System.Drawing.Size(73, 16)
        Me.optOpcEmis_002.TabIndex = 10
        Me.optOpcEmis_002.TabStop = True
        Me.optOpcEmis_002.Text = "Lotação"
        Me.optOpcEmis_002.UseVisualStyleBackColor = False
        '
        'txNomeLotacao
        '
        Me.txNomeLotacao.Enabled = False
        Me.txNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeLotacao.Location = New System.Drawing.Point(72, 340)
        Me.txNomeLotacao.Name = "txNomeLotacao"
        Me.txNomeLotacao.Size = New System.Drawing.Size(419, 20)
        Me.txNomeLotacao.TabIndex = 15
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.DisabledPicture = CType(resources.GetObject("cmdPLst_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(496, 339)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 16
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.lstTpPes)
        Me.Frame3.Controls.Add(Me.cmdSelTodos)
        Me.Frame3.Controls.Add(Me.cmdDesmTodos)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(228, 87)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(318, 123)
        Me.Frame3.TabIndex = 38
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Seleção de Tipos de Pessoa"
        '
        'lstTpPes
        '
        Me.lstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTpPes.Location = New System.Drawing.Point(20, 20)
        Me.lstTpPes.Name = "lstTpPes"
        Me.lstTpPes.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstTpPes.Size = New System.Drawing.Size(277, 69)
        Me.lstTpPes.Sorted = True
        Me.lstTpPes.TabIndex = 5
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(44, 94)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(101, 22)
        Me.cmdSelTodos.TabIndex = 6
        Me.cmdSelTodos.Text = "&Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'cmdDesmTodos
        '
        Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodos.Location = New System.Drawing.Point(172, 94)
        Me.cmdDesmTodos.Name = "cmdDesmTodos"
        Me.cmdDesmTodos.Size = New System.Drawing.Size(101, 22)
        Me.cmdDesmTodos.TabIndex = 7
        Me.cmdDesmTodos.Text = "&Desmarca Todos"
        Me.cmdDesmTodos.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(544, 360)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 96
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optOpc_004)
        Me.Frame1.Controls.Add(Me.optOpc_003)
        Me.Frame1.Controls.Add(Me.optOpc_002)
        Me.Frame1.Controls.Add(Me.optOpc_001)
        Me.Frame1.Controls.Add(Me.optOpc_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 87)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(209, 123)
        Me.Frame1.TabIndex = 37
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Resumos"
        '
        'optOpc_004
        '
        Me.optOpc_004.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_004.Location = New System.Drawing.Point(16, 40)
        Me.optOpc_004.Name = "optOpc_004"
        Me.optOpc_004.Size = New System.Drawing.Size(137, 18)
        Me.optOpc_004.TabIndex = 1
        Me.optOpc_004.TabStop = True
        Me.optOpc_004.Text = "Geral (por empresa)"
        Me.optOpc_004.UseVisualStyleBackColor = False
        '
        'optOpc_003
        '
        Me.optOpc_003.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_003.Location = New System.Drawing.Point(16, 20)
        Me.optOpc_003.Name = "optOpc_003"
        Me.optOpc_003.Size = New System.Drawing.Size(89, 18)
        Me.optOpc_003.TabIndex = 0
        Me.optOpc_003.TabStop = True
        Me.optOpc_003.Text = "Unificado"
        Me.optOpc_003.UseVisualStyleBackColor = False
        '
        'optOpc_002
        '
        Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_002.Location = New System.Drawing.Point(16, 100)
        Me.optOpc_002.Name = "optOpc_002"
        Me.optOpc_002.Size = New System.Drawing.Size(141, 18)
        Me.optOpc_002.TabIndex = 4
        Me.optOpc_002.TabStop = True
        Me.optOpc_002.Text = "Lotação Específica"
        Me.optOpc_002.UseVisualStyleBackColor = False
        '
        'optOpc_001
        '
        Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_001.Location = New System.Drawing.Point(16, 80)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(121, 18)
        Me.optOpc_001.TabIndex = 3
        Me.optOpc_001.TabStop = True
        Me.optOpc_001.Text = "Filial Específica"
        Me.optOpc_001.UseVisualStyleBackColor = False
        '
        'optOpc_000
        '
        Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_000.Location = New System.Drawing.Point(16, 60)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(129, 18)
        Me.optOpc_000.TabIndex = 2
        Me.optOpc_000.TabStop = True
        Me.optOpc_000.Text = "Empresa Corrente"
        Me.optOpc_000.UseVisualStyleBackColor = False
        '
        'txeDataFinal
        '
        Me.txeDataFinal.AllowPromptAsInput = False
        Me.txeDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataFinal.HidePromptOnLeave = True
        Me.txeDataFinal.Location = New System.Drawing.Point(432, 240)
        Me.txeDataFinal.Mask = "##/##/####"
        Me.txeDataFinal.Name = "txeDataFinal"
        Me.txeDataFinal.ResetOnPrompt = False
        Me.txeDataFinal.ResetOnSpace = False
        Me.txeDataFinal.Size = New System.Drawing.Size(89, 20)
        Me.txeDataFinal.TabIndex = 14
        Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(558, 39)
        Me.CRTBAR1.TabIndex = 93
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 94
        Me.Label7.Text = "Filial"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(428, 264)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Data base do relatório."
        '
        'Shape2
        '
        Me.Shape2.Container = Me
        Me.Shape2.Height = CType(855.0!, Single)
        Me.Shape2.Left = CType(6300.0!, Single)
        Me.Shape2.Name = "Shape2"
        Me.Shape2.Name6 = "Shape2"
        Me.Shape2.ParentForm = Me
        Me.Shape2.Top = CType(3300.0!, Single)
        Me.Shape2.Width = CType(1875.0!, Single)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(429, 224)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 13)
        Me.Label9.TabIndex = 79
        Me.Label9.Text = "Data de referência"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(41, 315)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "Filial"
        '
        'Shape1
        '
        Me.Shape1.Container = Me
        Me.Shape1.Height = CType(915.0!, Single)
        Me.Shape1.Left = CType(180.0!, Single)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Name6 = "Shape1"
        Me.Shape1.ParentForm = Me
        Me.Shape1.Top = CType(4560.0!, Single)
        Me.Shape1.Width = CType(7995.0!, Single)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(22, 343)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Lotação"
        '
        'f76DepRelPerfilEstatistico
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(558, 561)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.chkAnalitico)
        Me.Controls.Add(Me.CRFILIAL1)
        Me.Controls.Add(Me.frEstrLot)
        Me.Controls.Add(Me.SSTab_param)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.txNomeLotacao)
        Me.Controls.Add(Me.cmdPLst_001)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.txeDataFinal)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(113, 96)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76DepRelPerfilEstatistico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Perfil Estatístico Dependentes"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEstrLot.ResumeLayout(False)
        Me.frEstrLot.PerformLayout()
        CType(Me.SSTab_param, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab_param.ResumeLayout(False)
        Me.SSTab_param_TabPage0.ResumeLayout(False)
        Me.frmidade.ResumeLayout(False)
        Me.frmidade.PerformLayout()
        Me.SSTab_param_TabPage1.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.SSTab_param_TabPage2.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
