' Declares a designer-generated partial form class based on VBLibrary.VB6Form, holding private
' per-form fields.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports CRFatorMgr80
Imports CRLibFAD80
Imports CRLib80.Mensagens_Relatorios
Imports CRLib80.Funcoes.Relatorios
Imports CRResMgr80
Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f76RelPerfilEstatistico
    Inherits VBLibrary.VB6Form
    Dim CodPessoa As Int32
    Dim P_PesFisJur As Short
    Dim P_PesFisCadastro As Short
    Dim booTab As Boolean
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until a ReDim or assignment gives it
    ''' elements.
    ''' </summary>
    Dim vtTpPess() As Object
    ''' <summary>
    ''' All three names take the Short type from this one declaration, and each starts at zero.
    ''' </summary>
    Dim nroPrm, intTpRes, iNroFilial As Short

#Region "Vb6 Wizard generated code"
#End Region
End Class
