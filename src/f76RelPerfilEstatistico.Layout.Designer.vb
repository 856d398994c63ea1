Partial Class f76RelPerfilEstatistico
    Inherits VBLibrary.VB6Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76RelPerfilEstatistico))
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
        Me.frmtempo = New VBLibrary.VB6Frame
        Me.txttempo_000 = New VBLibrary.VB6TextBox
        Me.txttempo_001 = New VBLibrary.VB6TextBox
        Me.txttempo_002 = New VBLibrary.VB6TextBox
        Me.txttempo_003 = New VBLibrary.VB6TextBox
        Me.txttempo_004 = New VBLibrary.VB6TextBox
        Me.txttempo_005 = New VBLibrary.VB6TextBox
        Me.txttempo_006 = New VBLibrary.VB6TextBox
        Me.txttempo_007 = New VBLibrary.VB6TextBox
        Me.txttempo_008 = New VBLibrary.VB6TextBox
        Me.txttempo_009 = New VBLibrary.VB6TextBox
        Me.txttempo_010 = New VBLibrary.VB6TextBox
        Me.txttempo_011 = New VBLibrary.VB6TextBox
        Me.txttempo_012 = New VBLibrary.VB6TextBox
        Me.txttempo_013 = New VBLibrary.VB6TextBox
        Me.txttempo_014 = New VBLibrary.VB6TextBox
        Me.txttempo_015 = New VBLibrary.VB6TextBox
        Me.txttempo_016 = New VBLibrary.VB6TextBox
        Me.txttempo_017 = New VBLibrary.VB6TextBox
        Me.txttempo_018 = New VBLibrary.VB6TextBox
        Me.txttempo_019 = New VBLibrary.VB6TextBox
        Me.Label4_010 = New VBLibrary.VB6Label
        Me.Label4_011 = New VBLibrary.VB6Label
        Me.Label4_012 = New VBLibrary.VB6Label
        Me.Label4_013 = New VBLibrary.VB6Label
        Me.Label4_014 = New VBLibrary.VB6Label
        Me.Label5_010 = New VBLibrary.VB6Label
        Me.Label5_011 = New VBLibrary.VB6Label
        Me.Label5_012 = New VBLibrary.VB6Label
        Me.Label5_013 = New VBLibrary.VB6Label
        Me.Label5_014 = New VBLibrary.VB6Label
        Me.Label6_010 = New VBLibrary.VB6Label
        Me.Label6_011 = New VBLibrary.VB6Label
        Me.Label6_012 = New VBLibrary.VB6Label
        Me.Label6_013 = New VBLibrary.VB6Label
        Me.Label6_014 = New VBLibrary.VB6Label
        Me.Label4_015 = New VBLibrary.VB6Label
        Me.Label4_016 = New VBLibrary.VB6Label
        Me.Label4_017 = New VBLibrary.VB6Label
        Me.Label4_018 = New VBLibrary.VB6Label
        Me.Label4_019 = New VBLibrary.VB6Label
        Me.Label5_015 = New VBLibrary.VB6Label
        Me.Label5_016 = New VBLibrary.VB6Label
        Me.Label5_017 = New VBLibrary.VB6Label
        Me.Label5_018 = New VBLibrary.VB6Label
        Me.Label5_019 = New VBLibrary.VB6Label
        Me.Label6_015 = New VBLibrary.VB6Label
        Me.Label6_016 = New VBLibrary.VB6Label
        Me.Label6_017 = New VBLibrary.VB6Label
        Me.Label6_018 = New VBLibrary.VB6Label
        Me.Label6_019 = New VBLibrary.VB6Label
        Me.SSTab_param_TabPage2 = New System.Windows.Forms.TabPage
        Me.frmnivelsal = New VBLibrary.VB6Frame
        Me.txtnivelsal_019 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_018 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_017 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_016 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_015 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_014 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_013 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_012 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_011 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_010 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_009 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_008 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_007 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_006 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_005 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_004 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_003 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_002 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_001 = New VBLibrary.VB6TextBox
        Me.txtnivelsal_000 = New VBLibrary.VB6TextBox
        Me.Label5_020 = New VBLibrary.VB6Label
        Me.Label5_021 = New VBLibrary.VB6Label
        Me.Label5_022 = New VBLibrary.VB6Label
        Me.Label5_023 = New VBLibrary.VB6Label
        Me.Label5_024 = New VBLibrary.VB6Label
        Me.Label4_020 = New VBLibrary.VB6Label
        Me.Label4_021 = New VBLibrary.VB6Label
        Me.Label4_022 = New VBLibrary.VB6Label
        Me.Label4_023 = New VBLibrary.VB6Label
        Me.Label4_024 = New VBLibrary.VB6Label
        Me.Label5_025 = New VBLibrary.VB6Label
        Me.Label5_026 = New VBLibrary.VB6Label
        Me.Label5_027 = New VBLibrary.VB6Label
        Me.Label5_028 = New VBLibrary.VB6Label
        Me.Label5_029 = New VBLibrary.VB6Label
        Me.Label4_025 = New VBLibrary.VB6Label
        Me.Label4_026 = New VBLibrary.VB6Label
        Me.Label4_027 = New VBLibrary.VB6Label
        Me.Label4_028 = New VBLibrary.VB6Label
        Me.Label4_029 = New VBLibrary.VB6Label
        Me.Line1 = New VBLibrary.VB6Line
        Me.Line2_000 = New VBLibrary.VB6Line
        Me.Line2_001 = New VBLibrary.VB6Line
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
        Me.txeDataInicial = New VBLibrary.VB6MaskEdBox
        Me.txeDataFinal = New VBLibrary.VB6MaskEdBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Shape2 = New VBLibrary.VB6Shape
        Me.Label1 = New VBLibrary.VB6Label
        Me.Frame4 = New VBLibrary.VB6Frame
        Me.optQbrSec_001 = New VBLibrary.VB6OptionButton
        Me.optQbrSec_000 = New VBLibrary.VB6OptionButton
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEstrLot.SuspendLayout()
        CType(Me.SSTab_param, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab_param.SuspendLayout()
        Me.SSTab_param_TabPage0.SuspendLayout()
        Me.frmidade.SuspendLayout()
        Me.SSTab_param_TabPage1.SuspendLayout()
        Me.frmtempo.SuspendLayout()
        Me.SSTab_param_TabPage2.SuspendLayout()
        Me.frmnivelsal.SuspendLayout()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line2_000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line2_001, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label96)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(575, 49)
        Me.Picture1.TabIndex = 177
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 179
        Me.lblTitulo.Text = "Impressão"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(28, 24)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(143, 13)
        Me.Label96.TabIndex = 178
        Me.Label96.Text = "Emissão do Perfil Estatístico."
        '
        'CRFILIAL1
        '
        Me.CRFILIAL1.BackColor = System.Drawing.SystemColors.Control
        Me.CRFILIAL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRFILIAL1.Location = New System.Drawing.Point(62, 323)
        Me.CRFILIAL1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRFILIAL1.Name = "CRFILIAL1"
        Me.CRFILIAL1.Size = New System.Drawing.Size(365, 24)
        Me.CRFILIAL1.TabIndex = 176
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
        Me.frEstrLot.Location = New System.Drawing.Point(172, 207)
        Me.frEstrLot.Name = "frEstrLot"
        Me.frEstrLot.Size = New System.Drawing.Size(259, 113)
        Me.frEstrLot.TabIndex = 166
        Me.frEstrLot.TabStop = False
        Me.frEstrLot.Text = "Código da Lotação"
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(212, 55)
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
        Me.txSubDvLot.Location = New System.Drawing.Point(32, 56)
        Me.txSubDvLot.Name = "txSubDvLot"
        Me.txSubDvLot.Size = New System.Drawing.Size(177, 20)
        Me.txSubDvLot.TabIndex = 167
        '
        'opEstrLot_001
        '
        Me.opEstrLot_001.BackColor = System.Drawing.SystemColors.Control
        Me.opEstrLot_001.Enabled = False
        Me.opEstrLot_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEstrLot_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEstrLot_001.Location = New System.Drawing.Point(16, 38)
        Me.opEstrLot_001.Name = "opEstrLot_001"
        Me.opEstrLot_001.Size = New System.Drawing.Size(99, 16)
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
        Me.opEstrLot_000.Location = New System.Drawing.Point(16, 19)
        Me.opEstrLot_000.Name = "opEstrLot_000"
        Me.opEstrLot_000.Size = New System.Drawing.Size(87, 16)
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
        Me.SSTab_param.Multiline = True
        Me.SSTab_param.Name = "SSTab_param"
        Me.SSTab_param.SelectedIndex = 0
        Me.SSTab_param.ShowToolTips = True
        Me.SSTab_param.Size = New System.Drawing.Size(557, 178)
        Me.SSTab_param.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab_param.Tab = CType(0, Short)
        Me.SSTab_param.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab_param.TabIndex = 82
        Me.SSTab_param.TabMaxWidth = 0.0!
        Me.SSTab_param.TabStop = False
        '
        'SSTab_param_TabPage0
        '
        Me.SSTab_param_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_param_TabPage0.Controls.Add(Me.frmidade)
        Me.SSTab_param_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_param_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_param_TabPage0.Name = "SSTab_param_TabPage0"
        Me.SSTab_param_TabPage0.Size = New System.Drawing.Size(549, 150)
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
        Me.frmidade.Location = New System.Drawing.Point(36, 4)
        Me.frmidade.Name = "frmidade"
        Me.frmidade.Size = New System.Drawing.Size(457, 141)
        Me.frmidade.TabIndex = 135
        Me.frmidade.TabStop = False
        Me.frmidade.Text = "Idade"
        '
        'txtidade_019
        '
        Me.txtidade_019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_019.Location = New System.Drawing.Point(376, 112)
        Me.txtidade_019.MaxLength = 3
        Me.txtidade_019.Name = "txtidade_019"
        Me.txtidade_019.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_019.TabIndex = 37
        '
        'txtidade_018
        '
        Me.txtidade_018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_018.Location = New System.Drawing.Point(317, 112)
        Me.txtidade_018.MaxLength = 3
        Me.txtidade_018.Name = "txtidade_018"
        Me.txtidade_018.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_018.TabIndex = 36
        '
        'txtidade_017
        '
        Me.txtidade_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_017.Location = New System.Drawing.Point(376, 90)
        Me.txtidade_017.MaxLength = 3
        Me.txtidade_017.Name = "txtidade_017"
        Me.txtidade_017.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_017.TabIndex = 35
        '
        'txtidade_016
        '
        Me.txtidade_016.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_016.Location = New System.Drawing.Point(317, 90)
        Me.txtidade_016.MaxLength = 3
        Me.txtidade_016.Name = "txtidade_016"
        Me.txtidade_016.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_016.TabIndex = 34
        '
        'txtidade_015
        '
        Me.txtidade_015.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_015.Location = New System.Drawing.Point(376, 68)
        Me.txtidade_015.MaxLength = 3
        Me.txtidade_015.Name = "txtidade_015"
        Me.txtidade_015.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_015.TabIndex = 33
        '
        'txtidade_014
        '
        Me.txtidade_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_014.Location = New System.Drawing.Point(317, 68)
        Me.txtidade_014.MaxLength = 3
        Me.txtidade_014.Name = "txtidade_014"
        Me.txtidade_014.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_014.TabIndex = 32
        '
        'txtidade_013
        '
        Me.txtidade_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_013.Location = New System.Drawing.Point(376, 46)
        Me.txtidade_013.MaxLength = 3
        Me.txtidade_013.Name = "txtidade_013"
        Me.txtidade_013.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_013.TabIndex = 31
        '
        'txtidade_012
        '
        Me.txtidade_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_012.Location = New System.Drawing.Point(317, 46)
        Me.txtidade_012.MaxLength = 3
        Me.txtidade_012.Name = "txtidade_012"
        Me.txtidade_012.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_012.TabIndex = 30
        '
        'txtidade_011
        '
        Me.txtidade_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_011.Location = New System.Drawing.Point(376, 24)
        Me.txtidade_011.MaxLength = 3
        Me.txtidade_011.Name = "txtidade_011"
        Me.txtidade_011.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_011.TabIndex = 29
        '
        'txtidade_010
        '
        Me.txtidade_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_010.Location = New System.Drawing.Point(317, 24)
        Me.txtidade_010.MaxLength = 3
        Me.txtidade_010.Name = "txtidade_010"
        Me.txtidade_010.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_010.TabIndex = 28
        '
        'txtidade_009
        '
        Me.txtidade_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_009.Location = New System.Drawing.Point(140, 112)
        Me.txtidade_009.MaxLength = 3
        Me.txtidade_009.Name = "txtidade_009"
        Me.txtidade_009.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_009.TabIndex = 27
        '
        'txtidade_008
        '
        Me.txtidade_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_008.Location = New System.Drawing.Point(82, 112)
        Me.txtidade_008.MaxLength = 3
        Me.txtidade_008.Name = "txtidade_008"
        Me.txtidade_008.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_008.TabIndex = 26
        '
        'txtidade_007
        '
        Me.txtidade_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_007.Location = New System.Drawing.Point(140, 90)
        Me.txtidade_007.MaxLength = 3
        Me.txtidade_007.Name = "txtidade_007"
        Me.txtidade_007.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_007.TabIndex = 25
        '
        'txtidade_006
        '
        Me.txtidade_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_006.Location = New System.Drawing.Point(82, 90)
        Me.txtidade_006.MaxLength = 3
        Me.txtidade_006.Name = "txtidade_006"
        Me.txtidade_006.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_006.TabIndex = 24
        '
        'txtidade_005
        '
        Me.txtidade_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_005.Location = New System.Drawing.Point(140, 68)
        Me.txtidade_005.MaxLength = 3
        Me.txtidade_005.Name = "txtidade_005"
        Me.txtidade_005.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_005.TabIndex = 23
        '
        'txtidade_004
        '
        Me.txtidade_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_004.Location = New System.Drawing.Point(82, 68)
        Me.txtidade_004.MaxLength = 3
        Me.txtidade_004.Name = "txtidade_004"
        Me.txtidade_004.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_004.TabIndex = 22
        '
        'txtidade_003
        '
        Me.txtidade_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_003.Location = New System.Drawing.Point(140, 46)
        Me.txtidade_003.MaxLength = 3
        Me.txtidade_003.Name = "txtidade_003"
        Me.txtidade_003.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_003.TabIndex = 21
        '
        'txtidade_002
        '
        Me.txtidade_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_002.Location = New System.Drawing.Point(82, 46)
        Me.txtidade_002.MaxLength = 3
        Me.txtidade_002.Name = "txtidade_002"
        Me.txtidade_002.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_002.TabIndex = 20
        '
        'txtidade_001
        '
        Me.txtidade_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_001.Location = New System.Drawing.Point(140, 24)
        Me.txtidade_001.MaxLength = 3
        Me.txtidade_001.Name = "txtidade_001"
        Me.txtidade_001.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_001.TabIndex = 19
        '
        'txtidade_000
        '
        Me.txtidade_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidade_000.Location = New System.Drawing.Point(82, 24)
        Me.txtidade_000.MaxLength = 3
        Me.txtidade_000.Name = "txtidade_000"
        Me.txtidade_000.Size = New System.Drawing.Size(26, 20)
        Me.txtidade_000.TabIndex = 18
        '
        'Label6_009
        '
        Me.Label6_009.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_009.Location = New System.Drawing.Point(408, 116)
        Me.Label6_009.Name = "Label6_009"
        Me.Label6_009.Size = New System.Drawing.Size(38, 13)
        Me.Label6_009.TabIndex = 165
        Me.Label6_009.Text = "anos"
        '
        'Label6_008
        '
        Me.Label6_008.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_008.Location = New System.Drawing.Point(408, 94)
        Me.Label6_008.Name = "Label6_008"
        Me.Label6_008.Size = New System.Drawing.Size(38, 13)
        Me.Label6_008.TabIndex = 164
        Me.Label6_008.Text = "anos"
        '
        'Label6_007
        '
        Me.Label6_007.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_007.Location = New System.Drawing.Point(408, 72)
        Me.Label6_007.Name = "Label6_007"
        Me.Label6_007.Size = New System.Drawing.Size(38, 13)
        Me.Label6_007.TabIndex = 163
        Me.Label6_007.Text = "anos"
        '
        'Label6_006
        '
        Me.Label6_006.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_006.Location = New System.Drawing.Point(408, 50)
        Me.Label6_006.Name = "Label6_006"
        Me.Label6_006.Size = New System.Drawing.Size(38, 13)
        Me.Label6_006.TabIndex = 162
        Me.Label6_006.Text = "anos"
        '
        'Label6_005
        '
        Me.Label6_005.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_005.Location = New System.Drawing.Point(408, 28)
        Me.Label6_005.Name = "Label6_005"
        Me.Label6_005.Size = New System.Drawing.Size(38, 13)
        Me.Label6_005.TabIndex = 161
        Me.Label6_005.Text = "anos"
        '
        'Label5_009
        '
        Me.Label5_009.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_009.Location = New System.Drawing.Point(250, 116)
        Me.Label5_009.Name = "Label5_009"
        Me.Label5_009.Size = New System.Drawing.Size(62, 13)
        Me.Label5_009.TabIndex = 160
        Me.Label5_009.Text = "Faixa 10: De"
        '
        'Label5_008
        '
        Me.Label5_008.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_008.Location = New System.Drawing.Point(250, 94)
        Me.Label5_008.Name = "Label5_008"
        Me.Label5_008.Size = New System.Drawing.Size(62, 13)
        Me.Label5_008.TabIndex = 159
        Me.Label5_008.Text = "Faixa 9:   De"
        '
        'Label5_007
        '
        Me.Label5_007.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_007.Location = New System.Drawing.Point(250, 72)
        Me.Label5_007.Name = "Label5_007"
        Me.Label5_007.Size = New System.Drawing.Size(62, 13)
        Me.Label5_007.TabIndex = 158
        Me.Label5_007.Text = "Faixa 8:   De"
        '
        'Label5_006
        '
        Me.Label5_006.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_006.Location = New System.Drawing.Point(250, 50)
        Me.Label5_006.Name = "Label5_006"
        Me.Label5_006.Size = New System.Drawing.Size(62, 13)
        Me.Label5_006.TabIndex = 157
        Me.Label5_006.Text = "Faixa 7:   De"
        '
        'Label5_005
        '
        Me.Label5_005.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_005.Location = New System.Drawing.Point(250, 28)
        Me.Label5_005.Name = "Label5_005"
        Me.Label5_005.Size = New System.Drawing.Size(62, 13)
        Me.Label5_005.TabIndex = 156
        Me.Label5_005.Text = "Faixa 6:   De"
        '
        'Label4_009
        '
        Me.Label4_009.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_009.Location = New System.Drawing.Point(348, 116)
        Me.Label4_009.Name = "Label4_009"
        Me.Label4_009.Size = New System.Drawing.Size(25, 13)
        Me.Label4_009.TabIndex = 155
        Me.Label4_009.Text = "até"
        '
        'Label4_008
        '
        Me.Label4_008.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_008.Location = New System.Drawing.Point(348, 94)
        Me.Label4_008.Name = "Label4_008"
        Me.Label4_008.Size = New System.Drawing.Size(25, 13)
        Me.Label4_008.TabIndex = 154
        Me.Label4_008.Text = "até"
        '
        'Label4_007
        '
        Me.Label4_007.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_007.Location = New System.Drawing.Point(348, 72)
        Me.Label4_007.Name = "Label4_007"
        Me.Label4_007.Size = New System.Drawing.Size(25, 13)
        Me.Label4_007.TabIndex = 153
        Me.Label4_007.Text = "até"
        '
        'Label4_006
        '
        Me.Label4_006.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_006.Location = New System.Drawing.Point(348, 50)
        Me.Label4_006.Name = "Label4_006"
        Me.Label4_006.Size = New System.Drawing.Size(25, 13)
        Me.Label4_006.TabIndex = 152
        Me.Label4_006.Text = "até"
        '
        'Label4_005
        '
        Me.Label4_005.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_005.Location = New System.Drawing.Point(348, 28)
        Me.Label4_005.Name = "Label4_005"
        Me.Label4_005.Size = New System.Drawing.Size(25, 13)
        Me.Label4_005.TabIndex = 151
        Me.Label4_005.Text = "até"
        '
        'Label6_004
        '
        Me.Label6_004.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_004.Location = New System.Drawing.Point(172, 116)
        Me.Label6_004.Name = "Label6_004"
        Me.Label6_004.Size = New System.Drawing.Size(37, 13)
        Me.Label6_004.TabIndex = 150
        Me.Label6_004.Text = "anos"
        '
        'Label6_003
        '
        Me.Label6_003.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_003.Location = New System.Drawing.Point(172, 94)
        Me.Label6_003.Name = "Label6_003"
        Me.Label6_003.Size = New System.Drawing.Size(37, 13)
        Me.Label6_003.TabIndex = 149
        Me.Label6_003.Text = "anos"
        '
        'Label6_002
        '
        Me.Label6_002.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_002.Location = New System.Drawing.Point(172, 72)
        Me.Label6_002.Name = "Label6_002"
        Me.Label6_002.Size = New System.Drawing.Size(37, 13)
        Me.Label6_002.TabIndex = 148
        Me.Label6_002.Text = "anos"
        '
        'Label6_001
        '
        Me.Label6_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_001.Location = New System.Drawing.Point(172, 50)
        Me.Label6_001.Name = "Label6_001"
        Me.Label6_001.Size = New System.Drawing.Size(37, 13)
        Me.Label6_001.TabIndex = 147
        Me.Label6_001.Text = "anos"
        '
        'Label6_000
        '
        Me.Label6_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_000.Location = New System.Drawing.Point(172, 28)
        Me.Label6_000.Name = "Label6_000"
        Me.Label6_000.Size = New System.Drawing.Size(37, 13)
        Me.Label6_000.TabIndex = 146
        Me.Label6_000.Text = "anos"
        '
        'Label5_004
        '
        Me.Label5_004.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_004.Location = New System.Drawing.Point(15, 116)
        Me.Label5_004.Name = "Label5_004"
        Me.Label5_004.Size = New System.Drawing.Size(62, 13)
        Me.Label5_004.TabIndex = 145
        Me.Label5_004.Text = "Faixa 5:   De"
        '
        'Label5_003
        '
        Me.Label5_003.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_003.Location = New System.Drawing.Point(15, 94)
        Me.Label5_003.Name = "Label5_003"
        Me.Label5_003.Size = New System.Drawing.Size(62, 13)
        Me.Label5_003.TabIndex = 144
        Me.Label5_003.Text = "Faixa 4:   De"
        '
        'Label5_002
        '
        Me.Label5_002.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_002.Location = New System.Drawing.Point(15, 72)
        Me.Label5_002.Name = "Label5_002"
        Me.Label5_002.Size = New System.Drawing.Size(62, 13)
        Me.Label5_002.TabIndex = 143
        Me.Label5_002.Text = "Faixa 3:   De"
        '
        'Label5_001
        '
        Me.Label5_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_001.Location = New System.Drawing.Point(15, 50)
        Me.Label5_001.Name = "Label5_001"
        Me.Label5_001.Size = New System.Drawing.Size(62, 13)
        Me.Label5_001.TabIndex = 142
        Me.Label5_001.Text = "Faixa 2:   De"
        '
        'Label5_000
        '
        Me.Label5_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_000.Location = New System.Drawing.Point(15, 28)
        Me.Label5_000.Name = "Label5_000"
        Me.Label5_000.Size = New System.Drawing.Size(62, 13)
        Me.Label5_000.TabIndex = 141
        Me.Label5_000.Text = "Faixa 1:   De"
        '
        'Label4_004
        '
        Me.Label4_004.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_004.Location = New System.Drawing.Point(112, 116)
        Me.Label4_004.Name = "Label4_004"
        Me.Label4_004.Size = New System.Drawing.Size(25, 13)
        Me.Label4_004.TabIndex = 140
        Me.Label4_004.Text = "até"
        '
        'Label4_003
        '
        Me.Label4_003.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_003.Location = New System.Drawing.Point(112, 94)
        Me.Label4_003.Name = "Label4_003"
        Me.Label4_003.Size = New System.Drawing.Size(25, 13)
        Me.Label4_003.TabIndex = 139
        Me.Label4_003.Text = "até"
        '
        'Label4_002
        '
        Me.Label4_002.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_002.Location = New System.Drawing.Point(112, 72)
        Me.Label4_002.Name = "Label4_002"
        Me.Label4_002.Size = New System.Drawing.Size(25, 13)
        Me.Label4_002.TabIndex = 138
        Me.Label4_002.Text = "até"
        '
        'Label4_001
        '
        Me.Label4_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_001.Location = New System.Drawing.Point(112, 50)
        Me.Label4_001.Name = "Label4_001"
        Me.Label4_001.Size = New System.Drawing.Size(25, 13)
        Me.Label4_001.TabIndex = 137
        Me.Label4_001.Text = "até"
        '
        'Label4_000
        '
        Me.Label4_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_000.Location = New System.Drawing.Point(112, 28)
        Me.Label4_000.Name = "Label4_000"
        Me.Label4_000.Size = New System.Drawing.Size(25, 13)
        Me.Label4_000.TabIndex = 136
        Me.Label4_000.Text = "até"
        '
        'SSTab_param_TabPage1
        '
        Me.SSTab_param_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_param_TabPage1.Controls.Add(Me.frmtempo)
        Me.SSTab_param_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_param_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_param_TabPage1.Name = "SSTab_param_TabPage1"
        Me.SSTab_param_TabPage1.Size = New System.Drawing.Size(549, 150)
        Me.SSTab_param_TabPage1.TabIndex = 1
        Me.SSTab_param_TabPage1.Text = "Faixas por Tempo de Serviço"
        '
        'frmtempo
        '
        Me.frmtempo.BackColor = System.Drawing.SystemColors.Control
        Me.frmtempo.Controls.Add(Me.txttempo_000)
        Me.frmtempo.Controls.Add(Me.txttempo_001)
        Me.frmtempo.Controls.Add(Me.txttempo_002)
        Me.frmtempo.Controls.Add(Me.txttempo_003)
        Me.frmtempo.Controls.Add(Me.txttempo_004)
        Me.frmtempo.Controls.Add(Me.txttempo_005)
        Me.frmtempo.Controls.Add(Me.txttempo_006)
        Me.frmtempo.Controls.Add(Me.txttempo_007)
        Me.frmtempo.Controls.Add(Me.txttempo_008)
        Me.frmtempo.Controls.Add(Me.txttempo_009)
        Me.frmtempo.Controls.Add(Me.txttempo_010)
        Me.frmtempo.Controls.Add(Me.txttempo_011)
        Me.frmtempo.Controls.Add(Me.txttempo_012)
        Me.frmtempo.Controls.Add(Me.txttempo_013)
        Me.frmtempo.Controls.Add(Me.txttempo_014)
        Me.frmtempo.Controls.Add(Me.txttempo_015)
        Me.frmtempo.Controls.Add(Me.txttempo_016)
        Me.frmtempo.Controls.Add(Me.txttempo_017)
        Me.frmtempo.Controls.Add(Me.txttempo_018)
        Me.frmtempo.Controls.Add(Me.txttempo_019)
        Me.frmtempo.Controls.Add(Me.Label4_010)
        Me.frmtempo.Controls.Add(Me.Label4_011)
        Me.frmtempo.Controls.Add(Me.Label4_012)
        Me.frmtempo.Controls.Add(Me.Label4_013)
        Me.frmtempo.Controls.Add(Me.Label4_014)
        Me.frmtempo.Controls.Add(Me.Label5_010)
        Me.frmtempo.Controls.Add(Me.Label5_011)
        Me.frmtempo.Controls.Add(Me.Label5_012)
        Me.frmtempo.Controls.Add(Me.Label5_013)
        Me.frmtempo.Controls.Add(Me.Label5_014)
        Me.frmtempo.Controls.Add(Me.Label6_010)
        Me.frmtempo.Controls.Add(Me.Label6_011)
        Me.frmtempo.Controls.Add(Me.Label6_012)
        Me.frmtempo.Controls.Add(Me.Label6_013)
        Me.frmtempo.Controls.Add(Me.Label6_014)
        Me.frmtempo.Controls.Add(Me.Label4_015)
        Me.frmtempo.Controls.Add(Me.Label4_016)
        Me.frmtempo.Controls.Add(Me.Label4_017)
        Me.frmtempo.Controls.Add(Me.Label4_018)
        Me.frmtempo.Controls.Add(Me.Label4_019)
        Me.frmtempo.Controls.Add(Me.Label5_015)
        Me.frmtempo.Controls.Add(Me.Label5_016)
        Me.frmtempo.Controls.Add(Me.Label5_017)
        Me.frmtempo.Controls.Add(Me.Label5_018)
        Me.frmtempo.Controls.Add(Me.Label5_019)
        Me.frmtempo.Controls.Add(Me.Label6_015)
        Me.frmtempo.Controls.Add(Me.Label6_016)
        Me.frmtempo.Controls.Add(Me.Label6_017)
        Me.frmtempo.Controls.Add(Me.Label6_018)
        Me.frmtempo.Controls.Add(Me.Label6_019)
        Me.frmtempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmtempo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmtempo.Location = New System.Drawing.Point(36, 5)
        Me.frmtempo.Name = "frmtempo"
        Me.frmtempo.Size = New System.Drawing.Size(457, 133)
        Me.frmtempo.TabIndex = 104
        Me.frmtempo.TabStop = False
        Me.frmtempo.Text = "Tempo"
        '
        'txttempo_000
        '
        Me.txttempo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_000.Location = New System.Drawing.Point(82, 23)
        Me.txttempo_000.MaxLength = 2
        Me.txttempo_000.Name = "txttempo_000"
        Me.txttempo_000.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_000.TabIndex = 38
        '
        'txttempo_001
        '
        Me.txttempo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_001.Location = New System.Drawing.Point(140, 23)
        Me.txttempo_001.MaxLength = 2
        Me.txttempo_001.Name = "txttempo_001"
        Me.txttempo_001.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_001.TabIndex = 39
        '
        'txttempo_002
        '
        Me.txttempo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_002.Location = New System.Drawing.Point(82, 45)
        Me.txttempo_002.MaxLength = 2
        Me.txttempo_002.Name = "txttempo_002"
        Me.txttempo_002.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_002.TabIndex = 40
        '
        'txttempo_003
        '
        Me.txttempo_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_003.Location = New System.Drawing.Point(140, 45)
        Me.txttempo_003.MaxLength = 2
        Me.txttempo_003.Name = "txttempo_003"
        Me.txttempo_003.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_003.TabIndex = 41
        '
        'txttempo_004
        '
        Me.txttempo_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_004.Location = New System.Drawing.Point(82, 67)
        Me.txttempo_004.MaxLength = 2
        Me.txttempo_004.Name = "txttempo_004"
        Me.txttempo_004.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_004.TabIndex = 42
        '
        'txttempo_005
        '
        Me.txttempo_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_005.Location = New System.Drawing.Point(140, 67)
        Me.txttempo_005.MaxLength = 2
        Me.txttempo_005.Name = "txttempo_005"
        Me.txttempo_005.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_005.TabIndex = 43
        '
        'txttempo_006
        '
        Me.txttempo_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_006.Location = New System.Drawing.Point(82, 89)
        Me.txttempo_006.MaxLength = 2
        Me.txttempo_006.Name = "txttempo_006"
        Me.txttempo_006.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_006.TabIndex = 44
        '
        'txttempo_007
        '
        Me.txttempo_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_007.Location = New System.Drawing.Point(140, 89)
        Me.txttempo_007.MaxLength = 2
        Me.txttempo_007.Name = "txttempo_007"
        Me.txttempo_007.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_007.TabIndex = 45
        '
        'txttempo_008
        '
        Me.txttempo_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_008.Location = New System.Drawing.Point(82, 111)
        Me.txttempo_008.MaxLength = 2
        Me.txttempo_008.Name = "txttempo_008"
        Me.txttempo_008.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_008.TabIndex = 46
        '
        'txttempo_009
        '
        Me.txttempo_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_009.Location = New System.Drawing.Point(140, 111)
        Me.txttempo_009.MaxLength = 2
        Me.txttempo_009.Name = "txttempo_009"
        Me.txttempo_009.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_009.TabIndex = 47
        '
        'txttempo_010
        '
        Me.txttempo_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_010.Location = New System.Drawing.Point(317, 23)
        Me.txttempo_010.MaxLength = 2
        Me.txttempo_010.Name = "txttempo_010"
        Me.txttempo_010.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_010.TabIndex = 48
        '
        'txttempo_011
        '
        Me.txttempo_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_011.Location = New System.Drawing.Point(376, 23)
        Me.txttempo_011.MaxLength = 2
        Me.txttempo_011.Name = "txttempo_011"
        Me.txttempo_011.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_011.TabIndex = 49
        '
        'txttempo_012
        '
        Me.txttempo_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_012.Location = New System.Drawing.Point(317, 45)
        Me.txttempo_012.MaxLength = 2
        Me.txttempo_012.Name = "txttempo_012"
        Me.txttempo_012.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_012.TabIndex = 50
        '
        'txttempo_013
        '
        Me.txttempo_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_013.Location = New System.Drawing.Point(376, 45)
        Me.txttempo_013.MaxLength = 2
        Me.txttempo_013.Name = "txttempo_013"
        Me.txttempo_013.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_013.TabIndex = 51
        '
        'txttempo_014
        '
        Me.txttempo_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_014.Location = New System.Drawing.Point(317, 67)
        Me.txttempo_014.MaxLength = 2
        Me.txttempo_014.Name = "txttempo_014"
        Me.txttempo_014.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_014.TabIndex = 52
        '
        'txttempo_015
        '
        Me.txttempo_015.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_015.Location = New System.Drawing.Point(376, 67)
        Me.txttempo_015.MaxLength = 2
        Me.txttempo_015.Name = "txttempo_015"
        Me.txttempo_015.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_015.TabIndex = 53
        '
        'txttempo_016
        '
        Me.txttempo_016.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_016.Location = New System.Drawing.Point(317, 89)
        Me.txttempo_016.MaxLength = 2
        Me.txttempo_016.Name = "txttempo_016"
        Me.txttempo_016.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_016.TabIndex = 54
        '
        'txttempo_017
        '
        Me.txttempo_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_017.Location = New System.Drawing.Point(376, 89)
        Me.txttempo_017.MaxLength = 2
        Me.txttempo_017.Name = "txttempo_017"
        Me.txttempo_017.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_017.TabIndex = 55
        '
        'txttempo_018
        '
        Me.txttempo_018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_018.Location = New System.Drawing.Point(317, 111)
        Me.txttempo_018.MaxLength = 2
        Me.txttempo_018.Name = "txttempo_018"
        Me.txttempo_018.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_018.TabIndex = 56
        '
        'txttempo_019
        '
        Me.txttempo_019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempo_019.Location = New System.Drawing.Point(376, 111)
        Me.txttempo_019.MaxLength = 2
        Me.txttempo_019.Name = "txttempo_019"
        Me.txttempo_019.Size = New System.Drawing.Size(26, 20)
        Me.txttempo_019.TabIndex = 57
        '
        'Label4_010
        '
        Me.Label4_010.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_010.Location = New System.Drawing.Point(112, 27)
        Me.Label4_010.Name = "Label4_010"
        Me.Label4_010.Size = New System.Drawing.Size(25, 13)
        Me.Label4_010.TabIndex = 134
        Me.Label4_010.Text = "até"
        '
        'Label4_011
        '
        Me.Label4_011.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_011.Location = New System.Drawing.Point(112, 49)
        Me.Label4_011.Name = "Label4_011"
        Me.Label4_011.Size = New System.Drawing.Size(25, 13)
        Me.Label4_011.TabIndex = 133
        Me.Label4_011.Text = "até"
        '
        'Label4_012
        '
        Me.Label4_012.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_012.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_012.Location = New System.Drawing.Point(112, 71)
        Me.Label4_012.Name = "Label4_012"
        Me.Label4_012.Size = New System.Drawing.Size(25, 13)
        Me.Label4_012.TabIndex = 132
        Me.Label4_012.Text = "até"
        '
        'Label4_013
        '
        Me.Label4_013.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_013.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_013.Location = New System.Drawing.Point(112, 93)
        Me.Label4_013.Name = "Label4_013"
        Me.Label4_013.Size = New System.Drawing.Size(25, 13)
        Me.Label4_013.TabIndex = 131
        Me.Label4_013.Text = "até"
        '
        'Label4_014
        '
        Me.Label4_014.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_014.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_014.Location = New System.Drawing.Point(112, 115)
        Me.Label4_014.Name = "Label4_014"
        Me.Label4_014.Size = New System.Drawing.Size(25, 13)
        Me.Label4_014.TabIndex = 130
        Me.Label4_014.Text = "até"
        '
        'Label5_010
        '
        Me.Label5_010.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_010.Location = New System.Drawing.Point(15, 27)
        Me.Label5_010.Name = "Label5_010"
        Me.Label5_010.Size = New System.Drawing.Size(62, 13)
        Me.Label5_010.TabIndex = 129
        Me.Label5_010.Text = "Faixa 1:   De"
        '
        'Label5_011
        '
        Me.Label5_011.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_011.Location = New System.Drawing.Point(15, 49)
        Me.Label5_011.Name = "Label5_011"
        Me.Label5_011.Size = New System.Drawing.Size(62, 13)
        Me.Label5_011.TabIndex = 128
        Me.Label5_011.Text = "Faixa 2:   De"
        '
        'Label5_012
        '
        Me.Label5_012.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_012.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_012.Location = New System.Drawing.Point(15, 71)
        Me.Label5_012.Name = "Label5_012"
        Me.Label5_012.Size = New System.Drawing.Size(62, 13)
        Me.Label5_012.TabIndex = 127
        Me.Label5_012.Text = "Faixa 3:   De"
        '
        'Label5_013
        '
        Me.Label5_013.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_013.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_013.Location = New System.Drawing.Point(15, 93)
        Me.Label5_013.Name = "Label5_013"
        Me.Label5_013.Size = New System.Drawing.Size(62, 13)
        Me.Label5_013.TabIndex = 126
        Me.Label5_013.Text = "Faixa 4:   De"
        '
        'Label5_014
        '
        Me.Label5_014.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_014.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_014.Location = New System.Drawing.Point(15, 115)
        Me.Label5_014.Name = "Label5_014"
        Me.Label5_014.Size = New System.Drawing.Size(62, 13)
        Me.Label5_014.TabIndex = 125
        Me.Label5_014.Text = "Faixa 5:   De"
        '
        'Label6_010
        '
        Me.Label6_010.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_010.Location = New System.Drawing.Point(172, 27)
        Me.Label6_010.Name = "Label6_010"
        Me.Label6_010.Size = New System.Drawing.Size(34, 13)
        Me.Label6_010.TabIndex = 124
        Me.Label6_010.Text = "anos"
        '
        'Label6_011
        '
        Me.Label6_011.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_011.Location = New System.Drawing.Point(172, 49)
        Me.Label6_011.Name = "Label6_011"
        Me.Label6_011.Size = New System.Drawing.Size(34, 13)
        Me.Label6_011.TabIndex = 123
        Me.Label6_011.Text = "anos"
        '
        'Label6_012
        '
        Me.Label6_012.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_012.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_012.Location = New System.Drawing.Point(172, 71)
        Me.Label6_012.Name = "Label6_012"
        Me.Label6_012.Size = New System.Drawing.Size(34, 13)
        Me.Label6_012.TabIndex = 122
        Me.Label6_012.Text = "anos"
        '
        'Label6_013
        '
        Me.Label6_013.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_013.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_013.Location = New System.Drawing.Point(172, 93)
        Me.Label6_013.Name = "Label6_013"
        Me.Label6_013.Size = New System.Drawing.Size(34, 13)
        Me.Label6_013.TabIndex = 121
        Me.Label6_013.Text = "anos"
        '
        'Label6_014
        '
        Me.Label6_014.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_014.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_014.Location = New System.Drawing.Point(172, 115)
        Me.Label6_014.Name = "Label6_014"
        Me.Label6_014.Size = New System.Drawing.Size(34, 13)
        Me.Label6_014.TabIndex = 120
        Me.Label6_014.Text = "anos"
        '
        'Label4_015
        '
        Me.Label4_015.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_015.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_015.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_015.Location = New System.Drawing.Point(348, 27)
        Me.Label4_015.Name = "Label4_015"
        Me.Label4_015.Size = New System.Drawing.Size(25, 13)
        Me.Label4_015.TabIndex = 119
        Me.Label4_015.Text = "até"
        '
        'Label4_016
        '
        Me.Label4_016.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_016.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_016.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_016.Location = New System.Drawing.Point(348, 49)
        Me.Label4_016.Name = "Label4_016"
        Me.Label4_016.Size = New System.Drawing.Size(25, 13)
        Me.Label4_016.TabIndex = 118
        Me.Label4_016.Text = "até"
        '
        'Label4_017
        '
        Me.Label4_017.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_017.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_017.Location = New System.Drawing.Point(348, 71)
        Me.Label4_017.Name = "Label4_017"
        Me.Label4_017.Size = New System.Drawing.Size(25, 13)
        Me.Label4_017.TabIndex = 117
        Me.Label4_017.Text = "até"
        '
        'Label4_018
        '
        Me.Label4_018.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_018.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_018.Location = New System.Drawing.Point(348, 93)
        Me.Label4_018.Name = "Label4_018"
        Me.Label4_018.Size = New System.Drawing.Size(25, 13)
        Me.Label4_018.TabIndex = 116
        Me.Label4_018.Text = "até"
        '
        'Label4_019
        '
        Me.Label4_019.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_019.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_019.Location = New System.Drawing.Point(348, 115)
        Me.Label4_019.Name = "Label4_019"
        Me.Label4_019.Size = New System.Drawing.Size(25, 13)
        Me.Label4_019.TabIndex = 115
        Me.Label4_019.Text = "até"
        '
        'Label5_015
        '
        Me.Label5_015.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_015.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_015.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_015.Location = New System.Drawing.Point(250, 27)
        Me.Label5_015.Name = "Label5_015"
        Me.Label5_015.Size = New System.Drawing.Size(62, 13)
        Me.Label5_015.TabIndex = 114
        Me.Label5_015.Text = "Faixa 6:   De"
        '
        'Label5_016
        '
        Me.Label5_016.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_016.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_016.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_016.Location = New System.Drawing.Point(250, 49)
        Me.Label5_016.Name = "Label5_016"
        Me.Label5_016.Size = New System.Drawing.Size(62, 13)
        Me.Label5_016.TabIndex = 113
        Me.Label5_016.Text = "Faixa 7:   De"
        '
        'Label5_017
        '
        Me.Label5_017.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_017.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_017.Location = New System.Drawing.Point(250, 71)
        Me.Label5_017.Name = "Label5_017"
        Me.Label5_017.Size = New System.Drawing.Size(62, 13)
        Me.Label5_017.TabIndex = 112
        Me.Label5_017.Text = "Faixa 8:   De"
        '
        'Label5_018
        '
        Me.Label5_018.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_018.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_018.Location = New System.Drawing.Point(250, 93)
        Me.Label5_018.Name = "Label5_018"
        Me.Label5_018.Size = New System.Drawing.Size(62, 13)
        Me.Label5_018.TabIndex = 111
        Me.Label5_018.Text = "Faixa 9:   De"
        '
        'Label5_019
        '
        Me.Label5_019.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_019.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_019.Location = New System.Drawing.Point(250, 115)
        Me.Label5_019.Name = "Label5_019"
        Me.Label5_019.Size = New System.Drawing.Size(62, 13)
        Me.Label5_019.TabIndex = 110
        Me.Label5_019.Text = "Faixa 10: De"
        '
        'Label6_015
        '
        Me.Label6_015.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_015.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_015.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_015.Location = New System.Drawing.Point(408, 27)
        Me.Label6_015.Name = "Label6_015"
        Me.Label6_015.Size = New System.Drawing.Size(36, 13)
        Me.Label6_015.TabIndex = 109
        Me.Label6_015.Text = "anos"
        '
        'Label6_016
        '
        Me.Label6_016.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_016.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_016.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_016.Location = New System.Drawing.Point(408, 49)
        Me.Label6_016.Name = "Label6_016"
        Me.Label6_016.Size = New System.Drawing.Size(36, 13)
        Me.Label6_016.TabIndex = 108
        Me.Label6_016.Text = "anos"
        '
        'Label6_017
        '
        Me.Label6_017.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_017.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_017.Location = New System.Drawing.Point(408, 71)
        Me.Label6_017.Name = "Label6_017"
        Me.Label6_017.Size = New System.Drawing.Size(36, 13)
        Me.Label6_017.TabIndex = 107
        Me.Label6_017.Text = "anos"
        '
        'Label6_018
        '
        Me.Label6_018.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_018.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_018.Location = New System.Drawing.Point(408, 93)
        Me.Label6_018.Name = "Label6_018"
        Me.Label6_018.Size = New System.Drawing.Size(36, 13)
        Me.Label6_018.TabIndex = 106
        Me.Label6_018.Text = "anos"
        '
        'Label6_019
        '
        Me.Label6_019.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6_019.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_019.Location = New System.Drawing.Point(408, 115)
        Me.Label6_019.Name = "Label6_019"
        Me.Label6_019.Size = New System.Drawing.Size(36, 13)
        Me.Label6_019.TabIndex = 105
        Me.Label6_019.Text = "anos"
        '
        'SSTab_param_TabPage2
        '
        Me.SSTab_param_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_param_TabPage2.Controls.Add(Me.frmnivelsal)
        Me.SSTab_param_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_param_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_param_TabPage2.Name = "SSTab_param_TabPage2"
        Me.SSTab_param_TabPage2.Size = New System.Drawing.Size(549, 150)
        Me.SSTab_param_TabPage2.TabIndex = 2
        Me.SSTab_param_TabPage2.Text = "Faixas por Nível Salarial"
        '
        'frmnivelsal
        '
        Me.frmnivelsal.BackColor = System.Drawing.SystemColors.Control
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_019)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_018)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_017)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_016)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_015)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_014)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_013)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_012)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_011)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_010)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_009)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_008)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_007)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_006)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_005)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_004)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_003)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_002)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_001)
        Me.frmnivelsal.Controls.Add(Me.txtnivelsal_000)
        Me.frmnivelsal.Controls.Add(Me.Label5_020)
        Me.frmnivelsal.Controls.Add(Me.Label5_021)
        Me.frmnivelsal.Controls.Add(Me.Label5_022)
        Me.frmnivelsal.Controls.Add(Me.Label5_023)
        Me.frmnivelsal.Controls.Add(Me.Label5_024)
        Me.frmnivelsal.Controls.Add(Me.Label4_020)
        Me.frmnivelsal.Controls.Add(Me.Label4_021)
        Me.frmnivelsal.Controls.Add(Me.Label4_022)
        Me.frmnivelsal.Controls.Add(Me.Label4_023)
        Me.frmnivelsal.Controls.Add(Me.Label4_024)
        Me.frmnivelsal.Controls.Add(Me.Label5_025)
        Me.frmnivelsal.Controls.Add(Me.Label5_026)
        Me.frmnivelsal.Controls.Add(Me.Label5_027)
        Me.frmnivelsal.Controls.Add(Me.Label5_028)
        Me.frmnivelsal.Controls.Add(Me.Label5_029)
        Me.frmnivelsal.Controls.Add(Me.Label4_025)
        Me.frmnivelsal.Controls.Add(Me.Label4_026)
        Me.frmnivelsal.Controls.Add(Me.Label4_027)
        Me.frmnivelsal.Controls.Add(Me.Label4_028)
        Me.frmnivelsal.Controls.Add(Me.Label4_029)
        Me.frmnivelsal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmnivelsal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmnivelsal.Location = New System.Drawing.Point(20, 8)
        Me.frmnivelsal.Name = "frmnivelsal"
        Me.frmnivelsal.Size = New System.Drawing.Size(508, 137)
        Me.frmnivelsal.TabIndex = 83
        Me.frmnivelsal.TabStop = False
        Me.frmnivelsal.Text = "Nível Salarial"
        '
        'txtnivelsal_019
        '
        Me.txtnivelsal_019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_019.Location = New System.Drawing.Point(423, 100)
        Me.txtnivelsal_019.MaxLength = 7
        Me.txtnivelsal_019.Multiline = True
        Me.txtnivelsal_019.Name = "txtnivelsal_019"
        Me.txtnivelsal_019.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_019.TabIndex = 77
        Me.txtnivelsal_019.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_018
        '
        Me.txtnivelsal_018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_018.Location = New System.Drawing.Point(320, 100)
        Me.txtnivelsal_018.MaxLength = 7
        Me.txtnivelsal_018.Multiline = True
        Me.txtnivelsal_018.Name = "txtnivelsal_018"
        Me.txtnivelsal_018.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_018.TabIndex = 76
        Me.txtnivelsal_018.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_017
        '
        Me.txtnivelsal_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_017.Location = New System.Drawing.Point(423, 80)
        Me.txtnivelsal_017.MaxLength = 7
        Me.txtnivelsal_017.Multiline = True
        Me.txtnivelsal_017.Name = "txtnivelsal_017"
        Me.txtnivelsal_017.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_017.TabIndex = 75
        Me.txtnivelsal_017.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_016
        '
        Me.txtnivelsal_016.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_016.Location = New System.Drawing.Point(320, 80)
        Me.txtnivelsal_016.MaxLength = 7
        Me.txtnivelsal_016.Multiline = True
        Me.txtnivelsal_016.Name = "txtnivelsal_016"
        Me.txtnivelsal_016.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_016.TabIndex = 74
        Me.txtnivelsal_016.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_015
        '
        Me.txtnivelsal_015.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_015.Location = New System.Drawing.Point(423, 60)
        Me.txtnivelsal_015.MaxLength = 7
        Me.txtnivelsal_015.Multiline = True
        Me.txtnivelsal_015.Name = "txtnivelsal_015"
        Me.txtnivelsal_015.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_015.TabIndex = 73
        Me.txtnivelsal_015.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_014
        '
        Me.txtnivelsal_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_014.Location = New System.Drawing.Point(320, 60)
        Me.txtnivelsal_014.MaxLength = 7
        Me.txtnivelsal_014.Multiline = True
        Me.txtnivelsal_014.Name = "txtnivelsal_014"
        Me.txtnivelsal_014.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_014.TabIndex = 72
        Me.txtnivelsal_014.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_013
        '
        Me.txtnivelsal_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_013.Location = New System.Drawing.Point(423, 40)
        Me.txtnivelsal_013.MaxLength = 7
        Me.txtnivelsal_013.Multiline = True
        Me.txtnivelsal_013.Name = "txtnivelsal_013"
        Me.txtnivelsal_013.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_013.TabIndex = 71
        Me.txtnivelsal_013.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_012
        '
        Me.txtnivelsal_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_012.Location = New System.Drawing.Point(320, 40)
        Me.txtnivelsal_012.MaxLength = 7
        Me.txtnivelsal_012.Multiline = True
        Me.txtnivelsal_012.Name = "txtnivelsal_012"
        Me.txtnivelsal_012.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_012.TabIndex = 70
        Me.txtnivelsal_012.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_011
        '
        Me.txtnivelsal_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_011.Location = New System.Drawing.Point(423, 20)
        Me.txtnivelsal_011.MaxLength = 7
        Me.txtnivelsal_011.Multiline = True
        Me.txtnivelsal_011.Name = "txtnivelsal_011"
        Me.txtnivelsal_011.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_011.TabIndex = 69
        Me.txtnivelsal_011.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_010
        '
        Me.txtnivelsal_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_010.Location = New System.Drawing.Point(320, 20)
        Me.txtnivelsal_010.MaxLength = 7
        Me.txtnivelsal_010.Multiline = True
        Me.txtnivelsal_010.Name = "txtnivelsal_010"
        Me.txtnivelsal_010.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_010.TabIndex = 68
        Me.txtnivelsal_010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_009
        '
        Me.txtnivelsal_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_009.Location = New System.Drawing.Point(172, 100)
        Me.txtnivelsal_009.MaxLength = 7
        Me.txtnivelsal_009.Multiline = True
        Me.txtnivelsal_009.Name = "txtnivelsal_009"
        Me.txtnivelsal_009.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_009.TabIndex = 67
        Me.txtnivelsal_009.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_008
        '
        Me.txtnivelsal_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_008.Location = New System.Drawing.Point(67, 100)
        Me.txtnivelsal_008.MaxLength = 7
        Me.txtnivelsal_008.Multiline = True
        Me.txtnivelsal_008.Name = "txtnivelsal_008"
        Me.txtnivelsal_008.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_008.TabIndex = 66
        Me.txtnivelsal_008.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_007
        '
        Me.txtnivelsal_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_007.Location = New System.Drawing.Point(172, 80)
        Me.txtnivelsal_007.MaxLength = 7
        Me.txtnivelsal_007.Multiline = True
        Me.txtnivelsal_007.Name = "txtnivelsal_007"
        Me.txtnivelsal_007.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_007.TabIndex = 65
        Me.txtnivelsal_007.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_006
        '
        Me.txtnivelsal_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_006.Location = New System.Drawing.Point(67, 80)
        Me.txtnivelsal_006.MaxLength = 7
        Me.txtnivelsal_006.Multiline = True
        Me.txtnivelsal_006.Name = "txtnivelsal_006"
        Me.txtnivelsal_006.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_006.TabIndex = 64
        Me.txtnivelsal_006.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_005
        '
        Me.txtnivelsal_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_005.Location = New System.Drawing.Point(172, 60)
        Me.txtnivelsal_005.MaxLength = 7
        Me.txtnivelsal_005.Multiline = True
        Me.txtnivelsal_005.Name = "txtnivelsal_005"
        Me.txtnivelsal_005.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_005.TabIndex = 63
        Me.txtnivelsal_005.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_004
        '
        Me.txtnivelsal_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_004.Location = New System.Drawing.Point(67, 60)
        Me.txtnivelsal_004.MaxLength = 7
        Me.txtnivelsal_004.Multiline = True
        Me.txtnivelsal_004.Name = "txtnivelsal_004"
        Me.txtnivelsal_004.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_004.TabIndex = 62
        Me.txtnivelsal_004.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_003
        '
        Me.txtnivelsal_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_003.Location = New System.Drawing.Point(172, 40)
        Me.txtnivelsal_003.MaxLength = 7
        Me.txtnivelsal_003.Multiline = True
        Me.txtnivelsal_003.Name = "txtnivelsal_003"
        Me.txtnivelsal_003.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_003.TabIndex = 61
        Me.txtnivelsal_003.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_002
        '
        Me.txtnivelsal_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_002.Location = New System.Drawing.Point(67, 40)
        Me.txtnivelsal_002.MaxLength = 7
        Me.txtnivelsal_002.Multiline = True
        Me.txtnivelsal_002.Name = "txtnivelsal_002"
        Me.txtnivelsal_002.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_002.TabIndex = 60
        Me.txtnivelsal_002.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_001
        '
        Me.txtnivelsal_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_001.Location = New System.Drawing.Point(172, 20)
        Me.txtnivelsal_001.MaxLength = 7
        Me.txtnivelsal_001.Multiline = True
        Me.txtnivelsal_001.Name = "txtnivelsal_001"
        Me.txtnivelsal_001.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_001.TabIndex = 59
        Me.txtnivelsal_001.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnivelsal_000
        '
        Me.txtnivelsal_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnivelsal_000.Location = New System.Drawing.Point(67, 20)
        Me.txtnivelsal_000.MaxLength = 7
        Me.txtnivelsal_000.Multiline = True
        Me.txtnivelsal_000.Name = "txtnivelsal_000"
        Me.txtnivelsal_000.Size = New System.Drawing.Size(72, 19)
        Me.txtnivelsal_000.TabIndex = 58
        Me.txtnivelsal_000.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5_020
        '
        Me.Label5_020.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_020.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_020.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_020.Location = New System.Drawing.Point(260, 104)
        Me.Label5_020.Name = "Label5_020"
        Me.Label5_020.Size = New System.Drawing.Size(57, 13)
        Me.Label5_020.TabIndex = 103
        Me.Label5_020.Text = "Faixa 10: De"
        '
        'Label5_021
        '
        Me.Label5_021.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_021.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_021.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_021.Location = New System.Drawing.Point(260, 84)
        Me.Label5_021.Name = "Label5_021"
        Me.Label5_021.Size = New System.Drawing.Size(57, 13)
        Me.Label5_021.TabIndex = 102
        Me.Label5_021.Text = "Faixa 9:   De"
        '
        'Label5_022
        '
        Me.Label5_022.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_022.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_022.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_022.Location = New System.Drawing.Point(260, 64)
        Me.Label5_022.Name = "Label5_022"
        Me.Label5_022.Size = New System.Drawing.Size(57, 13)
        Me.Label5_022.TabIndex = 101
        Me.Label5_022.Text = "Faixa 8:   De"
        '
        'Label5_023
        '
        Me.Label5_023.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_023.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_023.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_023.Location = New System.Drawing.Point(260, 44)
        Me.Label5_023.Name = "Label5_023"
        Me.Label5_023.Size = New System.Drawing.Size(57, 13)
        Me.Label5_023.TabIndex = 100
        Me.Label5_023.Text = "Faixa 7:   De"
        '
        'Label5_024
        '
        Me.Label5_024.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_024.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_024.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_024.Location = New System.Drawing.Point(260, 24)
        Me.Label5_024.Name = "Label5_024"
        Me.Label5_024.Size = New System.Drawing.Size(57, 13)
        Me.Label5_024.TabIndex = 99
        Me.Label5_024.Text = "Faixa 6:   De"
        '
        'Label4_020
        '
        Me.Label4_020.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_020.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_020.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_020.Location = New System.Drawing.Point(396, 104)
        Me.Label4_020.Name = "Label4_020"
        Me.Label4_020.Size = New System.Drawing.Size(25, 13)
        Me.Label4_020.TabIndex = 98
        Me.Label4_020.Text = "até"
        '
        'Label4_021
        '
        Me.Label4_021.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_021.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_021.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_021.Location = New System.Drawing.Point(396, 84)
        Me.Label4_021.Name = "Label4_021"
        Me.Label4_021.Size = New System.Drawing.Size(25, 13)
        Me.Label4_021.TabIndex = 97
        Me.Label4_021.Text = "até"
        '
        'Label4_022
        '
        Me.Label4_022.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_022.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_022.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_022.Location = New System.Drawing.Point(396, 64)
        Me.Label4_022.Name = "Label4_022"
        Me.Label4_022.Size = New System.Drawing.Size(25, 13)
        Me.Label4_022.TabIndex = 96
        Me.Label4_022.Text = "até"
        '
        'Label4_023
        '
        Me.Label4_023.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_023.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_023.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_023.Location = New System.Drawing.Point(396, 44)
        Me.Label4_023.Name = "Label4_023"
        Me.Label4_023.Size = New System.Drawing.Size(25, 13)
        Me.Label4_023.TabIndex = 95
        Me.Label4_023.Text = "até"
        '
        'Label4_024
        '
        Me.Label4_024.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_024.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_024.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_024.Location = New System.Drawing.Point(396, 24)
        Me.Label4_024.Name = "Label4_024"
        Me.Label4_024.Size = New System.Drawing.Size(25, 13)
        Me.Label4_024.TabIndex = 94
        Me.Label4_024.Text = "até"
        '
        'Label5_025
        '
        Me.Label5_025.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_025.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_025.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_025.Location = New System.Drawing.Point(7, 104)
        Me.Label5_025.Name = "Label5_025"
        Me.Label5_025.Size = New System.Drawing.Size(57, 13)
        Me.Label5_025.TabIndex = 93
        Me.Label5_025.Text = "Faixa 5:   De"
        '
        'Label5_026
        '
        Me.Label5_026.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_026.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_026.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_026.Location = New System.Drawing.Point(7, 84)
        Me.Label5_026.Name = "Label5_026"
        Me.Label5_026.Size = New System.Drawing.Size(57, 13)
        Me.Label5_026.TabIndex = 92
        Me.Label5_026.Text = "Faixa 4:   De"
        '
        'Label5_027
        '
        Me.Label5_027.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_027.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_027.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_027.Location = New System.Drawing.Point(7, 64)
        Me.Label5_027.Name = "Label5_027"
        Me.Label5_027.Size = New System.Drawing.Size(57, 13)
        Me.Label5_027.TabIndex = 91
        Me.Label5_027.Text = "Faixa 3:   De"
        '
        'Label5_028
        '
        Me.Label5_028.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_028.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_028.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_028.Location = New System.Drawing.Point(7, 44)
        Me.Label5_028.Name = "Label5_028"
        Me.Label5_028.Size = New System.Drawing.Size(57, 13)
        Me.Label5_028.TabIndex = 90
        Me.Label5_028.Text = "Faixa 2:   De"
        '
        'Label5_029
        '
        Me.Label5_029.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_029.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_029.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_029.Location = New System.Drawing.Point(7, 24)
        Me.Label5_029.Name = "Label5_029"
        Me.Label5_029.Size = New System.Drawing.Size(57, 13)
        Me.Label5_029.TabIndex = 89
        Me.Label5_029.Text = "Faixa 1:   De"
        '
        'Label4_025
        '
        Me.Label4_025.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_025.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_025.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_025.Location = New System.Drawing.Point(144, 104)
        Me.Label4_025.Name = "Label4_025"
        Me.Label4_025.Size = New System.Drawing.Size(25, 13)
        Me.Label4_025.TabIndex = 88
        Me.Label4_025.Text = "até"
        '
        'Label4_026
        '
        Me.Label4_026.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_026.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_026.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_026.Location = New System.Drawing.Point(144, 84)
        Me.Label4_026.Name = "Label4_026"
        Me.Label4_026.Size = New System.Drawing.Size(25, 13)
        Me.Label4_026.TabIndex = 87
        Me.Label4_026.Text = "até"
        '
        'Label4_027
        '
        Me.Label4_027.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_027.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_027.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_027.Location = New System.Drawing.Point(144, 64)
        Me.Label4_027.Name = "Label4_027"
        Me.Label4_027.Size = New System.Drawing.Size(25, 13)
        Me.Label4_027.TabIndex = 86
        Me.Label4_027.Text = "até"
        '
        'Label4_028
        '
        Me.Label4_028.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_028.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_028.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_028.Location = New System.Drawing.Point(144, 44)
        Me.Label4_028.Name = "Label4_028"
        Me.Label4_028.Size = New System.Drawing.Size(25, 13)
        Me.Label4_028.TabIndex = 85
        Me.Label4_028.Text = "até"
        '
        'Label4_029
        '
        Me.Label4_029.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_029.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_029.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_029.Location = New System.Drawing.Point(144, 24)
        Me.Label4_029.Name = "Label4_029"
        Me.Label4_029.Size = New System.Drawing.Size(25, 13)
        Me.Label4_029.TabIndex = 84
        Me.Label4_029.Text = "até"
        '
        'Line1
        '
        Me.Line1.Container = Me.frmidade
        Me.Line1.Name = "Line1"
        Me.Line1.Name6 = "Line1"
        Me.Line1.ParentForm = Me
        Me.Line1.X1 = 3420.0!
        Me.Line1.X2 = 3420.0!
        Me.Line1.Y1 = 300.0!
        Me.Line1.Y2 = 1800.0!
        '
        'Line2_000
        '
        Me.Line2_000.Container = Me.frmtempo
        Me.Line2_000.Name = "Line2_000"
        Me.Line2_000.Name6 = "Line2_000"
        Me.Line2_000.ParentForm = Me
        Me.Line2_000.X1 = 3420.0!
        Me.Line2_000.X2 = 3420.0!
        Me.Line2_000.Y1 = 300.0!
        Me.Line2_000.Y2 = 1800.0!
        '
        'Line2_001
        '
        Me.Line2_001.Container = Me.frmnivelsal
        Me.Line2_001.Name = "Line2_001"
        Me.Line2_001.Name6 = "Line2_001"
        Me.Line2_001.ParentForm = Me
        Me.Line2_001.X1 = 3780.0!
        Me.Line2_001.X2 = 3780.0!
        Me.Line2_001.Y1 = 300.0!
        Me.Line2_001.Y2 = 1800.0!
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
        Me.Frame2.Location = New System.Drawing.Point(12, 207)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(153, 78)
        Me.Frame2.TabIndex = 80
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Opções de Quebra"
        '
        'chkcargo_000
        '
        Me.chkcargo_000.BackColor = System.Drawing.SystemColors.Control
        Me.chkcargo_000.Enabled = False
        Me.chkcargo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcargo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcargo_000.Location = New System.Drawing.Point(92, 17)
        Me.chkcargo_000.Name = "chkcargo_000"
        Me.chkcargo_000.Size = New System.Drawing.Size(58, 17)
        Me.chkcargo_000.TabIndex = 173
        Me.chkcargo_000.Text = "Cargo"
        Me.chkcargo_000.UseVisualStyleBackColor = False
        '
        'chkcargo_001
        '
        Me.chkcargo_001.BackColor = System.Drawing.SystemColors.Control
        Me.chkcargo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcargo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcargo_001.Location = New System.Drawing.Point(92, 37)
        Me.chkcargo_001.Name = "chkcargo_001"
        Me.chkcargo_001.Size = New System.Drawing.Size(58, 17)
        Me.chkcargo_001.TabIndex = 172
        Me.chkcargo_001.Text = "Cargo"
        Me.chkcargo_001.UseVisualStyleBackColor = False
        '
        'chkcargo_002
        '
        Me.chkcargo_002.BackColor = System.Drawing.SystemColors.Control
        Me.chkcargo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcargo_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcargo_002.Location = New System.Drawing.Point(92, 57)
        Me.chkcargo_002.Name = "chkcargo_002"
        Me.chkcargo_002.Size = New System.Drawing.Size(58, 17)
        Me.chkcargo_002.TabIndex = 171
        Me.chkcargo_002.Text = "Cargo"
        Me.chkcargo_002.UseVisualStyleBackColor = False
        '
        'optOpcEmis_000
        '
        Me.optOpcEmis_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_000.Location = New System.Drawing.Point(16, 17)
        Me.optOpcEmis_000.Name = "optOpcEmis_000"
        Me.optOpcEmis_000.Size = New System.Drawing.Size(71, 17)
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
        Me.optOpcEmis_001.Location = New System.Drawing.Point(16, 37)
        Me.optOpcEmis_001.Name = "optOpcEmis_001"
        Me.optOpcEmis_001.Size = New System.Drawing.Size(68, 17)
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
        Me.optOpcEmis_002.Location = New System.Drawing.Point(16, 57)
        Me.optOpcEmis_002.Name = "optOpcEmis_002"
        Me.optOpcEmis_002.Size = New System.Drawing.Size(72, 17)
        Me.optOpcEmis_002.TabIndex = 10
        Me.optOpcEmis_002.TabStop = True
        Me.optOpcEmis_002.Text = "Lotação"
        Me.optOpcEmis_002.UseVisualStyleBackColor = False
        '
        'txNomeLotacao
        '
        Me.txNomeLotacao.Enabled = False
        Me.txNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeLotacao.Location = New System.Drawing.Point(62, 348)
        Me.txNomeLotacao.Name = "txNomeLotacao"
        Me.txNomeLotacao.Size = New System.Drawing.Size(294, 20)
        Me.txNomeLotacao.TabIndex = 16
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.DisabledPicture = CType(resources.GetObject("cmdPLst_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(360, 347)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 17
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
        Me.Frame3.Size = New System.Drawing.Size(340, 117)
        Me.Frame3.TabIndex = 79
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Seleção de Tipos de Pessoa"
        '
        'lstTpPes
        '
        Me.lstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTpPes.Location = New System.Drawing.Point(20, 17)
        Me.lstTpPes.Name = "lstTpPes"
        Me.lstTpPes.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstTpPes.Size = New System.Drawing.Size(307, 69)
        Me.lstTpPes.Sorted = True
        Me.lstTpPes.TabIndex = 5
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(58, 89)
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
        Me.cmdDesmTodos.Location = New System.Drawing.Point(184, 89)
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
        Me.PL1.Location = New System.Drawing.Point(348, 544)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 178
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
        Me.Frame1.Size = New System.Drawing.Size(209, 117)
        Me.Frame1.TabIndex = 78
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Resumos"
        '
        'optOpc_004
        '
        Me.optOpc_004.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_004.Location = New System.Drawing.Point(16, 36)
        Me.optOpc_004.Name = "optOpc_004"
        Me.optOpc_004.Size = New System.Drawing.Size(121, 17)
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
        Me.optOpc_003.Location = New System.Drawing.Point(16, 16)
        Me.optOpc_003.Name = "optOpc_003"
        Me.optOpc_003.Size = New System.Drawing.Size(73, 17)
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
        Me.optOpc_002.Location = New System.Drawing.Point(16, 96)
        Me.optOpc_002.Name = "optOpc_002"
        Me.optOpc_002.Size = New System.Drawing.Size(125, 17)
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
        Me.optOpc_001.Location = New System.Drawing.Point(16, 76)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(105, 17)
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
        Me.optOpc_000.Location = New System.Drawing.Point(16, 56)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(113, 17)
        Me.optOpc_000.TabIndex = 2
        Me.optOpc_000.TabStop = True
        Me.optOpc_000.Text = "Empresa Corrente"
        Me.optOpc_000.UseVisualStyleBackColor = False
        '
        'txeDataInicial
        '
        Me.txeDataInicial.AllowPromptAsInput = False
        Me.txeDataInicial.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataInicial.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataInicial.HidePromptOnLeave = True
        Me.txeDataInicial.Location = New System.Drawing.Point(448, 236)
        Me.txeDataInicial.Mask = "##/##/####"
        Me.txeDataInicial.Name = "txeDataInicial"
        Me.txeDataInicial.ResetOnPrompt = False
        Me.txeDataInicial.ResetOnSpace = False
        Me.txeDataInicial.Size = New System.Drawing.Size(89, 20)
        Me.txeDataInicial.TabIndex = 14
        Me.txeDataInicial.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDataFinal
        '
        Me.txeDataFinal.AllowPromptAsInput = False
        Me.txeDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataFinal.HidePromptOnLeave = True
        Me.txeDataFinal.Location = New System.Drawing.Point(448, 320)
        Me.txeDataFinal.Mask = "##/##/####"
        Me.txeDataFinal.Name = "txeDataFinal"
        Me.txeDataFinal.ResetOnPrompt = False
        Me.txeDataFinal.ResetOnSpace = False
        Me.txeDataFinal.Size = New System.Drawing.Size(89, 20)
        Me.txeDataFinal.TabIndex = 15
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
        Me.CRTBAR1.Size = New System.Drawing.Size(575, 39)
        Me.CRTBAR1.TabIndex = 180
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(444, 344)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(111, 13)
        Me.Label9.TabIndex = 175
        Me.Label9.Text = "Data base do relatório"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(444, 260)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 41)
        Me.Label2.TabIndex = 174
        Me.Label2.Text = "Data para apuração de admissões e desligamentos"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(444, 304)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 170
        Me.Label8.Text = "Data Final"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(445, 220)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 169
        Me.Label7.Text = "Data Inicial"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(31, 326)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 168
        Me.Label3.Text = "Filial"
        '
        'Shape2
        '
        Me.Shape2.Container = Me
        Me.Shape2.Height = 2235.0!
        Me.Shape2.Left = 6600.0!
        Me.Shape2.Name = "Shape2"
        Me.Shape2.Name6 = "Shape2"
        Me.Shape2.ParentForm = Me
        Me.Shape2.Top = 3240.0!
        Me.Shape2.Width = 1875.0!
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 351)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "Lotação"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.optQbrSec_001)
        Me.Frame4.Controls.Add(Me.optQbrSec_000)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(12, 285)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(153, 35)
        Me.Frame4.TabIndex = 182
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Quebra Secundária"
        '
        'optQbrSec_001
        '
        Me.optQbrSec_001.BackColor = System.Drawing.SystemColors.Control
        Me.optQbrSec_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQbrSec_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQbrSec_001.Location = New System.Drawing.Point(77, 14)
        Me.optQbrSec_001.Name = "optQbrSec_001"
        Me.optQbrSec_001.Size = New System.Drawing.Size(72, 17)
        Me.optQbrSec_001.TabIndex = 183
        Me.optQbrSec_001.TabStop = True
        Me.optQbrSec_001.Text = "Cidade"
        Me.ToolTip1.SetToolTip(Me.optQbrSec_001, "Cidade/Localidade de residência do colaborador.")
        Me.optQbrSec_001.UseVisualStyleBackColor = False
        '
        'optQbrSec_000
        '
        Me.optQbrSec_000.BackColor = System.Drawing.SystemColors.Control
        Me.optQbrSec_000.Checked = True
        Me.optQbrSec_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQbrSec_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQbrSec_000.Location = New System.Drawing.Point(13, 14)
        Me.optQbrSec_000.Name = "optQbrSec_000"
        Me.optQbrSec_000.Size = New System.Drawing.Size(60, 17)
        Me.optQbrSec_000.TabIndex = 182
        Me.optQbrSec_000.TabStop = True
        Me.optQbrSec_000.Text = "Cargo"
        Me.ToolTip1.SetToolTip(Me.optQbrSec_000, "Cargo do colaborador.")
        Me.optQbrSec_000.UseVisualStyleBackColor = False
        '
        'f76RelPerfilEstatistico
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(575, 557)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.CRFILIAL1)
        Me.Controls.Add(Me.frEstrLot)
        Me.Controls.Add(Me.SSTab_param)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.txNomeLotacao)
        Me.Controls.Add(Me.cmdPLst_001)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.txeDataInicial)
        Me.Controls.Add(Me.txeDataFinal)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(113, 96)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76RelPerfilEstatistico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Perfil Estatístico"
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
        Me.frmtempo.ResumeLayout(False)
        Me.frmtempo.PerformLayout()
        Me.SSTab_param_TabPage2.ResumeLayout(False)
        Me.frmnivelsal.ResumeLayout(False)
        Me.frmnivelsal.PerformLayout()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line2_000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line2_001, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
