Option Strict Off
Option Explicit On
Namespace Global.CR77Lib

    ''' <summary>
    ''' Lookups and list loaders the screens share (company, user restriction, lotação structure...).
    ''' Each screen's own helpers stand in further parts of this class.
    ''' </summary>
    Partial Public Class CRModObj
        Public CR_CodEmpresa As String = ""
        Public CR_NroWSAtual As Object
        Public CR_TipoRestricao As Short

        ''' <summary>
        ''' True when the user is in restricted hours now: SIS_RESTRICAO_HORARIO holds the hours of the
        ''' week day when the user may not work. ProcAtivo above 0 (a report being generated) lets the
        ''' session go on.
        ''' </summary>
        Public Function CR_f77VerificaRestrHorario(ByVal UsrNome As String, ByVal ProcAtivo As Object) As Boolean
            If Val(ProcAtivo & "") > 0 Then Return False
            Dim rs As ADODB.Recordset = fConsulta("SELECT rhoHoraInicio, rhoHoraFim FROM SIS_RESTRICAO_HORARIO WHERE rhoCodUsuario = ? AND rhoDiaSemana = ?",
                                                  UCase(UsrNome), Weekday(Now))
            If rs.EOF Then Return False
            Dim sAgora As String = Now.ToString("HH\:mm")
            Return sAgora >= CStr(rs.Fields("rhoHoraInicio").Value) And sAgora <= CStr(rs.Fields("rhoHoraFim").Value)
        End Function
    End Class

    ''' <summary>The audit trail: who did what, when, in which company (SIS_AUDITORIA).</summary>
    Public Class CRAudit
        Public CR_aCodEmpresa As String = ""
        Public CR_aUserID As String = ""

        Public Sub CR_Registra(ByVal Texto As String)
            If Not CR77LibLogin.HSIS.GeraTrilha Then Exit Sub
            fConsulta("INSERT INTO SIS_AUDITORIA (audDataHora, audCodUsuario, audCodEmpresa, audNroModulo, audNroEstacao, audTexto) VALUES (?, ?, ?, ?, ?, ?)",
                      Now, CR_aUserID, CR_aCodEmpresa, CR77LibLogin.HSIS.NroModulo, CR77LibLogin.HSIS.NroEstacao, Texto)
        End Sub
    End Class

    ''' <summary>The module's options (SIS_OPCAO_MODULO) and parameters.</summary>
    Partial Public Class CRFAD
        ''' <summary>Option Opcao of group Grupo of this module into Retorno ("" when absent); True when found.</summary>
        Public Function CR_fGetOpcaoModulo(ByVal Grupo As Integer, ByVal Opcao As Integer, ByRef Retorno As String) As Object
            Dim rs As ADODB.Recordset = fConsulta("SELECT opmValor FROM SIS_OPCAO_MODULO WHERE opmNroModulo = ? AND opmGrupo = ? AND opmOpcao = ?",
                                                  CR77LibLogin.HSIS.NroModulo, Grupo, Opcao)
            Retorno = ""
            If rs.EOF Then Return False
            Retorno = rs.Fields("opmValor").Value & ""
            Return True
        End Function
    End Class

End Namespace
