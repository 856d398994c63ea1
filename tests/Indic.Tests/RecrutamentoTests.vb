Imports System.IO
Imports Indic

''' <summary>Indicadores > Fontes de Recrutamento (f77GrafTipoRecrutamento): hires per recruitment source.</summary>
Public Class RecrutamentoTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own GUID-named folder, and INDIC_RELATORIO_SAIDA points there
    ''' from the constructor on.
    ''' </summary>
    Private ReadOnly mSaida As String = Path.Combine(Path.GetTempPath(), "recr-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(mSaida)
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", mSaida)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In System.Windows.Forms.Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        Sessao.FechaMDI()
    End Sub

    ''' <summary>
    ''' Sources 01 and 02, branches 1 and 2 of company 001. Hired in 2024: 1 (01, branch 1, January),
    ''' 2 (02, branch 2, February), 3 (02, branch 1, February). Not counted: 4 hired in 2023, 5 still
    ''' a candidate, 6 hired with no candidate record (no source).
    ''' </summary>
    Private Function AbreTela(Optional usuario As String = "ADMIN", Optional senha As String = "admin", Optional extra As String = "") As f77GrafTipoRecrutamento
        ' Tables are seeded before the MDI opens with the given login. The optional extra SQL also
        ' runs first, so data it adds is present when the screen fills its lists.
        Sessao.Conecta()
        ' Every row of each table is deleted, including the output table, so Contratacoes and the
        ' filler count see this run only.
        For Each t In {"FONTEREC", "TIPO_PESSOA", "FILIAL", "EMPRESA_DESCRITOR", "CES_CARGO", "MATRICULA_EXTERNA", "PESSOA_PESS", "PESSOA_FUNC", "PESSOA_FIS_FUNC", "PESSOA_CANDIDATO", "RGL_GRAF_AFASTAMENTO"}
            Sessao.Executa("DELETE FROM " & t)
        Next
        Sessao.Executa("INSERT INTO FONTEREC VALUES ('01', 'Jornal'), ('02', 'Indicação')")
        Sessao.Executa("INSERT INTO TIPO_PESSOA VALUES ('D', 'Diretor', 1, 1), ('E', 'Empregado', 1, 1)")
        Sessao.Executa("INSERT INTO FILIAL VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Filial Sul', NULL)")
        Sessao.Executa("INSERT INTO EMPRESA_DESCRITOR VALUES ('001', '001')")
        Sessao.Executa("INSERT INTO CES_CARGO VALUES ('001', 'AN', 'Analista', 0), ('001', 'GE', 'Gerente', 0)")
        ' Person 5 has mteCandidato 1 and is still a candidate, so it is not counted even though
        ' it has a start date and a source.
        Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial, mteCandidato) VALUES ('001', 1, 1, 0), ('001', 2, 2, 0), ('001', 3, 1, 0), ('001', 4, 2, 0), ('001', 5, 1, 1), ('001', 6, 1, 0)")
        Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (1, 'E'), (2, 'D'), (3, 'E'), (4, 'E'), (5, 'E'), (6, 'E')")
        ' Person 4 started on 31/12/2023, one day before the period. Person 3 started on 29/02,
        ' the leap day at the end of February.
        Sessao.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuDtInicioContrato) VALUES (1, '2024-01-15'), (2, '2024-02-10'), (3, '2024-02-29'), (4, '2023-12-31'), (5, '2024-01-20'), (6, '2024-01-20')")
        Sessao.Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo) VALUES (1, 'AN'), (2, 'GE'), (3, 'AN'), (4, 'AN'), (6, 'AN')")
        ' Person 6 has no row here and therefore no source, which is why it is left out of the
        ' counts.
        Sessao.Executa("INSERT INTO PESSOA_CANDIDATO (pcaCodPessoa, pcaFonteRecrutamento) VALUES (1, '01'), (2, '02'), (3, '02'), (4, '01'), (5, '01')")
        If extra <> "" Then Sessao.Executa(extra)
        Dim mdi = Sessao.AbreMDI(usuario, senha)
        mdi.mnuIndicOpc(15).PerformClick()
        Dim tela = Sessao.Tela(Of f77GrafTipoRecrutamento)(mdi)
        ' The period spans three competências, 202401 to 202403.
        tela.mskDataInicial.Text = "01/01/2024"
        tela.mskDataFinal.Text = "31/03/2024"
        Return tela
    End Function

    ''' <summary>The hire rows saved: person|branch|source|competência|job|person type|source name|value.</summary>
    Private Shared Function Contratacoes() As String()
        ' Rows with CodPessoa 0 are fillers and are left out. Valor is cast to an integer so that
        ' it reads "1" rather than "1.00". For example, "1|1|01|202401|AN|E|Jornal|1" holds the
        ' source code in CodLotacao and the month in Competencia.
        Dim rs = CR77LibLogin.HSIS.BDConexao.Execute("SELECT CONCAT_WS('|', CodPessoa, NroFilial, TRIM(CodLotacao), Competencia, TRIM(CodArea), TipoAfastamento," &
                                                      " DenominacaoAfastamento, CAST(Valor AS SIGNED)) FROM RGL_GRAF_AFASTAMENTO WHERE CodRelatorio = 'GFFNTREC' AND CodPessoa <> 0 ORDER BY CodPessoa")
        Dim l As New List(Of String)
        ' Walks the recordset with EOF/MoveNext and keeps its first field.
        Do While Not rs.EOF
            l.Add(CStr(rs.Fields(0).Value))
            rs.MoveNext()
        Loop
        Return l.ToArray()
    End Function

    <Fact>
    Public Sub Imprime_PorCompetenciaESintetico_GravaContratacoesPorFonteEImprimeResgfr()
        Dim tela = AbreTela()
        tela.optRel(2).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Empty(Sessao.Mensagens)
        ' Each hire's competência is the year and month of pfuDtInicioContrato, for example
        ' 2024-02-29 → 202402.
        Assert.Equal({"1|1|01|202401|AN|E|Jornal|1", "2|2|02|202402|GE|D|Indicação|1", "3|1|02|202402|AN|E|Indicação|1"}, Contratacoes())
        ' 2 branches x 2 sources x 3 months: the 9 without a hire get a filler row.
        Assert.Equal(9L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RGL_GRAF_AFASTAMENTO WHERE CodPessoa = 0 AND Valor = 0 AND TipoAfastamento = '00'")))
        ' LINHAS 12 counts the 3 hires plus the 9 fillers.
        Dim linhas = File.ReadAllLines(Path.Combine(mSaida, "resgfr_o.txt"))
        ' The second line is the title, and the title names the period and the chart kind.
        Assert.Equal("TITULO" & vbTab & "Fontes de Recrutamento - Modelo - Gráfico por Competência - Período: 01/01/2024 a 31/03/2024", linhas(1))
        Assert.Contains("LINHAS" & vbTab & "12", linhas)

        ' Synthetic, global break, person type E only.
        tela.optRel(0).Value = True
        ' optTipQbr(0) is the global break, which this admin user can choose.
        tela.optTipQbr(0).Value = True
        ' Item 1 of lstDados(4) is E. Person 2 (type D) drops out, and in this mode Competencia is
        ' written as 0.
        tela.lstDados(4).Selected(1) = True
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Empty(Sessao.Mensagens)
        ' Only two rows remain, so this print replaced the earlier print's GFFNTREC rows.
        Assert.Equal({"1|1|01|0|AN|E|Jornal|1", "3|1|02|0|AN|E|Indicação|1"}, Contratacoes())
        linhas = File.ReadAllLines(Path.Combine(mSaida, "resgfr_o.txt"))
        Assert.Equal("TITULO" & vbTab & "Fontes de Recrutamento - Modelo - Sintético - Período: 01/01/2024 a 31/03/2024", linhas(1))
        ' Under the global break, NomEmpr reads "Todas as Empresas" while CodEmpresa still carries
        ' 001.
        Assert.Contains("FORMULA" & vbTab & "NomEmpr" & vbTab & "Todas as Empresas", linhas)
        Assert.Contains("FORMULA" & vbTab & "CodEmpresa" & vbTab & "001", linhas)
        Assert.Contains("LINHAS" & vbTab & "2", linhas)
    End Sub

    <Fact>
    Public Sub Imprime_DatasInvalidasOuInvertidas_AvisaENaoGrava()
        Dim tela = AbreTela()
        ' An impossible day and a partial "31/12" both give message 535. A start after the end
        ' gives 283.
        tela.mskDataInicial.Text = "31/02/2024"
        tela.CRTBAR1.Clica("IMPRIME")
        tela.mskDataInicial.Text = "01/01/2024"
        tela.mskDataFinal.Text = "31/12"
        tela.CRTBAR1.Clica("IMPRIME")
        tela.mskDataInicial.Text = "01/04/2024"
        tela.mskDataFinal.Text = "31/03/2024"
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Equal({CR77Lib.oErr.CR_TextoMsg(535), CR77Lib.oErr.CR_TextoMsg(535), CR77Lib.oErr.CR_TextoMsg(283)}, Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RGL_GRAF_AFASTAMENTO")))
    End Sub

    ''' <summary>A user restricted to company 001 sees only it, cannot choose the global break, and
    ''' prints 001's hires only even with every listed company ticked (7 was hired in 002).</summary>
    <Fact>
    Public Sub Imprime_UsuarioRestrito_FicaNaSuaEmpresa()
        ' ANA is linked to both 001 and 002. Company 002 exists only while the MDI opens and is
        ' deleted again once the screen is up.
        Sessao.Conecta()
        Sessao.Executa("DELETE FROM EMPRESA WHERE empCodEmpresa = '002'")
        Sessao.Executa("DELETE FROM SIS_USUARIO WHERE usuCodUsuario = 'ANA'")
        Sessao.Executa("DELETE FROM SIS_USUARIO_EMPRESA WHERE uemCodUsuario = 'ANA'")
        Sessao.Executa("INSERT INTO EMPRESA VALUES ('002', 'Outra')")
        ' Sessao.Senha produces the stored form of the password "ana", which AbreTela then logs in
        ' with.
        Sessao.Executa("INSERT INTO SIS_USUARIO VALUES ('ANA', '" & Sessao.Senha("ana") & "', 1)")
        Sessao.Executa("INSERT INTO SIS_USUARIO_EMPRESA VALUES ('ANA', '001', 1), ('ANA', '002', 1)")
        ' Branch 1 of 002 goes in through extra, so it exists when the screen loads its lists.
        Dim tela = AbreTela("ana", "ana", "INSERT INTO FILIAL VALUES ('002', 1, 'Norte', 0)")
        ' Person 7 is a hire of company 002 inside the period. It is added after the screen opens,
        ' and printing reads it at click time.
        Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial, mteCandidato) VALUES ('002', 7, 1, 0)")
        Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (7, 'E')")
        Sessao.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuDtInicioContrato) VALUES (7, '2024-02-01')")
        Sessao.Executa("INSERT INTO PESSOA_CANDIDATO (pcaCodPessoa, pcaFonteRecrutamento) VALUES (7, '01')")
        Sessao.Executa("DELETE FROM EMPRESA WHERE empCodEmpresa = '002'") ' only needed for the MDI's company list
        ' The global break is disabled for this user.
        Assert.False(tela.optTipQbr(0).Enabled)
        ' lstDados(2) holds one entry even though ANA is linked to two companies. lstDados(3)
        ' holds two, the branch count of 001.
        Assert.Equal(1, tela.lstDados(2).ListCount)
        Assert.Equal(2, tela.lstDados(3).ListCount)
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Empty(Sessao.Mensagens)
        ' Person 7 is absent, so company 002's hire is not printed.
        Assert.Equal({"1", "2", "3"}, Contratacoes().Select(Function(c) c.Split("|"c)(0)).ToArray())
        ' The selection formula ties the report to this station, this chart code and company 001.
        Assert.Contains("SELECAO" & vbTab & "{RGL_GRAF_AFASTAMENTO.NroEstacao} = " & CR77LibLogin.HSIS.NroEstacao &
                        " AND {RGL_GRAF_AFASTAMENTO.CodRelatorio}='GFFNTREC' AND {RGL_GRAF_AFASTAMENTO.CodEmpresa} = '001'",
                        File.ReadAllLines(Path.Combine(mSaida, "resgfr_o.txt")))
    End Sub

End Class
