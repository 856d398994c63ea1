Imports Indic

''' <summary>The start: settings, connection, login, station limit and licence check (Sub Main's steps).</summary>
Public Class InicioTests

    <Fact>
    Public Sub Main_ComLoginCerto_ChegaAoBloqueioDaLicenca_ELiberaAEstacao()
        Sessao.Prepara()
        ' The credentials are queued before Main runs, so the login dialog is answered without
        ' user input.
        Sessao.RespondeLogin("ADMIN", "admin")
        ' Main gets through the login (user ADMIN) and stops at the licence check with message
        ' 310. No MDI is left open, and the station's SIS_CTRL_ACESSO row is removed again.
        I_Main.Main()
        Assert.Equal("ADMIN", CR77LibLogin.HSIS.UsrNome)
        Assert.Contains(Sessao.Mensagens, Function(m) m.StartsWith(CR77Lib.oErr.CR_TextoMsg(310)))
        Assert.Null(CR77LibView.FMDI)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SIS_CTRL_ACESSO WHERE NroEstacao = " & CR77LibLogin.HSIS.NroEstacao)))
    End Sub

    <Fact>
    Public Sub Configuracao_LidaDoArquivo_OuRecusadaSemEle()
        Sessao.Prepara()
        ' Without an argument the default configuration file is read; a missing path returns False
        ' and records exactly one message.
        Assert.True(CR77LibConfig.CR_f77BuscaConfiguracao())
        Assert.Equal(2, CR77LibLogin.HSIS.BDClasse)
        Assert.Equal("127.0.0.1", CR77Lib.CR_oRegConexao.FonteDados)
        Assert.True(IO.Directory.Exists(CR77LibLogin.HSIS.DiretorioRoot))
        Assert.False(CR77LibConfig.CR_f77BuscaConfiguracao(IO.Path.Combine(IO.Path.GetTempPath(), "nao-existe.ini")))
        Assert.Single(Sessao.Mensagens)
    End Sub

    <Fact>
    Public Sub Conexao_AbertaOuRecusadaComSenhaErrada()
        Sessao.Conecta()
        ' A State of 1 is the ADO value for an open connection.
        Assert.Equal(1, CR77LibLogin.HSIS.BDConexao.State)
        CR77Lib.CR_oRegConexao.UserPWD = "errada"
        Assert.False(CR77Lib.CR_f77AbreConexao(0, False, 0, False, "", ""))
        Assert.Single(Sessao.Mensagens)
        ' The configuration is read again after the password was overwritten above.
        Assert.True(CR77LibConfig.CR_f77BuscaConfiguracao())
    End Sub

    <Fact>
    Public Sub Login_SenhaErradaRecusada_CertaAceitaERegistraEstacao()
        Sessao.Conecta()
        Sessao.Executa("DELETE FROM SIS_CTRL_ACESSO")
        Sessao.RespondeLogin("ADMIN", "nada")
        ' A wrong password is refused with message 301 and nothing else.
        Assert.False(CR77LibLogin.CR_f77Login(False, False, ""))
        Assert.Equal(CR77Lib.oErr.CR_TextoMsg(301), Sessao.Mensagens.Single())
        Sessao.RespondeLogin("admin", "admin")
        ' The lowercase user name is accepted and stored as ADMIN with level 0, and the station is
        ' registered in SIS_CTRL_ACESSO.
        Assert.True(CR77LibLogin.CR_f77Login(False, False, ""))
        Assert.Equal("ADMIN", CR77LibLogin.HSIS.UsrNome)
        Assert.Equal(0, CR77LibLogin.HSIS.UsrNivel)
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SIS_CTRL_ACESSO WHERE NroEstacao = " & CR77LibLogin.HSIS.NroEstacao)))
    End Sub

    <Fact>
    Public Sub Login_RecusadoNoLimiteDeEstacoes()
        Sessao.Conecta()
        Sessao.Executa("DELETE FROM SIS_CTRL_ACESSO")
        ' A second o77Concorrencia on the same database calls SetTimeStamp(999). With MaxEstacoes
        ' at 1, the login below is expected to be refused with message 304.
        Dim outra As New o77Concorrencia With {.BDConectStr = CR77LibLogin.HSIS.BDConexao.ConnectionString, .NroEstacoes = 1}
        outra.SetTimeStamp(999)
        CR77LibConfig.Configuracao("Sistema.MaxEstacoes") = "1"
        Try
            Sessao.RespondeLogin("ADMIN", "admin")
            Assert.False(CR77LibLogin.CR_f77Login(False, False, ""))
            Assert.Contains(Sessao.Mensagens, Function(m) m.StartsWith(CR77Lib.oErr.CR_TextoMsg(304)))
        Finally
            CR77LibConfig.Configuracao("Sistema.MaxEstacoes") = "10"
            Sessao.Executa("DELETE FROM SIS_CTRL_ACESSO")
        End Try
    End Sub

    <Fact>
    Public Sub Licenca_SempreRecusada()
        Sessao.Loga()
        ' The licence check returns False, and the last message starts with the text of message
        ' 310.
        Assert.False(CR77Lib.CR_f77VerificaLicenca(0, 0))
        Assert.StartsWith(CR77Lib.oErr.CR_TextoMsg(310), Sessao.Mensagens.Last())
    End Sub

End Class
