<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77GrafRescisao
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77GrafRescisao))
        Me.PL1 = New CRPLst80.PL()
        Me.Frame9 = New VBLibrary.VB6Frame()
        Me.opAvaliacao_001 = New VBLibrary.VB6OptionButton()
        Me.opAvaliacao_000 = New VBLibrary.VB6OptionButton()
        Me.Frame10 = New VBLibrary.VB6Frame()
        Me.chkExibeComposicao = New VBLibrary.VB6CheckBox()
        Me.frEstrLot = New VBLibrary.VB6Frame()
        Me.opEstrLot_000 = New VBLibrary.VB6OptionButton()
        Me.opEstrLot_001 = New VBLibrary.VB6OptionButton()
        Me.txSubDvLot = New VBLibrary.VB6TextBox()
        Me.cmdPLst_002 = New VBLibrary.VB6CommandButton()
        Me.Frame8 = New VBLibrary.VB6Frame()
        Me.opCriQbr_001 = New VBLibrary.VB6OptionButton()
        Me.opCriQbr_000 = New VBLibrary.VB6OptionButton()
        Me.opCriQbr_002 = New VBLibrary.VB6OptionButton()
        Me.cmdImprime = New VBLibrary.VB6CommandButton()
        Me.Frame7 = New VBLibrary.VB6Frame()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
        Me.txNomeSelEspecifica = New VBLibrary.VB6TextBox()
        Me.blbCritQuebra = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Frame6 = New VBLibrary.VB6Frame()
        Me.opGeracao_001 = New VBLibrary.VB6OptionButton()
        Me.opGeracao_000 = New VBLibrary.VB6OptionButton()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.txeDataInicial = New VBLibrary.VB6MaskEdBox()
        Me.txeDataFinal = New VBLibrary.VB6MaskEdBox()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label96 = New VBLibrary.VB6Label()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.optOpcEmis_000 = New VBLibrary.VB6OptionButton()
        Me.optOpcEmis_001 = New VBLibrary.VB6OptionButton()
        Me.optOpcEmis_002 = New VBLibrary.VB6OptionButton()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.lstTpPes = New VBLibrary.VB6CheckedListBox()
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton()
        Me.cmdDesmTodos = New VBLibrary.VB6CommandButton()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.optOpc_002 = New VBLibrary.VB6OptionButton()
        Me.optOpc_001 = New VBLibrary.VB6OptionButton()
        Me.optOpc_000 = New VBLibrary.VB6OptionButton()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.lstMotDeslig = New VBLibrary.VB6CheckedListBox()
        Me.cmdSelMotDeslTodos = New VBLibrary.VB6CommandButton()
        Me.cmdDesmMotDeslTodos = New VBLibrary.VB6CommandButton()
        Me.cmdDesTodos = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Command1 = New VBLibrary.VB6CommandButton()
        Me.lstCauResc = New VBLibrary.VB6CheckedListBox()
        Me.cmdSelCauRescTodos = New VBLibrary.VB6CommandButton()
        Me.cmdDesmCauRescTodos = New VBLibrary.VB6CommandButton()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame9.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.frEstrLot.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(440, 467)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 0
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.opAvaliacao_001)
        Me.Frame9.Controls.Add(Me.opAvaliacao_000)
        Me.Frame9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(252, 295)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(313, 37)
        Me.Frame9.TabIndex = 42
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Critério de Avaliação"
        '
        'opAvaliacao_001
        '
        Me.opAvaliacao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAvaliacao_001.Checked = True
        Me.opAvaliacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAvaliacao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAvaliacao_001.Location = New System.Drawing.Point(172, 16)
        Me.opAvaliacao_001.Name = "opAvaliacao_001"
        Me.opAvaliacao_001.Size = New System.Drawing.Size(136, 16)
        Me.opAvaliacao_001.TabIndex = 44
        Me.opAvaliacao_001.TabStop = True
        Me.opAvaliacao_001.Text = "Causas de Rescisão"
        Me.opAvaliacao_001.UseVisualStyleBackColor = False
        '
        'opAvaliacao_000
        '
        Me.opAvaliacao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAvaliacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAvaliacao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAvaliacao_000.Location = New System.Drawing.Point(16, 16)
        Me.opAvaliacao_000.Name = "opAvaliacao_000"
        Me.opAvaliacao_000.Size = New System.Drawing.Size(145, 17)
        Me.opAvaliacao_000.TabIndex = 43
        Me.opAvaliacao_000.TabStop = True
        Me.opAvaliacao_000.Text = "Motivos de Desligamento"
        Me.opAvaliacao_000.UseVisualStyleBackColor = False
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.chkExibeComposicao)
        Me.Frame10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(436, 419)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(129, 41)
        Me.Frame10.TabIndex = 40
        Me.Frame10.TabStop = False
        '
        'chkExibeComposicao
        '
        Me.chkExibeComposicao.BackColor = System.Drawing.SystemColors.Control
        Me.chkExibeComposicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExibeComposicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExibeComposicao.Location = New System.Drawing.Point(5, 18)
        Me.chkExibeComposicao.Name = "chkExibeComposicao"
        Me.chkExibeComposicao.Size = New System.Drawing.Size(120, 18)
        Me.chkExibeComposicao.TabIndex = 41
        Me.chkExibeComposicao.Text = "Exibe Composição"
        Me.ToolTip1.SetToolTip(Me.chkExibeComposicao, "Esta opção relaciona todas as ocorrências resumidas no gráfico.")
        Me.chkExibeComposicao.UseVisualStyleBackColor = False
        '
        'frEstrLot
        '
        Me.frEstrLot.BackColor = System.Drawing.SystemColors.Control
        Me.frEstrLot.Controls.Add(Me.opEstrLot_000)
        Me.frEstrLot.Controls.Add(Me.opEstrLot_001)
        Me.frEstrLot.Controls.Add(Me.txSubDvLot)
        Me.frEstrLot.Controls.Add(Me.cmdPLst_002)
        Me.frEstrLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEstrLot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEstrLot.Location = New System.Drawing.Point(8, 419)
        Me.frEstrLot.Name = "frEstrLot"
        Me.frEstrLot.Size = New System.Drawing.Size(421, 41)
        Me.frEstrLot.TabIndex = 33
        Me.frEstrLot.TabStop = False
        Me.frEstrLot.Text = "Código da Lotação"
        '
        'opEstrLot_000
        '
        Me.opEstrLot_000.BackColor = System.Drawing.SystemColors.Control
        Me.opEstrLot_000.Checked = True
        Me.opEstrLot_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEstrLot_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEstrLot_000.Location = New System.Drawing.Point(12, 16)
        Me.opEstrLot_000.Name = "opEstrLot_000"
        Me.opEstrLot_000.Size = New System.Drawing.Size(61, 17)
        Me.opEstrLot_000.TabIndex = 37
        Me.opEstrLot_000.TabStop = True
        Me.opEstrLot_000.Text = "Inteiro"
        Me.opEstrLot_000.UseVisualStyleBackColor = False
        '
        'opEstrLot_001
        '
        Me.opEstrLot_001.BackColor = System.Drawing.SystemColors.Control
        Me.opEstrLot_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEstrLot_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEstrLot_001.Location = New System.Drawing.Point(80, 16)
        Me.opEstrLot_001.Name = "opEstrLot_001"
        Me.opEstrLot_001.Size = New System.Drawing.Size(82, 16)
        Me.opEstrLot_001.TabIndex = 36
        Me.opEstrLot_001.TabStop = True
        Me.opEstrLot_001.Text = "Sub-divisão"
        Me.opEstrLot_001.UseVisualStyleBackColor = False
        '
        'txSubDvLot
        '
        Me.txSubDvLot.Enabled = False
        Me.txSubDvLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSubDvLot.Location = New System.Drawing.Point(164, 16)
        Me.txSubDvLot.Name = "txSubDvLot"
        Me.txSubDvLot.Size = New System.Drawing.Size(221, 20)
        Me.txSubDvLot.TabIndex = 35
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(388, 15)
        Me.cmdPLst_002.Name = "cmdPLst_002"
        Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
        Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_002.TabIndex = 34
        Me.cmdPLst_002.Text = "..."
        Me.cmdPLst_002.UseVisualStyleBackColor = False
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.opCriQbr_001)
        Me.Frame8.Controls.Add(Me.opCriQbr_000)
        Me.Frame8.Controls.Add(Me.opCriQbr_002)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(8, 339)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(165, 79)
        Me.Frame8.TabIndex = 29
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Critério de Quebra"
        '
        'opCriQbr_001
        '
        Me.opCriQbr_001.BackColor = System.Drawing.SystemColors.Control
        Me.opCriQbr_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCriQbr_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCriQbr_001.Location = New System.Drawing.Point(16, 37)
        Me.opCriQbr_001.Name = "opCriQbr_001"
        Me.opCriQbr_001.Size = New System.Drawing.Size(107, 16)
        Me.opCriQbr_001.TabIndex = 32
        Me.opCriQbr_001.TabStop = True
        Me.opCriQbr_001.Text = "Cód. GPS"
        Me.opCriQbr_001.UseVisualStyleBackColor = False
        '
        'opCriQbr_000
        '
        Me.opCriQbr_000.BackColor = System.Drawing.SystemColors.Control
        Me.opCriQbr_000.Checked = True
        Me.opCriQbr_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCriQbr_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCriQbr_000.Location = New System.Drawing.Point(16, 17)
        Me.opCriQbr_000.Name = "opCriQbr_000"
        Me.opCriQbr_000.Size = New System.Drawing.Size(103, 16)
        Me.opCriQbr_000.TabIndex = 31
        Me.opCriQbr_000.TabStop = True
        Me.opCriQbr_000.Text = "Lotação"
        Me.opCriQbr_000.UseVisualStyleBackColor = False
        '
        'opCriQbr_002
        '
        Me.opCriQbr_002.BackColor = System.Drawing.SystemColors.Control
        Me.opCriQbr_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCriQbr_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCriQbr_002.Location = New System.Drawing.Point(16, 57)
        Me.opCriQbr_002.Name = "opCriQbr_002"
        Me.opCriQbr_002.Size = New System.Drawing.Size(119, 16)
        Me.opCriQbr_002.TabIndex = 30
        Me.opCriQbr_002.TabStop = True
        Me.opCriQbr_002.Text = "Área Física"
        Me.opCriQbr_002.UseVisualStyleBackColor = False
        '
        'cmdImprime
        '
        Me.cmdImprime.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImprime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImprime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImprime.Location = New System.Drawing.Point(464, 495)
        Me.cmdImprime.Name = "cmdImprime"
        Me.cmdImprime.Size = New System.Drawing.Size(103, 23)
        Me.cmdImprime.TabIndex = 28
        Me.cmdImprime.Text = "&Imprime"
        Me.cmdImprime.UseVisualStyleBackColor = False
        Me.cmdImprime.Visible = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.cbFilial)
        Me.Frame7.Controls.Add(Me.cmdPLst_001)
        Me.Frame7.Controls.Add(Me.txNomeSelEspecifica)
        Me.Frame7.Controls.Add(Me.blbCritQuebra)
        Me.Frame7.Controls.Add(Me.Label3)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(8, 463)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(421, 77)
        Me.Frame7.TabIndex = 23
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Opções Específicas"
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(80, 20)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(329, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 39
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.DisabledPicture = CType(resources.GetObject("cmdPLst_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(388, 47)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 25
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'txNomeSelEspecifica
        '
        Me.txNomeSelEspecifica.Enabled = False
        Me.txNomeSelEspecifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeSelEspecifica.Location = New System.Drawing.Point(80, 48)
        Me.txNomeSelEspecifica.Name = "txNomeSelEspecifica"
        Me.txNomeSelEspecifica.Size = New System.Drawing.Size(307, 20)
        Me.txNomeSelEspecifica.TabIndex = 24
        '
        'blbCritQuebra
        '
        Me.blbCritQuebra.AutoSize = True
        Me.blbCritQuebra.BackColor = System.Drawing.SystemColors.Control
        Me.blbCritQuebra.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.blbCritQuebra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.blbCritQuebra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.blbCritQuebra.Location = New System.Drawing.Point(30, 51)
        Me.blbCritQuebra.Name = "blbCritQuebra"
        Me.blbCritQuebra.Size = New System.Drawing.Size(46, 13)
        Me.blbCritQuebra.TabIndex = 27
        Me.blbCritQuebra.Text = "Lotação"
        Me.blbCritQuebra.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(49, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Filial"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.opGeracao_001)
        Me.Frame6.Controls.Add(Me.opGeracao_000)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(252, 255)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(313, 37)
        Me.Frame6.TabIndex = 20
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Opção de Geração"
        '
        'opGeracao_001
        '
        Me.opGeracao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opGeracao_001.Checked = True
        Me.opGeracao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGeracao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGeracao_001.Location = New System.Drawing.Point(160, 14)
        Me.opGeracao_001.Name = "opGeracao_001"
        Me.opGeracao_001.Size = New System.Drawing.Size(123, 17)
        Me.opGeracao_001.TabIndex = 22
        Me.opGeracao_001.TabStop = True
        Me.opGeracao_001.Text = "Por Competência"
        Me.opGeracao_001.UseVisualStyleBackColor = False
        '
        'opGeracao_000
        '
        Me.opGeracao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opGeracao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGeracao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGeracao_000.Location = New System.Drawing.Point(16, 14)
        Me.opGeracao_000.Name = "opGeracao_000"
        Me.opGeracao_000.Size = New System.Drawing.Size(100, 17)
        Me.opGeracao_000.TabIndex = 21
        Me.opGeracao_000.TabStop = True
        Me.opGeracao_000.Text = "Acumulado"
        Me.opGeracao_000.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.txeDataInicial)
        Me.Frame5.Controls.Add(Me.txeDataFinal)
        Me.Frame5.Controls.Add(Me.Label7)
        Me.Frame5.Controls.Add(Me.Label8)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 255)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(237, 77)
        Me.Frame5.TabIndex = 16
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Período de Abrangência dos Gráficos"
        '
        'txeDataInicial
        '
        Me.txeDataInicial.AllowPromptAsInput = False
        Me.txeDataInicial.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataInicial.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataInicial.HidePromptOnLeave = True
        Me.txeDataInicial.Location = New System.Drawing.Point(116, 20)
        Me.txeDataInicial.Mask = "##/##/####"
        Me.txeDataInicial.Name = "txeDataInicial"
        Me.txeDataInicial.ResetOnPrompt = False
        Me.txeDataInicial.ResetOnSpace = False
        Me.txeDataInicial.Size = New System.Drawing.Size(89, 20)
        Me.txeDataInicial.TabIndex = 17
        Me.txeDataInicial.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDataFinal
        '
        Me.txeDataFinal.AllowPromptAsInput = False
        Me.txeDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataFinal.HidePromptOnLeave = True
        Me.txeDataFinal.Location = New System.Drawing.Point(116, 48)
        Me.txeDataFinal.Mask = "##/##/####"
        Me.txeDataFinal.Name = "txeDataFinal"
        Me.txeDataFinal.ResetOnPrompt = False
        Me.txeDataFinal.ResetOnSpace = False
        Me.txeDataFinal.Size = New System.Drawing.Size(89, 20)
        Me.txeDataFinal.TabIndex = 38
        Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(53, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Data Inicial"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(58, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Data Final"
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
        Me.Picture1.Size = New System.Drawing.Size(574, 49)
        Me.Picture1.TabIndex = 12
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
        Me.lblTitulo.TabIndex = 14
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
        Me.Label96.Size = New System.Drawing.Size(335, 13)
        Me.Label96.TabIndex = 13
        Me.Label96.Text = "Geração de gráficos dos desligamentos/rescisões dos colaboradores."
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.optOpcEmis_000)
        Me.Frame2.Controls.Add(Me.optOpcEmis_001)
        Me.Frame2.Controls.Add(Me.optOpcEmis_002)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(408, 339)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(157, 79)
        Me.Frame2.TabIndex = 11
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Opções de Quebra"
        '
        'optOpcEmis_000
        '
        Me.optOpcEmis_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_000.Location = New System.Drawing.Point(16, 20)
        Me.optOpcEmis_000.Name = "optOpcEmis_000"
        Me.optOpcEmis_000.Size = New System.Drawing.Size(80, 17)
        Me.optOpcEmis_000.TabIndex = 6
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
        Me.optOpcEmis_001.Size = New System.Drawing.Size(68, 17)
        Me.optOpcEmis_001.TabIndex = 7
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
        Me.optOpcEmis_002.Size = New System.Drawing.Size(136, 17)
        Me.optOpcEmis_002.TabIndex = 8
        Me.optOpcEmis_002.TabStop = True
        Me.optOpcEmis_002.Text = "Lotação"
        Me.optOpcEmis_002.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.lstTpPes)
        Me.Frame3.Controls.Add(Me.cmdSelTodos)
        Me.Frame3.Controls.Add(Me.cmdDesmTodos)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 92)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(270, 153)
        Me.Frame3.TabIndex = 10
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Tipos de Pessoa"
        '
        'lstTpPes
        '
        Me.lstTpPes.CheckOnClick = True
        Me.lstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTpPes.Location = New System.Drawing.Point(12, 20)
        Me.lstTpPes.Name = "lstTpPes"
        Me.lstTpPes.Size = New System.Drawing.Size(245, 94)
        Me.lstTpPes.Sorted = True
        Me.lstTpPes.TabIndex = 3
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(24, 121)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(102, 23)
        Me.cmdSelTodos.TabIndex = 4
        Me.cmdSelTodos.Text = "&Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'cmdDesmTodos
        '
        Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodos.Location = New System.Drawing.Point(144, 121)
        Me.cmdDesmTodos.Name = "cmdDesmTodos"
        Me.cmdDesmTodos.Size = New System.Drawing.Size(102, 23)
        Me.cmdDesmTodos.TabIndex = 5
        Me.cmdDesmTodos.Text = "&Desmarca Todos"
        Me.cmdDesmTodos.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optOpc_002)
        Me.Frame1.Controls.Add(Me.optOpc_001)
        Me.Frame1.Controls.Add(Me.optOpc_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(180, 339)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(221, 79)
        Me.Frame1.TabIndex = 9
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Relatório"
        '
        'optOpc_002
        '
        Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_002.Location = New System.Drawing.Point(16, 58)
        Me.optOpc_002.Name = "optOpc_002"
        Me.optOpc_002.Size = New System.Drawing.Size(182, 17)
        Me.optOpc_002.TabIndex = 2
        Me.optOpc_002.TabStop = True
        Me.optOpc_002.Text = "Lotação Específica"
        Me.optOpc_002.UseVisualStyleBackColor = False
        '
        'optOpc_001
        '
        Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_001.Location = New System.Drawing.Point(16, 38)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(118, 17)
        Me.optOpc_001.TabIndex = 1
        Me.optOpc_001.TabStop = True
        Me.optOpc_001.Text = "Filial Específica"
        Me.optOpc_001.UseVisualStyleBackColor = False
        '
        'optOpc_000
        '
        Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_000.Location = New System.Drawing.Point(16, 18)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(126, 17)
        Me.optOpc_000.TabIndex = 0
        Me.optOpc_000.TabStop = True
        Me.optOpc_000.Text = "Empresa Corrente"
        Me.optOpc_000.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(574, 39)
        Me.CRTBAR1.TabIndex = 15
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(284, 92)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(281, 154)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 45
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.lstMotDeslig)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdSelMotDeslTodos)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdDesmMotDeslTodos)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdDesTodos)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(273, 126)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Motivos Desligamento"
        '
        'lstMotDeslig
        '
        Me.lstMotDeslig.CheckOnClick = True
        Me.lstMotDeslig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMotDeslig.Location = New System.Drawing.Point(7, 5)
        Me.lstMotDeslig.Name = "lstMotDeslig"
        Me.lstMotDeslig.Size = New System.Drawing.Size(257, 94)
        Me.lstMotDeslig.Sorted = True
        Me.lstMotDeslig.TabIndex = 50
        '
        'cmdSelMotDeslTodos
        '
        Me.cmdSelMotDeslTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelMotDeslTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelMotDeslTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelMotDeslTodos.Location = New System.Drawing.Point(32, 101)
        Me.cmdSelMotDeslTodos.Name = "cmdSelMotDeslTodos"
        Me.cmdSelMotDeslTodos.Size = New System.Drawing.Size(101, 22)
        Me.cmdSelMotDeslTodos.TabIndex = 49
        Me.cmdSelMotDeslTodos.Text = "&Seleciona Todos"
        Me.cmdSelMotDeslTodos.UseVisualStyleBackColor = False
        '
        'cmdDesmMotDeslTodos
        '
        Me.cmdDesmMotDeslTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmMotDeslTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmMotDeslTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmMotDeslTodos.Location = New System.Drawing.Point(152, 101)
        Me.cmdDesmMotDeslTodos.Name = "cmdDesmMotDeslTodos"
        Me.cmdDesmMotDeslTodos.Size = New System.Drawing.Size(101, 22)
        Me.cmdDesmMotDeslTodos.TabIndex = 48
        Me.cmdDesmMotDeslTodos.Text = "&Desmarca Todos"
        Me.cmdDesmMotDeslTodos.UseVisualStyleBackColor = False
        '
        'cmdDesTodos
        '
        Me.cmdDesTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDesTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos.Location = New System.Drawing.Point(133, 134)
        Me.cmdDesTodos.Name = "cmdDesTodos"
        Me.cmdDesTodos.Size = New System.Drawing.Size(93, 21)
        Me.cmdDesTodos.TabIndex = 47
        Me.cmdDesTodos.Text = "&Desmarca Todos"
        Me.cmdDesTodos.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Command1)
        Me.SSTab1_TabPage1.Controls.Add(Me.lstCauResc)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdSelCauRescTodos)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdDesmCauRescTodos)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(273, 126)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Causa Rescisão"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(0, 134)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(93, 133)
        Me.Command1.TabIndex = 46
        Me.Command1.Text = "&Seleciona Todos"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'lstCauResc
        '
        Me.lstCauResc.CheckOnClick = True
        Me.lstCauResc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCauResc.Location = New System.Drawing.Point(7, 5)
        Me.lstCauResc.Name = "lstCauResc"
        Me.lstCauResc.Size = New System.Drawing.Size(257, 94)
        Me.lstCauResc.Sorted = True
        Me.lstCauResc.TabIndex = 51
        '
        'cmdSelCauRescTodos
        '
        Me.cmdSelCauRescTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelCauRescTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelCauRescTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelCauRescTodos.Location = New System.Drawing.Point(32, 101)
        Me.cmdSelCauRescTodos.Name = "cmdSelCauRescTodos"
        Me.cmdSelCauRescTodos.Size = New System.Drawing.Size(101, 22)
        Me.cmdSelCauRescTodos.TabIndex = 52
        Me.cmdSelCauRescTodos.Text = "&Seleciona Todos"
        Me.cmdSelCauRescTodos.UseVisualStyleBackColor = False
        '
        'cmdDesmCauRescTodos
        '
        Me.cmdDesmCauRescTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmCauRescTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmCauRescTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmCauRescTodos.Location = New System.Drawing.Point(152, 101)
        Me.cmdDesmCauRescTodos.Name = "cmdDesmCauRescTodos"
        Me.cmdDesmCauRescTodos.Size = New System.Drawing.Size(101, 22)
        Me.cmdDesmCauRescTodos.TabIndex = 53
        Me.cmdDesmCauRescTodos.Text = "&Desmarca Todos"
        Me.cmdDesmCauRescTodos.UseVisualStyleBackColor = False
        '
        'f77GrafRescisao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(574, 547)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame9)
        Me.Controls.Add(Me.Frame10)
        Me.Controls.Add(Me.frEstrLot)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.cmdImprime)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 50210000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(113, 96)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77GrafRescisao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Gráficos Desligamentos/Rescisões"
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame9.ResumeLayout(False)
        Me.Frame10.ResumeLayout(False)
        Me.frEstrLot.ResumeLayout(False)
        Me.frEstrLot.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Frame9 As VBLibrary.VB6Frame
    Public WithEvents opAvaliacao_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAvaliacao_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame10 As VBLibrary.VB6Frame
    Public WithEvents chkExibeComposicao As VBLibrary.VB6CheckBox
    Public WithEvents frEstrLot As VBLibrary.VB6Frame
    Public WithEvents opEstrLot_000 As VBLibrary.VB6OptionButton
    Public WithEvents opEstrLot_001 As VBLibrary.VB6OptionButton
    Public WithEvents txSubDvLot As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_002 As VBLibrary.VB6CommandButton
    Public WithEvents Frame8 As VBLibrary.VB6Frame
    Public WithEvents opCriQbr_001 As VBLibrary.VB6OptionButton
    Public WithEvents opCriQbr_000 As VBLibrary.VB6OptionButton
    Public WithEvents opCriQbr_002 As VBLibrary.VB6OptionButton
    Public WithEvents cmdImprime As VBLibrary.VB6CommandButton
    Public WithEvents Frame7 As VBLibrary.VB6Frame
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
    Public WithEvents txNomeSelEspecifica As VBLibrary.VB6TextBox
    Public WithEvents blbCritQuebra As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Frame6 As VBLibrary.VB6Frame
    Public WithEvents opGeracao_001 As VBLibrary.VB6OptionButton
    Public WithEvents opGeracao_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame5 As VBLibrary.VB6Frame
    Public WithEvents txeDataInicial As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDataFinal As VBLibrary.VB6MaskEdBox
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents optOpcEmis_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOpcEmis_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpcEmis_002 As VBLibrary.VB6OptionButton
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents lstTpPes As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents lstMotDeslig As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdSelMotDeslTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmMotDeslTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesTodos As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Command1 As VBLibrary.VB6CommandButton
    Public WithEvents lstCauResc As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdSelCauRescTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmCauRescTodos As VBLibrary.VB6CommandButton
End Class
