Imports Indic

''' <summary>Indicadores > Desligamentos/Rescisões (f77GrafRescisao): chart rows GRFARESC and their report.</summary>
Public Class RescisaoTests
    Implements IDisposable

    ''' <summary>
    ''' Only the printing test points INDIC_RELATORIO_SAIDA here, so Dispose deletes the folder only
    ''' if it exists.
    ''' </summary>
    Private ReadOnly mSaida As String = IO.Path.Combine(IO.Path.GetTempPath(), "indic-resc-" & Guid.NewGuid().ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In System.Windows.Forms.Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Sessao.FechaMDI()
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        If IO.Directory.Exists(mSaida) Then IO.Directory.Delete(mSaida, True)
    End Sub

    ''' <summary>
    ''' Seven dismissals of company 001 (person: type, date, reason, cause): 1 01 Jan 01/10, 2 01 Jan 02/11,
    ''' 3 01 Feb 01/null, 4 01 Feb blank/10, 5 01 Feb 03/11, 6 type 02 in Feb, 7 in March. Opens the screen
    ''' from the menu with type 01 and the period Jan-Feb 2024.
    ''' </summary>
    Private Function AbreTela() As f77GrafRescisao
        Dim mdi = Sessao.AbreMDI()
        ' The output table is not cleared here. Linhas filters by this station instead.
        For Each t In {"TIPO_PESSOA", "FILIAL", "MOTVOSAI", "CAUSARES", "MATRICULA_EXTERNA", "PESSOA_PESS", "PESSOA_FUNC", "PESSOA_FIS_FUNC"}
            Sessao.Executa("DELETE FROM " & t)
        Next
        Sessao.Executa("INSERT INTO TIPO_PESSOA VALUES ('01', 'Empregado', 1, 1), ('02', 'Estagiário', 1, 1), ('03', 'Autônomo', 1, 0)")
        Sessao.Executa("INSERT INTO FILIAL VALUES ('001', 1, 'Matriz', 0)")
        Sessao.Executa("INSERT INTO MOTVOSAI VALUES ('01', 'Pedido de demissão'), ('02', 'Dispensa'), ('03', 'Fim de contrato')")
        Sessao.Executa("INSERT INTO CAUSARES VALUES ('10', 'Pelo empregado'), ('11', 'Pelo empregador')")
        ' Each string is person, type, date, reason and cause, written as SQL literals.
        ' "3,'01','2024-02-05','01',NULL" splits into five parts, and the last three rejoin as
        ' "3,'2024-02-05','01',NULL". Values must therefore contain no comma.
        For Each p In {"1,'01','2024-01-10','01','10'", "2,'01','2024-01-20','02','11'", "3,'01','2024-02-05','01',NULL",
                       "4,'01','2024-02-15','','10'", "5,'01','2024-02-20','03','11'", "6,'02','2024-02-21','01','10'", "7,'01','2024-03-01','01','10'"}
            Dim v = p.Split(","c)
            Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial) VALUES ('001', " & v(0) & ", 1)")
            Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (" & v(0) & ", " & v(1) & ")")
            ' Everyone starts on GPS 1. The GPS test moves persons 1 and 2 to GPS 2.
            Sessao.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuCodGRPS) VALUES (" & v(0) & ", '0101', 1)")
            Sessao.Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffDtRescisao, pffCodMotivoSaida, pffCausaResc) VALUES (" & v(0) & "," & String.Join(",", v.Skip(2)) & ")")
        Next
        mdi.mnuIndicOpc(14).PerformClick()
        Dim tela = Sessao.Tela(Of f77GrafRescisao)(mdi)
        ' The period covers two competências, 202401 and 202402.
        tela.lstTpPes.Selected(0) = True
        tela.txeDataInicial.Text = "01/01/2024"
        tela.txeDataFinal.Text = "29/02/2024"
        Return tela
    End Function

    ''' <summary>This station's counted rows as person:code:competência, and its number of rows.</summary>
    Private Function Linhas() As String
        ' w limits both queries to this station's GRFARESC rows. Linhas gives the counted rows
        ' (Valor = 1), then " / ", then the total. When no row exists, GROUP_CONCAT yields
        ' nothing, which gives " / 0".
        Dim w = " FROM RGL_GRAF_AFASTAMENTO WHERE CodRelatorio = 'GRFARESC' AND NroEstacao = " & CR77LibLogin.HSIS.NroEstacao
        Return Sessao.Valor("SELECT GROUP_CONCAT(CodPessoa, ':', TipoAfastamento, ':', Competencia ORDER BY CodPessoa, Competencia)" & w & " AND Valor = 1") &
               " / " & Sessao.Valor("SELECT COUNT(*)" & w)
    End Function

    <Fact>
    Public Sub Imprime_PorMotivoEPorCausa_GravaZerosEUmPorDesligadoEImprime()
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", mSaida)
        Dim tela = AbreTela()
        ' By reason 01 and 02, accumulated: zeros for 4 people x 2 reasons x 2 months, person 4 under XX.
        tela.opAvaliacao(0).Value = True
        tela.lstMotDeslig.Selected(0) = True
        tela.lstMotDeslig.Selected(1) = True
        ' opGeracao(0) accumulates; opGeracao(1), used below, is per competência.
        tela.opGeracao(0).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        ' The zero grid is 4 people × 2 reasons × 2 months = 16. Three of those slots hold a 1
        ' instead: person 1 reason 01 in January, person 2 reason 02 in January, person 3 reason
        ' 01 in February. Person 4's blank reason adds an XX row, making 17. Person 5 has reason
        ' 03, which is not ticked.
        Assert.Equal("1:01:202401,2:02:202401,3:01:202402,4:XX:202402 / 17", Linhas())
        Dim r = IO.File.ReadAllText(IO.Path.Combine(mSaida, "rsrsgr.txt"))
        Assert.Contains("LINHAS" & vbTab & "17", r)
        Assert.Contains("FORMULA" & vbTab & "TpAvaliacao" & vbTab & "1", r)
        Assert.Contains("FORMULA" & vbTab & "TituloGrafico" & vbTab & "Total de Colaboradores Desligados" & vbLf, r)
        ' A counted row prints as person, code, code with description, competência and 1.00.
        Assert.Contains(vbTab & "4" & vbTab & "XX" & vbTab & "XX-Sem Motivo" & vbTab & "202402" & vbTab & "1.00", r)
        ' By cause 10, per competência: the null cause of person 3 under XX, cause 11 left out.
        tela.opAvaliacao(1).Value = True
        tela.lstCauResc.Selected(0) = True
        tela.opGeracao(1).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        ' Persons 2 and 5 have cause 11 and are left out. Person 6 is type 02 and person 7 falls
        ' in March. The 7 rows show this print replaced the previous one.
        Assert.Equal("1:10:202401,3:XX:202402,4:10:202402 / 7", Linhas())
        r = IO.File.ReadAllText(IO.Path.Combine(mSaida, "rsrsgc.txt"))
        Assert.Contains("LINHAS" & vbTab & "7", r)
        Assert.Contains("FORMULA" & vbTab & "TpAvaliacao" & vbTab & "2", r)
        Assert.Contains("FORMULA" & vbTab & "TituloGrafico" & vbTab & "Total de Colaboradores Desligados por Competência", r)
        Assert.Empty(Sessao.Mensagens)
    End Sub

    <Fact>
    Public Sub Imprime_GpsEspecifica_EscolhidaPorDescricaoDepoisDaListaDeLotacoes()
        Dim tela = AbreTela()
        ' The GPS table is seeded after the screen is open, and the pick list reads it when the
        ' button is clicked.
        Sessao.Executa("DELETE FROM GPRS")
        Sessao.Executa("INSERT INTO GPRS VALUES ('001', 1, 'GPS Um', 0), ('001', 2, 'GPS Dois', NULL)")
        Sessao.Executa("UPDATE PESSOA_FUNC SET pfuCodGRPS = 2 WHERE pfuCodPessoa IN (1, 2)")
        ' The first click, under the default criterion, is answered by cancelling. opCriQbr(1)
        ' then makes the same button open the list where code 2 is picked after sorting with
        ' Ordena(True).
        VBLibrary.VB6Methods.ModalHandler = Sub(f) DirectCast(f, CRPLst80.fPickList).Cancela()
        tela.cmdPLst(1).PerformClick()
        tela.opCriQbr(1).Value = True
        VBLibrary.VB6Methods.ModalHandler = Sub(f)
                                                Dim p As CRPLst80.fPickList = f
                                                p.Ordena(True)
                                                p.SelecionaCodigo("2")
                                                p.Confirma()
                                            End Sub
        tela.cmdPLst(1).PerformClick()
        VBLibrary.VB6Methods.ModalHandler = Nothing
        tela.lstCauResc.Selected(0) = True
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Empty(Sessao.Mensagens)
        ' Persons 1 and 2 are on GPS 2, but person 2 has cause 11. Only person 1 counts, and 2
        ' rows are written in all.
        Assert.Equal("1:10:202401 / 2", Linhas())
    End Sub

    <Fact>
    Public Sub Imprime_Criticas()
        Dim tela = AbreTela()
        ' The messages come in the order asserted below. No type gives 264. Reason or cause
        ' evaluation with nothing ticked gives its own text. An empty start gives 535, and a start
        ' after the end gives 283.
        tela.lstTpPes.Selected(0) = False
        tela.CRTBAR1.Clica("IMPRIME")
        tela.lstTpPes.Selected(0) = True
        tela.opAvaliacao(0).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        tela.opAvaliacao(1).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        tela.lstCauResc.Selected(0) = True
        tela.txeDataInicial.Text = ""
        tela.CRTBAR1.Clica("IMPRIME")
        tela.txeDataInicial.Text = "01/03/2024"
        tela.CRTBAR1.Clica("IMPRIME")
        ' 01/2023 to 02/2024 spans 14 competências, more than the 12 allowed.
        tela.txeDataInicial.Text = "01/01/2023"
        tela.CRTBAR1.Clica("IMPRIME")
        tela.txeDataInicial.Text = "01/01/2024"
        ' optOpc(2) with nothing picked, and then opEstrLot(1) with no sub-division, give the next
        ' two messages.
        tela.optOpc(2).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        tela.optOpc(0).Value = True
        tela.opEstrLot(1).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        tela.opEstrLot(0).Value = True
        tela.txeDataFinal.Text = "31/12/2024"
        ' No type-01 dismissal falls between April and December, so this print gives message 289.
        tela.txeDataInicial.Text = "01/04/2024"
        tela.CRTBAR1.Clica("IMPRIME")
        ' January holds reasons 01 and 02 only: the first pass finds no row for reason 03.
        tela.txeDataInicial.Text = "01/01/2024"
        tela.txeDataFinal.Text = "31/01/2024"
        tela.opAvaliacao(0).Value = True
        tela.lstMotDeslig.Selected(2) = True
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Equal({CR77Lib.oErr.CR_TextoMsg(264), "Nenhum Motivo de Desligamento foi selecionado!",
                      "Nenhum Tipo de Causa de Rescisao foi selecionado!", CR77Lib.oErr.CR_TextoMsg(535), CR77Lib.oErr.CR_TextoMsg(283),
                      "O intervalo de seleção de competências abrange um período superior a 12 competências!",
                      "Informe a seleção específica!", CR77Lib.oErr.CR_TextoMsg(449), CR77Lib.oErr.CR_TextoMsg(289),
                      CR77Lib.oErr.CR_TextoMsg(289)}, Sessao.Mensagens.ToArray())
        ' None of the refused prints left rows for this station.
        Assert.Equal(" / 0", Linhas())
    End Sub

End Class
