Partial Friend Class f76RelPerfilEstatistico
    Inherits VBLibrary.VB6Form

    Private components As System.ComponentModel.IContainer
    Public optQbrSec As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opEstrLot As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public txtidade As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public Label6 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public Label5 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public Label4 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public txttempo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public Line2 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Line)
    Public txtnivelsal As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public chkcargo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public optOpcEmis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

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

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optQbrSec = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optQbrSec_001, optQbrSec_000})
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_002, cmdPLst_001})
        opEstrLot = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEstrLot_001, opEstrLot_000})
        txtidade = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txtidade_019, txtidade_018, txtidade_017, txtidade_016, txtidade_015, txtidade_014, txtidade_013, txtidade_012, txtidade_011, txtidade_010, txtidade_009, txtidade_008, txtidade_007, txtidade_006, txtidade_005, txtidade_004, txtidade_003, txtidade_002, txtidade_001, txtidade_000})
        Label6 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Label6_009, Label6_008, Label6_007, Label6_006, Label6_005, Label6_004, Label6_003, Label6_002, Label6_001, Label6_000, Label6_010, Label6_011, Label6_012, Label6_013, Label6_014, Label6_015, Label6_016, Label6_017, Label6_018, Label6_019})
        Label5 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Label5_009, Label5_008, Label5_007, Label5_006, Label5_005, Label5_004, Label5_003, Label5_002, Label5_001, Label5_000, Label5_010, Label5_011, Label5_012, Label5_013, Label5_014, Label5_015, Label5_016, Label5_017, Label5_018, Label5_019, Label5_020, Label5_021, Label5_022, Label5_023, Label5_024, Label5_025, Label5_026, Label5_027, Label5_028, Label5_029})
        Label4 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Label4_009, Label4_008, Label4_007, Label4_006, Label4_005, Label4_004, Label4_003, Label4_002, Label4_001, Label4_000, Label4_010, Label4_011, Label4_012, Label4_013, Label4_014, Label4_015, Label4_016, Label4_017, Label4_018, Label4_019, Label4_020, Label4_021, Label4_022, Label4_023, Label4_024, Label4_025, Label4_026, Label4_027, Label4_028, Label4_029})
        txttempo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txttempo_000, txttempo_001, txttempo_002, txttempo_003, txttempo_004, txttempo_005, txttempo_006, txttempo_007, txttempo_008, txttempo_009, txttempo_010, txttempo_011, txttempo_012, txttempo_013, txttempo_014, txttempo_015, txttempo_016, txttempo_017, txttempo_018, txttempo_019})
        Line2 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Line)(New VBLibrary.VB6Line() {Line2_000, Line2_001})
        txtnivelsal = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txtnivelsal_019, txtnivelsal_018, txtnivelsal_017, txtnivelsal_016, txtnivelsal_015, txtnivelsal_014, txtnivelsal_013, txtnivelsal_012, txtnivelsal_011, txtnivelsal_010, txtnivelsal_009, txtnivelsal_008, txtnivelsal_007, txtnivelsal_006, txtnivelsal_005, txtnivelsal_004, txtnivelsal_003, txtnivelsal_002, txtnivelsal_001, txtnivelsal_000})
        chkcargo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {chkcargo_000, chkcargo_001, chkcargo_002})
        optOpcEmis = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpcEmis_000, optOpcEmis_001, optOpcEmis_002})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_004, optOpc_003, optOpc_002, optOpc_001, optOpc_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    Public WithEvents cmdPLst_002 As VBLibrary.VB6CommandButton
    Public WithEvents opEstrLot_001 As VBLibrary.VB6OptionButton
    Public WithEvents opEstrLot_000 As VBLibrary.VB6OptionButton
    Public WithEvents txtidade_019 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_018 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_017 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_016 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_015 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_014 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_013 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_012 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_011 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_010 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_009 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_008 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_007 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_006 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_005 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_004 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_003 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_002 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_001 As VBLibrary.VB6TextBox
    Public WithEvents txtidade_000 As VBLibrary.VB6TextBox
    Public WithEvents Label6_009 As VBLibrary.VB6Label
    Public WithEvents Label6_008 As VBLibrary.VB6Label
    Public WithEvents Label6_007 As VBLibrary.VB6Label
    Public WithEvents Label6_006 As VBLibrary.VB6Label
    Public WithEvents Label6_005 As VBLibrary.VB6Label
    Public WithEvents Label5_009 As VBLibrary.VB6Label
    Public WithEvents Label5_008 As VBLibrary.VB6Label
    Public WithEvents Label5_007 As VBLibrary.VB6Label
    Public WithEvents Label5_006 As VBLibrary.VB6Label
    Public WithEvents Label5_005 As VBLibrary.VB6Label
    Public WithEvents Label4_009 As VBLibrary.VB6Label
    Public WithEvents Label4_008 As VBLibrary.VB6Label
    Public WithEvents Label4_007 As VBLibrary.VB6Label
    Public WithEvents Label4_006 As VBLibrary.VB6Label
    Public WithEvents Label4_005 As VBLibrary.VB6Label
    Public WithEvents Label6_004 As VBLibrary.VB6Label
    Public WithEvents Label6_003 As VBLibrary.VB6Label
    Public WithEvents Label6_002 As VBLibrary.VB6Label
    Public WithEvents Label6_001 As VBLibrary.VB6Label
    Public WithEvents Label6_000 As VBLibrary.VB6Label
    Public WithEvents Label5_004 As VBLibrary.VB6Label
    Public WithEvents Label5_003 As VBLibrary.VB6Label
    Public WithEvents Label5_002 As VBLibrary.VB6Label
    Public WithEvents Label5_001 As VBLibrary.VB6Label
    Public WithEvents Label5_000 As VBLibrary.VB6Label
    Public WithEvents Label4_004 As VBLibrary.VB6Label
    Public WithEvents Label4_003 As VBLibrary.VB6Label
    Public WithEvents Label4_002 As VBLibrary.VB6Label
    Public WithEvents Label4_001 As VBLibrary.VB6Label
    Public WithEvents Label4_000 As VBLibrary.VB6Label
    Public WithEvents txttempo_000 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_001 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_002 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_003 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_004 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_005 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_006 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_007 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_008 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_009 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_010 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_011 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_012 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_013 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_014 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_015 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_016 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_017 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_018 As VBLibrary.VB6TextBox
    Public WithEvents txttempo_019 As VBLibrary.VB6TextBox
    Public WithEvents Label4_010 As VBLibrary.VB6Label
    Public WithEvents Label4_011 As VBLibrary.VB6Label
    Public WithEvents Label4_012 As VBLibrary.VB6Label
    Public WithEvents Label4_013 As VBLibrary.VB6Label
    Public WithEvents Label4_014 As VBLibrary.VB6Label
    Public WithEvents Label5_010 As VBLibrary.VB6Label
    Public WithEvents Label5_011 As VBLibrary.VB6Label
    Public WithEvents Label5_012 As VBLibrary.VB6Label
    Public WithEvents Label5_013 As VBLibrary.VB6Label
    Public WithEvents Label5_014 As VBLibrary.VB6Label
    Public WithEvents Label6_010 As VBLibrary.VB6Label
    Public WithEvents Label6_011 As VBLibrary.VB6Label
    Public WithEvents Label6_012 As VBLibrary.VB6Label
    Public WithEvents Label6_013 As VBLibrary.VB6Label
    Public WithEvents Label6_014 As VBLibrary.VB6Label
    Public WithEvents Label4_015 As VBLibrary.VB6Label
    Public WithEvents Label4_016 As VBLibrary.VB6Label
    Public WithEvents Label4_017 As VBLibrary.VB6Label
    Public WithEvents Label4_018 As VBLibrary.VB6Label
    Public WithEvents Label4_019 As VBLibrary.VB6Label
    Public WithEvents Label5_015 As VBLibrary.VB6Label
    Public WithEvents Label5_016 As VBLibrary.VB6Label
    Public WithEvents Label5_017 As VBLibrary.VB6Label
    Public WithEvents Label5_018 As VBLibrary.VB6Label
    Public WithEvents Label5_019 As VBLibrary.VB6Label
    Public WithEvents Label6_015 As VBLibrary.VB6Label
    Public WithEvents Label6_016 As VBLibrary.VB6Label
    Public WithEvents Label6_017 As VBLibrary.VB6Label
    Public WithEvents Label6_018 As VBLibrary.VB6Label
    Public WithEvents Label6_019 As VBLibrary.VB6Label
    Public WithEvents Line2_000 As VBLibrary.VB6Line
    Public WithEvents txtnivelsal_019 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_018 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_017 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_016 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_015 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_014 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_013 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_012 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_011 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_010 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_009 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_008 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_007 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_006 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_005 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_004 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_003 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_002 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_001 As VBLibrary.VB6TextBox
    Public WithEvents txtnivelsal_000 As VBLibrary.VB6TextBox
    Public WithEvents Line2_001 As VBLibrary.VB6Line
    Public WithEvents Label5_020 As VBLibrary.VB6Label
    Public WithEvents Label5_021 As VBLibrary.VB6Label
    Public WithEvents Label5_022 As VBLibrary.VB6Label
    Public WithEvents Label5_023 As VBLibrary.VB6Label
    Public WithEvents Label5_024 As VBLibrary.VB6Label
    Public WithEvents Label4_020 As VBLibrary.VB6Label
    Public WithEvents Label4_021 As VBLibrary.VB6Label
    Public WithEvents Label4_022 As VBLibrary.VB6Label
    Public WithEvents Label4_023 As VBLibrary.VB6Label
    Public WithEvents Label4_024 As VBLibrary.VB6Label
    Public WithEvents Label5_025 As VBLibrary.VB6Label
    Public WithEvents Label5_026 As VBLibrary.VB6Label
    Public WithEvents Label5_027 As VBLibrary.VB6Label
    Public WithEvents Label5_028 As VBLibrary.VB6Label
    Public WithEvents Label5_029 As VBLibrary.VB6Label
    Public WithEvents Label4_025 As VBLibrary.VB6Label
    Public WithEvents Label4_026 As VBLibrary.VB6Label
    Public WithEvents Label4_027 As VBLibrary.VB6Label
    Public WithEvents Label4_028 As VBLibrary.VB6Label
    Public WithEvents Label4_029 As VBLibrary.VB6Label
    Public WithEvents chkcargo_000 As VBLibrary.VB6CheckBox
    Public WithEvents chkcargo_001 As VBLibrary.VB6CheckBox
    Public WithEvents chkcargo_002 As VBLibrary.VB6CheckBox
    Public WithEvents optOpcEmis_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOpcEmis_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpcEmis_002 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
    Public WithEvents optOpc_004 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_003 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents optQbrSec_001 As VBLibrary.VB6OptionButton
    Public WithEvents optQbrSec_000 As VBLibrary.VB6OptionButton
End Class
