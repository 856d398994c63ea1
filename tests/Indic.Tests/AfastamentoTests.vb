Imports System.IO
Imports Indic

''' <summary>Indicadores > Afastamentos (f76GrafAfastamento): the leave chart.</summary>
Public Class AfastamentoTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' GpsEspecifica leaves ModalHandler set and never clears it. Because the field is shared,
        ' it is cleared here before the next test.
        VBLibrary.VB6Methods.ModalHandler = Nothing
        For Each f In System.Windows.Forms.Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        Sessao.FechaMDI()
    End Sub

    ''' <summary>
    ''' Person types D and E are listed (X is not: PesFisCadastro 0), leave types 01 and 02 (60 is
    ''' not: from "50" on). People 1 (E, branch 1, GPS 1) and 2 (D, branch 2, GPS 2) count; 3 is of
    ''' type X, 4 was dismissed in the period, 5 came back before it. The screen is opened from the
    ''' MDI's menu.
    ''' </summary>
    Private Function AbreTela() As f76GrafAfastamento
        Sessao.Conecta()
        ' Every table the seed fills, and the result table, is emptied first so that earlier rows
        ' cannot change the sums.
        For Each t In {"TIPO_PESSOA", "TIPO_AFASTAMENTO", "FILIAL", "GPRS", "MATRICULA_EXTERNA", "PESSOA_PESS", "PESSOA_FUNC", "PESSOA_FIS_FUNC", "HIST_AFASTAMENTO", "RGL_GRAF_AFASTAMENTO"}
            Sessao.Executa("DELETE FROM " & t)
        Next
        Sessao.Executa("INSERT INTO TIPO_PESSOA VALUES ('D', 'Diretor', 1, 1), ('E', 'Empregado', 1, 1), ('X', 'Autônomo', 1, 0)")
        Sessao.Executa("INSERT INTO TIPO_AFASTAMENTO VALUES ('01', 'Doença'), ('02', 'Acidente'), ('60', 'Outros')")
        Sessao.Executa("INSERT INTO FILIAL VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Filial Sul', 0)")
        Sessao.Executa("INSERT INTO GPRS VALUES ('001', 1, 'Zeta', 0), ('001', 2, 'Alfa', 0)")
        Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial) VALUES ('001', 1, 1), ('001', 2, 2), ('001', 3, 1), ('001', 4, 1), ('001', 5, 1)")
        Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (1, 'E'), (2, 'D'), (3, 'X'), (4, 'E'), (5, 'E')")
        Sessao.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuCodGRPS) VALUES (1, '0101', 1), (2, '0201', 2), (3, '0101', 1), (4, '0101', 1), (5, '0101', 1)")
        ' Person 2's dismissal falls after the period and does not exclude them; person 4's, on 15
        ' Feb, falls inside it.
        Sessao.Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffDtRescisao) VALUES (1, NULL), (2, '2024-06-30'), (3, NULL), (4, '2024-02-15'), (5, NULL)")
        ' Person 1's type 01 leave from 20 Jan to 10 Feb gives 12 days in January and 10 in
        ' February. The open type 02 leave from 30 Mar gives 2 days by the 31 Mar period end.
        ' Person 2 gets 1 to 5 Jan plus 10 to 11 Jan, which is 7.
        Sessao.Executa("INSERT INTO HIST_AFASTAMENTO VALUES (1, '01', '2024-01-20', '2024-02-10'), (1, '02', '2024-03-30', NULL)," &
                       " (2, '01', '2023-12-15', '2024-01-05'), (2, '01', '2024-01-10', '2024-01-11'), (3, '01', '2024-01-02', NULL)," &
                       " (4, '01', '2024-01-02', NULL), (5, '01', '2023-11-01', '2023-12-20')")
        Dim mdi = Sessao.AbreMDI()
        mdi.mnuIndicOpc(2).PerformClick()
        Return Sessao.Tela(Of f76GrafAfastamento)(mdi)
    End Function

    ''' <summary>Rows with a value: filial/lotação/GPS/person/type/competência=value.</summary>
    Private Function Gravado() As String
        ' GROUP_CONCAT is formatted by the database, so decimals use a dot whatever the program's
        ' culture.
        Return CStr(Sessao.Valor("SELECT GROUP_CONCAT(CONCAT_WS('/', NroFilial, CodLotacao, CodGPS, CodPessoa, TipoAfastamento, Competencia), '=', Valor" &
                                 " ORDER BY CodPessoa, TipoAfastamento, Competencia) FROM RGL_GRAF_AFASTAMENTO WHERE Valor <> 0"))
    End Function

    <Fact>
    Public Sub Imprime_SomaOsDiasDeCadaCompetenciaPorPessoaETipo_EImprimeRaafgr()
        Dim saida = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "afast-" & Guid.NewGuid().ToString("N"))).FullName
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", saida)
        Dim tela = AbreTela()
        ' The defaults are the first day of the month after this one, a year back, and the last
        ' day of this month.
        Assert.Equal(Format(DateSerial(Year(Today) - 1, Month(Today) + 1, 1), "dd/MM/yyyy"), tela.txeDataInicial.FormattedText)
        Assert.Equal(Format(DateSerial(Year(Today), Month(Today) + 1, 0), "dd/MM/yyyy"), tela.txeDataFinal.FormattedText)
        Assert.Equal({"D-Diretor", "E-Empregado"}, tela.lstTpPes.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        Assert.Equal({"01-Doença", "02-Acidente"}, tela.lstTpAfast.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        tela.cmdSelTodos.PerformClick()
        tela.cmdSelTpAfTodos.PerformClick()
        tela.txeDataInicial.Text = "01/01/2024"
        tela.txeDataFinal.Text = "31/03/2024"
        tela.opAvaliacao(0).Value = True
        tela.opGeracao(0).Value = True
        tela.CRTBAR1.Clica("IMPRIME")

        Assert.Empty(Sessao.Mensagens)
        ' Person 1: 20-31 Jan, 1-10 Feb, type 02 from 30 Mar with no return; person 2: 1-5 and 10-11 Jan.
        Assert.Equal("1/0101/0/1/01/202401=12.00,1/0101/0/1/01/202402=10.00,1/0101/0/1/02/202403=2.00,2/0201/0/2/01/202401=7.00", Gravado())
        ' This count has no Valor filter. It finds 12 rows for these options, 8 of them zero,
        ' against the 4 that Gravado lists.
        Assert.Equal(12L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RGL_GRAF_AFASTAMENTO WHERE TipoRelatorio = 1 AND TipoQuebraRelatorio = 3 AND TipoQuebraLotacao = 1")))
        Dim relatorio = File.ReadAllLines(Path.Combine(saida, "raafgr.txt"))
        For Each linha In {"TITULO" & vbTab & "Afastamentos - Total de Dias de Afastamento", "FORMULA" & vbTab & "Periodo" & vbTab & "01/01/2024 a 31/03/2024",
                           "FORMULA" & vbTab & "TipoPessoa" & vbTab & "D,E", "FORMULA" & vbTab & "TipoAfastamento" & vbTab & "01,02", "LINHAS" & vbTab & "12"}
            Assert.Contains(linha, relatorio)
        Next
        ' Person 2's 7 days of January appear in the report as well.
        Assert.Contains(relatorio, Function(l) l.EndsWith(vbTab & "2" & vbTab & "01" & vbTab & "Doença" & vbTab & "202401" & vbTab & "7.00" & vbTab & "2"))
        Assert.Equal("Gráficos Afastamentos", CStr(Sessao.Valor("SELECT audTexto FROM SIS_AUDITORIA ORDER BY audId DESC LIMIT 1")))
    End Sub

    ''' <summary>
    ''' The GPS pick list after the lotação one: listed by name, it must not keep the lotação's
    ''' order. The GPS picked becomes the specific selection.
    ''' </summary>
    <Fact>
    Public Sub GpsEspecifica_PorNomeDepoisDaLotacao_SoAPessoaDaquelaGps()
        Dim tela = AbreTela()
        ' Only type E and leave type 01 are picked, which leaves out person 2 (D) and person 1's
        ' type 02 leave.
        tela.lstTpPes.Selected(1) = True
        tela.lstTpAfast.Selected(0) = True
        tela.txeDataInicial.Text = "01/01/2024"
        tela.txeDataFinal.Text = "31/03/2024"
        ' The lotação list is opened and cancelled first, setting up the order of lists the
        ' summary describes.
        VBLibrary.VB6Methods.ModalHandler = Sub(f) DirectCast(f, CRPLst80.fPickList).Cancela()
        tela.cmdPLst(1).PerformClick()
        tela.opCriQbr(1).Value = True
        VBLibrary.VB6Methods.ModalHandler = Sub(f)
                                                Dim p As CRPLst80.fPickList = f
                                                ' Sorted by name, Alfa (code 2) comes before Zeta
                                                ' (code 1). Code 1 is then picked by its code after
                                                ' the reordering, and the name shown afterwards must
                                                ' be Zeta.
                                                p.Ordena(True)
                                                Assert.Equal("Alfa", p.Descricao(0))
                                                p.SelecionaCodigo("1") : p.Confirma()
                                            End Sub
        tela.cmdPLst(1).PerformClick()
        ' Confirming a code in the pick list switches the selection option to specific.
        Assert.True(tela.optOpc(2).Value)
        tela.opAvaliacao(1).Value = True
        tela.CRTBAR1.Clica("IMPRIME")

        Assert.Empty(Sessao.Mensagens)
        Assert.Equal("Zeta", tela.txNomeSelEspecifica.Text)
        ' With opAvaliacao(1), person 1's single leave from 20 Jan to 10 Feb gives 1.00 in each
        ' month it touches, instead of 12 and 10 days. Persons 3, 4 and 5 share GPS 1 but are
        ' still left out.
        Assert.Equal("1/xxxxxxxxxxxxxxxxx/1/1/01/202401=1.00,1/xxxxxxxxxxxxxxxxx/1/1/01/202402=1.00", Gravado())
    End Sub

    <Fact>
    Public Sub Imprime_Criticas()
        Dim tela = AbreTela()
        Dim esperadas As New List(Of String)
        ' Each print must add exactly one message, because the whole list so far is compared after
        ' each one.
        Dim Critica = Sub(texto As String)
                          tela.CRTBAR1.Clica("IMPRIME")
                          esperadas.Add(texto)
                          Assert.Equal(esperadas, Sessao.Mensagens)
                      End Sub
        Critica(CR77Lib.oErr.CR_TextoMsg(264))
        tela.lstTpPes.Selected(0) = True
        Critica("Nenhum Tipo de Afastamente foi selecionado!")
        tela.lstTpAfast.Selected(1) = True
        tela.txeDataInicial.Text = "31/02/2024"
        Critica(CR77Lib.oErr.CR_TextoMsg(535))
        tela.txeDataInicial.Text = "01/04/2024"
        tela.txeDataFinal.Text = "31/03/2024"
        Critica(CR77Lib.oErr.CR_TextoMsg(283))
        ' 01/03/2023 to 31/03/2024 spans 13 competences; moving the start to 01/04/2023 gives
        ' exactly 12.
        tela.txeDataInicial.Text = "01/03/2023"
        Critica("O intervalo de seleção de competências abrange um período superior a 12 competências!")
        tela.txeDataInicial.Text = "01/04/2023"
        tela.optOpc(2).Value = True
        Critica("Informe a seleção específica!")
        tela.optOpc(0).Value = True
        ' The steps after a valid range fix one fault each. The specific selection, then
        ' opEstrLot(1), then restoring opEstrLot(0) bring m(449) and finally m(289).
        tela.opEstrLot(1).Value = True
        Critica(CR77Lib.oErr.CR_TextoMsg(449))
        tela.opEstrLot(0).Value = True
        Critica(CR77Lib.oErr.CR_TextoMsg(289))
        ' None of the failed prints wrote rows into the table AbreTela emptied.
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RGL_GRAF_AFASTAMENTO")))
    End Sub

End Class
