<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77HeadcountNv
	Inherits VBLibrary.VB6Form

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

	Private components As System.ComponentModel.IContainer

	Public WithEvents Frame6 As VBLibrary.VB6Frame
	Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
	Public WithEvents txNomeLotacao As VBLibrary.VB6TextBox
	Public WithEvents Frame4 As VBLibrary.VB6Frame
	Public WithEvents cbFilial As VBLibrary.VB6ComboBox
	Public WithEvents Frame2 As VBLibrary.VB6Frame
	Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
	Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
	Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
	Public WithEvents Frame5 As VBLibrary.VB6Frame
	Public WithEvents txeDataInicial As VBLibrary.VB6MaskEdBox
	Public WithEvents txeDataFinal As VBLibrary.VB6MaskEdBox
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label27 As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents lstTpPes As VBLibrary.VB6ListBox
	Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
	Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77HeadcountNv))
		Me.Frame6 = New VBLibrary.VB6Frame
		Me.cmdPLst_000 = New VBLibrary.VB6CommandButton
		Me.txNomeLotacao = New VBLibrary.VB6TextBox
		Me.Frame4 = New VBLibrary.VB6Frame
		Me.cbFilial = New VBLibrary.VB6ComboBox
		Me.Frame2 = New VBLibrary.VB6Frame
		Me.optOpc_000 = New VBLibrary.VB6OptionButton
		Me.optOpc_001 = New VBLibrary.VB6OptionButton
		Me.optOpc_002 = New VBLibrary.VB6OptionButton
		Me.Frame5 = New VBLibrary.VB6Frame
		Me.txeDataInicial = New VBLibrary.VB6MaskEdBox
		Me.txeDataFinal = New VBLibrary.VB6MaskEdBox
		Me.Label8 = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label27 = New VBLibrary.VB6Label
		Me.Label7 = New VBLibrary.VB6Label
		Me.Frame1 = New VBLibrary.VB6Frame
		Me.lstTpPes = New VBLibrary.VB6ListBox
		Me.cmdSelTodos = New VBLibrary.VB6CommandButton
		Me.cmdDesmTodos = New VBLibrary.VB6CommandButton
		Me.PL1 = New CRPLst80.PL
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.Frame6.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame5.SuspendLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me.cmdPLst_000)
		Me.Frame6.Controls.Add(Me.txNomeLotacao)
		Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(8, 292)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.Size = New System.Drawing.Size(289, 41)
		Me.Frame6.TabIndex = 27
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "Lotação Específica"
		'
		'cmdPLst_000
		'
		Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_000.DisabledPicture = CType(resources.GetObject("cmdPLst_000.DisabledPicture"), System.Drawing.Image)
		Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_000.Location = New System.Drawing.Point(260, 15)
		Me.cmdPLst_000.Name = "cmdPLst_000"
		Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
		Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_000.TabIndex = 29
		Me.cmdPLst_000.Text = "..."
		Me.cmdPLst_000.UseVisualStyleBackColor = False
		'
		'txNomeLotacao
		'
		Me.txNomeLotacao.Enabled = False
		Me.txNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNomeLotacao.Location = New System.Drawing.Point(16, 16)
		Me.txNomeLotacao.Name = "txNomeLotacao"
		Me.txNomeLotacao.Size = New System.Drawing.Size(241, 20)
		Me.txNomeLotacao.TabIndex = 28
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.cbFilial)
		Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(8, 240)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Size = New System.Drawing.Size(289, 45)
		Me.Frame4.TabIndex = 25
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Filial Específica"
		'
		'cbFilial
		'
		Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFilial.Location = New System.Drawing.Point(12, 16)
		Me.cbFilial.Name = "cbFilial"
		Me.cbFilial.Size = New System.Drawing.Size(265, 21)
		Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.VbComboDropDownList
		Me.cbFilial.TabIndex = 26
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.optOpc_000)
		Me.Frame2.Controls.Add(Me.optOpc_001)
		Me.Frame2.Controls.Add(Me.optOpc_002)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 152)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(289, 79)
		Me.Frame2.TabIndex = 16
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Relatório"
		'
		'optOpc_000
		'
		Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
		Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOpc_000.Location = New System.Drawing.Point(16, 17)
		Me.optOpc_000.Name = "optOpc_000"
		Me.optOpc_000.Size = New System.Drawing.Size(134, 17)
		Me.optOpc_000.TabIndex = 19
		Me.optOpc_000.TabStop = True
		Me.optOpc_000.Text = "Empresa Corrente"
		Me.optOpc_000.UseVisualStyleBackColor = False
		'
		'optOpc_001
		'
		Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
		Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOpc_001.Location = New System.Drawing.Point(16, 37)
		Me.optOpc_001.Name = "optOpc_001"
		Me.optOpc_001.Size = New System.Drawing.Size(126, 17)
		Me.optOpc_001.TabIndex = 18
		Me.optOpc_001.TabStop = True
		Me.optOpc_001.Text = "Filial Específica"
		Me.optOpc_001.UseVisualStyleBackColor = False
		'
		'optOpc_002
		'
		Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
		Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOpc_002.Location = New System.Drawing.Point(16, 57)
		Me.optOpc_002.Name = "optOpc_002"
		Me.optOpc_002.Size = New System.Drawing.Size(134, 17)
		Me.optOpc_002.TabIndex = 17
		Me.optOpc_002.TabStop = True
		Me.optOpc_002.Text = "Lotação Específica"
		Me.optOpc_002.UseVisualStyleBackColor = False
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.txeDataInicial)
		Me.Frame5.Controls.Add(Me.txeDataFinal)
		Me.Frame5.Controls.Add(Me.Label8)
		Me.Frame5.Controls.Add(Me.Label1)
		Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(8, 86)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Size = New System.Drawing.Size(289, 61)
		Me.Frame5.TabIndex = 7
		Me.Frame5.TabStop = False
		Me.Frame5.Text = "Período de Abrangência dos Gráficos"
		'
		'txeDataInicial
		'
		Me.txeDataInicial.AllowPromptAsInput = False
		Me.txeDataInicial.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludePromptAndLiterals
		Me.txeDataInicial.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataInicial.HidePromptOnLeave = True
		Me.txeDataInicial.Location = New System.Drawing.Point(36, 32)
		Me.txeDataInicial.Mask = "##/##/####"
		Me.txeDataInicial.Name = "txeDataInicial"
		Me.txeDataInicial.ResetOnPrompt = False
		Me.txeDataInicial.ResetOnSpace = False
		Me.txeDataInicial.Size = New System.Drawing.Size(89, 20)
		Me.txeDataInicial.TabIndex = 8
		Me.txeDataInicial.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeDataFinal
		'
		Me.txeDataFinal.AllowPromptAsInput = False
		Me.txeDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludePromptAndLiterals
		Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataFinal.HidePromptOnLeave = True
		Me.txeDataFinal.Location = New System.Drawing.Point(176, 32)
		Me.txeDataFinal.Mask = "##/##/####"
		Me.txeDataFinal.Name = "txeDataFinal"
		Me.txeDataFinal.ResetOnPrompt = False
		Me.txeDataFinal.ResetOnSpace = False
		Me.txeDataFinal.Size = New System.Drawing.Size(89, 20)
		Me.txeDataFinal.TabIndex = 9
		Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(173, 16)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(55, 13)
		Me.Label8.TabIndex = 11
		Me.Label8.Text = "Data Final"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(33, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(60, 13)
		Me.Label1.TabIndex = 10
		Me.Label1.Text = "Data Inicial"
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
		Me.Picture1.Controls.Add(Me.Label27)
		Me.Picture1.Controls.Add(Me.Label7)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(572, 49)
		Me.Picture1.TabIndex = 4
		'
		'Label27
		'
		Me.Label27.AutoSize = True
		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(12, 8)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(64, 13)
		Me.Label27.TabIndex = 6
		Me.Label27.Text = "Impressão"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(36, 28)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(330, 13)
		Me.Label7.TabIndex = 5
		Me.Label7.Text = "Geração do gráfico de headcount e turnover dos colaboradores."
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.lstTpPes)
		Me.Frame1.Controls.Add(Me.cmdSelTodos)
		Me.Frame1.Controls.Add(Me.cmdDesmTodos)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(304, 86)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(261, 247)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Seleção de Tipos de Pessoa"
		'
		'lstTpPes
		'
		Me.lstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstTpPes.Location = New System.Drawing.Point(8, 16)
		Me.lstTpPes.Name = "lstTpPes"
		Me.lstTpPes.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me.lstTpPes.Size = New System.Drawing.Size(245, 186)
		Me.lstTpPes.Sorted = True
		Me.lstTpPes.TabIndex = 3
		'
		'cmdSelTodos
		'
		Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSelTodos.Location = New System.Drawing.Point(20, 216)
		Me.cmdSelTodos.Name = "cmdSelTodos"
		Me.cmdSelTodos.Size = New System.Drawing.Size(105, 22)
		Me.cmdSelTodos.TabIndex = 2
		Me.cmdSelTodos.Text = "&Seleciona Todos"
		Me.cmdSelTodos.UseVisualStyleBackColor = False
		'
		'cmdDesmTodos
		'
		Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDesmTodos.Location = New System.Drawing.Point(136, 216)
		Me.cmdDesmTodos.Name = "cmdDesmTodos"
		Me.cmdDesmTodos.Size = New System.Drawing.Size(105, 22)
		Me.cmdDesmTodos.TabIndex = 1
		Me.cmdDesmTodos.Text = "&Desmarca Todos"
		Me.cmdDesmTodos.UseVisualStyleBackColor = False
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(288, 312)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 28
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.VbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(572, 39)
		Me.CRTBAR1.TabIndex = 30
		'
		'f77HeadcountNv
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
		Me.ClientSize = New System.Drawing.Size(572, 344)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.Frame6)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.PL1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(34, 94)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f77HeadcountNv"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Gráficos HeadCount x TurnOver"
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
