' Fills six checked lists (situations, branches, lotações, cargos, person types and salary-change
' reasons) from the database when the form loads, and lets the user check or clear each list in
' one click. On the print toolbar button it validates the date fields. It then parses the code at
' the start of each checked line into the vt* arrays, turns those arrays into a bracketed-field
' selection formula and runs the "rcmtas" report through Report1. The vt* arrays are form-level
' state: the print handler fills them and its TRATA_SELEVENTO block reads them. That block is
' reached through a stack that stands in for a subroutine call. Printing depends on the line
' formats the loaders write, because codes are recovered by cutting each line at its first "-".
Option Strict Off
Option Explicit On

Friend Class f77MotivoAlterSalarial
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Each loader declares its own local Sql, which hides this field inside those methods.
	''' </summary>
	Private Sql As String = ""
	Private dset As ADODB.Recordset
	
	''' <summary>
	''' Filled on each print with the codes of the checked lines, from slot 1 upward; slot 0 is
	''' never used, so UBound 0 means nothing was checked and that filter is left out.
	''' </summary>
	Private vtSituacao() As String
	''' <summary>
	''' Holds branch numbers as Short, so they are written into the formula unquoted, unlike the
	''' other arrays.
	''' </summary>
	Private vtFilial() As Short
	Private vtLotacao() As String
	Private vtCargo() As String
	Private vtTpPes() As String
	Private vtCodAltSalar() As String
	
    ''' <summary>
    ''' Form_Load replaces this instance with a new one before any print can run.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdDesmarca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdDesmarca_000, cmdDesmarca_006, cmdDesmarca_005, cmdDesmarca_004, cmdDesmarca_003, cmdDesmarca_002})
        cmdMarca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdMarca_000, cmdMarca_006, cmdMarca_005, cmdMarca_004, cmdMarca_003, cmdMarca_002})
        opCompAcum = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCompAcum_001, opCompAcum_000})
        OptCrit = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {OptCrit_001, OptCrit_002, OptCrit_003})
        Me.ObjectIsInitializing = False
    End Sub
	
	''' <summary>
	''' Loads enabled cargos (Habilitado=0) of company P_EmpCargo, sorted by code; Replace doubles
	''' any single quote so the value stays inside the SQL literal.
	''' </summary>
	Private Sub sCarregaCargos(ByRef pLstCargo As VBLibrary.VB6CheckedListBox)
        Dim Sql As String
        Dim oDset As ADODB.Recordset
        On Error GoTo L1
		
		Sql = "SELECT CodCargo, Denominacao From CES_CARGO"
		Sql = Sql & " WHERE CodEmpresa = '" & Replace(P_EmpCargo, "'", "''") & "' AND Habilitado=0"
		Sql = Sql & " Order by CodCargo ASC"

        oDset = HSIS.BDConexao.Execute(Sql, , 0)

        pLstCargo.Clear()

        Do While oDset.EOF = False
            ' The code is trimmed, then padded or cut to exactly 8 characters before " - ", e.g.
            ' "A12" becomes "A12     " + " - Name"; the print handler cuts at the first "-" and
            ' trims to get "A12" back.
            pLstCargo.AddItem(Microsoft.VisualBasic.Left(Trim(CStr(oDset.Fields("CodCargo").Value)) & Space(8), 8) & " - " & _
            oDset.Fields("Denominacao").Value, -1)
            oDset.MoveNext()
        Loop

' Cleanup is shared by normal exit and error exit; oDset is still Nothing if Execute itself
' failed, hence the check before Close.
L0:
        If oDset IsNot Nothing Then
            oDset.Close()
        End If
        
        oDset = Nothing
        Exit Sub
		
L1:
		Dim intResp As Short
		' A reply of 5 from CR_TrataErros resumes at the statement after the failing one; any
		' other reply goes to cleanup.
		intResp = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Cargos")
		If intResp = 5 Then
			Resume Next
		End If
		Resume L0
	End Sub
	
	''' <summary>
	''' Index 6, 5, 4, 3, 2 and 0 clear every check in the type, situation, branch, lotação, cargo
	''' and salary-change lists respectively; any other value does nothing.
	''' </summary>
	Private Sub cmdDesmarca_Click(ByRef Index As Short)
		Dim tot As Short
		Dim linha As Short
		
        Select Case Index
            
            Case 6
                ' On an empty list tot is -1, so the loop body never runs.
                tot = LstTpPes.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    LstTpPes.set_Selected(linha, False)
                    linha = linha + 1
                Loop
                ' Moves the cursor back to the first line after the sweep.
                LstTpPes.ListIndex = 0
                Exit Sub
				
            Case 5
                tot = LstSituacao.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    LstSituacao.set_Selected(linha, False)
                    linha = linha + 1
                Loop
                LstSituacao.ListIndex = 0
                Exit Sub
				
            Case 4
                tot = LstFilial.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    LstFilial.set_Selected(linha, False)
                    linha = linha + 1
                Loop
                LstFilial.ListIndex = 0
                Exit Sub
				
            Case 3
                tot = LstLotacao.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    LstLotacao.set_Selected(linha, False)
                    linha = linha + 1
                Loop
                LstLotacao.ListIndex = 0
                Exit Sub
				
            Case 2
                tot = LstCargo.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    LstCargo.set_Selected(linha, False)
                    linha = linha + 1
                Loop
                LstCargo.ListIndex = 0
                Exit Sub
				
            Case 0
                tot = lstAltSalarial.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    lstAltSalarial.set_Selected(linha, False)
                    linha = linha + 1
                Loop
                lstAltSalarial.ListIndex = 0
                
                Exit Sub
        End Select
		
	End Sub
	
	''' <summary>
	''' Same Index-to-list mapping as cmdDesmarca_Click, but checks every line instead of clearing
	''' it.
	''' </summary>
	Private Sub cmdMarca_Click(ByRef Index As Short)
		Dim tot As Short
		Dim linha As Short
		
        Select Case Index
            
            Case 6
                tot = LstTpPes.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    LstTpPes.set_Selected(linha, True)
                    linha = linha + 1
                Loop
                LstTpPes.ListIndex = 0
                Exit Sub
				
            Case 5
                tot = LstSituacao.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    LstSituacao.set_Selected(linha, True)
                    linha = linha + 1
                Loop
                LstSituacao.ListIndex = 0
                Exit Sub
				
            Case 4
                tot = LstFilial.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    LstFilial.set_Selected(linha, True)
                    linha = linha + 1
                Loop
                LstFilial.ListIndex = 0
                Exit Sub
				
            Case 3
                tot = LstLotacao.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    LstLotacao.set_Selected(linha, True)
                    linha = linha + 1
                Loop
                LstLotacao.ListIndex = 0
                Exit Sub
				
            Case 2
                tot = LstCargo.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    LstCargo.set_Selected(linha, True)
                    linha = linha + 1
                Loop
                LstCargo.ListIndex = 0
                Exit Sub
				
            Case 0
                tot = lstAltSalarial.ListCount - 1
                linha = 0
                Do While linha <= tot
                    
                    lstAltSalarial.set_Selected(linha, True)
                    linha = linha + 1
                Loop
                lstAltSalarial.ListIndex = 0
                
                Exit Sub
        End Select
		
	End Sub
	
    ''' <summary>
    ''' "SAI" unloads the form; "IMPRIME" collects the checked codes, validates the dates, builds
    ''' the filter and prints; other keys just fall through to SAIR.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Serves as a return-address stack: pushing 1 and jumping to TRATA_SELEVENTO lets that
        ' block pop 1 and jump back to RETORNO_SELEVENTO.
        Dim vPilha As New Stack(Of Integer)
        On Error GoTo TRATAERRO
        Dim CriteriosClassif As String
        Dim StrSele As String
        Dim MotivosAlteracoes As String
        Dim Resp As Short
        Dim tam As Short
        Dim Indice As Short
        Dim posFoto As Short

        CriteriosClassif = ""
        StrSele = ""
        MotivosAlteracoes = ""

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
			tam = 0
			' ReDim Preserve down to slot 0 drops the codes from any earlier print, so only the
			' current checks are used.
			ReDim Preserve vtSituacao(tam)
			For Indice = 0 To LstSituacao.ListCount - 1
				If LstSituacao.get_Selected(Indice) Then
					tam = tam + 1
					ReDim Preserve vtSituacao(tam)
                    ' Takes the text before the first "-", trims it and passes it through Val, so
                    ' "01-Ativo" is stored as "1".
                    vtSituacao(tam) = CStr(Val(Trim(Mid(LstSituacao.List(Indice), 1, InStr(1, LstSituacao.List(Indice), "-") - 1))))
                    ' When situation 1 is checked, a two-space entry is added as well, so the In
                    ' list also matches records holding that blank value.
                    If vtSituacao(tam) = "1" Then
                        tam = tam + 1
                        ReDim Preserve vtSituacao(tam)
                        vtSituacao(tam) = "  "
                    End If
				End If
			Next Indice
			
			tam = 0
			ReDim Preserve vtFilial(tam)
			For Indice = 0 To LstFilial.ListCount - 1
				If LstFilial.get_Selected(Indice) Then
					tam = tam + 1
					ReDim Preserve vtFilial(tam)
					' The first 4 characters are the branch number as written by sCarregaFiliais,
					' and Val turns them into a number, e.g. "  12-Centro" gives 12.
					vtFilial(tam) = CShort(Val(Mid(LstFilial.List(Indice), 1, 4)))
				End If
			Next Indice
			
			tam = 0
			ReDim Preserve vtLotacao(tam)
			For Indice = 0 To LstLotacao.ListCount - 1
				If LstLotacao.get_Selected(Indice) Then
					tam = tam + 1
					ReDim Preserve vtLotacao(tam)
					' Lotação lines carry a code padded to 10 characters before "-", so trimming
					' recovers the bare code.
					vtLotacao(tam) = Trim(Mid(LstLotacao.List(Indice), 1, InStr(1, LstLotacao.List(Indice), "-") - 1))
				End If
			Next Indice
			
			tam = 0
			ReDim Preserve vtCargo(tam)
			For Indice = 0 To LstCargo.ListCount - 1
				If LstCargo.get_Selected(Indice) Then
					tam = tam + 1
					ReDim Preserve vtCargo(tam)
					' Cargo lines use " - ", so Trim removes both the 8-character padding and the
					' space before the dash.
					vtCargo(tam) = Trim(Mid(LstCargo.List(Indice), 1, InStr(1, LstCargo.List(Indice), "-") - 1))
				End If
			Next Indice
            
            tam = 0
            ReDim Preserve vtTpPes(tam)
            For Indice = 0 To LstTpPes.ListCount - 1
                If LstTpPes.get_Selected(Indice) Then
                tam = tam + 1
                ReDim Preserve vtTpPes(tam)
                ' Person-type lines are "code-name" with no padding; the cut before "-" gives the
                ' code directly.
                vtTpPes(tam) = Trim(Mid(LstTpPes.List(Indice), 1, InStr(1, LstTpPes.List(Indice), "-") - 1))
                End If
            Next Indice
            
            'pegando motivos de alterações salariais
            MotivosAlteracoes = ""
            ' Each checked reason contributes both its code to vtCodAltSalar and its whole line to
            ' MotivosAlteracoes.
            tam = 0
            ReDim Preserve vtCodAltSalar(tam)
            For Indice = 0 To lstAltSalarial.ListCount - 1
                If lstAltSalarial.get_Selected(Indice) Then
                    tam = tam + 1
                    ReDim Preserve vtCodAltSalar(tam)
                    posFoto = InStr(lstAltSalarial.List(Indice), "-")
                    ' Keeps everything up to two places before the dash, dropping the character
                    ' just before it; for "15 - Mérito" the dash is at 4, so Mid keeps "15".
                    vtCodAltSalar(tam) = Mid(lstAltSalarial.List(Indice), 1, posFoto - 2)
                    ' Lines are joined with a trailing ";", e.g. "15 - Mérito;22 - Promoção;", and
                    ' sent to the report as text at the MotivosAlteracoes formula.
                    MotivosAlteracoes = MotivosAlteracoes & lstAltSalarial.List(Indice) & ";"
                End If
            Next Indice

            'Consistencia período de cursos
            If VBLibrary.VB6Methods.IsDate6(mskDtCursoI.FormattedText) = False Then
                ' Both period dates are mandatory; the message is shown through CR_Msg code 22 and
                ' focus goes to the bad field on the first tab.
                Resp = oErr.CR_Msg(22, 16, "Crítica")
                SSTab1.Tab = 0
                mskDtCursoI.SetFocus()
                Exit Sub
            End If
            If VBLibrary.VB6Methods.IsDate6(mskDtCursoF.FormattedText) = False Then
                Resp = oErr.CR_Msg(22, 16, "Crítica")
                SSTab1.Tab = 0
                mskDtCursoF.SetFocus()
                Exit Sub
            End If

            ' A negative day difference means the start date is after the end date.
            If VBLibrary.VB6VariantMethods.DateDiff6("d", mskDtCursoI.FormattedText, mskDtCursoF.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                Call VBLibrary.VB6Methods.MsgBox6("A data inicial do período de ocorrência dos motivos é superior à data final!", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Crítica")
                SSTab1.Tab = 0
                mskDtCursoF.SetFocus()
                Exit Sub
            ElseIf VBLibrary.VB6VariantMethods.DateDiff6("m", mskDtCursoI.FormattedText, mskDtCursoF.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 11 Then
                Call VBLibrary.VB6Methods.MsgBox6("O intervalo do período de ocorrência dos motivos é superior a 12 competências!", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Crítica")
                SSTab1.Tab = 0
                mskDtCursoF.SetFocus()
                Exit Sub
            End If

            ' The admission period is optional: it is checked only if either box holds text, and
            ' then both must be valid dates.
            If Trim(CStr(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtAdmI))) <> "" Or Trim(CStr(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtAdmF))) <> "" Then
                If VBLibrary.VB6Methods.IsDate6(mskDtAdmI.FormattedText) = False Then
                    Resp = oErr.CR_Msg(22, 16, "Crítica")
                    SSTab1.Tab = 0
                    mskDtAdmI.SetFocus()
                    Exit Sub
                End If
                If VBLibrary.VB6Methods.IsDate6(mskDtAdmF.FormattedText) = False Then
                    Resp = oErr.CR_Msg(22, 16, "Crítica")
                    SSTab1.Tab = 0
                    mskDtAdmF.SetFocus()
                    Exit Sub
                End If
            End If

            ' The hourglass is reset at SAIR, which both normal completion and the error path
            ' reach; the validation exits above return before it is set.
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
            
            CR_s77SetRPreviewDim(Report1, Me.Caption)
            Report1.ClearSubRelatorios()
            ' Logs the report on with the data source, user and password held in CR_oRegConexao.
            Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

            ' The company filter always comes first, so the class criteria appended later begin
            ' with " AND ".
            StrSele = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'"

            vPilha.Push(1)
            GoTo TRATA_SELEVENTO
RETORNO_SELEVENTO:

                    ' With no base filter, Mid from position 6 drops the leading " AND " (5
                    ' characters) so the formula does not start with an operator.
                    If StrSele = "" Then
                        If CriteriosClassif <> "" Then
                            Report1.SelectionFormula = Mid(CriteriosClassif, 6)
                        Else
                            Report1.SelectionFormula = ""
                        End If
                    Else
                        Report1.SelectionFormula = StrSele & CriteriosClassif
                    End If

                    ' Option 2 or 3 sets CriClassif to that number; otherwise the value is 1.
                    If OptCrit.Item(2).Value = True Then
                        Report1.SetFormula("CriClassif= 2", 0)
                    ElseIf OptCrit.Item(3).Value = True Then
                        Report1.SetFormula("CriClassif= 3", 0)
                    Else
                        Report1.SetFormula("CriClassif= 1", 0)
                    End If
                    ' Each SetFormula call in this block is given a different second argument, 0
                    ' to 5.
                    Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 1)
                    ' The admission header text is set only when both admission dates are valid,
                    ' the same test that adds the admission filter.
                    If oLib.CR_fIsDate(mskDtAdmI.FormattedText) And oLib.CR_fIsDate(mskDtAdmF.FormattedText) Then
                        Report1.SetFormula("Admissoes= '" & "Período Admissões: " & mskDtAdmI.FormattedText & " a " & mskDtAdmF.FormattedText & "'", 2)
                    End If

                    If oLib.CR_fIsDate(mskDtCursoI.FormattedText) And oLib.CR_fIsDate(mskDtCursoF.FormattedText) Then
                        Report1.SetFormula("Cursos= '" & "Período Alterações Salariais: " & mskDtCursoI.FormattedText & " a " & mskDtCursoF.FormattedText & "'", 3)
                    End If

                    ' The first opCompAcum option gives TipoGrafico 1; the second gives 2.
                    If opCompAcum.Item(0).Value = True Then
                        Report1.SetFormula("TipoGrafico= 1", 4)
                    Else
                        Report1.SetFormula("TipoGrafico= 2", 4)
                    End If

                    ' With no reason checked, the value is an empty quoted string.
                    Report1.SetFormula("MotivosAlteracoes = '" & MotivosAlteracoes & "'", 5)

                    Report1.ReportFileName = CR_f76MontaNomeExterno("rcmtas", False, 0)
                    ' A False result from Action(1) means printing failed, and the report's own
                    ' error code and message are shown.
                    If Report1.Action(1) = False Then
                        Resp = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                    End If

        End Select

' Common exit: the mouse pointer is restored whether printing finished or an error was handled.
SAIR:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TRATAERRO:
        ' After the message, control resumes at SAIR; the bare Resume that follows is never
        ' reached.
        Resp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume SAIR
        Resume

' Adds one " AND {field} In [...]" clause for each array holding at least one code, e.g. situation
' codes "1" and "  " give " AND {MATRICULA_EXTERNA.mteUltSituacao} In ['1','  ']".
TRATA_SELEVENTO:
        'Monta critério de seleção referente ao evento
        CriteriosClassif = ""
        If VBLibrary.VB6ArrayMethods.UBound6(vtSituacao, 1) > 0 Then
            For Indice = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtSituacao, 1)
                If Indice = 1 Then
                    CriteriosClassif = CriteriosClassif & " AND {MATRICULA_EXTERNA.mteUltSituacao} In ['" & vtSituacao(Indice) & "'"
                Else
                    CriteriosClassif = CriteriosClassif & ",'" & vtSituacao(Indice) & "'"
                End If
            Next Indice
            CriteriosClassif = CriteriosClassif & "]"
        End If

        If VBLibrary.VB6ArrayMethods.UBound6(vtFilial, 1) > 0 Then
            For Indice = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtFilial, 1)
                If Indice = 1 Then
                    ' Branch numbers are not quoted, giving for example " AND
                    ' {MATRICULA_EXTERNA.mteNroFilial} In [1,12]".
                    CriteriosClassif = CriteriosClassif & " AND {MATRICULA_EXTERNA.mteNroFilial} In [" & vtFilial(Indice)
                Else
                    CriteriosClassif = CriteriosClassif & "," & vtFilial(Indice)
                End If
            Next Indice
            CriteriosClassif = CriteriosClassif & "]"
        End If

        If VBLibrary.VB6ArrayMethods.UBound6(vtLotacao, 1) > 0 Then
            For Indice = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtLotacao, 1)
                If Indice = 1 Then
                    CriteriosClassif = CriteriosClassif & " AND {PESSOA_FUNC.pfuCodLotacao} In ['" & vtLotacao(Indice) & "'"
                Else
                    CriteriosClassif = CriteriosClassif & ",'" & vtLotacao(Indice) & "'"
                End If
            Next Indice
            CriteriosClassif = CriteriosClassif & "]"
        End If

        If VBLibrary.VB6ArrayMethods.UBound6(vtCargo, 1) > 0 Then
            For Indice = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtCargo, 1)
                If Indice = 1 Then
                    CriteriosClassif = CriteriosClassif & " AND {PESSOA_FIS_FUNC.pffCodCargo} In ['" & vtCargo(Indice) & "'"
                Else
                    CriteriosClassif = CriteriosClassif & ",'" & vtCargo(Indice) & "'"
                End If
            Next Indice
            CriteriosClassif = CriteriosClassif & "]"
        End If

        If VBLibrary.VB6ArrayMethods.UBound6(vtTpPes, 1) > 0 Then
            For Indice = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtTpPes, 1)
                If Indice = 1 Then
                    CriteriosClassif = CriteriosClassif & " AND {PESSOA_PESS.pesTipoPessoa} In ['" & vtTpPes(Indice) & "'"
                Else
                    CriteriosClassif = CriteriosClassif & ",'" & vtTpPes(Indice) & "'"
                End If
            Next Indice
            CriteriosClassif = CriteriosClassif & "]"
        End If

        If VBLibrary.VB6ArrayMethods.UBound6(vtCodAltSalar, 1) > 0 Then
            For Indice = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtCodAltSalar, 1)
                If Indice = 1 Then
                    CriteriosClassif = CriteriosClassif & " AND {RGL_HISTORICO_SALARIAL.codMotivo} In ['" & vtCodAltSalar(Indice) & "'"
                Else
                    CriteriosClassif = CriteriosClassif & ",'" & vtCodAltSalar(Indice) & "'"
                End If
            Next Indice
            CriteriosClassif = CriteriosClassif & "]"
        End If

        ' Applied only when both admission dates parse; each bound is written as
        ' Date(year,month,day), so 05/03/2020 becomes Date(2020,3,5), and the pair is wrapped in
        ' parentheses.
        If oLib.CR_fIsDate(mskDtAdmI.FormattedText) And oLib.CR_fIsDate(mskDtAdmF.FormattedText) Then
            CriteriosClassif = CriteriosClassif & " AND ({PESSOA_FUNC.pfuDtInicioContrato} >= Date(" & Year(CDate(mskDtAdmI.FormattedText)) & "," & Month(CDate(mskDtAdmI.FormattedText)) & "," & Day(CDate(mskDtAdmI.FormattedText)) & ")"
            CriteriosClassif = CriteriosClassif & " AND {PESSOA_FUNC.pfuDtInicioContrato} <= Date(" & Year(CDate(mskDtAdmF.FormattedText)) & "," & Month(CDate(mskDtAdmF.FormattedText)) & "," & Day(CDate(mskDtAdmF.FormattedText)) & "))"
        End If

        ' The salary-change dates were already validated, so this range is added on every print
        ' that reaches here.
        If oLib.CR_fIsDate(mskDtCursoI.FormattedText) And oLib.CR_fIsDate(mskDtCursoF.FormattedText) Then
            CriteriosClassif = CriteriosClassif & " AND ({RGL_HISTORICO_SALARIAL.DataAlteracao} >= Date(" & Year(CDate(mskDtCursoI.FormattedText)) & "," & Month(CDate(mskDtCursoI.FormattedText)) & "," & Day(CDate(mskDtCursoI.FormattedText)) & ")"
            CriteriosClassif = CriteriosClassif & " AND {RGL_HISTORICO_SALARIAL.DataAlteracao} <= Date(" & Year(CDate(mskDtCursoF.FormattedText)) & "," & Month(CDate(mskDtCursoF.FormattedText)) & "," & Day(CDate(mskDtCursoF.FormattedText)) & "))"
        End If

        ' An empty stack means the block was entered without a pushed return point; error 3 is
        ' raised and handled by TRATAERRO.
        If vPilha.Count = 0 Then
            Err.Raise(3)
        End If
        ' Popping the code sends control back to its caller label; 1 is the only code pushed and
        ' handled.
        Select Case vPilha.Pop()
            Case 1
                GoTo RETORNO_SELEVENTO
        End Select
		
	End Sub

    ''' <summary>
    ''' Loads the person types flagged with tppPesFisCadastro=1 as "code-name" lines with no
    ''' padding.
    ''' </summary>
    Private Sub sCarregaTpPess(ByRef pLstTpPess As VBLibrary.VB6CheckedListBox)
        Dim Sql As String = ""
        Dim oDset As ADODB.Recordset
        On Error GoTo L1

        Sql = "SELECT * FROM TIPO_PESSOA"
        Sql = Sql & " WHERE tppPesFisCadastro=1"
        Sql = Sql & " ORDER BY tppCodTipoPessoa ASC"

        oDset = HSIS.BDConexao.Execute(Sql, , 0)
        pLstTpPess.Clear()
        
        Do While oDset.EOF = False
            pLstTpPess.AddItem(oDset.Fields("tppCodTipoPessoa").Value & "-" & oDset.Fields("tppDenominacao").Value, -1)
            oDset.MoveNext()
        Loop

L0:
        If oDset IsNot Nothing Then
            oDset.Close()
        End If
        oDset = Nothing
        Sql = ""
        Exit Sub

L1:
        Dim intResp As Short
        intResp = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Tipos de Pessoa")
        If intResp = 5 Then
            Resume Next
        End If
        Resume L0
    End Sub

    ''' <summary>
    ''' Loads the branches of the current company whose filHabilitado is 0 or null.
    ''' </summary>
    Private Sub sCarregaFiliais(ByRef pLstFilial As VBLibrary.VB6CheckedListBox)
        Dim Sql As String = ""
        Dim oDset As ADODB.Recordset
        On Error GoTo L1

        Sql = "SELECT filNroFilial, filNomeFilial FROM FILIAL"
        Sql = Sql & " WHERE filCodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        Sql = Sql & " AND (filHabilitado = 0 OR filHabilitado Is Null) "
        Sql = Sql & " ORDER BY filNroFilial ASC"

        oDset = HSIS.BDConexao.Execute(Sql, , 0)

        pLstFilial.Clear()

        Do While oDset.EOF = False
            ' The number is formatted by CR_fAjustaDireita to width 4, which the print handler
            ' relies on when it reads the first 4 characters.
            pLstFilial.AddItem(oLib.CR_fAjustaDireita(CStr(oDset.Fields("FilNroFilial").Value), 4, "") & "-" & _
            oDset.Fields("filNomeFilial").Value, -1)
            oDset.MoveNext()
        Loop

L0:
        If oDset IsNot Nothing Then
            oDset.Close()
        End If
        oDset = Nothing
        Sql = ""
        Exit Sub

L1:
        Dim intResp As Short
        intResp = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Filiais")
        If intResp = 5 Then
            Resume Next
        End If
        Resume L0
    End Sub
	
	''' <summary>
	''' Loads enabled lotações of company P_EmpLotac, with codes padded or cut to 10 characters
	''' before "-".
	''' </summary>
	Private Sub sCarregaLotacoes(ByRef pLstLotac As VBLibrary.VB6CheckedListBox)
		Dim Sql As String = ""
        Dim oDset As ADODB.Recordset
        On Error GoTo L1

        Sql = "SELECT lotCodLotacao, lotDenominacao FROM LOTACAO"
        Sql = Sql & " WHERE lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"
		Sql = Sql & " AND lotHabilitado=0"
		Sql = Sql & " ORDER BY lotCodLotacao ASC"

        oDset = HSIS.BDConexao.Execute(Sql, , 0)

        pLstLotac.Clear()

        Do While oDset.EOF = False
            pLstLotac.AddItem(Microsoft.VisualBasic.Left(Trim(CStr(oDset.Fields("lotCodLotacao").Value)) & Space(10), 10) & _
            "-" & oDset.Fields("lotDenominacao").Value, -1)

            oDset.MoveNext()
        Loop

L0:
        If oDset IsNot Nothing Then
            oDset.Close()
        End If
        oDset = Nothing
        Sql = ""
		Exit Sub
		
L1:
		Dim intResp As Short
		intResp = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Lotações")
		If intResp = 5 Then
			Resume Next
		End If
		Resume L0
	End Sub
	
	''' <summary>
	''' Loads every situation with no company or enabled filter, as "code-name" lines in code order.
	''' </summary>
	Private Sub sCarregaSituacao(ByRef pLstSit As VBLibrary.VB6CheckedListBox)
		Dim Sql As String = ""
        Dim oDset As ADODB.Recordset
        On Error GoTo L1
		
		Sql = "SELECT cadCodDetAssunto, cadDenominacao"
		Sql = Sql & " FROM"
		Sql = Sql & " SITUACAO"
		Sql = Sql & " ORDER BY cadCodDetAssunto ASC"
		
		oDset = HSIS.BDConexao.Execute(Sql, , 0)
		pLstSit.Clear()
		
        Do While oDset.EOF = False
            pLstSit.AddItem(oDset.Fields("cadCodDetAssunto").Value & "-" & oDset.Fields("cadDenominacao").Value, -1)

            oDset.MoveNext()
        Loop

L0:
        If oDset IsNot Nothing Then
            oDset.Close()
        End If
        
        oDset = Nothing
        Sql = ""
        Exit Sub

L1:
		Dim intResp As Short
		intResp = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Situações")
		If intResp = 5 Then
			Resume Next
		End If
		Resume L0
	End Sub
	
	''' <summary>
	''' The lists must be filled here, because the print handler gets all its codes by parsing list
	''' text.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		'Para satisfazer as Normas Internacionais.
		Call setaHelpContextID(Me)
		
        Me.Top = 45
        Me.Left = 100
		
        Call sCarregaSituacao(LstSituacao)
		Call sCarregaFiliais(LstFilial)
		Call sCarregaLotacoes(LstLotacao)
        Call sCarregaCargos(LstCargo)
        Call sCarregaTpPess(LstTpPes)
        ' The salary-change reasons come from oModObj.CR_sCarregaTpAltSal; the print handler
        ' expects each line to have a code followed by one character and a "-".
        Call oModObj.CR_sCarregaTpAltSal(lstAltSalarial)
		
		'Adicionado: 17/12/2002
        CRTBAR1.CR_SetBarra("0000001")

        ' Opens on the first tab, the same tab the validation messages switch back to.
        SSTab1.Tab = 0
		
        'Define dimensões da janela de impressão
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        ' Replaces the instance created at field declaration; the print handler sets the preview
        ' dimensions again before each run.
        CR_s77SetRPreviewDim(Report1, Me.Caption)
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		' Errors raised while the form unloads are ignored.
		On Error Resume Next
		
	End Sub
End Class
