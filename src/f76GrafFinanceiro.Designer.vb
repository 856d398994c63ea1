<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76GrafFinanceiro
    Inherits VBLibrary.VB6Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76GrafFinanceiro))
		Me.Frame11 = New VBLibrary.VB6Frame
		Me.cmdPLst_005 = New VBLibrary.VB6CommandButton
		Me.txDenomGrupo = New VBLibrary.VB6TextBox
		Me.cmdPLst_006 = New VBLibrary.VB6CommandButton
		Me.txDenomSubgrupo = New VBLibrary.VB6TextBox
		Me.Label5 = New VBLibrary.VB6Label
		Me.Label13 = New VBLibrary.VB6Label
		Me.Label3 = New VBLibrary.VB6Label
		Me.Frame10 = New VBLibrary.VB6Frame
		Me.opGeracao_000 = New VBLibrary.VB6OptionButton
		Me.opGeracao_001 = New VBLibrary.VB6OptionButton
		Me.Frame4 = New VBLibrary.VB6Frame
		Me.lstTpFol = New VBLibrary.VB6CheckedListBox
		Me.cmdSelTodos = New VBLibrary.VB6CommandButton
		Me.cmdDesmTodos = New VBLibrary.VB6CommandButton
		Me.Frame8 = New VBLibrary.VB6Frame
		Me.opCriQbr_000 = New VBLibrary.VB6OptionButton
		Me.opCriQbr_001 = New VBLibrary.VB6OptionButton
		Me.Frame1 = New VBLibrary.VB6Frame
		Me.txeDataInicial = New VBLibrary.VB6MaskEdBox
		Me.txeDataFinal = New VBLibrary.VB6MaskEdBox
		Me.Label8 = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		Me.Frame9 = New VBLibrary.VB6Frame
		Me.txCodGRPS = New VBLibrary.VB6TextBox
		Me.cmdPLst_004 = New VBLibrary.VB6CommandButton
		Me.Frame6 = New VBLibrary.VB6Frame
		Me.cmdPLst_000 = New VBLibrary.VB6CommandButton
		Me.txNomeLotacao = New VBLibrary.VB6TextBox
		Me.Frame5 = New VBLibrary.VB6Frame
		Me.cbFilial = New VBLibrary.VB6ComboBox
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label11 = New VBLibrary.VB6Label
		Me.Label12 = New VBLibrary.VB6Label
		Me.Frame3 = New VBLibrary.VB6Frame
		Me.opRes_002 = New VBLibrary.VB6OptionButton
		Me.opRes_001 = New VBLibrary.VB6OptionButton
		Me.opRes_000 = New VBLibrary.VB6OptionButton
		Me.Frame2 = New VBLibrary.VB6Frame
		Me.optOpc_002 = New VBLibrary.VB6OptionButton
		Me.optOpc_001 = New VBLibrary.VB6OptionButton
		Me.optOpc_000 = New VBLibrary.VB6OptionButton
		Me.PL1 = New CRPLst80.PL
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.Frame11.SuspendLayout()
		Me.Frame10.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame8.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame9.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.Frame5.SuspendLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame11
		'
		Me.Frame11.BackColor = System.Drawing.SystemColors.Control
		Me.Frame11.Controls.Add(Me.cmdPLst_005)
		Me.Frame11.Controls.Add(Me.txDenomGrupo)
		Me.Frame11.Controls.Add(Me.cmdPLst_006)
		Me.Frame11.Controls.Add(Me.txDenomSubgrupo)
		Me.Frame11.Controls.Add(Me.Label5)
		Me.Frame11.Controls.Add(Me.Label13)
		Me.Frame11.Controls.Add(Me.Label3)
		Me.Frame11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame11.Location = New System.Drawing.Point(8, 292)
		Me.Frame11.Name = "Frame11"
		Me.Frame11.Size = New System.Drawing.Size(337, 149)
		Me.Frame11.TabIndex = 40
		Me.Frame11.TabStop = False
		'
		'cmdPLst_005
		'
		Me.cmdPLst_005.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_005.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_005.Location = New System.Drawing.Point(304, 27)
		Me.cmdPLst_005.Name = "cmdPLst_005"
		Me.cmdPLst_005.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_005.TabIndex = 46
		Me.cmdPLst_005.Text = "..."
		Me.cmdPLst_005.UseVisualStyleBackColor = False
		'
		'txDenomGrupo
		'
		Me.txDenomGrupo.Enabled = False
		Me.txDenomGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDenomGrupo.Location = New System.Drawing.Point(8, 28)
		Me.txDenomGrupo.MaxLength = 50
		Me.txDenomGrupo.Name = "txDenomGrupo"
		Me.txDenomGrupo.Size = New System.Drawing.Size(293, 20)
		Me.txDenomGrupo.TabIndex = 45
		Me.txDenomGrupo.TabStop = False
		'
		'cmdPLst_006
		'
		Me.cmdPLst_006.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_006.Enabled = False
		Me.cmdPLst_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_006.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_006.Location = New System.Drawing.Point(304, 67)
		Me.cmdPLst_006.Name = "cmdPLst_006"
		Me.cmdPLst_006.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_006.TabIndex = 44
		Me.cmdPLst_006.Text = "..."
		Me.cmdPLst_006.UseVisualStyleBackColor = False
		'
		'txDenomSubgrupo
		'
		Me.txDenomSubgrupo.Enabled = False
		Me.txDenomSubgrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDenomSubgrupo.Location = New System.Drawing.Point(8, 68)
		Me.txDenomSubgrupo.MaxLength = 50
		Me.txDenomSubgrupo.Name = "txDenomSubgrupo"
		Me.txDenomSubgrupo.Size = New System.Drawing.Size(293, 20)
		Me.txDenomSubgrupo.TabIndex = 43
		Me.txDenomSubgrupo.TabStop = False
		'
		'Label5
		'
		Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label5.BackColor = System.Drawing.SystemColors.Window
		Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.Blue
		Me.Label5.Location = New System.Drawing.Point(4, 96)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(316, 49)
		Me.Label5.TabIndex = 51
		Me.Label5.Text = "Cada subgrupo soma as suas rubricas: o valor de referência (grupamento R) ou o monetário, multiplicado pelo fator de multiplicação e dividido pelo de divisão."
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(5, 12)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(153, 13)
		Me.Label13.TabIndex = 49
		Me.Label13.Text = "Selecione o Grupo de Rubricas"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(5, 52)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(262, 13)
		Me.Label3.TabIndex = 48
		Me.Label3.Text = "Selecione o Subgrupo (em branco: todos os do grupo)"
		'
		'Frame10
		'
		Me.Frame10.BackColor = System.Drawing.SystemColors.Control
		Me.Frame10.Controls.Add(Me.opGeracao_000)
		Me.Frame10.Controls.Add(Me.opGeracao_001)
		Me.Frame10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame10.Location = New System.Drawing.Point(352, 144)
		Me.Frame10.Name = "Frame10"
		Me.Frame10.Size = New System.Drawing.Size(197, 61)
		Me.Frame10.TabIndex = 36
		Me.Frame10.TabStop = False
		Me.Frame10.Text = "Opção de Geração"
		'
		'opGeracao_000
		'
		Me.opGeracao_000.BackColor = System.Drawing.SystemColors.Control
		Me.opGeracao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opGeracao_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opGeracao_000.Location = New System.Drawing.Point(16, 20)
		Me.opGeracao_000.Name = "opGeracao_000"
		Me.opGeracao_000.Size = New System.Drawing.Size(112, 16)
		Me.opGeracao_000.TabIndex = 38
		Me.opGeracao_000.TabStop = True
		Me.opGeracao_000.Text = "Acumulado"
		Me.opGeracao_000.UseVisualStyleBackColor = False
		'
		'opGeracao_001
		'
		Me.opGeracao_001.BackColor = System.Drawing.SystemColors.Control
		Me.opGeracao_001.Checked = True
		Me.opGeracao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opGeracao_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opGeracao_001.Location = New System.Drawing.Point(16, 39)
		Me.opGeracao_001.Name = "opGeracao_001"
		Me.opGeracao_001.Size = New System.Drawing.Size(136, 17)
		Me.opGeracao_001.TabIndex = 37
		Me.opGeracao_001.TabStop = True
		Me.opGeracao_001.Text = "Por Competência"
		Me.opGeracao_001.UseVisualStyleBackColor = False
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.lstTpFol)
		Me.Frame4.Controls.Add(Me.cmdSelTodos)
		Me.Frame4.Controls.Add(Me.cmdDesmTodos)
		Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(8, 88)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Size = New System.Drawing.Size(337, 197)
		Me.Frame4.TabIndex = 32
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Seleção de Tipos de Folha de Pagamento"
		'
		'lstTpFol
		'
		Me.lstTpFol.CheckOnClick = True
		Me.lstTpFol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstTpFol.Location = New System.Drawing.Point(12, 16)
		Me.lstTpFol.Name = "lstTpFol"
		Me.lstTpFol.Size = New System.Drawing.Size(313, 139)
		Me.lstTpFol.TabIndex = 35
		'
		'cmdSelTodos
		'
		Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSelTodos.Location = New System.Drawing.Point(36, 164)
		Me.cmdSelTodos.Name = "cmdSelTodos"
		Me.cmdSelTodos.Size = New System.Drawing.Size(109, 22)
		Me.cmdSelTodos.TabIndex = 34
		Me.cmdSelTodos.Text = "&Seleciona Todos"
		Me.cmdSelTodos.UseVisualStyleBackColor = False
		'
		'cmdDesmTodos
		'
		Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDesmTodos.Location = New System.Drawing.Point(188, 164)
		Me.cmdDesmTodos.Name = "cmdDesmTodos"
		Me.cmdDesmTodos.Size = New System.Drawing.Size(109, 22)
		Me.cmdDesmTodos.TabIndex = 33
		Me.cmdDesmTodos.Text = "&Desmarca Todos"
		Me.cmdDesmTodos.UseVisualStyleBackColor = False
		'
		'Frame8
		'
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(Me.opCriQbr_000)
		Me.Frame8.Controls.Add(Me.opCriQbr_001)
		Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Location = New System.Drawing.Point(556, 144)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.Size = New System.Drawing.Size(133, 63)
		Me.Frame8.TabIndex = 29
		Me.Frame8.TabStop = False
		Me.Frame8.Text = "Critério de Quebra"
		'
		'opCriQbr_000
		'
		Me.opCriQbr_000.BackColor = System.Drawing.SystemColors.Control
		Me.opCriQbr_000.Checked = True
		Me.opCriQbr_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opCriQbr_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opCriQbr_000.Location = New System.Drawing.Point(16, 19)
		Me.opCriQbr_000.Name = "opCriQbr_000"
		Me.opCriQbr_000.Size = New System.Drawing.Size(96, 17)
		Me.opCriQbr_000.TabIndex = 31
		Me.opCriQbr_000.TabStop = True
		Me.opCriQbr_000.Text = "Lotação"
		Me.opCriQbr_000.UseVisualStyleBackColor = False
		'
		'opCriQbr_001
		'
		Me.opCriQbr_001.BackColor = System.Drawing.SystemColors.Control
		Me.opCriQbr_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opCriQbr_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opCriQbr_001.Location = New System.Drawing.Point(16, 39)
		Me.opCriQbr_001.Name = "opCriQbr_001"
		Me.opCriQbr_001.Size = New System.Drawing.Size(108, 17)
		Me.opCriQbr_001.TabIndex = 30
		Me.opCriQbr_001.TabStop = True
		Me.opCriQbr_001.Text = "Cód. GPS"
		Me.opCriQbr_001.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.txeDataInicial)
		Me.Frame1.Controls.Add(Me.txeDataFinal)
		Me.Frame1.Controls.Add(Me.Label8)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(352, 88)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(337, 49)
		Me.Frame1.TabIndex = 24
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Período de Abrangência dos Gráficos"
		'
		'txeDataInicial
		'
		Me.txeDataInicial.AllowPromptAsInput = False
		Me.txeDataInicial.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataInicial.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataInicial.HidePromptOnLeave = True
		Me.txeDataInicial.Location = New System.Drawing.Point(80, 20)
		Me.txeDataInicial.Mask = "##/##/####"
		Me.txeDataInicial.Name = "txeDataInicial"
		Me.txeDataInicial.ResetOnPrompt = False
		Me.txeDataInicial.ResetOnSpace = False
		Me.txeDataInicial.Size = New System.Drawing.Size(79, 20)
		Me.txeDataInicial.TabIndex = 25
		Me.txeDataInicial.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeDataFinal
		'
		Me.txeDataFinal.AllowPromptAsInput = False
		Me.txeDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataFinal.HidePromptOnLeave = True
		Me.txeDataFinal.Location = New System.Drawing.Point(240, 20)
		Me.txeDataFinal.Mask = "##/##/####"
		Me.txeDataFinal.Name = "txeDataFinal"
		Me.txeDataFinal.ResetOnPrompt = False
		Me.txeDataFinal.ResetOnSpace = False
		Me.txeDataFinal.Size = New System.Drawing.Size(79, 20)
		Me.txeDataFinal.TabIndex = 26
		Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(180, 23)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(55, 13)
		Me.Label8.TabIndex = 28
		Me.Label8.Text = "Data Final"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 23)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(60, 13)
		Me.Label1.TabIndex = 27
		Me.Label1.Text = "Data Inicial"
		'
		'Frame9
		'
		Me.Frame9.BackColor = System.Drawing.SystemColors.Control
		Me.Frame9.Controls.Add(Me.txCodGRPS)
		Me.Frame9.Controls.Add(Me.cmdPLst_004)
		Me.Frame9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame9.Location = New System.Drawing.Point(352, 400)
		Me.Frame9.Name = "Frame9"
		Me.Frame9.Size = New System.Drawing.Size(337, 41)
		Me.Frame9.TabIndex = 21
		Me.Frame9.TabStop = False
		Me.Frame9.Text = "GPS Específica"
		'
		'txCodGRPS
		'
		Me.txCodGRPS.Enabled = False
		Me.txCodGRPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodGRPS.Location = New System.Drawing.Point(16, 16)
		Me.txCodGRPS.Name = "txCodGRPS"
		Me.txCodGRPS.Size = New System.Drawing.Size(285, 20)
		Me.txCodGRPS.TabIndex = 23
		Me.txCodGRPS.TabStop = False
		'
		'cmdPLst_004
		'
		Me.cmdPLst_004.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_004.DisabledPicture = CType(resources.GetObject("cmdPLst_004.DisabledPicture"), System.Drawing.Image)
		Me.cmdPLst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_004.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_004.Location = New System.Drawing.Point(304, 15)
		Me.cmdPLst_004.Name = "cmdPLst_004"
		Me.cmdPLst_004.Picture = CType(resources.GetObject("cmdPLst_004.Picture"), System.Drawing.Image)
		Me.cmdPLst_004.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_004.TabIndex = 22
		Me.cmdPLst_004.Text = "..."
		Me.cmdPLst_004.UseVisualStyleBackColor = False
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me.cmdPLst_000)
		Me.Frame6.Controls.Add(Me.txNomeLotacao)
		Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(352, 352)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.Size = New System.Drawing.Size(337, 41)
		Me.Frame6.TabIndex = 18
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "Lotação Específica"
		'
		'cmdPLst_000
		'
		Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_000.Location = New System.Drawing.Point(304, 15)
		Me.cmdPLst_000.Name = "cmdPLst_000"
		Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
		Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_000.TabIndex = 20
		Me.cmdPLst_000.Text = "..."
		Me.cmdPLst_000.UseVisualStyleBackColor = False
		'
		'txNomeLotacao
		'
		Me.txNomeLotacao.Enabled = False
		Me.txNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNomeLotacao.Location = New System.Drawing.Point(16, 16)
		Me.txNomeLotacao.Name = "txNomeLotacao"
		Me.txNomeLotacao.Size = New System.Drawing.Size(285, 20)
		Me.txNomeLotacao.TabIndex = 19
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.cbFilial)
		Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(352, 300)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Size = New System.Drawing.Size(337, 45)
		Me.Frame5.TabIndex = 16
		Me.Frame5.TabStop = False
		Me.Frame5.Text = "Filial Específica"
		'
		'cbFilial
		'
		Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFilial.Location = New System.Drawing.Point(16, 16)
		Me.cbFilial.Name = "cbFilial"
		Me.cbFilial.Size = New System.Drawing.Size(309, 21)
		Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbFilial.TabIndex = 17
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbSolid
		Me.Picture1.Controls.Add(Me.Label11)
		Me.Picture1.Controls.Add(Me.Label12)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(698, 49)
		Me.Picture1.TabIndex = 13
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(8, 4)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(131, 13)
		Me.Label11.TabIndex = 15
		Me.Label11.Text = "Gráficos Financeiros"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(20, 24)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(341, 13)
		Me.Label12.TabIndex = 14
		Me.Label12.Text = "Geração de gráficos financeiros conforme critérios e filtros abaixo."
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.opRes_002)
		Me.Frame3.Controls.Add(Me.opRes_001)
		Me.Frame3.Controls.Add(Me.opRes_000)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(556, 212)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(133, 81)
		Me.Frame3.TabIndex = 8
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Resumos por:"
		'
		'opRes_002
		'
		Me.opRes_002.BackColor = System.Drawing.SystemColors.Control
		Me.opRes_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opRes_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opRes_002.Location = New System.Drawing.Point(16, 60)
		Me.opRes_002.Name = "opRes_002"
		Me.opRes_002.Size = New System.Drawing.Size(69, 17)
		Me.opRes_002.TabIndex = 11
		Me.opRes_002.TabStop = True
		Me.opRes_002.Text = "Lotação"
		Me.opRes_002.UseVisualStyleBackColor = False
		'
		'opRes_001
		'
		Me.opRes_001.BackColor = System.Drawing.SystemColors.Control
		Me.opRes_001.Checked = True
		Me.opRes_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opRes_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opRes_001.Location = New System.Drawing.Point(16, 40)
		Me.opRes_001.Name = "opRes_001"
		Me.opRes_001.Size = New System.Drawing.Size(45, 17)
		Me.opRes_001.TabIndex = 10
		Me.opRes_001.TabStop = True
		Me.opRes_001.Text = "Filial"
		Me.opRes_001.UseVisualStyleBackColor = False
		'
		'opRes_000
		'
		Me.opRes_000.BackColor = System.Drawing.SystemColors.Control
		Me.opRes_000.Enabled = False
		Me.opRes_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opRes_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opRes_000.Location = New System.Drawing.Point(16, 20)
		Me.opRes_000.Name = "opRes_000"
		Me.opRes_000.Size = New System.Drawing.Size(65, 17)
		Me.opRes_000.TabIndex = 9
		Me.opRes_000.TabStop = True
		Me.opRes_000.Text = "Empresa"
		Me.opRes_000.UseVisualStyleBackColor = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.optOpc_002)
		Me.Frame2.Controls.Add(Me.optOpc_001)
		Me.Frame2.Controls.Add(Me.optOpc_000)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(352, 212)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(197, 81)
		Me.Frame2.TabIndex = 4
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Opções de Emissão"
		'
		'optOpc_002
		'
		Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
		Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOpc_002.Location = New System.Drawing.Point(16, 60)
		Me.optOpc_002.Name = "optOpc_002"
		Me.optOpc_002.Size = New System.Drawing.Size(151, 16)
		Me.optOpc_002.TabIndex = 7
		Me.optOpc_002.TabStop = True
		Me.optOpc_002.Text = "Seleção de Lotação"
		Me.optOpc_002.UseVisualStyleBackColor = False
		'
		'optOpc_001
		'
		Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
		Me.optOpc_001.Checked = True
		Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOpc_001.Location = New System.Drawing.Point(16, 40)
		Me.optOpc_001.Name = "optOpc_001"
		Me.optOpc_001.Size = New System.Drawing.Size(150, 16)
		Me.optOpc_001.TabIndex = 6
		Me.optOpc_001.TabStop = True
		Me.optOpc_001.Text = "Seleção de Filial"
		Me.optOpc_001.UseVisualStyleBackColor = False
		'
		'optOpc_000
		'
		Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
		Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOpc_000.Location = New System.Drawing.Point(16, 20)
		Me.optOpc_000.Name = "optOpc_000"
		Me.optOpc_000.Size = New System.Drawing.Size(138, 16)
		Me.optOpc_000.TabIndex = 5
		Me.optOpc_000.TabStop = True
		Me.optOpc_000.Text = "Empresa"
		Me.optOpc_000.UseVisualStyleBackColor = False
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(676, 288)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 41
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(698, 39)
		Me.CRTBAR1.TabIndex = 39
		'
		'f76GrafFinanceiro
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(698, 449)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.Frame11)
		Me.Controls.Add(Me.Frame10)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame8)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame9)
		Me.Controls.Add(Me.Frame6)
		Me.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.PL1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(10, 64)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.Name = "f76GrafFinanceiro"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Gráficos Financeiros"
		Me.Frame11.ResumeLayout(False)
		Me.Frame11.PerformLayout()
		Me.Frame10.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me.Frame8.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame9.ResumeLayout(False)
		Me.Frame9.PerformLayout()
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
    Public WithEvents Frame11 As VBLibrary.VB6Frame
    Public WithEvents cmdPLst_005 As VBLibrary.VB6CommandButton
    Public WithEvents txDenomGrupo As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_006 As VBLibrary.VB6CommandButton
    Public WithEvents txDenomSubgrupo As VBLibrary.VB6TextBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Frame10 As VBLibrary.VB6Frame
    Public WithEvents opGeracao_000 As VBLibrary.VB6OptionButton
    Public WithEvents opGeracao_001 As VBLibrary.VB6OptionButton
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents lstTpFol As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton
    Public WithEvents Frame8 As VBLibrary.VB6Frame
    Public WithEvents opCriQbr_000 As VBLibrary.VB6OptionButton
    Public WithEvents opCriQbr_001 As VBLibrary.VB6OptionButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txeDataInicial As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDataFinal As VBLibrary.VB6MaskEdBox
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Frame9 As VBLibrary.VB6Frame
    Public WithEvents txCodGRPS As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_004 As VBLibrary.VB6CommandButton
    Public WithEvents Frame6 As VBLibrary.VB6Frame
    Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txNomeLotacao As VBLibrary.VB6TextBox
    Public WithEvents Frame5 As VBLibrary.VB6Frame
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents opRes_002 As VBLibrary.VB6OptionButton
    Public WithEvents opRes_001 As VBLibrary.VB6OptionButton
    Public WithEvents opRes_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
