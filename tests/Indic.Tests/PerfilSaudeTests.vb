Imports System.IO
Imports Indic

''' <summary>Indicadores > Perfil Saúde (f76EstatisMedic): medical exams counted by type and result.</summary>
Public Class PerfilSaudeTests
    Implements IDisposable

    ''' <summary>
    ''' No database cleanup happens here, because AbreTela passes every table it uses to
    ''' Sessao.Limpa before seeding.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In System.Windows.Forms.Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        Sessao.FechaMDI()
    End Sub

    ''' <summary>
    ''' People of company 001: 1 (E, branch 1) and 2 (E, branch 2) count; 3 is of type X (not listed).
    ''' Exams (person type result date): 1 P A 10/03/2024, 1 P I 30/06/2024, 2 P A 01/04/2024,
    ''' 2 A A 15/01/2024, 2 A I 31/12/2023 (before the period), 3 P A 10/03/2024.
    ''' </summary>
    Private Function AbreTela() As f76EstatisMedic
        Dim mdi = Sessao.AbreMDI()
        ' RGL_GRAF_AFASTAMENTO, the output table, is in the list too, so the counts asserted later
        ' see only this run's rows.
        Sessao.Limpa("TIPO_PESSOA", "FILIAL", "MATRICULA_EXTERNA", "PESSOA_PESS", "PESSOA_FUNC", "EXAME_MEDICO_PESSOA", "RGL_GRAF_AFASTAMENTO")
        ' X differs from E only in its last column (0), and the first test expects lstTpPes to
        ' list E alone.
        Sessao.Executa("INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppTipoFisJur, tppPesFisCadastro) VALUES ('E', 'Empregado', 1, 1), ('X', 'Autônomo', 1, 0)")
        Sessao.Executa("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Filial Sul', 0)")
        Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial) VALUES ('001', 1, 1), ('001', 2, 2), ('001', 3, 1)")
        Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (1, 'E'), (2, 'E'), (3, 'X')")
        Sessao.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao) VALUES (1, '0101'), (2, '0201'), (3, '0101')")
        ' In 01/01/2024 to 30/06/2024 for type E, AA counts person 2 on 15/01 (1). PA counts
        ' person 1 on 10/03 and person 2 on 01/04 (2). PI counts person 1 on 30/06, the last day
        ' included (1). The 31/12/2023 exam is before the period, and person 3 is type X.
        Sessao.Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expDataExame, expTipoExame, expResultado) VALUES (1, '2024-03-10', 'P', 'A')," &
                       " (1, '2024-06-30', 'P', 'I'), (2, '2024-04-01', 'P', 'A'), (2, '2024-01-15', 'A', 'A'), (2, '2023-12-31', 'A', 'I'), (3, '2024-03-10', 'P', 'A')")
        ' Item 18 of the Indicadores menu opens f76EstatisMedic.
        mdi.mnuIndicOpc(18).PerformClick()
        Return Sessao.Tela(Of f76EstatisMedic)(mdi)
    End Function

    <Fact>
    Public Sub Imprime_ContaOsExamesPorTipoEResultado_EImprimeRaexmd()
        ' This test makes its own output folder, because the class has no constructor.
        Dim saida = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "saude-" & Guid.NewGuid().ToString("N"))).FullName
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", saida)
        Dim tela = AbreTela()
        Assert.Equal({"E-Empregado"}, tela.lstTpPes.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        tela.cmdSelTodos.PerformClick()
        tela.txeDataInicial.Text = "01/01/2024"
        tela.txeDataFinal.Text = "30/06/2024"
        tela.optOpcEmis(0).Value = True
        tela.CRTBAR1.Clica("IMPRIME")

        Assert.Empty(Sessao.Mensagens)
        ' In break type 1 the two branches collapse into NroFilial 0. Type and result join into
        ' one code, "P" plus "A" giving "PA", and Valor is the count written with two decimals, as
        ' in PA=2.00.
        Assert.Equal("0/xxxxxxxxxxxxxxxxx/AA/Admissional - Apto=1.00,0/xxxxxxxxxxxxxxxxx/PA/Periódico - Apto=2.00,0/xxxxxxxxxxxxxxxxx/PI/Periódico - Inapto=1.00",
                     CStr(Sessao.Valor("SELECT GROUP_CONCAT(CONCAT_WS('/', NroFilial, CodLotacao, TipoAfastamento, DenominacaoAfastamento), '=', Valor ORDER BY TipoAfastamento)" &
                                       " FROM RGL_GRAF_AFASTAMENTO WHERE CodRelatorio = 'GRFEXMED' AND TipoQuebraRelatorio = 1")))
        Dim relatorio = File.ReadAllLines(Path.Combine(saida, "raexmd.txt"))
        ' LINHAS 3 matches the three grouped rows, and the period formula echoes both typed dates.
        For Each linha In {"FORMULA" & vbTab & "Periodo" & vbTab & "01/01/2024 a 30/06/2024", "FORMULA" & vbTab & "TipoPessoa" & vbTab & "E", "LINHAS" & vbTab & "3"}
            Assert.Contains(linha, relatorio)
        Next
        Assert.Contains(relatorio, Function(l) l.EndsWith(vbTab & "PA" & vbTab & "Periódico - Apto" & vbTab & "2.00"))
        ' Printing leaves an audit row, and the newest one carries the screen's title.
        Assert.Equal("Perfil Saúde", CStr(Sessao.Valor("SELECT audTexto FROM SIS_AUDITORIA ORDER BY audId DESC LIMIT 1")))
    End Sub

    <Fact>
    Public Sub Imprime_Criticas()
        Dim tela = AbreTela()
        Dim esperadas As New List(Of String)
        ' Each call clicks print, adds the expected text and compares the whole message list.
        ' Every click must therefore add exactly that one message and nothing else.
        Dim Critica = Sub(texto As String)
                          tela.CRTBAR1.Clica("IMPRIME")
                          esperadas.Add(texto)
                          Assert.Equal(esperadas, Sessao.Mensagens)
                      End Sub
        Critica(CR77Lib.oErr.CR_TextoMsg(264))
        tela.lstTpPes.Selected(0) = True
        ' 31 February is not a real date and gives message 535.
        tela.txeDataInicial.Text = "31/02/2024"
        Critica(CR77Lib.oErr.CR_TextoMsg(535))
        tela.txeDataInicial.Text = "01/07/2024"
        ' A start after the end gives message 283.
        tela.txeDataFinal.Text = "30/06/2024"
        Critica(CR77Lib.oErr.CR_TextoMsg(283))
        tela.txeDataInicial.Text = "01/04/2024"
        ' optOpc(2) with no choice made gives message 24.
        tela.optOpc(2).Value = True
        Critica(CR77Lib.oErr.CR_TextoMsg(24))
        tela.optOpc(0).Value = True
        ' The latest seeded exam is on 30/06/2024, so July to December holds no exam of type E.
        ' That print ends with message 289.
        tela.txeDataInicial.Text = "01/07/2024"
        tela.txeDataFinal.Text = "31/12/2024"
        Critica(CR77Lib.oErr.CR_TextoMsg(289))
        ' None of the refused prints wrote rows.
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RGL_GRAF_AFASTAMENTO")))
    End Sub

End Class
