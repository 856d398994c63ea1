Imports System.IO
Imports Indic

''' <summary>Indicadores > Acidentes e Doenças Ocupacionais (f76EstatisticaAcidDoencaNew): the chart.</summary>
Public Class AcidenteDoencaTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Preview windows left open by a print are closed so that the next test starts with none.
        ' The list is copied first, since closing alters OpenForms.
        For Each f In System.Windows.Forms.Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        Sessao.FechaMDI()
    End Sub

    ''' <summary>
    ''' Person types D and E are listed (X is not). Person 1 (E, branch 1, lotação 0101) has an
    ''' accident in January and a disease in February; person 2 (D, branch 2, 0201) two accidents in
    ''' January, one with no days given; 3 is of type X; 1's accident of December is outside the
    ''' period. The screen is opened from the MDI's menu.
    ''' </summary>
    Private Function AbreTela() As f76EstatisticaAcidDoencaNew
        Sessao.Conecta()
        ' RGL_GRAF_AFASTAMENTO is emptied too, so the result and count checks see only this test's
        ' rows.
        For Each t In {"TIPO_PESSOA", "FILIAL", "MATRICULA_EXTERNA", "PESSOA_PESS", "PESSOA_FUNC", "HIST_ACID_DOENCA", "RGL_GRAF_AFASTAMENTO"}
            Sessao.Executa("DELETE FROM " & t)
        Next
        ' The last column is 0 only for X, the one type the list leaves out.
        Sessao.Executa("INSERT INTO TIPO_PESSOA VALUES ('D', 'Diretor', 1, 1), ('E', 'Empregado', 1, 1), ('X', 'Autônomo', 1, 0)")
        Sessao.Executa("INSERT INTO FILIAL VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Filial Sul', 0)")
        Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial) VALUES ('001', 1, 1), ('001', 2, 2), ('001', 3, 1)")
        Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (1, 'E'), (2, 'D'), (3, 'X')")
        Sessao.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao) VALUES (1, '0101'), (2, '0201'), (3, '0101')")
        ' Person 3 shares lotação 0101. If counted, January there would show 2 accidents and 9
        ' days instead of 1 and 5.
        Sessao.Executa("INSERT INTO HIST_ACID_DOENCA VALUES (1, '2024-01-10', 'A', 5), (1, '2024-02-03', 'D', 10), (1, '2023-12-31', 'A', 7)," &
                       " (2, '2024-01-25', 'A', 3), (2, '2024-01-31', 'A', NULL), (3, '2024-01-15', 'A', 4)")
        Dim mdi = Sessao.AbreMDI()
        mdi.mnuIndicOpc(17).PerformClick()
        Return Sessao.Tela(Of f76EstatisticaAcidDoencaNew)(mdi)
    End Function

    <Fact>
    Public Sub Imprime_ContaPorTipoESomaOsDiasDeCadaCompetenciaPorLotacao_EImprimeRaadgc()
        Dim saida = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "acid-" & Guid.NewGuid().ToString("N"))).FullName
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", saida)
        Dim tela = AbreTela()
        ' DateSerial rolls month 13 into January and day 0 back to the previous month's last day.
        ' So if today is in May, the range runs from 1 June a year back to 31 May; if today is in
        ' December, it runs from 1 January to 31 December of this year.
        Assert.Equal(Format(DateSerial(Year(Today) - 1, Month(Today) + 1, 1), "dd/MM/yyyy") & " " & Format(DateSerial(Year(Today), Month(Today) + 1, 0), "dd/MM/yyyy"),
                     tela.txeDataInicial.FormattedText & " " & tela.txeDataFinal.FormattedText)
        Assert.Equal({"D-Diretor", "E-Empregado"}, tela.lstTpPes.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        ' All listed person types are selected, which is D and E.
        tela.cmdSelTodos.PerformClick()
        tela.txeDataInicial.Text = "01/01/2024"
        tela.txeDataFinal.Text = "29/02/2024"
        tela.CRTBAR1.Clica("IMPRIME")

        ' 0101 gets 1 accident with 5 days in January and 1 disease with 10 days in February; the
        ' 31 Dec accident is before the period. Branch 2 gets 2 accidents in January, but the
        ' NULL-days one adds nothing, leaving 3.00.
        Assert.Empty(Sessao.Mensagens)
        ' filial/lotação/série/competência=valor, zero rows included: 2 lotações x 3 series x 2 months.
        Assert.Equal("1/0101/A/202401=1.00,1/0101/A/202402=0.00,1/0101/D/202401=0.00,1/0101/D/202402=1.00,1/0101/P/202401=5.00,1/0101/P/202402=10.00," &
                     "2/0201/A/202401=2.00,2/0201/A/202402=0.00,2/0201/D/202401=0.00,2/0201/D/202402=0.00,2/0201/P/202401=3.00,2/0201/P/202402=0.00",
                     CStr(Sessao.Valor("SELECT GROUP_CONCAT(CONCAT_WS('/', NroFilial, CodLotacao, TipoAfastamento, Competencia), '=', Valor" &
                                       " ORDER BY NroFilial, TipoAfastamento, Competencia) FROM RGL_GRAF_AFASTAMENTO WHERE CodRelatorio = 'GRFACDOE'")))
        Dim relatorio = File.ReadAllLines(Path.Combine(saida, "raadgc.txt"))
        For Each linha In {"TITULO" & vbTab & "Acidentes e Doenças Ocupacionais", "FORMULA" & vbTab & "Periodo" & vbTab & "01/01/2024 a 29/02/2024",
                           "FORMULA" & vbTab & "TipoPessoa" & vbTab & "D,E", "LINHAS" & vbTab & "12",
                           "3" & vbTab & "2" & vbTab & "0201" & vbTab & "202401" & vbTab & "A" & vbTab & "Acidentes de Trabalho" & vbTab & "2.00" & vbTab & "1",
                           "3" & vbTab & "1" & vbTab & "0101" & vbTab & "202402" & vbTab & "P" & vbTab & "Dias Perdidos" & vbTab & "10.00" & vbTab & "2"}
            Assert.Contains(linha, relatorio)
        Next
        ' The print also leaves an audit row, checked as the newest one.
        Assert.Equal("Gráficos Acidentes e Doenças Ocupacionais", CStr(Sessao.Valor("SELECT audTexto FROM SIS_AUDITORIA ORDER BY audId DESC LIMIT 1")))
    End Sub

    <Fact>
    Public Sub Imprime_Criticas()
        Dim tela = AbreTela()
        Dim esperadas As New List(Of String)
        ' Critica prints and then compares the whole list of messages so far. Each print must
        ' therefore add exactly one message, in order.
        Dim Critica = Sub(texto As String)
                          tela.CRTBAR1.Clica("IMPRIME")
                          esperadas.Add(texto)
                          Assert.Equal(esperadas, Sessao.Mensagens)
                      End Sub
        Critica(CR77Lib.oErr.CR_TextoMsg(264))
        tela.lstTpPes.Selected(1) = True
        tela.txeDataInicial.Text = "31/02/2024"
        Critica(CR77Lib.oErr.CR_TextoMsg(535))
        tela.txeDataInicial.Text = "01/04/2024"
        tela.txeDataFinal.Text = "31/03/2024"
        Critica(CR77Lib.oErr.CR_TextoMsg(283))
        ' 01/03/2023 to 31/03/2024 spans 13 competences; the next start, 01/04/2023, gives exactly
        ' 12.
        tela.txeDataInicial.Text = "01/03/2023"
        Critica("O intervalo de seleção de competências abrange um período superior a 12 competências!")
        tela.txeDataInicial.Text = "01/04/2023"
        tela.optOpc(2).Value = True
        Critica("Informe a seleção específica!")
        tela.optOpc(0).Value = True
        tela.txeDataFinal.Text = "30/11/2023"
        Critica(CR77Lib.oErr.CR_TextoMsg(289))
        ' No failed print wrote rows, and AbreTela had emptied the table.
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RGL_GRAF_AFASTAMENTO")))
    End Sub

End Class
