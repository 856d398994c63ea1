<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIIndicadores

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        Me.InitializeComponent()
        mnuArqOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuArqOpc_000, mnuArqOpc_002, mnuArqOpc_003, mnuArqOpc_004, mnuArqOpc_006})
        mnuIndicOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuIndicOpc_000, mnuIndicOpc_002, mnuIndicOpc_003, mnuIndicOpc_004, mnuIndicOpc_006, mnuIndicOpc_008, mnuIndicOpc_009, mnuIndicOpc_010, mnuIndicOpc_012, mnuIndicOpc_014, mnuIndicOpc_015, mnuIndicOpc_017, mnuIndicOpc_018, mnuIndicOpc_020})
        mnuIndicPerfilOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuIndicPerfilOpc_000, mnuIndicPerfilOpc_001})
        mnuAjuOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuAjuOpc_000, mnuAjuOpc_002})
        MyBase.ObjectIsInitializing = False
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

    'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE COMPONENT DESIGNER
    'IT CAN BE MODIFIED USING THE COMPONENT DESIGNER
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIIndicadores))
        Me.ImageList1 = New VBLibrary.VB6ImageList()
        Me.ImageList1_Control = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New VBLibrary.VB6Timer(Me.components)
        Me.picSelEmp = New VBLibrary.VB6PictureBox()
        Me.cbEmpresa = New VBLibrary.VB6ComboBox()
        Me.cmdFechaPic = New VBLibrary.VB6CommandButton()
        Me.lblSelEmp = New VBLibrary.VB6Label()
        Me.Toolbar = New VBLibrary.VB6Toolbar()
        Me.Toolbar_Control = New System.Windows.Forms.ToolStrip()
        Me.Toolbar_Button1 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button2 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolbar_Button4 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button5 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button6 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolbar_Button99 = New System.Windows.Forms.ToolStripButton()
        Me.stBar = New VBLibrary.VB6StatusBar()
        Me.stBar_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New VBLibrary.VB6MainMenu()
        Me.mnuArquivo = New VBLibrary.VB6Menu()
        Me.mnuArqOpc_000 = New VBLibrary.VB6Menu()
        Me.mnuArqOpc_001 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArqOpc_002 = New VBLibrary.VB6Menu()
        Me.mnuArqOpc_003 = New VBLibrary.VB6Menu()
        Me.mnuArqOpc_004 = New VBLibrary.VB6Menu()
        Me.mnuArqOpc_005 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArqOpc_006 = New VBLibrary.VB6Menu()
        Me.mnuIndicadores = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_000 = New VBLibrary.VB6Menu()
        Me.mnuIndicPerfilOpc_000 = New VBLibrary.VB6Menu()
        Me.mnuIndicPerfilOpc_001 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_001 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndicOpc_002 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_003 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_004 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_005 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndicOpc_006 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_007 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndicOpc_008 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_009 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_010 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_011 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndicOpc_012 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_013 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndicOpc_014 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_015 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_016 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndicOpc_017 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_018 = New VBLibrary.VB6Menu()
        Me.mnuIndicOpc_019 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndicOpc_020 = New VBLibrary.VB6Menu()
        Me.mnuAjuda = New VBLibrary.VB6Menu()
        Me.mnuAjuOpc_000 = New VBLibrary.VB6Menu()
        Me.mnuAjuOpc_001 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAjuOpc_002 = New VBLibrary.VB6Menu()
        CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelEmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picSelEmp.SuspendLayout()
        CType(Me.Toolbar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Toolbar_Control.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageList = Me.ImageList1_Control
        Me.ImageList1.MaskColor = System.Drawing.Color.Silver
        DirectCast(Me.ImageList1, VBLibrary.VB6Component).Name = "ImageList1"
        DirectCast(Me.ImageList1, VBLibrary.VB6Component).Name6 = "ImageList1"
        DirectCast(Me.ImageList1, VBLibrary.VB6Component).ParentForm = Me
        '
        'ImageList1_Control
        '
        Me.ImageList1_Control.ImageStream = CType(resources.GetObject("ImageList1_Control.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1_Control.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1_Control.Images.SetKeyName(0, "")
        Me.ImageList1_Control.Images.SetKeyName(1, "")
        Me.ImageList1_Control.Images.SetKeyName(2, "")
        Me.ImageList1_Control.Images.SetKeyName(3, "")
        Me.ImageList1_Control.Images.SetKeyName(4, "")
        Me.ImageList1_Control.Images.SetKeyName(5, "")
        Me.ImageList1_Control.Images.SetKeyName(6, "")
        Me.ImageList1_Control.Images.SetKeyName(7, "")
        Me.ImageList1_Control.Images.SetKeyName(8, "")
        Me.ImageList1_Control.Images.SetKeyName(9, "")
        '
        'Timer1
        '
        Me.Timer1.Name6 = "Timer1"
        Me.Timer1.ParentForm = Me
        Me.Timer1.Interval = 1000
        '
        'picSelEmp
        '
        Me.picSelEmp.BackColor = System.Drawing.SystemColors.Control
        Me.picSelEmp.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.picSelEmp.Controls.Add(Me.cbEmpresa)
        Me.picSelEmp.Controls.Add(Me.cmdFechaPic)
        Me.picSelEmp.Controls.Add(Me.lblSelEmp)
        Me.picSelEmp.Dock = System.Windows.Forms.DockStyle.Top
        Me.picSelEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSelEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSelEmp.Location = New System.Drawing.Point(0, 49)
        Me.picSelEmp.Name = "picSelEmp"
        Me.picSelEmp.Size = New System.Drawing.Size(620, 31)
        Me.picSelEmp.TabIndex = 0
        '
        'cbEmpresa
        '
        Me.cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEmpresa.Location = New System.Drawing.Point(123, 4)
        Me.cbEmpresa.Name = "cbEmpresa"
        Me.cbEmpresa.Size = New System.Drawing.Size(338, 21)
        Me.cbEmpresa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbEmpresa.TabIndex = 2
        '
        'cmdFechaPic
        '
        Me.cmdFechaPic.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFechaPic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFechaPic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFechaPic.Location = New System.Drawing.Point(466, 3)
        Me.cmdFechaPic.Name = "cmdFechaPic"
        Me.cmdFechaPic.Size = New System.Drawing.Size(60, 23)
        Me.cmdFechaPic.TabIndex = 3
        Me.cmdFechaPic.Text = "&Fecha"
        Me.cmdFechaPic.UseVisualStyleBackColor = False
        '
        'lblSelEmp
        '
        Me.lblSelEmp.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelEmp.Location = New System.Drawing.Point(6, 7)
        Me.lblSelEmp.Name = "lblSelEmp"
        Me.lblSelEmp.Size = New System.Drawing.Size(118, 16)
        Me.lblSelEmp.TabIndex = 1
        Me.lblSelEmp.Text = "Selecione a Empresa:"
        '
        'Toolbar
        '
        Me.Toolbar.ButtonHeight = 329.7451!
        Me.Toolbar.ButtonWidth = 345.0425!
        Me.Toolbar.ImageList = Me.ImageList1
        Me.Toolbar.Location = New System.Drawing.Point(0, 24)
        DirectCast(Me.Toolbar, VBLibrary.VB6ControlWrapper).Name = "Toolbar"
        Me.Toolbar.Size = New System.Drawing.Size(2, 2)
        Me.Toolbar.ToolStrip = Me.Toolbar_Control
        '
        'Toolbar_Control
        '
        Me.Toolbar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Control.ImageList = Me.ImageList1.ImageList
        Me.Toolbar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Button1, Me.Toolbar_Button2, Me.Toolbar_Button3, Me.Toolbar_Button4, Me.Toolbar_Button5, Me.Toolbar_Button6, Me.Toolbar_Button7, Me.Toolbar_Button99})
        Me.Toolbar_Control.Location = New System.Drawing.Point(0, 24)
        Me.Toolbar_Control.Name = "Toolbar_Control"
        Me.Toolbar_Control.Size = New System.Drawing.Size(620, 25)
        Me.Toolbar_Control.TabIndex = 4
        '
        'Toolbar_Button1
        '
        Me.Toolbar_Button1.AutoSize = False
        Me.Toolbar_Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button1.ImageIndex = 0
        Me.Toolbar_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button1.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button1.Name = "Toolbar_Button1"
        Me.Toolbar_Button1.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button1.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "SAI" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button1.ToolTipText = "Encerra o Programa"
        '
        'Toolbar_Button2
        '
        Me.Toolbar_Button2.AutoSize = False
        Me.Toolbar_Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button2.ImageIndex = 4
        Me.Toolbar_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button2.Name = "Toolbar_Button2"
        Me.Toolbar_Button2.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button2.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "EMPRESA" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button2.ToolTipText = "Seleciona Empresa"
        '
        'Toolbar_Button3
        '
        Me.Toolbar_Button3.AutoSize = False
        Me.Toolbar_Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button3.Name = "Toolbar_Button3"
        Me.Toolbar_Button3.Size = New System.Drawing.Size(7, 22)
        Me.Toolbar_Button3.Tag = "Style" & Global.Microsoft.VisualBasic.ChrW(13) & "3" & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Toolbar_Button4
        '
        Me.Toolbar_Button4.AutoSize = False
        Me.Toolbar_Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button4.ImageIndex = 1
        Me.Toolbar_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button4.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button4.Name = "Toolbar_Button4"
        Me.Toolbar_Button4.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button4.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "CALENDAR" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button4.ToolTipText = "Abre o Calendário"
        '
        'Toolbar_Button5
        '
        Me.Toolbar_Button5.AutoSize = False
        Me.Toolbar_Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button5.ImageIndex = 2
        Me.Toolbar_Button5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button5.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button5.Name = "Toolbar_Button5"
        Me.Toolbar_Button5.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button5.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "CALC" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button5.ToolTipText = "Abre a Calculadora do Windows"
        '
        'Toolbar_Button6
        '
        Me.Toolbar_Button6.AutoSize = False
        Me.Toolbar_Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button6.ImageIndex = 3
        Me.Toolbar_Button6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button6.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button6.Name = "Toolbar_Button6"
        Me.Toolbar_Button6.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button6.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "AJUDA" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button6.ToolTipText = "Invoca a Ajuda on-line"
        '
        'Toolbar_Button7
        '
        Me.Toolbar_Button7.AutoSize = False
        Me.Toolbar_Button7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button7.Name = "Toolbar_Button7"
        Me.Toolbar_Button7.Size = New System.Drawing.Size(7, 22)
        Me.Toolbar_Button7.Tag = "Style" & Global.Microsoft.VisualBasic.ChrW(13) & "3" & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Toolbar_Button99
        '
        Me.Toolbar_Button99.AutoSize = False
        Me.Toolbar_Button99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button99.Image = CType(resources.GetObject("Toolbar_Button99.Image"), System.Drawing.Image)
        Me.Toolbar_Button99.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button99.Name = "Toolbar_Button99"
        Me.Toolbar_Button99.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button99.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "GRAVATELA" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button99.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button99.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button99.ToolTipText = "Grava a tela"
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 333)
        DirectCast(Me.stBar, VBLibrary.VB6ControlWrapper).Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(2, 2)
        Me.stBar.StatusStrip = Me.stBar_Control
        '
        'stBar_Control
        '
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3, Me.stBar_Panel4})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 333)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(620, 22)
        Me.stBar_Control.TabIndex = 5
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = False
        Me.stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = True
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2000" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "DSN (BD) em uso"
        '
        'stBar_Panel2
        '
        Me.stBar_Panel2.AutoSize = False
        Me.stBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel2.DoubleClickEnabled = True
        Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.Name = "stBar_Panel2"
        Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel2.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "Empresa correntemente selecionada"
        '
        'stBar_Panel3
        '
        Me.stBar_Panel3.AutoSize = False
        Me.stBar_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel3.DoubleClickEnabled = True
        Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.Name = "stBar_Panel3"
        Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.ToolTipText = "Status do Módulo"
        '
        'stBar_Panel4
        '
        Me.stBar_Panel4.AutoSize = False
        Me.stBar_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel4.DoubleClickEnabled = True
        Me.stBar_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel4.Name = "stBar_Panel4"
        Me.stBar_Panel4.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel4.ToolTipText = "Versão do Módulo"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArquivo, Me.mnuIndicadores, Me.mnuAjuda})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(620, 24)
        Me.MenuStrip1.TabIndex = 3
        '
        'mnuArquivo
        '
        Me.mnuArquivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArqOpc_000, Me.mnuArqOpc_001, Me.mnuArqOpc_002, Me.mnuArqOpc_003, Me.mnuArqOpc_004, Me.mnuArqOpc_005, Me.mnuArqOpc_006})
        Me.mnuArquivo.Name = "mnuArquivo"
        Me.mnuArquivo.Size = New System.Drawing.Size(55, 20)
        Me.mnuArquivo.Text = "&Arquivo"
        '
        'mnuArqOpc_000
        '
        Me.mnuArqOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqOpc_000.Name = "mnuArqOpc_000"
        Me.mnuArqOpc_000.Size = New System.Drawing.Size(193, 22)
        Me.mnuArqOpc_000.Text = "Seleção de Empresa"
        '
        'mnuArqOpc_001
        '
        Me.mnuArqOpc_001.Name = "mnuArqOpc_001"
        Me.mnuArqOpc_001.Size = New System.Drawing.Size(190, 6)
        '
        'mnuArqOpc_002
        '
        Me.mnuArqOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqOpc_002.Name = "mnuArqOpc_002"
        Me.mnuArqOpc_002.Size = New System.Drawing.Size(193, 22)
        Me.mnuArqOpc_002.Text = "&Altera a Senha..."
        '
        'mnuArqOpc_003
        '
        Me.mnuArqOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqOpc_003.Name = "mnuArqOpc_003"
        Me.mnuArqOpc_003.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.mnuArqOpc_003.Size = New System.Drawing.Size(193, 22)
        Me.mnuArqOpc_003.Text = "&Bloqueia Módulo"
        '
        'mnuArqOpc_004
        '
        Me.mnuArqOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqOpc_004.Name = "mnuArqOpc_004"
        Me.mnuArqOpc_004.Size = New System.Drawing.Size(193, 22)
        Me.mnuArqOpc_004.Text = "&Mostra títulos Toolbar"
        '
        'mnuArqOpc_005
        '
        Me.mnuArqOpc_005.Name = "mnuArqOpc_005"
        Me.mnuArqOpc_005.Size = New System.Drawing.Size(190, 6)
        '
        'mnuArqOpc_006
        '
        Me.mnuArqOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqOpc_006.Name = "mnuArqOpc_006"
        Me.mnuArqOpc_006.Size = New System.Drawing.Size(193, 22)
        Me.mnuArqOpc_006.Text = "Sai&r"
        '
        'mnuIndicadores
        '
        Me.mnuIndicadores.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndicOpc_000, Me.mnuIndicOpc_001, Me.mnuIndicOpc_002, Me.mnuIndicOpc_003, Me.mnuIndicOpc_004, Me.mnuIndicOpc_005, Me.mnuIndicOpc_006, Me.mnuIndicOpc_007, Me.mnuIndicOpc_008, Me.mnuIndicOpc_009, Me.mnuIndicOpc_010, Me.mnuIndicOpc_011, Me.mnuIndicOpc_012, Me.mnuIndicOpc_013, Me.mnuIndicOpc_014, Me.mnuIndicOpc_015, Me.mnuIndicOpc_016, Me.mnuIndicOpc_017, Me.mnuIndicOpc_018, Me.mnuIndicOpc_019, Me.mnuIndicOpc_020})
        Me.mnuIndicadores.Name = "mnuIndicadores"
        Me.mnuIndicadores.Size = New System.Drawing.Size(74, 20)
        Me.mnuIndicadores.Text = "&Indicadores"
        '
        'mnuIndicOpc_000
        '
        Me.mnuIndicOpc_000.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndicPerfilOpc_000, Me.mnuIndicPerfilOpc_001})
        Me.mnuIndicOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_000.Name = "mnuIndicOpc_000"
        Me.mnuIndicOpc_000.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_000.Text = "Perfil Estatístico"
        '
        'mnuIndicPerfilOpc_000
        '
        Me.mnuIndicPerfilOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicPerfilOpc_000.Name = "mnuIndicPerfilOpc_000"
        Me.mnuIndicPerfilOpc_000.Size = New System.Drawing.Size(142, 22)
        Me.mnuIndicPerfilOpc_000.Text = "Colaboradores"
        '
        'mnuIndicPerfilOpc_001
        '
        Me.mnuIndicPerfilOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicPerfilOpc_001.Name = "mnuIndicPerfilOpc_001"
        Me.mnuIndicPerfilOpc_001.Size = New System.Drawing.Size(142, 22)
        Me.mnuIndicPerfilOpc_001.Text = "Dependentes"
        '
        'mnuIndicOpc_001
        '
        Me.mnuIndicOpc_001.Name = "mnuIndicOpc_001"
        Me.mnuIndicOpc_001.Size = New System.Drawing.Size(241, 6)
        '
        'mnuIndicOpc_002
        '
        Me.mnuIndicOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_002.Name = "mnuIndicOpc_002"
        Me.mnuIndicOpc_002.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_002.Text = "Afastamentos"
        '
        'mnuIndicOpc_003
        '
        Me.mnuIndicOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_003.Name = "mnuIndicOpc_003"
        Me.mnuIndicOpc_003.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_003.Text = "Movimentação"
        '
        'mnuIndicOpc_004
        '
        Me.mnuIndicOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_004.Name = "mnuIndicOpc_004"
        Me.mnuIndicOpc_004.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_004.Text = "Absenteísmo"
        '
        'mnuIndicOpc_005
        '
        Me.mnuIndicOpc_005.Name = "mnuIndicOpc_005"
        Me.mnuIndicOpc_005.Size = New System.Drawing.Size(241, 6)
        '
        'mnuIndicOpc_006
        '
        Me.mnuIndicOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_006.Name = "mnuIndicOpc_006"
        Me.mnuIndicOpc_006.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_006.Text = "Financeiros"
        '
        'mnuIndicOpc_007
        '
        Me.mnuIndicOpc_007.Name = "mnuIndicOpc_007"
        Me.mnuIndicOpc_007.Size = New System.Drawing.Size(241, 6)
        '
        'mnuIndicOpc_008
        '
        Me.mnuIndicOpc_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_008.Name = "mnuIndicOpc_008"
        Me.mnuIndicOpc_008.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_008.Text = "HeadCount x TurnOver"
        '
        'mnuIndicOpc_009
        '
        Me.mnuIndicOpc_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_009.Name = "mnuIndicOpc_009"
        Me.mnuIndicOpc_009.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_009.Text = "Orçamento Realizado"
        '
        'mnuIndicOpc_010
        '
        Me.mnuIndicOpc_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_010.Name = "mnuIndicOpc_010"
        Me.mnuIndicOpc_010.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_010.Text = "Motivos Alterações Salariais"
        '
        'mnuIndicOpc_011
        '
        Me.mnuIndicOpc_011.Name = "mnuIndicOpc_011"
        Me.mnuIndicOpc_011.Size = New System.Drawing.Size(241, 6)
        '
        'mnuIndicOpc_012
        '
        Me.mnuIndicOpc_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_012.Name = "mnuIndicOpc_012"
        Me.mnuIndicOpc_012.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_012.Text = "Perfil Escolaridade"
        '
        'mnuIndicOpc_013
        '
        Me.mnuIndicOpc_013.Name = "mnuIndicOpc_013"
        Me.mnuIndicOpc_013.Size = New System.Drawing.Size(241, 6)
        '
        'mnuIndicOpc_014
        '
        Me.mnuIndicOpc_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_014.Name = "mnuIndicOpc_014"
        Me.mnuIndicOpc_014.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_014.Text = "Desligamentos/Rescisões"
        '
        'mnuIndicOpc_015
        '
        Me.mnuIndicOpc_015.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_015.Name = "mnuIndicOpc_015"
        Me.mnuIndicOpc_015.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_015.Text = "Fontes de Recrutamento"
        '
        'mnuIndicOpc_016
        '
        Me.mnuIndicOpc_016.Name = "mnuIndicOpc_016"
        Me.mnuIndicOpc_016.Size = New System.Drawing.Size(241, 6)
        '
        'mnuIndicOpc_017
        '
        Me.mnuIndicOpc_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_017.Name = "mnuIndicOpc_017"
        Me.mnuIndicOpc_017.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_017.Text = "Acidentes e Doenças Ocupacionais"
        '
        'mnuIndicOpc_018
        '
        Me.mnuIndicOpc_018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_018.Name = "mnuIndicOpc_018"
        Me.mnuIndicOpc_018.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_018.Text = "Perfil Saúde"
        '
        'mnuIndicOpc_019
        '
        Me.mnuIndicOpc_019.Name = "mnuIndicOpc_019"
        Me.mnuIndicOpc_019.Size = New System.Drawing.Size(241, 6)
        '
        'mnuIndicOpc_020
        '
        Me.mnuIndicOpc_020.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIndicOpc_020.Name = "mnuIndicOpc_020"
        Me.mnuIndicOpc_020.Size = New System.Drawing.Size(244, 22)
        Me.mnuIndicOpc_020.Text = "Treinamentos Realizados"
        '
        'mnuAjuda
        '
        Me.mnuAjuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAjuOpc_000, Me.mnuAjuOpc_001, Me.mnuAjuOpc_002})
        Me.mnuAjuda.Name = "mnuAjuda"
        Me.mnuAjuda.Size = New System.Drawing.Size(46, 20)
        Me.mnuAjuda.Text = "Aj&uda"
        '
        'mnuAjuOpc_000
        '
        Me.mnuAjuOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAjuOpc_000.Name = "mnuAjuOpc_000"
        Me.mnuAjuOpc_000.Size = New System.Drawing.Size(181, 22)
        Me.mnuAjuOpc_000.Text = "&Procurar ajuda sobre..."
        '
        'mnuAjuOpc_001
        '
        Me.mnuAjuOpc_001.Name = "mnuAjuOpc_001"
        Me.mnuAjuOpc_001.Size = New System.Drawing.Size(178, 6)
        '
        'mnuAjuOpc_002
        '
        Me.mnuAjuOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAjuOpc_002.Name = "mnuAjuOpc_002"
        Me.mnuAjuOpc_002.Size = New System.Drawing.Size(181, 22)
        Me.mnuAjuOpc_002.Text = "&Sobre o programa..."
        '
        'MDIIndicadores
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(620, 355)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.picSelEmp)
        Me.Controls.Add(Me.Toolbar_Control)
        Me.Controls.Add(Me.Toolbar)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.stBar_Control)
        Me.HelpContextID = 220000000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(38, 117)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(636, 394)
        Me.Name = "MDIIndicadores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CR Indicadores de RH V.8.0"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.stBar_Control, 0)
        Me.Controls.SetChildIndex(Me.MenuStrip1, 0)
        Me.Controls.SetChildIndex(Me.Toolbar, 0)
        Me.Controls.SetChildIndex(Me.Toolbar_Control, 0)
        Me.Controls.SetChildIndex(Me.picSelEmp, 0)
        Me.Controls.SetChildIndex(Me.stBar, 0)
        CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelEmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picSelEmp.ResumeLayout(False)
        CType(Me.Toolbar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Toolbar_Control.ResumeLayout(False)
        Me.Toolbar_Control.PerformLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public mnuArqOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuIndicOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuIndicPerfilOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuAjuOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public WithEvents ImageList1 As VBLibrary.VB6ImageList
    Public WithEvents Timer1 As VBLibrary.VB6Timer
    Public WithEvents picSelEmp As VBLibrary.VB6PictureBox
    Public WithEvents cmdFechaPic As VBLibrary.VB6CommandButton
    Public WithEvents cbEmpresa As VBLibrary.VB6ComboBox
    Public WithEvents lblSelEmp As VBLibrary.VB6Label
    Public WithEvents Toolbar As VBLibrary.VB6Toolbar
    Public WithEvents stBar As VBLibrary.VB6StatusBar
    Public WithEvents MenuStrip1 As VBLibrary.VB6MainMenu
    Public WithEvents mnuArquivo As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuArqOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_003 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_005 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuArqOpc_006 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicadores As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicPerfilOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicPerfilOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuIndicOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_003 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_005 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuIndicOpc_006 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_007 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuIndicOpc_008 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_009 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_010 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_011 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuIndicOpc_012 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_013 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuIndicOpc_014 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_015 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_016 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuIndicOpc_017 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_018 As VBLibrary.VB6Menu
    Public WithEvents mnuIndicOpc_019 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuIndicOpc_020 As VBLibrary.VB6Menu
    Public WithEvents mnuAjuda As VBLibrary.VB6Menu
    Public WithEvents mnuAjuOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuAjuOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuAjuOpc_002 As VBLibrary.VB6Menu
    Public WithEvents ImageList1_Control As System.Windows.Forms.ImageList
    Public WithEvents Toolbar_Control As System.Windows.Forms.ToolStrip
    Public WithEvents Toolbar_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button4 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button5 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button6 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button99 As System.Windows.Forms.ToolStripButton
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel
End Class
