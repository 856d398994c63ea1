Imports Indic

''' <summary>Indicadores > Movimentação (f76GrafMovimento): the movement chart and its occurrence report.</summary>
Public Class MovimentacaoTests
    Implements IDisposable

    ''' <summary>
    ''' A fixed folder under the temp path; only the occurrence test points the output variable at
    ''' it.
    ''' </summary>
    Private ReadOnly mSaida As String = IO.Path.Combine(IO.Path.GetTempPath(), "indic-mov")

    ''' <summary>
    ''' Seeded people are removed only when a session connection is open, since Limpa runs SQL, and
    ''' this happens before FechaMDI closes the MDI.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In System.Windows.Forms.Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        If CR77LibLogin.HSIS.BDConexao IsNot Nothing Then Limpa()
        Sessao.FechaMDI()
    End Sub

    ''' <summary>Drops this class's people (7600-7699) and their type MV, so other screens' tests do not see them.</summary>
    Private Sub Limpa()
        ' Each entry is a table plus its person column, and the DELETE completes it with BETWEEN
        ' 7600 AND 7699.
        For Each t In {"PESSOA_PESS WHERE pesCodPessoa", "PESSOA_FUNC WHERE pfuCodPessoa", "PESSOA_FIS_FUNC WHERE pffCodPessoa",
                       "PESSOA_FISICA WHERE pfiCodPessoa", "MATRICULA_EXTERNA WHERE mteCodPessoa", "HIST_MOVIMENTACAO WHERE hmvCodPessoa"}
            Sessao.Executa("DELETE FROM " & t & " BETWEEN 7600 AND 7699")
        Next
        Sessao.Executa("DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa = 'MV'")
    End Sub

    ''' <summary>
    ''' People of type MV (only this test's): a person (code, branch, admission, CAGED admission code,
    ''' rescission, CAGED cause) and movements (person, branch, date, type, CAGED code[, lotação]).
    ''' </summary>
    Private Sub Semeia(pessoas As String()(), movimentos As String()())
        ' Limpa runs first so that rows left by an earlier run do not collide with the inserts.
        ' The CAGED admission code, rescission and cause go into the SQL unquoted, so callers pass
        ' quoted literals or NULL. A movement's lotação is quoted when given and NULL when the
        ' array has five elements.
        Sessao.Conecta()
        Limpa()
        Sessao.Executa("INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppTipoFisJur, tppPesFisCadastro) VALUES ('MV', 'Movimentação', 1, 1)")
        For Each p In pessoas
            Sessao.Executa($"INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa, pesNomeExtenso, pesNroFilial, pesMatrExterna) VALUES ({p(0)}, 'MV', 'Pessoa {p(0)}', {p(1)}, {p(0)})")
            Sessao.Executa($"INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuCodGRPS, pfuDtInicioContrato) VALUES ({p(0)}, '0101', NULL, '{p(2)}')")
            Sessao.Executa($"INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffDtRescisao, pffCAGEDCausaResc, pffCAGEDTpAdmissao) VALUES ({p(0)}, {p(4)}, {p(5)}, {p(3)})")
            Sessao.Executa($"INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiPISNumeroDigito) VALUES ({p(0)}, '1')")
            Sessao.Executa($"INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial, mteNroMatrExterno, mteCandidato, mteUltSituacao) VALUES ('001', {p(0)}, {p(1)}, {p(0)}, 0, NULL)")
        Next
        For Each m In movimentos
            Sessao.Executa($"INSERT INTO HIST_MOVIMENTACAO (hmvCodPessoa, hmvCodEmpresa, hmvNroFilial, hmvNroMatrExterno, hmvDataMovimentacao, hmvTipoMovimentacao, hmvCodMovimCAGED, hmvCodLotacao) VALUES ({m(0)}, '001', {m(1)}, {m(0)}, '{m(2)}', '{m(3)}', '{m(4)}', {If(m.Length > 5, $"'{m(5)}'", "NULL")})")
        Next
    End Sub

    Private Function AbreTela() As f76GrafMovimento
        Dim mdi = Sessao.AbreMDI()
        ' Item 3 opens the movement screen. Only person types beginning with MV- stay marked, so
        ' the counts cover just the people seeded here.
        mdi.mnuIndicOpc(3).PerformClick()
        Dim tela = Sessao.Tela(Of f76GrafMovimento)(mdi)
        For i = 0 To tela.lstTpPes.ListCount - 1
            tela.lstTpPes.Selected(i) = tela.lstTpPes.List(i).StartsWith("MV-")
        Next
        Return tela
    End Function

    ''' <summary>The rows saved for this station, "competência:branch:lotação:person:break=value", in order.</summary>
    Private Function Linhas() As String
        ' Joins this station's GRAFMOV rows in a fixed order. With no rows, GROUP_CONCAT yields
        ' NULL, and appending "" turns that into the empty string the refusal test expects.
        Return Sessao.Valor("SELECT GROUP_CONCAT(Competencia, ':', NroFilial, ':', CodLotacao, ':', CodPessoa, ':', CodQuebra, '=', ValorInteiro" &
            " ORDER BY Competencia, NroFilial, CodLotacao, CodPessoa DESC, CodQuebra SEPARATOR ' ') FROM RGL_GRAF_MOVIMENTO" &
            " WHERE CodRelatorio = 'GRAFMOV' AND NroEstacao = " & CR77LibLogin.HSIS.NroEstacao) & ""
    End Function

    ''' <summary>A group's rows as Linhas gives them: the five totals (Ativos ... Transf./Saída), then the five zeros.</summary>
    Private Function Grupo(competencia As Integer, filial As Integer, lotacao As String, ParamArray valores As Integer()) As String
        ' Expands totals into the Linhas format. Example: Grupo(202501, 1, "01", 3, 1, 0, 0, 0)
        ' gives "202501:1:01:1:1=3 202501:1:01:1:2=1" through ":1:5=0", followed by ":0:1=0"
        ' through ":0:5=0". The 1 entries come before the 0 entries because Linhas sorts CodPessoa
        ' descending.
        Dim chave = $"{competencia}:{filial}:{lotacao}:"
        Return String.Join(" ", valores.Select(Function(v, i) $"{chave}1:{i + 1}={v}").Concat(valores.Select(Function(v, i) $"{chave}0:{i + 1}=0")))
    End Function

    ''' <summary>
    ''' Covers January to February 2025. 7605's CAGED admission code '99' makes it the only line of
    ''' the occurrence report. 7604's TS at branch 1 and TE at branch 2 on 2025-02-05 show up in
    ''' 202502 as the fifth total of branch 1 and the fourth total of branch 2.
    ''' </summary>
    <Fact>
    Public Sub Imprime_ContaMovimentosPorCompetenciaEFilial_EImprimeOcorrencias()
        Semeia({({"7601", "1", "2024-06-01", "'10'", "NULL", "NULL"}),
                ({"7602", "1", "2025-01-10", "'10'", "NULL", "NULL"}),
                ({"7603", "1", "2023-01-01", "'10'", "'2025-02-15'", "'32'"}),
                ({"7604", "2", "2022-01-01", "'10'", "NULL", "NULL"}),
                ({"7605", "1", "2025-02-03", "'99'", "NULL", "NULL"})},
               {({"7604", "1", "2025-02-05", "TS", "80"}), ({"7604", "2", "2025-02-05", "TE", "70"})})
        IO.Directory.CreateDirectory(mSaida)
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", mSaida)
        Dim tela = AbreTela()
        tela.txeDataInicial.FormattedText = "01/01/2025"
        tela.txeDataFinal.FormattedText = "28/02/2025"
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Empty(Sessao.Mensagens)
        ' In these rows the lotação column holds this fixed string, since no lotação is chosen.
        Dim x = "XXXXXXXXXXXXXXXXX"
        Assert.Equal(Grupo(202501, 1, x, 4, 1, 0, 0, 0) & " " & Grupo(202502, 1, x, 2, 0, 1, 0, 1) & " " & Grupo(202502, 2, x, 1, 0, 0, 1, 0), Linhas())
        Dim ocorr = IO.File.ReadAllLines(IO.Path.Combine(mSaida, "raocmv.txt"))
        Assert.Contains("LINHAS" & vbTab & "1", ocorr)
        Assert.Equal("1	2	1	1	7605	7605	Pessoa 7605	MV	Código de admissão inválido", ocorr.Last())
        Dim graf = IO.File.ReadAllLines(IO.Path.Combine(mSaida, "ramvgc.txt"))
        ' Three groups of ten rows each (five totals and five zeros) give the 30 chart lines.
        Assert.Contains("LINHAS" & vbTab & "30", graf)
        Assert.Contains("FORMULA	Periodo	01/01/2025 a 28/02/2025", graf)
        ' The seventh line from the end is branch 2's fourth total for 202502, Transf./Entrada,
        ' equal to 1.
        Assert.Equal("202502	2	0	2	XXXXXXXXXXXXXXXXX	1	4	4 - Transf./Entrada	1", graf(graf.Length - 7))
    End Sub

    ''' <summary>
    ''' Six prints are refused in order: empty start date; start after end; 01/01/2024 to 31/01/2025
    ''' (13 competências); then valid 12-month periods with opRes(2) and opEstrLot(1) but no pick,
    ''' with optOpc(2) but no pick, and with every person type unmarked. Each one leaves one
    ''' message.
    ''' </summary>
    <Fact>
    Public Sub Imprime_RecusaPeriodoSubdivisaoLotacaoETipoEmFalta()
        Dim tela = AbreTela()
        ' The table is emptied first, so the final Linhas check shows that no refused print saved
        ' rows.
        Sessao.Executa("DELETE FROM RGL_GRAF_MOVIMENTO")
        Dim imprime = Sub(ini As String, fim As String)
                          tela.txeDataInicial.FormattedText = ini
                          tela.txeDataFinal.FormattedText = fim
                          tela.CRTBAR1.Clica("IMPRIME")
                      End Sub
        imprime("", "31/01/2025")
        imprime("01/03/2025", "28/02/2025")
        imprime("01/01/2024", "31/01/2025")
        tela.opRes(2).Value = True
        tela.opEstrLot(1).Value = True
        imprime("01/02/2024", "31/01/2025")
        tela.opEstrLot(0).Value = True
        tela.optOpc(2).Value = True
        imprime("01/02/2024", "31/01/2025")
        tela.optOpc(0).Value = True
        tela.cmdDesmTodos.PerformClick()
        imprime("01/02/2024", "31/01/2025")
        Assert.Equal({CR77Lib.oErr.CR_TextoMsg(535), CR77Lib.oErr.CR_TextoMsg(283),
                      "O intervalo de seleção de competências abrange um período superior a 12 competências!",
                      CR77Lib.oErr.CR_TextoMsg(449), CR77Lib.oErr.CR_TextoMsg(24), CR77Lib.oErr.CR_TextoMsg(264)}, Sessao.Mensagens.ToArray())
        Assert.Equal("", Linhas())
    End Sub

    ''' <summary>
    ''' Lotações are 0101 (7611), 0102 (7612, admitted January 2025) and 0201 (7613, whose June 2024
    ''' TE movement records 0102). Picking lotação 0101 and structure level 1 groups the January
    ''' 2025 rows under "01", and the expected 3 actives include 7613.
    ''' </summary>
    <Fact>
    Public Sub Imprime_LotacaoEspecificaPorSubdivisao_AgrupaPeloPrefixo()
        Semeia({({"7611", "1", "2024-06-01", "'10'", "NULL", "NULL"}),
                ({"7612", "1", "2025-01-10", "'20'", "NULL", "NULL"}),
                ({"7613", "1", "2024-06-01", "'10'", "NULL", "NULL"})}, {({"7613", "1", "2024-06-01", "TE", "70", "0102"})})
        Sessao.Executa("UPDATE PESSOA_FUNC SET pfuCodLotacao = '0102' WHERE pfuCodPessoa = 7612")
        Sessao.Executa("UPDATE PESSOA_FUNC SET pfuCodLotacao = '0201' WHERE pfuCodPessoa = 7613")
        Sessao.Executa("REPLACE INTO FILIAL VALUES ('001', 1, 'Matriz', 0)")
        Sessao.Executa("REPLACE INTO LOTACAO VALUES ('001', '0101', 'Vendas', 0)")
        Sessao.Executa("REPLACE INTO ESTRUTURA_LOTACAO VALUES (1, 'Diretoria', 2), (2, 'Setor', 2)")
        Dim tela = AbreTela()
        tela.txeDataInicial.FormattedText = "01/01/2025"
        tela.txeDataFinal.FormattedText = "31/01/2025"
        Dim escolhe = Sub(botao As Integer, codigo As String)
                          ' The handler selects the code in the pick list the button opens and
                          ' confirms it. It is cleared afterwards so that later modals are not
                          ' answered by it.
                          VBLibrary.VB6Methods.ModalHandler = Sub(f)
                                                                  Dim p As CRPLst80.fPickList = f
                                                                  p.SelecionaCodigo(codigo)
                                                                  p.Confirma()
                                                              End Sub
                          tela.cmdPLst(botao).PerformClick()
                          VBLibrary.VB6Methods.ModalHandler = Nothing
                      End Sub
        escolhe(0, "0101")
        ' Picking a lotação switches to the third opRes option.
        Assert.True(tela.opRes(2).Value)
        tela.opEstrLot(1).Value = True
        escolhe(1, "1")
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Empty(Sessao.Mensagens)
        Assert.Equal(Grupo(202501, 1, "01", 3, 1, 0, 0, 0), Linhas())
    End Sub

End Class
