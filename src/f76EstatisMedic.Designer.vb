<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f76EstatisMedic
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76EstatisMedic))
    Me.PL1 = New CRPLst80.PL
    Me.Frame7 = New VBLibrary.VB6Frame
    Me.cbFilial = New VBLibrary.VB6ComboBox
    Me.cmdPLst_001 = New VBLibrary.VB6CommandButton
    Me.txNomeSelEspecifica = New VBLibrary.VB6TextBox
    Me.Label4 = New VBLibrary.VB6Label
    Me.Label3 = New VBLibrary.VB6Label
    Me.Frame5 = New VBLibrary.VB6Frame
    Me.txeDataInicial = New VBLibrary.VB6MaskEdBox
    Me.txeDataFinal = New VBLibrary.VB6MaskEdBox
    Me.Label7 = New VBLibrary.VB6Label
    Me.Label8 = New VBLibrary.VB6Label
    Me.Picture1 = New VBLibrary.VB6PictureBox
    Me.lblTitulo = New VBLibrary.VB6Label
    Me.Label96 = New VBLibrary.VB6Label
    Me.Frame2 = New VBLibrary.VB6Frame
    Me.optOpcEmis_000 = New VBLibrary.VB6OptionButton
    Me.optOpcEmis_001 = New VBLibrary.VB6OptionButton
    Me.optOpcEmis_002 = New VBLibrary.VB6OptionButton
    Me.Frame3 = New VBLibrary.VB6Frame
    Me.lstTpPes = New VBLibrary.VB6CheckedListBox
    Me.cmdSelTodos = New VBLibrary.VB6CommandButton
    Me.cmdDesmTodos = New VBLibrary.VB6CommandButton
    Me.Frame1 = New VBLibrary.VB6Frame
    Me.optOpc_002 = New VBLibrary.VB6OptionButton
    Me.optOpc_001 = New VBLibrary.VB6OptionButton
    Me.optOpc_000 = New VBLibrary.VB6OptionButton
    Me.CRTBAR1 = New CRToolBar80.CRTBAR
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Frame7.SuspendLayout()
    Me.Frame5.SuspendLayout()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Picture1.SuspendLayout()
    Me.Frame2.SuspendLayout()
    Me.Frame3.SuspendLayout()
    Me.Frame1.SuspendLayout()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'PL1
    '
    Me.PL1.BackColor = System.Drawing.SystemColors.Control
    Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PL1.InvisibleAtRuntime = True
    Me.PL1.KeyPreview = True
    Me.PL1.Location = New System.Drawing.Point(444, 300)
    Me.PL1.Name = "PL1"
    Me.PL1.Size = New System.Drawing.Size(22, 22)
    Me.PL1.TabIndex = 0
    '
    'Frame7
    '
    Me.Frame7.BackColor = System.Drawing.SystemColors.Control
    Me.Frame7.Controls.Add(Me.cbFilial)
    Me.Frame7.Controls.Add(Me.cmdPLst_001)
    Me.Frame7.Controls.Add(Me.txNomeSelEspecifica)
    Me.Frame7.Controls.Add(Me.Label4)
    Me.Frame7.Controls.Add(Me.Label3)
    Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame7.Location = New System.Drawing.Point(8, 256)
    Me.Frame7.Name = "Frame7"
    Me.Frame7.Size = New System.Drawing.Size(421, 77)
    Me.Frame7.TabIndex = 20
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
    Me.cbFilial.TabIndex = 21
    '
    'cmdPLst_001
    '
    Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPLst_001.DisabledPicture = CType(resources.GetObject("cmdPLst_001.DisabledPicture"), System.Drawing.Image)
    Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPLst_001.Location = New System.Drawing.Point(389, 47)
    Me.cmdPLst_001.Name = "cmdPLst_001"
    Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
    Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
    Me.cmdPLst_001.TabIndex = 23
    Me.cmdPLst_001.Text = "..."
    Me.cmdPLst_001.UseVisualStyleBackColor = False
    '
    'txNomeSelEspecifica
    '
    Me.txNomeSelEspecifica.Enabled = False
    Me.txNomeSelEspecifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txNomeSelEspecifica.Location = New System.Drawing.Point(80, 48)
    Me.txNomeSelEspecifica.Name = "txNomeSelEspecifica"
    Me.txNomeSelEspecifica.Size = New System.Drawing.Size(305, 20)
    Me.txNomeSelEspecifica.TabIndex = 22
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.SystemColors.Control
    Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(30, 51)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(46, 13)
    Me.Label4.TabIndex = 25
    Me.Label4.Text = "Lotação"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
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
    Me.Label3.TabIndex = 24
    Me.Label3.Text = "Filial"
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
    Me.Frame5.Location = New System.Drawing.Point(284, 88)
    Me.Frame5.Name = "Frame5"
    Me.Frame5.Size = New System.Drawing.Size(282, 77)
    Me.Frame5.TabIndex = 5
    Me.Frame5.TabStop = False
    Me.Frame5.Text = "Período dos Exames"
    '
    'txeDataInicial
    '
    Me.txeDataInicial.AllowPromptAsInput = False
    Me.txeDataInicial.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
    Me.txeDataInicial.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeDataInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeDataInicial.HideSelection = False
    Me.txeDataInicial.Location = New System.Drawing.Point(116, 20)
    Me.txeDataInicial.Mask = "##/##/####"
    Me.txeDataInicial.Name = "txeDataInicial"
    Me.txeDataInicial.ResetOnPrompt = False
    Me.txeDataInicial.ResetOnSpace = False
    Me.txeDataInicial.Size = New System.Drawing.Size(89, 20)
    Me.txeDataInicial.TabIndex = 6
    Me.txeDataInicial.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'txeDataFinal
    '
    Me.txeDataFinal.AllowPromptAsInput = False
    Me.txeDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
    Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeDataFinal.HideSelection = False
    Me.txeDataFinal.Location = New System.Drawing.Point(116, 48)
    Me.txeDataFinal.Mask = "##/##/####"
    Me.txeDataFinal.Name = "txeDataFinal"
    Me.txeDataFinal.ResetOnPrompt = False
    Me.txeDataFinal.ResetOnSpace = False
    Me.txeDataFinal.Size = New System.Drawing.Size(89, 20)
    Me.txeDataFinal.TabIndex = 7
    Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.BackColor = System.Drawing.SystemColors.Control
    Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label7.Location = New System.Drawing.Point(50, 23)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(60, 13)
    Me.Label7.TabIndex = 9
    Me.Label7.Text = "Data Inicial"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.BackColor = System.Drawing.SystemColors.Control
    Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label8.Location = New System.Drawing.Point(55, 51)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(55, 13)
    Me.Label8.TabIndex = 8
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
    Me.Picture1.TabIndex = 26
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
    Me.lblTitulo.TabIndex = 28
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
    Me.Label96.Size = New System.Drawing.Size(330, 13)
    Me.Label96.TabIndex = 27
    Me.Label96.Text = "Exames médicos dos colaboradores por tipo de exame e resultado."
    '
    'Frame2
    '
    Me.Frame2.BackColor = System.Drawing.SystemColors.Control
    Me.Frame2.Controls.Add(Me.optOpcEmis_000)
    Me.Frame2.Controls.Add(Me.optOpcEmis_001)
    Me.Frame2.Controls.Add(Me.optOpcEmis_002)
    Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame2.Location = New System.Drawing.Point(450, 170)
    Me.Frame2.Name = "Frame2"
    Me.Frame2.Size = New System.Drawing.Size(116, 81)
    Me.Frame2.TabIndex = 14
    Me.Frame2.TabStop = False
    Me.Frame2.Text = "Opções de Quebra"
    '
    'optOpcEmis_000
    '
    Me.optOpcEmis_000.BackColor = System.Drawing.SystemColors.Control
    Me.optOpcEmis_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optOpcEmis_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optOpcEmis_000.Location = New System.Drawing.Point(13, 17)
    Me.optOpcEmis_000.Name = "optOpcEmis_000"
    Me.optOpcEmis_000.Size = New System.Drawing.Size(95, 16)
    Me.optOpcEmis_000.TabIndex = 15
    Me.optOpcEmis_000.TabStop = True
    Me.optOpcEmis_000.Text = "Empresa"
    Me.optOpcEmis_000.UseVisualStyleBackColor = False
    '
    'optOpcEmis_001
    '
    Me.optOpcEmis_001.BackColor = System.Drawing.SystemColors.Control
    Me.optOpcEmis_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optOpcEmis_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optOpcEmis_001.Location = New System.Drawing.Point(13, 37)
    Me.optOpcEmis_001.Name = "optOpcEmis_001"
    Me.optOpcEmis_001.Size = New System.Drawing.Size(95, 16)
    Me.optOpcEmis_001.TabIndex = 16
    Me.optOpcEmis_001.TabStop = True
    Me.optOpcEmis_001.Text = "Filial"
    Me.optOpcEmis_001.UseVisualStyleBackColor = False
    '
    'optOpcEmis_002
    '
    Me.optOpcEmis_002.BackColor = System.Drawing.SystemColors.Control
    Me.optOpcEmis_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optOpcEmis_002.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optOpcEmis_002.Location = New System.Drawing.Point(13, 57)
    Me.optOpcEmis_002.Name = "optOpcEmis_002"
    Me.optOpcEmis_002.Size = New System.Drawing.Size(95, 15)
    Me.optOpcEmis_002.TabIndex = 17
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
    Me.Frame3.Location = New System.Drawing.Point(8, 88)
    Me.Frame3.Name = "Frame3"
    Me.Frame3.Size = New System.Drawing.Size(270, 163)
    Me.Frame3.TabIndex = 1
    Me.Frame3.TabStop = False
    Me.Frame3.Text = "Tipos de Pessoa"
    '
    'lstTpPes
    '
    Me.lstTpPes.CheckOnClick = True
    Me.lstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lstTpPes.Location = New System.Drawing.Point(12, 20)
    Me.lstTpPes.Name = "lstTpPes"
    Me.lstTpPes.Size = New System.Drawing.Size(245, 109)
    Me.lstTpPes.Sorted = True
    Me.lstTpPes.TabIndex = 2
    '
    'cmdSelTodos
    '
    Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
    Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdSelTodos.Location = New System.Drawing.Point(24, 134)
    Me.cmdSelTodos.Name = "cmdSelTodos"
    Me.cmdSelTodos.Size = New System.Drawing.Size(101, 21)
    Me.cmdSelTodos.TabIndex = 3
    Me.cmdSelTodos.Text = "&Seleciona Todos"
    Me.cmdSelTodos.UseVisualStyleBackColor = False
    '
    'cmdDesmTodos
    '
    Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
    Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdDesmTodos.Location = New System.Drawing.Point(144, 134)
    Me.cmdDesmTodos.Name = "cmdDesmTodos"
    Me.cmdDesmTodos.Size = New System.Drawing.Size(101, 21)
    Me.cmdDesmTodos.TabIndex = 4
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
    Me.Frame1.Location = New System.Drawing.Point(284, 170)
    Me.Frame1.Name = "Frame1"
    Me.Frame1.Size = New System.Drawing.Size(160, 81)
    Me.Frame1.TabIndex = 10
    Me.Frame1.TabStop = False
    Me.Frame1.Text = "Relatório"
    '
    'optOpc_002
    '
    Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
    Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optOpc_002.Location = New System.Drawing.Point(13, 57)
    Me.optOpc_002.Name = "optOpc_002"
    Me.optOpc_002.Size = New System.Drawing.Size(143, 17)
    Me.optOpc_002.TabIndex = 13
    Me.optOpc_002.TabStop = True
    Me.optOpc_002.Text = "Lotação Específica"
    Me.optOpc_002.UseVisualStyleBackColor = False
    '
    'optOpc_001
    '
    Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
    Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optOpc_001.Location = New System.Drawing.Point(13, 37)
    Me.optOpc_001.Name = "optOpc_001"
    Me.optOpc_001.Size = New System.Drawing.Size(143, 17)
    Me.optOpc_001.TabIndex = 12
    Me.optOpc_001.TabStop = True
    Me.optOpc_001.Text = "Filial Específica"
    Me.optOpc_001.UseVisualStyleBackColor = False
    '
    'optOpc_000
    '
    Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
    Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optOpc_000.Location = New System.Drawing.Point(13, 17)
    Me.optOpc_000.Name = "optOpc_000"
    Me.optOpc_000.Size = New System.Drawing.Size(143, 17)
    Me.optOpc_000.TabIndex = 11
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
    Me.CRTBAR1.TabIndex = 29
    '
    'f76EstatisMedic
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
    Me.ClientSize = New System.Drawing.Size(574, 341)
    Me.Controls.Add(Me.CRTBAR1)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.PL1)
    Me.Controls.Add(Me.Frame7)
    Me.Controls.Add(Me.Frame5)
    Me.Controls.Add(Me.Frame2)
    Me.Controls.Add(Me.Frame3)
    Me.Controls.Add(Me.Frame1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(113, 96)
    Me.MaxButton = False
    Me.MDIChild = True
    Me.Name = "f76EstatisMedic"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Perfil Saúde"
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Frame7.ResumeLayout(False)
    Me.Frame7.PerformLayout()
    Me.Frame5.ResumeLayout(False)
    Me.Frame5.PerformLayout()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Picture1.ResumeLayout(False)
    Me.Picture1.PerformLayout()
    Me.Frame2.ResumeLayout(False)
    Me.Frame3.ResumeLayout(False)
    Me.Frame1.ResumeLayout(False)
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Public WithEvents PL1 As CRPLst80.PL
  Public WithEvents Frame7 As VBLibrary.VB6Frame
  Public WithEvents cbFilial As VBLibrary.VB6ComboBox
  Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
  Public WithEvents txNomeSelEspecifica As VBLibrary.VB6TextBox
  Public WithEvents Label4 As VBLibrary.VB6Label
  Public WithEvents Label3 As VBLibrary.VB6Label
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
End Class
