Imports System.IO
Imports System.Windows.Forms
Imports Indic

''' <summary>Indicadores > Perfil Escolaridade (f77EstatisticasEscolaridade): employees per education level.</summary>
Public Class EscolaridadeTests
    Implements IDisposable

    ''' <summary>
    ''' The fresh GUID-named folder keeps raesco.txt from one test apart from every other test's
    ''' output.
    ''' </summary>
    Private ReadOnly mSaida As String = Path.Combine(Path.GetTempPath(), "escol-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(mSaida)
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", mSaida)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list is snapshotted with ToList because closing a form removes it from
        ' Application.OpenForms during the loop.
        For Each f In Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Sessao.FechaMDI()
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        Directory.Delete(mSaida, True)
    End Sub

    ''' <summary>
    ''' Three levels in two branches. People 1-6 are employees in service on 30/06/2024 (6 has no
    ''' level); 7 is of type X, 8 was dismissed before that date, 9 admitted after it.
    ''' </summary>
    Private Function AbreTela() As f77EstatisticasEscolaridade
        Sessao.Conecta()
        ' RGL_GRAF_AFASTAMENTO is cleared too, because the counts are read back from it and the
        ' last test expects it to stay empty.
        Sessao.Limpa("TIPO_PESSOA", "GRAUINST", "FILIAL", "MATRICULA_EXTERNA", "PESSOA_PESS", "PESSOA_FUNC", "PESSOA_FIS_FUNC", "PESSOA_FISICA", "RGL_GRAF_AFASTAMENTO")
        Sessao.Executa("INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppTipoFisJur, tppPesFisCadastro) VALUES ('E', 'Empregado', 1, 1), ('X', 'Autônomo', 1, 1)")
        Sessao.Executa("INSERT INTO GRAUINST (cadCodDetAssunto, cadDenominacao) VALUES ('05', 'Ensino Médio'), ('07', 'Superior'), ('09', 'Mestrado')")
        Sessao.Executa("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Sul', 0)")
        ' Each string holds person, branch, type, lotação, education level, admission and
        ' dismissal. The values are spliced into the SQL as written, so they keep their quotes and
        ' NULLs, and none may contain a comma because of the Split below.
        For Each p In {"1,1,'E','ADM','05','2020-01-01',NULL", "2,1,'E','ADM','07','2020-01-01',NULL", "3,1,'E','VEN','07','2020-01-01',NULL",
                       "4,2,'E','ADM','09','2020-01-01',NULL", "5,2,'E','ADM','05','2020-01-01',NULL", "6,2,'E','ADM',NULL,'2020-01-01',NULL",
                       "7,1,'X','ADM','05','2020-01-01',NULL", "8,1,'E','ADM','05','2020-01-01','2024-05-31'", "9,2,'E','ADM','09','2024-07-01',NULL"}
            Dim v = p.Split(","c)
            Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial) VALUES ('001'," & v(0) & "," & v(1) & ")")
            Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (" & v(0) & "," & v(2) & ")")
            Sessao.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuDtInicioContrato) VALUES (" & v(0) & "," & v(3) & "," & v(5) & ")")
            ' A NULL dismissal date marks people who are still employed; only person 8 has one,
            ' 31/05/2024.
            Sessao.Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffDtRescisao) VALUES (" & v(0) & "," & v(6) & ")")
            Sessao.Executa("INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiGrauInstrucao) VALUES (" & v(0) & "," & v(4) & ")")
        Next
        Dim mdi = Sessao.AbreMDI()
        mdi.mnuIndicOpc(12).PerformClick()
        Return Sessao.Tela(Of f77EstatisticasEscolaridade)(mdi)
    End Function

    <Fact>
    Public Sub Imprime_ContaOsColaboradoresPorFilialENivel_EImprimeRaesco()
        Dim tela = AbreTela()
        ' The final date defaults to today, so the test overwrites it before printing.
        Assert.Equal(Format(Today, "dd/MM/yyyy"), tela.txeDataFinal.FormattedText)
        Assert.Equal({"E-Empregado", "X-Autônomo"}, tela.lstTpPes.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        ' Ticking only E leaves out person 7, who is of type X.
        tela.lstTpPes.Selected(0) = True
        tela.txeDataFinal.Text = "30/06/2024"
        tela.optOpcEmis(1).Value = True
        tela.CRTBAR1.Clica("IMPRIME")

        Assert.Empty(Sessao.Mensagens)
        ' Trace for 30/06/2024: 8 (dismissed 31/05) and 9 (admitted 01/07) drop out. Branch 1 has
        ' 1 at 05 and 2 and 3 at 07, with lotações ADM and VEN merged, giving 1/05=1 and 1/07=2.
        ' Branch 2 has 4 at 09, 5 at 05 and 6 with no level, counted under XX "Não Informado". The
        ' rows use competência 202406, taken from the final date.
        Assert.Equal("1/05/Ensino Médio=1,1/07/Superior=2,2/05/Ensino Médio=1,2/09/Mestrado=1,2/XX/Não Informado=1",
                     CStr(Sessao.Valor("SELECT GROUP_CONCAT(CONCAT_WS('/', NroFilial, TipoAfastamento, DenominacaoAfastamento), '=', CAST(Valor AS SIGNED)" &
                                       " ORDER BY NroFilial, TipoAfastamento) FROM RGL_GRAF_AFASTAMENTO WHERE CodRelatorio = 'GRFESCOL' AND TipoQuebraRelatorio = 2 AND Competencia = 202406")))
        Dim relatorio = File.ReadAllLines(Path.Combine(mSaida, "raesco.txt"))
        ' LINHAS 5 matches the five rows above, and the Superior line for branch 1 carries its
        ' count of 2 as "2.00".
        For Each linha In {"TITULO" & vbTab & "Perfil de Escolaridade - 30/06/2024", "FORMULA" & vbTab & "TipoPessoa" & vbTab & "E", "LINHAS" & vbTab & "5",
                           "2" & vbTab & "1" & vbTab & "XXXXXXXXXXXXXXXXX" & vbTab & "07" & vbTab & "Superior" & vbTab & "2.00"}
            Assert.Contains(linha, relatorio)
        Next
        ' Printing also writes an audit entry, checked as the newest SIS_AUDITORIA row.
        Assert.Equal("Estatísticas de Escolaridade", CStr(Sessao.Valor("SELECT audTexto FROM SIS_AUDITORIA ORDER BY audId DESC LIMIT 1")))
    End Sub

    <Fact>
    Public Sub Imprime_Criticas()
        Dim tela = AbreTela()
        Dim esperadas As New List(Of String)
        ' Each call clicks once, appends one expected message and compares the whole list, so an
        ' extra or missing message fails at the step that caused it.
        Dim Critica = Sub(texto As String)
                          tela.CRTBAR1.Clica("IMPRIME")
                          esperadas.Add(texto)
                          Assert.Equal(esperadas, Sessao.Mensagens)
                      End Sub
        ' The first click, with nothing ticked, is expected to give message 264.
        Critica(CR77Lib.oErr.CR_TextoMsg(264))
        tela.lstTpPes.Selected(0) = True
        ' 31/02/2024 is not a real date, which gives message 535.
        tela.txeDataFinal.Text = "31/02/2024"
        Critica(CR77Lib.oErr.CR_TextoMsg(535))
        tela.txeDataFinal.Text = "01/01/2019"
        ' optOpc(2) with no lotação picked is refused by its own message.
        tela.optOpc(2).Value = True
        Critica("Informe a Lotação!")
        tela.optOpc(0).Value = True
        ' Back on optOpc(0) with 01/01/2019, the click is expected to give message 289.
        Critica(CR77Lib.oErr.CR_TextoMsg(289))
        ' None of the refused clicks may write rows to the statistics table.
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RGL_GRAF_AFASTAMENTO")))
    End Sub

End Class
