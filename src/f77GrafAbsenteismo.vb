''' <summary>
''' Builds an absenteeism chart from payroll headers (FICHAFINANC_HEADER) and their detail lines
''' over a range of at most 12 monthly competences. The user picks payroll types, a rubric group
''' with two subgroups, and a branch, lotação or GPS filter; the picklist PL1 returns these codes
''' through PL1_Change into form fields that sImprime reads later. sImprime reads the headers sorted
''' by the chosen break keys and adds the detail values of the two subgroups into vtQbr. It writes
''' one oGrfFin row whenever a key changes, then points the report manager Report1 at those rows.
''' Form_Load sets the connection and the default period, and increments a shared counter that
''' Form_Unload decrements.
''' </summary>
Friend Class f77GrafAbsenteismo
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Header recordset. It first holds the count query, then the header rows sorted for the break
    ''' logic; it is closed in the L2 cleanup.
    ''' </summary>
    Dim dsethd As ADODB.Recordset
    ''' <summary>
    ''' Detail recordset. Label_ProcessaRegFichaFin closes and reopens it for every header row.
    ''' </summary>
    Dim dsetdt As ADODB.Recordset
    ''' <summary>
    ''' Receives the chart rows through SalvaDireto. Its station, company and report code "GRFABS"
    ''' are the same three keys the report's selection formula filters on.
    ''' </summary>
    Dim oGrfFin As New o76GrafFinanceiro

    ''' <summary>
    ''' Sequence chosen in the lotação-structure picklist (index 1). sImprime passes it to
    ''' CR_f76LotacaoNroPosicoes to get how many leading characters of a lotação code form the
    ''' grouping key.
    ''' </summary>
    Dim nroPrm As Short
    ''' <summary>
    ''' Used from index 1 up. nCont is incremented before each store, so slot 0 is never written.
    ''' </summary>
    Dim vtTpFol() As String
    Dim vtSubGrupo() As Short
    Dim vtDenSubGrupo() As String

    ''' <summary>
    ''' Break keys of the header row being read. A key that the chosen summary level does not use
    ''' stays 0 or the 17-X placeholder, so it always equals its counterpart among the Ant fields.
    ''' </summary>
    Dim iNroFilialAtu As Short
    Dim iCodGpsAtu As Short
    Dim sCodLotacaoAtu As String = ""
    Dim lCompetAtu As Integer

    ''' <summary>
    ''' Break keys of the group still open. The break handlers write these, not the current row's
    ''' keys, so each saved row carries the keys of the group it closes.
    ''' </summary>
    Dim iNroFilialAnt As Short
    Dim iCodGpsAnt As Short
    Dim sCodLotacaoAnt As String = ""
    Dim lCodPessoaAnt As Integer
    Dim lCompetAnt As Integer

    ''' <summary>
    ''' Elements 1 and 2 add up the subgroup 1 and subgroup 2 values of one person and competence;
    ''' element 0 is unused. Label_VerifQuebraCompet resets both after writing them.
    ''' </summary>
    Dim vtQbr(2) As TD_Subgrupos

    ''' <summary>
    ''' Lotação code and GPS code returned by picklists 0 and 4. opCriQbr_Click clears both when the
    ''' break criterion changes.
    ''' </summary>
    Dim sLotac As String = ""
    Dim iGps As Short

    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' All three are Short. They come from picklists 5, 6 and 7, or for the group from the module
    ''' option read in Form_Load.
    ''' </summary>
    Dim vrCodGrupo, vrCodSubgrupo1, vrCodSubgrupo2 As Short

    ''' <summary>
    ''' An element's position in these arrays follows the order listed in InitializeComponents, not
    ''' the control's name suffix: cmdPLst(0) is cmdPLst_005, opRes(0) is opRes_002 and opEstrLot(0)
    ''' is opEstrLot_001.
    ''' </summary>
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opGeracao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opCriQbr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opRes As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opEstrLot As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' InitializeComponents runs after the base constructor, so the control arrays exist before
        ' any event handler reads them.
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_005, cmdPLst_006, cmdPLst_007, cmdPLst_004, cmdPLst_000, cmdPLst_001})
        opGeracao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGeracao_000, opGeracao_001})
        opCriQbr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCriQbr_000, opCriQbr_001})
        opRes = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRes_002, opRes_001, opRes_000})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_001, optOpc_000})
        opEstrLot = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEstrLot_001, opEstrLot_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Unchecks every payroll type; cmdSelTodos_Click does the reverse.
    ''' </summary>
    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        For I_Index As Short = 0 To Me.lstTpFol.ListCount - 1
            Me.lstTpFol.Selected(I_Index) = False
        Next
    End Sub

    '----------------------------------------------------------------------------
    Private Sub sImprime()
        ' pilha de desvios para substituir comandos GoSub
        Dim dvStack As New Stack(Of Integer)
        '-----------------------------------------
        On Error GoTo L1
        '-----------------------------------------
        Dim Rc As Short
        ' Number of leading characters of fihCodLotacao that identify a lotação group. 17 is used
        ' when the whole code is the key, matching the 17-character placeholder used for unused
        ' keys.
        Dim nroPosLot As Short

        Dim sTipoFolha As String

        Dim sSelect As String
        Dim sFrom As String
        Dim sWhere As String

        ' Progress percentage per header row: 100 / Total. For example, 400 rows gives 0.25 per
        ' row.
        Dim iAuxVr As Object
        Dim iCtd As Integer
        Dim nCont As Short

        Dim I_Index As Short
        Dim aux_str As String

        ' Competences held as yyyymm integers, built from the year and month of the dd/mm/yyyy
        ' texts. The day is ignored, so two dates in the same month give the same competence.
        Dim lDataIni As Integer
        Dim lDataFin As Integer
        Dim lDataAux As Integer
        Dim iMesAux, iAnoAux As Short
        Dim nroMeses As Short


        '----------------------------
        ' carregando array de folhas
        '----------------------------
        sTipoFolha = ""
        ' Collects the checked payroll types. Characters 1-2 and 4-5 of each item are joined,
        ' skipping the third, so an item text starting "AB-CD" yields "ABCD". That value is
        ' compared with fihTipoFolhaSecund.
        For I_Index = 0 To Me.lstTpFol.ListCount - 1
            If Me.lstTpFol.Selected(I_Index) = True Then
                sTipoFolha = Me.lstTpFol.List(I_Index)
                sTipoFolha = Strings.Left(sTipoFolha, 2) & Mid(sTipoFolha, 4, 2)
                nCont = nCont + 1
                ' The array grows by one per checked item and keeps the earlier entries.
                ReDim Preserve vtTpFol(nCont)
                vtTpFol(nCont) = sTipoFolha
            End If
        Next

        ' This check is needed because with nothing checked the filter loop adds no opening
        ' parenthesis, while the closing one is still appended, which would make the SQL invalid.
        If nCont = 0 Then
            CR77Lib.oErr.CR_Msg(267, 16, "Crítica")
            Exit Sub
        End If

        '-----------------------------------------
        ' Foi definido a rotina 24 para as denominações do grupo, subgrupo e metas
        '-----------------------------------------
        If Trim(Me.txDenomGrupo.Text) = "" Then
            ' Each of the three naming checks sends focus to the picklist button at that array
            ' position and stops before any database work.
            CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
            Me.cmdPLst(5).SetFocus()
            Exit Sub
        End If
        If Trim(Me.txDenomSubgrupo1.Text) = "" Then
            CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
            Me.cmdPLst(6).SetFocus()
            Exit Sub
        End If
        If Trim(Me.txDenomSubgrupo2.Text) = "" Then
            CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
            Me.cmdPLst(7).SetFocus()
            Exit Sub
        End If


        '-----------------------------------------
        ' verificando período
        '-----------------------------------------
        If Not VBLibrary.VB6Methods.IsDate6(Me.txeDataInicial.FormattedText) Then
            ' Both dates must be valid here, because the yyyymm values below are cut from fixed
            ' character positions of the same formatted text.
            CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
            Me.txeDataInicial.SetFocus()
            Exit Sub
        End If
        If Not VBLibrary.VB6Methods.IsDate6(Me.txeDataFinal.FormattedText) Then
            CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
            Me.txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' verifica meta esperada
        CR77Lib.oFAD.CR_fGetParamGEF(1, CR77LibLogin.HSIS.CodEmpresa, 0, 59, aux_str)

        ' Mid(7,4) is the year and Mid(4,2) the month, so the result is year*100+month and integer
        ' comparison orders competences correctly.
        lDataIni = Val(Mid(Me.txeDataInicial.FormattedText, 7, 4) & Mid(Me.txeDataInicial.FormattedText, 4, 2))
        lDataFin = Val(Mid(Me.txeDataFinal.FormattedText, 7, 4) & Mid(Me.txeDataFinal.FormattedText, 4, 2))
        '
        If lDataIni > lDataFin Then
            CR77Lib.oErr.CR_Msg(283, 16, "Crítica")
            Me.txeDataFinal.SetFocus()
            Exit Sub
        End If
        '
        ' verificando o intervalo de seleção de competencias
        nroMeses = 0
        ' Counts the months from lDataIni through lDataFin inclusive. From month 11 of one year to
        ' month 02 of the next, the steps are 11, 12, 01 and 02, leaving nroMeses = 4 when the
        ' next value (03) passes lDataFin.
        lDataAux = lDataIni
        Do
            nroMeses = nroMeses + 1
            ' The integer is converted to text, so Left gives the four year digits and Right the
            ' two month digits.
            iAnoAux = Val(Strings.Left(lDataAux, 4))
            iMesAux = Val(Strings.Right(lDataAux, 2))
            iMesAux = iMesAux + 1
            ' Month 12 rolls over to month 01 of the next year.
            If iMesAux = 13 Then
                iAnoAux = iAnoAux + 1
                iMesAux = 1
            End If
            ' "000#" and "0#" pad the year to 4 digits and the month to 2, so the joined text
            ' again reads as a yyyymm integer. Without the padding, month 3 would become a 5-digit
            ' value that compares wrongly.
            lDataAux = VBLibrary.VB6Methods.Format6(iAnoAux, "000#", 0, 0) & VBLibrary.VB6Methods.Format6(iMesAux, "0#", 0, 0)
            ' The test comes after the increment, so the last month counted is lDataFin itself.
            If lDataAux > lDataFin Then
                Exit Do
            End If
        Loop
        ' Valida intervalo de seleção de competências
        If nroMeses > 12 Then
            VBLibrary.VB6Methods.MsgBox6("O intervalo de seleção de competências abrange um período superior a 12 competências!", Microsoft.VisualBasic.MsgBoxStyle.Information + Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Crítica")
            Exit Sub
        End If

        '-----------------------------------------
        ' validando digitos da lotacao
        '-----------------------------------------
        If Me.opEstrLot(1).Value = True Then
            If Me.opRes(2).Value = True And Me.opCriQbr(0).Value = True Then
                If Me.txSubDvLot.Text = "" Then
                    ' Informe nro dígitos da Lotação
                    CR77Lib.oErr.CR_Msg(449, 16, "Crítica")
                    Me.cmdPLst(1).SetFocus()
                    Exit Sub
                End If
                nroPosLot = CR77Lib.oModObj.CR_f76LotacaoNroPosicoes(nroPrm)
            Else
                nroPosLot = 17
            End If
        Else
            nroPosLot = 17
        End If

        '-----------------------------------------
        ' verifica se foi informada as lotacoes
        '-----------------------------------------
        If Me.optOpc(2).Value = True And Me.opCriQbr(0).Value = True Then
            If Me.txNomeLotacao.Text = "" Then
                CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                Me.cmdPLst(0).SetFocus()
                Exit Sub
            End If
        End If
        ' verifica se foi informada as gps
        If Me.optOpc(2).Value = True And Me.opCriQbr(1).Value = True Then
            If Me.txCodGRPS.Text = "" Then
                CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                Me.cmdPLst(4).SetFocus()
                Exit Sub
            End If
        End If

        ' The hourglass is reset to the default pointer in the L2 cleanup.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Exclui is called with the same station, company and report keys that later scope every
        ' SalvaDireto row and the report's selection formula.
        oGrfFin.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        oGrfFin.NroEstacao = CR77LibLogin.HSIS.NroEstacao
        oGrfFin.CodRelatorio = "GRFABS"
        oGrfFin.Exclui(False)

        ' The progress window stays up until CR_Termina, which is called both after the loop and
        ' in the L2 cleanup.
        With CR77Lib.oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = False
            .CR_iTituloJanela = "Gráficos de Absenteísmo"
            .CR_iTituloProcesso = "Processando..."
        End With

        sFrom = " FROM"
        sFrom = sFrom & " FICHAFINANC_HEADER"
        '-----------------------------------------
        sWhere = " WHERE fihCodEmpresa = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
        sWhere = sWhere & " AND fihDataCompet >= " & lDataIni
        sWhere = sWhere & " AND fihDataCompet <= " & lDataFin
        sWhere = sWhere & " AND fihDtInicVigencia >= " & CR77Lib.oLib.CR_FormatData(Me.txeDataInicial.FormattedText, CR77LibLogin.HSIS.BDClasse)
        sWhere = sWhere & " AND fihDtFimVigencia <= " & CR77Lib.oLib.CR_FormatData(Me.txeDataFinal.FormattedText, CR77LibLogin.HSIS.BDClasse)
        '
        ' verifica se seleciona tipo de folha
        ' The payroll-type filter is always added, also when every listed type is checked, as a
        ' global user's list holds only the types of the user's profile. The OR chain is wrapped
        ' in parentheses so that it combines as one condition with the ANDs before it.
        For I_Index = 1 To nCont
            If I_Index = 1 Then
                sWhere = sWhere & " AND (fihTipoFolhaSecund = '" & vtTpFol(I_Index) & "'"
            Else
                sWhere = sWhere & " OR fihTipoFolhaSecund = '" & vtTpFol(I_Index) & "'"
            End If
        Next
        sWhere = sWhere & ")"

        '----------------------------
        ' Verifica opções de geração dos gráficos
        '----------------------------
        If Me.optOpc(1).Value = True Then
            ' FILIAL ESPECIFICA
            sWhere = sWhere & " AND fihNroFilial = " & Me.cbFilial.ItemData(Me.cbFilial.ListIndex)
        ElseIf Me.optOpc(2).Value = True Then
            ' FILIAL E LOTACAO ESPECIFICA
            sWhere = sWhere & " AND fihNroFilial = " & Me.cbFilial.ItemData(Me.cbFilial.ListIndex)
            '
            If Me.opCriQbr(0).Value = True Then
                ' EFETUANDO CRITICAS SELECAO LOTACAO
                If Me.opEstrLot(0).Value = True Then
                    ' selecao de lotação específica - inteiro
                    sWhere = sWhere & " AND fihCodLotacao = '" & sLotac & "'"
                Else
                    ' BDClasse selects the substring function name: Mid for 0, Substr for 1 and 3,
                    ' Substring for 2. Any other value adds no lotação filter. With nroPosLot 4
                    ' and sLotac "ABCDEFG", rows whose code starts with "ABCD" match.
                    If CR77LibLogin.HSIS.BDClasse = 0 Then
                        sWhere = sWhere & " AND mid(fihCodLotacao,1," & nroPosLot & ") = '" & Strings.Left(sLotac, nroPosLot) & "'"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
                        sWhere = sWhere & " AND Substr(fihCodLotacao,1," & nroPosLot & ") = '" & Strings.Left(sLotac, nroPosLot) & "'"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 2 Then
                        sWhere = sWhere & " AND Substring(fihCodLotacao,1," & nroPosLot & ") = '" & Strings.Left(sLotac, nroPosLot) & "'"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 3 Then
                        sWhere = sWhere & " AND Substr(fihCodLotacao,1," & nroPosLot & ") = '" & Strings.Left(sLotac, nroPosLot) & "'"
                    End If
                End If
            ElseIf Me.opCriQbr(1).Value = True Then
                ' The GPS code is numeric, so it is added without quotes.
                sWhere = sWhere & " AND fihCodGRPS = " & iGps
            End If
        End If

        '-----------------------------------------
        sSelect = "SELECT Count(fihCodPessoa) as Total"
        sSelect = sSelect & sFrom
        sSelect = sSelect & sWhere

        '-----------------------------------------
        dsethd = CR77LibLogin.HSIS.BDConexao.Execute(sSelect, , 0)

        If dsethd.Fields("Total").Value = 0 Then

            CR77Lib.oErr.CR_Msg(289, 16, "Crítica")
            CR77Lib.oProgresso.CR_Termina()
            GoTo L2
        End If

        '-----------------------------------------
        iAuxVr = 100 / dsethd.Fields("Total").Value

        sSelect = "SELECT * "
        sSelect = sSelect & sFrom
        sSelect = sSelect & sWhere

        '-----------------------------------------
        ' Acerta Order by conforme opção de resumo escolhida
        '-----------------------------------------
        If Me.opRes(0).Value = True Then
            sSelect = sSelect & " ORDER BY fihCodPessoa, fihDataCompet ASC"

        ElseIf Me.opRes(1).Value = True Then
            sSelect = sSelect & " ORDER BY fihNroFilial, fihCodPessoa, fihDataCompet ASC"
        ElseIf Me.opRes(2).Value = True Then
            If Me.opCriQbr(0).Value = True Then ' LOTACAO

                '-----------------------------------------
                ' se selecionou lotação no resumo e a estrutura da lotação é por subdivisão
                ' retira digitos selecionados da lotacao lida
                If Me.opEstrLot(1).Value = True Then
                    ' Sorting on the same prefix expression that Left(…, nroPosLot) produces in
                    ' the loop keeps all codes sharing a prefix adjacent, so they form one group.
                    If CR77LibLogin.HSIS.BDClasse = 0 Then
                        sSelect = sSelect & " ORDER BY fihNroFilial, Mid(fihCodLotacao, 1, " & nroPosLot & "),  fihCodPessoa, fihDataCompet ASC"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
                        sSelect = sSelect & " ORDER BY fihNroFilial, Substr(fihCodLotacao, 1, " & nroPosLot & "),  fihCodPessoa, fihDataCompet ASC"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 2 Then
                        sSelect = sSelect & " ORDER BY fihNroFilial, Substring(fihCodLotacao, 1, " & nroPosLot & "),  fihCodPessoa, fihDataCompet ASC"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 3 Then
                        sSelect = sSelect & " ORDER BY fihNroFilial, Substr(fihCodLotacao, 1, " & nroPosLot & "),  fihCodPessoa, fihDataCompet ASC"
                    End If
                Else
                    sSelect = sSelect & " ORDER BY fihNroFilial, fihCodLotacao, fihCodPessoa, fihDataCompet ASC"
                End If

            Else
                sSelect = sSelect & " ORDER BY fihNroFilial, fihCodGRPS, fihCodPessoa, fihDataCompet ASC"
            End If
        End If
        '
        If Not dsethd Is Nothing AndAlso dsethd.State = ADODB.ObjectStateEnum.adStateOpen Then dsethd.Close()
        dsethd = CR77LibLogin.HSIS.BDConexao.Execute(sSelect, , 0)

        iCtd = 0
        ' inicializa os campos de quebra em branco
        iNroFilialAnt = 0
        iCodGpsAnt = 0
        ' Placeholder for the unused lotação key. Atu gets the same value, so the two always
        ' compare equal when lotação is not a break key.
        sCodLotacaoAnt = "XXXXXXXXXXXXXXXXX"
        '-----------------------------------------
        ' se vai haver quebra por filial
        If Me.opRes(1).Value = True Then
            iNroFilialAnt = dsethd.Fields("fihNroFilial").Value
        ElseIf Me.opRes(2).Value = True Then ' LOTACAO
            iNroFilialAnt = dsethd.Fields("fihNroFilial").Value
            '-----------------------------------------
            ' se vai haver quebra por lotacao
            If Me.opCriQbr(0).Value = True Then
                ' se selecionou lotação no resumo e a estrutura da lotação é por subdivisão
                ' retira digitos selecionados da lotacao lida
                If Me.opEstrLot(1).Value = True Then
                    sCodLotacaoAnt = Strings.Left(dsethd.Fields("fihCodLotacao").Value, nroPosLot)
                Else
                    sCodLotacaoAnt = dsethd.Fields("fihCodLotacao").Value
                End If
            Else
                iCodGpsAnt = dsethd.Fields("fihCodGrps").Value
            End If
        End If

        ' Person and competence are break keys at every summary level.
        lCodPessoaAnt = dsethd.Fields("fihCodPessoa").Value
        lCompetAnt = dsethd.Fields("fihDataCompet").Value
        With oGrfFin
            .NroEstacao = CR77LibLogin.HSIS.NroEstacao
            .CodRelatorio = "GRFABS"
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            ' tipo relatorio
            If Me.opCriQbr(0).Value = True Then
                .TipoRelatorio = 1
            Else
                .TipoRelatorio = 2
            End If
            '
            If Me.opRes(0).Value = True Then
                .TipoQuebraRelatorio = 1
                .TipoQuebraLotacao = 0
            ElseIf Me.opRes(1).Value = True Then
                .TipoQuebraRelatorio = 2
                .TipoQuebraLotacao = 0
            Else
                .TipoQuebraRelatorio = 3
                If Me.opCriQbr(0).Value = True Then
                    If Me.opEstrLot(0).Value = True Then
                        .TipoQuebraLotacao = 1
                    Else
                        .TipoQuebraLotacao = 2
                    End If
                Else
                    .TipoQuebraLotacao = 0
                End If
            End If
        End With

        ' For each header row, the keys are compared from the outermost inward. Same keys and same
        ' competence only add values. A competence or person change writes the competence row,
        ' moves the keys, then adds. A lotação, GPS or branch change also writes the per-month
        ' rows of the closing group before the keys move.
        While Not dsethd.EOF
            '-----------------------------------------
            ' inicializa os campos de quebra em branco
            iNroFilialAtu = 0
            iCodGpsAtu = 0
            sCodLotacaoAtu = "XXXXXXXXXXXXXXXXX"

            ' se vai haver quebra por filial
            If Me.opRes(1).Value = True Then
                iNroFilialAtu = dsethd.Fields("fihNroFilial").Value
            ElseIf Me.opRes(2).Value = True Then
                iNroFilialAtu = dsethd.Fields("fihNroFilial").Value
                ' se vai haver quebra por lotacao
                If Me.opCriQbr(0).Value = True Then
                    '-----------------------------------------
                    ' se selecionou lotação no resumo e a estrutura da lotação é por subdivisão
                    ' retira digitos selecionados da lotacao lida
                    If Me.opEstrLot(1).Value = True Then
                        sCodLotacaoAtu = Strings.Left(dsethd.Fields("fihCodLotacao").Value, nroPosLot)
                    Else
                        sCodLotacaoAtu = dsethd.Fields("fihCodLotacao").Value
                    End If
                Else
                    iCodGpsAtu = dsethd.Fields("fihCodGrps").Value
                End If
            End If

            '-----------------------------------------
            ' inicio da quebra da filial
            '-----------------------------------------
            If iNroFilialAnt = iNroFilialAtu Then
                If Me.opCriQbr(0).Value = True Then
                    ' verifica se quebrou lotacao
                    If sCodLotacaoAnt = sCodLotacaoAtu Then
                        ' verifica se quebrou pessoa
                        If lCodPessoaAnt = dsethd.Fields("fihCodPessoa").Value Then
                            ' verifica se mudou de compet
                            If lCompetAnt = dsethd.Fields("fihDataCompet").Value Then
                                ' Each Push records where to continue. Label_RetornaDesvio pops
                                ' the number and jumps to the matching Retorno label or to
                                ' Label_ProximoRegistro, so the numbers pushed here must match its
                                ' Select Case.
                                dvStack.Push(1)
                                ' Same person and competence: this row's detail values are only
                                ' added to the running vtQbr totals.
                                GoTo Label_ProcessaRegFichaFin
                            Else
                                ' The order matters. vtQbr still holds the previous competence, so
                                ' it is written first, with the Ant keys. Updating the keys before
                                ' the write would label those totals with the new row's keys.
                                dvStack.Push(2)
                                GoTo Label_VerifQuebraCompet
' Resume point after the jump; the statements following each Retorno label continue the same break
' sequence.
Retorno2:
                                dvStack.Push(3)
                                GoTo Label_AtualizaQuebra
Retorno3:
                                dvStack.Push(4)
                                GoTo Label_ProcessaRegFichaFin
                            End If
                        Else
                            ' A new person is handled like a new competence: write, move the keys,
                            ' then add. The per-month rows are not written here.
                            dvStack.Push(5)
                            GoTo Label_VerifQuebraCompet
Retorno5:
                            dvStack.Push(6)
                            GoTo Label_AtualizaQuebra
Retorno6:
                            dvStack.Push(7)
                            GoTo Label_ProcessaRegFichaFin
                        End If
                    Else
                        ' quebrou lotacao
                        dvStack.Push(8)
                        GoTo Label_VerifQuebraCompet
Retorno8:
                        dvStack.Push(9)
                        GoTo Label_VerifQuebraPessoa
Retorno9:
                        dvStack.Push(10)
                        GoTo Label_AtualizaQuebra
Retorno10:
                        dvStack.Push(11)
                        GoTo Label_ProcessaRegFichaFin
                    End If

                Else
                    '-----------------------------------------
                    ' quebra pela GPS
                    If iCodGpsAnt = iCodGpsAtu Then
                        ' verifica se quebrou pessoa
                        If lCodPessoaAnt = dsethd.Fields("fihCodPessoa").Value Then
                            ' verifica se mudou de compet
                            If lCompetAnt = dsethd.Fields("fihDataCompet").Value Then
                                dvStack.Push(12)
                                GoTo Label_ProcessaRegFichaFin
                            Else
                                dvStack.Push(13)
                                GoTo Label_VerifQuebraCompet
Retorno13:
                                dvStack.Push(14)
                                GoTo Label_AtualizaQuebra
Retorno14:
                                dvStack.Push(15)
                                GoTo Label_ProcessaRegFichaFin
                            End If
                        Else
                            dvStack.Push(16)
                            GoTo Label_VerifQuebraCompet
Retorno16:
                            dvStack.Push(17)
                            GoTo Label_AtualizaQuebra
Retorno17:
                            dvStack.Push(18)
                            GoTo Label_ProcessaRegFichaFin
                        End If
                    Else
                        ' quebrou GPS
                        dvStack.Push(19)
                        GoTo Label_VerifQuebraCompet
Retorno19:
                        dvStack.Push(20)
                        GoTo Label_VerifQuebraPessoa
Retorno20:
                        dvStack.Push(21)
                        GoTo Label_AtualizaQuebra
Retorno21:
                        dvStack.Push(22)
                        GoTo Label_ProcessaRegFichaFin
                    End If

                End If
            Else
                ' quebrou filial
                dvStack.Push(23)
                GoTo Label_VerifQuebraCompet
Retorno23:
                dvStack.Push(24)
                GoTo Label_VerifQuebraPessoa
Retorno24:
                dvStack.Push(25)
                GoTo Label_AtualizaQuebra
Retorno25:
                dvStack.Push(26)
                GoTo Label_ProcessaRegFichaFin
            End If
            '
Label_ProximoRegistro:
            '-----------------------------------
            ' processando a folha
            '-----------------------------------
            iCtd = iCtd + 1

            ' Row count times the per-row share. With 200 rows, each adds 0.5, so row 100 shows
            ' 50.
            CR77Lib.oProgresso.CR_SetProgresso("Gráficos de Absenteísmo", iCtd * iAuxVr)

            dsethd.MoveNext()
        End While

        '-----------------------------------
        ' se chegou no fim do intervalo de leitura, processa o ultimo registro
        '-----------------------------------
        dvStack.Push(27)
        GoTo Label_VerifQuebraCompet
Retorno27:
        dvStack.Push(28)
        GoTo Label_VerifQuebraPessoa
Retorno28:
        ' A final SalvaDireto call with a different first argument follows all the per-row saves.
        Call oGrfFin.SalvaDireto(9, False)

        Call CR77Lib.oProgresso.CR_Termina()

        '-----------------------------------------
        'seta formulas do relatorio
        '-----------------------------------------
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' The report logs on with the data source, user and password held in CR_oRegConexao.
        Report1.LogOnServer((CR77Lib.CR_oRegConexao.FonteDados), (CR77Lib.CR_oRegConexao.UserID), (CR77Lib.CR_oRegConexao.UserPWD))

        ' This filter uses the station, company and "GRFABS" keys under which oGrfFin saved its
        ' rows.
        sSelect = "{GRAF_FINANCEIRO.NroEstacao} = " & CR77LibLogin.HSIS.NroEstacao
        sSelect = sSelect & " AND {GRAF_FINANCEIRO.CodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
        sSelect = sSelect & " AND {GRAF_FINANCEIRO.CodRelatorio} = 'GRFABS'"

        Report1.SelectionFormula = sSelect

        ' Formulas are set by position: 0 is the company name, 1 the period text, 2 the chart
        ' title.
        Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
        Report1.SetFormula("Periodo= '" & Me.txeDataInicial.FormattedText & " a " & Me.txeDataFinal.FormattedText & "'", 1)

        ' opGeracao only selects the report file base name ("ragrab" or "ragrcp"); the title
        ' formula is the same in both branches.
        If Me.opGeracao(0).Value = True Then
            Report1.SetFormula("TituloGrafico= '" & Trim(Me.txDenomGrupo.Text) & "'", 2)
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("ragrab", False, 0)
        Else
            Report1.SetFormula("TituloGrafico=  '" & Trim(Me.txDenomGrupo.Text) & "'", 2)
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("ragrcp", False, 0)
        End If


        ' A false Action result is reported with the report manager's own code and message.
        If Not Report1.Action(1) Then
            Rc = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

' Reached after a normal print, after an empty count, and through Resume from L1. It closes both
' recordsets if they are open.
L2:
        Call CR77Lib.oProgresso.CR_Termina()
        If Not dsetdt Is Nothing AndAlso dsetdt.State = ADODB.ObjectStateEnum.adStateOpen Then dsetdt.Close()
        If Not dsethd Is Nothing AndAlso dsethd.State = ADODB.ObjectStateEnum.adStateOpen Then dsethd.Close()

        Me.MousePointer = 0
        Exit Sub
        '-----------------------------------------
L1:
        ' Any runtime error in sImprime, including the one raised for an empty return stack, is
        ' reported here before cleanup.
        Rc = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L2

' Reads the detail lines of the current header row, matched on the header's person, competence,
' payroll types, start of validity and characteristic. They are joined to the rubric group tables
' and limited to vrCodGrupo and the two chosen subgroups. The ? placeholder is left for
' CR77Lib.fConsulta, which receives CR77Lib.P_EmpRubrica along with the text.
Label_ProcessaRegFichaFin:
        '---------------------------------------------------------
        ' Select para a leitura do ficha financeira
        '---------------------------------------------------------
        sSelect = "SELECT  * FROM FICHAFINANC_DETALHE, GRUPAMENTO_RUBRICA, GRUPAMENTO"
        sSelect = sSelect & " WHERE finCodPessoa = " & dsethd.Fields("fihCodPessoa").Value
        sSelect = sSelect & " AND finDataCompet = " & dsethd.Fields("fihDataCompet").Value
        sSelect = sSelect & " AND finTipoFolha = '" & dsethd.Fields("fihTipoFolha").Value & "'"
        sSelect = sSelect & " AND finTipoFolhaSecund = '" & dsethd.Fields("fihTipoFolhaSecund").Value & "'"
        sSelect = sSelect & " AND finDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(dsethd.Fields("fihDtInicVigencia").Value, CR77LibLogin.HSIS.BDClasse)
        sSelect = sSelect & " AND finCaracFolha = " & dsethd.Fields("fihCaracFolha").Value

        sSelect = sSelect & " AND finCodigoRubrica = grrCodigoRubrica"
        sSelect = sSelect & " AND grrCodEmpresa = gsgCodEmpresa"
        sSelect = sSelect & " AND grrCodEmpresa = ?"
        sSelect = sSelect & " AND grrCodGrupo = gsgCodGrupo"
        sSelect = sSelect & " AND grrCodSubGrupo = gsgCodSubGrupo"

        sSelect = sSelect & " AND grrCodGrupo = " & vrCodGrupo
        sSelect = sSelect & " AND (grrCodSubGrupo = " & vrCodSubgrupo1 & " OR grrCodSubGrupo = " & vrCodSubgrupo2 & ")"

        ' solicita classificacao pelo codigo do subgrupo para ficar mais facil
        ' montar o vetor de quebra
        sSelect = sSelect & " ORDER BY grrCodSubGrupo, grrCodigoRubrica"
        If Not dsetdt Is Nothing AndAlso dsetdt.State = ADODB.ObjectStateEnum.adStateOpen Then dsetdt.Close()
        dsetdt = CR77Lib.fConsulta(sSelect, CR77Lib.P_EmpRubrica)

        ' monta vetor de quebra
        vtQbr(1).SbGrp = vrCodSubgrupo1
        vtQbr(1).DenSbGrp = CStr(vrCodSubgrupo1) & " - " & txDenomSubgrupo1.Text

        vtQbr(2).SbGrp = vrCodSubgrupo2
        vtQbr(2).DenSbGrp = CStr(vrCodSubgrupo2) & " - " & txDenomSubgrupo2.Text

        While Not dsetdt.EOF
            ' Grouping "R" takes finValorReferencia; any other takes finValorMonetario. Each value
            ' is multiplied by grrFatorMultipl, divided by grrFatorDivisao, rounded to two
            ' decimals and added. For example, 8 × 3 / 2 adds 12.00. If both subgroup codes are
            ' equal, only element 1 receives the values.
            If dsetdt.Fields("grrcodsubgrupo").Value = vrCodSubgrupo1 Then
                If UCase(Trim(dsetdt.Fields("gsgCodGrupamento").Value)) = "R" Then
                    vtQbr(1).Valor = vtQbr(1).Valor + VBLibrary.VB6Methods.Format6(CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("finValorReferencia").Value) *
                                                                CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("grrFatorMultipl").Value) /
                                                                CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("grrFatorDivisao").Value),
                                                       "#,##0.00", 0, 0)
                    vtQbr(1).IdNroColab = 0
                Else
                    vtQbr(1).Valor = vtQbr(1).Valor + VBLibrary.VB6Methods.Format6(CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("finValorMonetario").Value) *
                                                                CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("grrFatorMultipl").Value) /
                                                                CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("grrFatorDivisao").Value),
                                                       "#,##0.00", 0, 0)
                    vtQbr(1).IdNroColab = 0
                End If
            ElseIf dsetdt.Fields("grrcodsubgrupo").Value = vrCodSubgrupo2 Then
                If UCase(Trim(dsetdt.Fields("gsgCodGrupamento").Value)) = "R" Then
                    vtQbr(2).Valor = vtQbr(2).Valor + VBLibrary.VB6Methods.Format6(CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("finValorReferencia").Value) *
                                                                CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("grrFatorMultipl").Value) /
                                                                CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("grrFatorDivisao").Value),
                                                       "#,##0.00", 0, 0)
                    vtQbr(2).IdNroColab = 0
                Else
                    vtQbr(2).Valor = vtQbr(2).Valor + VBLibrary.VB6Methods.Format6(CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("finValorMonetario").Value) *
                                                                CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("grrFatorMultipl").Value) /
                                                                CR77Lib.oLib.CR_fFormataValor(dsetdt.Fields("grrFatorDivisao").Value),
                                                       "#,##0.00", 0, 0)
                    vtQbr(2).IdNroColab = 0
                End If
            End If
            dsetdt.MoveNext()
        End While

        ' Returns to the point recorded on dvStack.
        GoTo Label_RetornaDesvio

' Writes one row for the closing person and competence. CodQuebra is the subgroup 1 code,
' ValorFinanc is the subgroup 1 total and ValorInteiro is the subgroup 2 total. Both elements are
' then cleared for the next competence. For example, subgroup 1 lines of 8 and 4 give ValorFinanc
' 12.00.
Label_VerifQuebraCompet:
        '-----------------------------------------------------------
        ' quebra totalizador da filial & lotação & pessoa
        '-----------------------------------------------------------
        With oGrfFin
            .NroFilial = iNroFilialAnt
            .CodLotacao = sCodLotacaoAnt
            .CodGPS = iCodGpsAnt
            ' The 17-X value fills CodArea in every row written here and in
            ' Label_VerifQuebraPessoa.
            .CodArea = "XXXXXXXXXXXXXXXXX"
            .CodPessoa = lCodPessoaAnt
            .Competencia = lCompetAnt
            '-----------------------------------------------------------
            .CodQuebra = vtQbr(1).SbGrp
            .DenomQuebra = Trim(vtQbr(1).DenSbGrp)
            .ValorFinanc = VBLibrary.VB6Methods.Format6(vtQbr(1).Valor, "#,##0.00", 0, 0)
            .ValorInteiro = VBLibrary.VB6Methods.Format6(vtQbr(2).Valor, "#,##0.00", 0, 0)
            Call .SalvaDireto(1, False)
            '
            vtQbr(1).SbGrp = 0
            vtQbr(1).Valor = 0
            vtQbr(1).DenSbGrp = ""
            vtQbr(1).IdNroColab = 0
            '
            vtQbr(2).SbGrp = 0
            vtQbr(2).Valor = 0
            vtQbr(2).DenSbGrp = ""
            vtQbr(2).IdNroColab = 0
        End With

        GoTo Label_RetornaDesvio
        '
        '-----------------------------------------
Label_VerifQuebraPessoa:
        '-----------------------------------------
        ' quebra totalizador da filial & lotação & GPS
        ' seta totalizadores num registro já que não existe informações sobre a folha
        ' faz para todas as competencias do periodo
        '-----------------------------------------

        With oGrfFin
            .NroFilial = iNroFilialAnt
            .CodLotacao = sCodLotacaoAnt
            .CodGPS = iCodGpsAnt
            .CodArea = "XXXXXXXXXXXXXXXXX"
            ' Reuses lDataAux, iAnoAux and iMesAux with the same month stepping as the validation.
            ' The Do…Loop While runs at least once, and the range was already checked to be
            ' non-empty.
            lDataAux = lDataIni
            Do
                .CodPessoa = 0
                .Competencia = lDataAux
                '-----------------------------------------------------------
                ' sbgrupo 1
                '-----------------------------------------------------------
                .CodQuebra = vrCodSubgrupo1
                .DenomQuebra = CStr(vrCodSubgrupo1) & " - " & txDenomSubgrupo1.Text
                .ValorFinanc = 0
                .ValorInteiro = 0
                Call .SalvaDireto(1, False)
                '-----------------------------------------------------------
                ' sbgrupo 2 - meta
                '-----------------------------------------------------------
                If VBLibrary.VB6Methods.IsNumeric6(Trim(aux_str)) Then
                    .CodQuebra = vrCodSubgrupo2
                    .DenomQuebra = CStr(vrCodSubgrupo2) & " - Meta"
                    .ValorFinanc = CDbl(aux_str)
                    .ValorInteiro = 100

                    Call .SalvaDireto(1, False)
                End If
                iAnoAux = Val(Strings.Left(lDataAux, 4))
                iMesAux = Val(Strings.Right(lDataAux, 2))
                iMesAux = iMesAux + 1
                If iMesAux = 13 Then
                    iAnoAux = iAnoAux + 1
                    iMesAux = 1
                End If
                lDataAux = VBLibrary.VB6Methods.Format6(iAnoAux, "000#", 0, 0) & VBLibrary.VB6Methods.Format6(iMesAux, "0#", 0, 0)
            Loop While lDataAux <= lDataFin
        End With

        GoTo Label_RetornaDesvio

        '--------------------------------
Label_AtualizaQuebra:
        '-----------------------------------------------------------
        ' atualiza variaveis de quebra
        '----------------------------
        iNroFilialAnt = iNroFilialAtu
        sCodLotacaoAnt = sCodLotacaoAtu
        iCodGpsAnt = iCodGpsAtu
        lCodPessoaAnt = dsethd.Fields("fihCodPessoa").Value
        lCompetAnt = dsethd.Fields("fihDataCompet").Value
        '--------------------------------

Label_RetornaDesvio:
        '--------------------------------
        ' retorna ao ponto de desvio
        '--------------------------------
        If dvStack.Count = 0 Then
            Err.Raise(3)
        End If
        ' Numbers that finish a row's sequence (1, 4, 7, 11, 12, 15, 18, 22, 26) lead to
        ' Label_ProximoRegistro; the others resume at the Retorno label with the same number.
        Select Case dvStack.Pop()
            Case 1
                GoTo Label_ProximoRegistro
            Case 2
                GoTo Retorno2
            Case 3
                GoTo Retorno3
            Case 4
                GoTo Label_ProximoRegistro
            Case 5
                GoTo Retorno5
            Case 6
                GoTo Retorno6
            Case 7
                GoTo Label_ProximoRegistro
            Case 8
                GoTo Retorno8
            Case 9
                GoTo Retorno9
            Case 10
                GoTo Retorno10
            Case 11
                GoTo Label_ProximoRegistro
            Case 12
                GoTo Label_ProximoRegistro
            Case 13
                GoTo Retorno13
            Case 14
                GoTo Retorno14
            Case 15
                GoTo Label_ProximoRegistro
            Case 16
                GoTo Retorno16
            Case 17
                GoTo Retorno17
            Case 18
                GoTo Label_ProximoRegistro
            Case 19
                GoTo Retorno19
            Case 20
                GoTo Retorno20
            Case 21
                GoTo Retorno21
            Case 22
                GoTo Label_ProximoRegistro
            Case 23
                GoTo Retorno23
            Case 24
                GoTo Retorno24
            Case 25
                GoTo Retorno25
            Case 26
                GoTo Label_ProximoRegistro
            Case 27
                GoTo Retorno27
            Case 28
                GoTo Retorno28
        End Select
    End Sub


    ''' <summary>
    ''' Configures PL1 for the button index and stores it in PL1.Indice, which PL1_Change later
    ''' receives to know which field to fill. The lotação list uses CR77Lib.P_EmpLotac, the group
    ''' list P_EmpRubrica, and the GPS list the login company.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)
        '----------------------------------------------------------------------------
        Me.MousePointer = 11

        Me.PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        Call CR77LibLogin.SetaConexao(Me.PL1.DBConexao)
        Me.PL1.Indice = Index

        Select Case Index
            Case 0
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.PLSimples
                Me.PL1.Titulo = "Lotação"
                Me.PL1.Campo1 = "lotCodLotacao"
                Me.PL1.Campo2 = "lotDenominacao"
                Me.PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & CR77Lib.P_EmpLotac & "' AND lotHabilitado=0"
                Me.PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

            Case 1
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.PLSimples
                Me.PL1.Titulo = "Estrutura Lotação"
                Me.PL1.Campo1 = "eslLotacaoNroSeql"
                Me.PL1.Campo2 = "eslLotacaoDenominacao"
                Me.PL1.Sql = "ESTRUTURA_LOTACAO"
                Me.PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"

            Case 4
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.PLSimples
                Me.PL1.Titulo = "Grps"
                Me.PL1.Campo1 = "grpCodGRPS"
                Me.PL1.Campo2 = "grpDenominacao"
                ' GPS entries with grpHabilitado 0 or Null are listed.
                Me.PL1.Sql = "GPRS WHERE grpCodEmpresa='" & CR77LibLogin.HSIS.CodEmpresa & "' AND (grpHabilitado = 0 OR grpHabilitado Is Null)"
                Me.PL1.SqlOrdCod = "ORDER BY grpCodGRPS ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY grpDenominacao ASC"
            Case 5
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.PLSimples
                Me.PL1.Titulo = "Grupos de Rubricas"
                Me.PL1.Campo1 = "grpCodGrupo"
                Me.PL1.Campo2 = "grpDenominacao"
                Me.PL1.Sql = "GRUPO WHERE grpCodEmpresa='" & CR77Lib.P_EmpRubrica & "'"
                Me.PL1.SqlOrdCod = "ORDER BY grpCodGrupo ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY grpDenominacao ASC"

            ' Subgroups are filtered by vrCodGrupo, so these two buttons are only enabled once a
            ' group is set, by PL1_Change or Form_Load. Tipo is not set here, so it keeps its last
            ' value.
            Case 6, 7
                Me.PL1.Titulo = "Subgrupos de Rubricas"
                Me.PL1.Campo1 = "gsgCodSubGrupo"
                Me.PL1.Campo2 = "gsgDenomGrupamento"
                Me.PL1.Sql = "GRUPAMENTO WHERE gsgCodGrupo = " & vrCodGrupo
                Me.PL1.SqlOrdCod = "ORDER BY gsgCodSubGrupo ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY gsgDenomGrupamento ASC"
        End Select

        Me.PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Checks every payroll type.
    ''' </summary>
    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        For I_Index As Short = 0 To Me.lstTpFol.ListCount - 1
            Me.lstTpFol.Selected(I_Index) = True
        Next
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Errors raised by Unload6 or sImprime are ignored here; sImprime reports its own errors
        ' through L1.
        On Error Resume Next

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select
    End Sub

    '--------------------------------
	Private Sub Form_Load() Handles MyBase.Load
		'--------------------------------
        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon

        ' oGrfFin gets the session connection and database class before sImprime writes any rows.
        Call CR77LibLogin.SetaConexao(Me.oGrfFin.BDConexao)
        Me.oGrfFin.BDClasse = CR77LibLogin.HSIS.BDClasse

        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000001")

        Me.Top = 200
        Me.Left = 200
        '---------------------
        ' define periodo default para o relatório
        '---------------------
        Me.txeDataInicial.Text = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & CStr(Year(Today)), "dd/mm/yyyy", 0, 0)
        Me.txeDataInicial.Text = VBLibrary.VB6VariantMethods.DateAdd6("m", 1, Me.txeDataInicial.FormattedText)
        Me.txeDataInicial.Text = VBLibrary.VB6VariantMethods.DateAdd6("yyyy", -1, Me.txeDataInicial.FormattedText)

        Me.txeDataFinal.Text = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & CStr(Year(Today)), "dd/mm/yyyy", 0, 0)
        Me.txeDataFinal.Text = VBLibrary.VB6VariantMethods.DateAdd6("m", 1, Me.txeDataFinal.FormattedText)
        Me.txeDataFinal.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, Me.txeDataFinal.FormattedText)

        '----------------------------
        ' carrega tipo de folhas
        '----------------------------
        sCarregaTpFol(Me.lstTpFol)

        '----------------------------
        ' carrega combo de filial
        '----------------------------
        Call CR77Lib.oModObj.CR_sCarregaFiliais(Me.cbFilial, 2)

        '-----------------------------------------
        ' verifica grupo de rubricas default
        '-----------------------------------------
        Dim vrOpcao As Short
        ' If module option 4/8 returns a number other than "0", that group is preloaded with its
        ' name, and both subgroup picklists are enabled.
        vrOpcao = CR77Lib.oFAD.CR_fGetOpcaoModulo(4, 8, CR77Lib.I_sArgRet)
        If VBLibrary.VB6Methods.IsNumeric6(Trim(CR77Lib.I_sArgRet)) And Trim(CR77Lib.I_sArgRet) <> "0" Then
            vrCodGrupo = Val(CR77Lib.I_sArgRet)
            Me.txDenomGrupo.Text = CR77Lib.oModObj.CR_fGetNomeGrupo(CR77Lib.P_EmpRubrica, vrCodGrupo)
            Me.cmdPLst(6).Enabled = True
            Me.cmdPLst(7).Enabled = True
        End If

        ' A new Report1 replaces the one created by the field initializer, and the preview is set
        ' up again in sImprime.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' Shared counter, incremented on load and decremented in Form_Unload.
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        ' Clears the break array when the form closes; errors during unload are ignored.
        Call VBLibrary.VB6ArrayMethods.ClearArray6(vtQbr)

        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1

    End Sub

    ''' <summary>
    ''' Switching the criterion clears both the lotação and GPS choices, so a code picked under the
    ''' other criterion never reaches the WHERE clause. It also relabels the options to match.
    ''' </summary>
    Private Sub opCriQbr_Click(ByRef Index As Short)
        Me.sLotac = ""
        Me.txNomeLotacao.Text = ""
        Me.iGps = 0
        Me.txCodGRPS.Text = ""

        If Index = 0 Then
            Me.optOpc(2).Caption = "Lotação Específica"
            Me.opRes(2).Caption = "Lotação"
        ElseIf Index = 1 Then
            Me.optOpc(2).Caption = "GPS Específica"
            Me.opRes(2).Caption = "Cód. GPS"
        End If
    End Sub

    ''' <summary>
    ''' Keeps the summary level consistent with the selection. A specific branch disables the
    ''' per-person level and moves off it. A specific lotação or GPS forces the lotação/GPS level,
    ''' so the filter and the break key match.
    ''' </summary>
    Private Sub optOpc_Click(ByRef Index As Short)
        If Me.optOpc(0).Value = True Then
            Me.opRes(0).Enabled = True
            Me.opRes(1).Enabled = True
            Me.opRes(2).Enabled = True
        ElseIf Me.optOpc(1).Value = True Then
            Me.opRes(0).Enabled = False
            Me.opRes(1).Enabled = True
            Me.opRes(2).Enabled = True
            If Me.opRes(0).Value = True Then
                Me.opRes(1).Value = True
            End If
        Else
            Me.opRes(0).Enabled = False
            Me.opRes(1).Enabled = False
            Me.opRes(2).Enabled = True
            Me.opRes(2).Value = True
        End If
    End Sub

    '--------------------------------
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        '--------------------------------
        If Status = False Then
            If Indice = 0 Then
                sLotac = ""
                Me.txNomeLotacao.Text = ""
            ElseIf Indice = 1 Then
                nroPrm = 0
                Me.txSubDvLot.Text = ""
            ElseIf Indice = 4 Then
                Me.txCodGRPS.Text = ""
                iGps = 0
            ElseIf Indice = 5 Then
                ' Clearing the group also clears both subgroups and disables their buttons,
                ' because their picklist is filtered by vrCodGrupo.
                vrCodGrupo = 0
                Me.txDenomGrupo.Text = ""
                vrCodSubgrupo1 = 0
                Me.txDenomSubgrupo1.Text = ""
                vrCodSubgrupo2 = 0
                Me.txDenomSubgrupo2.Text = ""
                Me.cmdPLst(6).Enabled = False
                Me.cmdPLst(7).Enabled = False
            ElseIf Indice = 6 Then
                vrCodSubgrupo1 = 0
                Me.txDenomSubgrupo1.Text = ""
            ElseIf Indice = 7 Then
                vrCodSubgrupo2 = 0
                Me.txDenomSubgrupo2.Text = ""
            End If

        Else
            If Indice = 0 Then
                ' The options are set first and the picked code and text last, so the clearing in
                ' opCriQbr_Click, should it run for this change, cannot erase the new choice.
                Me.opCriQbr(0).Value = True
                Me.optOpc(2).Value = True
                sLotac = Me.PL1.Retorno1
                Me.txNomeLotacao.Text = Me.PL1.Retorno2
            ElseIf Indice = 1 Then
                nroPrm = Me.PL1.Retorno1
                Me.txSubDvLot.Text = Me.PL1.Retorno2
            ElseIf Indice = 4 Then
                Me.opCriQbr(1).Value = True
                Me.optOpc(2).Value = True
                Me.txCodGRPS.Text = Me.PL1.Retorno2
                iGps = Me.PL1.Retorno1
            ElseIf Indice = 5 Then
                ' A new group resets both subgroups, since they were chosen under the previous
                ' group.
                vrCodGrupo = Me.PL1.Retorno1
                Me.txDenomGrupo.Text = Me.PL1.Retorno2
                vrCodSubgrupo1 = 0
                Me.txDenomSubgrupo1.Text = ""
                vrCodSubgrupo2 = 0
                Me.txDenomSubgrupo2.Text = ""
                Me.cmdPLst(6).Enabled = True
                Me.cmdPLst(7).Enabled = True
            ElseIf Indice = 6 Then
                vrCodSubgrupo1 = Me.PL1.Retorno1
                Me.txDenomSubgrupo1.Text = Me.PL1.Retorno2
            ElseIf Indice = 7 Then
                vrCodSubgrupo2 = Me.PL1.Retorno1
                Me.txDenomSubgrupo2.Text = Me.PL1.Retorno2
            End If
        End If
        ' Resets the hourglass set in cmdPlst_Click, whether the pick succeeded or was cleared.
        Me.MousePointer = 0
        '
    End Sub

    ''' <summary>
    ''' Reports picklist errors and resets the pointer left as an hourglass by cmdPlst_Click.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '----------------------------------------------------------------------------
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = 0
    End Sub
End Class
