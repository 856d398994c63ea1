Imports System.IO
Imports System.Windows.Forms
Imports Indic

''' <summary>Indicadores > HeadCount x TurnOver (f77HeadcountNv): headcount and turnover per competência.</summary>
Public Class HeadcountTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance writes rahdgc.txt into its own GUID-named folder.
    ''' </summary>
    Private ReadOnly mSaida As String = Path.Combine(Path.GetTempPath(), "head-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(mSaida)
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", mSaida)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list is snapshotted with ToList because closing a form removes it from
        ' Application.OpenForms.
        For Each f In Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Sessao.FechaMDI()
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        Directory.Delete(mSaida, True)
    End Sub

    ''' <summary>
    ''' Type E people 1-5 (person, branch, type, lotação, admission, dismissal, candidate): 3 leaves
    ''' in January, 4 comes in January, 5 comes in February and leaves on 31 March. 6 is of type X,
    ''' 7 left before the period, 8 comes after it, 9 is a candidate.
    ''' </summary>
    Private Function AbreTela() As f77HeadcountNv
        Sessao.Conecta()
        ' RGL_GRAF_HEADCOUNT is emptied so that Linhas sees only the rows written by this test's
        ' runs.
        Sessao.Limpa("TIPO_PESSOA", "FILIAL", "LOTACAO", "MATRICULA_EXTERNA", "PESSOA_PESS", "PESSOA_FUNC", "PESSOA_FIS_FUNC", "RGL_GRAF_HEADCOUNT")
        Sessao.Executa("INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppTipoFisJur, tppPesFisCadastro) VALUES ('E', 'Empregado', 1, 1), ('X', 'Autônomo', 1, 1)")
        Sessao.Executa("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Sul', 0)")
        Sessao.Executa("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('001', 'ADM', 'Administração', 0)")
        ' Each string holds person, branch, type, lotação, admission, dismissal and candidate
        ' flag. The values are spliced into the SQL as written and must not contain commas.
        For Each p In {"1,1,'E','ADM','2020-01-01',NULL,0", "2,2,'E','ADM','2020-01-01',NULL,0", "3,1,'E','ADM','2020-01-01','2025-01-20',0",
                       "4,1,'E','VEN','2025-01-10',NULL,0", "5,1,'E','ADM','2025-02-03','2025-03-31',0", "6,1,'X','ADM','2020-01-01',NULL,0",
                       "7,1,'E','ADM','2020-01-01','2024-12-31',0", "8,1,'E','ADM','2025-04-01',NULL,0", "9,1,'E','ADM','2020-01-01',NULL,1"}
            Dim v = p.Split(","c)
            Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial, mteCandidato) VALUES ('001'," & v(0) & "," & v(1) & "," & v(6) & ")")
            Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (" & v(0) & "," & v(2) & ")")
            Sessao.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuDtInicioContrato) VALUES (" & v(0) & "," & v(3) & "," & v(4) & ")")
            Sessao.Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffDtRescisao) VALUES (" & v(0) & "," & v(5) & ")")
        Next
        Dim mdi = Sessao.AbreMDI()
        mdi.mnuIndicOpc(8).PerformClick()
        Dim tela = Sessao.Tela(Of f77HeadcountNv)(mdi)
        ' Dates are set through FormattedText; 01/01 to 31/03/2025 gives three competências.
        tela.txeDataInicial.FormattedText = "01/01/2025"
        tela.txeDataFinal.FormattedText = "31/03/2025"
        Return tela
    End Function

    ''' <summary>The rows saved, "competência:headcount:admissions:dismissals:turnover", in order.</summary>
    Private Function Linhas() As String
        ' GROUP_CONCAT gives a null result on an empty table; the & "" turns it into "", which
        ' Imprime_Criticas compares against.
        Return Sessao.Valor("SELECT GROUP_CONCAT(Competencia, ':', Headcount, ':', Admitidos, ':', Demitidos, ':', Turnover" &
                            " ORDER BY Competencia SEPARATOR ' ') FROM RGL_GRAF_HEADCOUNT") & ""
    End Function

    <Fact>
    Public Sub Imprime_HeadcountETurnoverPorCompetencia_DaEmpresaEDeUmaLotacao()
        Dim tela = AbreTela()
        Assert.Equal({"E-Empregado", "X-Autônomo"}, tela.lstTpPes.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        ' Ticking only E leaves out 6; 7 left before the period, 8 comes after it and 9 is a
        ' candidate, so none of them is counted.
        tela.lstTpPes.Selected(0) = True
        tela.CRTBAR1.Clica("IMPRIME")

        Assert.Empty(Sessao.Mensagens)
        ' Trace: January has 1, 2 and 4 (3 left on 20/01), so 3, with one admission and one
        ' dismissal. February adds 5, giving 4, 1, 0. In March 5 leaves on 31/03, giving 3, 0, 1.
        ' Turnover matches (admissions+dismissals)/2/headcount×100: 1/3 = 33.33, 0.5/4 = 12.50,
        ' 0.5/3 = 16.67.
        Assert.Equal("202501:3:1:1:33.33 202502:4:1:0:12.50 202503:3:0:1:16.67", Linhas())
        Dim relatorio = File.ReadAllLines(Path.Combine(mSaida, "rahdgc.txt"))
        For Each linha In {"FORMULA" & vbTab & "Periodo" & vbTab & "01/01/2025 a 31/03/2025", "FORMULA" & vbTab & "TipoPessoa" & vbTab & "E", "LINHAS" & vbTab & "3",
                           "202502" & vbTab & "4" & vbTab & "1" & vbTab & "0" & vbTab & "12.50"}
            Assert.Contains(linha, relatorio)
        Next

        ' Branch 1, lotação ADM: people 1, 3 and 5.
        VBLibrary.VB6Methods.ModalHandler = Sub(f)
                                                Dim p As CRPLst80.fPickList = f
                                                ' Here the return value of SelecionaCodigo is not
                                                ' asserted, unlike in FinanceiroTests.
                                                p.SelecionaCodigo("ADM")
                                                p.Confirma()
                                            End Sub
        tela.cmdPLst(0).PerformClick()
        VBLibrary.VB6Methods.ModalHandler = Nothing
        ' Picking a lotação is expected to switch the option to optOpc(2).
        Assert.True(tela.optOpc(2).Value)
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Empty(Sessao.Mensagens)
        ' Only this run's rows remain. January has person 1 after 3 leaves: 1, 0, 1, so 0.5/1 =
        ' 50.00. February adds 5: 2, 1, 0, so 25.00. March loses 5: 1, 0, 1, so 50.00.
        Assert.Equal("202501:1:0:1:50.00 202502:2:1:0:25.00 202503:1:0:1:50.00", Linhas())
    End Sub

    <Fact>
    Public Sub Imprime_Criticas()
        Dim tela = AbreTela()
        Dim imprime = Sub(ini As String, fim As String)
                          tela.txeDataInicial.FormattedText = ini
                          tela.txeDataFinal.FormattedText = fim
                          tela.CRTBAR1.Clica("IMPRIME")
                      End Sub
        ' Trace: an empty start gives 535; 01/03 to 28/02 gives 283; 01/01/2024 to 31/01/2025
        ' spans 13 competências. optOpc(2) without a lotação gives 24. The last run spans 12
        ' competências and is refused with 264, since no person type is ticked in this test.
        imprime("", "31/01/2025")
        imprime("01/03/2025", "28/02/2025")
        imprime("01/01/2024", "31/01/2025")
        tela.optOpc(2).Value = True
        imprime("01/02/2024", "31/01/2025")
        tela.optOpc(0).Value = True
        imprime("01/02/2024", "31/01/2025")
        Assert.Equal({CR77Lib.oErr.CR_TextoMsg(535), CR77Lib.oErr.CR_TextoMsg(283),
                      "O intervalo de seleção de competências abrange um período superior a 12 competências!",
                      CR77Lib.oErr.CR_TextoMsg(24), CR77Lib.oErr.CR_TextoMsg(264)}, Sessao.Mensagens.ToArray())
        ' No refused run may leave rows in RGL_GRAF_HEADCOUNT.
        Assert.Equal("", Linhas())
    End Sub

End Class
