' Builds a recruitment-source report. The user picks sources, companies, branches and person types
' from four checked lists, sets a date range, and chooses a report model and a break type. For
' each matching person the form saves one row through oParam under the station number and report
' code GFFNTREC, then opens a report over those rows. Form_Load fills the lists through
' sCarregaDados, loading companies before branches because the branch query reads the company
' selection, and lstDados_Click reloads the branches whenever the company list is clicked.
' sImprime validates the dates and gathers people in one of two ways: for model 2 it goes month by
' month, branch by branch and source by source; for the other models it runs a single query over
' the whole period. The saved rows are then filtered again by a report selection formula from
' fMontaFiltroRelat, whose syntax differs from the SQL fragments that fMontaFiltro returns.
Option Strict Off
Option Explicit On

Friend Class f77GrafTipoRecrutamento

    ''' <summary>
    ''' Report manager used by sImprime. Form_Load replaces this instance with a new one and sizes
    ''' its preview, and sImprime sets its formulas, file name and selection before calling Action.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	''' <summary>
	''' True only while Form_Load is filling the lists. lstDados_Click checks it so that loading the
	''' company list does not trigger extra reloads of the branch list before that list has been
	''' built in order.
	''' </summary>
	Private bLoad As Boolean
	
	''' <summary>
	''' Control arrays built in InitializeComponents. The rest of the form reaches them only by
	''' index: lstDados(1) to lstDados(4) are filled by sCarregaDados with the same pIndex as the
	''' tab page they belong to, and cmdTodSel and cmdTodDes use the same index as the list they act
	''' on.
	''' </summary>
	Public optTipQbr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optRel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public lstDados As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckedListBox)
    Public cmdTodDes As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public cmdTodSel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public lblDados As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)

    ''' <summary>
    ''' Calls InitializeComponents, which creates the designer controls and then wraps them in the
    ''' control arrays. The arrays must exist before Form_Load runs, because every event handler
    ''' indexes into them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optTipQbr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optTipQbr_001, optTipQbr_000, optTipQbr_002})
        optRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optRel_000, optRel_001, optRel_002, optRel_003})
        lstDados = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckedListBox)(New VBLibrary.VB6CheckedListBox() {lstDados_002, lstDados_003, lstDados_001, lstDados_004})
        cmdTodDes = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdTodDes_002, cmdTodDes_003, cmdTodDes_001, cmdTodDes_004})
        cmdTodSel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdTodSel_002, cmdTodSel_003, cmdTodSel_001, cmdTodSel_004})
        lblDados = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {lblDados_002, lblDados_003, lblDados_001, lblDados_004})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Clears every check mark in the list with the same index as the button pressed. The list is
    ''' hidden while it changes and its first item becomes current afterwards.
    ''' </summary>
    Private Sub cmdTodDes_Click(ByRef Index As Short)
        sMarcaDesmarcaTodos(lstDados(Index), False)
    End Sub
	
	''' <summary>
	''' Checks every item in the list with the same index as the button pressed. A full selection
	''' makes the filter builders skip the company, branch and person-type conditions (SelCount
	''' equals ListCount), but not the source condition.
	''' </summary>
	Private Sub cmdTodSel_Click(ByRef Index As Short)
        sMarcaDesmarcaTodos(lstDados(Index), True)
    End Sub
	
    ''' <summary>
    ''' Toolbar dispatcher. The key "SAI" unloads the form and "IMPRIME" runs sImprime; any other
    ''' key does nothing.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' With Resume Next, an error raised here, for example during Unload6, is dropped and the
        ' click ends quietly. sImprime has its own handler and reports its own errors.
        On Error Resume Next
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
    End Sub

    ''' <summary>
    ''' Prepares the form: sets help, icon and position, applies the restriction flag, shows tab
    ''' pages 1 to 4, fills their lists, sets default dates, and creates the report manager.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        Me.Top = 100
        Me.Left = 100
        ' Under oSegMgr.CR_Restricao the first break-type option is disabled. sImprime only sends
        ' the "Todas as Empresas" formulas when that option is checked.
        If oSegMgr.CR_Restricao Then
            optTipQbr(0).Enabled = False
        End If
        CRTBAR1.CR_SetBarra("0000001")
        ' Page 0 is selected first and then hidden, leaving pages 1 to 4 visible. Each visible
        ' page index is the pIndex passed to sCarregaDados below.
        SSTab1.Tab = 0
        SSTab1.set_TabVisible(0, False)
        SSTab1.set_TabVisible(1, True)
        SSTab1.set_TabVisible(2, True)
        SSTab1.set_TabVisible(3, True)
        SSTab1.set_TabVisible(4, True)

        ' Raised for the whole load sequence, so any click event on the company list during
        ' filling does not reload branches early.
        bLoad = True
        Dim pIndex As Short
        ' The order matters. List 2 (companies) must be filled before list 3 (branches), because
        ' case 3 of sCarregaDados builds its company condition from the checked items of list 2,
        ' which case 2 has just preselected.
        If SSTab1.get_TabVisible(1) Then
            pIndex = 1
            sCarregaDados(pIndex)
        End If
        If SSTab1.get_TabVisible(2) Then
            pIndex = 2
            sCarregaDados(pIndex)
        End If
        If SSTab1.get_TabVisible(3) Then
            pIndex = 3
            sCarregaDados(pIndex)
        End If
        If SSTab1.get_TabVisible(4) Then
            pIndex = 4
            sCarregaDados(pIndex)
        End If
        bLoad = False

        ' The default start is day 1 of the current month one year back. If today falls in month 3
        ' of year Y, this gives 01/03/(Y-1).
        mskDataInicial.Text = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & Year(Today) - 1, "dd/mm/yyyy", 0, 0)
        ' The default end is the last day of the current month of this year, taken from
        ' oLib.CR_fUltimoDiaMes. For month 3 of year Y, that is 31/03/Y.
        mskDataFinal.Text = VBLibrary.VB6Methods.Format6(oLib.CR_fUltimoDiaMes(CShort(Month(Today)), CShort(Year(Today))) & "/" & VBLibrary.VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & Year(Today), "dd/mm/yyyy", 0, 0)

        ' A fresh report manager is created and its preview is sized with the form caption.
        ' sImprime repeats the CR_s77SetRPreviewDim call before each run.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload 

    End Sub

	''' <summary>
	''' Only a click on list 2 (companies) has an effect. It rebuilds list 3 so the branches shown
	''' follow the company selection. The rebuild clears any branch check marks already made.
	''' </summary>
	Private Sub lstDados_Click(ByRef Index As Short)
		Select Case Index
			Case 2
                ' Skipped during Form_Load (bLoad True), because Form_Load fills list 3 itself
                ' right after list 2.
                If SSTab1.get_TabVisible(3) And Not bLoad Then
                    Dim pIndex As Short
                    pIndex = 3
                    sCarregaDados(pIndex)
                End If
		End Select
	End Sub
	
	''' <summary>
	''' Returns one column of the job record linked to a person, for a person code. pIndexCampo 0
	''' gives CodCargo and 1 gives Denominacao, following the SELECT order. An empty string means no
	''' match or an error.
	''' </summary>
	Private Function fBuscaCargo(ByRef pCodPessoa As Integer, ByRef pIndexCampo As Short) As String
		On Error GoTo Err_Renamed
		
        Dim rs1 As ADODB.Recordset
        Dim sSql1, sSql2 As String

        ' Join path: person employment record to external registration by person code, then to the
        ' company descriptor by company, then to the job table. The job company comes from
        ' dcrCodEmpCargo, not from the registration's own company.
        sSql2 = " FROM "
        sSql2 = sSql2 & "("
        sSql2 = sSql2 & "("
        sSql2 = sSql2 & "PESSOA_FIS_FUNC INNER JOIN MATRICULA_EXTERNA ON "
        sSql2 = sSql2 & "PESSOA_FIS_FUNC.pffCodPessoa = MATRICULA_EXTERNA.mteCodPessoa"
        sSql2 = sSql2 & ") "
        sSql2 = sSql2 & "INNER JOIN EMPRESA_DESCRITOR ON "
        sSql2 = sSql2 & "MATRICULA_EXTERNA.mteCodEmpresa = EMPRESA_DESCRITOR.dcrCodEmpresa"
        sSql2 = sSql2 & ") "
        sSql2 = sSql2 & "INNER JOIN CES_CARGO ON "
        ' The job row must match both the descriptor's job company and the person's job code, so
        ' one job code can exist under several companies.
        sSql2 = sSql2 & "EMPRESA_DESCRITOR.dcrCodEmpCargo = CES_CARGO.CodEmpresa"
        sSql2 = sSql2 & " AND "
        sSql2 = sSql2 & "PESSOA_FIS_FUNC.pffCodCargo = CES_CARGO.CodCargo"
        sSql2 = sSql2 & " WHERE "
        ' The person code goes straight into the text. As an Integer parameter it can only
        ' contribute digits and a sign.
        sSql2 = sSql2 & "MATRICULA_EXTERNA.mteCodPessoa = " & pCodPessoa

        sSql1 = "SELECT "
        sSql1 = sSql1 & "CodCargo, Denominacao"
        sSql1 = sSql1 & sSql2

        rs1 = HSIS.BDConexao.Execute(sSql1)

        ' Only the first row is used. If a person has several registrations, the first one the
        ' database returns decides the result.
        If Not rs1.EOF Then
            ' Prefixing "" turns a database Null into an empty string instead of raising a
            ' conversion error.
            fBuscaCargo = "" & rs1.Fields(pIndexCampo).Value
        Else
            fBuscaCargo = ""
        End If

        Exit Function
Err_Renamed: 
        ' If oErr.CR_TrataErros returns 5, execution resumes at the statement after the failing
        ' one. Any other answer falls through to return an empty string.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Func: fBuscaCargo")
        	Case 5 : Resume Next
		End Select
		fBuscaCargo = ""
		Resume Exit_Renamed
Exit_Renamed: 
	End Function


	''' <summary>
	''' Returns an SQL fragment that starts with " AND ", or an empty string, for one list: 1
	''' sources, 2 companies, 3 branches, 4 person types. sImprime appends these to a WHERE clause
	''' that already has a first condition.
	''' </summary>
	Private Function fMontaFiltro(ByRef pIndex As Short) As String
		On Error GoTo Err_Renamed
		
		Dim I As Short

        Dim sEmp As String
        Dim sFil As String
        Dim sTpPss As String
        Dim nNroFil As String

        Dim sFiltro As String

        sEmp = ""
        sFil = ""
        sTpPss = ""
        nNroFil = ""

        sFiltro = ""

        Select Case pIndex

            Case 1
                ' The source condition applies whenever at least one source is checked, even when
                ' all are. No source checked means no condition.
                If lstDados(1).SelCount > 0 Then
                    sFiltro = sFiltro & " AND "
                    sFiltro = sFiltro & "PESSOA_CANDIDATO.pcaFonteRecrutamento IN "
                    sFiltro = sFiltro & "("
                    For I = 0 To lstDados(1).ListCount - 1
                        If lstDados(1).get_Selected(I) Then
                            ' A source code is the first three characters of the item text,
                            ' trimmed. An item "AB - Name" yields 'AB' and a trailing comma.
                            sEmp = sEmp & "'" & Trim(Microsoft.VisualBasic.Left(lstDados(1).get_List(I), 3)) & "',"
                        End If
                    Next I
                    ' Drops the last comma. SelCount > 0 guarantees at least one quoted code, so
                    ' the string is never empty here.
                    sEmp = Microsoft.VisualBasic.Left(sEmp, VBLibrary.VB6Methods.Len6(sEmp) - 1)
                    sFiltro = sFiltro & sEmp
                    sFiltro = sFiltro & ")"
                End If

            Case 2
                ' Company condition only for a partial selection. With none or all checked, the
                ' query is not narrowed by company unless the restriction below applies.
                If lstDados(2).SelCount > 0 And lstDados(2).SelCount <> lstDados(2).ListCount Then
                    sFiltro = sFiltro & " AND "
                    sFiltro = sFiltro & "MATRICULA_EXTERNA.mteCodEmpresa IN "
                    sFiltro = sFiltro & "("
                    For I = 0 To lstDados(2).ListCount - 1
                        If lstDados(2).get_Selected(I) Then
                            sEmp = sEmp & "'" & Trim(Microsoft.VisualBasic.Left(lstDados(2).get_List(I), 3)) & "',"
                        End If
                    Next I
                    sEmp = Microsoft.VisualBasic.Left(sEmp, VBLibrary.VB6Methods.Len6(sEmp) - 1)
                    sFiltro = sFiltro & sEmp
                    sFiltro = sFiltro & ")"

                ElseIf oSegMgr.CR_Restricao Then
                    sFiltro = sFiltro & " AND "
                    sFiltro = sFiltro & "MATRICULA_EXTERNA.mteCodEmpresa = '" & HSIS.CodEmpresa & "'"
                End If

            Case 3
                ' For a partial branch selection this builds "(pair OR pair ...)". Each pair
                ' matches company code and branch number, because a branch number alone is not
                ' unique across companies.
                If lstDados(3).SelCount > 0 And lstDados(3).SelCount <> lstDados(3).ListCount Then
                    sFiltro = sFiltro & " AND "
                    sFiltro = sFiltro & "("
                    For I = 0 To lstDados(3).ListCount - 1
                        If lstDados(3).get_Selected(I) Then

                            ' Branch items look like "company - number - name" (see sCarregaDados
                            ' case 3). The company is the trimmed text before the first "-": "01 -
                            ' 0007 - X" gives '01'.
                            sEmp = "'" & Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), 1, InStr(1, lstDados(3).get_List(I), "-") - 1)) & "'"
                            ' The branch number is the first four characters after the first "-",
                            ' trimmed and passed through Val. " 0007 - X" becomes "0007" and then
                            ' 7, so leading zeros and padding are removed.
                            sFil = Val(Microsoft.VisualBasic.Left(Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), InStr(1, lstDados(3).get_List(I), "-") + 1, VBLibrary.VB6Methods.Len6(lstDados(3).get_List(I)))), 4))

                            sFiltro = sFiltro & "(MATRICULA_EXTERNA.mteCodEmpresa = " & sEmp & " AND MATRICULA_EXTERNA.mteNroFilial = " & sFil & ")"

                            ' Each pair is followed by " OR ". The four-character cut below
                            ' removes the last one.
                            sFiltro = sFiltro & " OR "

                        End If
                    Next I

                    ' Removes the final " OR " (4 characters) and closes the parenthesis. With one
                    ' branch checked, the result is " AND ((company AND branch))".
                    sFiltro = Microsoft.VisualBasic.Left(sFiltro, VBLibrary.VB6Methods.Len6(sFiltro) - 4)
                    sFiltro = sFiltro & ")"

                End If

            Case 4
                ' Person types use the first two characters of the item text. Like companies and
                ' branches, they are filtered only when the selection is partial.
                If lstDados(4).SelCount > 0 And lstDados(4).SelCount <> lstDados(4).ListCount Then
                    sFiltro = sFiltro & " AND "
                    sFiltro = sFiltro & "PESSOA_PESS.pesTipoPessoa IN "
                    sFiltro = sFiltro & "("
                    For I = 0 To lstDados(4).ListCount - 1
                        If lstDados(4).get_Selected(I) Then
                            sTpPss = sTpPss & "'" & Trim(Microsoft.VisualBasic.Left(lstDados(4).get_List(I), 2)) & "',"
                        End If
                    Next I
                    sTpPss = Microsoft.VisualBasic.Left(sTpPss, VBLibrary.VB6Methods.Len6(sTpPss) - 1)
                    sFiltro = sFiltro & sTpPss
                    sFiltro = sFiltro & ")"
                End If
        End Select

        ' The result is empty when the list's conditions are not met, so callers can append it
        ' without checking.
        fMontaFiltro = sFiltro

Exit_Renamed: 
        Exit Function
Err_Renamed:
        ' As in fBuscaCargo, an answer of 5 resumes at the next statement. Otherwise the fragment
        ' is discarded and an empty string is returned.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Func: fMontaFiltro")
        	Case 5 : Resume Next
		End Select
		fMontaFiltro = ""
		Resume Exit_Renamed
	End Function

    ''' <summary>
    ''' Same list rules as fMontaFiltro, but the output is written in report formula syntax against
    ''' the saved rows in RGL_GRAF_AFASTAMENTO. Field names are in braces and value lists in square
    ''' brackets.
    ''' </summary>
    Private Function fMontaFiltroRelat(ByRef pIndex As Short) As String
        On Error GoTo Err_Renamed

        Dim I As Short

        Dim sEmp As String
        Dim sFil As String
        Dim sTpPss As String

        Dim sFiltro As String

        sEmp = ""
        sFil = ""
        sTpPss = ""

        sFiltro = ""

        Select Case pIndex

            ' Sources produce no report condition. Only the rows saved by sImprime limit which
            ' sources appear.
            Case 1

            Case 2
                If lstDados(2).SelCount > 0 And lstDados(2).SelCount <> lstDados(2).ListCount Then
                    sFiltro = sFiltro & " AND "
                    ' Filters the saved rows on the CodEmpresa column that sImprime fills from the
                    ' branch item or the registration.
                    sFiltro = sFiltro & "{RGL_GRAF_AFASTAMENTO.CodEmpresa} IN "
                    sFiltro = sFiltro & "["
                    For I = 0 To lstDados(2).ListCount - 1
                        If lstDados(2).get_Selected(I) Then
                            sEmp = sEmp & "'" & Trim(Microsoft.VisualBasic.Left(lstDados(2).get_List(I), 3)) & "',"
                        End If
                    Next I
                    sEmp = Microsoft.VisualBasic.Left(sEmp, VBLibrary.VB6Methods.Len6(sEmp) - 1)
                    sFiltro = sFiltro & sEmp
                    sFiltro = sFiltro & "]"

                ElseIf oSegMgr.CR_Restricao Then
                    sFiltro = sFiltro & " AND "
                    sFiltro = sFiltro & "{RGL_GRAF_AFASTAMENTO.CodEmpresa} = '" & HSIS.CodEmpresa & "'"
                End If

            Case 3
                If lstDados(3).SelCount > 0 And lstDados(3).SelCount <> lstDados(3).ListCount Then
                    sFiltro = sFiltro & " AND "
                    sFiltro = sFiltro & "("
                    For I = 0 To lstDados(3).ListCount - 1
                        If lstDados(3).get_Selected(I) Then

                            sEmp = "'" & Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), 1, InStr(1, lstDados(3).get_List(I), "-") - 1)) & "'"
                            sFil = Val(Microsoft.VisualBasic.Left(Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), InStr(1, lstDados(3).get_List(I), "-") + 1, VBLibrary.VB6Methods.Len6(lstDados(3).get_List(I)))), 4))

                            ' Uses the same company and branch parsing as fMontaFiltro case 3.
                            ' NroFilial is compared as a number, matching the Val result.
                            sFiltro = sFiltro & "({RGL_GRAF_AFASTAMENTO.CodEmpresa} = " & sEmp & " AND {RGL_GRAF_AFASTAMENTO.NroFilial} = " & sFil & ")"

                            sFiltro = sFiltro & " OR "

                        End If
                    Next I

                    sFiltro = Microsoft.VisualBasic.Left(sFiltro, VBLibrary.VB6Methods.Len6(sFiltro) - 4)
                    sFiltro = sFiltro & ")"

                End If

            Case 4
                If lstDados(4).SelCount > 0 And lstDados(4).SelCount <> lstDados(4).ListCount Then
                    sFiltro = sFiltro & " AND "
                    ' The person-type selection is matched against TipoAfastamento, because
                    ' sImprime stores each person's type in that column through
                    ' oModObj.CR_fGetTipoPessoa.
                    sFiltro = sFiltro & "{RGL_GRAF_AFASTAMENTO.TipoAfastamento} IN "
                    sFiltro = sFiltro & "["
                    For I = 0 To lstDados(4).ListCount - 1
                        If lstDados(4).get_Selected(I) Then
                            sTpPss = sTpPss & "'" & Trim(Microsoft.VisualBasic.Left(lstDados(4).get_List(I), 2)) & "',"
                        End If
                    Next I
                    sTpPss = Microsoft.VisualBasic.Left(sTpPss, VBLibrary.VB6Methods.Len6(sTpPss) - 1)
                    sFiltro = sFiltro & sTpPss
                    sFiltro = sFiltro & "]"
                End If
        End Select

        fMontaFiltroRelat = sFiltro

Exit_Renamed:
        Exit Function
Err_Renamed:
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Func: fMontaFiltroRelat")
            Case 5 : Resume Next
        End Select
        fMontaFiltroRelat = ""
        Resume Exit_Renamed
    End Function

    ''' <summary>
    ''' Clears one checked list and refills it from its table. Each item is "code - description",
    ''' and the filter builders parse that text back.
    ''' </summary>
    Private Sub sCarregaDados(ByRef pIndex As Short)
        On Error GoTo Trata_Erro

        Dim rs As ADODB.Recordset
        Dim I As Short

        Dim oCol As New oParamCalculo

        Dim sAux As String = ""

        Dim sSql As String

        sSql = ""

        ' The hourglass set here is restored at Sai, which both normal completion and the error
        ' path reach.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Select Case pIndex
            Case 1
                sSql = "SELECT cadCodDetAssunto, cadDenominacao"
                sSql = sSql & " FROM "
                sSql = sSql & "FONTEREC"
                sSql = sSql & " ORDER BY "
                sSql = sSql & "cadCodDetAssunto ASC"

                rs = HSIS.BDConexao.Execute(sSql)
                ' Clearing before filling makes repeated calls, such as the branch reload from
                ' lstDados_Click, replace the list instead of adding to it.
                lstDados(pIndex).Clear()
                Do While Not rs.EOF
                    ' Codes are placed first, so Left(...,3), Left(...,2) or the text before the
                    ' first "-" can recover them. A code longer than those lengths would be cut
                    ' short by those readers.
                    lstDados(pIndex).AddItem(rs.Fields("cadCodDetAssunto").Value & " - " & rs.Fields("cadDenominacao").Value, -1)

                    rs.MoveNext()
                Loop

            Case 2
                sSql = "SELECT empCodEmpresa, empRazaoSocial"
                sSql = sSql & " FROM "
                sSql = sSql & "EMPRESA"

                ' A restricted user only ever sees their own company. That single item is both
                ' checked and the whole list, so the filters see a full selection and fall back to
                ' the restriction rule.
                If oSegMgr.CR_Restricao Then
                    sSql = sSql & " WHERE "
                    sSql = sSql & "EMPRESA.empCodEmpresa = '" & HSIS.CodEmpresa & "'"
                End If

                sSql = sSql & " ORDER BY "
                sSql = sSql & "empCodEmpresa ASC"

                rs = HSIS.BDConexao.Execute(sSql)
                lstDados(pIndex).Clear()
                Do While Not rs.EOF
                    lstDados(pIndex).AddItem(rs.Fields("EmpCodEmpresa").Value & " - " & rs.Fields("empRazaoSocial").Value, -1)

                    If rs.Fields("EmpCodEmpresa").Value = HSIS.CodEmpresa Then
                        lstDados(pIndex).set_Selected(I, True)
                    End If
                    rs.MoveNext()
                    I = I + 1
                Loop

            Case 3
                sSql = "SELECT filCodEmpresa, filNroFilial, filNomeFilial"
                sSql = sSql & " FROM "
                sSql = sSql & "FILIAL"
                ' Only branches whose filHabilitado is Null or 0 are listed.
                sSql = sSql & " WHERE (filHabilitado Is Null OR filHabilitado = 0)"

                ' When the company page is hidden, branches are limited to HSIS.CodEmpresa,
                ' because there is no company selection to read.
                If Not SSTab1.get_TabVisible(2) Then
                    sSql = sSql & " AND FILIAL.filCodEmpresa = '" & HSIS.CodEmpresa & "'"
                Else
                    ' A partial company selection limits branches to the checked companies. Codes
                    ' are taken as the trimmed text before the first "-".
                    If lstDados(2).SelCount > 0 And lstDados(2).SelCount <> lstDados(2).ListCount Then
                        sSql = sSql & " AND FILIAL.filCodEmpresa IN ("
                        For I = 0 To lstDados(2).ListCount - 1
                            If lstDados(2).get_Selected(I) Then
                                ' sAux always ends with a comma here, and at least one company is
                                ' checked, so the cut below leaves a non-empty list.
                                sAux = sAux & "'" & Trim(Microsoft.VisualBasic.Mid(lstDados(2).get_List(I), 1, InStr(1, lstDados(2).get_List(I), "-") - 1)) & "',"
                            End If
                        Next I
                        sAux = Microsoft.VisualBasic.Left(sAux, VBLibrary.VB6Methods.Len6(sAux) - 1)
                        sSql = sSql & sAux
                        sSql = sSql & ")"
                    ElseIf oSegMgr.CR_Restricao Then
                        sSql = sSql & " AND FILIAL.filCodEmpresa = '" & HSIS.CodEmpresa & "'"
                    End If
                End If

                sSql = sSql & " ORDER BY "
                sSql = sSql & "filCodEmpresa ASC, filNroFilial ASC"

                rs = HSIS.BDConexao.Execute(sSql)
                lstDados(pIndex).Clear()
                Do While Not rs.EOF
                    ' The branch number is passed through oLib.CR_fAjustaDireita with width 4. The
                    ' filter code later takes four characters after the first "-" and applies Val
                    ' to them.
                    lstDados(pIndex).AddItem(rs.Fields("filCodEmpresa").Value & " - " & oLib.CR_fAjustaDireita(CStr(rs.Fields("filNroFilial").Value), 4, "") & " - " & rs.Fields("filNomeFilial").Value, -1)
                    ' The branch number is also kept in ItemData, but the filters in this form
                    ' parse it from the item text.
                    lstDados(pIndex).set_ItemData(lstDados(pIndex).NewIndex, rs.Fields("filNroFilial").Value)
                    rs.MoveNext()
                Loop

            Case 4
                sSql = "SELECT tppCodTipoPessoa, tppDenominacao"
                sSql = sSql & " FROM "
                sSql = sSql & "TIPO_PESSOA"
                sSql = sSql & " ORDER BY "
                sSql = sSql & "tppCodTipoPessoa ASC"

                rs = HSIS.BDConexao.Execute(sSql)
                lstDados(pIndex).Clear()
                Do While Not rs.EOF
                    lstDados(pIndex).AddItem(rs.Fields("tppCodTipoPessoa").Value & " - " & rs.Fields("tppDenominacao").Value, -1)
                    rs.MoveNext()
                Loop

        End Select

' Common exit. The recordset is closed only if one was opened, because an unknown pIndex or an
' early error leaves rs as Nothing.
Sai: 

        If (rs Is Nothing) = False Then rs.Close()
        rs = Nothing

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro: 
        ' Answer 5 resumes at the next statement. Any other answer leaves through Sai, which still
        ' restores the cursor.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Sub: sCarregaDados")
            Case 5 : Resume Next
        End Select
        Resume Sai
        Resume

    End Sub

    ''' <summary>
    ''' Validates the period, writes the report rows through oParam, then sets the report formulas
    ''' and runs the report.
    ''' </summary>
    Private Sub sImprime()
        On Error GoTo Trata_Erro

        Dim clsMatrExt As New oMatrExterna
        Dim clsCand As New oPessCandidato
        Dim oParam As New o76GrafAfastamento

        Dim I As Short
        Dim J As Short
        Dim K As Short

        Dim lReg As Integer

        Dim nRel As Short
        Dim nTipQbr As Short

        Dim sCodEmpr As String = ""
        Dim sCodFilial As String = ""
        Dim sLotacao As String = ""
        Dim sTpPss As String = ""

        Dim nMes As Short
        Dim nAno As Short
        Dim nTotMeses As Short

        Dim sDtIni As String = ""
        Dim sDtFinal As String = ""

        Dim sFiltro As String = ""
        Dim sSelectFormula As String = ""

        Dim lRegCols As Integer

        ' The start date must parse as a date, and the raw field value returned by
        ' oModObj.GetTextBoxValue must be exactly 8 characters long. A partly filled mask fails
        ' the second test.
        If Not VBLibrary.VB6Methods.IsDate6(mskDataInicial.FormattedText) Or Not VBLibrary.VB6Methods.Len6(oModObj.GetTextBoxValue(mskDataInicial)) = 8 Then
            oErr.CR_Msg(535, 16, "Crítica")
            mskDataInicial.SetFocus()
            Exit Sub
        End If

        ' The same two checks apply to the end date, with focus sent back to that field.
        If Not VBLibrary.VB6Methods.IsDate6(mskDataFinal.FormattedText) Or Not VBLibrary.VB6Methods.Len6(oModObj.GetTextBoxValue(mskDataFinal)) = 8 Then
            oErr.CR_Msg(535, 16, "Crítica")
            mskDataFinal.SetFocus()
            Exit Sub
        End If

        ' Both dates are compared as yyyymmdd strings, so text order equals date order. A start
        ' after the end is refused.
        If VBLibrary.VB6Methods.Format6(mskDataInicial.FormattedText, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(mskDataFinal.FormattedText, "yyyymmdd", 0, 0) Then
            oErr.CR_Msg(283, 16, "Crítica")
            mskDataFinal.SetFocus()
            Exit Sub
        End If

        ' All early exits above come before this line, so they do not need to restore the cursor.
        ' Every later exit goes through Sai.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        clsMatrExt.TipoBanco = HSIS.BDClasse
        SetaConexao(clsMatrExt.BD)

        clsCand.TipoBanco = HSIS.BDClasse
        SetaConexao(clsCand.BD)
        clsCand.CdCustom = HSIS.CustomID

        oParam.BDClasse = HSIS.BDClasse
        SetaConexao(oParam.BDConexao)
        oParam.NroEstacao = HSIS.NroEstacao
        oParam.CodRelatorio = "GFFNTREC"
        ' Exclui is called once, with the station number and report code already set, before any
        ' Salva call below.
        oParam.Exclui(False, -1)

        ' nRel is the index of the first checked model option. If none is checked, it keeps its
        ' initial 0 (Short default).
        For I = 0 To optRel.Count - 1
            If optRel(I).Value Then
                nRel = I
                Exit For
            End If
        Next I

        ' nTipQbr is chosen the same way from the break-type options and is only passed to the
        ' report as a formula.
        For I = 0 To optTipQbr.Count - 1
            If optTipQbr(I).Value Then
                nTipQbr = I
                Exit For
            End If
        Next I

        stBar_Panel1.Text = "Aguarde! Gerando Relatório..."

        ' Model 2 counts people per month. Every other model goes to the single whole-period query
        ' further down.
        If nRel = 2 Then
            '-------------------------------------------- ANALITICO/GRAFICO POR COMPETENCIA
            If lstDados(4).SelCount > 0 And lstDados(4).SelCount <> lstDados(4).ListCount Then
                ' The person-type condition is built in SQL syntax here, because the per-month
                ' queries below are written by hand instead of using fMontaFiltro.
                sTpPss = " AND "
                sTpPss = sTpPss & "PESSOA_PESS.pesTipoPessoa IN "
                sTpPss = sTpPss & "("
                For I = 0 To lstDados(4).ListCount - 1
                    If lstDados(4).get_Selected(I) Then
                        sTpPss = sTpPss & "'" & Trim(Microsoft.VisualBasic.Left(lstDados(4).get_List(I), 2)) & "',"
                    End If
                Next I
                sTpPss = Microsoft.VisualBasic.Left(sTpPss, VBLibrary.VB6Methods.Len6(sTpPss) - 1)
                sTpPss = sTpPss & ")"
            Else
                sTpPss = ""
            End If

            ' Number of month boundaries crossed, so the loop below runs nTotMeses + 1 times. From
            ' day 15 of month 1 to day 10 of month 3 in the same year, this is 2, covering months
            ' 1, 2 and 3.
            nTotMeses = VBLibrary.VB6VariantMethods.DateDiff6("m", mskDataInicial.FormattedText, mskDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            nAno = VBLibrary.VB6Methods.Format6(mskDataInicial.FormattedText, "yyyy", 0, 0)
            ' Starts one month early because the loop moves forward before using the month. A
            ' start in month 12 gives 11 here and 12 in the first pass.
            nMes = Month(CDate(mskDataInicial.FormattedText)) - 1

            ' Each pass handles one calendar month, identified by nMes and nAno. The nested loops
            ' below are all repeated for that month.
            For J = 0 To nTotMeses
                ' Wraps the year: after month 12, nMes becomes 1 and nAno increases by one.
                If nMes = 12 Then
                    nAno = nAno + 1
                    nMes = 1
                Else
                    nMes = nMes + 1
                End If

                '----------------------------------------------- EMPRESA
                If lstDados(3).SelCount > 0 And lstDados(3).SelCount <> lstDados(3).ListCount Then
                    ' With a partial branch selection only checked branches are visited; the Else
                    ' branch further down visits every branch in the list.
                    For I = 0 To lstDados(3).ListCount - 1

                        If lstDados(3).get_Selected(I) Then

                            '-------------------------------- FONTE DE RECRUTAMENTO
                            If lstDados(1).SelCount > 0 Then
                                ' With sources checked, only those sources get queries and rows.
                                ' The Else branch below visits every source in list 1.
                                For K = 0 To lstDados(1).ListCount - 1
                                    If lstDados(1).get_Selected(K) Then

                                        ' Company and branch are parsed as in fMontaFiltro case 3,
                                        ' but without quotes, because they are quoted or used as
                                        ' numbers in the text below.
                                        sCodEmpr = Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), 1, InStr(1, lstDados(3).get_List(I), "-") - 1))
                                        sCodFilial = Val(Microsoft.VisualBasic.Left(Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), InStr(1, lstDados(3).get_List(I), "-") + 1, VBLibrary.VB6Methods.Len6(lstDados(3).get_List(I)))), 4))
                                        ' The source code is the trimmed text before the first "-"
                                        ' of the source item. It goes both into the query and into
                                        ' CodLotacao.
                                        sLotacao = Trim(Microsoft.VisualBasic.Mid(lstDados(1).get_List(K), 1, InStr(1, lstDados(1).get_List(K), "-") - 1))

                                        ' Slices the period by month. The first month runs from
                                        ' the start date to that month's last day, or to the end
                                        ' date if there is only one month. The last month runs
                                        ' from day 1 to the end date. Middle months are whole. Day
                                        ' 15 of month 1 to day 10 of month 3 gives 15–31, 1 to
                                        ' last day of month 2, and 1–10.
                                        If J = 0 Or J = nTotMeses Then
                                            If J = 0 Then
                                                sDtIni = mskDataInicial.FormattedText
                                                If nTotMeses = 0 Then
                                                    sDtFinal = mskDataFinal.FormattedText
                                                Else
                                                    sDtFinal = VBLibrary.VB6Methods.Format6(VBLibrary.VB6Methods.Format6(oLib.CR_fUltimoDiaMes(nMes, nAno), "0#", 0, 0) & "/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                                End If
                                            Else
                                                sDtIni = "01/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno
                                                sDtFinal = mskDataFinal.FormattedText
                                            End If
                                        Else
                                            ' A middle month runs from day 1 to the last day given
                                            ' by oLib.CR_fUltimoDiaMes for nMes and nAno.
                                            sDtIni = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                            sDtFinal = VBLibrary.VB6Methods.Format6(oLib.CR_fUltimoDiaMes(nMes, nAno) & "/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                        End If

                                        ' Each query is for one month, one branch and one source.
                                        ' It selects non-candidate registrations (mteCandidato =
                                        ' 0) whose contract start date falls in the slice, with
                                        ' the person-type fragment appended last.
                                        sFiltro = " WHERE "
                                        sFiltro = sFiltro & "MATRICULA_EXTERNA.mteCandidato = 0"
                                        sFiltro = sFiltro & " AND "
                                        sFiltro = sFiltro & "PESSOA_FUNC.pfuDtInicioContrato BETWEEN "
                                        sFiltro = sFiltro & oLib.CR_FormatData(sDtIni, HSIS.BDClasse)
                                        sFiltro = sFiltro & " AND "
                                        sFiltro = sFiltro & oLib.CR_FormatData(sDtFinal, HSIS.BDClasse)
                                        sFiltro = sFiltro & " AND "
                                        sFiltro = sFiltro & "("
                                        sFiltro = sFiltro & "MATRICULA_EXTERNA.mteCodEmpresa = '" & sCodEmpr & "'"
                                        sFiltro = sFiltro & " AND "
                                        sFiltro = sFiltro & "MATRICULA_EXTERNA.mteNroFilial = " & sCodFilial
                                        sFiltro = sFiltro & ")"
                                        sFiltro = sFiltro & " AND "
                                        sFiltro = sFiltro & "PESSOA_CANDIDATO.pcaFonteRecrutamento = '" & sLotacao & "'"
                                        sFiltro = sFiltro & sTpPss

                                        With clsMatrExt
                                            ' Runs the query and positions on the first record.
                                            ' The loop continues while Retorno is 0 and moves on
                                            ' with LeProximo. lRegCols is read after this call to
                                            ' decide on the placeholder row.
                                            .MontaSet_11647(sFiltro, lRegCols)
                                            Do While .Retorno = 0

                                                ' Each person found becomes one saved row. Their
                                                ' code is used for CodPessoa, the job lookup and the
                                                ' person-type lookup.
                                                lReg = clsMatrExt.CodPessoa

                                                oParam.NroEstacao = HSIS.NroEstacao
                                                oParam.CodEmpresa = sCodEmpr
                                                oParam.CodRelatorio = "GFFNTREC"
                                                oParam.NroFilial = sCodFilial
                                                ' Left(s & Space(17), 17) always gives exactly 17
                                                ' characters. "AB" becomes "AB" followed by 15
                                                ' spaces, and longer codes are cut at 17.
                                                oParam.CodLotacao = Microsoft.VisualBasic.Left(sLotacao & Space(17), 17)
                                                oParam.CodGPS = 0
                                                ' CodArea holds the person's job code from
                                                ' fBuscaCargo (column 0), padded to 17 characters
                                                ' the same way. It becomes 17 spaces when no job is
                                                ' found.
                                                oParam.CodArea = Microsoft.VisualBasic.Left(fBuscaCargo(lReg, 0) & Space(17), 17)
                                                oParam.CodPessoa = lReg
                                                ' Competencia is the year followed by a two-digit
                                                ' month, so month 3 ends in "03" and the values sort
                                                ' in time order.
                                                oParam.Competencia = nAno & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0)
                                                ' TipoAfastamento holds the person type.
                                                ' fMontaFiltroRelat case 4 filters on this column.
                                                oParam.TipoAfastamento = oModObj.CR_fGetTipoPessoa(lReg)
                                                ' Every real row carries Valor 1. The placeholder
                                                ' row below carries 0.
                                                oParam.Valor = 1
                                                oParam.TipoRelatorio = 0
                                                oParam.TipoQuebraRelatorio = 0
                                                oParam.TipoQuebraLotacao = 0
                                                oParam.DenominacaoAfastamento = oModObj.CR_fGetDescrCarac("FONTEREC", sLotacao)
                                                oParam.Salva(1, False)

                                                .LeProximo()
                                            Loop

                                            ' Placeholder values: CodPessoa 0, Valor 0,
                                            ' TipoAfastamento "00", CodArea "1", for the same
                                            ' month, branch and source.
                                            If lRegCols = 0 Then
                                                'Adiciona um registro ( totais ) para exibir todas as colunas do relatório
                                                oParam.NroEstacao = HSIS.NroEstacao
                                                oParam.CodEmpresa = sCodEmpr
                                                oParam.CodRelatorio = "GFFNTREC"
                                                oParam.NroFilial = sCodFilial
                                                oParam.CodLotacao = sLotacao
                                                oParam.CodGPS = 0
                                                oParam.CodArea = "1"
                                                oParam.CodPessoa = 0
                                                oParam.Competencia = nAno & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0)
                                                oParam.TipoAfastamento = "00"
                                                oParam.Valor = 0
                                                oParam.TipoRelatorio = 0
                                                oParam.TipoQuebraRelatorio = 0
                                                oParam.TipoQuebraLotacao = 0
                                                oParam.DenominacaoAfastamento = oModObj.CR_fGetDescrCarac("FONTEREC", sLotacao)
                                                oParam.Salva(1, False)
                                            End If
                                        End With
                                    End If
                                Next K
                            Else
                                ' No source is checked, so every source in list 1 is visited, and
                                ' each gets its own query and possibly a placeholder row.
                                For K = 0 To lstDados(1).ListCount - 1
                                    sCodEmpr = Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), 1, InStr(1, lstDados(3).get_List(I), "-") - 1))
                                    sCodFilial = Val(Microsoft.VisualBasic.Left(Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), InStr(1, lstDados(3).get_List(I), "-") + 1, VBLibrary.VB6Methods.Len6(lstDados(3).get_List(I)))), 4))
                                    sLotacao = Trim(Microsoft.VisualBasic.Mid(lstDados(1).get_List(K), 1, InStr(1, lstDados(1).get_List(K), "-") - 1))

                                    If J = 0 Or J = nTotMeses Then
                                        If J = 0 Then
                                            sDtIni = mskDataInicial.FormattedText
                                            If nTotMeses = 0 Then
                                                sDtFinal = mskDataFinal.FormattedText
                                            Else
                                                sDtFinal = VBLibrary.VB6Methods.Format6(VBLibrary.VB6Methods.Format6(oLib.CR_fUltimoDiaMes(nMes, nAno), "0#", 0, 0) & "/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                            End If
                                        Else
                                            sDtIni = "01/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno
                                            sDtFinal = mskDataFinal.FormattedText
                                        End If
                                    Else
                                        sDtIni = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                        sDtFinal = VBLibrary.VB6Methods.Format6(oLib.CR_fUltimoDiaMes(nMes, nAno) & "/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                    End If

                                    sFiltro = " WHERE "
                                    sFiltro = sFiltro & "MATRICULA_EXTERNA.mteCandidato = 0"
                                    sFiltro = sFiltro & " AND "
                                    sFiltro = sFiltro & "PESSOA_FUNC.pfuDtInicioContrato BETWEEN "
                                    sFiltro = sFiltro & oLib.CR_FormatData(sDtIni, HSIS.BDClasse)
                                    sFiltro = sFiltro & " AND "
                                    sFiltro = sFiltro & oLib.CR_FormatData(sDtFinal, HSIS.BDClasse)
                                    sFiltro = sFiltro & " AND "
                                    sFiltro = sFiltro & "("
                                    sFiltro = sFiltro & "MATRICULA_EXTERNA.mteCodEmpresa = '" & sCodEmpr & "'"
                                    sFiltro = sFiltro & " AND "
                                    sFiltro = sFiltro & "MATRICULA_EXTERNA.mteNroFilial = " & sCodFilial
                                    sFiltro = sFiltro & ")"
                                    sFiltro = sFiltro & " AND "
                                    sFiltro = sFiltro & "PESSOA_CANDIDATO.pcaFonteRecrutamento = '" & sLotacao & "'"
                                    sFiltro = sFiltro & sTpPss

                                    ' The query and row-saving statements here are repeated in all
                                    ' four branch/source combinations of this loop. A change to
                                    ' the filter or to the saved fields must be made in each copy.
                                    With clsMatrExt
                                        .MontaSet_11647(sFiltro, lRegCols)
                                        Do While .Retorno = 0

                                            lReg = clsMatrExt.CodPessoa

                                            oParam.NroEstacao = HSIS.NroEstacao
                                            oParam.CodEmpresa = sCodEmpr
                                            oParam.CodRelatorio = "GFFNTREC"
                                            oParam.NroFilial = sCodFilial
                                            oParam.CodLotacao = Microsoft.VisualBasic.Left(sLotacao & Space(17), 17)
                                            oParam.CodGPS = 0
                                            oParam.CodArea = Microsoft.VisualBasic.Left(fBuscaCargo(lReg, 0) & Space(17), 17)
                                            oParam.CodPessoa = lReg
                                            oParam.Competencia = nAno & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0)
                                            oParam.TipoAfastamento = oModObj.CR_fGetTipoPessoa(lReg)
                                            oParam.Valor = 1
                                            oParam.TipoRelatorio = 0
                                            oParam.TipoQuebraRelatorio = 0
                                            oParam.TipoQuebraLotacao = 0
                                            oParam.DenominacaoAfastamento = oModObj.CR_fGetDescrCarac("FONTEREC", sLotacao)
                                            oParam.Salva(1, False)

                                            .LeProximo()
                                        Loop

                                        If lRegCols = 0 Then
                                            'Adiciona um registro ( totais ) para exibir todas as colunas do relatório
                                            oParam.NroEstacao = HSIS.NroEstacao
                                            oParam.CodEmpresa = sCodEmpr
                                            oParam.CodRelatorio = "GFFNTREC"
                                            oParam.NroFilial = sCodFilial
                                            oParam.CodLotacao = sLotacao
                                            oParam.CodGPS = 0
                                            oParam.CodArea = "1"
                                            oParam.CodPessoa = 0
                                            oParam.Competencia = nAno & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0)
                                            oParam.TipoAfastamento = "00"
                                            oParam.Valor = 0
                                            oParam.TipoRelatorio = 0
                                            oParam.TipoQuebraRelatorio = 0
                                            oParam.TipoQuebraLotacao = 0
                                            oParam.DenominacaoAfastamento = oModObj.CR_fGetDescrCarac("FONTEREC", sLotacao)
                                            oParam.Salva(1, False)
                                        End If
                                    End With

                                Next K
                            End If
                        End If
                    Next I

                Else
                    '-------------------------------- FONTE DE RECRUTAMENTO
                    For I = 0 To lstDados(3).ListCount - 1
                        If lstDados(1).SelCount > 0 Then
                            For K = 0 To lstDados(1).ListCount - 1
                                If lstDados(1).get_Selected(K) Then

                                    sCodEmpr = Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), 1, InStr(1, lstDados(3).get_List(I), "-") - 1))
                                    sCodFilial = Val(Microsoft.VisualBasic.Left(Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), InStr(1, lstDados(3).get_List(I), "-") + 1, VBLibrary.VB6Methods.Len6(lstDados(3).get_List(I)))), 4))
                                    sLotacao = Trim(Microsoft.VisualBasic.Mid(lstDados(1).get_List(K), 1, InStr(1, lstDados(1).get_List(K), "-") - 1))

                                    If J = 0 Or J = nTotMeses Then
                                        If J = 0 Then
                                            sDtIni = mskDataInicial.FormattedText
                                            If nTotMeses = 0 Then
                                                sDtFinal = mskDataFinal.FormattedText
                                            Else
                                                sDtFinal = VBLibrary.VB6Methods.Format6(VBLibrary.VB6Methods.Format6(oLib.CR_fUltimoDiaMes(nMes, nAno), "0#", 0, 0) & "/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                            End If
                                        Else
                                            sDtIni = "01/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno
                                            sDtFinal = mskDataFinal.FormattedText
                                        End If
                                    Else
                                        sDtIni = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                        sDtFinal = VBLibrary.VB6Methods.Format6(oLib.CR_fUltimoDiaMes(nMes, nAno) & "/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                    End If

                                    sFiltro = " WHERE "
                                    sFiltro = sFiltro & "MATRICULA_EXTERNA.mteCandidato = 0"
                                    sFiltro = sFiltro & " AND "
                                    sFiltro = sFiltro & "PESSOA_FUNC.pfuDtInicioContrato BETWEEN "
                                    sFiltro = sFiltro & oLib.CR_FormatData(sDtIni, HSIS.BDClasse)
                                    sFiltro = sFiltro & " AND "
                                    sFiltro = sFiltro & oLib.CR_FormatData(sDtFinal, HSIS.BDClasse)
                                    sFiltro = sFiltro & " AND "
                                    sFiltro = sFiltro & "("
                                    sFiltro = sFiltro & "MATRICULA_EXTERNA.mteCodEmpresa = '" & sCodEmpr & "'"
                                    sFiltro = sFiltro & " AND "
                                    sFiltro = sFiltro & "MATRICULA_EXTERNA.mteNroFilial = " & sCodFilial
                                    sFiltro = sFiltro & ")"
                                    sFiltro = sFiltro & " AND "
                                    sFiltro = sFiltro & "PESSOA_CANDIDATO.pcaFonteRecrutamento = '" & sLotacao & "'"
                                    sFiltro = sFiltro & sTpPss

                                    With clsMatrExt
                                        .MontaSet_11647(sFiltro, lRegCols)
                                        Do While .Retorno = 0

                                            lReg = clsMatrExt.CodPessoa

                                            oParam.NroEstacao = HSIS.NroEstacao
                                            oParam.CodEmpresa = sCodEmpr
                                            oParam.CodRelatorio = "GFFNTREC"
                                            oParam.NroFilial = sCodFilial
                                            oParam.CodLotacao = Microsoft.VisualBasic.Left(sLotacao & Space(17), 17)
                                            oParam.CodGPS = 0
                                            oParam.CodArea = Microsoft.VisualBasic.Left(fBuscaCargo(lReg, 0) & Space(17), 17)
                                            oParam.CodPessoa = lReg
                                            oParam.Competencia = nAno & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0)
                                            oParam.TipoAfastamento = oModObj.CR_fGetTipoPessoa(lReg)
                                            oParam.Valor = 1
                                            oParam.TipoRelatorio = 0
                                            oParam.TipoQuebraRelatorio = 0
                                            oParam.TipoQuebraLotacao = 0
                                            oParam.DenominacaoAfastamento = oModObj.CR_fGetDescrCarac("FONTEREC", sLotacao)
                                            oParam.Salva(1, False)

                                            .LeProximo()
                                        Loop

                                        If lRegCols = 0 Then
                                            'Adiciona um registro ( totais ) para exibir todas as colunas do relatório
                                            oParam.NroEstacao = HSIS.NroEstacao
                                            oParam.CodEmpresa = sCodEmpr
                                            oParam.CodRelatorio = "GFFNTREC"
                                            oParam.NroFilial = sCodFilial
                                            oParam.CodLotacao = sLotacao
                                            oParam.CodGPS = 0
                                            oParam.CodArea = "1"
                                            oParam.CodPessoa = 0
                                            oParam.Competencia = nAno & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0)
                                            oParam.TipoAfastamento = "00"
                                            oParam.Valor = 0
                                            oParam.TipoRelatorio = 0
                                            oParam.TipoQuebraRelatorio = 0
                                            oParam.TipoQuebraLotacao = 0
                                            oParam.DenominacaoAfastamento = oModObj.CR_fGetDescrCarac("FONTEREC", sLotacao)
                                            oParam.Salva(1, False)
                                        End If
                                    End With
                                End If
                            Next K
                        Else
                            ' Neither branches nor sources are narrowed here, so the number of
                            ' queries per month is branches × sources. Three branches and four
                            ' sources give 12 queries for each month.
                            For K = 0 To lstDados(1).ListCount - 1
                                sCodEmpr = Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), 1, InStr(1, lstDados(3).get_List(I), "-") - 1))
                                sCodFilial = Val(Microsoft.VisualBasic.Left(Trim(Microsoft.VisualBasic.Mid(lstDados(3).get_List(I), InStr(1, lstDados(3).get_List(I), "-") + 1, VBLibrary.VB6Methods.Len6(lstDados(3).get_List(I)))), 4))
                                sLotacao = Trim(Microsoft.VisualBasic.Mid(lstDados(1).get_List(K), 1, InStr(1, lstDados(1).get_List(K), "-") - 1))

                                If J = 0 Or J = nTotMeses Then
                                    If J = 0 Then
                                        sDtIni = mskDataInicial.FormattedText
                                        If nTotMeses = 0 Then
                                            sDtFinal = mskDataFinal.FormattedText
                                        Else
                                            sDtFinal = VBLibrary.VB6Methods.Format6(VBLibrary.VB6Methods.Format6(oLib.CR_fUltimoDiaMes(nMes, nAno), "0#", 0, 0) & "/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                        End If
                                    Else
                                        sDtIni = "01/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno
                                        sDtFinal = mskDataFinal.FormattedText
                                    End If
                                Else
                                    sDtIni = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                    sDtFinal = VBLibrary.VB6Methods.Format6(oLib.CR_fUltimoDiaMes(nMes, nAno) & "/" & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0) & "/" & nAno, "dd/mm/yyyy", 0, 0)
                                End If

                                sFiltro = " WHERE "
                                sFiltro = sFiltro & "MATRICULA_EXTERNA.mteCandidato = 0"
                                sFiltro = sFiltro & " AND "
                                sFiltro = sFiltro & "PESSOA_FUNC.pfuDtInicioContrato BETWEEN "
                                sFiltro = sFiltro & oLib.CR_FormatData(sDtIni, HSIS.BDClasse)
                                sFiltro = sFiltro & " AND "
                                sFiltro = sFiltro & oLib.CR_FormatData(sDtFinal, HSIS.BDClasse)
                                sFiltro = sFiltro & " AND "
                                sFiltro = sFiltro & "("
                                sFiltro = sFiltro & "MATRICULA_EXTERNA.mteCodEmpresa = '" & sCodEmpr & "'"
                                sFiltro = sFiltro & " AND "
                                sFiltro = sFiltro & "MATRICULA_EXTERNA.mteNroFilial = " & sCodFilial
                                sFiltro = sFiltro & ")"
                                sFiltro = sFiltro & " AND "
                                sFiltro = sFiltro & "PESSOA_CANDIDATO.pcaFonteRecrutamento = '" & sLotacao & "'"
                                sFiltro = sFiltro & sTpPss

                                With clsMatrExt
                                    .MontaSet_11647(sFiltro, lRegCols)
                                    Do While .Retorno = 0

                                        lReg = clsMatrExt.CodPessoa

                                        oParam.NroEstacao = HSIS.NroEstacao
                                        oParam.CodEmpresa = sCodEmpr
                                        oParam.CodRelatorio = "GFFNTREC"
                                        oParam.NroFilial = sCodFilial
                                        oParam.CodLotacao = Microsoft.VisualBasic.Left(sLotacao & Space(17), 17)
                                        oParam.CodGPS = 0
                                        oParam.CodArea = Microsoft.VisualBasic.Left(fBuscaCargo(lReg, 0) & Space(17), 17)
                                        oParam.CodPessoa = lReg
                                        oParam.Competencia = nAno & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0)
                                        oParam.TipoAfastamento = oModObj.CR_fGetTipoPessoa(lReg)
                                        oParam.Valor = 1
                                        oParam.TipoRelatorio = 0
                                        oParam.TipoQuebraRelatorio = 0
                                        oParam.TipoQuebraLotacao = 0
                                        oParam.DenominacaoAfastamento = oModObj.CR_fGetDescrCarac("FONTEREC", sLotacao)
                                        oParam.Salva(1, False)

                                        .LeProximo()
                                    Loop

                                    If lRegCols = 0 Then
                                        'Adiciona um registro ( totais ) para exibir todas as colunas do relatório
                                        oParam.NroEstacao = HSIS.NroEstacao
                                        oParam.CodEmpresa = sCodEmpr
                                        oParam.CodRelatorio = "GFFNTREC"
                                        oParam.NroFilial = sCodFilial
                                        oParam.CodLotacao = sLotacao
                                        oParam.CodGPS = 0
                                        oParam.CodArea = "1"
                                        oParam.CodPessoa = 0
                                        oParam.Competencia = nAno & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0)
                                        oParam.TipoAfastamento = "00"
                                        oParam.Valor = 0
                                        oParam.TipoRelatorio = 0
                                        oParam.TipoQuebraRelatorio = 0
                                        oParam.TipoQuebraLotacao = 0
                                        oParam.DenominacaoAfastamento = oModObj.CR_fGetDescrCarac("FONTEREC", sLotacao)
                                        oParam.Salva(1, False)
                                    End If
                                End With
                            Next K
                        End If
                    Next I
                End If
            Next J

        Else
            '-------------------------------- TOTAL

            sFiltro = " WHERE "
            ' Whole-period path. The same base conditions as model 2 apply, but over the full date
            ' range at once, and the list conditions come from fMontaFiltro.
            sFiltro = sFiltro & "MATRICULA_EXTERNA.mteCandidato = 0"
            sFiltro = sFiltro & " AND "
            sFiltro = sFiltro & "PESSOA_FUNC.pfuDtInicioContrato BETWEEN "
            sFiltro = sFiltro & oLib.CR_FormatData(mskDataInicial.FormattedText, HSIS.BDClasse)
            sFiltro = sFiltro & " AND "
            sFiltro = sFiltro & oLib.CR_FormatData(mskDataFinal.FormattedText, HSIS.BDClasse)
            ' Each fragment is empty or starts with " AND ", so appending all four in order always
            ' gives valid conjunctions after the first condition.
            sFiltro = sFiltro & fMontaFiltro(1)
            sFiltro = sFiltro & fMontaFiltro(2)
            sFiltro = sFiltro & fMontaFiltro(3)
            sFiltro = sFiltro & fMontaFiltro(4)

            With clsMatrExt
                ' Unlike the model 2 path, a literal 0 is passed and no placeholder rows are
                ' added.
                .MontaSet_11647(sFiltro, 0)
                Do While .Retorno = 0

                    '------------------------------------------ FUNCIONARIO
                    sCodEmpr = clsMatrExt.CodEmpresa
                    ' Company and branch come from the registration record itself, not from the
                    ' lists, because one query covers many branches.
                    sCodFilial = clsMatrExt.NroFilial
                    lReg = clsMatrExt.CodPessoa

                    ' The person's source is not in the registration query's fields here. It is
                    ' fetched from the candidate object after positioning it on this person.
                    clsCand.CodPessoa = lReg
                    clsCand.TotalSet = False
                    clsCand.MontaSet(0)
                    ' sLotacao is the person's own recruitment source, so rows are grouped by the
                    ' source recorded for each person.
                    sLotacao = clsCand.FonteRecrutamento

                    oParam.NroEstacao = HSIS.NroEstacao
                    oParam.CodEmpresa = sCodEmpr
                    oParam.CodRelatorio = "GFFNTREC"
                    oParam.NroFilial = sCodFilial
                    oParam.CodLotacao = Microsoft.VisualBasic.Left(sLotacao & Space(17), 17)
                    oParam.CodGPS = 0
                    oParam.CodArea = Microsoft.VisualBasic.Left(fBuscaCargo(lReg, 0) & Space(17), 17)
                    oParam.CodPessoa = lReg
                    oParam.Competencia = nAno & VBLibrary.VB6Methods.Format6(nMes, "0#", 0, 0)
                    oParam.TipoAfastamento = oModObj.CR_fGetTipoPessoa(lReg)
                    oParam.Valor = 1
                    oParam.TipoRelatorio = 0
                    oParam.TipoQuebraRelatorio = 0
                    oParam.TipoQuebraLotacao = 0
                    oParam.DenominacaoAfastamento = oModObj.CR_fGetDescrCarac("FONTEREC", sLotacao)
                    oParam.Salva(1, False)

                    .LeProximo()
                Loop
            End With
        End If


        ' The status text is cleared before the report opens. Sai clears it again for the error
        ' path.
        stBar_Panel1.Text = ""

        CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' Logs the report on to the data source with the connection settings in CR_oRegConexao, so
        ' it can read the rows just saved.
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' The report sees only this station's rows for GFFNTREC, further narrowed by company and
        ' branch in report syntax.
        sSelectFormula = "{RGL_GRAF_AFASTAMENTO.NroEstacao} = " & HSIS.NroEstacao
        sSelectFormula = sSelectFormula & " AND "
        sSelectFormula = sSelectFormula & "{RGL_GRAF_AFASTAMENTO.CodRelatorio}=" & "'GFFNTREC'"
        sSelectFormula = sSelectFormula & fMontaFiltroRelat(2)
        sSelectFormula = sSelectFormula & fMontaFiltroRelat(3)
        ' The person-type condition is added to the report formula only for models other than 2.
        ' For model 2 it is applied only in the per-month queries through sTpPss.
        If nRel <> 2 Then
            sSelectFormula = sSelectFormula & fMontaFiltroRelat(4)
        End If

        With Report1

            .SelectionFormula = sSelectFormula

            ' The third argument of SetFormula is a slot index from 0 to 6. Each named formula
            ' keeps its own fixed slot.
            .SetFormula("OptRel = " & nRel, 0)
            .SetFormula("OptTipoQbr = " & nTipQbr, 1)
            .SetFormula("OptOrdem = " & 0, 2)

            ' The title follows the model index. An index outside 0–3 leaves the title formula
            ' unset.
            Select Case (nRel)
                Case 0
                    .SetFormula("Titulo = " & "'" & "Fontes de Recrutamento - Modelo - Sintético" & "'", 3)
                Case 1
                    .SetFormula("Titulo = " & "'" & "Fontes de Recrutamento - Modelo - Analítico" & "'", 3)
                Case 2
                    .SetFormula("Titulo = " & "'" & "Fontes de Recrutamento - Modelo - Gráfico por Competência" & "'", 3)
                Case 3
                    .SetFormula("Titulo = " & "'" & "Fontes de Recrutamento - Modelo - Gráfico Acumulado" & "'", 3)
            End Select

            ' The subtitle shows the two dates exactly as typed in the masked fields.
            .SetFormula("TituloSub = " & "'" & "Período: " & mskDataInicial.FormattedText & " a " & mskDataFinal.FormattedText & "'", 4)

            ' Only when the first break type is checked are the company name and code formulas
            ' set. Form_Load disables this option under restriction.
            If optTipQbr(0).Value Then
                .SetFormula("NomEmpr = " & "'" & "Todas as Empresas" & "'", 5)
                .SetFormula("CodEmpresa = " & "'" & HSIS.CodEmpresa & "'", 6)
            End If

            ' The report file name is resolved through CR_f76MontaNomeExterno from the base name
            ' resgfr_o.rpt.
            .ReportFileName = CR_f76MontaNomeExterno("resgfr_o.rpt", True, 0)

            ' Action(1) runs the report. On failure the manager's own error code and message are
            ' shown, and the routine still finishes through Sai.
            If .Action(1) = False Then
                I = oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
            End If

        End With

' Shared exit for success and failure. It releases the data objects, clears the status text and
' restores the cursor set before the row building.
Sai:
        clsMatrExt = Nothing
        clsCand = Nothing
        oParam = Nothing

        stBar_Panel1.Text = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:
        ' Any error not handled earlier is shown with its number and description, then control
        ' goes to Sai. Rows already saved are kept.
        I = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Sub: sImprime", 0)
        Resume Sai
    End Sub

    ''' <summary>
    ''' Sets every item of a checked list to pSel, then makes the first item current. Called by the
    ''' select-all and clear-all buttons.
    ''' </summary>
    Sub sMarcaDesmarcaTodos(ByRef pList As VBLibrary.VB6CheckedListBox, ByRef pSel As Boolean)
		Dim I As Short

        ' The list is hidden while the items change and shown again after the loop.
        pList.Visible = False
		For I = 0 To pList.ListCount - 1
			pList.set_Selected(I, pSel)
		Next I
        pList.Visible = True
        ' ListIndex is set only when the list has items, because index 0 does not exist in an
        ' empty list.
        If pList.ListCount > 0 Then pList.ListIndex = 0
    End Sub

End Class
