Imports System.IO
Imports System.Windows.Forms
Imports Indic

''' <summary>Indicadores > Treinamentos Realizados (f77ColabTreinados): the report of trained employees by course.</summary>
Public Class ColabTreinadosTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets a new folder named by a fresh GUID in "N" format (32 hex digits, no
    ''' hyphens), so report files from one test cannot be read by another.
    ''' </summary>
    Private ReadOnly mSaida As String = Path.Combine(Path.GetTempPath(), "trein-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(mSaida)
        ' The assertions below look for rttclg.txt in this folder, and the folder is only named
        ' through this environment variable, so it must be set before the screen prints.
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", mSaida)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot first, because closing a form removes it from
        ' Application.OpenForms and would change the collection while it is being enumerated.
        For Each f In Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Sessao.FechaMDI()
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        ' The True argument deletes the folder together with any report files written into it;
        ' this runs after the windows that showed the report are closed.
        Directory.Delete(mSaida, True)
    End Sub

    ''' <summary>Opens the screen from the menu on two courses, three events and three people's trainings.</summary>
    Private Function AbreTela() As f77ColabTreinados
        Sessao.Conecta()
        ' Emptying these tables first leaves only the rows inserted below, so the expected report
        ' lines follow from this seed alone.
        Sessao.Limpa("CRL_TREINAMENTO", "TRN_EVENTO", "TRN_CURSO", "MATRICULA_EXTERNA", "PESSOA_PESS", "PESSOA_FUNC", "PESSOA_FIS_FUNC")
        Sessao.Executa("INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso) VALUES ('001', 'C01', 'Excel'), ('001', 'C02', 'Segurança')")
        ' Event 3 is a C01 event held in 2023, outside the 2024 range used in the first test, so
        ' 9104's completed training must be dropped by the date filter.
        Sessao.Executa("INSERT INTO TRN_EVENTO (eveCodEvento, eveCodEmpresa, eveCodCurso, eveDataInicio, eveDataTermino) VALUES" &
                       " (1, '001', 'C01', '2024-03-10', '2024-03-12'), (2, '001', 'C02', '2024-04-01', '2024-04-02'), (3, '001', 'C01', '2023-05-01', '2023-05-03')")
        ' Every person gets lotação ADM and cargo AN and a matrícula equal to the person code; ADM
        ' and AN reappear in the expected data row.
        For Each p In {9101, 9102, 9104}
            Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial, mteNroMatrExterno, mteCandidato, mteUltSituacao) VALUES ('001'," & p & ", 1," & p & ", 0, '1')")
            Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa, pesNomeExtenso, pesNroFilial, pesMatrExterna) VALUES (" & p & ", '1', 'Pessoa " & p & "', 1," & p & ")")
            Sessao.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuCodGRPS, pfuDtInicioContrato) VALUES (" & p & ", 'ADM', 1, '2010-05-01')")
            Sessao.Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo) VALUES (" & p & ", 'AN')")
        Next
        ' Situacao: 0 in progress, 1 completed. Only 9101's first C01 event is completed in 2024.
        Sessao.Executa("INSERT INTO CRL_TREINAMENTO (CodPessoa, CodEvento, Situacao) VALUES (9101, 1, 1), (9102, 1, 0), (9102, 2, 1), (9104, 3, 1)")
        Dim mdi = Sessao.AbreMDI()
        mdi.mnuIndicOpc(20).PerformClick()
        Return Sessao.Tela(Of f77ColabTreinados)(mdi)
    End Function

    Private Shared Sub Marca(lista As VBLibrary.VB6CheckedListBox, inicio As String)
        ' Single throws if no item, or more than one, starts with the prefix, so a seed change
        ' that drops or duplicates a course or situation fails here instead of ticking the wrong
        ' row.
        Dim i = Enumerable.Range(0, lista.ListCount).Single(Function(n) lista.List(n).StartsWith(inicio))
        lista.Selected(i) = True
    End Sub

    <Fact>
    Public Sub Imprime_MostraSoOsTreinamentosDoCursoEDaSituacaoEscolhidos()
        Dim tela = AbreTela()
        ' Filter trace: (9101,1,1) passes; (9102,1,0) fails the situation, (9102,2,1) fails the
        ' course C02, and (9104,3,1) fails the 2024 date range, leaving one data row.
        Marca(tela.LstCurso, "C01-")
        Marca(tela.lstSitCurso, "Concluído")
        tela.mskDtCursoI.Text = "01/01/2024"
        tela.mskDtCursoF.Text = "31/12/2024"
        tela.opCompAcum(0).Checked = True
        tela.CRTBAR1.Clica("IMPRIME")

        Assert.Empty(Sessao.Mensagens)
        Dim linhas = File.ReadAllLines(Path.Combine(mSaida, "rttclg.txt"))
        Assert.Contains("FORMULA" & vbTab & "TipoGrafico" & vbTab & "1", linhas)
        Assert.Contains("FORMULA" & vbTab & "RelacaoCursos" & vbTab & "C01-Excel;", linhas)
        ' Data rows are the lines after the first empty line; Skip(2) drops that empty line and
        ' the one line right after it.
        Dim dados = linhas.SkipWhile(Function(l) l <> "").Skip(2).ToArray()
        Assert.Equal({"C01" & vbTab & "Excel" & vbTab & "2024-03-10" & vbTab & "2024-03-12" & vbTab & "1" & vbTab & "1" & vbTab & "ADM" & vbTab & "AN" & vbTab & "9101" & vbTab & "Pessoa 9101"}, dados)
    End Sub

    <Fact>
    Public Sub Imprime_CriticaDatasDosCursosEAdmissaoIncompleta()
        Dim tela = AbreTela()
        ' The text of message 22 is fetched from the library, so the expected list does not depend
        ' on its wording; it is expected twice.
        Dim invalida = CR77Lib.oErr.CR_TextoMsg(22)
        ' Four clicks give four messages: empty dates give 22; 01/06/2024 to 31/05/2024 is
        ' inverted; 01/06/2024 to 01/06/2025 spans 13 competências; 31/05/2025 brings the span to
        ' 12, but the admission start date given without an end date gives 22 again.
        tela.CRTBAR1.Clica("IMPRIME")
        tela.mskDtCursoI.Text = "01/06/2024"
        tela.mskDtCursoF.Text = "31/05/2024"
        tela.CRTBAR1.Clica("IMPRIME")
        tela.mskDtCursoF.Text = "01/06/2025"
        tela.CRTBAR1.Clica("IMPRIME")
        tela.mskDtCursoF.Text = "31/05/2025"
        tela.mskDtAdmI.Text = "01/01/2000"
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Equal({invalida, "A data inicial do intervalo de datas de realização de cursos é superior à data final!",
                      "O intervalo de datas de realização de cursos abrange um período superior a 12 competências!", invalida}, Sessao.Mensagens.ToArray())
        ' None of the refused clicks may leave a report file behind.
        Assert.False(File.Exists(Path.Combine(mSaida, "rttclg.txt")))
    End Sub

End Class
