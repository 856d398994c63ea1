' Builds a leave-of-absence chart report from the filters chosen on this form: person types, leave
' types, a range of up to 12 competence months, and the company, branch or specific lotação, GPS
' or area, grouped by one break criterion. sImprime builds one SQL filter used twice, first to
' count rows for the progress bar and then to read the leave records. It writes aggregated rows
' through oGrfAf keyed by station, company and report code "GRFAFAST", and the Crystal Reports
' selection formula filters on those same keys. The picklist PL1 and its Change event fill sLotac,
' iGps, sArea and nroPrm, and sImprime later reads them to build the specific-selection filters.
' The list loaders called from Form_Load size the arrays that sImprime fills from index 1.
Option Strict Off
Option Explicit On
Friend Class f76GrafAfastamento
	Inherits VBLibrary.VB6Form
  ''' <summary>
  ''' Single record object reused for every row written; key properties set on it in sImprime carry
  ''' over from one Salva call to the next.
  ''' </summary>
  Dim oGrfAf As New o76GrafAfastamento
  ''' <summary>
  ''' Holds first the count query and then the detail query; closed in sImprime's shared cleanup
  ''' block.
  ''' </summary>
  Dim dset As ADODB.Recordset

  Dim DescrTpPes As String = ""
  Dim DescrTpAfast As String = ""
  ''' <summary>
  ''' sLotac, sArea and iGps hold the code picked in the picklist for the active break criterion.
  ''' opCriQbr_Click clears them so a code from another criterion is never used as a filter.
  ''' </summary>
  Dim sLotac As String = ""
  Dim sArea As String = ""
  Dim iGps As Short
  ''' <summary>
  ''' Last person handled in the record loop, so the zero-row phase runs once per person while their
  ''' records stay consecutive in the ordered result.
  ''' </summary>
  Dim lCodPessoaAnt As Integer

  ''' <summary>
  ''' Value chosen in the structure picklist (index 2); sImprime passes it to
  ''' CR_f76LotacaoNroPosicoes to get the lotação prefix length.
  ''' </summary>
  Dim nroPrm As Short

  ''' <summary>
  ''' Sized by the list loaders to the number of listed items plus one; sImprime fills slots 1 to n
  ''' and leaves slot 0 unused. vtNmTpAfast keeps the description part after the hyphen.
  ''' </summary>
  Dim vtTpPess() As Object
  Dim vtTpAfast() As Object
  Dim vtNmTpAfast() As Object

  Dim intTpRes As Short
  Dim iNroFilial As Short


  ''' <summary>
  ''' Replaced with a fresh instance in Form_Load before its preview settings are applied.
  ''' </summary>
  Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

  ''' <summary>
  ''' These control arrays are built in InitializeComponents from the controls listed there, in the
  ''' order listed.
  ''' </summary>
  Public opAvaliacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public opEstrLot As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
  Public opCriQbr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public opGeracao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public optOpcEmis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

  ''' <summary>
  ''' The override wraps the designer initialisation and builds the control arrays while
  ''' ObjectIsInitializing is True.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    MyBase.New()
    InitializeComponents()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub InitializeComponents()
    Me.ObjectIsInitializing = True
    InitializeComponent()
    opAvaliacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAvaliacao_000, opAvaliacao_001})
    opEstrLot = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEstrLot_000, opEstrLot_001})
    cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_002, cmdPLst_001})
    opCriQbr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCriQbr_001, opCriQbr_000, opCriQbr_002})
    opGeracao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGeracao_001, opGeracao_000})
    optOpcEmis = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpcEmis_000, optOpcEmis_001, optOpcEmis_002})
    optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_001, optOpc_000})
    Me.ObjectIsInitializing = False
  End Sub

  ''' <summary>
  ''' Fills the leave-type list with "code-description" items and sizes vtTpAfast and vtNmTpAfast to
  ''' match. The filter compares codes as strings, not numbers, so "100" passes because "1" sorts
  ''' before "5", while "7" does not pass. Any error is reported and the routine exits.
  ''' </summary>
  Private Sub sCarregaTpAfast(ByRef pLstTpPess As VBLibrary.VB6CheckedListBox)
    Dim Conta As Short
    Dim oTpAfast As New oTipoAfast
    CR77LibLogin.SetaConexao(oTpAfast.BD)
    'Cria o Set dos Tipos de Afastamento
    On Error GoTo Err_Rtn
    oTpAfast.TotalSet = True
    oTpAfast.MontaSet()
    Conta = 0
    ' Reads the set until Retorno is nonzero, and LeProximo moves to the next row. Only kept items
    ' are counted.
    While oTpAfast.Retorno = 0
      If oTpAfast.TipoAfastamento < "50" Then
        pLstTpPess.AddItem(oTpAfast.TipoAfastamento & "-" & oTpAfast.Denominacao, -1)
        Conta = Conta + 1
      End If
      oTpAfast.LeProximo()
    End While
    ' Conta kept items give slots 0 to Conta, so sImprime can index them 1 to Conta.
    ReDim vtTpAfast(Conta)
    ReDim vtNmTpAfast(Conta)
Sai_Rtn:
    Exit Sub
Err_Rtn:
    CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Afastamento")
    Resume Sai_Rtn
  End Sub

  ''' <summary>
  ''' Unchecks every person type; cmdSelTodos_Click does the reverse.
  ''' </summary>
  Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
    Dim J As Short
    For J = 0 To lstTpPes.ListCount - 1
      lstTpPes.Selected(J) = False
    Next J
  End Sub

  ''' <summary>
  ''' Unchecks every leave type; cmdSelTpAfTodos_Click does the reverse.
  ''' </summary>
  Private Sub cmdDesmTpAfTodos_Click() Handles cmdDesmTpAfTodos.Click
    Dim J As Short
    For J = 0 To lstTpAfast.ListCount - 1
      lstTpAfast.Selected(J) = False
    Next J
  End Sub

  ''' <summary>
  ''' Validates the filters, rebuilds the report rows in two phases per person, then runs the
  ''' report. Phase 1 writes a zero row for each selected leave type and competence. Phase 2 adds
  ''' each leave record's days, or a count of 1, into the row for every month the leave overlaps.
  ''' Every exit path after processing starts runs through Error_Ret.
  ''' </summary>
  Private Sub sImprime()
    Dim itm As Short
    Dim SRec As String = ""
    Dim Separador As Short
    Dim iTpPess As Short
    Dim x As Short
    Dim sql As String = ""
    Dim SQls As String = ""
    Dim pctPasso As Object = Nothing
    Dim dtInicCmp As Object = Nothing
    Dim dtInicAfast As Object = Nothing
    Dim dtFimCmp As Object = Nothing
    Dim dtFimAfast As Object = Nothing
    Dim iRet As Short
    On Error GoTo Trata_Erro
    DescrTpPes = ""
    iTpPess = 0
    ' Each checked item contributes its code, the text before the first hyphen, both to vtTpPess
    ' and to the comma list shown on the report. For example, "01-Worker" gives "01".
    For itm = 0 To lstTpPes.ListCount - 1
      If lstTpPes.Selected(itm) Then
        SRec = lstTpPes.List(itm)
        Separador = InStr(SRec, "-")
        SRec = Strings.Left(SRec, Separador - 1)
        iTpPess = iTpPess + 1
        vtTpPess(iTpPess) = SRec
        If DescrTpPes = "" Then
          DescrTpPes = SRec
        Else
          DescrTpPes = DescrTpPes & "," & SRec
        End If
      End If
    Next itm
    ' At least one person type is required, so the OR group built later always has an opening term
    ' and stays balanced.
    If iTpPess = 0 Then
      CR77Lib.oErr.CR_Msg(264, 64, "Crítica")
      lstTpPes.SetFocus()
      Exit Sub
    End If

    'Carrega tipos Afastamentos
    DescrTpAfast = ""
    Dim iTpAfast As Short = 0
    For itm = 0 To lstTpAfast.ListCount - 1
      If lstTpAfast.Selected(itm) Then
        SRec = lstTpAfast.List(itm)
        Separador = InStr(SRec, "-")
        SRec = Strings.Left(SRec, Separador - 1)
        iTpAfast = iTpAfast + 1
        vtTpAfast(iTpAfast) = SRec
        If DescrTpAfast = "" Then
          DescrTpAfast = SRec
        Else
          DescrTpAfast = DescrTpAfast & "," & SRec
        End If
        SRec = lstTpAfast.List(itm)
        ' Mid from one past the hyphen keeps the description. For example, "07-Medical" stores
        ' "07" as the code and "Medical" as the name.
        SRec = Mid(SRec, Separador + 1)
        vtNmTpAfast(iTpAfast) = SRec
      End If
    Next itm

    If iTpAfast = 0 Then
      VBLibrary.VB6Methods.MsgBox6("Nenhum Tipo de Afastamente foi selecionado!", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Crítica")
      lstTpAfast.SetFocus()
      Exit Sub
    End If

    If Not VBLibrary.VB6Methods.IsDate6(txeDataInicial.FormattedText) Then
      CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
      txeDataInicial.SetFocus()
      Exit Sub
    ElseIf Not VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
      CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
      txeDataFinal.SetFocus()
      Exit Sub
    End If

    ' Turns the dd/mm/yyyy text into a yyyymm integer. Year 2023 and month 11 give 202311, so
    ' competences can be compared and incremented as numbers.
    Dim vld_pd_ini As Integer = CInt(Val(Mid(txeDataInicial.FormattedText, 7, 4) & Mid(txeDataInicial.FormattedText, 4, 2)))
    Dim vld_pd_fin As Integer = CInt(Val(Mid(txeDataFinal.FormattedText, 7, 4) & Mid(txeDataFinal.FormattedText, 4, 2)))
    ' Only year and month are compared, so two dates in the same month pass whatever their days.
    If vld_pd_ini > vld_pd_fin Then
      CR77Lib.oErr.CR_Msg(283, 16, "Crítica")
      txeDataFinal.SetFocus()
      Exit Sub
    End If


    'Valida intervalo de competência
    Dim aa, mm As Short
    ' Counts competences inclusively. Start 202311 and end 202402 step through 202312, 202401,
    ' 202402 and 202403, stopping after four passes with cntCom = 4. The loop body always runs at
    ' least once.
    Dim cntCom As Short = 0
    Dim cmpInic As Integer = vld_pd_ini
    Do
      cntCom = cntCom + 1
      ' Option Strict Off lets the integer be cut as text: its first four characters are the year
      ' and its last two the month.
      aa = CShort(Val(Strings.Left(cmpInic, 4)))
      mm = CShort(Val(Strings.Right(cmpInic, 2)))
      mm = mm + 1
      If mm = 13 Then
        aa = aa + 1
        mm = 1
      End If
      ' The pad formats keep four year digits and two month digits. 202312 becomes 2024 and 01,
      ' which gives 202401.
      cmpInic = CInt(VBLibrary.VB6Methods.Format6(aa, "000#", 0, 0) & VBLibrary.VB6Methods.Format6(mm, "0#", 0, 0))
    Loop Until cmpInic > vld_pd_fin

    ' Twelve competences are accepted; thirteen or more are rejected.
    If cntCom > 12 Then
      Dim msg As String = "O intervalo de seleção de competências abrange um período superior a 12 competências!"
      VBLibrary.VB6Methods.MsgBox6(msg, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Crítica")
      Exit Sub
    End If

    If optOpc.Item(2).Value Then 'critério é a seleção específica
      If Trim(txNomeSelEspecifica.Text) = "" Then
        VBLibrary.VB6Methods.MsgBox6("Informe a seleção específica!", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Crítica")
        cmdPLst.Item(1).SetFocus()
        Exit Sub
      End If
    End If

    ' x is the lotação prefix length used for structure filtering, ordering and grouping. It is
    ' read only in branches that also require opCriQbr.Item(0).
    If opCriQbr.Item(0).Value Then 'Criterio de quebra por lotação
      If opEstrLot.Item(1).Value Then 'Opção Sub-divisão
        If optOpcEmis.Item(2).Value = True Then  'Opção lotação
          If txSubDvLot.Text = "" Then
            CR77Lib.oErr.CR_Msg(449, 16, "Crítica")
            Me.cmdPLst.Item(2).SetFocus()
            Exit Sub
          End If
          x = CR77Lib.oModObj.CR_f76LotacaoNroPosicoes(nroPrm)
        Else 'Opção Empresa ou Filial
          x = 17
        End If
      Else 'Opção Inteiro
        x = 17
      End If
    End If

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    oGrfAf.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
    oGrfAf.NroEstacao = CR77LibLogin.HSIS.NroEstacao
    oGrfAf.CodRelatorio = "GRFAFAST"
    ' Called after station, company and report code are set, which are the same keys the report
    ' selection formula uses below.
    oGrfAf.Exclui(False, -1)
    With CR77Lib.oProgresso
      .CR_iAtivaGlobal = False
      .CR_iPermiteInterromper = False
      .CR_iTituloJanela = "Gráficos Afastamentos"
      .CR_iTituloProcesso = "Processando..."
    End With
    ' Shared FROM/WHERE tail, prefixed later once with a COUNT and once with SELECT *.
    sql = " FROM"
    sql = sql & " MATRICULA_EXTERNA, PESSOA_PESS, PESSOA_FUNC, PESSOA_FIS_FUNC, HIST_AFASTAMENTO, TIPO_AFASTAMENTO"
    ' The area table is joined only when emission is by group and the criterion is area, because
    ' only then does CodArea appear in the filter or ORDER BY. Choosing a specific selection
    ' forces group emission through optOpc_Click.
    If optOpcEmis.Item(2).Value And opCriQbr.Item(2).Value Then
      sql = sql & " ,CAD_AREA_LOTACAO"
    End If
    ' Embedded single quotes are doubled so the value stays one SQL string literal; the same is
    ' done for every text value below.
    sql = sql & " WHERE mteCodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
    sql = sql & " AND mteCodPessoa = pesCodPessoa"
    sql = sql & " AND pesCodPessoa = pfuCodPessoa"
    sql = sql & " AND pfuCodPessoa = pffCodPessoa"
    sql = sql & " AND pfuCodPessoa = hafCodPessoa"
    sql = sql & " AND hafTipoAfastamento=tafTipoAfastamento"
    If optOpcEmis.Item(2).Value And opCriQbr.Item(2).Value Then
      sql = sql & " AND pfuCodLotacao=CodLotacao"
    End If
    ' Branch and specific selections both filter on the branch chosen in cbFilial; specific
    ' selection then adds the criterion filter.
    If optOpc.Item(1).Value Then
      sql = sql & " AND mteNroFilial = " & cbFilial.ItemData(cbFilial.ListIndex)
    ElseIf optOpc.Item(2).Value Then
      sql = sql & " AND mteNroFilial = " & cbFilial.ItemData(cbFilial.ListIndex)
      If opCriQbr.Item(0).Value Then 'Critério de Seleção de Lotação
        If opEstrLot.Item(0).Value Then 'lotação inteira
          sql = sql & " AND pfuCodLotacao = '" & Replace(sLotac, "'", "''") & "'"
        Else 'estrutura lotação
          ' The substring function name depends on the database class. Each branch compares the
          ' first x characters of pfuCodLotacao with the same prefix of sLotac.
          If CR77LibLogin.HSIS.BDClasse = 0 Then
            sql = sql & " AND mid(pfuCodLotacao,1," & x & ") = '" & Replace(Strings.Left(sLotac, x), "'", "''") & "'"
          ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
            sql = sql & " AND Substr(pfuCodLotacao,1," & x & ") = '" & Replace(Strings.Left(sLotac, x), "'", "''") & "'"
          ElseIf CR77LibLogin.HSIS.BDClasse = 2 Then
            sql = sql & " AND Substring(pfuCodLotacao,1," & x & ") = '" & Replace(Strings.Left(sLotac, x), "'", "''") & "'"
          ElseIf CR77LibLogin.HSIS.BDClasse = 3 Then ' 3 = Informix
            sql = sql & " AND Substr(pfuCodLotacao,1," & x & ") = '" & Replace(Strings.Left(sLotac, x), "'", "''") & "'"
          End If
        End If
      ElseIf opCriQbr.Item(1).Value Then 'Cód. GPS
        sql = sql & " AND pfuCodGRPS = " & iGps
      Else    'Área Física
        sql = sql & " AND CodArea = '" & Replace(sArea, "'", "''") & "'"
      End If
    End If
    ' Selected codes are joined with OR inside one pair of parentheses, so they combine with the
    ' AND terms as a single condition.
    For itm = 1 To iTpPess 'carrega tipos de pessoa selecionados
      If itm = 1 Then
        sql = sql & " AND (pesTipoPessoa = '" & Replace(CStr(vtTpPess(itm)), "'", "''") & "'"
      Else
        sql = sql & " OR pesTipoPessoa = '" & Replace(CStr(vtTpPess(itm)), "'", "''") & "'"
      End If
    Next itm
    sql = sql & ")"

    For itm = 1 To iTpAfast 'carrega tipos de afastamentos selecionados
      If itm = 1 Then
        sql = sql & " AND (hafTipoAfastamento = '" & Replace(CStr(vtTpAfast(itm)), "'", "''") & "'"
      Else
        sql = sql & " or hafTipoAfastamento =  '" & Replace(CStr(vtTpAfast(itm)), "'", "''") & "'"
      End If
    Next itm
    sql = sql & ")"

    ' Keeps leaves that overlap the range: started on or before the final date, and returned on or
    ' after the initial date or not yet returned. People terminated on or before the final date
    ' are excluded.
    sql = sql & " AND hafDataInicioAfast <= " & CR77Lib.oLib.CR_FormatData(txeDataFinal.FormattedText, CR77LibLogin.HSIS.BDClasse)
    sql = sql & " AND (hafDataRetorno >=" & CR77Lib.oLib.CR_FormatData(txeDataInicial.FormattedText, CR77LibLogin.HSIS.BDClasse)
    sql = sql & " OR hafDataRetorno is Null)"
    sql = sql & " AND (pffDtRescisao > " & CR77Lib.oLib.CR_FormatData(txeDataFinal.FormattedText, CR77LibLogin.HSIS.BDClasse)
    sql = sql & " OR pffDtRescisao is Null)"

    'SELECT Totais a processar
    SQls = "SELECT Count(hafCodPessoa) as Total"
    SQls = SQls & sql
    dset = CR77LibLogin.HSIS.BDConexao.Execute(SQls, , 0)

    ' No rows: message, then the shared cleanup, skipping processing and the report.
    If dset.Fields("Total").Value = 0 Then
      CR77Lib.oErr.CR_Msg(289, 16, "Crítica")
      CR77Lib.oProgresso.CR_Termina()
      GoTo Error_Ret
    End If
    Dim qtdReg As Long = CLng(dset.Fields("Total").Value)
    ' Percent per progress unit. For example, 10 rows, 2 types and 4 competences give 100 /
    ' (10*2*4 + 4) = 100/84.
    pctPasso = 100 / ((qtdReg * CShort(iTpAfast * cntCom)) + cntCom)
    SQls = "SELECT * "
    SQls = SQls & sql
    ' Every ordering ends with person and leave start, so all records of one person are
    ' consecutive within a group, which the lCodPessoaAnt check relies on.
    If optOpcEmis.Item(0).Value Then 'Critério de Emissão é por Empresa
      SQls = SQls & " ORDER BY hafCodPessoa, hafDataInicioAfast ASC"
    ElseIf optOpcEmis.Item(1).Value Then 'Critério de Emissão é por Filial
      SQls = SQls & " ORDER BY mteNroFilial,  hafCodPessoa, hafDataInicioAfast ASC"
    ElseIf optOpcEmis.Item(2).Value Then 'Critério de Emissão é por Lotação
      If opCriQbr.Item(0).Value Then 'critério de Quebra por Lotação
        If opEstrLot.Item(1).Value Then 'estrutura lotação
          If CR77LibLogin.HSIS.BDClasse = 0 Then
            SQls = SQls & " ORDER BY mteNroFilial, Mid(pfuCodLotacao, 1, " & x & "),  hafCodPessoa, hafDataInicioAfast ASC"
          ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
            SQls = SQls & " ORDER BY mteNroFilial, Substr(pfuCodLotacao, 1, " & x & "),  hafCodPessoa, hafDataInicioAfast ASC"
          ElseIf CR77LibLogin.HSIS.BDClasse = 2 Then
            SQls = SQls & " ORDER BY mteNroFilial, Substring(pfuCodLotacao, 1, " & x & "),  hafCodPessoa, hafDataInicioAfast ASC"

          ElseIf CR77LibLogin.HSIS.BDClasse = 3 Then ' 3 = Informix
            SQls = SQls & " ORDER BY mteNroFilial, Substr(pfuCodLotacao, 1, " & x & "),  hafCodPessoa, hafDataInicioAfast ASC"
          End If
        Else 'Inteiro
          SQls = SQls & " ORDER BY mteNroFilial, pfuCodLotacao, hafCodPessoa, hafDataInicioAfast ASC"
        End If
      ElseIf opCriQbr.Item(1).Value Then   'cód. gps
        SQls = SQls & " ORDER BY mteNroFilial, pfuCodGRPS, hafCodPessoa, hafDataInicioAfast ASC"
      Else 'área
        SQls = SQls & " ORDER BY mteNroFilial, CodArea, hafCodPessoa, hafDataInicioAfast ASC"
      End If
    End If
    dset.Close()
    dset = CR77LibLogin.HSIS.BDConexao.Execute(SQls, , 0)
    Dim oQbrArea As o76GrafAfastamento
    oQbrArea = oGrfAf
    With oQbrArea
      .NroEstacao = CR77LibLogin.HSIS.NroEstacao
      .CodRelatorio = "GRFAFAST"
      .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
      ' Report type follows the break criterion (1 lotação, 2 GPS, 3 area). The lotação break
      ' level is 0 unless emission is by lotação.
      If opCriQbr.Item(0).Value Then    'lotação
        .TipoRelatorio = 1
      ElseIf opCriQbr.Item(1).Value Then    'gps
        .TipoRelatorio = 2
      Else    'área fisica
        .TipoRelatorio = 3
      End If
      If optOpcEmis.Item(0).Value = True Then
        .TipoQuebraRelatorio = 1 'empresa
        .TipoQuebraLotacao = 0 'não se aplica
      ElseIf optOpcEmis.Item(1).Value = True Then
        .TipoQuebraRelatorio = 2 'Filial
        .TipoQuebraLotacao = 0 'não se aplica
      Else
        .TipoQuebraRelatorio = 3 'Lotação
        If opCriQbr.Item(0).Value = True Then 'Lotação
          If opEstrLot.Item(0).Value = True Then
            .TipoQuebraLotacao = 1   'Inteiro
          Else
            .TipoQuebraLotacao = 2   'Sub-divisão
          End If
        Else
          .TipoQuebraLotacao = 0   'não se aplica
        End If
      End If
    End With
    oQbrArea = Nothing

    'Inicia processo de montagem do gráfico
    Dim iProcessado As Integer = 0
    lCodPessoaAnt = 0
    Dim intCount1 As Long = 0
    While Not dset.EOF
      intCount1 = intCount1 + 1
      ' First record of a new person: set group keys from the emission and criterion options, then
      ' run phase 1.
      If lCodPessoaAnt <> dset.Fields("mteCodPessoa").Value Then
        'Validar período (competência) de abrangência
        If optOpcEmis.Item(0).Value Then  'Empresa
          ' Unused group keys get the fixed placeholder or 0, so rows differ only in the keys that
          ' apply to the chosen emission.
          oGrfAf.NroFilial = 0
          oGrfAf.CodLotacao = "xxxxxxxxxxxxxxxxx"
          oGrfAf.CodGPS = 0
          oGrfAf.CodArea = "xxxxxxxxxxxxxxxxx"
          oGrfAf.CodPessoa = CInt(dset.Fields("mteCodPessoa").Value)
        ElseIf optOpcEmis.Item(1).Value Then 'Filial
          oGrfAf.NroFilial = CShort(dset.Fields("mteNroFilial").Value)
          oGrfAf.CodLotacao = "xxxxxxxxxxxxxxxxx"
          oGrfAf.CodGPS = 0
          oGrfAf.CodArea = "xxxxxxxxxxxxxxxxx"
          oGrfAf.CodPessoa = CInt(dset.Fields("mteCodPessoa").Value)
        Else   'Lotação
          oGrfAf.NroFilial = CShort(dset.Fields("mteNroFilial").Value)
          If opCriQbr.Item(0).Value Then
            If opEstrLot.Item(0).Value = True Then
              oGrfAf.CodLotacao = CStr(dset.Fields("pfuCodLotacao").Value)
            Else
              ' Sub-division grouping keeps only the first x characters, so people in sub-lotações
              ' sharing that prefix fall into one group.
              oGrfAf.CodLotacao = Strings.Left(CStr(dset.Fields("pfuCodLotacao").Value), x)
            End If
            oGrfAf.CodGPS = 0
            oGrfAf.CodArea = "xxxxxxxxxxxxxxxxx"
            oGrfAf.CodPessoa = CInt(dset.Fields("mteCodPessoa").Value)
          ElseIf opCriQbr.Item(1).Value Then    'GPS
            oGrfAf.CodLotacao = "xxxxxxxxxxxxxxxxx"
            oGrfAf.CodGPS = CShort(dset.Fields("pfuCodGRPS").Value)
            oGrfAf.CodArea = "xxxxxxxxxxxxxxxxx"
            oGrfAf.CodPessoa = CInt(dset.Fields("mteCodPessoa").Value)
          Else    'AREA
            oGrfAf.CodLotacao = "xxxxxxxxxxxxxxxxx"
            oGrfAf.CodGPS = 0
            oGrfAf.CodArea = CStr(dset.Fields("CodArea").Value)
            oGrfAf.CodPessoa = CInt(dset.Fields("mteCodPessoa").Value)
          End If
        End If
        ' Phase 1: a zero-valued row is saved for every selected type and competence of this
        ' person.
        For itm = 1 To iTpAfast

          oGrfAf.TipoAfastamento = vtTpAfast(itm)
          oGrfAf.DenominacaoAfastamento = vtNmTpAfast(itm)
          cmpInic = vld_pd_ini
          Do
            oGrfAf.Competencia = cmpInic
            oGrfAf.Valor = 0
            oGrfAf.SomaValor = 1
            oGrfAf.Salva(1, False)
            aa = CShort(Val(Strings.Left(cmpInic, 4)))
            mm = CShort(Val(Strings.Right(cmpInic, 2)))
            mm = mm + 1
            If mm = 13 Then
              aa = aa + 1
              mm = 1
            End If
            iRet = CR77LibView.CR_fSetProgresso("Gráficos Afastamentos...", 1, "Processando Afastamentos...: " & itm & "/" & iTpAfast & " - Competência: " & Strings.Left(cmpInic, 4) & "/" & Strings.Right(cmpInic, 2) & " de " & Strings.Left(vld_pd_fin, 4) & "/" & Strings.Right(vld_pd_fin, 2), "Processo: " & intCount1 & "/" & qtdReg & " - Fase 1/2", iProcessado * pctPasso)
            VBLibrary.VB6Methods.DoEvents6()
            ' Exits after the last competence is saved, so iProcessado grows cntCom - 1 times per
            ' type here.
            If CInt(VBLibrary.VB6Methods.Format6(aa, "000#", 0, 0) & VBLibrary.VB6Methods.Format6(mm, "0#", 0, 0)) > vld_pd_fin Then Exit Do
            iProcessado = iProcessado + 1
            cmpInic = CInt(VBLibrary.VB6Methods.Format6(aa, "000#", 0, 0) & VBLibrary.VB6Methods.Format6(mm, "0#", 0, 0))
          Loop
        Next itm
        ' Stored only after phase 1, so later records of this person skip it.
        lCodPessoaAnt = dset.Fields("mteCodPessoa").Value
      Else
        ' Records of a person already seen skip phase 1 but still advance the progress bar by the
        ' equivalent amount.
        iProcessado = iProcessado + CShort(iTpAfast * cntCom)
        iRet = CR77LibView.CR_fSetProgresso("Gráficos Afastamentos...", 1, "Processando Afastamentos...: " & iTpAfast & "/" & iTpAfast & " - Competência: " & Strings.Left(vld_pd_fin, 4) & "/" & Strings.Right(vld_pd_fin, 2) & " de " & Strings.Left(vld_pd_fin, 4) & "/" & Strings.Right(vld_pd_fin, 2), "Processo: " & intCount1 & "/" & qtdReg & " - Fase 1/2", iProcessado * pctPasso)
        VBLibrary.VB6Methods.DoEvents6()
      End If

      ' Phase 2: every competence in the range is checked against the current leave record.
      Dim cmpInicAux As Integer = vld_pd_ini 'competência inicial
      Do
        aa = CShort(Val(Strings.Left(cmpInicAux, 4)))
        mm = CShort(Val(Strings.Right(cmpInicAux, 2)))
        ' The first and the last day of the competência month.
        dtInicCmp = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(mm, "0#", 0, 0) & "/" & aa, "dd/mm/yyyy", 0, 0)
        ' Month end comes from CR_fUltimoDiaMes, so month length and leap years are handled there.
        Dim quantDias As Short = CR77Lib.oLib.CR_fUltimoDiaMes(mm, aa)
        dtFimCmp = VBLibrary.VB6Methods.Format6(quantDias & "/" & VBLibrary.VB6Methods.Format6(mm, "0#", 0, 0) & "/" & aa, "dd/mm/yyyy", 0, 0)
        ' Dates are compared as yyyy/mm/dd text, which sorts the same way as the dates themselves.
        If VBLibrary.VB6Methods.Format6(dtFimCmp, "yyyy/mm/dd", 0, 0) >= VBLibrary.VB6Methods.Format6(dset.Fields("hafDataInicioAfast").Value, "yyyy/mm/dd", 0, 0) Then
          If IsDBNull(dset.Fields("hafDataRetorno").Value) OrElse VBLibrary.VB6Methods.Format6(dtInicCmp, "yyyy/mm/dd", 0, 0) <= VBLibrary.VB6Methods.Format6(dset.Fields("hafDataRetorno").Value, "yyyy/mm/dd", 0, 0) Then
            'validar período de abrangência
            If VBLibrary.VB6Methods.Format6(dset.Fields("hafDataInicioAfast").Value, "yyyy/mm/dd", 0, 0) >= VBLibrary.VB6Methods.Format6(dtInicCmp, "yyyy/mm/dd", 0, 0) And VBLibrary.VB6Methods.Format6(dset.Fields("hafDataInicioAfast").Value, "yyyy/mm/dd", 0, 0) <= VBLibrary.VB6Methods.Format6(dtFimCmp, "yyyy/mm/dd", 0, 0) Then 'Data de Início do Afastamento maior ou igual data de inicio e menor ou igual data de fim
              ' The leave's days in the month run from the later of its start and the month start to
              ' the earlier of its return and the month end. A leave with no return runs to month end.
              dtInicAfast = dset.Fields("hafDataInicioAfast").Value
            ElseIf VBLibrary.VB6Methods.Format6(dset.Fields("hafDataInicioAfast").Value, "yyyy/mm/dd", 0, 0) < VBLibrary.VB6Methods.Format6(dtInicCmp, "yyyy/mm/dd", 0, 0) Then
              dtInicAfast = dtInicCmp
            Else
              GoTo Proximo_cmp 'Data de Início do Afastamento é maior que a data de final da competência
            End If
            If IsDBNull(dset.Fields("hafDataRetorno").Value) Then
              dtFimAfast = dtFimCmp
            ElseIf VBLibrary.VB6Methods.Format6(dset.Fields("hafDataRetorno").Value, "yyyy/mm/dd", 0, 0) > VBLibrary.VB6Methods.Format6(dtFimCmp, "yyyy/mm/dd", 0, 0) Then
              dtFimAfast = dtFimCmp
            Else
              dtFimAfast = dset.Fields("hafDataRetorno").Value
            End If

            ' DateDiff plus one counts both ends. A leave clipped to days 10 through 31 gives 21 +
            ' 1 = 22 days.
            Dim quantDiasAfast As Integer = CInt(VBLibrary.VB6VariantMethods.DateDiff6("d", dtInicAfast, dtFimAfast, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1)
            oGrfAf.Competencia = cmpInicAux
            ' Type and name come from the record rather than the arrays, so the row key matches
            ' the leave that was read.
            oGrfAf.TipoAfastamento = CStr(dset.Fields("hafTipoAfastamento").Value)
            oGrfAf.DenominacaoAfastamento = CStr(dset.Fields("tafDenominacao").Value)
            ' If a row already exists for the current keys and competence, per-day mode adds the
            ' new days to ValorOrig (5 stored + 22 = 27) and saves with mode 2. Per-employee mode
            ' writes 1, so several leaves of one type in a month still count the person once.
            If oGrfAf.BuscaChave(False) Then
              If opAvaliacao.Item(0).Value = True Then    'Por dia
                oGrfAf.SomaValor = 2
                oGrfAf.Valor = quantDiasAfast + oGrfAf.ValorOrig
              Else    'Por funcionário
                oGrfAf.SomaValor = 1
                oGrfAf.Valor = 1
              End If
              oGrfAf.Salva(2, False)
            Else
              If opAvaliacao.Item(0).Value = True Then    'Por dia
                oGrfAf.SomaValor = 2
                oGrfAf.Valor = quantDiasAfast
              Else    'Por funcionário
                oGrfAf.SomaValor = 1
                oGrfAf.Valor = 1
              End If
              oGrfAf.Salva(1, False)
            End If
          End If
        End If
' Reached both after a month is processed and when a month is skipped, so the competence still
' advances.
Proximo_cmp:
        aa = CShort(Val(Strings.Left(cmpInicAux, 4)))
        mm = CShort(Val(Strings.Right(cmpInicAux, 2)))
        mm = mm + 1
        If mm = 13 Then
          aa = aa + 1
          mm = 1
        End If
        iRet = CR77LibView.CR_fSetProgresso("Gráficos Afastamentos...", 1, "Processando Competência: " & Strings.Left(cmpInicAux, 4) & "/" & Strings.Right(cmpInicAux, 2) & " de " & Strings.Left(vld_pd_fin, 4) & "/" & Strings.Right(vld_pd_fin, 2), "Processo: " & intCount1 & "/" & qtdReg & " - Fase 2/2", iProcessado * pctPasso)
        VBLibrary.VB6Methods.DoEvents6()
        ' Same stop rule as phase 1: the last competence is processed before the loop exits.
        If CInt(VBLibrary.VB6Methods.Format6(aa, "000#", 0, 0) & VBLibrary.VB6Methods.Format6(mm, "0#", 0, 0)) > vld_pd_fin Then Exit Do
        iProcessado = iProcessado + 1
        cmpInicAux = CInt(VBLibrary.VB6Methods.Format6(aa, "000#", 0, 0) & VBLibrary.VB6Methods.Format6(mm, "0#", 0, 0))
      Loop

      dset.MoveNext()
      VBLibrary.VB6Methods.DoEvents6()
    End While

    ' Processing is done; the report reads only rows matching this station, company and report
    ' code.
    CR77Lib.oProgresso.CR_Termina()
    'Monta variáveis externas do 'Crystal Report'
    Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
    Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
    Dim Frmla As String = "{RGL_GRAF_AFASTAMENTO.NroEstacao} = " & CR77LibLogin.HSIS.NroEstacao
    Frmla = Frmla & " AND {RGL_GRAF_AFASTAMENTO.CodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
    Frmla = Frmla & " AND {RGL_GRAF_AFASTAMENTO.CodRelatorio} = 'GRFAFAST'"
    Report1.SelectionFormula = Frmla
    ' Formula slots 0 to 5 carry company name, period, person and leave type lists, the detail
    ' flag and the chart title.
    Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
    Report1.SetFormula("Periodo= '" & txeDataInicial.FormattedText & " a " & txeDataFinal.FormattedText & "'", 1)
    Report1.SetFormula("TipoPessoa= '" & DescrTpPes & "'", 2)
    Report1.SetFormula("TipoAfastamento= '" & DescrTpAfast & "'", 3)

    If chkExibeComposicao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
      Report1.SetFormula("ExibeDetalhe= 0", 4)
    Else
      Report1.SetFormula("ExibeDetalhe= 1", 4)
    End If
    ' The first generation option uses report file "raafgr"; the other uses "raafgc", with
    ' per-competence titles. Each title depends on day or employee evaluation.
    If opGeracao.Item(0).Value Then
      If opAvaliacao.Item(0).Value Then
        Report1.SetFormula("TituloGrafico= 'Total de Dias de Afastamento'", 5)
      Else
        Report1.SetFormula("TituloGrafico= 'Total de Colaboradores Afastados'", 5)
      End If
      Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("raafgr", False, 0)
    Else
      If opAvaliacao.Item(0).Value Then
        Report1.SetFormula("TituloGrafico= 'Total de Dias de Afastamento por Competência'", 5)
      Else
        Report1.SetFormula("TituloGrafico= 'Total de Colaboradores Afastados por Competência'", 5)
      End If
      Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("raafgc", False, 0)
    End If
    ' A false result from Action shows the report's own error code and message.
    If Not Report1.Action(1) Then
      iRet = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
    End If
' Shared cleanup, reached after a normal run, when no rows are found, and from Trata_Erro through
' Resume. It closes the recordset only if open, ends progress, records the audit entry and
' restores the cursor.
Error_Ret:
    If Not dset Is Nothing AndAlso dset.State = ADODB.ObjectStateEnum.adStateOpen Then dset.Close()
    dset = Nothing
    CR77Lib.oProgresso.CR_Termina()
    CR77Lib.oAudit.CR_Registra("Gráficos Afastamentos")
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    ' Without this exit, a normal run would fall into Trata_Erro and its Resume would run with no
    ' active error.
    Exit Sub 'obrigatório
Trata_Erro:
    iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
    Resume Error_Ret
  End Sub

  ''' <summary>
  ''' Sets up PL1 for the button index. Index 1 lists lotações, GPS or areas by the active
  ''' criterion; index 2 lists lotação structures. PL1.Indice comes back as Indice in PL1_Change, so
  ''' the result goes to the right fields.
  ''' </summary>
  Private Sub cmdPlst_Click(ByRef Index As Short)
    PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
    CR77LibLogin.SetaConexao(PL1.DBConexao)
    PL1.Tipo = CRPLst80.crEnumTipoPickList.CR_PL_LISTA_SIMPLES
    PL1.Indice = Index
    Select Case Index
      Case 1
        If opCriQbr.Item(0).Value Then
          PL1.Tipo = CRPLst80.crEnumTipoPickList.CR_PL_LISTA_SIMPLES
          PL1.Titulo = "Lotação"
          PL1.Campo1 = "lotCodLotacao"
          PL1.Campo2 = "lotDenominacao"

          ' Lotação and area lists are filtered by CR77Lib.P_EmpLotac, while the GPS list uses the
          ' session company code.
          PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
          PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
          PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

        ElseIf opCriQbr.Item(1).Value Then
          PL1.Tipo = CRPLst80.crEnumTipoPickList.CR_PL_LISTA_SIMPLES
          PL1.Titulo = "Gps"
          PL1.Campo1 = "grpCodGRPS"
          PL1.Campo2 = "grpDenominacao"

          PL1.Sql = "GPRS WHERE grpCodEmpresa='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "' AND (grpHabilitado = 0 OR grpHabilitado Is Null)"
          PL1.SqlOrdCod = "ORDER BY grpCodGRPS ASC"
        Else
          PL1.Tipo = CRPLst80.crEnumTipoPickList.CR_PL_LISTA_SIMPLES
          PL1.Titulo = "Área Física"
          PL1.Campo1 = "CodArea"
          PL1.Campo2 = "Denominacao"

          PL1.Sql = "CAD_AREA WHERE CodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "'"
          PL1.SqlOrdCod = "ORDER BY CodArea ASC"
          PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
        End If

      Case 2    'estrutura lotação
        PL1.Tipo = CRPLst80.crEnumTipoPickList.CR_PL_LISTA_SIMPLES
        PL1.Titulo = "Estrutura Lotação"
        PL1.Campo1 = "eslLotacaoNroSeql"
        PL1.Campo2 = "eslLotacaoDenominacao"

        PL1.Sql = "ESTRUTURA_LOTACAO"
        PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
        PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"
    End Select
    ' Opens the picklist; the chosen values arrive through PL1_Change.
    PL1.Ativa()
  End Sub

  Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
    Dim J As Short
    For J = 0 To lstTpPes.ListCount - 1
      lstTpPes.Selected(J) = True
    Next J
  End Sub

  Private Sub cmdSelTpAfTodos_Click() Handles cmdSelTpAfTodos.Click
    Dim J As Short
    For J = 0 To lstTpAfast.ListCount - 1
      lstTpAfast.Selected(J) = True
    Next J
  End Sub

  ''' <summary>
  ''' The "SAI" key unloads the form and "IMPRIME" runs the report; errors from either are shown as
  ''' messages.
  ''' </summary>
  Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
    Dim iRet As Short
    On Error GoTo Trata_Erro
    Select Case Button.Key
      Case "SAI"
        VBLibrary.VB6Methods.Unload6(Me)
      Case "IMPRIME"
        Call sImprime()
    End Select
    Exit Sub

Trata_Erro:
    iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
  End Sub

  ''' <summary>
  ''' Default range: the first of the current month, plus one month, minus one year, up to the last
  ''' day of the current month. For month M of year Y this runs from month M+1 of year Y-1 through
  ''' month M of Y, exactly the 12 competences sImprime allows.
  ''' </summary>
  Private Sub Form_Load() Handles MyBase.Load
    Call CR77Lib.setaHelpContextID(Me)
    Me.Icon = CR77LibView.FMDI.Icon
    Me.Top = 50
    Me.Left = 45
    oGrfAf.BDClasse = CR77LibLogin.HSIS.BDClasse
    ' oGrfAf gets its database class and connection here, before sImprime reads or writes through
    ' it.
    CR77LibLogin.SetaConexao(oGrfAf.BDConexao)
    CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("0000001")

    txeDataInicial.Text = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & Year(Today), "dd/mm/yyyy", 0, 0)    'Data inicio da compentência
    txeDataInicial.Text = CStr(VBLibrary.VB6VariantMethods.DateAdd6("m", 1, txeDataInicial.FormattedText))    'Data inicio da compentência
    txeDataInicial.Text = CStr(VBLibrary.VB6VariantMethods.DateAdd6("yyyy", -1, txeDataInicial.FormattedText))    'Data inicio da compentência
    txeDataFinal.Text = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & Year(Today), "dd/mm/yyyy", 0, 0)
    txeDataFinal.Text = CStr(VBLibrary.VB6VariantMethods.DateAdd6("m", 1, txeDataFinal.FormattedText))
    txeDataFinal.Text = CStr(VBLibrary.VB6VariantMethods.DateAdd6("d", -1, txeDataFinal.FormattedText))
    CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 2)
    optOpc.Item(0).Value = True
    ' The list loaders size vtTpPess, vtTpAfast and vtNmTpAfast, so they must run before sImprime
    ' fills them.
    sCarregaTpPess(lstTpPes)
    Call sCarregaTpAfast(lstTpAfast)
    Report1 = New CRRelMgr80.CRGerenciadorRelatorios
    Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
    ' Counter is incremented on load and decremented in Form_Unload.
    CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1
  End Sub

  ''' <summary>
  ''' Lists only person types whose PesFisCadastro is 1, as "code-description", and sizes vtTpPess
  ''' to the item count plus one.
  ''' </summary>
  Private Sub sCarregaTpPess(ByRef pLstTpPess As VBLibrary.VB6CheckedListBox)
    Dim Conta As Short
    Dim oTpPess As New o77TipoPessoa
    CR77LibLogin.SetaConexao(oTpPess.BD)
    'Cria o Set dos Tipos de Pessoa
    On Error GoTo Err_Rtn
    oTpPess.SetTotal = True
    oTpPess.MontaSet()
    Conta = 0
    While oTpPess.Retorno = 0
      If oTpPess.PesFisCadastro = 1 Then
        pLstTpPess.AddItem(oTpPess.CodTipoPessoa & "-" & oTpPess.Denominacao, -1)
        Conta = Conta + 1
      End If
      oTpPess.LeProximo()
    End While
    ReDim vtTpPess(Conta)
Sai_Rtn:
    Exit Sub
Err_Rtn:
    CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoa")
    Resume Sai_Rtn
  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
  End Sub
  ''' <summary>
  ''' Switching criterion clears every specific code and its displayed name, then relabels the
  ''' specific and emission options to match.
  ''' </summary>
  Private Sub opCriQbr_Click(ByRef Index As Short)
    sLotac = ""
    txNomeSelEspecifica.Text = ""
    iGps = 0
    txNomeSelEspecifica.Text = ""
    sArea = ""
    txNomeSelEspecifica.Text = ""
    If Index = 0 Then
      optOpc.Item(2).Caption = "Lotação Específica"
      optOpcEmis.Item(2).Caption = "Lotação"
      blbCritQuebra.Caption = "Lotação"
    ElseIf Index = 1 Then
      optOpc.Item(2).Caption = "GPS Específica"
      optOpcEmis.Item(2).Caption = "Cód. GPS"
      blbCritQuebra.Caption = "Cód. GPS"
    Else
      optOpc.Item(2).Caption = "Área Física Específica"
      optOpcEmis.Item(2).Caption = "Área Física"
      blbCritQuebra.Caption = "Área Física"
    End If

  End Sub

  ''' <summary>
  ''' Company scope allows all emission levels, branch scope disables company emission, and specific
  ''' scope allows only group emission. Each case then selects group emission.
  ''' </summary>
  Private Sub optOpc_Click(ByRef Index As Short)
    Select Case Index
      Case 0
        optOpcEmis.Item(0).Enabled = True
        optOpcEmis.Item(1).Enabled = True
        optOpcEmis.Item(2).Enabled = True
        optOpcEmis.Item(2).Value = True
      Case 1
        optOpcEmis.Item(0).Enabled = False
        optOpcEmis.Item(1).Enabled = True
        optOpcEmis.Item(2).Enabled = True
        optOpcEmis.Item(2).Value = True
      Case 2
        optOpcEmis.Item(0).Enabled = False
        optOpcEmis.Item(1).Enabled = False
        optOpcEmis.Item(2).Enabled = True
        optOpcEmis.Item(2).Value = True
    End Select
  End Sub

  ''' <summary>
  ''' For index 1 the picked code goes to sLotac, iGps or sArea by criterion. When Status is True
  ''' the specific option is also enabled and selected. For index 2, Status True stores the
  ''' structure value and name, and Status False clears them.
  ''' </summary>
  Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
    If Status = False Then
      Select Case Indice
        Case 1
          If opCriQbr.Item(0).Value Then
            sLotac = CStr(PL1.Retorno1)
            txNomeSelEspecifica.Text = CStr(PL1.Retorno2)
          ElseIf opCriQbr.Item(1).Value Then
            iGps = 0
            txNomeSelEspecifica.Text = CStr(PL1.Retorno2)
          Else
            sArea = CStr(PL1.Retorno1)
            txNomeSelEspecifica.Text = CStr(PL1.Retorno2)
          End If
        Case 2    'estrutura lotação
          nroPrm = 0
          txSubDvLot.Text = ""
      End Select
    Else
      If Indice = 1 Then
        If opCriQbr.Item(0).Value Then
          sLotac = CStr(PL1.Retorno1)
          txNomeSelEspecifica.Text = CStr(PL1.Retorno2)
          optOpc.Item(2).Enabled = True
          optOpc.Item(2).Value = True
        ElseIf opCriQbr.Item(1).Value Then
          iGps = CShort(PL1.Retorno1)
          txNomeSelEspecifica.Text = CStr(PL1.Retorno2)
          optOpc.Item(2).Enabled = True
          optOpc.Item(2).Value = True
        Else
          sArea = CStr(PL1.Retorno1)
          txNomeSelEspecifica.Text = CStr(PL1.Retorno2)
          optOpc.Item(2).Enabled = True
          optOpc.Item(2).Value = True
        End If
      Else
        If Indice = 2 Then
          nroPrm = CShort(PL1.Retorno1)
          txSubDvLot.Text = CStr(PL1.Retorno2)
        End If
      End If
    End If
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
  End Sub

  ''' <summary>
  ''' Picklist errors are passed to the shared error handler with the "Picklist" label.
  ''' </summary>
  Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
    CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
  End Sub
End Class
