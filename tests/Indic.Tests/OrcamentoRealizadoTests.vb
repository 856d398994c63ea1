Imports System.IO
Imports System.Windows.Forms
Imports Indic

''' <summary>Indicadores > Orçamento Realizado (f77GrafQLRealizado): budget against the payroll of a subgroup, per competência, into GRAF_FINANCEIRO and the chart.</summary>
Public Class OrcamentoRealizadoTests
    Implements IDisposable

    ''' <summary>
    ''' A folder for each instance. The test never creates it; the file read from it is written by
    ''' the print.
    ''' </summary>
    Private ReadOnly saida As String = Path.Combine(Path.GetTempPath(), "orc-" & Guid.NewGuid().ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Escolhe clears the handler only when its click returns normally, so it is cleared here
        ' too in case an assertion failed inside it.
        VBLibrary.VB6Methods.ModalHandler = Nothing
        For Each f In Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        Sessao.FechaMDI()
    End Sub

    ''' <summary>
    ''' January and February 2024. Group 20: subgroup 1 "Folha" (money: P01, P02 / 2), 2 "Encargos"
    ''' (E01), 3 "Horas Extras" (reference values, H01). Company 002 groups P01 under the same
    ''' codes. People 1 (branch 1, lotação 0101), 2 (branch 2, 0201), 3 (branch 2, 0202). Budgets of
    ''' group 20 for the company, branch 1 and lotação 0201, and one of group 21.
    ''' </summary>
    Private Sub Semeia()
        ' Deleting and inserting gives every test the same data. For subgroup 1 "Folha", P01
        ' counts in full and P02 is halved (factor 1/2). So January is 1000 + 300/2 + 2000 = 3150
        ' and February is 1100 + 2100 + 101/2 = 3250.50, against budgets of 3000 and 3300. E01
        ' belongs to subgroup 2 and H01 to subgroup 3, so neither adds to Folha.
        Sessao.Limpa("FILIAL", "LOTACAO", "GRUPO", "GRUPAMENTO", "GRUPAMENTO_RUBRICA", "FICHAFINANC_HEADER", "FICHAFINANC_DETALHE", "ORCAMENTO_RH")
        Sessao.Executa("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Sul', 0)")
        Sessao.Executa("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('001', '0201', 'Vendas', 0)")
        Sessao.Executa("INSERT INTO GRUPO (grpCodEmpresa, grpCodGrupo, grpDenominacao) VALUES ('001', 20, 'Orçamento de RH')")
        Sessao.Executa("INSERT INTO GRUPAMENTO (gsgCodEmpresa, gsgCodGrupo, gsgCodSubGrupo, gsgCodGrupamento, gsgDenomGrupamento) VALUES" &
                       " ('001', 20, 1, 'V', 'Folha'), ('001', 20, 2, 'V', 'Encargos'), ('001', 20, 3, 'R', 'Horas Extras'), ('002', 20, 1, 'V', 'Folha')")
        Sessao.Executa("INSERT INTO GRUPAMENTO_RUBRICA (grrCodEmpresa, grrCodGrupo, grrCodSubGrupo, grrCodigoRubrica, grrFatorMultipl, grrFatorDivisao) VALUES" &
                       " ('001', 20, 1, 'P01', 1, 1), ('001', 20, 1, 'P02', 1, 2), ('001', 20, 2, 'E01', 1, 1), ('001', 20, 3, 'H01', 1, 1), ('002', 20, 1, 'P01', 1, 1)")
        Sessao.Executa("INSERT INTO ORCAMENTO_RH (orcCodEmpresa, orcNroFilial, orcCodLotacao, orcDataCompet, orcCodGrupo, orcValor) VALUES" &
                       " ('001', 0, '', 202401, 20, 3000), ('001', 0, '', 202402, 20, 3300), ('001', 1, '', 202401, 20, 1500)," &
                       " ('001', 2, '0201', 202401, 20, 12), ('001', 0, '', 202401, 21, 777)")
        ' person, month, branch, lotação
        For Each c In {"1,1,1,0101", "1,2,1,0101", "2,1,2,0201", "2,2,2,0201", "3,1,2,0202"}
            ' Each string is "person, month, branch, lotação". The array from Split fills the four
            ' format slots, and the 20240{1} and 2024-0{1} patterns only work for one-digit
            ' months.
            Sessao.Executa(String.Format("INSERT INTO FICHAFINANC_HEADER (fihCodEmpresa, fihCodPessoa, fihDataCompet, fihTipoFolha, fihTipoFolhaSecund, fihDtInicVigencia," &
                " fihDtFimVigencia, fihCaracFolha, fihNroFilial, fihCodLotacao, fihCodGRPS) VALUES ('001', {0}, 20240{1}, '1203', '1203', '2024-0{1}-01', LAST_DAY('2024-0{1}-01'), 0, {2}, '{3}', 7)", c.Split(","c)))
        Next
        ' person, month, rubric, reference value, money value
        For Each d In {"1,1,P01,5,1000", "1,1,P02,0,300", "1,1,E01,0,999", "1,2,P01,0,1100", "2,1,P01,0,2000", "2,1,H01,10,500", "2,2,P01,0,2100", "2,2,P02,0,101", "3,1,H01,7,0"}
            ' Each string is "person, month, rubric, reference value, money value", placed the
            ' same way.
            Sessao.Executa(String.Format("INSERT INTO FICHAFINANC_DETALHE (finCodPessoa, finDataCompet, finTipoFolha, finTipoFolhaSecund, finDtInicVigencia, finCaracFolha," &
                " finCodigoRubrica, finValorReferencia, finValorMonetario) VALUES ({0}, 20240{1}, '1203', '1203', '2024-0{1}-01', 0, '{2}', {3}, {4})", d.Split(","c)))
        Next
    End Sub

    ''' <summary>Picks a code in the pick list that button botao opens.</summary>
    Private Sub Escolhe(tela As f77GrafQLRealizado, botao As Short, codigo As String)
        VBLibrary.VB6Methods.ModalHandler = Sub(f)
                                                Dim p As CRPLst80.fPickList = f
                                                ' Fails the test if the code is not in the list.
                                                Assert.True(p.SelecionaCodigo(codigo))
                                                p.Confirma()
                                            End Sub
        tela.cmdPLst(botao).PerformClick()
        VBLibrary.VB6Methods.ModalHandler = Nothing
    End Sub

    ''' <summary>The screen opened from the menu on the seeded data, January and February 2024.</summary>
    Private Function AbreTela() As f77GrafQLRealizado
        ' Semeia has no Conecta of its own and runs after AbreMDI; item 9 then opens the screen.
        Dim mdi = Sessao.AbreMDI()
        Semeia()
        mdi.mnuIndicOpc(9).PerformClick()
        Dim tela = Sessao.Tela(Of f77GrafQLRealizado)(mdi)
        tela.txeDataInicial.Text = "01/01/2024"
        ' 29/02 is the last day of February 2024, a leap year, so the period covers two
        ' competências.
        tela.txeDataFinal.Text = "29/02/2024"
        Return tela
    End Function

    ''' <summary>The report's rows (after its header line), as printed with INDIC_RELATORIO_SAIDA.</summary>
    Private Function Imprime(tela As f77GrafQLRealizado, grupo As String, subgrupo As String) As String()
        ' The output variable is set before printing. Buttons 5 and 6 open the group and subgroup
        ' pick lists.
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", saida)
        Escolhe(tela, 5, grupo)
        Escolhe(tela, 6, subgrupo)
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Empty(Sessao.Mensagens)
        Dim relatorio = File.ReadAllLines(Path.Combine(saida, "raorcr.txt"))
        Assert.Contains("FORMULA" & vbTab & "TituloGrafico" & vbTab & "Orçamento de RH", relatorio)
        ' Rows start two lines after the first empty line.
        Return relatorio.SkipWhile(Function(l) l <> "").Skip(2).ToArray()
    End Function

    ''' <summary>
    ''' Company-wide budgets (branch 0, lotação '') are compared with the Folha totals traced in
    ''' Semeia.
    ''' </summary>
    <Fact>
    Public Sub Imprime_Empresa_OrcadoERealizadoPorCompetencia()
        Dim tela = AbreTela()
        Assert.Equal({"0" & vbTab & "XXXXXXXXXXXXXXXXX" & vbTab & "202401" & vbTab & "1" & vbTab & "1 - Folha" & vbTab & "3000.00" & vbTab & "3150.00",
                      "0" & vbTab & "XXXXXXXXXXXXXXXXX" & vbTab & "202402" & vbTab & "1" & vbTab & "1 - Folha" & vbTab & "3300.00" & vbTab & "3250.50"},
                     Imprime(tela, "20", "1"))
    End Sub

    ''' <summary>
    ''' Uses branch index 1, which the rows show as branch 2, and lotação 0201. Subgroup 3 is an R
    ''' grouping and sums reference values. January has person 2's H01 at 10 (its 500 money value is
    ''' not used) against a budget of 12. Person 3's 7 is in lotação 0202 and left out. February has
    ''' neither budget nor pay, so both values are 0.00.
    ''' </summary>
    <Fact>
    Public Sub Imprime_Lotacao_OrcamentoDaLotacao_ValorDeReferenciaNoGrupamentoR()
        Dim tela = AbreTela()
        tela.cbFilial.ListIndex = 1
        Escolhe(tela, 0, "0201")
        Assert.Equal({"2" & vbTab & "0201" & vbTab & "202401" & vbTab & "3" & vbTab & "3 - Horas Extras" & vbTab & "12.00" & vbTab & "10.00",
                      "2" & vbTab & "0201" & vbTab & "202402" & vbTab & "3" & vbTab & "3 - Horas Extras" & vbTab & "0.00" & vbTab & "0.00"},
                     Imprime(tela, "20", "3"))
    End Sub

    ''' <summary>
    ''' Seven prints are refused: no group; group but no subgroup; the impossible date 31/02/2024;
    ''' start after end; 01/01/2023 to 29/02/2024 (14 competências); then a 12-month period from
    ''' 01/03/2023 with optOpc(2) and no pick, and with optOpc(1) and branch index 1.
    ''' </summary>
    <Fact>
    Public Sub Imprime_Criticas()
        Dim tela = AbreTela()
        Dim imprime = Sub() tela.CRTBAR1.Clica("IMPRIME")
        imprime()
        Escolhe(tela, 5, "20")
        imprime()
        Escolhe(tela, 6, "2")
        tela.txeDataInicial.Text = "31/02/2024"
        imprime()
        tela.txeDataInicial.Text = "01/03/2024"
        imprime()
        tela.txeDataInicial.Text = "01/01/2023"
        imprime()
        tela.txeDataInicial.Text = "01/03/2023"
        tela.optOpc(2).Value = True
        imprime()
        tela.optOpc(1).Value = True
        tela.cbFilial.ListIndex = 1
        imprime()
        ' Shorthand for the library's message text by number.
        Dim m = Function(n As Integer) CR77Lib.oErr.CR_TextoMsg(n)
        Assert.Equal({m(24), m(24), m(535), m(283), "O intervalo de seleção de competências abrange um período superior a 12 competências!",
                      m(24), m(289)}, Sessao.Mensagens.ToArray())
    End Sub

End Class
