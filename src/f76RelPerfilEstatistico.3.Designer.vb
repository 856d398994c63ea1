Partial Class f76RelPerfilEstatistico
    Inherits VBLibrary.VB6Form

    Public WithEvents SSTab_param_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents frmnivelsal As VBLibrary.VB6Frame
End Class
