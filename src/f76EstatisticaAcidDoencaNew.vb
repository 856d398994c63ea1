Option Strict Off
Option Explicit On
''' <summary>
''' Screen that builds the work accidents and occupational diseases chart. sImprime counts the
''' occurrences of HIST_ACID_DOENCA per competência, break and type, sums their days away, saves
''' the totals as RGL_GRAF_AFASTAMENTO rows of report code "GRFACDOE" for this station and company,
''' then prints them through Report1.
''' </summary>
Friend Class f76EstatisticaAcidDoencaNew
  Inherits VBLibrary.VB6Form
  Dim oGrfAf As New o76GrafAfastamento
  Dim dset As ADODB.Recordset

  Dim sLotac As String = ""

  ''' <summary>
  ''' The chart's series, saved as TipoAfastamento/DenominacaoAfastamento: the occurrences of each
  ''' type ('A' accident, 'D' disease, as in hadTipoOcorrencia), counted (SomaValor 1), and the days
  ''' lost by both (SomaValor 2).
  ''' </summary>
  Dim vtSerie() As String = {"A", "D", "P"}
  Dim vtNmSerie() As String = {"Acidentes de Trabalho", "Doenças Ocupacionais", "Dias Perdidos"}

  Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

  Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
  Public optOpcEmis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    MyBase.New()
    InitializeComponents()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub InitializeComponents()
    Me.ObjectIsInitializing = True
    InitializeComponent()
    cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_001})
    optOpcEmis = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpcEmis_000, optOpcEmis_001, optOpcEmis_002})
    optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_001, optOpc_000})
    Me.ObjectIsInitializing = False
  End Sub

  Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
    Dim J As Short
    For J = 0 To lstTpPes.ListCount - 1
      lstTpPes.Selected(J) = False
    Next J
  End Sub

  Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
    Dim J As Short
    For J = 0 To lstTpPes.ListCount - 1
      lstTpPes.Selected(J) = True
    Next J
  End Sub

  Private Sub sImprime()
    Dim itm As Short
    Dim SRec As String = ""
    Dim DescrTpPes As String = ""
    Dim sTpPess As String = ""
    Dim sql As String = ""
    Dim vtValores As New List(Of Object)
    Dim sQuebra As String = ""
    Dim sQuebraAnt As String = ""
    Dim cmp As Integer
    Dim iRet As Short
    On Error GoTo Trata_Erro

    ' vtValores takes the query's values in the order of its "?": company first, person types later.
    vtValores.Add(CR77LibLogin.HSIS.CodEmpresa)
    Dim vtTpPess As New List(Of Object)
    For itm = 0 To lstTpPes.ListCount - 1
      If lstTpPes.Selected(itm) Then
        SRec = lstTpPes.List(itm)
        SRec = Strings.Left(SRec, InStr(SRec, "-") - 1)
        vtTpPess.Add(SRec)
        If DescrTpPes = "" Then
          DescrTpPes = SRec
          sTpPess = "?"
        Else
          DescrTpPes = DescrTpPes & "," & SRec
          sTpPess = sTpPess & ", ?"
        End If
      End If
    Next itm
    If vtTpPess.Count = 0 Then
      CR77Lib.oErr.CR_Msg(264, 64, "Crítica")
      lstTpPes.SetFocus()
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

    ' Competências as yyyymm, from the year (chars 7-10) and month (chars 4-5) of dd/mm/yyyy.
    Dim vld_pd_ini As Integer = CInt(Val(Mid(txeDataInicial.FormattedText, 7, 4) & Mid(txeDataInicial.FormattedText, 4, 2)))
    Dim vld_pd_fin As Integer = CInt(Val(Mid(txeDataFinal.FormattedText, 7, 4) & Mid(txeDataFinal.FormattedText, 4, 2)))
    If vld_pd_ini > vld_pd_fin Then
      CR77Lib.oErr.CR_Msg(283, 16, "Crítica")
      txeDataFinal.SetFocus()
      Exit Sub
    End If

    'Valida intervalo de competência (a mesma nas duas pontas conta 1)
    Dim cntCom As Integer = (vld_pd_fin \ 100 - vld_pd_ini \ 100) * 12 + vld_pd_fin Mod 100 - vld_pd_ini Mod 100 + 1
    If cntCom > 12 Then
      Dim msg As String = "O intervalo de seleção de competências abrange um período superior a 12 competências!"
      VBLibrary.VB6Methods.MsgBox6(msg, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Crítica")
      Exit Sub
    End If

    If optOpc.Item(2).Value Then 'critério é a lotação específica
      If Trim(txNomeSelEspecifica.Text) = "" Then
        VBLibrary.VB6Methods.MsgBox6("Informe a seleção específica!", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Crítica")
        cmdPLst.Item(1).SetFocus()
        Exit Sub
      End If
    End If

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    ' Clears this station and company's earlier rows; the report's selection formula keeps the same
    ' three keys. The rows hold totals, so no person and no GPS or área break.
    With oGrfAf
      .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
      .NroEstacao = CR77LibLogin.HSIS.NroEstacao
      .CodRelatorio = "GRFACDOE"
      .Exclui(False)
      .TipoRelatorio = 1 'lotação
      If optOpcEmis.Item(0).Value Then
        .TipoQuebraRelatorio = 1 'empresa
        .TipoQuebraLotacao = 0
      ElseIf optOpcEmis.Item(1).Value Then
        .TipoQuebraRelatorio = 2 'filial
        .TipoQuebraLotacao = 0
      Else
        .TipoQuebraRelatorio = 3 'lotação
        .TipoQuebraLotacao = 1 'inteiro
      End If
      .CodGPS = 0
      .CodArea = "xxxxxxxxxxxxxxxxx"
      .CodPessoa = 0
    End With
    With CR77Lib.oProgresso
      .CR_iAtivaGlobal = False
      .CR_iPermiteInterromper = False
      .CR_iTituloJanela = "Gráficos Acidentes e Doenças Ocupacionais"
      .CR_iTituloProcesso = "Processando..."
    End With

    sql = " FROM MATRICULA_EXTERNA, PESSOA_PESS, PESSOA_FUNC, HIST_ACID_DOENCA"
    sql = sql & " WHERE mteCodEmpresa = ?"
    sql = sql & " AND mteCodPessoa = pesCodPessoa"
    sql = sql & " AND pesCodPessoa = pfuCodPessoa"
    sql = sql & " AND pfuCodPessoa = hadCodPessoa"
    If optOpc.Item(1).Value Or optOpc.Item(2).Value Then
      sql = sql & " AND mteNroFilial = ?"
      vtValores.Add(cbFilial.ItemData(cbFilial.ListIndex))
    End If
    If optOpc.Item(2).Value Then
      sql = sql & " AND pfuCodLotacao = ?"
      vtValores.Add(sLotac)
    End If
    sql = sql & " AND pesTipoPessoa IN (" & sTpPess & ")"
    vtValores.AddRange(vtTpPess)
    sql = sql & " AND hadDataOcorrencia >= ? AND hadDataOcorrencia <= ?"
    vtValores.Add(CDate(txeDataInicial.FormattedText))
    vtValores.Add(CDate(txeDataFinal.FormattedText))

    'SELECT Totais a processar
    dset = CR77Lib.fConsulta("SELECT Count(hadCodPessoa) as Total" & sql, vtValores.ToArray())
    If dset.Fields("Total").Value = 0 Then
      CR77Lib.oErr.CR_Msg(289, 16, "Crítica")
      GoTo Error_Ret
    End If
    Dim qtdReg As Long = CLng(dset.Fields("Total").Value)

    ' Ordered by branch and lotação, so the rows of each break come together.
    dset = CR77Lib.fConsulta("SELECT mteNroFilial, pfuCodLotacao, hadTipoOcorrencia, hadDataOcorrencia, hadDiasAfastamento" & sql &
                             " ORDER BY mteNroFilial, pfuCodLotacao, hadDataOcorrencia", vtValores.ToArray())
    Dim intCount1 As Long = 0
    While Not dset.EOF
      intCount1 = intCount1 + 1
      If optOpcEmis.Item(0).Value Then
        oGrfAf.NroFilial = 0
      Else
        oGrfAf.NroFilial = CShort(dset.Fields("mteNroFilial").Value)
      End If
      If optOpcEmis.Item(2).Value Then
        oGrfAf.CodLotacao = CStr(dset.Fields("pfuCodLotacao").Value)
      Else
        oGrfAf.CodLotacao = "xxxxxxxxxxxxxxxxx"
      End If
      ' On a break's first row, a zero row is saved for every series and competência, so every
      ' month of the period appears in the chart.
      sQuebra = oGrfAf.NroFilial & "|" & oGrfAf.CodLotacao
      If sQuebra <> sQuebraAnt Then
        For itm = 0 To 2
          cmp = vld_pd_ini
          Do
            oGrfAf.TipoAfastamento = vtSerie(itm)
            oGrfAf.DenominacaoAfastamento = vtNmSerie(itm)
            oGrfAf.Competencia = cmp
            oGrfAf.Valor = 0
            oGrfAf.SomaValor = IIf(itm = 2, 2, 1)
            oGrfAf.Salva(1, False)
            If cmp Mod 100 = 12 Then cmp = cmp + 89 Else cmp = cmp + 1
          Loop Until cmp > vld_pd_fin
        Next itm
        sQuebraAnt = sQuebra
      End If

      ' The occurrence counts in the competência of its date, with all its days away.
      cmp = Year(dset.Fields("hadDataOcorrencia").Value) * 100 + Month(dset.Fields("hadDataOcorrencia").Value)
      sSomaSerie(cmp, CStr(dset.Fields("hadTipoOcorrencia").Value), 1)
      sSomaSerie(cmp, "P", Val(dset.Fields("hadDiasAfastamento").Value & ""))
      iRet = CR77LibView.CR_fSetProgresso("Gráficos Acidentes e Doenças Ocupacionais...", 1, "Processando Competência: " & Strings.Left(cmp, 4) & "/" & Strings.Right(cmp, 2), "Processo: " & intCount1 & "/" & qtdReg, intCount1 * 100 / qtdReg)
      VBLibrary.VB6Methods.DoEvents6()
      dset.MoveNext()
    End While

    CR77Lib.oProgresso.CR_Termina()
    'Monta variáveis externas do 'Crystal Report'
    Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
    Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
    Dim Frmla As String = "{RGL_GRAF_AFASTAMENTO.NroEstacao} = " & CR77LibLogin.HSIS.NroEstacao
    Frmla = Frmla & " AND {RGL_GRAF_AFASTAMENTO.CodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
    Frmla = Frmla & " AND {RGL_GRAF_AFASTAMENTO.CodRelatorio} = 'GRFACDOE'"
    Report1.SelectionFormula = Frmla
    Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
    Report1.SetFormula("Periodo= '" & txeDataInicial.FormattedText & " a " & txeDataFinal.FormattedText & "'", 1)
    Report1.SetFormula("TipoPessoa= '" & DescrTpPes & "'", 2)
    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("raadgc", False, 0)
    If Not Report1.Action(1) Then
      iRet = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
    End If
' This is reached on success, on an empty result and after an error.
Error_Ret:
    CR77Lib.oProgresso.CR_Termina()
    CR77Lib.oAudit.CR_Registra("Gráficos Acidentes e Doenças Ocupacionais")
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    Exit Sub 'obrigatório
Trata_Erro:
    iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
    Resume Error_Ret
  End Sub

  ''' <summary>
  ''' Adds pValor to the row of series pSerie and competência pCmp of the current break (seeded
  ''' with 0 in sImprime).
  ''' </summary>
  Private Sub sSomaSerie(ByVal pCmp As Integer, ByVal pSerie As String, ByVal pValor As Double)
    oGrfAf.Competencia = pCmp
    oGrfAf.TipoAfastamento = pSerie
    If oGrfAf.BuscaChave(False) Then
      oGrfAf.Valor = oGrfAf.ValorOrig + pValor
      oGrfAf.Salva(2, False)
    End If
  End Sub

  ''' <summary>Index 1 picks the specific lotação.</summary>
  Private Sub cmdPlst_Click(ByRef Index As Short)
    sAtivaListaLotacao(PL1, Index)
  End Sub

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

  Private Sub Form_Load() Handles MyBase.Load
    Call CR77Lib.setaHelpContextID(Me)
    Me.Icon = CR77LibView.FMDI.Icon
    Me.Top = 50
    Me.Left = 45
    oGrfAf.BDClasse = CR77LibLogin.HSIS.BDClasse
    CR77LibLogin.SetaConexao(oGrfAf.BDConexao)
    CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("0000001")

    ' From day 1 of next month a year ago to the last day of this month: 12 competências.
    txeDataInicial.Text = VBLibrary.VB6Methods.Format6(DateSerial(Year(Today) - 1, Month(Today) + 1, 1), "dd/mm/yyyy", 0, 0)
    txeDataFinal.Text = VBLibrary.VB6Methods.Format6(DateSerial(Year(Today), Month(Today) + 1, 0), "dd/mm/yyyy", 0, 0)
    CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 2)
    optOpc.Item(0).Value = True
    sCarregaTpPess(lstTpPes)
    Report1 = New CRRelMgr80.CRGerenciadorRelatorios
    Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
    ' This counter is decremented in Form_Unload; the two must stay paired.
    CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1
  End Sub


  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
  End Sub

  ''' <summary>
  ''' A narrower scope disables the wider breaks, and the break always falls back to lotação.
  ''' </summary>
  Private Sub optOpc_Click(ByRef Index As Short)
    optOpcEmis.Item(0).Enabled = (Index = 0)
    optOpcEmis.Item(1).Enabled = (Index <> 2)
    optOpcEmis.Item(2).Value = True
  End Sub

  Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
    ' A cancelled pick clears the lotação; a picked one becomes the specific selection.
    If Status = False Then
      sLotac = ""
      txNomeSelEspecifica.Text = ""
    Else
      sLotac = CStr(PL1.Retorno1)
      txNomeSelEspecifica.Text = CStr(PL1.Retorno2)
      optOpc.Item(2).Value = True
    End If
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
  End Sub

  Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
    CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
  End Sub
End Class
