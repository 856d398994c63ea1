<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77ColabTreinados
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opCompAcum = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCompAcum_001, opCompAcum_000})
        cmdMarca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdMarca_007, cmdMarca_006, cmdMarca_005, cmdMarca_004, cmdMarca_003, cmdMarca_002, cmdMarca_001})
        cmdDesmarca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdDesmarca_007, cmdDesmarca_006, cmdDesmarca_005, cmdDesmarca_004, cmdDesmarca_003, cmdDesmarca_002, cmdDesmarca_001})
        OptCrit = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {OptCrit_001, OptCrit_002, OptCrit_003})
        Me.ObjectIsInitializing = False
    End Sub

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public opCompAcum As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdMarca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public cmdDesmarca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public OptCrit As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ColabTreinados))
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.OptCrit_001 = New VBLibrary.VB6OptionButton()
        Me.OptCrit_002 = New VBLibrary.VB6OptionButton()
        Me.OptCrit_003 = New VBLibrary.VB6OptionButton()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.mskDtAdmI = New VBLibrary.VB6MaskEdBox()
        Me.mskDtAdmF = New VBLibrary.VB6MaskEdBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.mskDtCursoI = New VBLibrary.VB6MaskEdBox()
        Me.mskDtCursoF = New VBLibrary.VB6MaskEdBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.opCompAcum_001 = New VBLibrary.VB6OptionButton()
        Me.opCompAcum_000 = New VBLibrary.VB6OptionButton()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdDesmarca_005 = New VBLibrary.VB6CommandButton()
        Me.cmdMarca_005 = New VBLibrary.VB6CommandButton()
        Me.LstSituacao = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdDesmarca_004 = New VBLibrary.VB6CommandButton()
        Me.cmdMarca_004 = New VBLibrary.VB6CommandButton()
        Me.LstFilial = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.cmdDesmarca_003 = New VBLibrary.VB6CommandButton()
        Me.cmdMarca_003 = New VBLibrary.VB6CommandButton()
        Me.LstLotacao = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.cmdDesmarca_002 = New VBLibrary.VB6CommandButton()
        Me.cmdMarca_002 = New VBLibrary.VB6CommandButton()
        Me.LstCargo = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me.cmdDesmarca_001 = New VBLibrary.VB6CommandButton()
        Me.cmdMarca_001 = New VBLibrary.VB6CommandButton()
        Me.LstCurso = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage6 = New System.Windows.Forms.TabPage()
        Me.cmdDesmarca_006 = New VBLibrary.VB6CommandButton()
        Me.cmdMarca_006 = New VBLibrary.VB6CommandButton()
        Me.LstTpPes = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage7 = New System.Windows.Forms.TabPage()
        Me.lstSitCurso = New VBLibrary.VB6CheckedListBox()
        Me.cmdMarca_007 = New VBLibrary.VB6CommandButton()
        Me.cmdDesmarca_007 = New VBLibrary.VB6CommandButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.SSTab1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SSTab1.SuspendLayout
        Me.SSTab1_TabPage0.SuspendLayout
        Me.Frame1.SuspendLayout
        Me.Frame3.SuspendLayout
        Me.Frame4.SuspendLayout
        Me.Frame5.SuspendLayout
        Me.SSTab1_TabPage1.SuspendLayout
        Me.SSTab1_TabPage2.SuspendLayout
        Me.SSTab1_TabPage3.SuspendLayout
        Me.SSTab1_TabPage4.SuspendLayout
        Me.SSTab1_TabPage5.SuspendLayout
        Me.SSTab1_TabPage6.SuspendLayout
        Me.SSTab1_TabPage7.SuspendLayout
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Picture1.SuspendLayout
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage5)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage6)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage7)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 96)
        Me.SSTab1.Multiline = true
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = true
        Me.SSTab1.Size = New System.Drawing.Size(565, 195)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 7
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 4
        Me.SSTab1.TabMaxWidth = 0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame4)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame5)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(557, 167)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Opções"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.OptCrit_001)
        Me.Frame1.Controls.Add(Me.OptCrit_002)
        Me.Frame1.Controls.Add(Me.OptCrit_003)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(273, 49)
        Me.Frame1.TabIndex = 20
        Me.Frame1.TabStop = false
        Me.Frame1.Text = "Critérios de Quebra"
        '
        'OptCrit_001
        '
        Me.OptCrit_001.BackColor = System.Drawing.SystemColors.Control
        Me.OptCrit_001.Checked = true
        Me.OptCrit_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.OptCrit_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCrit_001.Location = New System.Drawing.Point(16, 24)
        Me.OptCrit_001.Name = "OptCrit_001"
        Me.OptCrit_001.Size = New System.Drawing.Size(81, 18)
        Me.OptCrit_001.TabIndex = 23
        Me.OptCrit_001.TabStop = true
        Me.OptCrit_001.Text = "Empresa"
        Me.OptCrit_001.UseVisualStyleBackColor = false
        '
        'OptCrit_002
        '
        Me.OptCrit_002.BackColor = System.Drawing.SystemColors.Control
        Me.OptCrit_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.OptCrit_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCrit_002.Location = New System.Drawing.Point(104, 24)
        Me.OptCrit_002.Name = "OptCrit_002"
        Me.OptCrit_002.Size = New System.Drawing.Size(57, 18)
        Me.OptCrit_002.TabIndex = 22
        Me.OptCrit_002.TabStop = true
        Me.OptCrit_002.Text = "Filial"
        Me.OptCrit_002.UseVisualStyleBackColor = false
        '
        'OptCrit_003
        '
        Me.OptCrit_003.BackColor = System.Drawing.SystemColors.Control
        Me.OptCrit_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.OptCrit_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCrit_003.Location = New System.Drawing.Point(188, 24)
        Me.OptCrit_003.Name = "OptCrit_003"
        Me.OptCrit_003.Size = New System.Drawing.Size(69, 18)
        Me.OptCrit_003.TabIndex = 21
        Me.OptCrit_003.TabStop = true
        Me.OptCrit_003.Text = "Lotação"
        Me.OptCrit_003.UseVisualStyleBackColor = false
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.mskDtAdmI)
        Me.Frame3.Controls.Add(Me.mskDtAdmF)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(304, 84)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(245, 64)
        Me.Frame3.TabIndex = 30
        Me.Frame3.TabStop = false
        Me.Frame3.Text = "Datas de Admissão"
        '
        'mskDtAdmI
        '
        Me.mskDtAdmI.AllowPromptAsInput = false
        Me.mskDtAdmI.ClipMode = VBLibrary.MSMask.ClipModeConstants.ExcludeLiterals
        Me.mskDtAdmI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtAdmI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.mskDtAdmI.HidePromptOnLeave = true
        Me.mskDtAdmI.Location = New System.Drawing.Point(16, 36)
        Me.mskDtAdmI.Mask = "##/##/####"
        Me.mskDtAdmI.Name = "mskDtAdmI"
        Me.mskDtAdmI.ResetOnPrompt = false
        Me.mskDtAdmI.ResetOnSpace = false
        Me.mskDtAdmI.Size = New System.Drawing.Size(81, 20)
        Me.mskDtAdmI.TabIndex = 31
        Me.mskDtAdmI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDtAdmF
        '
        Me.mskDtAdmF.AllowPromptAsInput = false
        Me.mskDtAdmF.ClipMode = VBLibrary.MSMask.ClipModeConstants.ExcludeLiterals
        Me.mskDtAdmF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtAdmF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.mskDtAdmF.HidePromptOnLeave = true
        Me.mskDtAdmF.Location = New System.Drawing.Point(144, 36)
        Me.mskDtAdmF.Mask = "##/##/####"
        Me.mskDtAdmF.Name = "mskDtAdmF"
        Me.mskDtAdmF.ResetOnPrompt = false
        Me.mskDtAdmF.ResetOnSpace = false
        Me.mskDtAdmF.Size = New System.Drawing.Size(81, 20)
        Me.mskDtAdmF.TabIndex = 32
        Me.mskDtAdmF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(13, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Inicial"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(141, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Final"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.mskDtCursoI)
        Me.Frame4.Controls.Add(Me.mskDtCursoF)
        Me.Frame4.Controls.Add(Me.Label4)
        Me.Frame4.Controls.Add(Me.Label5)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(12, 84)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(277, 64)
        Me.Frame4.TabIndex = 35
        Me.Frame4.TabStop = false
        Me.Frame4.Text = "Datas de Realização dos Cursos"
        '
        'mskDtCursoI
        '
        Me.mskDtCursoI.AllowPromptAsInput = false
        Me.mskDtCursoI.ClipMode = VBLibrary.MSMask.ClipModeConstants.ExcludeLiterals
        Me.mskDtCursoI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtCursoI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.mskDtCursoI.HidePromptOnLeave = true
        Me.mskDtCursoI.Location = New System.Drawing.Point(16, 36)
        Me.mskDtCursoI.Mask = "##/##/####"
        Me.mskDtCursoI.Name = "mskDtCursoI"
        Me.mskDtCursoI.ResetOnPrompt = false
        Me.mskDtCursoI.ResetOnSpace = false
        Me.mskDtCursoI.Size = New System.Drawing.Size(81, 20)
        Me.mskDtCursoI.TabIndex = 36
        Me.mskDtCursoI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDtCursoF
        '
        Me.mskDtCursoF.AllowPromptAsInput = false
        Me.mskDtCursoF.ClipMode = VBLibrary.MSMask.ClipModeConstants.ExcludeLiterals
        Me.mskDtCursoF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtCursoF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.mskDtCursoF.HidePromptOnLeave = true
        Me.mskDtCursoF.Location = New System.Drawing.Point(152, 36)
        Me.mskDtCursoF.Mask = "##/##/####"
        Me.mskDtCursoF.Name = "mskDtCursoF"
        Me.mskDtCursoF.ResetOnPrompt = false
        Me.mskDtCursoF.ResetOnSpace = false
        Me.mskDtCursoF.Size = New System.Drawing.Size(81, 20)
        Me.mskDtCursoF.TabIndex = 37
        Me.mskDtCursoF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(149, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Final"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(13, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Inicial"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.opCompAcum_001)
        Me.Frame5.Controls.Add(Me.opCompAcum_000)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(304, 16)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(245, 49)
        Me.Frame5.TabIndex = 40
        Me.Frame5.TabStop = false
        Me.Frame5.Text = "Visualização"
        '
        'opCompAcum_001
        '
        Me.opCompAcum_001.BackColor = System.Drawing.SystemColors.Control
        Me.opCompAcum_001.Checked = true
        Me.opCompAcum_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opCompAcum_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCompAcum_001.Location = New System.Drawing.Point(28, 24)
        Me.opCompAcum_001.Name = "opCompAcum_001"
        Me.opCompAcum_001.Size = New System.Drawing.Size(93, 17)
        Me.opCompAcum_001.TabIndex = 42
        Me.opCompAcum_001.TabStop = true
        Me.opCompAcum_001.Text = "Acumulado"
        Me.opCompAcum_001.UseVisualStyleBackColor = false
        '
        'opCompAcum_000
        '
        Me.opCompAcum_000.BackColor = System.Drawing.SystemColors.Control
        Me.opCompAcum_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opCompAcum_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCompAcum_000.Location = New System.Drawing.Point(136, 24)
        Me.opCompAcum_000.Name = "opCompAcum_000"
        Me.opCompAcum_000.Size = New System.Drawing.Size(98, 17)
        Me.opCompAcum_000.TabIndex = 41
        Me.opCompAcum_000.TabStop = true
        Me.opCompAcum_000.Text = "Competência"
        Me.opCompAcum_000.UseVisualStyleBackColor = false
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdDesmarca_005)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdMarca_005)
        Me.SSTab1_TabPage1.Controls.Add(Me.LstSituacao)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(557, 167)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Situações"
        '
        'cmdDesmarca_005
        '
        Me.cmdDesmarca_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdDesmarca_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_005.Location = New System.Drawing.Point(320, 38)
        Me.cmdDesmarca_005.Name = "cmdDesmarca_005"
        Me.cmdDesmarca_005.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_005.TabIndex = 17
        Me.cmdDesmarca_005.Text = "Desmarca Todos"
        Me.cmdDesmarca_005.UseVisualStyleBackColor = false
        '
        'cmdMarca_005
        '
        Me.cmdMarca_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdMarca_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_005.Location = New System.Drawing.Point(320, 12)
        Me.cmdMarca_005.Name = "cmdMarca_005"
        Me.cmdMarca_005.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_005.TabIndex = 18
        Me.cmdMarca_005.Text = "Marca Todos"
        Me.cmdMarca_005.UseVisualStyleBackColor = false
        '
        'LstSituacao
        '
        Me.LstSituacao.CheckOnClick = true
        Me.LstSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LstSituacao.Location = New System.Drawing.Point(16, 12)
        Me.LstSituacao.Name = "LstSituacao"
        Me.LstSituacao.Size = New System.Drawing.Size(293, 154)
        Me.LstSituacao.TabIndex = 19
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdDesmarca_004)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdMarca_004)
        Me.SSTab1_TabPage2.Controls.Add(Me.LstFilial)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(557, 167)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Filiais"
        '
        'cmdDesmarca_004
        '
        Me.cmdDesmarca_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdDesmarca_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_004.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_004.Name = "cmdDesmarca_004"
        Me.cmdDesmarca_004.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_004.TabIndex = 14
        Me.cmdDesmarca_004.Text = "Desmarca Todos"
        Me.cmdDesmarca_004.UseVisualStyleBackColor = false
        '
        'cmdMarca_004
        '
        Me.cmdMarca_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdMarca_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_004.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_004.Name = "cmdMarca_004"
        Me.cmdMarca_004.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_004.TabIndex = 15
        Me.cmdMarca_004.Text = "Marca Todos"
        Me.cmdMarca_004.UseVisualStyleBackColor = false
        '
        'LstFilial
        '
        Me.LstFilial.CheckOnClick = true
        Me.LstFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LstFilial.Location = New System.Drawing.Point(16, 12)
        Me.LstFilial.Name = "LstFilial"
        Me.LstFilial.Size = New System.Drawing.Size(413, 154)
        Me.LstFilial.TabIndex = 16
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdDesmarca_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdMarca_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.LstLotacao)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(557, 167)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Lotações"
        '
        'cmdDesmarca_003
        '
        Me.cmdDesmarca_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdDesmarca_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_003.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_003.Name = "cmdDesmarca_003"
        Me.cmdDesmarca_003.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_003.TabIndex = 11
        Me.cmdDesmarca_003.Text = "Desmarca Todos"
        Me.cmdDesmarca_003.UseVisualStyleBackColor = false
        '
        'cmdMarca_003
        '
        Me.cmdMarca_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdMarca_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_003.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_003.Name = "cmdMarca_003"
        Me.cmdMarca_003.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_003.TabIndex = 12
        Me.cmdMarca_003.Text = "Marca Todos"
        Me.cmdMarca_003.UseVisualStyleBackColor = false
        '
        'LstLotacao
        '
        Me.LstLotacao.CheckOnClick = true
        Me.LstLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LstLotacao.Location = New System.Drawing.Point(16, 12)
        Me.LstLotacao.Name = "LstLotacao"
        Me.LstLotacao.Size = New System.Drawing.Size(413, 154)
        Me.LstLotacao.TabIndex = 13
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdDesmarca_002)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdMarca_002)
        Me.SSTab1_TabPage4.Controls.Add(Me.LstCargo)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(557, 167)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Cargos"
        '
        'cmdDesmarca_002
        '
        Me.cmdDesmarca_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdDesmarca_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_002.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_002.Name = "cmdDesmarca_002"
        Me.cmdDesmarca_002.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_002.TabIndex = 8
        Me.cmdDesmarca_002.Text = "Desmarca Todos"
        Me.cmdDesmarca_002.UseVisualStyleBackColor = false
        '
        'cmdMarca_002
        '
        Me.cmdMarca_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdMarca_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_002.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_002.Name = "cmdMarca_002"
        Me.cmdMarca_002.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_002.TabIndex = 9
        Me.cmdMarca_002.Text = "Marca Todos"
        Me.cmdMarca_002.UseVisualStyleBackColor = false
        '
        'LstCargo
        '
        Me.LstCargo.CheckOnClick = true
        Me.LstCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LstCargo.ItemDataValues = "LstCargo\r0"
        Me.LstCargo.Location = New System.Drawing.Point(16, 12)
        Me.LstCargo.Name = "LstCargo"
        Me.LstCargo.Size = New System.Drawing.Size(413, 154)
        Me.LstCargo.TabIndex = 10
        '
        'SSTab1_TabPage5
        '
        Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdDesmarca_001)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdMarca_001)
        Me.SSTab1_TabPage5.Controls.Add(Me.LstCurso)
        Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
        Me.SSTab1_TabPage5.Size = New System.Drawing.Size(557, 167)
        Me.SSTab1_TabPage5.TabIndex = 5
        Me.SSTab1_TabPage5.Text = "Cursos"
        '
        'cmdDesmarca_001
        '
        Me.cmdDesmarca_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdDesmarca_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_001.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_001.Name = "cmdDesmarca_001"
        Me.cmdDesmarca_001.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_001.TabIndex = 5
        Me.cmdDesmarca_001.Text = "Desmarca Todos"
        Me.cmdDesmarca_001.UseVisualStyleBackColor = false
        '
        'cmdMarca_001
        '
        Me.cmdMarca_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdMarca_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_001.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_001.Name = "cmdMarca_001"
        Me.cmdMarca_001.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_001.TabIndex = 6
        Me.cmdMarca_001.Text = "Marca Todos"
        Me.cmdMarca_001.UseVisualStyleBackColor = false
        '
        'LstCurso
        '
        Me.LstCurso.CheckOnClick = true
        Me.LstCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LstCurso.ItemDataValues = "LstCurso\r0"
        Me.LstCurso.Location = New System.Drawing.Point(16, 12)
        Me.LstCurso.Name = "LstCurso"
        Me.LstCurso.Size = New System.Drawing.Size(413, 154)
        Me.LstCurso.TabIndex = 7
        '
        'SSTab1_TabPage6
        '
        Me.SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdDesmarca_006)
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdMarca_006)
        Me.SSTab1_TabPage6.Controls.Add(Me.LstTpPes)
        Me.SSTab1_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage6.Name = "SSTab1_TabPage6"
        Me.SSTab1_TabPage6.Size = New System.Drawing.Size(557, 167)
        Me.SSTab1_TabPage6.TabIndex = 6
        Me.SSTab1_TabPage6.Text = "Tipos de Pessoa"
        '
        'cmdDesmarca_006
        '
        Me.cmdDesmarca_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdDesmarca_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_006.Location = New System.Drawing.Point(320, 42)
        Me.cmdDesmarca_006.Name = "cmdDesmarca_006"
        Me.cmdDesmarca_006.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_006.TabIndex = 24
        Me.cmdDesmarca_006.Text = "Desmarca Todos"
        Me.cmdDesmarca_006.UseVisualStyleBackColor = false
        '
        'cmdMarca_006
        '
        Me.cmdMarca_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdMarca_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_006.Location = New System.Drawing.Point(320, 16)
        Me.cmdMarca_006.Name = "cmdMarca_006"
        Me.cmdMarca_006.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_006.TabIndex = 25
        Me.cmdMarca_006.Text = "Marca Todos"
        Me.cmdMarca_006.UseVisualStyleBackColor = false
        '
        'LstTpPes
        '
        Me.LstTpPes.CheckOnClick = true
        Me.LstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LstTpPes.ItemDataValues = "LstTpPes\r0"
        Me.LstTpPes.Location = New System.Drawing.Point(16, 12)
        Me.LstTpPes.Name = "LstTpPes"
        Me.LstTpPes.Size = New System.Drawing.Size(293, 154)
        Me.LstTpPes.TabIndex = 26
        '
        'SSTab1_TabPage7
        '
        Me.SSTab1_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage7.Controls.Add(Me.lstSitCurso)
        Me.SSTab1_TabPage7.Controls.Add(Me.cmdMarca_007)
        Me.SSTab1_TabPage7.Controls.Add(Me.cmdDesmarca_007)
        Me.SSTab1_TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage7.Name = "SSTab1_TabPage7"
        Me.SSTab1_TabPage7.Size = New System.Drawing.Size(557, 167)
        Me.SSTab1_TabPage7.TabIndex = 7
        Me.SSTab1_TabPage7.Text = "Situação do Curso"
        '
        'lstSitCurso
        '
        Me.lstSitCurso.CheckOnClick = true
        Me.lstSitCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lstSitCurso.ItemDataValues = "LstTpPes\r0"
        Me.lstSitCurso.Location = New System.Drawing.Point(16, 12)
        Me.lstSitCurso.Name = "lstSitCurso"
        Me.lstSitCurso.Size = New System.Drawing.Size(293, 154)
        Me.lstSitCurso.TabIndex = 29
        '
        'cmdMarca_007
        '
        Me.cmdMarca_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdMarca_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_007.Location = New System.Drawing.Point(320, 16)
        Me.cmdMarca_007.Name = "cmdMarca_007"
        Me.cmdMarca_007.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_007.TabIndex = 28
        Me.cmdMarca_007.Text = "Marca Todos"
        Me.cmdMarca_007.UseVisualStyleBackColor = false
        '
        'cmdDesmarca_007
        '
        Me.cmdDesmarca_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdDesmarca_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_007.Location = New System.Drawing.Point(320, 42)
        Me.cmdDesmarca_007.Name = "cmdDesmarca_007"
        Me.cmdDesmarca_007.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_007.TabIndex = 27
        Me.cmdDesmarca_007.Text = "Desmarca Todos"
        Me.cmdDesmarca_007.UseVisualStyleBackColor = false
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label8)
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(580, 49)
        Me.Picture1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Treinamentos Realizados"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(351, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Permite gerar diversos gráficos demonstrando os treinamentos realizados."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(580, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'f77ColabTreinados
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(580, 301)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = false
        Me.MDIChild = true
        Me.MinButton = false
        Me.MinimizeBox = false
        Me.Name = "f77ColabTreinados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Indicadores"
        CType(Me.SSTab1,System.ComponentModel.ISupportInitialize).EndInit
        Me.SSTab1.ResumeLayout(false)
        Me.SSTab1_TabPage0.ResumeLayout(false)
        Me.Frame1.ResumeLayout(false)
        Me.Frame3.ResumeLayout(false)
        Me.Frame3.PerformLayout
        Me.Frame4.ResumeLayout(false)
        Me.Frame4.PerformLayout
        Me.Frame5.ResumeLayout(false)
        Me.SSTab1_TabPage1.ResumeLayout(false)
        Me.SSTab1_TabPage2.ResumeLayout(false)
        Me.SSTab1_TabPage3.ResumeLayout(false)
        Me.SSTab1_TabPage4.ResumeLayout(false)
        Me.SSTab1_TabPage5.ResumeLayout(false)
        Me.SSTab1_TabPage6.ResumeLayout(false)
        Me.SSTab1_TabPage7.ResumeLayout(false)
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).EndInit
        Me.Picture1.ResumeLayout(false)
        Me.Picture1.PerformLayout
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents OptCrit_001 As VBLibrary.VB6OptionButton
    Public WithEvents OptCrit_002 As VBLibrary.VB6OptionButton
    Public WithEvents OptCrit_003 As VBLibrary.VB6OptionButton
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents mskDtAdmI As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDtAdmF As VBLibrary.VB6MaskEdBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents mskDtCursoI As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDtCursoF As VBLibrary.VB6MaskEdBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Frame5 As VBLibrary.VB6Frame
    Public WithEvents opCompAcum_001 As VBLibrary.VB6OptionButton
    Public WithEvents opCompAcum_000 As VBLibrary.VB6OptionButton
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmarca_005 As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarca_005 As VBLibrary.VB6CommandButton
    Public WithEvents LstSituacao As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmarca_004 As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarca_004 As VBLibrary.VB6CommandButton
    Public WithEvents LstFilial As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmarca_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarca_003 As VBLibrary.VB6CommandButton
    Public WithEvents LstLotacao As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmarca_002 As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarca_002 As VBLibrary.VB6CommandButton
    Public WithEvents LstCargo As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmarca_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarca_001 As VBLibrary.VB6CommandButton
    Public WithEvents LstCurso As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmarca_006 As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarca_006 As VBLibrary.VB6CommandButton
    Public WithEvents LstTpPes As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage7 As System.Windows.Forms.TabPage
    Public WithEvents lstSitCurso As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdMarca_007 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmarca_007 As VBLibrary.VB6CommandButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
