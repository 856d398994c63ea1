' This form gathers the parameters for a statistical report on dependents and prints it through
' the report manager held in Report1. Form_Load sets up the branch selector, sets the default
' scope option and fills the person, dependent and beneficiary type lists. The picklist PL1,
' opened by cmdPlst_Click, returns the lotação and structure choices through PL1_Change into
' sLotac and nroPrm. optOpc_Click and optOpcEmis_Click keep the emission options and cargo check
' boxes in line with the chosen scope. The toolbar's "IMPRIME" key calls sImprime, which checks
' the inputs, turns these values into a selection formula and numbered report formulas, and runs
' the report.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class f76DepRelPerfilEstatistico
	Inherits VBLibrary.VB6Form

	Dim P_CodAgrupMatr As String = ""
	Dim P_TipoPessoa As String = ""
	''' <summary>
	''' Lotação code from the picklist with index 1. sImprime adds it to the selection formula only
	''' when optOpc(2) is chosen.
	''' </summary>
	Dim sLotac As String = ""
	Dim sIntSub As String = ""

	''' <summary>
	''' Form_Load replaces this instance with a new one before any print can run.
	''' </summary>
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_002, cmdPLst_001})
		opEstrLot = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEstrLot_001, opEstrLot_000})
		txtidade = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txtidade_019, txtidade_018, txtidade_017, txtidade_016, txtidade_015, txtidade_014, txtidade_013, txtidade_012, txtidade_011, txtidade_010, txtidade_009, txtidade_008, txtidade_007, txtidade_006, txtidade_005, txtidade_004, txtidade_003, txtidade_002, txtidade_001, txtidade_000})
		Label6 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Label6_009, Label6_008, Label6_007, Label6_006, Label6_005, Label6_004, Label6_003, Label6_002, Label6_001, Label6_000})
		Label5 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Label5_009, Label5_008, Label5_007, Label5_006, Label5_005, Label5_004, Label5_003, Label5_002, Label5_001, Label5_000})
		Label4 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Label4_009, Label4_008, Label4_007, Label4_006, Label4_005, Label4_004, Label4_003, Label4_002, Label4_001, Label4_000})
		chkcargo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {chkcargo_000, chkcargo_001, chkcargo_002})
		optOpcEmis = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpcEmis_000, optOpcEmis_001, optOpcEmis_002})
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_004, optOpc_003, optOpc_002, optOpc_001, optOpc_000})
		MyBase.ObjectIsInitializing = False
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	''' <summary>
	''' Checks every input first and leaves without printing on the first failure. Then it builds
	''' the record filter in sLotacao, sets the numbered formulas and runs the report. Any runtime
	''' error jumps to LbErro, which shows the error and resumes at LbFim so the hourglass cursor is
	''' always reset.
	''' </summary>
	Private Sub sImprime()

		Dim stSqlLotacao As String
		Dim sLotacao As String
		Dim iPos As Short
		Dim vLotacao As String
		Dim sstring As String
		Dim nPosicoes As Short
		Dim IndiceTpPessoa As Short
		Dim IndiceTpDep As Short
		Dim IndiceTpBen As Short
		Dim intTpPesSelecionados As Short
		Dim intTPDepSelecionados As Short
		Dim intTPBenSelecionados As Short
		Dim lLinha As Short

		On Error GoTo LbErro

		' Checked again here because the field's LostFocus check passes when the field is blank.
		If Not VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
			oErr.CR_Msg(22, 64, "Crítica")
			txeDataFinal.SetFocus()
			Exit Sub
		End If

		If optOpc(2).Value Then
			If Trim(txNomeLotacao.Text) = "" Then
				VBLibrary.VB6Methods.MsgBox6("Informe a Lotação!", MsgBoxStyle.Information, "Crítica")
				cmdPLst(1).SetFocus()
				Exit Sub
			End If
		End If

		' Subdivided structure needs a structure item from the picklist, because its position
		' count is read from nroPrm, which PL1_Change sets.
		If opEstrLot(1).Value Then 'campo permitido com esta Opção ativa
			If txSubDvLot.Text = "" Then
				oErr.CR_Msg(449, 16, "Crítica")

				cmdPLst(2).SetFocus()
				Exit Sub
			End If
			nPosicoes = oModObj.CR_f76LotacaoNroPosicoes(nroPrm)
		End If
		'** Verifica tipo pessoa, dependente e beneficiários selecionados
		intTpPesSelecionados = 0

		' Each list item has the form "code-description", so the code is the text before the first
		' hyphen, e.g. "01-Titular" gives "01". An item with no hyphen gives a negative length to
		' Left, which raises an error that LbErro handles.
		For IndiceTpPessoa = 0 To lstTpPes.ListCount - 1
			If lstTpPes.Selected(IndiceTpPessoa) Then
				sstring = lstTpPes.List(IndiceTpPessoa)
				iPos = InStr(sstring, "-")
				sstring = Microsoft.VisualBasic.Left(sstring, iPos - 1)
				intTpPesSelecionados = intTpPesSelecionados + 1
				' vtTpPess is not resized here. sCarregaTpPess sized it to the number of listed
				' items, so the 1-based indexes from 1 to that count fit.
				vtTpPess(intTpPesSelecionados) = sstring

			End If
		Next IndiceTpPessoa

		If intTpPesSelecionados = 0 Then
			oErr.CR_Msg(264, 64, "Crítica")
			lstTpPes.SetFocus()
			Exit Sub
		End If

		intTPDepSelecionados = 0

		' Slot 0 is left empty so the codes sit at 1..n, matching the 1-based loops that build the
		' formula below.
		ReDim vtTpDep(0)
		For IndiceTpDep = 0 To lstTpDep.ListCount - 1
			If lstTpDep.Selected(IndiceTpDep) Then
				sstring = lstTpDep.List(IndiceTpDep)
				iPos = InStr(sstring, "-")
				sstring = Microsoft.VisualBasic.Left(sstring, iPos - 1)
				intTPDepSelecionados = intTPDepSelecionados + 1
				ReDim Preserve vtTpDep(intTPDepSelecionados)
				vtTpDep(intTPDepSelecionados) = sstring

			End If
		Next IndiceTpDep

		If intTPDepSelecionados = 0 Then
			oErr.CR_Msg(478, 64, "Crítica")
			lstTpDep.SetFocus()
			Exit Sub
		End If

		ReDim vtTpBen(0)
		intTPBenSelecionados = 0

		For IndiceTpBen = 0 To lstTpBen.ListCount - 1
			If lstTpBen.Selected(IndiceTpBen) Then
				sstring = lstTpBen.List(IndiceTpBen)
				iPos = InStr(sstring, "-")
				sstring = Microsoft.VisualBasic.Left(sstring, iPos - 1)
				intTPBenSelecionados = intTPBenSelecionados + 1
				ReDim Preserve vtTpBen(intTPBenSelecionados)
				vtTpBen(intTPBenSelecionados) = sstring

			End If
		Next IndiceTpBen

		If intTPBenSelecionados = 0 Then
			oErr.CR_Msg(478, 64, "Crítica")
			lstTpBen.SetFocus()
			Exit Sub
		End If

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		Call CR_s77SetRPreviewDim(Report1, Me.Caption)
		Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
		' Each filter piece ends with AND, so the type clauses built later always close the
		' expression. Scopes 3 and 4 add no company, branch or lotação filter.
		If optOpc(0).Value = True Or optOpc(1).Value = True Or optOpc(2).Value = True Then
			sLotacao = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "' AND"
		End If


		If optOpc(1).Value = True Or optOpc(2).Value = True Then
			sLotacao = sLotacao & "{MATRICULA_EXTERNA.mteNroFilial} = " & iNroFilial & " AND "
		End If

		If optOpc(2).Value = True Then
			sLotacao = sLotacao & "{PESSOA_FUNC.pfuCodLotacao} = '" & sLotac & "' AND "
		End If

		' The test for deceased dependents is added only when the column exists in the database,
		' so the formula works with both table layouts.
		If oModObj.CR_f77ExisteColunaTabela("DEPENDENTE", "depIdFalecimento") Then
			sLotacao = sLotacao & " (isnull({DEPENDENTE.depIdFalecimento}) or {DEPENDENTE.depIdFalecimento} = 0)"
			sLotacao = sLotacao & " AND "
		End If

		Dim ini_tpCargo As Short
		' 9 is the value passed when no cargo box is checked. For example, scope optOpc(1) with
		' emission optOpcEmis(1) and chkcargo(1) checked gives TpRes 3 and TpCargo 3. Scope
		' optOpc(3) gives TpRes 0, and TpCargo 0 if chkcargo(0) is checked.
		ini_tpCargo = 9
		If optOpc(3).Value = True Then
			intTpRes = 0
			If chkcargo(0).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				ini_tpCargo = 0
			End If
		ElseIf optOpc(4).Value = True Then
			If optOpcEmis(0).Value = True Then
				intTpRes = 2
				If chkcargo(0).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
					ini_tpCargo = 2
				End If
			ElseIf optOpcEmis(1).Value = True Then
				intTpRes = 3
				If chkcargo(1).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
					ini_tpCargo = 3
				End If
			ElseIf optOpcEmis(2).Value = True Then
				intTpRes = 4
				If chkcargo(2).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
					ini_tpCargo = 4
				End If
			End If
		ElseIf optOpc(0).Value = True Then
			If optOpcEmis(0).Value = True Then
				intTpRes = 2
				If chkcargo(0).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
					ini_tpCargo = 2
				End If
			ElseIf optOpcEmis(1).Value = True Then
				intTpRes = 3
				If chkcargo(1).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
					ini_tpCargo = 3
				End If
			ElseIf optOpcEmis(2).Value = True Then
				intTpRes = 4
				If chkcargo(2).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
					ini_tpCargo = 4
				End If
			End If
		ElseIf optOpc(1).Value = True Then
			If optOpcEmis(1).Value = True Then
				intTpRes = 3
				If chkcargo(1).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
					ini_tpCargo = 3
				End If
			ElseIf optOpcEmis(2).Value = True Then
				intTpRes = 4
				If chkcargo(2).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
					ini_tpCargo = 4
				End If
			End If
		ElseIf optOpc(2).Value = True Then
			If optOpcEmis(2).Value = True Then
				intTpRes = 4
				If chkcargo(2).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
					ini_tpCargo = 4
				End If
			End If
		End If

		' Builds a set test. For example, codes "01" and "03" give " {PESSOA_PESS.pesTipoPessoa}
		' in ['01', '03']". The earlier checks make sure each of the three lists has at least one
		' code, so each bracket is always opened before it is closed.
		For lLinha = 1 To intTpPesSelecionados
			If lLinha = 1 Then
				sLotacao = sLotacao & " {PESSOA_PESS.pesTipoPessoa} in ['" & vtTpPess(lLinha) & "'"
			Else
				sLotacao = sLotacao & ", '" & vtTpPess(lLinha) & "'"
			End If
		Next lLinha
		sLotacao = sLotacao & "]"

		For lLinha = 1 To intTPDepSelecionados
			If lLinha = 1 Then
				sLotacao = sLotacao & " AND {DEPENDENTE.depTipoDepend} in ['" & vtTpDep(lLinha) & "'"
			Else
				sLotacao = sLotacao & ", '" & vtTpDep(lLinha) & "'"
			End If
		Next lLinha
		sLotacao = sLotacao & "]"

		For lLinha = 1 To intTPBenSelecionados
			If lLinha = 1 Then
				sLotacao = sLotacao & " AND {DEPENDENTE.depTipoBeneficiario} in ['" & vtTpBen(lLinha) & "'"
			Else
				sLotacao = sLotacao & ", '" & vtTpBen(lLinha) & "'"
			End If
		Next lLinha

		'**beneficiários
		sLotacao = sLotacao & "]"

		Report1.SelectionFormula = sLotacao

		Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)
		Report1.SetFormula("TpRes= " & intTpRes, 1)
		Report1.SetFormula("TpCargo= " & ini_tpCargo, 2)
		' The date is sent as a Date(year,month,day) formula, which does not depend on the
		' machine's date format.
		Report1.SetFormula("DataRefer= Date(" & Year(CDate(txeDataFinal.FormattedText)) & "," & Month(CDate(txeDataFinal.FormattedText)) & "," & Day(CDate(txeDataFinal.FormattedText)) & ")", 4)
		Dim i As Short
		' Text box i goes to formula IdadeFx(i+1) in slot i+5, so slots 5 to 24 hold the 20 age
		' bands. For example, i=0 gives "IdadeFx1= n" in slot 5. Val turns blank or non-numeric
		' text into 0.
		For i = 0 To 19
			Report1.SetFormula("IdadeFx" & Trim(CStr(i + 1)) & "= " & Val(txtidade(i).Text), i + 5)
		Next i
		' With EstrLot 2, the report also receives the position count from
		' CR_f76LotacaoNroPosicoes and the structure's description.
		If opEstrLot(0).Value Then
			Report1.SetFormula("EstrLot= 1", 65)
		Else
			Report1.SetFormula("EstrLot= 2", 65)
			Report1.SetFormula("NroPosLot= " & nPosicoes, 66)
			Report1.SetFormula("DenomSubDv= '" & txSubDvLot.Text & "'", 67)
		End If
		Report1.SetFormula("Analitico= " & chkAnalitico.Value, 68)
		Report1.ReportFileName = CR_f76MontaNomeExterno("raprdp", False, 0)
		' Action(1) runs the report. A False result is reported with the manager's own error code
		' and message.
		If Not Report1.Action(1) Then
			Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If

LbFim:
		'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

LbErro:

		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume LbFim


	End Sub
	''' <summary>
	''' Sets up the shared picklist PL1 for the button's index. Index 1 lists enabled lotações of
	''' P_EmpLotac, with single quotes doubled so the value stays inside the SQL literal. Index 2
	''' lists the structure items. PL1.Indice tells PL1_Change which field to fill.
	''' </summary>
	Private Sub cmdPlst_Click(ByRef Index As Short)
		PL1.DBClasse = HSIS.BDClasse
		Call SetaConexao(PL1.DBConexao)
		PL1.Tipo = CRPLst80.crEnumTipoPickList.crTabela
		PL1.Indice = Index
		Select Case Index
			Case 1
				PL1.Titulo = "Lotação"
				PL1.Campo1 = "lotCodLotacao"
				PL1.Campo2 = "lotDenominacao"
				PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
				PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
				PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
			Case 2
				PL1.Titulo = "Estrutura Lotação"
				PL1.Campo1 = "eslLotacaoNroSeql"
				PL1.Campo2 = "eslLotacaoDenominacao"
				PL1.Sql = "ESTRUTURA_LOTACAO"
				PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
				PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"
		End Select
		PL1.Ativa()
	End Sub
	''' <summary>
	''' The "select all" and "clear all" buttons below simply set every item of their list; sImprime
	''' reads only the items that are selected.
	''' </summary>
	Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
		Dim i As Short
		For i = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(i) = True
		Next i
	End Sub
	Private Sub cmdTpBenDesmTodos_Click() Handles cmdTpBenDesmTodos.Click
		Dim i As Short
		For i = 0 To lstTpBen.ListCount - 1
			lstTpBen.Selected(i) = False
		Next i
	End Sub
	Private Sub cmdTpBenSelTodos_Click() Handles cmdTpBenSelTodos.Click
		Dim i As Short
		For i = 0 To lstTpBen.ListCount - 1
			lstTpBen.Selected(i) = True
		Next i
	End Sub
	Private Sub cmdTpDepDesmTodos_Click() Handles cmdTpDepDesmTodos.Click
		Dim i As Short
		For i = 0 To lstTpDep.ListCount - 1
			lstTpDep.Selected(i) = False
		Next i
	End Sub
	Private Sub cmdTpDepSelTodos_Click() Handles cmdTpDepSelTodos.Click
		Dim i As Short
		For i = 0 To lstTpDep.ListCount - 1
			lstTpDep.Selected(i) = True
		Next i
	End Sub
	Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro
		Call oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
	End Sub
	''' <summary>
	''' The branch number is kept for the branch filter in sImprime. It is set to 0 when the
	''' selector reports no selection.
	''' </summary>
	Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta
		If pModo Then
			iNroFilial = CRFILIAL1.CR_NroFilial
		Else
			iNroFilial = 0
		End If
	End Sub
	''' <summary>
	''' "SAI" unloads the form and leaves right away. "IMPRIME" runs sImprime, which handles its own
	''' errors and resets the cursor, so LbErro here only catches errors from the dispatch itself.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo LbErro
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "IMPRIME"
				Call sImprime()
		End Select
LbFim:
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
LbErro:
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume LbFim
	End Sub
	Private Sub Form_Activate() Handles MyBase.Activate

		booTab = True

	End Sub


	Private Sub Form_Load() Handles MyBase.Load

		Call setaHelpContextID(Me)

		Me.Icon = FMDI.Icon

		' Module 22 uses a fixed position, and every other module centres the form.
		If HSIS.NroModulo = 22 Then
			Me.Top = 200
			Me.Left = 100
		Else
			Call CR_s76CenterForm(Me)
		End If
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")

		With CRFILIAL1

			Call SetaConexao(.CR_DBConexao)
			.CR_DBClasse = HSIS.BDClasse
			.CR_IncluiMsgSelecao = False
			.CR_CodEmpresa = HSIS.CodEmpresa
			.CR_IncluiTODAS = False
			.CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.crAte_5Filiais

			.CR_UsrNivel = HSIS.UsrNivel
			.CR_UsrNome = HSIS.UsrNome

			.CR_TipoRestricao = oModObj.CR_TipoRestricao
			.CR_Carrega()

			' The company-wide scopes, options 3 and 4, can be chosen only when the user has no
			' access restriction.
			If oSegMgr.CR_Restricao = 0 Then
				optOpc(3).Enabled = True
				optOpc(4).Enabled = True
			Else
				optOpc(3).Enabled = False
				optOpc(4).Enabled = False
			End If

		End With

		'**Atribui datas default aos campos
		txeDataFinal.Text = CStr(Today)

		'** Inicializa Tab do Parâmetro
		SSTab_param.Tab = 0
		booTab = False
		optOpc(0).Value = True
		'** Carrega tipo de pessoa
		Call sCarregaTpPess(lstTpPes)
		'** Carrega Tipo Dependente
		Call sCarregaTpDep(lstTpDep)
		'** Carrega Tipo Beneficiario
		Call sCarregaTpBen(lstTpBen)

		' A fresh manager is created each time the form loads, and the preview size is set from
		' the form's caption.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
		Call CR_s77SetRPreviewDim(Report1, Me.Caption)

	End Sub
	''' <summary>
	''' Reads the person types until the reader returns a non-zero Retorno. It lists only types
	''' whose TipoFisJur is 1 and counts them in iTot. vtTpPess is sized from that count so sImprime
	''' can store the selected codes at indexes 1..iTot.
	''' </summary>
	Private Sub sCarregaTpPess(ByRef pLstTpPess As VBLibrary.VB6ListBox)
		'--------------------------------------------------------------------------------
		'-- Carrega  tipo de pessoa FISICA
		'--------------------------------------------------------------------------------
		Dim obj As New o77TipoPessoa
		Dim iTot As Short

		Call SetaConexao(obj.BD)

		On Error GoTo LbErro

		obj.SetTotal = True
		obj.MontaSet()

		iTot = 0
		While obj.Retorno = 0

			If obj.TipoFisJur = 1 Then
				pLstTpPess.AddItem(obj.CodTipoPessoa & "-" & obj.Denominacao, -1)
				iTot = iTot + 1
			End If
			obj.LeProximo()
		End While

		ReDim vtTpPess(iTot)


LbFim:

		Exit Sub
LbErro:
		Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "CarregaTpPessoa")
		Resume LbFim


	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

	End Sub
	''' <summary>
	''' Limits the emission choices to the scope. Branch scope disables emission 0, lotação scope
	''' allows only 2, and scope 3 disables all three and selects 0. sImprime gives TpRes 0 for
	''' scope 3 in any case. Every other scope selects emission 2 by default.
	''' </summary>
	Private Sub optOpc_Click(ByRef Index As Short)
		Select Case Index

			Case (0)
				optOpcEmis(0).Enabled = True
				optOpcEmis(1).Enabled = True
				optOpcEmis(2).Enabled = True
				optOpcEmis(2).Value = True
			Case (1)
				optOpcEmis(0).Enabled = False
				optOpcEmis(1).Enabled = True
				optOpcEmis(2).Enabled = True
				optOpcEmis(2).Value = True
			Case (2)
				optOpcEmis(0).Enabled = False
				optOpcEmis(1).Enabled = False
				optOpcEmis(2).Enabled = True
				optOpcEmis(2).Value = True
			Case (3)
				optOpcEmis(0).Enabled = False
				optOpcEmis(1).Enabled = False
				optOpcEmis(2).Enabled = False
				optOpcEmis(0).Value = True
			Case (4)
				optOpcEmis(0).Enabled = True
				optOpcEmis(1).Enabled = True
				optOpcEmis(2).Enabled = True
				optOpcEmis(2).Value = True
		End Select

	End Sub
	''' <summary>
	''' Clears all three cargo boxes and enables only the box with the same index as the emission.
	''' This matches sImprime, which reads chkcargo(k) only together with optOpcEmis(k).
	''' </summary>
	Private Sub optOpcEmis_Click(ByRef Index As Short)
		chkcargo(0).Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		chkcargo(1).Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		chkcargo(2).Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		If Index = 0 Then
			chkcargo(0).Enabled = True
			chkcargo(1).Enabled = False
			chkcargo(2).Enabled = False
		ElseIf Index = 1 Then
			chkcargo(0).Enabled = False
			chkcargo(1).Enabled = True
			chkcargo(2).Enabled = False
		Else
			chkcargo(0).Enabled = False
			chkcargo(1).Enabled = False
			chkcargo(2).Enabled = True
		End If
	End Sub


	''' <summary>
	''' The first Select copies the picklist values on every change. When Status is True, index 1
	''' also selects the lotação scope. Any other index stores the structure item in nroPrm and
	''' selects the subdivided structure, which sImprime needs for the position count.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		Select Case Indice
			Case 1

				sLotac = PL1.Retorno1
				txNomeLotacao.Text = PL1.Retorno2

			Case 2

				sIntSub = PL1.Retorno1
				txSubDvLot.Text = PL1.Retorno2

		End Select

		If Status Then
			If Indice = 1 Then
				sLotac = PL1.Retorno1
				txNomeLotacao.Text = PL1.Retorno2

				optOpc(2).Enabled = True
				optOpc(2).Value = True
			Else
				nroPrm = PL1.Retorno1
				txSubDvLot.Text = PL1.Retorno2
				opEstrLot(1).Enabled = True
				opEstrLot(1).Value = True
			End If
		End If
		'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

	End Sub


	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

		Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")

	End Sub


	Private Sub txeDataFinal_GotFocus() Handles txeDataFinal.GotFocus

		txeDataFinal.Mask = "##/##/####"

	End Sub
	''' <summary>
	''' A filled field must hold a valid date, or focus goes back to it. A blank field gets its mask
	''' restored and its format and text cleared.
	''' </summary>
	Private Sub txeDataFinal_LostFocus() Handles txeDataFinal.LostFocus
		If Trim(txeDataFinal.Text) <> "" Then
			If Not VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
				oErr.CR_Msg(22, 64, "Crítica")
				txeDataFinal.SetFocus()
				Exit Sub
			End If
		End If

		If Trim(txeDataFinal.Text) = "" Then
			txeDataFinal.Mask = "##/##/####"
			txeDataFinal.Format = ""
			txeDataFinal.Text = ""
		End If

	End Sub
	Private Sub txtidade_KeyPress(ByRef Index As Short, ByRef KeyAscii As Short)
		' Only digits and Backspace pass; any other key is cancelled.
		If KeyAscii <> System.Windows.Forms.Keys.Back AndAlso (KeyAscii < Asc("0") Or KeyAscii > Asc("9")) Then
			KeyAscii = 0
		End If
	End Sub


End Class
