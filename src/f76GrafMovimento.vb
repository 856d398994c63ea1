' Builds a chart of worker movement for each competence (month) in a range of at most twelve:
' active, admitted, dismissed, transferred in and transferred out. For each competence,
' sGeraGraficos first gathers the relevant people into a per-station work table through oGrfTrab.
' It then rereads that table in break order and calls fGeraRegC for each person, which adds to the
' form-level counters. At each change of branch or lotação the counters are saved as rows through
' oGrfMovm and reset. fGravaOccor records data problems through oGrfOcor. Form_Load must run
' first, since it creates these objects and sizes vtTpPess.
Option Strict Off
Option Explicit On

Imports CRPLst80.My
Imports VBLibrary
Imports VBLibrary.VB6Constants
Imports VBLibrary.VB6VariantMethods
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6Helper

Friend Class f76GrafMovimento
	
	''' <summary>
	''' Writes the per-station list of people counted for one competence; it is cleared at the start
	''' of every competence.
	''' </summary>
	Private oGrfTrab As o76GrafMovTrab
	''' <summary>
	''' Writes occurrence rows; it is cleared once per run, so occurrences from all competences pile
	''' up in one report.
	''' </summary>
	Private oGrfOcor As o76GrafMovOcorr
	''' <summary>
	''' Writes chart rows under report code GRAFMOV; it is cleared once per run, then gets five
	''' total rows and five zero rows per break group and competence.
	''' </summary>
	Private oGrfMovm As o76GrafMovimento
	
	''' <summary>
	''' Current phase-1 record (external enrolments or movement history); fVerifTransf and
	''' fGravaOccor read the person from it, so it must sit on the row being checked.
	''' </summary>
	Private dsetmte As ADODB.Recordset
	Private dsetvr As ADODB.Recordset
	''' <summary>
	''' Current phase-2 record over the work table; fGeraRegC and fGravaOccor read the person being
	''' classified from it.
	''' </summary>
	Private dsetcgo As ADODB.Recordset
	
	''' <summary>
	''' Competence being processed, as yyyymm text and as the number llCompetencia; record dates are
	''' turned into the same yyyymm form to compare with it.
	''' </summary>
	Private lsDtCompet As String = ""
	Private llCompetencia As Integer
	''' <summary>
	''' Selected person-type codes, kept at indices 1 to vtOrd with slot 0 unused; sCarregaTpPess
	''' sizes it to one slot per list item plus one.
	''' </summary>
	Private vtTpPess() As String
	''' <summary>
	''' 1 while collecting people and 2 while classifying them; fGravaOccor uses it to pick the
	''' recordset that holds the person.
	''' </summary>
	Private vrFaseProc As Short
	
	''' <summary>
	''' Shared query text; fGeraRegC overwrites it and clears it on exit, so sGeraGraficos rebuilds
	''' it before each use.
	''' </summary>
	Private Sql As String = ""
	Private Sqln As String = ""
	''' <summary>
	''' First and last day of the current competence as dd/mm/yyyy text, read by fVerifTransf and
	''' fGeraRegC.
	''' </summary>
	Private dtInicio As String
	Private dtFim As String
	''' <summary>
	''' Message that the next fGravaOccor call saves.
	''' </summary>
	Private vrOcorrencia As String = ""
	''' <summary>
	''' Set to 1 once any occurrence is saved; only then is the occurrence report printed.
	''' </summary>
	Private lgOcorr As Short
	''' <summary>
	''' Sequence number for occurrence rows, rising across the whole run.
	''' </summary>
	Private contOcr As Short
	
	''' <summary>
	''' Counters for the current break group, filled by fGeraRegC and summed in Quebra2. vrTot1Dia
	''' counts people already active before the competence. vrTotUDia adds people who entered during
	''' it and subtracts those who left. The others count each kind of admission, dismissal or
	''' transfer.
	''' </summary>
	Private vrTot1Dia As Integer
	Private vrTot1Empr As Integer
	Private vrTotReemp As Integer
	Private vrTotTraEn As Integer
	Private vrTotReInt As Integer
	Private vrTotPrzDet As Integer
	Private vrTotSemJu As Integer
	Private vrTotJusCa As Integer
	Private vrTotEspon As Integer
	Private vrTotApose As Integer
	Private vrTotMorte As Integer
	Private vrTotTraSa As Integer
	Private vrTotTerCo As Integer
	Private vrTotTermPrz As Integer
	Private vrTotUDia As Integer
	
	''' <summary>
	''' Lotação code and lotação-structure sequence chosen in the picklist; both are set in
	''' PL1_Change.
	''' </summary>
	Private sLotac As String = ""
	Private sCodEmp As String = ""
	Private nroPrm As Short
	
	''' <summary>
	''' Break keys of the current and the previous work-table record; the previous values label the
	''' rows written at a break. When the chosen ordering does not break on a key, both sides keep 0
	''' or the fixed X string, so they never differ.
	''' </summary>
	Private iNroFilialAtu As Short
	Private sCodLotacaoAtu As String = ""
	Private iNroFilialAnt As Short
	Private sCodLotacaoAnt As String = ""
	
	Private DescrTpPes As String = ""
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	''' <summary>
	''' True when RGL_GRAF_MOV_TRAB has a NroEstacao column; only then are work-table queries
	''' narrowed by station.
	''' </summary>
	Private mExisteNroEstacao As Boolean
	
	''' <summary>
	''' Control arrays built in InitializeComponents, indexed in the order of the designer control
	''' suffixes, so optOpc(2) is optOpc_002.
	''' </summary>
	Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public opEstrLot As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opRes As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	
	
	''' <summary>
	''' Returns 0 when the current phase-1 person has an entry movement (CE, FE, IE or TE) into the
	''' same company and branch dated after the competence end, so they reach that branch only
	''' later. It returns 1 otherwise, and the caller then records them. EOF compared with 0 is true
	''' when a row exists, so one later entry is enough for 0. When the handler neither retries nor
	''' skips an error, the function returns True (-1) and the caller jumps to printing.
	''' </summary>
	Private Function fVerifTransf() As Short
		Dim SqlV As String = ""
		
		On Error GoTo Trata_Erro
		
		SqlV = "SELECT * FROM HIST_MOVIMENTACAO WHERE hmvCodPessoa=" & dsetmte.Fields("pesCodPessoa").Value
		
		SqlV = SqlV & " AND hmvCodEmpresa ='" & sCodEmp & "' and hmvNroFilial = " & dsetmte.Fields("mteNroFilial").Value
		SqlV = SqlV & " AND hmvDataMovimentacao > " & CR77Lib.oLib.CR_FormatData(dtFim, CR77LibLogin.HSIS.BDClasse)
		
		SqlV = SqlV & " AND (hmvTipoMovimentacao ='CE' OR hmvTipoMovimentacao ='FE'"
		SqlV = SqlV & " Or hmvTipoMovimentacao ='IE' OR hmvTipoMovimentacao ='TE')"
		SqlV = SqlV & " ORDER BY hmvDataMovimentacao DESC"
		
		Dim SqlVdset As ADODB.Recordset
		SqlVdset = CR77LibLogin.HSIS.BDConexao.Execute(SqlV)
		If SqlVdset.EOF = 0 Then
			fVerifTransf = 0
		Else
			fVerifTransf = 1
		End If
		
Sai_Funcao: 
		' Runs on both the normal and the error exit, so the recordset is closed either way.
		If Not SqlVdset Is Nothing Then
			SqlVdset.Close()
		End If
		SqlVdset = Nothing
		SqlV = ""
		Exit Function
		
Trata_Erro: 
		' Handler result 4 retries the failing line and 5 continues after it; any other result
		' ends the function with -1.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, False, "Verif. Transferência")
			Case 4
				Resume 
			Case 5
				Resume Next
		End Select
		
		fVerifTransf = True
		Resume Sai_Funcao
	End Function
	
	''' <summary>
	''' Clears every selection in the person-type list.
	''' </summary>
	Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
		Dim I As Short
		
		For I = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(I) = 0
		Next 
	End Sub
	
	''' <summary>
	''' Validates the form, then loops over the competences from the initial to the final month,
	''' running two phases for each, and finally prints. Inner blocks are reached by GoTo with a
	''' Stack of return codes. Before each jump the caller pushes a number, and Retorna_Sub pops it
	''' to jump back to the matching Retorno label, or to Prox_Compet for 8.
	''' </summary>
	Private Sub sGeraGraficos()
		
		' Return codes for the blocks Quebra2, Quebra2_sem_Matr and Local_Proximo1; see
		' Retorna_Sub.
		Dim contr As New System.Collections.Generic.Stack(Of Integer)
		
		Dim SelFilt1 As Short
		Dim SelFilt2 As Short
		Dim GeraReg2 As Short
		Dim i As Short
		Dim nUnSelect As Short
		Dim nPosStr As Short
		
		Dim strtmp1 As String = ""
		Dim strtmp2 As String = ""
		Dim lNroAdm As Integer
		Dim lNroDem As Integer
		
		Dim Total As Integer
		
		Dim FasePrg1 As Single
		Dim FasePrg2 As Single
		Dim lAcumProg As Integer
		
		Dim iMesIniCompe As Integer
		Dim iMesFinCompe As Integer
		Dim iMesTmpCompe As Short
		Dim iAnoTmpCompe As Short
		
		Dim iTmpCompet As Integer
		Dim iTmpFimCompet As Integer
		Dim iQtdCompet As Short
		
		Dim iNroPosSubDv As Short
		Dim vtOrd As Short
		
		Dim lCodLotPesq As String = ""
		Dim lCodLotacao As String = ""
		Dim lCodTpCont As String
		Dim sSelFilt As String = ""
		
		On Error GoTo Trata_Erro
		
		' Inicializando
		nUnSelect = 0
		
		' Both dates must be valid before their month and year are sliced out by position below.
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
		
		' Turns dd/mm/yyyy into a yyyymm number from characters 7–10 (year) and 4–5 (month), so
		' month 11 of year Y becomes Y*100+11. Days are ignored, so any day inside a month selects
		' that whole competence.
		iMesIniCompe = Val(Mid(txeDataInicial.FormattedText, 7, 4) & Mid(txeDataInicial.FormattedText, 4, 2))
		iMesFinCompe = Val(Mid(txeDataFinal.FormattedText, 7, 4) & Mid(txeDataFinal.FormattedText, 4, 2))
		
		If iMesIniCompe > iMesFinCompe Then
			SelFilt1 = CR77Lib.oErr.CR_Msg(283, 16, "Crítica")
			txeDataFinal.SetFocus()
			Exit Sub
		End If
		
		iQtdCompet = 0
		
		' Counts the competences in the range, both ends included, stepping one month at a time
		' and rolling month 13 over to month 1 of the next year. From month 11 of one year to
		' month 2 of the next the count is 4.
		iTmpCompet = iMesIniCompe
		
		Do 
			iQtdCompet = iQtdCompet + 1
			
			iAnoTmpCompe = Val(Strings.Left(CStr(iTmpCompet), 4))
			iMesTmpCompe = Val(Strings.Right(CStr(iTmpCompet), 2))
			
			iMesTmpCompe = iMesTmpCompe + 1
			
			If iMesTmpCompe = 13 Then
				iAnoTmpCompe = iAnoTmpCompe + 1
				iMesTmpCompe = 1
			End If
			
			iTmpCompet = CInt(Format6(iAnoTmpCompe, "000#", 0, 0) & Format6(iMesTmpCompe, "0#", 0, 0))
		Loop While iTmpCompet <= iMesFinCompe
		
		If iQtdCompet > 12 Then
			MsgBox6("O intervalo de seleção de competências abrange um período superior a 12 competências!", MsgBoxStyle.Information, "Crítica")
			Exit Sub
		End If
		
		' Prefix length used to compare lotações. With structure option 1 and a lotação break it
		' comes from CR_f76LotacaoNroPosicoes for the chosen structure, which must have been
		' picked. Otherwise it is a fixed 17.
		If opEstrLot(1).Value = True Then
			If opRes(2).Value = True Then
				If txSubDvLot.Text = "" Then
					SelFilt1 = CR77Lib.oErr.CR_Msg(449, 16, "Crítica")
					cmdPLst(1).SetFocus()
					Exit Sub
				End If
				iNroPosSubDv = CR77Lib.oModObj.CR_f76LotacaoNroPosicoes(nroPrm)
			Else
				iNroPosSubDv = 17
			End If
		Else
			iNroPosSubDv = 17
		End If
		
		' Filtering by lotação needs a chosen lotação.
		If optOpc(2).Value = True Then
			If txNomeLotacao.Text = "" Then
				SelFilt1 = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
				cmdPLst(0).SetFocus()
				Exit Sub
			End If
		End If
		
		
		' Montando critérios dos Filtros
		DescrTpPes = ""
		vtOrd = 0
		
		' Each list item reads "code-description", as loaded by sCarregaTpPess, and the text
		' before the first hyphen is the code. Codes go into vtTpPess from index 1, and into
		' DescrTpPes, comma separated, for the report header.
		For i = 0 To lstTpPes.ListCount - 1
			If lstTpPes.Selected(i) = True Then
				' Pegando o código do tipo de pessoa selecionado
				strtmp1 = lstTpPes.List(i)
				nPosStr = InStr(strtmp1, "-")
				strtmp1 = Strings.Left(strtmp1, nPosStr - 1)
				vtOrd = vtOrd + 1
				vtTpPess(vtOrd) = strtmp1
				
				If DescrTpPes = "" Then
					DescrTpPes = strtmp1
				Else
					DescrTpPes = DescrTpPes & "," & strtmp1
				End If
			End If 
		Next 
		
		' At least one person type must be selected.
		If vtOrd = 0 Then
			SelFilt1 = CR77Lib.oErr.CR_Msg(264, 16, "Crítica")
			Exit Sub
		End If
		
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		contOcr = 0
		lgOcorr = 0
		
		' The occurrence counters and the occurrence and chart tables for this company and station
		' are reset once per run, before the competence loop.
		sCodEmp = CR77LibLogin.HSIS.CodEmpresa
		
		'Limpando tabela de ocorrências
		oGrfOcor.CodEmpresa = sCodEmp
		oGrfOcor.NroEstacao = CStr(CR77LibLogin.HSIS.NroEstacao)
		oGrfOcor.Exclui(False)
		
		'Limpando tabela de Movimentação
		oGrfMovm.CodEmpresa = sCodEmp
		oGrfMovm.NroEstacao = CR77LibLogin.HSIS.NroEstacao
		oGrfMovm.CodRelatorio = "GRAFMOV"
		oGrfMovm.Exclui(False, -1)
		
		' Each pass sets lsDtCompet, llCompetencia, dtInicio and dtFim, which fVerifTransf and
		' fGeraRegC read for the current competence.
		iTmpCompet = iMesIniCompe
		Do
			lsDtCompet = CStr(iTmpCompet)
			llCompetencia = iTmpCompet
			
			iAnoTmpCompe = Strings.Left(lsDtCompet, 4)
			iMesTmpCompe = Strings.Right(lsDtCompet, 2)
			
			dtInicio = Format6("01/" & Format6(iMesTmpCompe, "0#", 0, 0) & "/" & CStr(iAnoTmpCompe), "dd/mm/yyyy", 0, 0)
			iTmpFimCompet = CR77Lib.oLib.CR_fUltimoDiaMes(iMesTmpCompe, iAnoTmpCompe)
			dtFim = Format6(CStr(iTmpFimCompet) & "/" & Format6(iMesTmpCompe, "0#", 0, 0) & "/" & CStr(iAnoTmpCompe), "dd/mm/yyyy", 0, 0)
			
			SelFilt1 = CR77LibView.CR_fSetProgresso("Gráficos Movimentação...", 2, "Inicializando..." & "Competência: " & Strings.Left(lsDtCompet, 4) & "/" & Strings.Right(lsDtCompet, 2), "", 0)
			
			' Arquivo Temporário - Trabalhadores
			oGrfTrab.CodEmpresa = sCodEmp
			' The work table is emptied per competence so phase 2 only sees people gathered for
			' this month.
			oGrfTrab.NroEstacao = CStr(CR77LibLogin.HSIS.NroEstacao)
			oGrfTrab.Exclui(False)
			
			vrFaseProc = 1
			
			'Abrangência dos gráficos na competência
			
			For i = 1 To 2
				' Source 1 reads external enrolments that are not candidates, and source 2 reads
				' movement history rows. Both are joined to the person tables and filtered by the
				' selected types. A person can appear in both or several times in history;
				' Grava_Acumulador keeps one row per person and branch.
				If i = 1 Then
					nUnSelect = 1
					'Colaboradores da mat_externa cadastrado e respectivas pessoa que possuem data de admissão menor que a data final da Competência
					Sql = " FROM MATRICULA_EXTERNA, PESSOA_FUNC, PESSOA_FIS_FUNC, PESSOA_PESS, PESSOA_FISICA"
					Sql = Sql & " WHERE mteCodEmpresa = '" & sCodEmp & "'"
					Sql = Sql & " AND mteCandidato = 0"
					Sql = Sql & " AND mteCodPessoa = pesCodPessoa"
					Sql = Sql & " AND pesCodPessoa = pfuCodPessoa"
					Sql = Sql & " AND pfuCodPessoa = pffCodPessoa"
					Sql = Sql & " AND pffCodPessoa = pfiCodPessoa"
				Else
					nUnSelect = 2
					'Histórico da Movimentação
					Sql = " FROM HIST_MOVIMENTACAO, PESSOA_FUNC, PESSOA_FIS_FUNC, PESSOA_PESS, PESSOA_FISICA"
					Sql = Sql & " WHERE hmvCodEmpresa = '" & sCodEmp & "'"
					Sql = Sql & " AND hmvCodPessoa = pesCodPessoa"
					Sql = Sql & " AND pesCodPessoa = pfuCodPessoa"
					Sql = Sql & " AND pfuCodPessoa = pffCodPessoa"
					Sql = Sql & " AND pffCodPessoa = pfiCodPessoa"
				End If
				
				' Builds "AND (pesTipoPessoa = 'a' OR pesTipoPessoa = 'b')"; the first code opens
				' the parenthesis and the line after the loop closes it.
				For SelFilt2 = 1 To vtOrd
					If SelFilt2 = 1 Then
						Sql = Sql & " AND (pesTipoPessoa = '" & vtTpPess(SelFilt2) & "'"
					Else
						Sql = Sql & " OR pesTipoPessoa = '" & vtTpPess(SelFilt2) & "'"
					End If
				Next 
				
				If vtOrd > 0 Then
					Sql = Sql & ")"
				End If
				
				Total = 0
				' Counting first gives the progress step: with 200 rows each record moves the bar
				' by 0.5 percent.
				strtmp2 = "SELECT COUNT(*) AS C " & Sql
				dsetmte = CR77LibLogin.HSIS.BDConexao.Execute(strtmp2)
				Total = dsetmte.Fields("c").Value
				
				If Total > 0 Then
					FasePrg1 = 100 / Total
					lAcumProg = 0
				End If
				
				If nUnSelect = 1 Then
					strtmp2 = "SELECT  mteNroMatrExterno, mteNroFilial, pesNomeExtenso, pesNroFilial, pesMatrExterna,"
					strtmp2 = strtmp2 & " mteCodEmpresa, pesCodPessoa, pesTipoPessoa, pfiPISNumeroDigito,"
					strtmp2 = strtmp2 & " pfuDtInicioContrato, pfuCodLotacao, pffDtRescisao "
				Else
					strtmp2 = "SELECT  hmvNroMatrExterno, hmvNroFilial, pesNomeExtenso, pesNroFilial, pesMatrExterna,"
					strtmp2 = strtmp2 & " hmvCodEmpresa, hmvDataMovimentacao, hmvTipoMovimentacao,"
					strtmp2 = strtmp2 & " pesCodPessoa, pesTipoPessoa, pfiPISNumeroDigito,"
					strtmp2 = strtmp2 & " pfuDtInicioContrato, pfuCodLotacao, pffDtRescisao "
				End If
				strtmp2 = strtmp2 & Sql
				
				dsetmte = CR77LibLogin.HSIS.BDConexao.Execute(strtmp2)
				
				While Not dsetmte.EOF
					
					' Skips people admitted after the competence month, or whose rescission month
					' is before it. Comparing yyyymm values keeps someone whose rescission falls
					' inside the competence. A null date skips its check.
					If Not IsDBNull(dsetmte.Fields("pfuDtInicioContrato").Value) Then
						lNroAdm = CInt(CStr(Year(dsetmte.Fields("pfuDtInicioContrato").Value)) & Format6(Month(dsetmte.Fields("pfuDtInicioContrato").Value), "0#", 0, 0))
						If lNroAdm > llCompetencia Then
							GoTo Prox_Trab1
						End If
					End If
					
					If Not IsDBNull(dsetmte.Fields("pffDtRescisao").Value) Then
						lNroDem = CInt(CStr(Year(dsetmte.Fields("pffDtRescisao").Value)) & Format6(Month(dsetmte.Fields("pffDtRescisao").Value), "0#", 0, 0))
						If lNroDem < llCompetencia Then
							GoTo Prox_Trab1
						End If
					End If
					
					' For an enrolment, fVerifTransf decides the outcome: 0 skips the person, -1
					' stops and prints, and other values record them.
					If nUnSelect = 1 Then
						GeraReg2 = fVerifTransf
						If GeraReg2 = -1 Then
							GoTo Gera_Relatorio
						ElseIf GeraReg2 = 0 Then 
							GoTo Prox_Trab1
						Else
							GoTo Grava_Acumulador
						End If
					Else
						' For a history row, the movement month is compared with the competence.
						' An exit before it, or an entry after it, means the person was not in
						' that branch during the month, so they are skipped. Movements in the same
						' month, later exits and earlier entries are recorded.
						lNroDem = CInt(CStr(Year(dsetmte.Fields("hmvDataMovimentacao").Value)) & Format6(Month(dsetmte.Fields("hmvDataMovimentacao").Value), "0#", 0, 0))
						If lNroDem < llCompetencia Then
							If (dsetmte.Fields("hmvTipoMovimentacao").Value = "CS" _
								Or dsetmte.Fields("hmvTipoMovimentacao").Value = "FS" _
								Or dsetmte.Fields("hmvTipoMovimentacao").Value = "IS" _
								Or dsetmte.Fields("hmvTipoMovimentacao").Value = "TS") Then
								GoTo Prox_Trab1
							End If
						ElseIf lNroDem > llCompetencia Then 
							If (dsetmte.Fields("hmvTipoMovimentacao").Value = "CE" _
								Or dsetmte.Fields("hmvTipoMovimentacao").Value = "FE" _
								Or dsetmte.Fields("hmvTipoMovimentacao").Value = "IE" _
								Or dsetmte.Fields("hmvTipoMovimentacao").Value = "TE") Then
								GoTo Prox_Trab1
							End If
						End If
					End If
					
' Inserts the person and branch into the work table only if no row exists yet for this company,
' station (when the column exists) and branch, so repeats from either source collapse into one.
Grava_Acumulador: 
					Sql = "SELECT * FROM RGL_GRAF_MOV_TRAB WHERE"
					Sql = Sql & " CodEmpresa = '" & sCodEmp & "'"
					
					If mExisteNroEstacao = True Then
						Sql = Sql & " AND NroEstacao = " & CR77LibLogin.HSIS.NroEstacao
					End If
					
					Sql = Sql & " AND CodPessoa = " & dsetmte.Fields("pesCodPessoa").Value
					
					If nUnSelect = 1 Then
						Sql = Sql & " AND NroFilial = " & dsetmte.Fields("mteNroFilial").Value
					Else
						Sql = Sql & " AND NroFilial = " & dsetmte.Fields("hmvNroFilial").Value
					End If
					
					dsetvr = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
					
					If dsetvr.EOF Then
						
						With oGrfTrab
							
							.CodEmpresa = sCodEmp
							.NroEstacao = CR77LibLogin.HSIS.NroEstacao
							.CodPessoa = dsetmte.Fields("pesCodPessoa").Value
							If nUnSelect = 1 Then
								.NroFilial = dsetmte.Fields("mteNroFilial").Value
							Else
								.NroFilial = dsetmte.Fields("hmvNroFilial").Value
							End If
							.NomeColab = dsetmte.Fields("pesNomeExtenso").Value
							
							' Takes the lotação as of the competence end from history, and falls
							' back to the current PESSOA_FUNC lotação when that comes back blank;
							' the return value is not used.
							GeraReg2 = CR77Lib.oModObj.CR_fGetLotHistPessoa(dsetmte.Fields("pesCodPessoa").Value, dtFim, lCodLotPesq, lCodLotacao, lCodTpCont)
							If Trim(lCodLotPesq) = "" Then
								.CodLotacao = dsetmte.Fields("pfuCodLotacao").Value
							Else
								.CodLotacao = lCodLotPesq
							End If
							
							.Salva(1, False)
						End With
					End If
					dsetvr.Close()
					
' Skipped records also move the progress bar, which shows Fase 1/3 or 2/3 from the loop counter.
Prox_Trab1: 
					lAcumProg = lAcumProg + 1
					SelFilt1 = CR77LibView.CR_fSetProgresso("Gráficos Movimentação...", 1, "Processando..." & "Competência: " & Strings.Left(lsDtCompet, 4) & "/" & Strings.Right(lsDtCompet, 2), "Fase " & i & "/3", lAcumProg * FasePrg1)
					
					dsetmte.MoveNext()
					' DoEvents6 lets the form repaint during long loops.
					VB6Methods.DoEvents6()
				End While
				
			Next 
			
			dsetmte = Nothing
			dsetvr = Nothing
			
			nUnSelect = 0
			' Phase 2 starts with all counters at zero for the first group.
			vrFaseProc = 2
			
			'Inicializando valores dos movimentos e resumos
			vrTot1Dia = 0
			vrTot1Empr = 0
			vrTotReemp = 0
			vrTotTraEn = 0
			vrTotReInt = 0
			vrTotPrzDet = 0
			vrTotSemJu = 0
			vrTotJusCa = 0
			vrTotEspon = 0
			vrTotApose = 0
			vrTotMorte = 0
			vrTotTraSa = 0
			vrTotTerCo = 0
			vrTotTermPrz = 0
			vrTotUDia = 0
			
			Total = 0
			
			' Reads the work table back, joined with person data. The fields later read by
			' fGeraRegC and fGravaOccor must stay in the select list.
			Sqln = " FROM RGL_GRAF_MOV_TRAB, PESSOA_PESS, PESSOA_FUNC,"
			Sqln = Sqln & " PESSOA_FIS_FUNC,  PESSOA_FISICA"
			Sqln = Sqln & " WHERE  CodEmpresa = '" & sCodEmp & "'"
			
			If mExisteNroEstacao = True Then
				Sqln = Sqln & " AND NroEstacao = " & CR77LibLogin.HSIS.NroEstacao
			End If
			
			Sqln = Sqln & " AND CodPessoa = pesCodPessoa"
			Sqln = Sqln & " AND pesCodPessoa = pfuCodPessoa"
			Sqln = Sqln & " AND pfuCodPessoa = pffCodPessoa"
			Sqln = Sqln & " AND pesCodPessoa = pfiCodPessoa"
			
			' optOpc(1) keeps only the chosen branch. optOpc(2) also keeps only the chosen
			' lotação: the exact code with structure option 0, otherwise a match on the first
			' iNroPosSubDv characters. The substring function depends on BDClasse: Mid for 0,
			' Substr for 1 and 3, Substring for 2. Other values add no lotação condition.
			If optOpc(1).Value = True Then
				Sqln = Sqln & " AND NroFilial = " & cbFilial.ItemData(cbFilial.ListIndex)
			ElseIf optOpc(2).Value = True Then 
				Sqln = Sqln & " AND NroFilial = " & cbFilial.ItemData(cbFilial.ListIndex)
				If opEstrLot(0).Value = True Then
					Sqln = Sqln & " AND CodLotacao = '" & sLotac & "'"
				Else
					If CR77LibLogin.HSIS.BDClasse = 0 Then
						Sqln = Sqln & " AND mid(CodLotacao,1," & iNroPosSubDv & ") = '" & Strings.Left(sLotac, iNroPosSubDv) & "'"
					ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then 
						Sqln = Sqln & " AND Substr(CodLotacao,1," & iNroPosSubDv & ") = '" & Strings.Left(sLotac, iNroPosSubDv) & "'"
					ElseIf CR77LibLogin.HSIS.BDClasse = 2 Then 
						Sqln = Sqln & " AND Substring(CodLotacao,1," & iNroPosSubDv & ") = '" & Strings.Left(sLotac, iNroPosSubDv) & "'"
					ElseIf CR77LibLogin.HSIS.BDClasse = 3 Then 
						Sqln = Sqln & " AND Substr(CodLotacao,1," & iNroPosSubDv & ") = '" & Strings.Left(sLotac, iNroPosSubDv) & "'"
					End If
				End If
			End If
			
			Sql = "SELECT Count(CodPessoa) as Total" & Sqln
			
			dsetcgo = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
			Total = dsetcgo.Fields("Total").Value
			
			' With nobody in the work table the competence writes no chart rows at all, not even
			' zero rows.
			If Total = 0 Then GoTo Prox_Compet
			
			FasePrg2 = 100 / Total
			lAcumProg = 0
			
			Sql = "SELECT CodPessoa, NroFilial, NomeColab, CodLotacao,"
			Sql = Sql & " pesTipoPessoa, pesMatrExterna, pesNroFilial,"
			Sql = Sql & " pesNomeExtenso,"
			Sql = Sql & " pffDtRescisao, pffCAGEDCausaResc, pffCAGEDTpAdmissao,"
			Sql = Sql & " pfuDtInicioContrato"
			Sql = Sql & Sqln
			
			' The ordering must match the break keys checked below, so each branch or lotação
			' group arrives as one run of consecutive records; with a prefix break, the same
			' prefix is ordered.
			If opRes(0).Value = True Then
				Sql = Sql & " ORDER BY CodPessoa ASC"
			ElseIf opRes(1).Value = True Then 
				Sql = Sql & " ORDER BY NroFilial, CodPessoa ASC"
			ElseIf opRes(2).Value = True Then 
				If opEstrLot(1).Value = True Then
					If CR77LibLogin.HSIS.BDClasse = 0 Then
						Sql = Sql & " ORDER BY NroFilial, Mid(CodLotacao, 1, " & iNroPosSubDv & "),  CodPessoa ASC"
					ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then 
						Sql = Sql & " ORDER BY NroFilial, Substr(CodLotacao, 1, " & iNroPosSubDv & "),  CodPessoa ASC"
					ElseIf CR77LibLogin.HSIS.BDClasse = 2 Then 
						Sql = Sql & " ORDER BY NroFilial, Substring(CodLotacao, 1, " & iNroPosSubDv & "),  CodPessoa ASC"
					ElseIf CR77LibLogin.HSIS.BDClasse = 3 Then 
						Sql = Sql & " ORDER BY NroFilial, Substr(CodLotacao, 1, " & iNroPosSubDv & "),  CodPessoa ASC"
					End If
				Else
					Sql = Sql & " ORDER BY NroFilial, CodLotacao, CodPessoa ASC"
				End If
			End If
			
			dsetcgo = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
			
			nUnSelect = 3
			
			' Seeds the previous keys from the first record, which exists because Total > 0. Under
			' opRes(0) the keys stay 0 and the X string for every record, so the whole competence
			' forms one group, written only after the loop.
			iNroFilialAnt = 0
			sCodLotacaoAnt = "XXXXXXXXXXXXXXXXX"
			
			If opRes(1).Value = True Then
				iNroFilialAnt = dsetcgo.Fields("NroFilial").Value
			ElseIf opRes(2).Value = True Then 
				iNroFilialAnt = dsetcgo.Fields("NroFilial").Value
				If opEstrLot(1).Value Then
					sCodLotacaoAnt = Strings.Left(CStr(dsetcgo.Fields("CodLotacao").Value), iNroPosSubDv)
				Else
					sCodLotacaoAnt = dsetcgo.Fields("CodLotacao").Value
				End If
			End If
			
			
			' Header values shared by every row saved in this competence. TipoQuebraRelatorio 1, 2
			' or 3 follows opRes. TipoQuebraLotacao is 0 for no lotação break, 1 for the full code
			' and 2 for the structure prefix.
			With oGrfMovm
				.NroEstacao = CR77LibLogin.HSIS.NroEstacao
				.CodRelatorio = "GRAFMOV"
				.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
				.TipoRelatorio = 1
				If opRes(0).Value = True Then
					.TipoQuebraRelatorio = 1
					.TipoQuebraLotacao = 0
				ElseIf opRes(1).Value = True Then 
					.TipoQuebraRelatorio = 2
					.TipoQuebraLotacao = 0
				Else
					.TipoQuebraRelatorio = 3
					If opEstrLot(0).Value = True Then
						.TipoQuebraLotacao = 1
					Else
						.TipoQuebraLotacao = 2
					End If
				End If
			End With
			
			' Current keys are derived the same way as the seeded previous ones, so equal groups
			' compare equal.
			Do While Not dsetcgo.EOF
				
				iNroFilialAtu = 0
				sCodLotacaoAtu = "XXXXXXXXXXXXXXXXX"
				
				If opRes(1).Value = True Then
					iNroFilialAtu = dsetcgo.Fields("NroFilial").Value
				ElseIf opRes(2).Value = True Then 
					iNroFilialAtu = dsetcgo.Fields("NroFilial").Value
					If opEstrLot(1).Value Then
						sCodLotacaoAtu = Strings.Left(CStr(dsetcgo.Fields("CodLotacao").Value), iNroPosSubDv)
					Else
						sCodLotacaoAtu = dsetcgo.Fields("CodLotacao").Value
					End If
				End If
				
				' When both keys match, the record is classified and the loop moves on. A lotação
				' change within the branch (codes 1–3) or a branch change (codes 4–6) first writes
				' the previous group's totals and zero rows, then makes the current keys previous,
				' and only then classifies the record. Classifying before the flush would count
				' this person in the old group.
				If iNroFilialAnt = iNroFilialAtu Then
					If sCodLotacaoAnt = sCodLotacaoAtu Then
						GeraReg2 = fGeraRegC
						' -1 from fGeraRegC abandons the remaining competences and prints whatever
						' was already saved.
						If GeraReg2 = -1 Then
							GoTo Gera_Relatorio
						End If
						GoTo Local_Proximo
					End If
					' Houve mudança na lotação
					contr.Push(1)
					GoTo Quebra2
Retorno1: 
					contr.Push(2)
					GoTo Quebra2_sem_Matr
Retorno2: 
					contr.Push(3)
					GoTo Local_Proximo1
Retorno3: 
					GeraReg2 = fGeraRegC
					If GeraReg2 = -1 Then
						GoTo Gera_Relatorio
					End If
				Else
					' Houve mudança no nro da Filial
					contr.Push(4)
					GoTo Quebra2
Retorno4: 
					contr.Push(5)
					GoTo Quebra2_sem_Matr
Retorno5: 
					contr.Push(6)
					GoTo Local_Proximo1
Retorno6: 
					GeraReg2 = fGeraRegC
					If GeraReg2 = -1 Then
						GoTo Gera_Relatorio
					End If
				End If
				
Local_Proximo: 
				lAcumProg = lAcumProg + 1
				SelFilt1 = CR77LibView.CR_fSetProgresso("Gráficos Movimentação...", 1, "Processando..." & "Competência: " & Strings.Left(lsDtCompet, 4) & "/" & Strings.Right(lsDtCompet, 2), "Fase 3/3", lAcumProg * FasePrg2)
				dsetcgo.MoveNext()
				VB6Methods.DoEvents6()
			Loop
			
			' After the last record, the final group's totals (code 7) and zero rows (code 8) are
			' written; code 8 returns to Prox_Compet.
			contr.Push(7)
			GoTo Quebra2
Retorno7: 
			contr.Push(8)
			GoTo Quebra2_sem_Matr
			
Prox_Compet: 
			
			' Same month step as the counting loop, so the same competences are visited.
			iAnoTmpCompe = Val(Strings.Left(CStr(iTmpCompet), 4))
			iMesTmpCompe = Val(Strings.Right(CStr(iTmpCompet), 2))
			
			iMesTmpCompe = iMesTmpCompe + 1
			
			If iMesTmpCompe = 13 Then
				iAnoTmpCompe = iAnoTmpCompe + 1
				iMesTmpCompe = 1
			End If
			
			iTmpCompet = CInt(Format6(iAnoTmpCompe, "000#", 0, 0) & Format6(iMesTmpCompe, "0#", 0, 0))
		Loop While iTmpCompet <= iMesFinCompe
		
' Reached after the last competence, or early when a helper returns -1.
Gera_Relatorio: 
		CR77Lib.CR_sResetProgresso()
		Me.Refresh()
		
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		
		Dim SelctFrm1 As String = ""
		
		' The occurrence report prints first, and only when this run saved at least one
		' occurrence. It is filtered by company and, when the work table has NroEstacao, also by
		' station.
		If lgOcorr = 1 Then
			SelctFrm1 = "{RGL_GRAF_MOV_OCORR.CodEmpresa} = '" & sCodEmp & "'"
			If mExisteNroEstacao = True Then
				SelctFrm1 = SelctFrm1 & " AND {RGL_GRAF_MOV_OCORR.NroEstacao} = " & CStr(CR77LibLogin.HSIS.NroEstacao)
			End If
			Report1.SelectionFormula = SelctFrm1
			Report1.SetFormula("", 0)
			Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 1)
			Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("raocmv", False, 0)
			If Report1.Action(1) = 0 Then
				SelFilt1 = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
			End If
		End If
		
		' The chart report takes this station's and company's GRAFMOV rows; its formulas pass the
		' company name, the period text, the selected type codes and the title.
		sSelFilt = "{RGL_GRAF_MOVIMENTO.NroEstacao} = " & CStr(CR77LibLogin.HSIS.NroEstacao)
		sSelFilt = sSelFilt & " AND {RGL_GRAF_MOVIMENTO.CodEmpresa} = '" & sCodEmp & "'"
		sSelFilt = sSelFilt & " AND {RGL_GRAF_MOVIMENTO.CodRelatorio} = 'GRAFMOV'"
		Report1.SelectionFormula = sSelFilt
		
		Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
		Report1.SetFormula("Periodo= '" & txeDataInicial.FormattedText & " a " & txeDataFinal.FormattedText & "'", 1)
		Report1.SetFormula("TipoPessoa= '" & DescrTpPes & "'", 2)
		Report1.SetFormula("TituloGrafico= 'Movimentação de Colaboradores por Competência'", 3)
		
		Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("ramvgc", False, 0)
		If Report1.Action(2) = 0 Then
			SelFilt1 = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
		
' The error handler also ends here, so the mouse pointer reset and the audit entry happen on
' either exit.
Sai_Funcao: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		CR77Lib.oAudit.CR_Registra("Gráficos Movimentação")
		Exit Sub
		
' Result 4 retries and 5 continues after the failing line; otherwise progress is reset and the
' routine leaves.
Trata_Erro: 
		SelFilt1 = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Gráficos Movimentação", 0)
		
		Select Case SelFilt1
			Case 4
				Resume 
			Case 5
				Resume Next
		End Select
		
		CR77Lib.CR_sResetProgresso()
		
		Me.Refresh()
		
		Resume Sai_Funcao
		Resume
		
' Saves five rows, codes 1–5 and CodPessoa 1, for the previous group and this competence, then
' zeroes the counters for the next group. Ativos is vrTotUDia + vrTot1Dia. Example: 10 people
' active before the month, 2 admitted with type 10, and 1 of the 10 dismissed with cause 31. That
' gives Ativos 10 + (2 − 1) = 11, Admitidos 2 and Demitidos 1.
Quebra2: 

		oGrfMovm.NroFilial = iNroFilialAnt
		oGrfMovm.CodLotacao = sCodLotacaoAnt
		oGrfMovm.CodGPS = 0
		oGrfMovm.CodArea = "XXXXXXXXXXXXXXXXX"
		oGrfMovm.CodPessoa = 1
		oGrfMovm.Competencia = iTmpCompet
		
		oGrfMovm.CodQuebra = 1
		oGrfMovm.DenomQuebra = "1 - Ativos"
		oGrfMovm.ValorInteiro = vrTotUDia + vrTot1Dia
		oGrfMovm.Salva(1, False)
		
		oGrfMovm.CodQuebra = 2
		oGrfMovm.DenomQuebra = "2 - Admitidos"
		oGrfMovm.ValorInteiro = vrTot1Empr + vrTotReemp + vrTotReInt + vrTotPrzDet
		oGrfMovm.Salva(1, False)
		
		oGrfMovm.CodQuebra = 3
		oGrfMovm.DenomQuebra = "3 - Demitidos"
		oGrfMovm.ValorInteiro = vrTotSemJu + vrTotJusCa + vrTotEspon + vrTotTermPrz + vrTotTerCo + vrTotApose + vrTotMorte
		oGrfMovm.Salva(1, False)
		
		oGrfMovm.CodQuebra = 4
		oGrfMovm.DenomQuebra = "4 - Transf./Entrada"
		oGrfMovm.ValorInteiro = vrTotTraEn
		oGrfMovm.Salva(1, False)
		
		oGrfMovm.CodQuebra = 5
		oGrfMovm.DenomQuebra = "5 - Transf./Saída"
		oGrfMovm.ValorInteiro = vrTotTraSa
		oGrfMovm.Salva(1, False)
		
		vrTot1Dia = 0
		vrTot1Empr = 0
		vrTotReemp = 0
		vrTotTraEn = 0
		vrTotReInt = 0
		vrTotPrzDet = 0
		vrTotSemJu = 0
		vrTotJusCa = 0
		vrTotEspon = 0
		vrTotApose = 0
		vrTotMorte = 0
		vrTotTraSa = 0
		vrTotTerCo = 0
		vrTotTermPrz = 0
		vrTotUDia = 0
		
		GoTo Retorna_Sub

' Writes the same five categories for the same group and competence with CodPessoa 0 and value 0,
' so each group also has a zero-valued set beside its totals.
Quebra2_sem_Matr: 

		oGrfMovm.NroFilial = iNroFilialAnt
		oGrfMovm.CodLotacao = sCodLotacaoAnt
		oGrfMovm.CodGPS = 0
		oGrfMovm.CodArea = "XXXXXXXXXXXXXXXXX"
		oGrfMovm.CodPessoa = 0
		oGrfMovm.Competencia = iTmpCompet
		
		oGrfMovm.CodQuebra = 1
		oGrfMovm.DenomQuebra = "1 - Ativos"
		oGrfMovm.ValorInteiro = 0
		oGrfMovm.Salva(1, False)
		
		oGrfMovm.CodQuebra = 2
		oGrfMovm.DenomQuebra = "2 - Admitidos"
		oGrfMovm.ValorInteiro = 0
		oGrfMovm.Salva(1, False)
		
		oGrfMovm.CodQuebra = 3
		oGrfMovm.DenomQuebra = "3 - Demitidos"
		oGrfMovm.ValorInteiro = 0
		oGrfMovm.Salva(1, False)
		
		oGrfMovm.CodQuebra = 4
		oGrfMovm.DenomQuebra = "4 - Transf./Entrada"
		oGrfMovm.ValorInteiro = 0
		oGrfMovm.Salva(1, False)
		
		oGrfMovm.CodQuebra = 5
		oGrfMovm.DenomQuebra = "5 - Transf./Saída"
		oGrfMovm.ValorInteiro = 0
		oGrfMovm.Salva(1, False)
		
		GoTo Retorna_Sub
		
' Makes the current keys the previous ones, then falls through to Retorna_Sub.
Local_Proximo1: 
		
		iNroFilialAnt = iNroFilialAtu
		sCodLotacaoAnt = sCodLotacaoAtu
		
' Pops the code pushed before the jump. Codes 1–7 resume just after their push, and 8 continues
' the competence loop. An empty stack raises error 3, which goes to Trata_Erro.
Retorna_Sub: 
		If contr.Count = 0 Then
			Err.Raise(3)
		End If
		Select Case contr.Pop()
			Case 1
				GoTo Retorno1
			Case 2
				GoTo Retorno2
			Case 3
				GoTo Retorno3
			Case 4
				GoTo Retorno4
			Case 5
				GoTo Retorno5
			Case 6
				GoTo Retorno6
			Case 7
				GoTo Retorno7
			Case 8
				GoTo Prox_Compet
		End Select
		
	End Sub
	
	''' <summary>
	''' Sets up the shared picklist PL1 for index 0 (enabled lotações of CR77Lib.P_EmpLotac) or
	''' index 1 (lotação structures), then opens it. Indice is stored so PL1_Change knows which
	''' field to fill. The hourglass is turned off in PL1_Change or PL1_TrapError.
	''' </summary>
	Private Sub cmdPlst_Click(ByRef Index As Short)
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		CR77LibLogin.SetaConexao(PL1.DBConexao)
		PL1.Indice = Index
		
		Select Case Index
			Case 0 'Lotação 
				PL1.Tipo = TIPO_LIVRE
				PL1.Titulo = "Lotação"
				PL1.Campo1 = "lotCodLotacao"
				PL1.Campo2 = "lotDenominacao"
				PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & CR77Lib.P_EmpLotac & "' AND lotHabilitado=0"
				PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
				PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
			Case 1 'Estrutura Lotação
				PL1.Tipo = TIPO_LIVRE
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
	''' Selects every person type in the list.
	''' </summary>
	Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
		Dim I As Short
		
		For I = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(I) = True
		Next 
	End Sub
	
	''' <summary>
	''' Classifies the current phase-2 person for the competence and adds to the counters. It first
	''' decides how the person comes into the month: already active, admitted during it, or
	''' transferred in. It then checks whether they leave in it, by dismissal or transfer out. It
	''' returns 0 normally, including when the person is not counted, and True (-1) when saving an
	''' occurrence or running a query fails, which stops generation.
	''' </summary>
	Private Function fGeraRegC() As Short
		
		Dim dsetSai As ADODB.Recordset
		Dim dsett As ADODB.Recordset
		Dim GeraReg2 As Short
		Dim vrPerio As Integer
		
		On Error GoTo Trata_Erro
		
		' Latest entry movement (CE, FE, IE or TE) into this branch up to the competence end; DESC
		' ordering makes the first row the most recent one.
		Sql = "SELECT * FROM HIST_MOVIMENTACAO WHERE hmvCodPessoa=" & dsetcgo.Fields("CodPessoa").Value
		
		Sql = Sql & " AND hmvCodEmpresa = '" & sCodEmp & "' AND hmvNroFilial = " & dsetcgo.Fields("NroFilial").Value
		
		Sql = Sql & " AND hmvDataMovimentacao <= " & CR77Lib.oLib.CR_FormatData(dtFim, CR77LibLogin.HSIS.BDClasse)

		Sql = Sql & " AND (hmvTipoMovimentacao = 'CE' OR hmvTipoMovimentacao = 'FE'"
		Sql = Sql & " OR hmvTipoMovimentacao = 'IE' OR hmvTipoMovimentacao = 'TE' )"
		
		Sql = Sql & " ORDER BY hmvDataMovimentacao DESC"
		
		dsett = CR77LibLogin.HSIS.BDConexao.Execute(Sql)

		' With an entry found, any exit movement dated from that entry up to the day before the
		' competence means the person had already left the branch, so nothing is counted.
		If Not dsett.EOF Then
			Sql = "SELECT * FROM HIST_MOVIMENTACAO WHERE hmvCodPessoa=" & dsetcgo.Fields("CodPessoa").Value
			Sql = Sql & " AND hmvCodEmpresa ='" & sCodEmp & "' and hmvNroFilial = " & dsetcgo.Fields("NroFilial").Value
			Sql = Sql & " AND hmvDataMovimentacao < " & CR77Lib.oLib.CR_FormatData(dtInicio, CR77LibLogin.HSIS.BDClasse)
			Sql = Sql & " AND hmvDataMovimentacao >= " & CR77Lib.oLib.CR_FormatData(dsett.Fields("hmvDataMovimentacao").Value, CR77LibLogin.HSIS.BDClasse)
			Sql = Sql & " AND (hmvTipoMovimentacao ='CS' OR hmvTipoMovimentacao ='FS'"
			Sql = Sql & " Or hmvTipoMovimentacao ='IS' OR hmvTipoMovimentacao ='TS')"
			Sql = Sql & " ORDER BY hmvDataMovimentacao DESC"
			dsetSai = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
			If dsetSai.EOF = 0 Then
				fGeraRegC = 0
				GoTo Sai_Funcao
			ElseIf Not ((Format6(dsett.Fields("hmvDataMovimentacao").Value, "yyyy/mm/dd", 0, 0) < Format6(dtInicio, "yyyy/mm/dd", 0, 0))) Then
				' An entry on or after dtInicio counts as a transfer in only with CAGED movement
				' code 70; other codes record an occurrence, and the leaving check still runs.
				' Dates are compared as yyyy/mm/dd text, whose character order matches date order.
				If Not IsDBNull(dsett.Fields("hmvCodMovimCAGED").Value) AndAlso dsett.Fields("hmvCodMovimCAGED").Value = "70" Then
					vrTotUDia = vrTotUDia + 1
					vrTotTraEn = vrTotTraEn + 1
					GoTo Data_Desligamento
				Else
					vrOcorrencia = "Código de movimentação inválido"
					GeraReg2 = fGravaOccor(3)
					If GeraReg2 = -1 Then
						fGeraRegC = True
						GoTo Sai_Funcao
					Else
						GoTo Data_Desligamento
					End If
				End If
			Else
				' Entry before the competence start: the person was active on its first day.
				vrTot1Dia = vrTot1Dia + 1
			End If
		Else
			' Without an entry movement the admission date decides. Admission before the
			' competence counts as active on the first day. Admission within it counts by CAGED
			' admission type 10, 20, 25 or 35, each also adding to vrTotUDia. Any other or null
			' type records an occurrence and adds to no counter.
			If Not ((Format6(dsetcgo.Fields("pfuDtInicioContrato").Value, "yyyy/mm/dd", 0, 0) < Format6(dtInicio, "yyyy/mm/dd", 0, 0))) Then
				If Not IsDBNull(dsetcgo.Fields("pffCAGEDTpAdmissao").Value) Then
					Select Case dsetcgo.Fields("pffCAGEDTpAdmissao").Value
						Case "10"
							vrTot1Empr = vrTot1Empr + 1
							vrTotUDia = vrTotUDia + 1
						Case "20"
							vrTotReemp = vrTotReemp + 1
							vrTotUDia = vrTotUDia + 1
						Case "25"
							vrTotPrzDet = vrTotPrzDet + 1
							vrTotUDia = vrTotUDia + 1
						Case "35"
							vrTotReInt = vrTotReInt + 1
							vrTotUDia = vrTotUDia + 1
						Case Else
							vrOcorrencia = "Código de admissão inválido"
							GeraReg2 = fGravaOccor(3)
							If GeraReg2 = -1 Then
								fGeraRegC = True
								GoTo Sai_Funcao
							Else
								GoTo Data_Desligamento
							End If
					End Select
				Else
					vrOcorrencia = "Código de admissão inválido"
					GeraReg2 = fGravaOccor(3)
					If GeraReg2 = -1 Then
						fGeraRegC = True
						GoTo Sai_Funcao
					Else
						GoTo Data_Desligamento
					End If
				End If
			Else
				vrTot1Dia = vrTot1Dia + 1
			End If
		End If
' Leaving check: the rescission month in yyyymm form is compared with the competence; a missing
' rescission date gives 0, which never matches.
Data_Desligamento: 
		If Not IsDBNull(dsetcgo.Fields("pffDtRescisao").Value) Then
			vrPerio = CInt(CStr(Year(dsetcgo.Fields("pffDtRescisao").Value)) & Format6(Month(dsetcgo.Fields("pffDtRescisao").Value), "0#", 0, 0))
		Else
			vrPerio = 0
		End If
		
		' If the latest movement in this branch up to the competence end is an exit, the
		' rescission month is ignored and the transfer-out path below is taken instead.
		If vrPerio = llCompetencia Then
			Sql = "SELECT * FROM HIST_MOVIMENTACAO WHERE hmvCodPessoa=" & dsetcgo.Fields("CodPessoa").Value
			
			Sql = Sql & " AND hmvCodEmpresa ='" & sCodEmp & "' and hmvNroFilial = " & dsetcgo.Fields("NroFilial").Value
			Sql = Sql & " AND hmvDataMovimentacao <= " & CR77Lib.oLib.CR_FormatData(dtFim, CR77LibLogin.HSIS.BDClasse)
			Sql = Sql & " ORDER BY hmvDataMovimentacao DESC"
			dsett = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
			
			If Not dsett.EOF Then
				If dsett.Fields("hmvTipoMovimentacao").Value = "CS" _
				   Or dsett.Fields("hmvTipoMovimentacao").Value = "FS" _
				   Or dsett.Fields("hmvTipoMovimentacao").Value = "IS" _
				   Or dsett.Fields("hmvTipoMovimentacao").Value = "TS" Then
					vrPerio = 0
				End If
			End If
		End If
		
		' Dismissal in the month: each CAGED rescission cause has its own counter, and unlisted
		' causes go to vrTotSemJu. Each subtracts from vrTotUDia so Ativos drops. A null cause
		' records an occurrence and changes no counter.
		If vrPerio = llCompetencia Then
			If Not IsDBNull(dsetcgo.Fields("pffCAGEDCausaResc").Value) Then
				Select Case dsetcgo.Fields("pffCAGEDCausaResc").Value
					Case "31"
						vrTotSemJu = vrTotSemJu + 1
						vrTotUDia = vrTotUDia - 1
					Case "32"
						vrTotJusCa = vrTotJusCa + 1
						vrTotUDia = vrTotUDia - 1
					Case "40"
						vrTotEspon = vrTotEspon + 1
						vrTotUDia = vrTotUDia - 1
					Case "43"
						vrTotTermPrz = vrTotTermPrz + 1
						vrTotUDia = vrTotUDia - 1
					Case "45"
						vrTotTerCo = vrTotTerCo + 1
						vrTotUDia = vrTotUDia - 1
					Case "50"
						vrTotApose = vrTotApose + 1
						vrTotUDia = vrTotUDia - 1
					Case "60"
						vrTotMorte = vrTotMorte + 1
						vrTotUDia = vrTotUDia - 1
					Case Else
						vrTotSemJu = vrTotSemJu + 1
						vrTotUDia = vrTotUDia - 1
				End Select
			Else
				vrOcorrencia = "Código de rescisão inválido"
				GeraReg2 = fGravaOccor(3)
				If GeraReg2 = -1 Then
					fGeraRegC = True
					GoTo Sai_Funcao
				End If
			End If
		Else
			' Otherwise only the latest exit movement inside the competence is checked. CAGED code
			' 80 counts as a transfer out; any other code records an occurrence.
			Sql = "SELECT * FROM HIST_MOVIMENTACAO WHERE hmvCodPessoa=" & dsetcgo.Fields("CodPessoa").Value
			
			Sql = Sql & " AND hmvCodEmpresa ='" & sCodEmp & "' and hmvNroFilial = " & dsetcgo.Fields("NroFilial").Value
			Sql = Sql & " AND hmvDataMovimentacao <= " & CR77Lib.oLib.CR_FormatData(dtFim, CR77LibLogin.HSIS.BDClasse)
			Sql = Sql & " AND hmvDataMovimentacao >=" & CR77Lib.oLib.CR_FormatData(dtInicio, CR77LibLogin.HSIS.BDClasse)
			
			Sql = Sql & " AND (hmvTipoMovimentacao ='CS' OR hmvTipoMovimentacao ='FS'"
			Sql = Sql & " Or hmvTipoMovimentacao ='IS' OR hmvTipoMovimentacao ='TS')"
			
			Sql = Sql & " ORDER BY hmvDataMovimentacao DESC"
			
			dsett = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
			
			If Not dsett.EOF Then
				If Not IsDBNull(dsett.Fields("hmvCodMovimCAGED").Value) AndAlso dsett.Fields("hmvCodMovimCAGED").Value = "80" Then
					vrTotUDia = vrTotUDia - 1
					vrTotTraSa = vrTotTraSa + 1
				Else
					vrOcorrencia = "Código de movimentação inválido"
					GeraReg2 = fGravaOccor(3)
					If GeraReg2 = -1 Then
						fGeraRegC = True
						GoTo Sai_Funcao
					End If
				End If
			End If
		End If

		fGeraRegC = 0
		
' Releases both recordsets on every exit path; Sql is cleared because the form shares it.
Sai_Funcao: 
		If Not dsett Is Nothing Then
			dsett.Close()
		End If
		dsett = Nothing
		If Not dsetSai Is Nothing Then
			dsetSai.Close()
		End If
		dsetSai = Nothing
		Sql = ""
		Exit Function
		
Trata_Erro: 
		' The error context includes the person's external number and the failing query.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, False, "Geração Gráficos Movimentação " & " Matr.: " & dsetcgo.Fields("pesMatrExterna").Value & " Sql: " & Sql)
			Case 4
				Resume 
			Case 5
				Resume Next
		End Select
		
		fGeraRegC = True
		Resume Sai_Funcao
	End Function
	
	''' <summary>
	''' Saves one occurrence row with vrOcorrencia. The person comes from dsetmte when vrFaseProc is
	''' 1, with pTpOrg 1 picking the enrolment branch and other values the history branch; otherwise
	''' it comes from dsetcgo. Sets lgOcorr so the occurrence report prints. Returns False (0) on
	''' success and True (-1) after reporting any error.
	''' </summary>
	Private Function fGravaOccor(ByRef pTpOrg As Short) As Short
		On Error GoTo Trata_Erro
		
		With oGrfOcor
			
			If vrFaseProc = 1 Then
				.FaseProc = 1
				.CodEmpresa = sCodEmp
				.NroEstacao = CStr(CR77LibLogin.HSIS.NroEstacao)
				If pTpOrg = 1 Then
					.NroFilial = dsetmte.Fields("mteNroFilial").Value
				Else
					.NroFilial = dsetmte.Fields("hmvNroFilial").Value
				End If
				.CodTipoPessoa = dsetmte.Fields("pesTipoPessoa").Value
				.CodPessoa = dsetmte.Fields("pesCodPessoa").Value
				.Ocorrencia = vrOcorrencia
				.NroFilialAtu = dsetmte.Fields("pesnroFilial").Value
				.NroMatrExterno = dsetmte.Fields("pesMatrExterna").Value
			Else
				.FaseProc = 2
				.CodEmpresa = sCodEmp
				.NroEstacao = CStr(CR77LibLogin.HSIS.NroEstacao)
				.NroFilial = dsetcgo.Fields("NroFilial").Value
				.CodTipoPessoa = dsetcgo.Fields("pesTipoPessoa").Value
				.CodPessoa = dsetcgo.Fields("CodPessoa").Value
				.Ocorrencia = vrOcorrencia
				.NroFilialAtu = dsetcgo.Fields("pesnroFilial").Value
				.NroMatrExterno = dsetcgo.Fields("pesMatrExterna").Value
			End If
			contOcr = contOcr + 1
			.NroSeql = contOcr
			.Salva(1, False)
		End With
		
		lgOcorr = 1
		fGravaOccor = False
		Exit Function
		
Trata_Erro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, False, "Inclusão de Ocorrência")
		fGravaOccor = True
		Resume Sai_Funcao2
Sai_Funcao2: 
	End Function
	
	''' <summary>
	''' SAI closes the form and IMPRIME runs the generation; an error raised here is only shown.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Trata_Erro
		
		Select Case Button.Key
			
			Case "SAI"
				VB6Methods.Unload6(Me)
			Case "IMPRIME"
				sGeraGraficos()
				
		End Select
		
Sai_rotina: 
		Exit Sub
		
Trata_Erro: 
		Dim SelFilt1 As Short
		
		SelFilt1 = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
	End Sub
	
	''' <summary>
	''' Creates the three persistence objects on the current connection and database class, sets the
	''' default range, selects the no-filter option and loads the type and branch lists.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		
		CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		Me.Top = 50
		Me.Left = 45
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")

		sCodEmp = CR77LibLogin.HSIS.CodEmpresa
		
		oGrfTrab = New o76GrafMovTrab
		
		With oGrfTrab
			.BDClasse = CR77LibLogin.HSIS.BDClasse
			CR77LibLogin.SetaConexao(.BDConexao)
		End With
		
		oGrfOcor = New o76GrafMovOcorr
		
		With oGrfOcor
			.BDClasse = CR77LibLogin.HSIS.BDClasse
			CR77LibLogin.SetaConexao(.BDConexao)
		End With
		
		oGrfMovm = New o76GrafMovimento
		
		With oGrfMovm
			.BDClasse = CR77LibLogin.HSIS.BDClasse
			CR77LibLogin.SetaConexao(.BDConexao)
		End With
		
		' The default range runs from the first day of next month one year back to the last day of
		' the current month. That is exactly twelve competences, the most sGeraGraficos accepts.
		txeDataInicial.Text = Format6("01/" & Format6(Month(Today), "0#", 0, 0) & "/" & CStr(Year(Today)), "dd/mm/yyyy", 0, 0)
		txeDataInicial.Text = DateAdd6("m", 1, txeDataInicial.FormattedText)
		txeDataInicial.Text = DateAdd6("yyyy", -1, txeDataInicial.FormattedText)
		txeDataFinal.Text = Format6("01/" & Format6(Month(Today), "0#", 0, 0) & "/" & CStr(Year(Today)), "dd/mm/yyyy", 0, 0)
		txeDataFinal.Text = DateAdd6("m", 1, txeDataFinal.FormattedText)
		txeDataFinal.Text = DateAdd6("d", -1, txeDataFinal.FormattedText)
		
		optOpc(0).Value = True
		
		sCarregaTpPess(lstTpPes, 4)
		CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 2)
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		
		' Sets the flag that decides whether work-table queries and the occurrence report filter
		' by station.
		If CR77Lib.oModObj.CR_f77ExisteColunaTabela("RGL_GRAF_MOV_TRAB", "NroEstacao") Then
			mExisteNroEstacao = True
		End If
		
		' Incremented here and decremented in Form_Unload.
		CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1
	End Sub
	
	''' <summary>
	''' Releases the phase-1 recordsets and undoes the increment made in Form_Load.
	''' </summary>
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		On Error Resume Next
		
		dsetmte = Nothing
		dsetvr = Nothing
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
		
	End Sub
	
	Private Sub lstTpPes_Click() Handles lstTpPes.Click
		
	End Sub
	
	''' <summary>
	''' Fills the list with "code-denominação" items from TIPO_PESSOA. Mode 0 keeps tppTipoFisJur =
	''' 1, mode 2 keeps all rows, and mode 4 also requires tppPesFisCadastro = 1. vtTpPess grows to
	''' item count plus one, so sGeraGraficos can store every selected code from index 1.
	''' </summary>
	Private Sub sCarregaTpPess(ByRef pLstTpPess As VB6ListBox, ByRef pModo As Short)
		
		Dim Sql As String = ""
		
		On Error GoTo Trata_Erro
		
		Select Case pModo
			Case 0
				Sql = "SELECT * FROM TIPO_PESSOA WHERE tppTipoFisJur = 1"
			Case 2
				Sql = "SELECT * FROM TIPO_PESSOA"
			Case 4
				Sql = "SELECT * FROM TIPO_PESSOA WHERE tppTipoFisJur = 1 and tppPesFisCadastro = 1"
		End Select
		Dim dsett As ADODB.Recordset
		dsett = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
		Dim I As Short
		
		I = 0
		
		ReDim vtTpPess(0)
		
		Do While dsett.EOF = 0
			pLstTpPess.AddItem(dsett.Fields("tppCodTipoPessoa").Value & "-" & dsett.Fields("tppDenominacao").Value, -1)
			I = I + 1
			ReDim Preserve vtTpPess(I)
			dsett.MoveNext()
		Loop 
		
Sai_Funcao: 
		
		dsett = Nothing
		
		Exit Sub
		
Trata_Erro: 
		
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, False, "Carga Tipos de Pessoa")
		
		Resume Sai_Funcao
	End Sub
	
	''' <summary>
	''' Keeps the break choice consistent with the filter. A single branch cannot use the no-break
	''' option, so it moves to the branch break. A lotação filter allows only the lotação break.
	''' </summary>
	Private Sub optOpc_Click(ByRef Index As Short)
		If optOpc(0).Value = True Then
			opRes(0).Enabled = 1
			opRes(1).Enabled = 1
			opRes(2).Enabled = 1
		ElseIf optOpc(1).Value = True Then 
			opRes(0).Enabled = 0
			opRes(1).Enabled = 1
			opRes(2).Enabled = 1
			If opRes(0).Value = True Then
				opRes(1).Value = True
			End If
		Else
			opRes(0).Enabled = 0
			opRes(1).Enabled = 0
			opRes(2).Enabled = 1
			opRes(2).Value = True
		End If
		
	End Sub
	
	''' <summary>
	''' A cancelled pick clears the matching field. A confirmed pick stores code and text, and
	''' choosing a lotação also selects optOpc(2) so the filter follows the pick.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		
		If Status = 0 Then
			If Indice = 0 Then
				sLotac = ""
				txNomeLotacao.Text = ""
			ElseIf Indice = 1 Then 
				nroPrm = 0
				txSubDvLot.Text = ""
			End If
		Else
			
			If Indice = 0 Then
				optOpc(2).Value = True
				sLotac = PL1.Retorno1
				txNomeLotacao.Text = PL1.Retorno2
			ElseIf Indice = 1 Then
				nroPrm = PL1.Retorno1
				txSubDvLot.Text = PL1.Retorno2
			End If
		End If
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Builds the control arrays after the designer controls exist; the handlers that index
	''' cmdPLst, optOpc, opRes and opEstrLot rely on them.
	''' </summary>
	Public Sub New()
		MyBase.New()
		InitializeComponents()

	End Sub
	
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000, cmdPLst_001})
		opEstrLot = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEstrLot_000, opEstrLot_001})
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001, optOpc_002})
		opRes = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRes_000, opRes_001, opRes_002})
		Me.ObjectIsInitializing = False
	End Sub

End Class
