Option Strict Off
Option Explicit On
''' <summary>
''' Calculation parameters (parâmetros de cálculo) data object. f77GrafTipoRecrutamento.sCarregaDados
''' only creates one and never uses it, so it has no members.
''' </summary>
Friend Class oParamCalculo
End Class
