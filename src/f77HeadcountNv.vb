Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VBLibrary.VB6Methods

''' <summary>
''' HeadCount x TurnOver chart. sGeraGraficos counts, per competência of the period, the people of
''' the selected types employed at the month's end (headcount) and the month's admissions and
''' dismissals, saves one RGL_GRAF_HEADCOUNT row per competência for this station and company with
''' the turnover ((admissions + dismissals) / 2 over the headcount, in %), then prints the rows
''' through Report1.
''' </summary>
Friend Class f77HeadcountNv
	
	Private oGrfHead As o77GrafHeadcount
	Private dsetmte As ADODB.Recordset
	
	Private sLotac As String = ""
	Private DescrTpPes As String = ""
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	
	Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
		Dim I As Short
		
		For I = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(I) = 0
		Next 
	End Sub
	
	Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
		Dim I As Short
		
		For I = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(I) = True
		Next 
	End Sub
	
	Private Sub sGeraGraficos()
		
		Dim SelFilt1 As Short
		Dim i As Short
		Dim strtmp1 As String = ""
		Dim sTpPess As String = ""
		Dim vtTpPess As New List(Of Object)
		Dim vtValores As New List(Of Object)
		Dim vtCompet As List(Of Object)
		Dim Sql As String = ""
		Dim sSelFilt As String = ""
		
		Dim iMesIniCompe As Integer
		Dim iMesFinCompe As Integer
		Dim iQtdCompet As Short
		Dim dtInicio As Date
		Dim dtProx As Date
		
		On Error GoTo Trata_Erro
		
		If Not IsDate6(txeDataInicial.FormattedText) Then
			SelFilt1 = CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
			txeDataInicial.SetFocus()
			Exit Sub
		End If
		
		If Not IsDate6(txeDataFinal.FormattedText) Then
			SelFilt1 = CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
			txeDataFinal.SetFocus()
			Exit Sub
		End If
		
		' Year and month of the dd/mm/yyyy texts as yyyymm; the days are not looked at.
		iMesIniCompe = Val(Mid(txeDataInicial.FormattedText, 7, 4) & Mid(txeDataInicial.FormattedText, 4, 2))
		iMesFinCompe = Val(Mid(txeDataFinal.FormattedText, 7, 4) & Mid(txeDataFinal.FormattedText, 4, 2))
		
		If iMesIniCompe > iMesFinCompe Then
			SelFilt1 = CR77Lib.oErr.CR_Msg(283, 16, "Crítica")
			txeDataFinal.SetFocus()
			Exit Sub
		End If
		
		' Months from start to end inclusive: 202411 to 202502 gives 4.
		iQtdCompet = (iMesFinCompe \ 100 - iMesIniCompe \ 100) * 12 + iMesFinCompe Mod 100 - iMesIniCompe Mod 100 + 1
		
		If iQtdCompet > 12 Then
			MsgBox6("O intervalo de seleção de competências abrange um período superior a 12 competências!", MsgBoxStyle.Information, "Crítica")
			Exit Sub
		End If
		
		If optOpc(2).Value = True Then
			If txNomeLotacao.Text = "" Then
				SelFilt1 = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
				cmdPLst(0).SetFocus()
				Exit Sub
			End If
		End If
		
		' Montando critérios dos Filtros
		DescrTpPes = ""
		For i = 0 To lstTpPes.ListCount - 1
			If lstTpPes.Selected(i) = True Then
				' The items are code-dash-denomination, so the type code is the text before the
				' first dash.
				strtmp1 = lstTpPes.List(i)
				strtmp1 = Strings.Left(strtmp1, InStr(strtmp1, "-") - 1)
				vtTpPess.Add(strtmp1)
				If DescrTpPes = "" Then
					DescrTpPes = strtmp1
					sTpPess = "?"
				Else
					DescrTpPes = DescrTpPes & "," & strtmp1
					sTpPess = sTpPess & ", ?"
				End If
			End If
		Next 
		
		If vtTpPess.Count = 0 Then
			SelFilt1 = CR77Lib.oErr.CR_Msg(264, 16, "Crítica")
			lstTpPes.SetFocus()
			Exit Sub
		End If
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		'Limpando a tabela do gráfico
		With oGrfHead
			.NroEstacao = CR77LibLogin.HSIS.NroEstacao
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.Exclui()
		End With
		
		' The company's employees (not candidates) employed on some day of the competência: admitted
		' before the next month's first day and not dismissed before this month's. The values go in
		' the order of the "?": company, branch, lotação, person types, then the two dates.
		Sql = "SELECT pfuDtInicioContrato, pffDtRescisao"
		Sql = Sql & " FROM MATRICULA_EXTERNA, PESSOA_PESS, PESSOA_FUNC, PESSOA_FIS_FUNC"
		Sql = Sql & " WHERE mteCodEmpresa = ?"
		Sql = Sql & " AND mteCandidato = 0"
		Sql = Sql & " AND mteCodPessoa = pesCodPessoa"
		Sql = Sql & " AND pesCodPessoa = pfuCodPessoa"
		Sql = Sql & " AND pfuCodPessoa = pffCodPessoa"
		vtValores.Add(CR77LibLogin.HSIS.CodEmpresa)
		If optOpc(1).Value = True Or optOpc(2).Value = True Then
			Sql = Sql & " AND mteNroFilial = ?"
			vtValores.Add(cbFilial.ItemData(cbFilial.ListIndex))
		End If
		If optOpc(2).Value = True Then
			Sql = Sql & " AND pfuCodLotacao = ?"
			vtValores.Add(sLotac)
		End If
		Sql = Sql & " AND pesTipoPessoa IN (" & sTpPess & ")"
		vtValores.AddRange(vtTpPess)
		Sql = Sql & " AND pfuDtInicioContrato < ?"
		Sql = Sql & " AND (pffDtRescisao >= ? OR pffDtRescisao IS NULL)"
		
		dtInicio = DateSerial(iMesIniCompe \ 100, iMesIniCompe Mod 100, 1)
		For i = 1 To iQtdCompet
			dtProx = DateAdd(DateInterval.Month, 1, dtInicio)
			
			SelFilt1 = CR77LibView.CR_fSetProgresso("Gráficos HeadCount x TurnOver...", 1, "Processando...", "Competência: " & Format6(dtInicio, "yyyy/mm", 0, 0), (i - 1) * 100 / iQtdCompet)
			
			vtCompet = New List(Of Object)(vtValores)
			vtCompet.Add(dtProx)
			vtCompet.Add(dtInicio)
			dsetmte = CR77Lib.fConsulta(Sql, vtCompet.ToArray())
			
			With oGrfHead
				.Competencia = Year(dtInicio) * 100 + Month(dtInicio)
				.Headcount = 0
				.Admitidos = 0
				.Demitidos = 0
				Do While Not dsetmte.EOF
					If dsetmte.Fields("pfuDtInicioContrato").Value >= dtInicio Then
						.Admitidos = .Admitidos + 1
					End If
					' Dismissed in the month: no longer employed at its end.
					If IsDBNull(dsetmte.Fields("pffDtRescisao").Value) Then
						.Headcount = .Headcount + 1
					ElseIf dsetmte.Fields("pffDtRescisao").Value >= dtProx Then
						.Headcount = .Headcount + 1
					Else
						.Demitidos = .Demitidos + 1
					End If
					dsetmte.MoveNext()
				Loop
				' With nobody employed at the month's end there is nothing to divide by: 0.
				If .Headcount = 0 Then
					.Turnover = 0
				Else
					.Turnover = Math.Round((.Admitidos + .Demitidos) / 2 / .Headcount * 100, 2)
				End If
				.Salva()
			End With
			
			dtInicio = dtProx
			VB6Methods.DoEvents6()
		Next 
		
		CR77Lib.CR_sResetProgresso()
		Me.Refresh()
		
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		
		sSelFilt = "{RGL_GRAF_HEADCOUNT.NroEstacao} = " & CStr(CR77LibLogin.HSIS.NroEstacao)
		sSelFilt = sSelFilt & " AND {RGL_GRAF_HEADCOUNT.CodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
		Report1.SelectionFormula = sSelFilt
		
		Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
		Report1.SetFormula("Periodo= '" & txeDataInicial.FormattedText & " a " & txeDataFinal.FormattedText & "'", 1)
		Report1.SetFormula("TipoPessoa= '" & DescrTpPes & "'", 2)
		Report1.SetFormula("TituloGrafico= 'HeadCount x TurnOver por Competência'", 3)
		
		Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rahdgc", False, 0)
		If Report1.Action(1) = 0 Then
			SelFilt1 = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
		
Sai_Funcao: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		CR77Lib.oAudit.CR_Registra("Gráficos HeadCount x TurnOver")
		Exit Sub
		
Trata_Erro: 
		SelFilt1 = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Gráficos HeadCount x TurnOver", 0)
		CR77Lib.CR_sResetProgresso()
		Me.Refresh()
		Resume Sai_Funcao
		
	End Sub
	
	Private Sub cmdPlst_Click(ByRef Index As Short)
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		sAtivaListaLotacao(PL1, Index)
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Trata_Erro
		
		Select Case Button.Key
			
			Case "SAI"
				VB6Methods.Unload6(Me)
			Case "IMPRIME"
				sGeraGraficos()
				
		End Select
		
		Exit Sub
		
Trata_Erro: 
		Dim SelFilt1 As Short
		
		SelFilt1 = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		Me.Top = 50
		Me.Left = 45
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		
		oGrfHead = New o77GrafHeadcount
		CR77LibLogin.SetaConexao(oGrfHead.BDConexao)
		
		' The default period is the 12 months ending with the current month, the most allowed.
		txeDataInicial.Text = Format6("01/" & Format6(Month(Today), "0#", 0, 0) & "/" & CStr(Year(Today)), "dd/mm/yyyy", 0, 0)
		txeDataInicial.Text = DateAdd6("m", 1, txeDataInicial.FormattedText)
		txeDataInicial.Text = DateAdd6("yyyy", -1, txeDataInicial.FormattedText)
		txeDataFinal.Text = Format6("01/" & Format6(Month(Today), "0#", 0, 0) & "/" & CStr(Year(Today)), "dd/mm/yyyy", 0, 0)
		txeDataFinal.Text = DateAdd6("m", 1, txeDataFinal.FormattedText)
		txeDataFinal.Text = DateAdd6("d", -1, txeDataFinal.FormattedText)
		
		optOpc(0).Value = True
		
		sCarregaTpPess(lstTpPes)
		CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 2)
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		
		' Paired with the decrement in Form_Unload.
		CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		dsetmte = Nothing
		CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
		
	End Sub
	
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' Choosing a lotação also switches the filter to Lotação Específica; the code is kept in
		' sLotac while the text box shows its name. A cancelled pick list clears both.
		If Status = 0 Then
			sLotac = ""
			txNomeLotacao.Text = ""
		Else
			optOpc(2).Value = True
			sLotac = PL1.Retorno1
			txNomeLotacao.Text = PL1.Retorno2
		End If
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Public Sub New()
		MyBase.New()
		InitializeComponents()
		
	End Sub
	
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000})
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001, optOpc_002})
		Me.ObjectIsInitializing = False
	End Sub
	
End Class
