Option Strict Off
Option Explicit On
Namespace Global.CR77Lib

    Partial Public Class CRFAD

        ''' <summary>
        ''' Parameter Parametro of group Grupo / sub-group SubGrupo of company CodEmpresa (PARAMETRO_GEF)
        ''' into Retorno ("" when absent); True when found. The absenteeism chart reads its expected
        ''' target ("meta") as (1, company, 0, 59).
        ''' </summary>
        Public Function CR_fGetParamGEF(ByVal Grupo As Integer, ByVal CodEmpresa As String, ByVal SubGrupo As Integer,
                                        ByVal Parametro As Integer, ByRef Retorno As String) As Object
            Dim rs As ADODB.Recordset = fConsulta("SELECT pgfValor FROM PARAMETRO_GEF WHERE pgfGrupo = ? AND pgfCodEmpresa = ? AND pgfSubGrupo = ? AND pgfParametro = ?",
                                                  Grupo, CodEmpresa, SubGrupo, Parametro)
            Retorno = ""
            If rs.EOF Then Return False
            Retorno = rs.Fields("pgfValor").Value & ""
            Return True
        End Function

    End Class

End Namespace
