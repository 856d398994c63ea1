' Builds and prints a training indicator report for employees. On load, the form fills seven
' checked filter lists: six come from database queries and one holds four fixed course-status
' entries. Database items are written as a code, a hyphen and a description. When the toolbar's
' IMPRIME button is pressed, the selected items are parsed back into the module-level vt arrays
' and the date ranges are checked. Report1 then gets a logon, its formulas and a selection formula
' built at label L6 before the report runs; SAI closes the form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Friend Class f77ColabTreinados
	Inherits VBLibrary.VB6Form
	'---------------------------------------------------------------------------'
    ' Objetivo  : Receber a montagem de indicadores no tocante a Treinamentos   '
    '             Realizados.
    '---------------------------------------------------------------------------'
	Dim Sql As String = ""
	Dim dset As ADODB.Recordset
	
	''' <summary>
	''' Filter arrays filled by CRTBAR1_Clicado and read only by the formula builder at L6. Each
	''' array is used from index 1, and index 0 is a placeholder, so UBound6 &gt; 0 means at least
	''' one item of that list was selected.
	''' </summary>
	Dim vtSituacao() As String
	Dim vtFilial() As Short
    Dim vtLotacao() As String
    Dim vtCargo() As String
    Dim vtCurso() As String
    Dim vtTpPes() As String
    ''' <summary>
    ''' Holds list positions, not database codes: 0 Em Andamento, 1 Concluído, 2 Abandonado, 3
    ''' Incompleto, in the order Form_Load adds them.
    ''' </summary>
    Dim vtSitCurso() As Short

    ''' <summary>
    ''' Report manager shared by Form_Load, which recreates it and sets its preview size, and by the
    ''' IMPRIME branch, which clears subreports, logs on and runs it.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Items are written as "code-title". CRTBAR1_Clicado later takes the text before the first
    ''' hyphen as the course code and also sends the whole item text to the report in the
    ''' RelacaoCursos formula.
    ''' </summary>
    Private Sub sCarregaCursos(ByRef pLstCurso As VB6CheckedListBox)
        '--------------------------------------------------------------------------
        'Objetivo: Carrega cursos da empresa
        '--------------------------------------------------------------------------
        Dim sSql As String
        Dim Rst As ADODB.Recordset = Nothing
        Dim iRetorno As Short

        On Error GoTo L1

        sSql = "SELECT crsCodCurso, crsTituloCurso FROM TRN_CURSO"
        ' Only courses of the company in P_EmpCurso are listed; single quotes are doubled so the
        ' code stays a valid SQL string literal.
        sSql = sSql & " WHERE crsCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"

        sSql = sSql & " ORDER BY crsCodCurso ASC"

        Rst = HSIS.BDConexao.Execute((sSql))

        ' Clearing first means calling the loader again replaces the list instead of appending
        ' duplicates.
        pLstCurso.Clear()

        Do While Not Rst.EOF
            pLstCurso.AddItem(Rst.Fields("crsCodCurso").Value & "-" & Rst.Fields("crsTituloCurso").Value)
            Rst.MoveNext()
        Loop

' Reached both on normal completion and from the handler, so the recordset is closed once in
' either case; if Execute failed, Rst is still Nothing and Close is skipped.
L0:
        If Not Rst Is Nothing Then
            Rst.Close()
        End If
        Rst = Nothing

        sSql = VB6.vbNullString
        Exit Sub
L1:
        ' A return value of 5 from CR_TrataErros resumes at the statement after the failing one;
        ' any other value abandons the load and goes to cleanup at L0.
        iRetorno = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Carrega Cursos")
        If iRetorno = 5 Then Resume Next
        Resume L0
    End Sub

	''' <summary>
	''' Lists only enabled positions (Habilitado = 0) of the company in P_EmpCargo, ordered by code.
	''' </summary>
	Private Sub sCarregaCargos(ByRef pLstCargo As VB6CheckedListBox)
		'--------------------------------------------------------------------------
		'Objetivo: Carrega cargos da empresa
		'--------------------------------------------------------------------------
		Dim sSql As String
		Dim Rst As ADODB.Recordset = Nothing
		Dim iRetorno As Short
		
		On Error GoTo L1
		
		sSql = "SELECT CodCargo, Denominacao From CES_CARGO"
		sSql = sSql & " WHERE CodEmpresa = '" & Replace(P_EmpCargo, "'", "''") & "' AND Habilitado=0"
		
		sSql = sSql & " Order by CodCargo ASC"
		
		Rst = HSIS.BDConexao.Execute((sSql))
		
		pLstCargo.Clear()
		
		Do While Not Rst.EOF
			' The code is trimmed, then padded or cut to exactly 8 characters before " - ". For
			' example, code "ABC" gives "ABC      - Name"; the parser in CRTBAR1_Clicado cuts at
			' the hyphen and trims, so it gets back "ABC".
			pLstCargo.AddItem(VB.Left(Trim(CStr(Rst.Fields("CodCargo").Value)) & Space(8), 8) & " - " & Rst.Fields("Denominacao").Value)
			Rst.MoveNext()
		Loop 
		
L0:
		If Not Rst Is Nothing Then
			Rst.Close()
		End If
		Rst = Nothing
		
		Exit Sub
L1: 
		iRetorno = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Carrega Cargos")
		If iRetorno = 5 Then
			Resume Next
		End If
		Resume L0
	End Sub
	
	''' <summary>
	''' Clears every selection in one filter list; Index selects the list: 1 course, 2 position, 3
	''' lotação, 4 branch, 5 situation, 6 person type, 7 course status. Each branch then moves the
	''' cursor to the first item.
	''' </summary>
	Private Sub cmdDesmarca_Click(ByRef Index As Short)
		Dim i As Short
		
		Select Case Index
			Case 7
				For i = 0 To lstSitCurso.ListCount - 1
					lstSitCurso.set_Selected(i, False)
				Next i
				lstSitCurso.ListIndex = 0
			Case 6
				For i = 0 To LstTpPes.ListCount - 1
					LstTpPes.set_Selected(i, False)
				Next i
				LstTpPes.ListIndex = 0
			Case 5
				For i = 0 To LstSituacao.ListCount - 1
					LstSituacao.set_Selected(i, False)
				Next i
				LstSituacao.ListIndex = 0
			Case 4
				For i = 0 To LstFilial.ListCount - 1
					LstFilial.set_Selected(i, False)
				Next i
				LstFilial.ListIndex = 0
			Case 3
				For i = 0 To LstLotacao.ListCount - 1
					LstLotacao.set_Selected(i, False)
				Next i
				LstLotacao.ListIndex = 0
			Case 2
				For i = 0 To LstCargo.ListCount - 1
					LstCargo.set_Selected(i, False)
				Next i
				LstCargo.ListIndex = 0
			Case 1
                For i = 0 To LstCurso.ListCount - 1
                    LstCurso.set_Selected(i, False)
                Next i
                LstCurso.ListIndex = 0
		End Select
	End Sub
	
	''' <summary>
	''' Mirror of cmdDesmarca_Click with the same Index mapping, but it selects every item of the
	''' chosen list.
	''' </summary>
	Private Sub cmdMarca_Click(ByRef Index As Short)
		Dim i As Short
		
		Select Case Index
			Case 7
				For i = 0 To lstSitCurso.ListCount - 1
					lstSitCurso.set_Selected(i, True)
				Next i
				lstSitCurso.ListIndex = 0
			Case 6
				For i = 0 To LstTpPes.ListCount - 1
					LstTpPes.set_Selected(i, True)
				Next i
				LstTpPes.ListIndex = 0
			Case 5
                For i = 0 To LstSituacao.ListCount - 1
                    LstSituacao.set_Selected(i, True)
                Next i
                LstSituacao.ListIndex = 0
			Case 4
                For i = 0 To LstFilial.ListCount - 1
                    LstFilial.set_Selected(i, True)
                Next i
                LstFilial.ListIndex = 0
			Case 3
                For i = 0 To LstLotacao.ListCount - 1
                    LstLotacao.set_Selected(i, True)
                Next i
                LstLotacao.ListIndex = 0
			Case 2
				For i = 0 To LstCargo.ListCount - 1
					LstCargo.set_Selected(i, True)
				Next i
				LstCargo.ListIndex = 0
			Case 1
				For i = 0 To LstCurso.ListCount - 1
					LstCurso.set_Selected(i, True)
				Next i
				LstCurso.ListIndex = 0
		End Select
	End Sub
	
	''' <summary>
	''' SAI unloads the form. IMPRIME gathers the filters, validates dates, builds the selection
	''' formula through the L6 block, and prints. Any runtime error goes to L4, which reports it and
	''' restores the mouse pointer at L3.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Holds the return point for the L6 formula builder: 1 is pushed before jumping there, and
        ' L6 pops it to come back to L1.
        Dim Pilha As Stack(Of Integer) = New Stack(Of Integer)
        Dim j As Short
        Dim iCont As Short
        Dim strSeleciona As String
        Dim strSelBase As String
        Dim strCursosSel As String

        On Error GoTo L4

        strSeleciona = ""
        strSelBase = ""
        strCursosSel = ""

        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                iCont = 0
                ' Shrinking the array to index 0 with Preserve discards selections from a previous
                ' print while keeping the placeholder slot; each list below repeats this reset.
                ReDim Preserve vtSituacao(iCont)
                For j = 0 To LstSituacao.ListCount - 1
                    If LstSituacao.get_Selected(j) Then
                        iCont = iCont + 1
                        ReDim Preserve vtSituacao(iCont)
                        ' Val of the text before the hyphen turns the code into a number, so a
                        ' code such as "01" is stored as "1".
                        vtSituacao(iCont) = Val(Trim(Mid(LstSituacao.get_List(j), 1, InStr(1, LstSituacao.get_List(j), "-") - 1)))
                        ' When situation 1 is selected, an extra two-space entry is added to the
                        ' array. The filter then matches both values, for example In ['1','  '].
                        If vtSituacao(iCont) = "1" Then
                            iCont = iCont + 1
                            ReDim Preserve vtSituacao(iCont)
                            vtSituacao(iCont) = "  "
                        End If
                    End If
                Next
                iCont = 0
                ReDim Preserve vtFilial(iCont)
                For j = 0 To LstFilial.ListCount - 1
                    If LstFilial.get_Selected(j) Then
                        iCont = iCont + 1
                        ReDim Preserve vtFilial(iCont)
                        ' The branch number is read from the first four characters, matching the
                        ' width 4 given to CR_fAjustaDireita in sCarregaFiliais.
                        vtFilial(iCont) = Val(Mid(LstFilial.get_List(j), 1, 4))
                    End If
                Next j
                iCont = 0
                ReDim Preserve vtLotacao(iCont)
                For j = 0 To LstLotacao.ListCount - 1
                    If LstLotacao.get_Selected(j) Then
                        iCont = iCont + 1
                        ReDim Preserve vtLotacao(iCont)
                        vtLotacao(iCont) = Trim(Mid(LstLotacao.get_List(j), 1, InStr(1, LstLotacao.get_List(j), "-") - 1))
                    End If
                Next
                iCont = 0
                ReDim Preserve vtCargo(iCont)
                For j = 0 To LstCargo.ListCount - 1
                    If LstCargo.get_Selected(j) Then
                        iCont = iCont + 1
                        ReDim Preserve vtCargo(iCont)
                        vtCargo(iCont) = Trim(Mid(LstCargo.get_List(j), 1, InStr(1, LstCargo.get_List(j), "-") - 1))
                    End If
                Next

                strCursosSel = ""

                iCont = 0
                ReDim Preserve vtCurso(iCont)
                For j = 0 To LstCurso.ListCount - 1
                    If LstCurso.get_Selected(j) Then
                        iCont += 1
                        ReDim Preserve vtCurso(iCont)
                        vtCurso(iCont) = Trim(Mid(LstCurso.get_List(j), 1, InStr(1, LstCurso.get_List(j), "-") - 1))
                        ' Collects the full "code-title" text of every chosen course, each
                        ' followed by ";". For example, "10-Safety;12-First Aid;" is passed to the
                        ' report in the RelacaoCursos formula.
                        strCursosSel = strCursosSel & LstCurso.get_List(j) & ";"
                    End If
                Next
                iCont = 0
                ReDim Preserve vtTpPes(iCont)
                For j = 0 To LstTpPes.ListCount - 1
                    If LstTpPes.get_Selected(j) Then
                        iCont = iCont + 1
                        ReDim Preserve vtTpPes(iCont)
                        vtTpPes(iCont) = Trim(Mid(LstTpPes.get_List(j), 1, InStr(1, LstTpPes.get_List(j), "-") - 1))
                    End If
                Next
                iCont = 0
                ReDim Preserve vtSitCurso(iCont)
                For j = 0 To lstSitCurso.ListCount - 1
                    If lstSitCurso.get_Selected(j) Then
                        iCont = iCont + 1
                        ReDim Preserve vtSitCurso(iCont)
                        ' The list index j is stored rather than any item text, so selecting
                        ' Concluído and Incompleto yields 1 and 3.
                        vtSitCurso(iCont) = j
                    End If
                Next

                ' The course date range is mandatory: both ends must be valid dates before
                ' anything is sent to the report.
                If Not IsDate6(mskDtCursoI.FormattedText) Then
                    iCont = oErr.CR_Msg(22, 16, "Crítica")
                    SSTab1.Tab = 0
                    mskDtCursoI.SetFocus()
                    Exit Sub
                End If
                If Not IsDate6(mskDtCursoF.FormattedText) Then
                    iCont = oErr.CR_Msg(22, 16, "Crítica")
                    SSTab1.Tab = 0
                    mskDtCursoF.SetFocus()
                    Exit Sub
                End If
                If DateDiff6("d", mskDtCursoI.FormattedText, mskDtCursoF.FormattedText) < 0 Then
                    MsgBox6("A data inicial do intervalo de datas de realização de cursos é superior à data final!", MsgBoxStyle.Critical, "Crítica")
                    SSTab1.Tab = 0
                    mskDtCursoF.SetFocus()
                    Exit Sub
                End If
                ' A month difference above 11 is rejected, which limits the range to at most
                ' twelve competence months, for example January through December of one year.
                If DateDiff6("m", mskDtCursoI.FormattedText, mskDtCursoF.FormattedText) > 11 Then
                    MsgBox6("O intervalo de datas de realização de cursos abrange um período superior a 12 competências!", MsgBoxStyle.Critical, "Crítica")
                    SSTab1.Tab = 0
                    mskDtCursoF.SetFocus()
                    Exit Sub
                End If
                ' Admission dates are optional. They are checked only when at least one field has
                ' content, and then both must be valid dates.
                If Not Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtAdmI)) = "" Or Not Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtAdmF)) = "" Then
                    If Not IsDate6(mskDtAdmI.FormattedText) Then
                        iCont = oErr.CR_Msg(22, 16, "Crítica")
                        SSTab1.Tab = 0
                        mskDtAdmI.SetFocus()
                        Exit Sub
                    End If
                    If Not IsDate6(mskDtAdmF.FormattedText) Then
                        iCont = oErr.CR_Msg(22, 16, "Crítica")
                        SSTab1.Tab = 0
                        mskDtAdmF.SetFocus()
                        Exit Sub
                    End If
                End If
                ' The hourglass is set only after all checks pass, so the early Exit Sub returns
                ' above never leave it showing; L3 restores it.
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' DEFINIR AS DIMENSOES DO REPORT PREVIEW DE ACORDO COM A MDI FORM (SCREEN.WIDTH)
                CR_s77SetRPreviewDim(Report1, Me.Caption)
                Report1.ClearSubRelatorios()

                '   Realiza o logon no servidor de dados do relatório
                Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

                ' Every report is limited to the current company's records; the L6 block appends "
                ' AND ..." clauses after this base.
                strSelBase = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'"

                Pilha.Push(1)
                ' L6 sits after Exit Sub, so the only way in is this jump; it builds strSeleciona
                ' and then returns to L1 through the value on Pilha.
                GoTo L6

L1:
                ' strSelBase is always set just before the jump, so the else branch is the one
                ' used. When the base is empty, Mid from position 6 drops the leading " AND "
                ' (five characters) so the formula does not start with an operator.
                If strSelBase = "" Then
                    If strSeleciona <> "" Then
                        Report1.SelectionFormula = Mid(strSeleciona, 6)
                    Else
                        Report1.SelectionFormula = ""
                    End If
                Else
                    Report1.SelectionFormula = strSelBase & strSeleciona
                End If

                ' Classification criterion for the report: option 2 sends 2, option 3 sends 3, and
                ' anything else sends 1.
                If OptCrit(2).Value Then
                    Report1.SetFormula("CriClassif= 2", 0)
                ElseIf OptCrit(3).Value Then
                    Report1.SetFormula("CriClassif= 3", 0)
                Else
                    Report1.SetFormula("CriClassif= 1", 0)
                End If

                Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 1)

                ' Period captions are sent only when both ends of the range are valid dates;
                ' otherwise that formula is not set for this run.
                If oLib.CR_fIsDate(mskDtAdmI.FormattedText) And oLib.CR_fIsDate(mskDtAdmF.FormattedText) Then
                    Report1.SetFormula("Admissoes= 'Período Admissões: " & mskDtAdmI.FormattedText & " a " & mskDtAdmF.FormattedText & "'", 2)
                End If
                If oLib.CR_fIsDate(mskDtCursoI.FormattedText) And oLib.CR_fIsDate(mskDtCursoF.FormattedText) Then
                    Report1.SetFormula("Cursos= 'Período Cursos: " & mskDtCursoI.FormattedText & " a " & mskDtCursoF.FormattedText & "'", 3)
                End If

                ' The first opCompAcum option selects chart type 1; any other choice sends 2.
                If opCompAcum(0).Value Then
                    Report1.SetFormula("TipoGrafico= 1", 4)
                Else
                    Report1.SetFormula("TipoGrafico= 2", 4)
                End If

                Report1.SetFormula("RelacaoCursos = '" & strCursosSel & "'", 5)

                Report1.ReportFileName = CR_f76MontaNomeExterno("rttclg", False, 0)

                ' Action(1) runs the report; a false result means it failed, and the manager's own
                ' error code and message are shown.
                If Not Report1.Action(1) Then
                    iCont = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If

        End Select

L3:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

' Also reached through Err.Raise(3) in L6 if Pilha is empty; after the message, execution resumes
' at L3 to reset the pointer and leave.
L4:
        iCont = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L3
        Resume

L6:
        ' Monta a fórmula de seleção do relatório
        strSeleciona = ""
        ' Text arrays produce quoted lists and numeric arrays unquoted ones. For example, two
        ' selected branches 1 and 3 add " AND {MATRICULA_EXTERNA.mteNroFilial} In [1,3]".
        If UBound6(vtSituacao) > 0 Then
            For j = 1 To UBound6(vtSituacao)
                If j = 1 Then
                    strSeleciona = strSeleciona & " AND {MATRICULA_EXTERNA.mteUltSituacao} In ['" & vtSituacao(j) & "'"
                Else
                    strSeleciona = strSeleciona & ",'" & vtSituacao(j) & "'"
                End If
            Next
            strSeleciona = strSeleciona & "]"
        End If
        If UBound6(vtFilial) > 0 Then
            For j = 1 To UBound6(vtFilial)
                If j = 1 Then
                    strSeleciona = strSeleciona & " AND {MATRICULA_EXTERNA.mteNroFilial} In [" & vtFilial(j)
                Else
                    strSeleciona = strSeleciona & "," & vtFilial(j)
                End If
            Next
            strSeleciona = strSeleciona & "]"
        End If
        If UBound6(vtLotacao) > 0 Then
            For j = 1 To UBound6(vtLotacao)
                If j = 1 Then
                    strSeleciona = strSeleciona & " AND {PESSOA_FUNC.pfuCodLotacao} In ['" & vtLotacao(j) & "'"
                Else
                    strSeleciona = strSeleciona & ",'" & vtLotacao(j) & "'"
                End If
            Next
            strSeleciona = strSeleciona & "]"
        End If
        If UBound6(vtCargo) > 0 Then
            For j = 1 To UBound6(vtCargo)
                If j = 1 Then
                    strSeleciona = strSeleciona & " AND {PESSOA_FIS_FUNC.pffCodCargo} In ['" & vtCargo(j) & "'"
                Else
                    strSeleciona = strSeleciona & ",'" & vtCargo(j) & "'"
                End If
            Next
            strSeleciona = strSeleciona & "]"
        End If
        If UBound6(vtCurso) > 0 Then
            For j = 1 To UBound6(vtCurso)
                If j = 1 Then
                    strSeleciona = strSeleciona & " AND {TRN_CURSO.crsCodCurso} In ['" & vtCurso(j) & "'"
                Else
                    strSeleciona = strSeleciona & ",'" & vtCurso(j) & "'"
                End If
            Next
            strSeleciona = strSeleciona & "]"
        End If
        If UBound6(vtTpPes) > 0 Then
            For j = 1 To UBound6(vtTpPes)
                If j = 1 Then
                    strSeleciona = strSeleciona & " AND {PESSOA_PESS.pesTipoPessoa} In ['" & vtTpPes(j) & "'"
                Else
                    strSeleciona = strSeleciona & ",'" & vtTpPes(j) & "'"
                End If
            Next
            strSeleciona = strSeleciona & "]"
        End If
        ' Compares the training status field with the list positions stored in vtSitCurso, so the
        ' database values must follow the order of the fixed list built in Form_Load.
        If UBound6(vtSitCurso) > 0 Then
            For j = 1 To UBound6(vtSitCurso)
                If j = 1 Then
                    strSeleciona = strSeleciona & " AND {CRL_TREINAMENTO.Situacao} In [" & vtSitCurso(j)
                Else
                    strSeleciona = strSeleciona & "," & vtSitCurso(j)
                End If
            Next
            strSeleciona = strSeleciona & "]"
        End If
        ' Admission filter is inclusive at both ends. Each date becomes Date(year,month,day); for
        ' example, 05/03/2020 parsed as day 5, month 3 gives Date(2020,3,5). The two bounds share
        ' one pair of parentheses.
        If oLib.CR_fIsDate(mskDtAdmI.FormattedText) And oLib.CR_fIsDate(mskDtAdmF.FormattedText) Then
            strSeleciona = strSeleciona & " AND ({PESSOA_FUNC.pfuDtInicioContrato} >= Date(" & Year(CDate(mskDtAdmI.FormattedText)) & _
                                          "," & Month(CDate(mskDtAdmI.FormattedText)) & "," & Day(CDate(mskDtAdmI.FormattedText)) & ")"
            strSeleciona = strSeleciona & " AND {PESSOA_FUNC.pfuDtInicioContrato} <= Date(" & Year(CDate(mskDtAdmF.FormattedText)) & _
                                          "," & Month(CDate(mskDtAdmF.FormattedText)) & "," & Day(CDate(mskDtAdmF.FormattedText)) & "))"
        End If
        If oLib.CR_fIsDate(mskDtCursoI.FormattedText) And oLib.CR_fIsDate(mskDtCursoF.FormattedText) Then
            ' For CustomID CST0002 the course period is tested against the event end date; for
            ' every other installation, against the event start date.
            Select Case HSIS.CustomID
                Case "CST0002"
                    strSeleciona = strSeleciona & " AND ({TRN_EVENTO.eveDataTermino} >= Date(" & Year(CDate(mskDtCursoI.FormattedText)) & _
                                                  "," & Month(CDate(mskDtCursoI.FormattedText)) & "," & Day(CDate(mskDtCursoI.FormattedText)) & ")"
                    strSeleciona = strSeleciona & " AND {TRN_EVENTO.eveDataTermino} <= Date(" & Year(CDate(mskDtCursoF.FormattedText)) & _
                                                  "," & Month(CDate(mskDtCursoF.FormattedText)) & "," & Day(CDate(mskDtCursoF.FormattedText)) & "))"
                Case Else
                    strSeleciona = strSeleciona & " AND ({TRN_EVENTO.eveDataInicio} >= Date(" & Year(CDate(mskDtCursoI.FormattedText)) & _
                                                  "," & Month(CDate(mskDtCursoI.FormattedText)) & "," & Day(CDate(mskDtCursoI.FormattedText)) & ")"
                    strSeleciona = strSeleciona & " AND {TRN_EVENTO.eveDataInicio} <= Date(" & Year(CDate(mskDtCursoF.FormattedText)) & _
                                                  "," & Month(CDate(mskDtCursoF.FormattedText)) & "," & Day(CDate(mskDtCursoF.FormattedText)) & "))"
            End Select
        End If

        ' An empty stack means the block was entered without a return point, so an error is raised
        ' to reach the L4 handler instead of falling off the end of the Sub.
        If Pilha.Count = 0 Then
            Err.Raise(3)  'Interrompe a execução da Sub
        End If

        Select Case Pilha.Pop()
            Case 1
                ' Emite relativo de Empresas (Estatistica de Treinamentos)
                GoTo L1
        End Select
    End Sub
	
	''' <summary>
	''' The lists must be filled before any print, because CRTBAR1_Clicado only reads their text and
	''' selection state.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
		'---------------------------------------------------------------------------
		' Objetivo: Tratar o Load do Form
		'---------------------------------------------------------------------------
		Me.Top = 45
		Me.Left = 100
		
		sCarregaSituacao(LstSituacao)
		sCarregaFiliais(LstFilial)
		sCarregaLotacoes(LstLotacao)
		sCarregaCargos(LstCargo)
		Call sCarregaCursos(LstCurso)
		Call sCarregaTpPess(LstTpPes)

        ' Fixed course-status entries; their positions 0 to 3 are the values sent to the report
        ' filter, so changing this order changes what each selection matches.
        lstSitCurso.Clear()
        lstSitCurso.AddItem("Em Andamento")
        lstSitCurso.AddItem("Concluído")
        lstSitCurso.AddItem("Abandonado")
        lstSitCurso.AddItem("Incompleto")

        CRTBAR1.CR_SetBarra("0000001")
        SSTab1.Tab = 0
        ' Report1 is recreated here, so each load of the form starts with a fresh manager before
        ' its preview size is set.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)
    End Sub
	
	Private Sub sCarregaTpPess(ByRef pLstTpPess As VB6CheckedListBox)
        '--------------------------------------------------------------------------
        'Objetivo: Carrega tipos de pessoa habilitados
        '--------------------------------------------------------------------------
        Dim sSql As String
        Dim Rst As ADODB.Recordset = Nothing
        Dim iRetorno As Short

        On Error GoTo L1

        ' Lists only person types with tppPesFisCadastro = 1, as "code-denomination" items parsed
        ' back by the text before the hyphen.
        sSql = "SELECT * FROM TIPO_PESSOA"
        sSql = sSql & " WHERE tppPesFisCadastro=1"
        sSql = sSql & " ORDER BY tppCodTipoPessoa ASC"

        Rst = HSIS.BDConexao.Execute((sSql))

        pLstTpPess.Clear()

        Do While Not Rst.EOF
            pLstTpPess.AddItem(Rst.Fields("tppCodTipoPessoa").Value & "-" & Rst.Fields("tppDenominacao").Value)
            Rst.MoveNext()
        Loop

L0:
        If Not Rst Is Nothing Then
            Rst.Close()
        End If
        Rst = Nothing

        sSql = VB6.vbNullString
        Exit Sub
L1:
        iRetorno = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Carrega Tipos de Pessoa")
        If iRetorno = 5 Then Resume Next
        Resume L0
    End Sub

    Private Sub sCarregaFiliais(ByRef pLstFilial As VB6CheckedListBox)
        '--------------------------------------------------------------------------
        'Objetivo: Carrega filiais da empresa
        '--------------------------------------------------------------------------
        Dim sSql As String
        Dim Rst As ADODB.Recordset = Nothing
        Dim iRetorno As Short

        On Error GoTo L1

        sSql = "SELECT filNroFilial, filNomeFilial FROM FILIAL"
        ' Branches use HSIS.CodEmpresa, not a P_Emp variable, and a null filHabilitado counts as
        ' enabled together with 0.
        sSql = sSql & " WHERE filCodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND (filHabilitado = 0 OR filHabilitado Is Null) "
        sSql = sSql & " ORDER BY filNroFilial ASC"

        Rst = HSIS.BDConexao.Execute((sSql))

        pLstFilial.Clear()

        Do While Not Rst.EOF
            ' The branch number goes through CR_fAjustaDireita with width 4, so the print routine
            ' can read it from the first four characters of the item.
            pLstFilial.AddItem(oLib.CR_fAjustaDireita(CStr(Rst.Fields("FilNroFilial").Value), 4, "") & "-" & Rst.Fields("filNomeFilial").Value)
            Rst.MoveNext()
        Loop

L0:
        If Not Rst Is Nothing Then
            Rst.Close()
        End If
        Rst = Nothing
        sSql = VB6.vbNullString

        Exit Sub
L1:
        iRetorno = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Carrega Filiais")
        If iRetorno = 5 Then Resume Next
        Resume L0
    End Sub

    Private Sub sCarregaLotacoes(ByRef pLstLotac As VB6CheckedListBox)
        '--------------------------------------------------------------------------
        'Objetivo: carrega lotações da empresa
        '--------------------------------------------------------------------------
        Dim sSql As String
        Dim Rst As ADODB.Recordset = Nothing
        Dim iRetorno As Short

        On Error GoTo L1

        sSql = "SELECT lotCodLotacao, lotDenominacao FROM LOTACAO"
        sSql = sSql & " WHERE lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"
        ' Only enabled lotações (lotHabilitado = 0) of the company in P_EmpLotac are listed.
        sSql = sSql & " AND lotHabilitado=0"
        sSql = sSql & " ORDER BY lotCodLotacao ASC"

        Rst = HSIS.BDConexao.Execute((sSql))

        pLstLotac.Clear()

        Do While Not Rst.EOF
            ' The code is trimmed, then padded or cut to exactly 10 characters before the hyphen;
            ' the print routine trims it back when reading the text before the hyphen.
            pLstLotac.AddItem(VB.Left(Trim(CStr(Rst.Fields("lotCodLotacao").Value)) & Space(10), 10) & "-" & Rst.Fields("lotDenominacao").Value)
            Rst.MoveNext()
        Loop

L0:
        If Not Rst Is Nothing Then
            Rst.Close()
        End If
        Rst = Nothing

        sSql = VB6.vbNullString
        Exit Sub
L1:
        iRetorno = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Carrega Lotações")
        If iRetorno = 5 Then Resume Next
        Resume L0
    End Sub

    Private Sub sCarregaSituacao(ByRef pLstSit As VB6CheckedListBox)
        '--------------------------------------------------------------------------
        'Objetivo: Carrega situações
        '--------------------------------------------------------------------------
        Dim sSql As String
        Dim Rst As ADODB.Recordset = Nothing
        Dim iRetorno As Short

        On Error GoTo L1

        ' Situations are not filtered by company or status: every row of SITUACAO is listed,
        ' ordered by code.
        sSql = "SELECT cadCodDetAssunto, cadDenominacao"
        sSql = sSql & " FROM"
        sSql = sSql & " SITUACAO"
        sSql = sSql & " ORDER BY cadCodDetAssunto ASC"

        Rst = HSIS.BDConexao.Execute((sSql))

        pLstSit.Clear()

        Do While Not Rst.EOF
            ' The code before the hyphen is later passed through Val in CRTBAR1_Clicado, which
            ' drops leading zeros and can add an extra blank entry for situation 1.
            pLstSit.AddItem(Rst.Fields("cadCodDetAssunto").Value & "-" & Rst.Fields("cadDenominacao").Value)
            Rst.MoveNext()
        Loop

L0:
        If Not Rst Is Nothing Then
            Rst.Close()
        End If
        Rst = Nothing

        sSql = VB6.vbNullString
        Exit Sub
L1:
        iRetorno = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Carrega Situações")
        If iRetorno = 5 Then Resume Next
        Resume L0
    End Sub

    ''' <summary>
    ''' Errors while unloading are ignored; no other work is done here.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub
End Class
