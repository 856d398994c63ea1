Imports Indic

''' <summary>Indicadores > Perfil Estatístico > Colaboradores (f76RelPerfilEstatistico, report raprff).</summary>
Public Class PerfilColaboradoresTests
    Implements IDisposable

    ''' <summary>
    ''' A folder for each instance. Dispose deletes it only if a print created it.
    ''' </summary>
    Private ReadOnly Saida As String = IO.Path.Combine(IO.Path.GetTempPath(), "perfc-" & Guid.NewGuid().ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In System.Windows.Forms.Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Sessao.FechaMDI()
        If IO.Directory.Exists(Saida) Then IO.Directory.Delete(Saida, True)
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        ' Escolhe clears the handler only when its click returns, so it is cleared here as well.
        VBLibrary.VB6Methods.ModalHandler = Nothing
    End Sub

    ''' <summary>Opens the screen from the menu on employees of branches 1 and 2 of company 001 and one of company 002.</summary>
    Private Function AbreTela() As f76RelPerfilEstatistico
        ' Seeds 9101 (branch 2, E, 01001), 9102 (branch 2, D, 01002), 9103 (branch 2, T), 9104
        ' (branch 1, E) and 9105 (company 002), all with the same birth date, admission date,
        ' cargo ANL and salary of 2500. Type J differs in its last two columns, and the first test
        ' expects it to be absent from the list.
        Dim mdi = Sessao.AbreMDI()
        Sessao.Executa("REPLACE INTO TIPO_PESSOA VALUES ('E', 'Empregado', 1, 1), ('D', 'Diretor', 1, 1), ('T', 'Terceiro', 1, 1), ('J', 'Fornecedor', 2, 0)")
        Sessao.Executa("REPLACE INTO FILIAL VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Londrina', 0), ('002', 2, 'Outra', 0)")
        Sessao.Executa("REPLACE INTO LOTACAO VALUES ('001', '01001', 'Vendas', 0), ('001', '01002', 'Compras', 0)")
        Sessao.Executa("REPLACE INTO ESTRUTURA_LOTACAO VALUES (1, 'Diretoria', 2), (2, 'Departamento', 3)")
        Sessao.Executa("REPLACE INTO EMPRESA_DESCRITOR VALUES ('001', '001')")
        Sessao.Executa("REPLACE INTO CES_CARGO VALUES ('001', 'ANL', 'Analista', 0)")
        Sessao.Limpa("MATRICULA_EXTERNA", "PESSOA_PESS", "PESSOA_FUNC", "PESSOA_FIS_FUNC")
        ' Person, company, branch, type, lotação.
        For Each p In {"9101,'001',2,'E','01001'", "9102,'001',2,'D','01002'", "9103,'001',2,'T','01001'", "9104,'001',1,'E','01001'", "9105,'002',2,'E','01001'"}
            Dim v = p.Split(","c)
            Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial) VALUES (" & v(1) & ", " & v(0) & ", " & v(2) & ")")
            Sessao.Executa("REPLACE INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa, pesNomeExtenso, pesCidade) VALUES (" & v(0) & ", " & v(3) & ", 'P" & v(0) & "', 'Londrina')")
            Sessao.Executa("REPLACE INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuDtInicioContrato) VALUES (" & v(0) & ", " & v(4) & ", '2015-03-01')")
            Sessao.Executa("REPLACE INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffDtNascimento, pffSalario) VALUES (" & v(0) & ", 'ANL', '1990-05-10', 2500)")
        Next
        mdi.mnuIndicPerfilOpc(0).PerformClick()
        ' Set after the screen opens but before any print.
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Saida)
        Return Sessao.Tela(Of f76RelPerfilEstatistico)(mdi)
    End Function

    Private Sub MarcaTipos(t As f76RelPerfilEstatistico, ParamArray tipos As String())
        For i = 0 To t.lstTpPes.ListCount - 1
            ' The type code is the text before the first '-', so "E" only matches entries
            ' beginning "E-".
            t.lstTpPes.Selected(i) = tipos.Contains(t.lstTpPes.List(i).Split("-"c)(0))
        Next
    End Sub

    ''' <summary>The lines of the report output; Formula reads a formula's value, Pessoas the rows' person codes.</summary>
    Private Function Relatorio() As String()
        Return IO.File.ReadAllLines(IO.Path.Combine(Saida, "raprff.txt"))
    End Function

    Private Function Formula(linhas As String(), nome As String) As String
        ' Single fails unless the formula appears exactly once; the value is the third
        ' tab-separated field.
        Return linhas.Single(Function(l) l.StartsWith("FORMULA" & vbTab & nome & vbTab)).Split(vbTab(0))(2)
    End Function

    Private Function Pessoas(linhas As String()) As String()
        ' Data rows start two lines after the first empty line, and the person code is the fifth
        ' column.
        Dim ini = Array.IndexOf(linhas, "") + 2
        Return linhas.Skip(ini).Select(Function(l) l.Split(vbTab(0))(4)).ToArray()
    End Function

    ''' <summary>Picks code in pick list indice (1 lotação, 2 structure level); Nothing cancels it.</summary>
    Private Sub Escolhe(t As f76RelPerfilEstatistico, indice As Short, codigo As String)
        VBLibrary.VB6Methods.ModalHandler = Sub(f)
                                                Dim p As CRPLst80.fPickList = f
                                                ' In a single-line If...Else, both statements after
                                                ' the colon belong to Else, so Nothing only cancels.
                                                If codigo Is Nothing Then p.Cancela() Else p.SelecionaCodigo(codigo) : p.Confirma()
                                            End Sub
        t.cmdPLst(indice).PerformClick()
        VBLibrary.VB6Methods.ModalHandler = Nothing
    End Sub

    ''' <summary>
    ''' Branch index 1 with types E and D keeps 9101 and 9102; 9103 is type T, 9104 is on branch 1
    ''' and 9105 is in company 002. Dates typed as ddmmyyyy and a salary with a decimal comma reach
    ''' the formulas as 2026-01-01 and 1000.00.
    ''' </summary>
    <Fact>
    Public Sub Imprime_FilialTiposEFaixas_RelatorioComOsColaboradoresEAsFormulas()
        Dim t = AbreTela()
        Assert.DoesNotContain(Enumerable.Range(0, t.lstTpPes.ListCount), Function(i) t.lstTpPes.List(i).StartsWith("J-"))
        t.optOpc(1).Value = True
        t.CRFILIAL1.Combo.ListIndex = 1
        t.optOpcEmis(1).Value = True
        t.chkcargo(1).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        t.optQbrSec(1).Value = True
        MarcaTipos(t, "E", "D")
        t.txeDataInicial.Text = "01012026"
        t.txeDataFinal.Text = "30112026"
        t.txtidade(0).Text = "18" : t.txtidade(1).Text = "30"
        t.txttempo(0).Text = "0" : t.txttempo(1).Text = "5"
        t.txtnivelsal(0).Text = "1000,00" : t.txtnivelsal(1).Text = "2999,99"
        ' Picking structure level 2 turns on the second opEstrLot option, and the formulas then
        ' carry its name, Departamento.
        Escolhe(t, 2, "2")
        Assert.True(t.opEstrLot(1).Value)
        Assert.Equal("Cidade", t.chkcargo(1).Caption)

        t.CRTBAR1.Clica("IMPRIME")

        Assert.Empty(Sessao.Mensagens)
        Dim r = Relatorio()
        Assert.Equal({"9101", "9102"}, Pessoas(r))
        Assert.Equal({"Empresa Modelo", "3", "3", "2026-01-01", "2026-11-30", "18", "30", "0", "5", "0", "1000.00", "2999.99", "0", "2", "2", "5", "Departamento"},
                     {"NomEmpr", "TpRes", "TpCargo", "DataInicio", "DataRefer", "IdadeFx1", "IdadeFx2", "IdadeFx3", "TempServFx2", "TempServFx20", "NSFx1", "NSFx2", "NSFx3", "QbrSec", "EstrLot", "NroPosLot", "DenomSubDv"}.Select(Function(n) Formula(r, n)).ToArray())
        Assert.Equal(69, r.Count(Function(l) l.StartsWith("FORMULA" & vbTab)))

        ' The lotação picked narrows the branch to it.
        Escolhe(t, 1, "01001")
        ' The third optOpc option is now selected. Only 9101 remains, since 9102 is in lotação
        ' 01002, and TpRes becomes 4.
        Assert.True(t.optOpc(2).Value)
        t.CRTBAR1.Clica("IMPRIME")
        r = Relatorio()
        Assert.Equal({"9101"}, Pessoas(r))
        Assert.Equal("4", Formula(r, "TpRes"))
    End Sub

    ''' <summary>
    ''' Five prints are refused: empty dates; 31/02/2026; optOpc(2) with no lotação; a level picked
    ''' and then its pick list cancelled; then opEstrLot(0) with no type marked. Each one leaves one
    ''' message, and since none prints, the output folder never appears.
    ''' </summary>
    <Fact>
    Public Sub Imprime_Criticas_DataLotacaoSubdivisaoETipos()
        Dim t = AbreTela()
        t.CRTBAR1.Clica("IMPRIME")
        t.txeDataInicial.Text = "01012026"
        t.txeDataFinal.Text = "31022026"
        t.CRTBAR1.Clica("IMPRIME")
        t.txeDataFinal.Text = "30112026"
        t.optOpc(2).Value = True
        t.CRTBAR1.Clica("IMPRIME")
        t.optOpc(0).Value = True
        Escolhe(t, 2, "1")
        Escolhe(t, 2, Nothing)
        t.CRTBAR1.Clica("IMPRIME")
        t.opEstrLot(0).Value = True
        t.CRTBAR1.Clica("IMPRIME")
        ' Age and service-time boxes take digits, salary boxes also a comma (a period becomes one); any other key is cancelled.
        Assert.Equal({"7", Nothing, Nothing, ",", ",", Nothing},
                     {Sessao.Tecla(t.txtidade(0), "7"c), Sessao.Tecla(t.txtidade(0), "a"c), Sessao.Tecla(t.txttempo(0), "a"c),
                      Sessao.Tecla(t.txtnivelsal(0), "."c), Sessao.Tecla(t.txtnivelsal(0), ","c), Sessao.Tecla(t.txtnivelsal(0), "a"c)})
        Assert.Equal({CR77Lib.oErr.CR_TextoMsg(22), CR77Lib.oErr.CR_TextoMsg(22), "Informe a Lotação!", CR77Lib.oErr.CR_TextoMsg(449), CR77Lib.oErr.CR_TextoMsg(264)}, Sessao.Mensagens.ToArray())
        Assert.False(IO.Directory.Exists(Saida))
    End Sub
End Class
