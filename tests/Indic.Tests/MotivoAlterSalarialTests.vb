Imports System.IO
Imports System.Windows.Forms
Imports Indic

''' <summary>Indicadores > Motivos Alterações Salariais (f77MotivoAlterSalarial): the report of salary changes by reason.</summary>
Public Class MotivoAlterSalarialTests
    Implements IDisposable

    ''' <summary>
    ''' A folder under the temp path for each instance, named with a GUID in "N" format (32 hex
    ''' digits, no hyphens), so report output is not shared between runs.
    ''' </summary>
    Private ReadOnly mSaida As String = Path.Combine(Path.GetTempPath(), "motsal-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' The output variable points at the folder before any screen prints, and the asserts read
    ''' rcmtas.txt from it.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(mSaida)
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", mSaida)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the list first, because closing a form changes OpenForms while it is being
        ' walked.
        For Each f In Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Sessao.FechaMDI()
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        ' The recursive delete removes the folder together with whatever the report wrote into it.
        Directory.Delete(mSaida, True)
    End Sub

    ''' <summary>Opens the screen from the menu on two branches, two reasons and four people's salary changes.</summary>
    Private Function AbreTela() As f77MotivoAlterSalarial
        ' Seeds branches 1 and 2, reasons 01 and 02, and four people with lotação ADM and cargo
        ' AN.
        Sessao.Conecta()
        Sessao.Limpa("RGL_HISTORICO_SALARIAL", "MATRICULA_EXTERNA", "PESSOA_PESS", "PESSOA_FUNC", "PESSOA_FIS_FUNC")
        Sessao.Executa("REPLACE INTO FILIAL VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Sul', 0)")
        Sessao.Executa("REPLACE INTO TIPO_ALTERACAO_SALARIAL VALUES ('01', 'Promoção'), ('02', 'Mérito')")
        ' Each string is "person, branch, admission date" and is split on commas. The pieces keep
        ' their leading spaces, which the SQL text tolerates. Person 9004 is admitted in 2024; the
        ' others in 2010.
        For Each p In {"9001, 1, '2010-05-01'", "9002, 2, '2010-05-01'", "9003, 1, '2010-05-01'", "9004, 1, '2024-02-01'"}
            Dim v = p.Split(","c)
            Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial, mteNroMatrExterno, mteCandidato, mteUltSituacao) VALUES ('001'," & v(0) & "," & v(1) & "," & v(0) & ", 0, '1')")
            Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa, pesNomeExtenso, pesNroFilial, pesMatrExterna) VALUES (" & v(0) & ", '1', 'Pessoa " & v(0) & "'," & v(1) & "," & v(0) & ")")
            Sessao.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuCodGRPS, pfuDtInicioContrato) VALUES (" & v(0) & ", 'ADM', 1," & v(2) & ")")
            Sessao.Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo) VALUES (" & v(0) & ", 'AN')")
        Next
        ' Salary changes: 9001 has reason 01 in March and reason 02 in May 2024; 9002 has reason
        ' 01 on branch 2; 9003 has reason 01 in 2023; 9004 has reason 01 in June 2024.
        Sessao.Executa("INSERT INTO RGL_HISTORICO_SALARIAL (CodPessoa, codMotivo, DataAlteracao) VALUES (9001, '01', '2024-03-10'), (9001, '02', '2024-05-10')," &
                       " (9002, '01', '2024-04-01'), (9003, '01', '2023-01-01'), (9004, '01', '2024-06-01')")
        Dim mdi = Sessao.AbreMDI()
        mdi.mnuIndicOpc(10).PerformClick()
        Return Sessao.Tela(Of f77MotivoAlterSalarial)(mdi)
    End Function

    Private Shared Sub Marca(lista As VBLibrary.VB6CheckedListBox, inicio As String)
        ' Single throws unless exactly one entry starts with the prefix, so a prefix that matches
        ' none or several fails the test.
        Dim i = Enumerable.Range(0, lista.ListCount).Single(Function(n) lista.List(n).StartsWith(inicio))
        lista.Selected(i) = True
    End Sub

    ''' <summary>
    ''' Reason 01, branch 1, changes in 2024 and admission from 2000 to 2023 leave one row: 9001's
    ''' March change. 9001's May change has reason 02, 9002 is on branch 2, 9003's change is in
    ''' 2023, and 9004 was admitted in 2024.
    ''' </summary>
    <Fact>
    Public Sub Imprime_MostraSoAsAlteracoesDoMotivoEDaFilialEscolhidos()
        Dim tela = AbreTela()
        Marca(tela.lstAltSalarial, "01 -")
        Marca(tela.LstFilial, "   1-")
        tela.mskDtCursoI.Text = "01/01/2024"
        tela.mskDtCursoF.Text = "31/12/2024"
        tela.mskDtAdmI.Text = "01/01/2000"
        tela.mskDtAdmF.Text = "31/12/2023"
        tela.opCompAcum(0).Checked = True
        tela.CRTBAR1.Clica("IMPRIME")

        Assert.Empty(Sessao.Mensagens)
        Dim linhas = File.ReadAllLines(Path.Combine(mSaida, "rcmtas.txt"))
        Assert.Contains("FORMULA" & vbTab & "TipoGrafico" & vbTab & "1", linhas)
        Assert.Contains("FORMULA" & vbTab & "MotivosAlteracoes" & vbTab & "01 - Promoção;", linhas)
        ' Data rows start after the first empty line and the line that follows it.
        Dim dados = linhas.SkipWhile(Function(l) l <> "").Skip(2).ToArray()
        Assert.Equal({"01" & vbTab & "Promoção" & vbTab & "2024-03-10" & vbTab & "1" & vbTab & "ADM" & vbTab & "AN" & vbTab & "9001" & vbTab & "Pessoa 9001"}, dados)
    End Sub

    ''' <summary>
    ''' Four prints, each refused: empty dates; start after end; 01/06/2024 to 01/06/2025 (13
    ''' competências); then a valid 12-month period with only the admission end date filled. None of
    ''' them writes the report file.
    ''' </summary>
    <Fact>
    Public Sub Imprime_CriticaPeriodoDosMotivosEAdmissaoIncompleta()
        Dim tela = AbreTela()
        Dim invalida = CR77Lib.oErr.CR_TextoMsg(22)
        tela.CRTBAR1.Clica("IMPRIME")
        tela.mskDtCursoI.Text = "01/06/2024"
        tela.mskDtCursoF.Text = "31/05/2024"
        tela.CRTBAR1.Clica("IMPRIME")
        tela.mskDtCursoF.Text = "01/06/2025"
        tela.CRTBAR1.Clica("IMPRIME")
        tela.mskDtCursoF.Text = "31/05/2025"
        tela.mskDtAdmF.Text = "31/12/2023"
        tela.CRTBAR1.Clica("IMPRIME")
        Assert.Equal({invalida, "A data inicial do período de ocorrência dos motivos é superior à data final!",
                      "O intervalo do período de ocorrência dos motivos é superior a 12 competências!", invalida}, Sessao.Mensagens.ToArray())
        Assert.False(File.Exists(Path.Combine(mSaida, "rcmtas.txt")))
    End Sub

End Class
