Imports System.IO
Imports Indic

''' <summary>Indicadores > Perfil Estatístico > Dependentes: the dependants profile report (raprdp).</summary>
Public Class PerfilDependentesTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh folder named after a new GUID, because xUnit builds a new instance of
    ''' the class for every test. Reports printed in one test therefore never mix with those of
    ''' another test, or with a run that was left unfinished.
    ''' </summary>
    Private ReadOnly saida As String = Path.Combine(Path.GetTempPath(), "perfd-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' The folder exists, and INDIC_RELATORIO_SAIDA points to it, before any screen opens. Imprime
    ''' can then find raprdp.txt in this folder after printing.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(saida)
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", saida)
    End Sub

    ''' <summary>
    ''' Teardown undoes the constructor and AbreTela. Open previews are closed first, then the
    ''' variable is cleared and the folder is deleted recursively. After that the MDI is closed, and
    ''' Limpa removes the fixture rows.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a copy first, because closing a form changes OpenForms while it is being
        ' enumerated.
        For Each f In System.Windows.Forms.Application.OpenForms.OfType(Of ReportEngine.PreviewWindow)().ToList()
            f.Close()
        Next
        Environment.SetEnvironmentVariable("INDIC_RELATORIO_SAIDA", Nothing)
        Directory.Delete(saida, True)
        Sessao.FechaMDI()
        Limpa()
    End Sub

    ''' <summary>
    ''' Deletes only this fixture's own data: person codes 9701 to 9709 and the listed type,
    ''' benefit, branch and lotação codes. Other rows in the shared tables stay. It returns at once
    ''' when CR77LibLogin.HSIS.BDConexao is Nothing.
    ''' </summary>
    Private Shared Sub Limpa()
        If CR77LibLogin.HSIS.BDConexao Is Nothing Then Return
        ' Each string is a table and its person column, and the loop completes the filter. For
        ' example, the first string gives "DELETE FROM DEPENDENTE WHERE depCodPessoa BETWEEN 9701
        ' AND 9709".
        For Each t In {"DEPENDENTE WHERE depCodPessoa", "MATRICULA_EXTERNA WHERE mteCodPessoa", "PESSOA_PESS WHERE pesCodPessoa", "PESSOA_FUNC WHERE pfuCodPessoa"}
            Sessao.Executa("DELETE FROM " & t & " BETWEEN 9701 AND 9709")
        Next
        Sessao.Executa("DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa IN ('D1', 'D2')")
        Sessao.Executa("DELETE FROM TIPO_DEPENDENTE WHERE tdpTipoDepend IN ('DF', 'DC', 'DP')")
        Sessao.Executa("DELETE FROM TIPBENEF WHERE cadCodDetAssunto IN ('DB1', 'DB2')")
        Sessao.Executa("DELETE FROM FILIAL WHERE filCodEmpresa = '001' AND filNroFilial IN (1, 2)")
        Sessao.Executa("DELETE FROM LOTACAO WHERE lotCodEmpresa = '001' AND lotCodLotacao IN ('01.001', '01.002')")
        Sessao.Executa("DELETE FROM ESTRUTURA_LOTACAO WHERE eslLotacaoNroSeql = 1")
    End Sub

    ''' <summary>
    ''' The screen, opened from the menu, on employees 9701 (branch 1, lotação 01.001) and 9702 (branch 2)
    ''' of company 001, 9703 of company 002 (branch 1, 01.001) and 9704 of person type D2, whose
    ''' dependants are of types DF, DC and DP, one of them deceased.
    ''' </summary>
    Private Function AbreTela() As f76DepRelPerfilEstatistico
        Dim mdi = Sessao.AbreMDI()
        ' Runs before seeding, so rows left by an earlier failed run don't stay in the tables when
        ' the INSERTs below run.
        Limpa()
        Sessao.Executa("INSERT INTO TIPO_PESSOA VALUES ('D1', 'Empregado', 1, 1), ('D2', 'Estagiário', 1, 1)")
        Sessao.Executa("INSERT INTO TIPO_DEPENDENTE VALUES ('DF', 'Filho'), ('DC', 'Cônjuge'), ('DP', 'Pais')")
        Sessao.Executa("INSERT INTO TIPBENEF VALUES ('DB1', 'Imposto de renda'), ('DB2', 'Salário-família')")
        Sessao.Executa("INSERT INTO FILIAL VALUES ('001', 1, 'Matriz', 0), ('001', 2, 'Sul', 0)")
        Sessao.Executa("INSERT INTO LOTACAO VALUES ('001', '01.001', 'Vendas', 0), ('001', '01.002', 'Compras', 0)")
        Sessao.Executa("INSERT INTO ESTRUTURA_LOTACAO VALUES (1, 'Diretoria', 2)")
        ' 9703 is enrolled in company 002, so the company filter must exclude it even though it
        ' sits in branch 1 and lotação 01.001 like 9701.
        Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroFilial) VALUES ('001', 9701, 1), ('001', 9702, 2), ('002', 9703, 1), ('001', 9704, 1)")
        Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa, pesNomeExtenso) VALUES (9701, 'D1', 'Ana'), (9702, 'D1', 'Bruno'), (9703, 'D1', 'Carla'), (9704, 'D2', 'Davi')")
        Sessao.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao) VALUES (9701, '01.001'), (9702, '01.002'), (9703, '01.001'), (9704, '01.001')")
        ' The last column is 0, NULL or 1. Ana Falecido has 1, and the first test expects it left
        ' out. Ana Marido has NULL and is still printed. Ana Mãe (DP) is dropped because Preenche
        ' does not tick DP.
        Sessao.Executa("INSERT INTO DEPENDENTE VALUES (9701, 1, 'Ana Filha', '2015-03-10', 'DF', 'DB1', 0)," &
                       " (9701, 2, 'Ana Marido', '1980-07-01', 'DC', 'DB2', NULL), (9701, 3, 'Ana Falecido', '2010-01-01', 'DF', 'DB1', 1)," &
                       " (9701, 4, 'Ana Mãe', '1950-01-01', 'DP', 'DB1', 0), (9702, 1, 'Bruno Filho', '2020-05-05', 'DF', 'DB2', 0)," &
                       " (9703, 1, 'Carla Filho', '2012-02-02', 'DF', 'DB1', 0), (9704, 1, 'Davi Filho', '2018-08-08', 'DF', 'DB1', 0)")
        ' The dependants screen is item 1 of the Perfil menu array, and Sessao.Tela fetches the
        ' form that the click opened.
        mdi.mnuIndicPerfilOpc(1).PerformClick()
        Return Sessao.Tela(Of f76DepRelPerfilEstatistico)(mdi)
    End Function

    ''' <summary>Selects in the list exactly the items whose code (the text before "-") is given.</summary>
    Private Shared Sub Marca(lista As VBLibrary.VB6ListBox, ParamArray codigos As String())
        ' Every item is set, not only the given ones, so a call with no codes clears the whole
        ' list. An item "D1-Empregado" splits to "D1", so a code that itself contains "-" could
        ' never match.
        For i = 0 To lista.ListCount - 1
            lista.Selected(i) = codigos.Contains(lista.List(i).Split("-"c)(0))
        Next
    End Sub

    ''' <summary>
    ''' The baseline valid selection: person type D1, dependant types DF and DC (DP left out), and
    ''' both benefit types.
    ''' </summary>
    Private Shared Sub Preenche(tela As f76DepRelPerfilEstatistico)
        Marca(tela.lstTpPes, "D1")
        Marca(tela.lstTpDep, "DF", "DC")
        Marca(tela.lstTpBen, "DB1", "DB2")
    End Sub

    ''' <summary>Picks the code in the pick list that button cmdPLst(botao) opens.</summary>
    Private Shared Sub Escolhe(tela As f76DepRelPerfilEstatistico, botao As Integer, codigo As String)
        ' The pick list opens modally. The handler is called with that form, picks the code and
        ' confirms, so PerformClick returns without a user. The handler is set back to Nothing
        ' afterwards so later modal forms are not answered by it.
        VBLibrary.VB6Methods.ModalHandler = Sub(f)
                                                Dim p As CRPLst80.fPickList = f
                                                p.SelecionaCodigo(codigo)
                                                p.Confirma()
                                            End Sub
        tela.cmdPLst(botao).PerformClick()
        VBLibrary.VB6Methods.ModalHandler = Nothing
    End Sub

    ''' <summary>Prints; gives the output's formula values by name, and the dependants' names in nomes.</summary>
    Private Function Imprime(tela As f76DepRelPerfilEstatistico, ByRef nomes As String()) As Dictionary(Of String, String)
        Dim arq = Path.Combine(saida, "raprdp.txt")
        ' Deleting the old output makes sure the lines read below come from this print. If nothing
        ' is written, ReadAllLines throws instead of returning stale content.
        If File.Exists(arq) Then File.Delete(arq)
        tela.CRTBAR1.Clica("IMPRIME")
        ' Checked before reading the file, so a refused print fails on its message and not on a
        ' missing file.
        Assert.Empty(Sessao.Mensagens)
        Dim linhas = File.ReadAllLines(arq)
        ' Header lines run up to the first blank line. The blank line and the one after it are
        ' skipped, and each remaining tab-separated line gives its eighth field, the dependant's
        ' name.
        nomes = linhas.SkipWhile(Function(l) l <> "").Skip(2).Select(Function(l) l.Split(vbTab(0))(7)).ToArray()
        ' A line "FORMULA<tab>IdadeFx1<tab>0" becomes the entry IdadeFx1 → "0". A formula name
        ' that appears twice would make ToDictionary throw.
        Return linhas.Where(Function(l) l.StartsWith("FORMULA" & vbTab)).ToDictionary(Function(l) l.Split(vbTab(0))(1), Function(l) l.Split(vbTab(0))(2))
    End Function

    <Fact>
    Public Sub Imprime_DependentesVivosDosTiposEscolhidos_ComAsFaixasDeIdade()
        Dim tela = AbreTela()
        Dim nomes As String() = Nothing
        ' The date is typed without separators; it comes back as DataRefer "2024-12-31".
        tela.txeDataFinal.Text = "31122024"
        Preenche(tela)
        ' Box 000 feeds IdadeFx1, 001 feeds IdadeFx2 and 002 feeds IdadeFx3, so box n maps to
        ' IdadeFx(n+1) and box 019 to IdadeFx20. Box 003 is left blank and reports "0" as
        ' IdadeFx4.
        tela.txtidade_000.Text = "0" : tela.txtidade_001.Text = "17" : tela.txtidade_002.Text = "18" : tela.txtidade_019.Text = "120"
        tela.chkAnalitico.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        Dim f = Imprime(tela, nomes)
        ' Carla is of company 002 and Davi of type D2. Ana Falecido is marked deceased and Ana Mãe
        ' is of the unticked DP type.
        Assert.Equal({"Ana Filha", "Ana Marido", "Bruno Filho"}, nomes)
        ' NomEmpr comes from company data this fixture doesn't seed. Analitico is "1" because of
        ' the ticked box.
        Assert.Equal({"Empresa Modelo", "4", "9", "2024-12-31", "0", "17", "18", "0", "120", "1", "1"},
                     {f("NomEmpr"), f("TpRes"), f("TpCargo"), f("DataRefer"), f("IdadeFx1"), f("IdadeFx2"), f("IdadeFx3"), f("IdadeFx4"), f("IdadeFx20"), f("EstrLot"), f("Analitico")})
    End Sub

    ''' <summary>The branch and lotação scopes keep the company (and the branch); a sub-division passes its size and name.</summary>
    <Fact>
    Public Sub Imprime_FilialELotacao_DaEmpresaCorrente_ESubdivisao()
        Dim tela = AbreTela()
        Dim nomes As String() = Nothing
        Preenche(tela)
        ' Branch scope with the first combo entry. Bruno (branch 2) and Carla (company 002, branch
        ' 1) both drop out, which shows that the company is kept alongside the branch.
        tela.optOpc(1).Value = True
        tela.CRFILIAL1.Combo.ListIndex = 0
        Imprime(tela, nomes)
        Assert.Equal({"Ana Filha", "Ana Marido"}, nomes)
        ' Picking a lotação through button 1 switches the scope to optOpc(2), as asserted below.
        ' Button 2 picks sub-division 1, seeded as 'Diretoria' with size 2, and these come back as
        ' DenomSubDv and NroPosLot.
        Escolhe(tela, 1, "01.001")
        Escolhe(tela, 2, "1")
        Assert.True(tela.optOpc(2).Value)
        Dim f = Imprime(tela, nomes)
        Assert.Equal({"Ana Filha", "Ana Marido"}, nomes)
        Assert.Equal({"4", "2", "2", "Diretoria"}, {f("TpRes"), f("EstrLot"), f("NroPosLot"), f("DenomSubDv")})
    End Sub

    <Fact>
    Public Sub Imprime_Criticas()
        Dim tela = AbreTela()
        Preenche(tela)
        ' Each bad state is printed once and then put right, so each click adds exactly one
        ' message in the order asserted at the end. Empty date gives message 22. Lotação scope
        ' with no lotação gives "Informe a Lotação!". Sub-division with none chosen gives 449.
        tela.txeDataFinal.Text = ""
        tela.CRTBAR1.Clica("IMPRIME")
        tela.txeDataFinal.Text = "31122024"
        tela.optOpc(2).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        tela.optOpc(0).Value = True
        tela.opEstrLot(1).Value = True
        tela.CRTBAR1.Clica("IMPRIME")
        tela.opEstrLot(0).Value = True
        ' Marca with no codes empties one list at a time. The three lists give messages 264, 478
        ' and 478, and Preenche restores them before the next list.
        For Each lista In {tela.lstTpPes, tela.lstTpDep, tela.lstTpBen}
            Marca(lista)
            tela.CRTBAR1.Clica("IMPRIME")
            Preenche(tela)
        Next
        ' An age box takes digits; any other key is cancelled.
        Assert.Equal({"7", Nothing}, {Sessao.Tecla(tela.txtidade(0), "7"c), Sessao.Tecla(tela.txtidade(0), "a"c)})
        Dim msg = Function(n As Integer) CR77Lib.oErr.CR_TextoMsg(n)
        Assert.Equal({msg(22), "Informe a Lotação!", msg(449), msg(264), msg(478), msg(478)}, Sessao.Mensagens.ToArray())
        ' The folder is new for this instance, so a missing raprdp.txt shows that none of the
        ' refused prints wrote output.
        Assert.False(File.Exists(Path.Combine(saida, "raprdp.txt")))
    End Sub

End Class
