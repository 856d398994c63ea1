Partial Class f76RelPerfilEstatistico
    Inherits VBLibrary.VB6Form

    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents CRFILIAL1 As CRSelFilial80.CRFILIAL
    Public WithEvents frEstrLot As VBLibrary.VB6Frame
    Public WithEvents txSubDvLot As VBLibrary.VB6TextBox
    Public WithEvents SSTab_param As VBLibrary.VB6SSTab
    Public WithEvents SSTab_param_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents frmidade As VBLibrary.VB6Frame
    Public WithEvents Line1 As VBLibrary.VB6Line
    Public WithEvents SSTab_param_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents frmtempo As VBLibrary.VB6Frame
    Public WithEvents SSTab_param_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents frmnivelsal As VBLibrary.VB6Frame
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents txNomeLotacao As VBLibrary.VB6TextBox
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents lstTpPes As VBLibrary.VB6ListBox
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txeDataInicial As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDataFinal As VBLibrary.VB6MaskEdBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Shape2 As VBLibrary.VB6Shape
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Frame4 As VBLibrary.VB6Frame
End Class
