Imports System.IO
Imports System.Windows.Forms
Imports Indic

''' <summary>Indicadores > Financeiros (f76GrafFinanceiro): a rubric group's subgroups summed from the payroll into GRAF_FINANCEIRO and the chart.</summary>
Public Class FinanceiroTests
    Implements IDisposable

    ''' <summary>
    ''' AbreTela sets this as the report folder; ragfcp.txt and ragfac.txt are read from it.
    ''' </summary>
    Private ReadOnly saida As String = Path.Combine(Path.GetTempPath(), "fin-" & Guid.NewGuid().ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clearing the modal hook here means a test that failed inside Escolhe cannot leave its
        ' handler active for the next test.
        VBLibrary.VB6Methods.ModalHandler = Nothing
        For Each f In Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        Sessao.FechaMDI()
    End Sub

    ''' <summary>
    ''' Three people, two branches, January and February 2024. Group 20: subgroup 1 money values (S01,
    ''' A01 / 2), subgroup 2 reference values (HE1 x 1.5). S01 also in group 10 and in company 002's
    ''' group 20; a header of payroll type 13.01, never chosen, would add 500.
    ''' </summary>
    Private Sub Semeia()
        ' Only the rows seeded below remain, so the expected sums can be derived from them by
        ' hand.
        Sessao.Limpa("TIPOFOLHA", "FILIAL", "LOTACAO", "GRUPO", "GRUPAMENTO", "GRUPAMENTO_RUBRICA", "FICHAFINANC_HEADER", "FICHAFINANC_DETALHE")
        Sessao.Executa("INSERT INTO TIPOFOLHA (tflCodEmpresa, tflCodFolha, tflDenominRotina) VALUES ('001', '1203', 'Mensal'), ('001', '1204', 'Adiantamento'), ('001', '1301', 'Férias')")
        Sessao.Executa("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Sul', 0)")
        Sessao.Executa("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('001', '0101', 'Adm', 0), ('001', '0102', 'Fábrica', 0)")
        Sessao.Executa("INSERT INTO GRUPO (grpCodEmpresa, grpCodGrupo, grpDenominacao) VALUES ('001', 20, 'Folha'), ('001', 10, 'Outro')")
        ' Group 10 and company 002's group 20 also hold S01, so the sums below prove that both
        ' group and company are filtered.
        Sessao.Executa("INSERT INTO GRUPAMENTO (gsgCodEmpresa, gsgCodGrupo, gsgCodSubGrupo, gsgCodGrupamento, gsgDenomGrupamento) VALUES" &
                       " ('001', 20, 1, 'V', 'Proventos'), ('001', 20, 2, 'R', 'Horas Extras'), ('001', 10, 1, 'V', 'Outro'), ('002', 20, 1, 'V', 'Proventos')")
        ' The factors give A01 divided by 2 and HE1 multiplied by 1.5; the other rubrics count at
        ' face value.
        Sessao.Executa("INSERT INTO GRUPAMENTO_RUBRICA (grrCodEmpresa, grrCodGrupo, grrCodSubGrupo, grrCodigoRubrica, grrFatorMultipl, grrFatorDivisao) VALUES" &
                       " ('001', 20, 1, 'S01', 1, 1), ('001', 20, 1, 'A01', 1, 2), ('001', 20, 2, 'HE1', 1.5, 1), ('001', 10, 1, 'S01', 1, 1), ('002', 20, 1, 'S01', 1, 1)")
        ' person, month, payroll type, branch, lotação
        For Each c In {"1,1,1203,1,0101", "1,2,1203,1,0101", "2,1,1203,1,0102", "2,2,1203,1,0102", "3,1,1203,2,0201", "3,2,1203,2,0201", "1,1,1301,1,0101"}
            ' String.Format fills {0}-{4} from the split array. The month is appended to "20240"
            ' and "2024-0", so month 1 gives competência 202401 and date 2024-01-01; this only
            ' works for months 1 to 9.
            Sessao.Executa(String.Format("INSERT INTO FICHAFINANC_HEADER (fihCodEmpresa, fihCodPessoa, fihDataCompet, fihTipoFolha, fihTipoFolhaSecund, fihDtInicVigencia," &
                " fihDtFimVigencia, fihCaracFolha, fihNroFilial, fihCodLotacao, fihCodGRPS) VALUES ('001', {0}, 20240{1}, '{2}', '{2}', '2024-0{1}-01', LAST_DAY('2024-0{1}-01'), 0, {3}, '{4}', 7)", c.Split(","c)))
        Next
        ' person, month, payroll type, rubric, reference value, money value
        For Each d In {"1,1,1203,S01,30,1000", "1,1,1203,A01,0,301", "1,1,1203,HE1,10,250", "1,2,1203,S01,30,1000", "1,2,1203,HE1,2,50", "2,1,1203,S01,30,2000",
                       "2,2,1203,S01,30,2000", "2,2,1203,HE1,4,100", "3,1,1203,S01,30,1500", "3,2,1203,S01,30,1500", "3,2,1203,HE1,2,50", "1,1,1301,S01,30,500"}
            Sessao.Executa(String.Format("INSERT INTO FICHAFINANC_DETALHE (finCodPessoa, finDataCompet, finTipoFolha, finTipoFolhaSecund, finDtInicVigencia, finCaracFolha," &
                " finCodigoRubrica, finValorReferencia, finValorMonetario) VALUES ({0}, 20240{1}, '{2}', '{2}', '2024-0{1}-01', 0, '{3}', {4}, {5})", d.Split(","c)))
        Next
    End Sub

    ''' <summary>Picks a code in the pick list that button botao opens.</summary>
    Private Sub Escolhe(tela As f76GrafFinanceiro, botao As Short, codigo As String)
        VBLibrary.VB6Methods.ModalHandler = Sub(f)
                                                ' The form shown modally is cast to the pick list;
                                                ' the Assert fails if the code is not in the list.
                                                Dim p As CRPLst80.fPickList = f
                                                Assert.True(p.SelecionaCodigo(codigo))
                                                p.Confirma()
                                            End Sub
        ' PerformClick opens the modal pick list, and the handler above runs while it is shown.
        tela.cmdPLst(botao).PerformClick()
        VBLibrary.VB6Methods.ModalHandler = Nothing
    End Sub

    ''' <summary>The screen opened from the menu on the seeded data, for January and February 2024.</summary>
    Private Function AbreTela() As f76GrafFinanceiro
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", saida)
        Dim mdi = Sessao.AbreMDI()
        ' Seeding happens after the MDI opens and before the menu opens the screen.
        Semeia()
        mdi.mnuIndicOpc(6).PerformClick()
        Dim tela = Sessao.Tela(Of f76GrafFinanceiro)(mdi)
        tela.txeDataInicial.Text = "01/01/2024"
        ' 2024 is a leap year, so 29/02/2024 is valid; the range covers two competências.
        tela.txeDataFinal.Text = "29/02/2024"
        Return tela
    End Function

    ''' <summary>This run's rows: branch, lotação, competência, subgroup, name, value, people.</summary>
    Private Function Linhas() As String()
        ' Filtering on this station's number and report code GRFFIN keeps out rows left by other
        ' stations or reports.
        Dim rs = CR77LibLogin.HSIS.BDConexao.Execute("SELECT NroFilial, CodLotacao, Competencia, CodQuebra, DenomQuebra, ValorFinanc, ValorInteiro FROM GRAF_FINANCEIRO" &
            " WHERE NroEstacao = " & CR77LibLogin.HSIS.NroEstacao & " AND CodRelatorio = 'GRFFIN' ORDER BY NroFilial, CodLotacao, Competencia, CodQuebra")
        Dim l As New List(Of String)
        While Not rs.EOF
            ' The seven fields are converted with CStr and joined with ";"; the expected values
            ' show decimals with a comma, as in "3150,50".
            l.Add(String.Join(";", Enumerable.Range(0, 7).Select(Function(i) CStr(rs.Fields(i).Value))))
            rs.MoveNext()
        End While
        Return l.ToArray()
    End Function

    <Fact>
    Public Sub Imprime_SomaOsSubgruposDoGrupoPorFilialECompetencia()
        Dim tela = AbreTela()
        ' The first two payroll types are ticked; the 500 of type 1301 does not reach the sums
        ' below.
        tela.lstTpFol.Selected(0) = True
        tela.lstTpFol.Selected(1) = True
        Escolhe(tela, 5, "20")
        tela.optOpc(0).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Empty(Sessao.Mensagens)
        Dim x = "XXXXXXXXXXXXXXXXX"
        ' Trace: branch 1 in January gives S01 1000+2000 plus A01 301/2 = 150.50, which is 3150.50
        ' for 2 people, and HE1 10×1.5 = 15. In February it gives 3000, and HE1 (2+4)×1.5 = 9 for
        ' 2 people. Branch 2 gives 1500 in each month and HE1 2×1.5 = 3 only in February. The
        ' lotação column holds the fixed x string in this run.
        Assert.Equal({$"1;{x};202401;1;1 - Proventos;3150,50;2,00", $"1;{x};202401;2;2 - Horas Extras;15,00;1,00",
                      $"1;{x};202402;1;1 - Proventos;3000,00;2,00", $"1;{x};202402;2;2 - Horas Extras;9,00;2,00",
                      $"2;{x};202401;1;1 - Proventos;1500,00;1,00", $"2;{x};202402;1;1 - Proventos;1500,00;1,00",
                      $"2;{x};202402;2;2 - Horas Extras;3,00;1,00"}, Linhas())
        Dim relatorio = File.ReadAllLines(Path.Combine(saida, "ragfcp.txt"))
        Assert.Contains("FORMULA" & vbTab & "TituloGrafico" & vbTab & "Folha", relatorio)
        Assert.Contains("FORMULA" & vbTab & "Periodo" & vbTab & "01/01/2024 a 29/02/2024", relatorio)
        ' LINHAS 7 matches the seven rows above.
        Assert.Contains("LINHAS" & vbTab & "7", relatorio)
    End Sub

    <Fact>
    Public Sub Imprime_LotacaoEspecificaEUmSubgrupo_Acumulado()
        Dim tela = AbreTela()
        tela.lstTpFol.Selected(0) = True
        Escolhe(tela, 5, "20")
        ' Button 0 picks lotação 0101 and button 6 picks subgroup 2.
        Escolhe(tela, 0, "0101")
        Escolhe(tela, 6, "2")
        ' With opGeracao(0) the report goes to ragfac.txt instead of ragfcp.txt.
        tela.opGeracao(0).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Empty(Sessao.Mensagens)
        ' Once a lotação is picked, the screen is expected to have opRes(2) set.
        Assert.True(tela.opRes(2).Value)
        ' Only person 1 is in lotação 0101: HE1 gives 10×1.5 = 15 in January and 2×1.5 = 3 in
        ' February, and the lotação column now holds 0101.
        Assert.Equal({"1;0101;202401;2;2 - Horas Extras;15,00;1,00", "1;0101;202402;2;2 - Horas Extras;3,00;1,00"}, Linhas())
        Assert.Contains("LINHAS" & vbTab & "2", File.ReadAllLines(Path.Combine(saida, "ragfac.txt")))
    End Sub

    <Fact>
    Public Sub Imprime_Criticas()
        Dim tela = AbreTela()
        Dim imprime = Sub() tela.CRTBAR1.Clica("IMPRIME")
        imprime()
        tela.lstTpFol.Selected(0) = True
        imprime()
        Escolhe(tela, 5, "20")
        tela.txeDataInicial.Text = "31/02/2024"
        imprime()
        tela.txeDataInicial.Text = "01/03/2024"
        imprime()
        tela.txeDataInicial.Text = "01/02/2023"
        imprime()
        tela.txeDataInicial.Text = "01/03/2023"
        tela.optOpc(2).Value = True
        imprime()
        tela.opCriQbr(1).Value = True
        imprime()
        tela.optOpc(1).Value = True
        tela.txeDataFinal.Text = "31/12/2023"
        imprime()
        Dim m = Function(n As Integer) CR77Lib.oErr.CR_TextoMsg(n)
        ' Trace: nothing chosen gives 267; a type but no group gives 24; 31/02 gives 535; a start
        ' of 01/03/2024 after 29/02/2024 gives 283; 01/02/2023 to 29/02/2024 spans 13
        ' competências. optOpc(2) with no lotação gives 24, and opCriQbr(1) still gives 24.
        ' optOpc(1) with the range 01/03/2023 to 31/12/2023 gives 289.
        Assert.Equal({m(267), m(24), m(535), m(283), "O intervalo de seleção de competências abrange um período superior a 12 competências!",
                      m(24), m(24), m(289)}, Sessao.Mensagens.ToArray())
    End Sub

End Class
