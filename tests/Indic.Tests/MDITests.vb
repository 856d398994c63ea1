Imports Indic

''' <summary>The MDI window: load, company selection, privileges, menus and exit.</summary>
Public Class MDITests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so each test's MDI is
    ''' closed here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Sessao.FechaMDI()
    End Sub

    ''' <summary>
    ''' Opening the MDI selects company 001. The status bar shows it as code-name, the picker is
    ''' hidden, the menus are enabled, and 001 is stored as the last company chosen.
    ''' </summary>
    <Fact>
    Public Sub AbreEEscolheEmpresa_AtivaMenusERegistraEscolha()
        Dim mdi = Sessao.AbreMDI()
        Assert.True(mdi.Visible)
        Assert.Equal("001-Empresa Modelo", mdi.stBar.Panels(2).Text)
        Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
        Assert.False(mdi.picSelEmp.Visible)
        Assert.True(mdi.mnuIndicadores.Enabled)
        Assert.Equal("001", CR77Tool.fLeUltimaEmpresa())
        Assert.Equal("001", CR77Lib.P_EmpLotac)
    End Sub

    ''' <summary>
    ''' ANA gets privilege strings for three items, and the asserts expect menu items 2 and 0
    ''' disabled and 3 and 20 enabled. Then one row is replaced with item INDICADOR and '0000',
    ''' which must disable the whole Indicadores menu at the next login.
    ''' </summary>
    <Fact>
    Public Sub Privilegios_DeUsuarioComNivel_DesabilitamOsItensNegados()
        Sessao.Conecta()
        Sessao.Executa("DELETE FROM SIS_USUARIO WHERE usuCodUsuario = 'ANA'")
        Sessao.Executa("DELETE FROM SIS_RECURSO_USUARIO WHERE rcuCodUsuario = 'ANA'")
        Sessao.Executa("DELETE FROM SIS_USUARIO_EMPRESA WHERE uemCodUsuario = 'ANA'")
        Sessao.Executa("INSERT INTO SIS_USUARIO VALUES ('ANA', '" & Sessao.Senha("ana") & "', 1)")
        Sessao.Executa("INSERT INTO SIS_USUARIO_EMPRESA VALUES ('ANA', '001', 0)")
        Sessao.Executa("INSERT INTO SIS_RECURSO_USUARIO VALUES ('', 22, 'ANA', 'INDPERAFA', '1110'), ('', 22, 'ANA', 'INDPEREST', '0111'), ('', 22, 'ANA', 'INDPERMOV', '1111')")
        Dim mdi = Sessao.AbreMDI("ana", "ana")
        Assert.True(mdi.mnuIndicadores.Enabled)
        Assert.False(mdi.mnuIndicOpc(2).Enabled)
        Assert.True(mdi.mnuIndicOpc(3).Enabled)
        Assert.False(mdi.mnuIndicOpc(0).Enabled)
        Assert.True(mdi.mnuIndicOpc(20).Enabled)
        Sessao.FechaMDI()
        ' Opens a connection for the UPDATE between the two logins.
        Sessao.Conecta()
        Sessao.Executa("UPDATE SIS_RECURSO_USUARIO SET rcuItemID = 'INDICADOR', rcuPrivilegio = '0000' WHERE rcuCodUsuario = 'ANA' AND rcuItemID = 'INDPEREST'")
        mdi = Sessao.AbreMDI("ana", "ana")
        Assert.False(mdi.mnuIndicadores.Enabled)
    End Sub

    ''' <summary>
    ''' Exit asks for confirmation. No keeps the MDI open and visible; Yes disposes it, drops the
    ''' session connection, removes this station's access-control rows and writes an audit entry.
    ''' </summary>
    <Fact>
    Public Sub Sair_PerguntaEFechaSoComConfirmacao()
        Dim mdi = Sessao.AbreMDI()
        ' The station number is read before exit so that its access-control rows can be counted
        ' afterwards.
        Dim estacao = CR77LibLogin.HSIS.NroEstacao
        Sessao.Respostas.Enqueue(MsgBoxResult.No)
        mdi.mnuArqOpc(6).PerformClick()
        Assert.False(mdi.IsDisposed)
        Assert.True(mdi.Visible)
        Dim conexao = CR77LibLogin.HSIS.BDConexao
        Sessao.Respostas.Enqueue(MsgBoxResult.Yes)
        mdi.mnuArqOpc(6).PerformClick()
        Assert.True(mdi.IsDisposed)
        Assert.Null(CR77LibLogin.HSIS.BDConexao)
        ' Exit left BDConexao as Nothing, so the checks below need a new connection.
        Sessao.Conecta()
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SIS_CTRL_ACESSO WHERE NroEstacao = " & estacao)))
        Assert.Equal("Encerramento do módulo", CStr(Sessao.Valor("SELECT audTexto FROM SIS_AUDITORIA ORDER BY audId DESC LIMIT 1")))
    End Sub

    ''' <summary>
    ''' Item 4 flips the toolbar-title setting and its check mark. Comparing against the value read
    ''' first keeps the test correct whatever the starting value is.
    ''' </summary>
    <Fact>
    Public Sub MostraTitulos_AlternaAOpcao()
        Dim mdi = Sessao.AbreMDI()
        Dim antes = CR77LibLogin.HSIS.MostraTituloTBar
        mdi.mnuArqOpc(4).PerformClick()
        Assert.Equal(Not antes, CR77LibLogin.HSIS.MostraTituloTBar)
        Assert.Equal(Not antes, mdi.mnuArqOpc(4).Checked)
    End Sub

End Class
