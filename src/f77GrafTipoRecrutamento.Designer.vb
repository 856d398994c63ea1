<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77GrafTipoRecrutamento
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub

    'Necessário pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

	Public WithEvents Frame4 As VBLibrary.VB6Frame
	Public WithEvents optTipQbr_001 As VBLibrary.VB6OptionButton
	Public WithEvents optTipQbr_000 As VBLibrary.VB6OptionButton
	Public WithEvents optTipQbr_002 As VBLibrary.VB6OptionButton
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents mskDataInicial As VBLibrary.VB6MaskEdBox
	Public WithEvents mskDataFinal As VBLibrary.VB6MaskEdBox
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Frame3 As VBLibrary.VB6Frame
	Public WithEvents optRel_000 As VBLibrary.VB6OptionButton
	Public WithEvents optRel_001 As VBLibrary.VB6OptionButton
	Public WithEvents optRel_002 As VBLibrary.VB6OptionButton
	Public WithEvents optRel_003 As VBLibrary.VB6OptionButton
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents lblDados_001 As VBLibrary.VB6Label
    Public WithEvents lstDados_001 As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdTodDes_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodSel_001 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents lblDados_002 As VBLibrary.VB6Label
    Public WithEvents cmdTodSel_002 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodDes_002 As VBLibrary.VB6CommandButton
    Public WithEvents lstDados_002 As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents lblDados_003 As VBLibrary.VB6Label
    Public WithEvents cmdTodDes_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodSel_003 As VBLibrary.VB6CommandButton
    Public WithEvents lstDados_003 As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents lstDados_004 As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdTodSel_004 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodDes_004 As VBLibrary.VB6CommandButton
    Public WithEvents lblDados_004 As VBLibrary.VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77GrafTipoRecrutamento))
        Me.Frame4 = New VBLibrary.VB6Frame
        Me.optTipQbr_001 = New VBLibrary.VB6OptionButton
        Me.optTipQbr_000 = New VBLibrary.VB6OptionButton
        Me.optTipQbr_002 = New VBLibrary.VB6OptionButton
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.mskDataInicial = New VBLibrary.VB6MaskEdBox
        Me.mskDataFinal = New VBLibrary.VB6MaskEdBox
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.optRel_000 = New VBLibrary.VB6OptionButton
        Me.optRel_001 = New VBLibrary.VB6OptionButton
        Me.optRel_002 = New VBLibrary.VB6OptionButton
        Me.optRel_003 = New VBLibrary.VB6OptionButton
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label96 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.lblDados_001 = New VBLibrary.VB6Label
        Me.lstDados_001 = New VBLibrary.VB6CheckedListBox
        Me.cmdTodDes_001 = New VBLibrary.VB6CommandButton
        Me.cmdTodSel_001 = New VBLibrary.VB6CommandButton
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.lblDados_002 = New VBLibrary.VB6Label
        Me.cmdTodSel_002 = New VBLibrary.VB6CommandButton
        Me.cmdTodDes_002 = New VBLibrary.VB6CommandButton
        Me.lstDados_002 = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage
        Me.lblDados_003 = New VBLibrary.VB6Label
        Me.cmdTodDes_003 = New VBLibrary.VB6CommandButton
        Me.cmdTodSel_003 = New VBLibrary.VB6CommandButton
        Me.lstDados_003 = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage
        Me.lstDados_004 = New VBLibrary.VB6CheckedListBox
        Me.cmdTodSel_004 = New VBLibrary.VB6CommandButton
        Me.cmdTodDes_004 = New VBLibrary.VB6CommandButton
        Me.lblDados_004 = New VBLibrary.VB6Label
        Me.stBar_Control = New System.Windows.Forms.StatusStrip
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        Me.stBar_Control.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.optTipQbr_001)
        Me.Frame4.Controls.Add(Me.optTipQbr_000)
        Me.Frame4.Controls.Add(Me.optTipQbr_002)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(393, 112)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(113, 100)
        Me.Frame4.TabIndex = 32
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Opções de Quebra"
        '
        'optTipQbr_001
        '
        Me.optTipQbr_001.BackColor = System.Drawing.SystemColors.Control
        Me.optTipQbr_001.Checked = True
        Me.optTipQbr_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipQbr_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipQbr_001.Location = New System.Drawing.Point(16, 48)
        Me.optTipQbr_001.Name = "optTipQbr_001"
        Me.optTipQbr_001.Size = New System.Drawing.Size(85, 17)
        Me.optTipQbr_001.TabIndex = 35
        Me.optTipQbr_001.TabStop = True
        Me.optTipQbr_001.Text = "Empresa"
        Me.optTipQbr_001.UseVisualStyleBackColor = False
        '
        'optTipQbr_000
        '
        Me.optTipQbr_000.BackColor = System.Drawing.SystemColors.Control
        Me.optTipQbr_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipQbr_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipQbr_000.Location = New System.Drawing.Point(16, 24)
        Me.optTipQbr_000.Name = "optTipQbr_000"
        Me.optTipQbr_000.Size = New System.Drawing.Size(85, 17)
        Me.optTipQbr_000.TabIndex = 34
        Me.optTipQbr_000.TabStop = True
        Me.optTipQbr_000.Text = "Global"
        Me.optTipQbr_000.UseVisualStyleBackColor = False
        '
        'optTipQbr_002
        '
        Me.optTipQbr_002.BackColor = System.Drawing.SystemColors.Control
        Me.optTipQbr_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipQbr_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipQbr_002.Location = New System.Drawing.Point(16, 72)
        Me.optTipQbr_002.Name = "optTipQbr_002"
        Me.optTipQbr_002.Size = New System.Drawing.Size(85, 17)
        Me.optTipQbr_002.TabIndex = 33
        Me.optTipQbr_002.TabStop = True
        Me.optTipQbr_002.Text = "Filial"
        Me.optTipQbr_002.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.mskDataInicial)
        Me.Frame1.Controls.Add(Me.mskDataFinal)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, 112)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(207, 100)
        Me.Frame1.TabIndex = 27
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Período de Abrangência dos Gráficos"
        '
        'mskDataInicial
        '
        Me.mskDataInicial.AllowPromptAsInput = False
        Me.mskDataInicial.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataInicial.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataInicial.HidePromptOnLeave = True
        Me.mskDataInicial.Location = New System.Drawing.Point(76, 28)
        Me.mskDataInicial.Mask = "##/##/####"
        Me.mskDataInicial.Name = "mskDataInicial"
        Me.mskDataInicial.ResetOnPrompt = False
        Me.mskDataInicial.ResetOnSpace = False
        Me.mskDataInicial.Size = New System.Drawing.Size(80, 20)
        Me.mskDataInicial.TabIndex = 28
        Me.mskDataInicial.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDataFinal
        '
        Me.mskDataFinal.AllowPromptAsInput = False
        Me.mskDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataFinal.HidePromptOnLeave = True
        Me.mskDataFinal.Location = New System.Drawing.Point(76, 64)
        Me.mskDataFinal.Mask = "##/##/####"
        Me.mskDataFinal.Name = "mskDataFinal"
        Me.mskDataFinal.ResetOnPrompt = False
        Me.mskDataFinal.ResetOnSpace = False
        Me.mskDataFinal.Size = New System.Drawing.Size(80, 20)
        Me.mskDataFinal.TabIndex = 29
        Me.mskDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Data Final"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(11, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Data Inicial"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.optRel_000)
        Me.Frame3.Controls.Add(Me.optRel_001)
        Me.Frame3.Controls.Add(Me.optRel_002)
        Me.Frame3.Controls.Add(Me.optRel_003)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(215, 112)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(173, 100)
        Me.Frame3.TabIndex = 4
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Opção de Relatório"
        '
        'optRel_000
        '
        Me.optRel_000.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_000.Checked = True
        Me.optRel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_000.Location = New System.Drawing.Point(15, 18)
        Me.optRel_000.Name = "optRel_000"
        Me.optRel_000.Size = New System.Drawing.Size(149, 17)
        Me.optRel_000.TabIndex = 8
        Me.optRel_000.TabStop = True
        Me.optRel_000.Text = "Sintético"
        Me.optRel_000.UseVisualStyleBackColor = False
        '
        'optRel_001
        '
        Me.optRel_001.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_001.Location = New System.Drawing.Point(15, 38)
        Me.optRel_001.Name = "optRel_001"
        Me.optRel_001.Size = New System.Drawing.Size(149, 17)
        Me.optRel_001.TabIndex = 7
        Me.optRel_001.TabStop = True
        Me.optRel_001.Text = "Analítico"
        Me.optRel_001.UseVisualStyleBackColor = False
        '
        'optRel_002
        '
        Me.optRel_002.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_002.Location = New System.Drawing.Point(15, 58)
        Me.optRel_002.Name = "optRel_002"
        Me.optRel_002.Size = New System.Drawing.Size(149, 17)
        Me.optRel_002.TabIndex = 6
        Me.optRel_002.TabStop = True
        Me.optRel_002.Text = "Gráfico por Competência"
        Me.optRel_002.UseVisualStyleBackColor = False
        '
        'optRel_003
        '
        Me.optRel_003.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_003.Location = New System.Drawing.Point(15, 78)
        Me.optRel_003.Name = "optRel_003"
        Me.optRel_003.Size = New System.Drawing.Size(149, 17)
        Me.optRel_003.TabIndex = 5
        Me.optRel_003.TabStop = True
        Me.optRel_003.Text = "Gráfico Acumulado"
        Me.optRel_003.UseVisualStyleBackColor = False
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
        Me.Picture1.Size = New System.Drawing.Size(511, 49)
        Me.Picture1.TabIndex = 0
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
        Me.lblTitulo.TabIndex = 2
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
        Me.Label96.Size = New System.Drawing.Size(318, 13)
        Me.Label96.TabIndex = 1
        Me.Label96.Text = "Geração de gráficos das fontes recrutamentos dos colaboradores."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(511, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(4, 215)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(505, 272)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 4
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 9
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(497, 244)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Tab 0"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.lblDados_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.lstDados_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdTodDes_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdTodSel_001)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(497, 244)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Fonte de Recrutamento"
        '
        'lblDados_001
        '
        Me.lblDados_001.AutoSize = True
        Me.lblDados_001.BackColor = System.Drawing.SystemColors.Control
        Me.lblDados_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDados_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDados_001.ForeColor = System.Drawing.Color.Blue
        Me.lblDados_001.Location = New System.Drawing.Point(13, 10)
        Me.lblDados_001.Name = "lblDados_001"
        Me.lblDados_001.Size = New System.Drawing.Size(115, 13)
        Me.lblDados_001.TabIndex = 23
        Me.lblDados_001.Text = "Código - Denominação"
        '
        'lstDados_001
        '
        Me.lstDados_001.CheckOnClick = True
        Me.lstDados_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDados_001.Location = New System.Drawing.Point(16, 27)
        Me.lstDados_001.Name = "lstDados_001"
        Me.lstDados_001.Size = New System.Drawing.Size(467, 184)
        Me.lstDados_001.TabIndex = 13
        '
        'cmdTodDes_001
        '
        Me.cmdTodDes_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_001.Location = New System.Drawing.Point(275, 218)
        Me.cmdTodDes_001.Name = "cmdTodDes_001"
        Me.cmdTodDes_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_001.TabIndex = 14
        Me.cmdTodDes_001.Text = "&Desmarca Todos"
        Me.cmdTodDes_001.UseVisualStyleBackColor = False
        '
        'cmdTodSel_001
        '
        Me.cmdTodSel_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_001.Location = New System.Drawing.Point(383, 218)
        Me.cmdTodSel_001.Name = "cmdTodSel_001"
        Me.cmdTodSel_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_001.TabIndex = 15
        Me.cmdTodSel_001.Text = "&Seleciona Todos"
        Me.cmdTodSel_001.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.lblDados_002)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdTodSel_002)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdTodDes_002)
        Me.SSTab1_TabPage2.Controls.Add(Me.lstDados_002)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(497, 244)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Empresa"
        '
        'lblDados_002
        '
        Me.lblDados_002.AutoSize = True
        Me.lblDados_002.BackColor = System.Drawing.SystemColors.Control
        Me.lblDados_002.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDados_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDados_002.ForeColor = System.Drawing.Color.Blue
        Me.lblDados_002.Location = New System.Drawing.Point(13, 10)
        Me.lblDados_002.Name = "lblDados_002"
        Me.lblDados_002.Size = New System.Drawing.Size(123, 13)
        Me.lblDados_002.TabIndex = 26
        Me.lblDados_002.Text = "Empresa - Denominação"
        '
        'cmdTodSel_002
        '
        Me.cmdTodSel_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_002.Location = New System.Drawing.Point(383, 218)
        Me.cmdTodSel_002.Name = "cmdTodSel_002"
        Me.cmdTodSel_002.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_002.TabIndex = 19
        Me.cmdTodSel_002.Text = "&Seleciona Todos"
        Me.cmdTodSel_002.UseVisualStyleBackColor = False
        '
        'cmdTodDes_002
        '
        Me.cmdTodDes_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_002.Location = New System.Drawing.Point(275, 218)
        Me.cmdTodDes_002.Name = "cmdTodDes_002"
        Me.cmdTodDes_002.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_002.TabIndex = 20
        Me.cmdTodDes_002.Text = "&Desmarca Todos"
        Me.cmdTodDes_002.UseVisualStyleBackColor = False
        '
        'lstDados_002
        '
        Me.lstDados_002.CheckOnClick = True
        Me.lstDados_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDados_002.Location = New System.Drawing.Point(16, 27)
        Me.lstDados_002.Name = "lstDados_002"
        Me.lstDados_002.Size = New System.Drawing.Size(467, 184)
        Me.lstDados_002.TabIndex = 21
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.lblDados_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdTodDes_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdTodSel_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.lstDados_003)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(497, 244)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Filial"
        '
        'lblDados_003
        '
        Me.lblDados_003.AutoSize = True
        Me.lblDados_003.BackColor = System.Drawing.SystemColors.Control
        Me.lblDados_003.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDados_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDados_003.ForeColor = System.Drawing.Color.Blue
        Me.lblDados_003.Location = New System.Drawing.Point(13, 10)
        Me.lblDados_003.Name = "lblDados_003"
        Me.lblDados_003.Size = New System.Drawing.Size(152, 13)
        Me.lblDados_003.TabIndex = 25
        Me.lblDados_003.Text = "Empresa - Filial - Denominação"
        '
        'cmdTodDes_003
        '
        Me.cmdTodDes_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_003.Location = New System.Drawing.Point(275, 218)
        Me.cmdTodDes_003.Name = "cmdTodDes_003"
        Me.cmdTodDes_003.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_003.TabIndex = 16
        Me.cmdTodDes_003.Text = "&Desmarca Todos"
        Me.cmdTodDes_003.UseVisualStyleBackColor = False
        '
        'cmdTodSel_003
        '
        Me.cmdTodSel_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_003.Location = New System.Drawing.Point(383, 218)
        Me.cmdTodSel_003.Name = "cmdTodSel_003"
        Me.cmdTodSel_003.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_003.TabIndex = 17
        Me.cmdTodSel_003.Text = "&Seleciona Todos"
        Me.cmdTodSel_003.UseVisualStyleBackColor = False
        '
        'lstDados_003
        '
        Me.lstDados_003.CheckOnClick = True
        Me.lstDados_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDados_003.Location = New System.Drawing.Point(16, 27)
        Me.lstDados_003.Name = "lstDados_003"
        Me.lstDados_003.Size = New System.Drawing.Size(467, 184)
        Me.lstDados_003.TabIndex = 18
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.lstDados_004)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdTodSel_004)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdTodDes_004)
        Me.SSTab1_TabPage4.Controls.Add(Me.lblDados_004)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(497, 244)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Tipo de Pessoa"
        '
        'lstDados_004
        '
        Me.lstDados_004.CheckOnClick = True
        Me.lstDados_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDados_004.Location = New System.Drawing.Point(16, 27)
        Me.lstDados_004.Name = "lstDados_004"
        Me.lstDados_004.Size = New System.Drawing.Size(467, 184)
        Me.lstDados_004.TabIndex = 12
        '
        'cmdTodSel_004
        '
        Me.cmdTodSel_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_004.Location = New System.Drawing.Point(383, 218)
        Me.cmdTodSel_004.Name = "cmdTodSel_004"
        Me.cmdTodSel_004.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_004.TabIndex = 11
        Me.cmdTodSel_004.Text = "&Seleciona Todos"
        Me.cmdTodSel_004.UseVisualStyleBackColor = False
        '
        'cmdTodDes_004
        '
        Me.cmdTodDes_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_004.Location = New System.Drawing.Point(275, 218)
        Me.cmdTodDes_004.Name = "cmdTodDes_004"
        Me.cmdTodDes_004.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_004.TabIndex = 10
        Me.cmdTodDes_004.Text = "&Desmarca Todos"
        Me.cmdTodDes_004.UseVisualStyleBackColor = False
        '
        'lblDados_004
        '
        Me.lblDados_004.AutoSize = True
        Me.lblDados_004.BackColor = System.Drawing.SystemColors.Control
        Me.lblDados_004.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDados_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDados_004.ForeColor = System.Drawing.Color.Blue
        Me.lblDados_004.Location = New System.Drawing.Point(13, 10)
        Me.lblDados_004.Name = "lblDados_004"
        Me.lblDados_004.Size = New System.Drawing.Size(141, 13)
        Me.lblDados_004.TabIndex = 22
        Me.lblDados_004.Text = "Tipo Pessoa - Denominação"
        '
        'stBar_Control
        '
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.Top
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 88)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(511, 22)
        Me.stBar_Control.TabIndex = 33
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = False
        Me.stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = True
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.Color.Red
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(450, 17)
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1095" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Código do Plano"
        '
        'f77GrafTipoRecrutamento
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(511, 489)
        Me.Controls.Add(Me.stBar_Control)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 50211000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(113, 96)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77GrafTipoRecrutamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Gráficos de Fontes de Recrutamento"
        Me.Frame4.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage2.PerformLayout()
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage3.PerformLayout()
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage4.PerformLayout()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
