Option Strict Off
Option Explicit On
''' <summary>
''' The session (HSIS), the connection data given on the command line (HConexLoginAtivo) and the
''' login: user and password checked against SIS_USUARIO, the station logged in SIS_CTRL_ACESSO.
''' </summary>
Module CR77LibLogin

    ''' <summary>Facts of the running session.</summary>
    Public Class TD_Sistema
        Public VERSAO As String = ""
        Public Custom As Boolean
        Public CustomID As String = ""
        Public NroChaveModKey As Integer
        Public NroModulo As Short
        Public BDConexao As ADODB.Connection
        Public BDClasse As Short
        Public BDMetodo As Short
        Public DiretorioRoot As String = ""
        Public CodEmpresa As String = ""
        Public NomeEmpresa As String = ""
        Public NroEstacao As Short
        Public NomeEstacao As String = ""
        Public UsrNome As String = ""
        Public UsrNivel As Short
        Public UsrNomeNivel As String = ""
        Public UsrPrivilegioNivel As String = ""
        Public GeraTrilha As Boolean
        Public MostraTituloTBar As Boolean
    End Class

    ''' <summary>Connection data passed on the command line by the launcher.</summary>
    Public Class TD_ConexaoLogin
        Public FonteDados As String = ""
        Public NroEstacao As String = ""
        Public UserID As String = ""
        Public UsrNivel As String = ""
    End Class

    Public HSIS As New TD_Sistema
    Public HConexLoginAtivo As New TD_ConexaoLogin
    ''' <summary>Controls the stations logged in at once; the station logs out when the MDI closes.</summary>
    Public oConcorrencia As o77Concorrencia
    Public oLogin As New CRLgnMgr80.CRGerenciadorLogin
    Public oSegMgr As New CRSegMgr80.CRGerenciadorSeguranca

    ''' <summary>Hands the session's connection to an object's connection property.</summary>
    Public Sub SetaConexao(ByRef Conexao As ADODB.Connection)
        Conexao = HSIS.BDConexao
    End Sub

    ''' <summary>
    ''' Shows the login dialog until a right login, or until it is cancelled (False). The user given on
    ''' the command line is offered.
    ''' </summary>
    Public Function CR_f77Login(ByRef bAutomatico As Boolean, ByRef bVersaoExe As Boolean, ByRef sSenha As String) As Boolean
        Dim fLogin As New f77Login
        fLogin.txtUsuario.Text = HConexLoginAtivo.UserID
        fLogin.Show(1)
        CR_f77Login = fLogin.LoginOk
        If CR_f77Login Then sSenha = fLogin.txtSenha.Text
        fLogin.Dispose()
    End Function

    ''' <summary>The hash under which SIS_USUARIO keeps a password (SHA-256, hexadecimal).</summary>
    Public Function fHashSenha(ByVal pSenha As String) As String
        Using sha As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create()
            Return BitConverter.ToString(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(pSenha))).Replace("-", "")
        End Using
    End Function

    ''' <summary>
    ''' The user's profile when the password is right, Nothing otherwise: SIS_USUARIO joined to the
    ''' level's name and privilege (SIS_NIVEL).
    ''' </summary>
    Public Function fBuscaPerfil(ByVal pUsuario As String, ByVal pSenha As String) As CRLgnMgr80.CRPerfil
        Dim rs As ADODB.Recordset = CR77Lib.fConsulta("SELECT usuCodUsuario, usuSenha, usuNivel, nivNome, nivPrivilegio FROM SIS_USUARIO" &
                                                      " LEFT JOIN SIS_NIVEL ON nivNivel = usuNivel WHERE usuCodUsuario = ?", UCase(Trim(pUsuario)))
        If rs.EOF Then Return Nothing
        If CStr(rs.Fields("usuSenha").Value) <> fHashSenha(pSenha) Then Return Nothing
        Dim oPerfil As New CRLgnMgr80.CRPerfil
        oPerfil.CR_UserID = CStr(rs.Fields("usuCodUsuario").Value)
        oPerfil.CR_UserNivel = CShort(rs.Fields("usuNivel").Value)
        oPerfil.CR_UserNomeNivel = rs.Fields("nivNome").Value & ""
        oPerfil.CR_UserPrivilegioNivel = rs.Fields("nivPrivilegio").Value & ""
        Return oPerfil
    End Function

    ''' <summary>
    ''' Checks user and password; on success fills the session's user and station and logs the station
    ''' in (refused when the limit of stations is reached). Shows why a login is refused.
    ''' </summary>
    Public Function fEfetuaLogin(ByVal pUsuario As String, ByVal pSenha As String) As Boolean
        Dim iRet As Short
        Dim oPerfil As CRLgnMgr80.CRPerfil = fBuscaPerfil(pUsuario, pSenha)
        If oPerfil Is Nothing Then
            iRet = CR77Lib.oErr.CR_Msg(301, 16, "Login")
            Return False
        End If
        HSIS.UsrNome = oPerfil.CR_UserID
        HSIS.UsrNivel = oPerfil.CR_UserNivel
        HSIS.UsrNomeNivel = oPerfil.CR_UserNomeNivel
        HSIS.UsrPrivilegioNivel = oPerfil.CR_UserPrivilegioNivel
        HSIS.NroEstacao = CShort(Val(HConexLoginAtivo.NroEstacao))
        If HSIS.NroEstacao = 0 Then HSIS.NroEstacao = CShort(Process.GetCurrentProcess().Id Mod 30000 + 1)
        HSIS.NomeEstacao = Environment.MachineName
        HSIS.GeraTrilha = True
        CR77Lib.oAudit.CR_aUserID = UCase(HSIS.UsrNome)
        Try
            oConcorrencia = New o77Concorrencia
            oConcorrencia.BDConectStr = HSIS.BDConexao.ConnectionString
            oConcorrencia.NroEstacoes = CShort(Val(CR77LibConfig.fValor("Sistema.MaxEstacoes")))
            oConcorrencia.LogInEstacao(HSIS.NroEstacao)
        Catch ex As Exception
            oConcorrencia = Nothing
            iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "Login", 1)
            Return False
        End Try
        Return True
    End Function

End Module
