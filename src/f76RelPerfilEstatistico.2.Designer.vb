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
End Class
