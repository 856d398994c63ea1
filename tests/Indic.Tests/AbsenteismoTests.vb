Imports System.IO
Imports System.Windows.Forms
Imports Indic

''' <summary>Indicadores > Absenteísmo (f77GrafAbsenteismo): payroll rubrics of two subgroups into GRAF_FINANCEIRO and the chart.</summary>
Public Class AbsenteismoTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own folder name. The print
    ''' writes ragrcp.txt there once INDIC_RELATORIO_SAIDA points to it.
    ''' </summary>
    Private ReadOnly saida As String = Path.Combine(Path.GetTempPath(), "abs-" & Guid.NewGuid().ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ModalHandler is a shared module field. Escolhe can fail before resetting it, so it is
        ' cleared here; otherwise the next test's modal forms would reach a stale handler.
        VBLibrary.VB6Methods.ModalHandler = Nothing
        ' The open preview windows are copied with ToList first, because closing a form changes
        ' Application.OpenForms while it is being walked.
        For Each f In Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        Sessao.FechaMDI()
    End Sub

    ''' <summary>
    ''' Two branches, three people, January and February 2024. Group 10: subgroup 1 absences (reference
    ''' values: F01 days x 8 hours, F02 / 2), subgroup 2 planned hours (money column, H01), subgroup 3
    ''' not chosen. A header of payroll type 13.01, not chosen, would add 80 hours.
    ''' </summary>
    Private Sub Semeia()
        ' The eight tables are emptied first so that rows left by earlier runs cannot add to the
        ' asserted sums.
        For Each t In {"TIPOFOLHA", "FILIAL", "GRUPO", "GRUPAMENTO", "GRUPAMENTO_RUBRICA", "FICHAFINANC_HEADER", "FICHAFINANC_DETALHE", "PARAMETRO_GEF"}
            Sessao.Executa("DELETE FROM " & t)
        Next
        Sessao.Executa("INSERT INTO TIPOFOLHA VALUES ('001', '1203', 'Mensal'), ('001', '1301', 'Férias')")
        Sessao.Executa("INSERT INTO FILIAL VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Sul', 0)")
        Sessao.Executa("INSERT INTO GRUPO VALUES ('001', 10, 'Absenteísmo')")
        Sessao.Executa("INSERT INTO GRUPAMENTO VALUES ('001', 10, 1, 'R', 'Faltas'), ('001', 10, 2, 'V', 'Horas Planejadas'), ('001', 10, 3, 'R', 'Extras')")
        ' Per the summary, F01 (8, 1) counts days x 8 and F02 (1, 2) halves. So person 1's January
        ' F01 of 1 becomes 8,00 and February F02 of 3 becomes 1,50. X01 sits in subgroup 3, which
        ' no test picks, so its 5 never shows.
        Sessao.Executa("INSERT INTO GRUPAMENTO_RUBRICA VALUES ('001', 10, 1, 'F01', 8, 1), ('001', 10, 1, 'F02', 1, 2), ('001', 10, 2, 'H01', 1, 1), ('001', 10, 3, 'X01', 1, 1)")
        ' Another company's subgroup with the same codes, not to be counted.
        Sessao.Executa("INSERT INTO GRUPAMENTO VALUES ('002', 10, 1, 'R', 'Faltas')")
        Sessao.Executa("INSERT INTO GRUPAMENTO_RUBRICA VALUES ('002', 10, 1, 'F01', 8, 1)")
        ' This '3,5' is what the person-0 rows carry as 2 - Meta, 3,50, in the expected output.
        Sessao.Executa("INSERT INTO PARAMETRO_GEF VALUES (1, '001', 0, 59, '3,5')")
        ' person, month, payroll type, branch
        For Each c In {"1,1,1203,1", "1,2,1203,1", "2,1,1203,1", "2,2,1203,1", "3,1,1203,2", "3,2,1203,2", "1,1,1301,1"}
            ' Each case is split into the four format arguments. {1} is a one-digit month, so
            ' 20240{1} gives 202401 or 202402, and {2} fills both payroll-type columns.
            Sessao.Executa(String.Format("INSERT INTO FICHAFINANC_HEADER VALUES ('001', {0}, 20240{1}, '{2}', '{2}', '2024-0{1}-01', LAST_DAY('2024-0{1}-01'), 0, {3}, '0101', 7)", c.Split(","c)))
        Next
        ' person, month, payroll type, rubric, reference value, money value
        For Each d In {"1,1,1203,F01,1,0", "1,1,1203,H01,0,176", "1,1,1203,X01,5,0", "1,2,1203,F02,3,0", "1,2,1203,H01,0,160", "2,1,1203,H01,0,176",
                       "2,2,1203,F01,2,0", "2,2,1203,H01,0,1056", "3,1,1203,F01,0.5,0", "3,1,1203,H01,0,176", "3,2,1203,H01,0,160", "1,1,1301,F01,10,0"}
            ' Details are split the same way, with {4} the reference value and {5} the money
            ' value. Person 3's F01 of 0.5 gives 0,5 x 8 = 4,00, and person 2's February H01 of
            ' 1056 shows up unchanged as ValorInteiro.
            Sessao.Executa(String.Format("INSERT INTO FICHAFINANC_DETALHE VALUES ({0}, 20240{1}, '{2}', '{2}', '2024-0{1}-01', 0, '{3}', {4}, {5})", d.Split(","c)))
        Next
    End Sub

    ''' <summary>Picks a code in the pick list that button botao opens.</summary>
    Private Sub Escolhe(tela As f77GrafAbsenteismo, botao As Short, codigo As String)
        ' The pick list is opened modally, so setting ModalHandler first hands the form to this
        ' lambda. The lambda selects the code, failing the test if the code is absent, and
        ' confirms.
        VBLibrary.VB6Methods.ModalHandler = Sub(f)
                                                Dim p As CRPLst80.fPickList = f
                                                Assert.True(p.SelecionaCodigo(codigo))
                                                p.Confirma()
                                            End Sub
        tela.cmdPLst(botao).PerformClick()
        ' The handler is reset straight after, so later modal forms are not answered with this
        ' code.
        VBLibrary.VB6Methods.ModalHandler = Nothing
    End Sub

    ''' <summary>The screen opened from the menu (as ADMIN unless told) on the seeded data.</summary>
    Private Function AbreTela(Optional usuario As String = "ADMIN", Optional senha As String = "admin") As f77GrafAbsenteismo
        Dim mdi = Sessao.AbreMDI(usuario, senha)
        ' Semeia runs after AbreMDI and before the menu click, so the screen finds the seeded rows
        ' when it opens.
        Semeia()
        mdi.mnuIndicOpc(4).PerformClick()
        Return Sessao.Tela(Of f77GrafAbsenteismo)(mdi)
    End Function

    <Fact>
    Public Sub Imprime_SomaOsSubgruposPorPessoaECompetencia_ZeraEMetaPorFilial()
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", saida)
        Dim tela = AbreTela()
        ' Only the first listed type is checked. The expected 8,00 for person 1 in January shows
        ' that the 13.01 header's F01 of 10 (80 hours) stays out.
        tela.lstTpFol.Selected(0) = True
        ' Button 5 picks group 10. Button 6 picks the subgroup summed into ValorFinanc (1,
        ' Faltas), and button 7 the one summed into ValorInteiro (2, the H01 hours), as the
        ' expected rows show.
        Escolhe(tela, 5, "10")
        Escolhe(tela, 6, "1")
        Escolhe(tela, 7, "2")
        tela.txeDataInicial.Text = "01/01/2024"
        tela.txeDataFinal.Text = "29/02/2024"
        tela.optOpc(0).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        ' No message means every check the print makes passed.
        Assert.Empty(Sessao.Mensagens)
        Dim rs = CR77LibLogin.HSIS.BDConexao.Execute("SELECT NroFilial, CodPessoa, Competencia, CodQuebra, DenomQuebra, ValorFinanc, ValorInteiro FROM GRAF_FINANCEIRO" &
            " WHERE NroEstacao = " & CR77LibLogin.HSIS.NroEstacao & " AND CodRelatorio = 'GRFABS' ORDER BY NroFilial, CodPessoa, Competencia, CodQuebra")
        Dim linhas As New List(Of String)
        While Not rs.EOF
            ' CStr follows the current culture, so decimals come out with a comma, as in the
            ' expected rows.
            linhas.Add(String.Join(";", Enumerable.Range(0, 7).Select(Function(i) CStr(rs.Fields(i).Value))))
            rs.MoveNext()
        End While
        ' There are 14 rows. Each branch and month gives a person-0 pair (Faltas at zero and Meta
        ' with 3,50 and 100,00), which is 8 rows, plus one Faltas row per person and month, which
        ' is 6. Company 002's F01 x 8 rubric must not count, or the F01 sums would double.
        Assert.Equal({"1;0;202401;1;1 - Faltas;0,00;0,00", "1;0;202401;2;2 - Meta;3,50;100,00",
                      "1;0;202402;1;1 - Faltas;0,00;0,00", "1;0;202402;2;2 - Meta;3,50;100,00",
                      "1;1;202401;1;1 - Faltas;8,00;176,00", "1;1;202402;1;1 - Faltas;1,50;160,00",
                      "1;2;202401;1;1 - Faltas;0,00;176,00", "1;2;202402;1;1 - Faltas;16,00;1056,00",
                      "2;0;202401;1;1 - Faltas;0,00;0,00", "2;0;202401;2;2 - Meta;3,50;100,00",
                      "2;0;202402;1;1 - Faltas;0,00;0,00", "2;0;202402;2;2 - Meta;3,50;100,00",
                      "2;3;202401;1;1 - Faltas;4,00;176,00", "2;3;202402;1;1 - Faltas;0,00;160,00"}, linhas.ToArray())
        Dim relatorio = File.ReadAllLines(Path.Combine(saida, "ragrcp.txt"))
        Assert.Contains("FORMULA" & vbTab & "TituloGrafico" & vbTab & "Absenteísmo", relatorio)
        Assert.Contains("FORMULA" & vbTab & "Periodo" & vbTab & "01/01/2024 a 29/02/2024", relatorio)
        ' LINHAS matches the 14 rows read back from GRAF_FINANCEIRO.
        Assert.Contains("LINHAS" & vbTab & "14", relatorio)
    End Sub

    <Fact>
    Public Sub Carga_UsuarioGlobalVeEImprimeSoOsTiposDoPerfil_GrupoPadraoDasOpcoes()
        Sessao.Conecta()
        ' BETO is deleted and re-created so the test can run again on the same database. The
        ' user-company row is upserted for the same reason, forcing uemTipoRestricao to 0.
        Sessao.Executa("DELETE FROM SIS_USUARIO WHERE usuCodUsuario = 'BETO'")
        Sessao.Executa("INSERT INTO SIS_USUARIO VALUES ('BETO', '" & Sessao.Senha("beto") & "', 1)")
        Sessao.Executa("INSERT INTO SIS_USUARIO_EMPRESA VALUES ('BETO', '001', 0) ON DUPLICATE KEY UPDATE uemTipoRestricao = 0")
        Sessao.Executa("DELETE FROM SIS_PERFIL_FOLHA")
        ' The profile allows only payroll type 1301, which the list shows as 13.01 - Férias.
        Sessao.Executa("INSERT INTO SIS_PERFIL_FOLHA VALUES ('BETO', '001', '1301')")
        ' The asserts read these rows back as the default group 10 with both subgroup buttons
        ' enabled. The Finally block removes them, since Semeia does not clear this table.
        Sessao.Executa("INSERT INTO SIS_OPCAO_MODULO VALUES (22, 6, 10, '1'), (22, 4, 8, '10')")
        Try
            Dim tela = AbreTela("beto", "beto")
            Assert.Equal(1, tela.lstTpFol.ListCount)
            Assert.Equal("13.01 - Férias", tela.lstTpFol.List(0))
            Assert.Equal("Absenteísmo", tela.txDenomGrupo.Text)
            Assert.True(tela.cmdPLst(6).Enabled And tela.cmdPLst(7).Enabled)
            ' Every listed type checked still leaves out the types outside the profile.
            Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", saida)
            tela.lstTpFol.Selected(0) = True
            ' There is no Escolhe on button 5: the group comes from the default shown in
            ' txDenomGrupo.
            Escolhe(tela, 6, "1")
            Escolhe(tela, 7, "2")
            tela.txeDataInicial.Text = "01/01/2024"
            tela.txeDataFinal.Text = "29/02/2024"
            tela.CRTBAR1.Clica("IMPRIME")
            Dim rs = CR77LibLogin.HSIS.BDConexao.Execute("SELECT CodPessoa, Competencia, ValorFinanc FROM GRAF_FINANCEIRO WHERE NroEstacao = " &
                CR77LibLogin.HSIS.NroEstacao & " AND CodRelatorio = 'GRFABS' AND CodPessoa <> 0")
            ' The only row with a person is person 1's January 13.01 F01 of 10, times 8, giving
            ' 80,00. No 12.03 value appears.
            Assert.Equal("1;202401;80,00", rs.Fields(0).Value & ";" & rs.Fields(1).Value & ";" & rs.Fields(2).Value)
            rs.MoveNext()
            Assert.True(rs.EOF)
        Finally
            Sessao.Executa("DELETE FROM SIS_OPCAO_MODULO WHERE opmNroModulo = 22 AND opmGrupo IN (4, 6)")
        End Try
    End Sub

    <Fact>
    Public Sub Imprime_Criticas()
        Dim tela = AbreTela()
        Dim imprime = Sub() tela.CRTBAR1.Clica("IMPRIME")
        ' Each print adds one message, and the step before the next print fixes the last fault.
        ' Nothing selected gives m(267); then the missing group and the two missing subgroups give
        ' m(24) three times.
        imprime()
        tela.lstTpFol.Selected(0) = True
        imprime()
        Escolhe(tela, 5, "10")
        imprime()
        Escolhe(tela, 6, "1")
        imprime()
        Escolhe(tela, 7, "2")
        ' 31/02 is not a date and gives m(535). A start after the end then gives m(283), and
        ' 01/02/2023 to 29/02/2024 spans 13 competences, one over the limit.
        tela.txeDataInicial.Text = "31/02/2024"
        imprime()
        tela.txeDataInicial.Text = "01/03/2024"
        tela.txeDataFinal.Text = "29/02/2024"
        imprime()
        tela.txeDataInicial.Text = "01/02/2023"
        imprime()
        ' 01/03/2023 brings the span to exactly 12, which passes. The option changes that follow
        ' give m(449), m(24) twice and finally m(289).
        tela.txeDataInicial.Text = "01/03/2023"
        tela.opRes(2).Value = True
        tela.opEstrLot(1).Value = True
        imprime()
        tela.opEstrLot(0).Value = True
        tela.optOpc(2).Value = True
        imprime()
        tela.opCriQbr(1).Value = True
        imprime()
        tela.optOpc(1).Value = True
        tela.txeDataFinal.Text = "31/12/2023"
        imprime()
        Dim m = Function(n As Integer) CR77Lib.oErr.CR_TextoMsg(n)
        Assert.Equal({m(267), m(24), m(24), m(24), m(535), m(283), "O intervalo de seleção de competências abrange um período superior a 12 competências!",
                      m(449), m(24), m(24), m(289)}, Sessao.Mensagens.ToArray())
    End Sub

End Class
