Option Strict Off
Option Explicit On
''' <summary>
''' Screen of the employees' medical examinations (Perfil Saúde). sImprime counts the exams of
''' EXAME_MEDICO_PESSOA dated in the period per break, exam type and result, saves the counts as
''' RGL_GRAF_AFASTAMENTO rows of report code "GRFEXMED" for this station and company, then prints
''' them through Report1.
''' </summary>
Friend Class f76EstatisMedic
  Inherits VBLibrary.VB6Form
  ''' <summary>
  ''' Shared record holder for the chart rows. sImprime sets company, station and report code once,
  ''' then the break fields once, then branch, lotação and exam key for each fetched row before each
  ''' lookup and save.
  ''' </summary>
  Dim oGrfAf As New o76GrafAfastamento
  Dim dset As ADODB.Recordset

  ''' <summary>
  ''' sImprime fills this with the selected person-type codes joined by commas, e.g. "A,B" for two
  ''' picks, and sends it to the report's TipoPessoa formula.
  ''' </summary>
  Dim DescrTpPes As String = ""
  ''' <summary>
  ''' PL1_Change sets this from the picked item's first return value and empties it when a pick is
  ''' cancelled. sImprime binds it as the pfuCodLotacao parameter when the specific option is
  ''' chosen.
  ''' </summary>
  Dim sLotac As String = ""

  ''' <summary>
  ''' Form_Load replaces this with a fresh instance before any print.
  ''' </summary>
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

  ''' <summary>
  ''' Checks run in this order: person types, both dates, date order, specific lotação. Any failure
  ''' shows a message, moves focus and returns before any stored row is touched. Only after all
  ''' checks pass are the report's old rows removed, the exams counted, the rows rebuilt and the
  ''' report printed.
  ''' </summary>
  Private Sub sImprime()
    Dim itm As Short
    Dim SRec As String = ""
    Dim sTpPess As String = ""
    Dim sql As String = ""
    Dim iRet As Short
    On Error GoTo Trata_Erro

    Dim vtTpPess As New List(Of Object)
    DescrTpPes = ""
    For itm = 0 To lstTpPes.ListCount - 1
      If lstTpPes.Selected(itm) Then
        ' Only the part before the first "-" is kept as the code, e.g. "AB-Some name" gives "AB".
        SRec = lstTpPes.List(itm)
        SRec = Strings.Left(SRec, InStr(SRec, "-") - 1)
        vtTpPess.Add(SRec)
        If DescrTpPes = "" Then
          DescrTpPes = SRec
          ' sTpPess gets one "?" per selected code and vtTpPess gets the codes in the same order,
          ' so three picks give "?, ?, ?" matched by three values.
          sTpPess = "?"
        Else
          DescrTpPes = DescrTpPes & "," & SRec
          sTpPess = sTpPess & ", ?"
        End If
      End If
    Next itm
    ' With no type the IN list would be empty, so the method stops here.
    If vtTpPess.Count = 0 Then
      CR77Lib.oErr.CR_Msg(264, 64, "Crítica")
      lstTpPes.SetFocus()
      Exit Sub
    End If

    ' Both texts must be dates before CDate runs below, since CDate raises an error on anything
    ' else.
    If Not VBLibrary.VB6Methods.IsDate6(txeDataInicial.FormattedText) Then
      CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
      txeDataInicial.SetFocus()
      Exit Sub
    ElseIf Not VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
      CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
      txeDataFinal.SetFocus()
      Exit Sub
    End If
    ' Full dates are compared, so equal dates are accepted as a one-day period.
    If CDate(txeDataInicial.FormattedText) > CDate(txeDataFinal.FormattedText) Then
      CR77Lib.oErr.CR_Msg(283, 16, "Crítica")
      txeDataFinal.SetFocus()
      Exit Sub
    End If

    ' PL1_Change fills the name text together with sLotac, so an empty name means no lotação was
    ' picked.
    If optOpc.Item(2).Value And Trim(txNomeSelEspecifica.Text) = "" Then 'lotação específica
      CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
      cmdPLst.Item(1).SetFocus()
      Exit Sub
    End If

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    ' Clears this station and company's earlier rows; the report's selection formula keeps the same
    ' three keys. The rows hold counts, so no person, competência, GPS or área.
    With oGrfAf
      .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
      .NroEstacao = CR77LibLogin.HSIS.NroEstacao
      .CodRelatorio = "GRFEXMED"
      .Exclui(False)
      .TipoRelatorio = 1 'lotação
      ' The three break options map to TipoQuebraRelatorio 1, 2 and 3; only the lotação break sets
      ' TipoQuebraLotacao to 1.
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
      .Competencia = 0
      .SomaValor = 1
    End With
    With CR77Lib.oProgresso
      .CR_iAtivaGlobal = False
      .CR_iPermiteInterromper = False
      .CR_iTituloJanela = "Perfil Saúde"
      .CR_iTituloProcesso = "Processando..."
    End With

    ' The values go in the order of the "?": company, branch, lotação, person types, dates.
    Dim vtValores As New List(Of Object)
    vtValores.Add(CR77LibLogin.HSIS.CodEmpresa)
    sql = " FROM MATRICULA_EXTERNA, PESSOA_PESS, PESSOA_FUNC, EXAME_MEDICO_PESSOA"
    sql = sql & " WHERE mteCodEmpresa = ?"
    sql = sql & " AND mteCodPessoa = pesCodPessoa"
    sql = sql & " AND pesCodPessoa = pfuCodPessoa"
    sql = sql & " AND pfuCodPessoa = expCodPessoa"
    ' The branch option and the specific-lotação option both filter by the branch chosen in
    ' cbFilial.
    If optOpc.Item(1).Value Or optOpc.Item(2).Value Then
      sql = sql & " AND mteNroFilial = ?"
      vtValores.Add(cbFilial.ItemData(cbFilial.ListIndex))
    End If
    If optOpc.Item(2).Value Then
      sql = sql & " AND pfuCodLotacao = ?"
      vtValores.Add(sLotac)
    End If
    ' The placeholders built from the selection go here, and AddRange appends the codes right
    ' after the branch and lotação values, keeping the positional order.
    sql = sql & " AND pesTipoPessoa IN (" & sTpPess & ")"
    vtValores.AddRange(vtTpPess)
    sql = sql & " AND expDataExame >= ? AND expDataExame <= ?"
    vtValores.Add(CDate(txeDataInicial.FormattedText))
    vtValores.Add(CDate(txeDataFinal.FormattedText))

    'SELECT Totais a processar
    dset = CR77Lib.fConsulta("SELECT Count(expCodPessoa) as Total" & sql, vtValores.ToArray())
    ' An empty result shows a message and jumps to the cleanup, so nothing is printed; Exclui has
    ' already deleted the earlier rows.
    If dset.Fields("Total").Value = 0 Then
      CR77Lib.oErr.CR_Msg(289, 16, "Crítica")
      GoTo Error_Ret
    End If
    ' This count is nonzero here, so it can divide the progress percentage below.
    Dim qtdReg As Long = CLng(dset.Fields("Total").Value)

    ' The same FROM/WHERE text and the same values are reused, so the rows read match the count.
    ' No ORDER BY is needed because each row finds its own stored row by key.
    dset = CR77Lib.fConsulta("SELECT mteNroFilial, pfuCodLotacao, expTipoExame, expResultado" & sql, vtValores.ToArray())
    Dim intCount1 As Long = 0
    While Not dset.EOF
      intCount1 = intCount1 + 1
      ' Under the company break every row is stored with branch 0, so all branches merge into one
      ' set of counts.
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
      ' One row per exam type and result of the break, e.g. "PI" periódico, inapto; each exam
      ' adds 1 to it.
      oGrfAf.TipoAfastamento = dset.Fields("expTipoExame").Value & dset.Fields("expResultado").Value
      oGrfAf.DenominacaoAfastamento = fDenomExame(dset.Fields("expTipoExame").Value & "", dset.Fields("expResultado").Value & "")
      ' BuscaChave looks up the row for the keys set so far. E.g. three "PA" exams in one break
      ' first insert Valor 1 with Salva(1), then update it to 2 and to 3 with Salva(2).
      If oGrfAf.BuscaChave(False) Then
        oGrfAf.Valor = oGrfAf.ValorOrig + 1
        oGrfAf.Salva(2, False)
      Else
        oGrfAf.Valor = 1
        oGrfAf.Salva(1, False)
      End If
      ' The last argument is the percentage done, e.g. row 50 of 200 gives 25.
      iRet = CR77LibView.CR_fSetProgresso("Perfil Saúde...", 1, "Processando Exames Médicos...", "Processo: " & intCount1 & "/" & qtdReg, intCount1 * 100 / qtdReg)
      VBLibrary.VB6Methods.DoEvents6()
      dset.MoveNext()
    End While

    CR77Lib.oProgresso.CR_Termina()
    'Monta variáveis externas do 'Crystal Report'
    Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
    Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
    ' The formula filters by the same station, company and report code set before Exclui, so only
    ' this run's rows print.
    Dim Frmla As String = "{RGL_GRAF_AFASTAMENTO.NroEstacao} = " & CR77LibLogin.HSIS.NroEstacao
    Frmla = Frmla & " AND {RGL_GRAF_AFASTAMENTO.CodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
    Frmla = Frmla & " AND {RGL_GRAF_AFASTAMENTO.CodRelatorio} = 'GRFEXMED'"
    Report1.SelectionFormula = Frmla
    Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
    Report1.SetFormula("Periodo= '" & txeDataInicial.FormattedText & " a " & txeDataFinal.FormattedText & "'", 1)
    Report1.SetFormula("TipoPessoa= '" & DescrTpPes & "'", 2)
    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("raexmd", False, 0)
    ' A false Action shows the report engine's own error code and message.
    If Not Report1.Action(1) Then
      iRet = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
    End If
' This is reached on success, on an empty result and after an error.
Error_Ret:
    CR77Lib.oProgresso.CR_Termina()
    CR77Lib.oAudit.CR_Registra("Perfil Saúde")
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    ' This keeps the normal path from falling into the error handler below.
    Exit Sub 'obrigatório
Trata_Erro:
    iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
    ' Resume clears the error and runs the same cleanup as the normal path.
    Resume Error_Ret
  End Sub

  ''' <summary>The name of an exam type and result as EXAME_MEDICO_PESSOA codes them.</summary>
  Private Function fDenomExame(ByVal pTipo As String, ByVal pResultado As String) As String
    ' Unknown type codes are kept as they are, and results other than "A" or "I" add nothing. E.g.
    ' ("P","I") gives "Periódico - Inapto" and ("X","") gives "X".
    Select Case pTipo
      Case "A" : fDenomExame = "Admissional"
      Case "P" : fDenomExame = "Periódico"
      Case "R" : fDenomExame = "Retorno ao Trabalho"
      Case "M" : fDenomExame = "Mudança de Função"
      Case "D" : fDenomExame = "Demissional"
      Case Else : fDenomExame = pTipo
    End Select
    If pResultado = "A" Then
      fDenomExame = fDenomExame & " - Apto"
    ElseIf pResultado = "I" Then
      fDenomExame = fDenomExame & " - Inapto"
    End If
  End Function

  ''' <summary>Index 1 picks the specific lotação.</summary>
  Private Sub cmdPlst_Click(ByRef Index As Short)
    sAtivaListaLotacao(PL1, Index)
  End Sub

  ''' <summary>
  ''' sImprime handles its own errors; this handler shows errors raised elsewhere, such as in
  ''' Unload6.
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

  Private Sub Form_Load() Handles MyBase.Load
    Call CR77Lib.setaHelpContextID(Me)
    Me.Icon = CR77LibView.FMDI.Icon
    Me.Top = 50
    Me.Left = 45
    ' The connection is set up here, before sImprime's first Exclui or lookup.
    oGrfAf.BDClasse = CR77LibLogin.HSIS.BDClasse
    CR77LibLogin.SetaConexao(oGrfAf.BDConexao)
    CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("0000001")

    ' From day 1 of next month a year ago to the last day of this month.
    txeDataInicial.Text = VBLibrary.VB6Methods.Format6(DateSerial(Year(Today) - 1, Month(Today) + 1, 1), "dd/mm/yyyy", 0, 0)
    ' Day 0 of next month is the last day of the current month. In December, month 13 rolls into
    ' January of the next year, whose day 0 is 31 December.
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
    ' E.g. Index 1 (one branch) leaves only the branch and lotação breaks enabled; Index 2 leaves
    ' only lotação.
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
      ' Picking a lotação also selects the specific option, so sImprime then filters by it.
      optOpc.Item(2).Value = True
    End If
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
  End Sub

  Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
    CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
  End Sub
End Class
