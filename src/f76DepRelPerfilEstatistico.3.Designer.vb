Partial Class f76DepRelPerfilEstatistico
    Inherits VBLibrary.VB6Form
    Public WithEvents cmdTpBenSelTodos As VBLibrary.VB6CommandButton
	Public WithEvents Frame5 As VBLibrary.VB6Frame
    Public WithEvents lstTpBen As VBLibrary.VB6ListBox
	Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents chkcargo_000 As VBLibrary.VB6CheckBox
    Public WithEvents chkcargo_001 As VBLibrary.VB6CheckBox
    Public WithEvents chkcargo_002 As VBLibrary.VB6CheckBox
    Public WithEvents optOpcEmis_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOpcEmis_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpcEmis_002 As VBLibrary.VB6OptionButton
    Public WithEvents txNomeLotacao As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
	Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents lstTpPes As VBLibrary.VB6ListBox
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optOpc_004 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_003 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents txeDataFinal As VBLibrary.VB6MaskEdBox
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Shape2 As VBLibrary.VB6Shape
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Shape1 As VBLibrary.VB6Shape
    Public WithEvents Label1 As VBLibrary.VB6Label
End Class
