Option Strict Off
Option Explicit On
''' <summary>
''' Gráficos Financeiros: the payroll values (FICHAFINANC_HEADER/DETALHE) of a rubric group's
''' subgroups, the one chosen or else all of the group's, summed per break (company, branch,
''' lotação or GPS), competência and subgroup. sImprime saves the sums as GRAF_FINANCEIRO rows of
''' report code "GRFFIN" for this station and company (ValorFinanc the value, ValorInteiro the
''' number of people it was paid to), then prints them accumulated or per competência.
''' </summary>
Friend Class f76GrafFinanceiro
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Holds the keys of the GRAF_FINANCEIRO rows. sImprime sets company, station and report code
    ''' for Exclui, then the break-type fields once, then the break keys, competência and subgroup
    ''' for each row before each SalvaDireto.
    ''' </summary>
    Dim oGrfFin As New o76GrafFinanceiro

    Dim sLotac As String = ""
    ''' <summary>
    ''' GPS code taken from the picklist's first return value. PL1_Change sets it for Indice 4;
    ''' opCriQbr_Click and a cancelled GPS pick reset it to 0.
    ''' </summary>
    Dim iGps As Short

    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Codes of the picked rubric group and subgroup. A subgroup of 0 means none was picked, and
    ''' sImprime then takes every subgroup of the group.
    ''' </summary>
    Dim vrCodGrupo, vrCodSubgrupo As Short

    ''' <summary>Indexes follow the _00n suffix: 0 lotação, 4 GPS, 5 group, 6 subgroup.</summary>
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    ''' <summary>
    ''' Index 0 prints the accumulated report and index 1 the per-competência report.
    ''' </summary>
    Public opGeracao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' Index 0 makes lotação the criterion and index 1 makes it GPS. The choice decides the
    ''' specific filter, the third summary column and TipoRelatorio.
    ''' </summary>
    Public opCriQbr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' Summary level: index 0 is company, 1 is branch, and 2 is lotação or GPS as opCriQbr selects.
    ''' </summary>
    Public opRes As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' Scope: index 0 is the whole company, 1 is one branch, and 2 is one branch plus a specific
    ''' lotação or GPS.
    ''' </summary>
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
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_005, cmdPLst_006, cmdPLst_004, cmdPLst_000})
        opGeracao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGeracao_000, opGeracao_001})
        opCriQbr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCriQbr_000, opCriQbr_001})
        opRes = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRes_002, opRes_001, opRes_000})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_001, optOpc_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Clears every payroll type, which sImprime then rejects until at least one is chosen again.
    ''' </summary>
    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        For I_Index As Short = 0 To Me.lstTpFol.ListCount - 1
            Me.lstTpFol.Selected(I_Index) = False
        Next
    End Sub

    '----------------------------------------------------------------------------
    Private Sub sImprime()
        '-----------------------------------------
        On Error GoTo L1
        '-----------------------------------------
        Dim Rc As Short
        ' Filled once by a single grouped query; each fetched row becomes one saved chart row.
        Dim RD As ADODB.Recordset
        ' Holds the data query first and is reused later for the report's selection formula.
        Dim sSql As String
        ' Column prefix shared by SELECT, GROUP BY and ORDER BY. Each non-empty form ends in ", "
        ' so that the empty company case still joins cleanly with fihDataCompet.
        Dim sQuebra As String
        Dim vtValores As New List(Of Object)

        Dim sTipoFolha As String
        Dim vtTpFol As New List(Of Object)
        Dim sInTpFol As String = ""
        Dim I_Index As Short

        Dim lDataIni As Integer
        Dim lDataFin As Integer
        ' Inclusive count of months in the period, computed from the yyyymm values.
        Dim nroMeses As Integer
        Dim iCtd As Integer
        Dim iTotal As Integer

        '----------------------------
        ' tipos de folha selecionados
        '----------------------------
        For I_Index = 0 To Me.lstTpFol.ListCount - 1
            If Me.lstTpFol.Selected(I_Index) = True Then
                ' "12.03 - name" gives the stored code "1203"
                sTipoFolha = Me.lstTpFol.List(I_Index)
                vtTpFol.Add(Strings.Left(sTipoFolha, 2) & Mid(sTipoFolha, 4, 2))
                ' Each selection adds ", ?", so the list starts with a separator that
                ' Mid(sInTpFol, 3) removes later. E.g. two types give ", ?, ?", which becomes "?,
                ' ?".
                sInTpFol = sInTpFol & ", ?"
            End If
        Next
        ' With no type the IN list would be empty, so the method stops before any row is deleted.
        If vtTpFol.Count = 0 Then
            CR77Lib.oErr.CR_Msg(267, 16, "Crítica")
            Exit Sub
        End If

        '-----------------------------------------
        ' grupo de rubricas (sem subgrupo: todos os do grupo)
        '-----------------------------------------
        If Trim(Me.txDenomGrupo.Text) = "" Then
            ' PL1_Change fills the group denomination together with vrCodGrupo, so empty text
            ' means no group was picked; the subgroup is optional.
            CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
            Me.cmdPLst(5).SetFocus()
            Exit Sub
        End If

        '-----------------------------------------
        ' verificando período
        '-----------------------------------------
        If Not VBLibrary.VB6Methods.IsDate6(Me.txeDataInicial.FormattedText) Then
            ' Both texts must hold dates before Mid and CDate read them below.
            CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
            Me.txeDataInicial.SetFocus()
            Exit Sub
        End If
        If Not VBLibrary.VB6Methods.IsDate6(Me.txeDataFinal.FormattedText) Then
            CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
            Me.txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' competências yyyymm
        lDataIni = Val(Mid(Me.txeDataInicial.FormattedText, 7, 4) & Mid(Me.txeDataInicial.FormattedText, 4, 2))
        ' The year at characters 7-10 and the month at 4-5 of dd/mm/yyyy are joined, so month 03
        ' of year Y gives Y*100+3.
        lDataFin = Val(Mid(Me.txeDataFinal.FormattedText, 7, 4) & Mid(Me.txeDataFinal.FormattedText, 4, 2))
        ' Only the months are compared, so two dates in the same month pass in either order.
        If lDataIni > lDataFin Then
            CR77Lib.oErr.CR_Msg(283, 16, "Crítica")
            Me.txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' Valida intervalo de seleção de competências (ambas incluídas)
        nroMeses = (lDataFin \ 100) * 12 + lDataFin Mod 100 - ((lDataIni \ 100) * 12 + lDataIni Mod 100) + 1
        ' E.g. month 04 of year Y to month 03 of Y+1 gives (Y+1)*12+3-(Y*12+4)+1 = 12, which is
        ' accepted; one more month gives 13 and stops here.
        If nroMeses > 12 Then
            VBLibrary.VB6Methods.MsgBox6("O intervalo de seleção de competências abrange um período superior a 12 competências!", Microsoft.VisualBasic.MsgBoxStyle.Information + Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Crítica")
            Exit Sub
        End If

        '-----------------------------------------
        ' verifica se foi informada a lotação / GPS
        '-----------------------------------------
        If Me.optOpc(2).Value = True And Me.opCriQbr(0).Value = True Then
            ' A specific lotação needs its name, which PL1_Change fills together with sLotac.
            If Trim(Me.txNomeLotacao.Text) = "" Then
                CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                Me.cmdPLst(0).SetFocus()
                Exit Sub
            End If
        End If
        If Me.optOpc(2).Value = True And Me.opCriQbr(1).Value = True Then
            ' A specific GPS needs its code text, which PL1_Change fills together with iGps.
            If Trim(Me.txCodGRPS.Text) = "" Then
                CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                Me.cmdPLst(4).SetFocus()
                Exit Sub
            End If
        End If

        ' The cursor is restored to 0 at L2 on every exit past this point.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Clears this station and company's earlier rows; the report's selection formula keeps the
        ' same three keys.
        oGrfFin.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        oGrfFin.NroEstacao = CR77LibLogin.HSIS.NroEstacao
        oGrfFin.CodRelatorio = "GRFFIN"
        ' This runs only after every check has passed, so a rejected request keeps the previous
        ' rows.
        oGrfFin.Exclui(False)

        With CR77Lib.oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = False
            .CR_iTituloJanela = "Gráficos Financeiros"
            .CR_iTituloProcesso = "Processando..."
        End With

        '-----------------------------------------
        ' colunas da quebra conforme o resumo
        '-----------------------------------------
        If Me.opRes(0).Value = True Then
            ' The company summary groups by competência and subgroup only. The branch summary adds
            ' fihNroFilial, and the third summary adds lotação or GPS as opCriQbr selects.
            sQuebra = ""
        ElseIf Me.opRes(1).Value = True Then
            sQuebra = "fihNroFilial, "
        ElseIf Me.opCriQbr(0).Value = True Then
            sQuebra = "fihNroFilial, fihCodLotacao, "
        Else
            sQuebra = "fihNroFilial, fihCodGRPS, "
        End If

        '-----------------------------------------
        ' As in f77GrafAbsenteismo, each rubric line adds its reference value on grouping type "R"
        ' and its money value on the others, times grrFatorMultipl / grrFatorDivisao, rounded to
        ' two decimals. A subgroup has one grouping type, so each row gives one of the two sums.
        '-----------------------------------------
        sSql = "SELECT " & sQuebra & "fihDataCompet, grrCodSubGrupo, gsgCodGrupamento, gsgDenomGrupamento,"
        ' Counts each person once per group row, even with several rubric lines; the result is
        ' stored as ValorInteiro.
        sSql = sSql & " COUNT(DISTINCT fihCodPessoa) AS Pessoas,"
        ' Both sums are computed for every group row, and the loop keeps one of them according to
        ' the subgroup's gsgCodGrupamento.
        sSql = sSql & " SUM(ROUND(finValorReferencia * grrFatorMultipl / grrFatorDivisao, 2)) AS Referencia,"
        sSql = sSql & " SUM(ROUND(finValorMonetario * grrFatorMultipl / grrFatorDivisao, 2)) AS Monetario"
        sSql = sSql & " FROM FICHAFINANC_HEADER, FICHAFINANC_DETALHE, GRUPAMENTO_RUBRICA, GRUPAMENTO"
        sSql = sSql & " WHERE fihCodEmpresa = ?"
        ' fihDataCompet is compared with the yyyymm integers, while the header's validity dates
        ' must fall inside the typed dates.
        sSql = sSql & " AND fihDataCompet >= ? AND fihDataCompet <= ?"
        sSql = sSql & " AND fihDtInicVigencia >= ? AND fihDtFimVigencia <= ?"
        ' Values are added in the order of the "?" they fill: company, two competências and two
        ' dates, then the payroll types right after their IN list.
        vtValores.Add(CR77LibLogin.HSIS.CodEmpresa)
        vtValores.Add(lDataIni)
        vtValores.Add(lDataFin)
        vtValores.Add(CDate(Me.txeDataInicial.FormattedText))
        vtValores.Add(CDate(Me.txeDataFinal.FormattedText))
        sSql = sSql & " AND fihTipoFolhaSecund IN (" & Mid(sInTpFol, 3) & ")"
        vtValores.AddRange(vtTpFol)

        '----------------------------
        ' Verifica opções de geração dos gráficos
        '----------------------------
        If Me.optOpc(1).Value = True Or Me.optOpc(2).Value = True Then
            ' FILIAL ESPECIFICA
            sSql = sSql & " AND fihNroFilial = ?"
            ' Uses the branch code stored as ItemData of the selected combo entry.
            vtValores.Add(Me.cbFilial.ItemData(Me.cbFilial.ListIndex))
        End If
        If Me.optOpc(2).Value = True Then
            ' The specific filter follows the criterion, using either the lotação text or the GPS
            ' number, never both.
            If Me.opCriQbr(0).Value = True Then
                sSql = sSql & " AND fihCodLotacao = ?"
                vtValores.Add(sLotac)
            Else
                sSql = sSql & " AND fihCodGRPS = ?"
                vtValores.Add(iGps)
            End If
        End If

        ' Joins each detail line to its header on every key the two share.
        sSql = sSql & " AND finCodPessoa = fihCodPessoa AND finDataCompet = fihDataCompet AND finTipoFolha = fihTipoFolha"
        sSql = sSql & " AND finTipoFolhaSecund = fihTipoFolhaSecund AND finDtInicVigencia = fihDtInicVigencia AND finCaracFolha = fihCaracFolha"
        sSql = sSql & " AND finCodigoRubrica = grrCodigoRubrica AND grrCodEmpresa = gsgCodEmpresa AND grrCodGrupo = gsgCodGrupo"
        ' Rubric groups belong to the company P_EmpRubrica, the same company the group picklist
        ' lists.
        sSql = sSql & " AND grrCodSubGrupo = gsgCodSubGrupo AND grrCodEmpresa = ? AND grrCodGrupo = ?"
        vtValores.Add(CR77Lib.P_EmpRubrica)
        vtValores.Add(vrCodGrupo)
        ' With subgroup 0 the filter is left out, so all subgroups of the group appear, each as
        ' its own series.
        If vrCodSubgrupo <> 0 Then
            sSql = sSql & " AND grrCodSubGrupo = ?"
            vtValores.Add(vrCodSubgrupo)
        End If
        ' GROUP BY repeats the SELECT's non-aggregated columns, including the break prefix, so
        ' there is one row per break, competência and subgroup.
        sSql = sSql & " GROUP BY " & sQuebra & "fihDataCompet, grrCodSubGrupo, gsgCodGrupamento, gsgDenomGrupamento"
        sSql = sSql & " ORDER BY " & sQuebra & "fihDataCompet, grrCodSubGrupo"

        RD = CR77Lib.fConsulta(sSql, vtValores.ToArray())
        ' An empty result shows a message and skips the print; Exclui has already deleted the old
        ' rows.
        If RD.EOF Then
            CR77Lib.oErr.CR_Msg(289, 16, "Crítica")
            GoTo L2
        End If

        With oGrfFin
            ' tipo relatorio: 1 lotação, 2 GPS
            If Me.opCriQbr(0).Value = True Then
                .TipoRelatorio = 1
            Else
                .TipoRelatorio = 2
            End If
            ' quebra: 1 empresa, 2 filial, 3 lotação/GPS (lotação inteira)
            .TipoQuebraLotacao = 0
            If Me.opRes(0).Value = True Then
                .TipoQuebraRelatorio = 1
            ElseIf Me.opRes(1).Value = True Then
                .TipoQuebraRelatorio = 2
            Else
                .TipoQuebraRelatorio = 3
                If Me.opCriQbr(0).Value = True Then .TipoQuebraLotacao = 1
            End If
            ' keys that are not part of the break
            .NroFilial = 0
            .CodLotacao = "XXXXXXXXXXXXXXXXX"
            .CodGPS = 0
            .CodArea = "XXXXXXXXXXXXXXXXX"
            .CodPessoa = 0
        End With

        iTotal = RD.RecordCount
        iCtd = 0
        While Not RD.EOF
            With oGrfFin
                ' Every summary except company stores the row's branch.
                If Me.opRes(0).Value = False Then
                    .NroFilial = RD.Fields("fihNroFilial").Value
                End If
                ' Only the third summary stores the lotação or the GPS, whichever opCriQbr
                ' selects; the other key keeps its default.
                If Me.opRes(2).Value = True Then
                    If Me.opCriQbr(0).Value = True Then
                        .CodLotacao = RD.Fields("fihCodLotacao").Value & ""
                    Else
                        .CodGPS = Val(RD.Fields("fihCodGRPS").Value & "")
                    End If
                End If
                .Competencia = RD.Fields("fihDataCompet").Value
                .CodQuebra = RD.Fields("grrCodSubGrupo").Value
                ' E.g. subgroup 3 with denomination "Horas" gives "3 - Horas".
                .DenomQuebra = CStr(RD.Fields("grrCodSubGrupo").Value) & " - " & Trim(RD.Fields("gsgDenomGrupamento").Value & "")
                ' Grouping type "R" takes the reference sum and any other type takes the monetary
                ' sum, so a subgroup's series always uses one kind of value.
                If UCase(Trim(RD.Fields("gsgCodGrupamento").Value & "")) = "R" Then
                    .ValorFinanc = CR77Lib.oLib.CR_fFormataValor(RD.Fields("Referencia").Value)
                Else
                    .ValorFinanc = CR77Lib.oLib.CR_fFormataValor(RD.Fields("Monetario").Value)
                End If
                ' Number of distinct people in this group row.
                .ValorInteiro = RD.Fields("Pessoas").Value
                ' Each row is saved with mode 1; after the loop, SalvaDireto runs once more with
                ' mode 9.
                Call .SalvaDireto(1, False)
            End With

            iCtd = iCtd + 1
            ' E.g. row 30 of 120 shows 25 percent.
            CR77Lib.oProgresso.CR_SetProgresso("Gráficos Financeiros", iCtd * 100 / iTotal)
            RD.MoveNext()
        End While
        Call oGrfFin.SalvaDireto(9, False)

        Call CR77Lib.oProgresso.CR_Termina()

        '-----------------------------------------
        'seta formulas do relatorio
        '-----------------------------------------
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        Report1.LogOnServer((CR77Lib.CR_oRegConexao.FonteDados), (CR77Lib.CR_oRegConexao.UserID), (CR77Lib.CR_oRegConexao.UserPWD))

        ' sSql now becomes the selection formula, matching the station, company and report code
        ' given to Exclui.
        sSql = "{GRAF_FINANCEIRO.NroEstacao} = " & CR77LibLogin.HSIS.NroEstacao
        sSql = sSql & " AND {GRAF_FINANCEIRO.CodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
        sSql = sSql & " AND {GRAF_FINANCEIRO.CodRelatorio} = 'GRFFIN'"

        Report1.SelectionFormula = sSql

        Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
        Report1.SetFormula("Periodo= '" & Me.txeDataInicial.FormattedText & " a " & Me.txeDataFinal.FormattedText & "'", 1)
        ' The chart title is the group's denomination, not the subgroup's.
        Report1.SetFormula("TituloGrafico= '" & Trim(Me.txDenomGrupo.Text) & "'", 2)

        ' "Acumulado" prints ragfac; "Por Competência" prints ragfcp.
        If Me.opGeracao(0).Value = True Then
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("ragfac", False, 0)
        Else
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("ragfcp", False, 0)
        End If

        ' A false Action shows the report engine's own error code and message.
        If Not Report1.Action(1) Then
            Rc = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

' This is reached on success, on an empty result and after an error.
L2:
        Call CR77Lib.oProgresso.CR_Termina()
        CR77Lib.oAudit.CR_Registra("Gráficos Financeiros")

        Me.MousePointer = 0
        ' This keeps the normal path from falling into L1.
        Exit Sub
        '-----------------------------------------
L1:
        Rc = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        ' Resume clears the error and runs the same cleanup as the normal path.
        Resume L2

    End Sub

    ''' <summary>
    ''' Configures the single picklist PL1 for the button's Index and opens it. PL1_Change later
    ''' receives the same value as Indice and stores the choice. Index 6 lists only the subgroups of
    ''' vrCodGrupo, and its button is enabled only after a group is picked.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)
        '----------------------------------------------------------------------------
        Me.MousePointer = 11

        Me.PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        Call CR77LibLogin.SetaConexao(Me.PL1.DBConexao)
        Me.PL1.Indice = Index
        Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.PLSimples

        Select Case Index
            Case 0
                Me.PL1.Titulo = "Lotação"
                Me.PL1.Campo1 = "lotCodLotacao"
                Me.PL1.Campo2 = "lotDenominacao"
                ' Lists the enabled lotações of the company P_EmpLotac.
                Me.PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & CR77Lib.P_EmpLotac & "' AND lotHabilitado=0"
                Me.PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

            Case 4
                Me.PL1.Titulo = "Grps"
                Me.PL1.Campo1 = "grpCodGRPS"
                Me.PL1.Campo2 = "grpDenominacao"
                ' A GPS whose enabled flag is null is listed as well.
                Me.PL1.Sql = "GPRS WHERE grpCodEmpresa='" & CR77LibLogin.HSIS.CodEmpresa & "' AND (grpHabilitado = 0 OR grpHabilitado Is Null)"
                Me.PL1.SqlOrdCod = "ORDER BY grpCodGRPS ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY grpDenominacao ASC"

            Case 5
                Me.PL1.Titulo = "Grupos de Rubricas"
                Me.PL1.Campo1 = "grpCodGrupo"
                Me.PL1.Campo2 = "grpDenominacao"
                Me.PL1.Sql = "GRUPO WHERE grpCodEmpresa='" & CR77Lib.P_EmpRubrica & "'"
                Me.PL1.SqlOrdCod = "ORDER BY grpCodGrupo ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY grpDenominacao ASC"

            Case 6
                Me.PL1.Titulo = "Subgrupos de Rubricas"
                Me.PL1.Campo1 = "gsgCodSubGrupo"
                Me.PL1.Campo2 = "gsgDenomGrupamento"
                ' vrCodGrupo is concatenated as a number. Picking a new group resets the subgroup,
                ' so the two stay consistent.
                Me.PL1.Sql = "GRUPAMENTO WHERE gsgCodEmpresa='" & CR77Lib.P_EmpRubrica & "' AND gsgCodGrupo = " & vrCodGrupo
                Me.PL1.SqlOrdCod = "ORDER BY gsgCodSubGrupo ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY gsgDenomGrupamento ASC"
        End Select

        ' PL1_Change or PL1_TrapError resets the wait cursor set above to 0.
        Me.PL1.Ativa()
    End Sub

    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        For I_Index As Short = 0 To Me.lstTpFol.ListCount - 1
            Me.lstTpFol.Selected(I_Index) = True
        Next
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Errors here are ignored; sImprime reports its own errors through L1.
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

        Call CR77LibLogin.SetaConexao(Me.oGrfFin.BDConexao)
        Me.oGrfFin.BDClasse = CR77LibLogin.HSIS.BDClasse

        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000001")

        Me.Top = 200
        Me.Left = 200
        '---------------------
        ' define periodo default: as doze competências até a atual
        '---------------------
        Me.txeDataInicial.Text = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & CStr(Year(Today)), "dd/mm/yyyy", 0, 0)
        ' Starting from day 1 of the current month, adding one month and then subtracting one year
        ' gives day 1 of next month a year ago, the first of twelve competências.
        Me.txeDataInicial.Text = VBLibrary.VB6VariantMethods.DateAdd6("m", 1, Me.txeDataInicial.FormattedText)
        Me.txeDataInicial.Text = VBLibrary.VB6VariantMethods.DateAdd6("yyyy", -1, Me.txeDataInicial.FormattedText)

        Me.txeDataFinal.Text = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & CStr(Year(Today)), "dd/mm/yyyy", 0, 0)
        Me.txeDataFinal.Text = VBLibrary.VB6VariantMethods.DateAdd6("m", 1, Me.txeDataFinal.FormattedText)
        ' Day 1 of next month minus one day is the last day of the current month. In December the
        ' month step crosses into January, and the day step brings it back to 31/12.
        Me.txeDataFinal.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, Me.txeDataFinal.FormattedText)

        '----------------------------
        ' carrega tipo de folhas
        '----------------------------
        sCarregaTpFol(Me.lstTpFol)

        '----------------------------
        ' carrega combo de filial
        '----------------------------
        Call CR77Lib.oModObj.CR_sCarregaFiliais(Me.cbFilial, 2)

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' Paired with the decrement in Form_Unload.
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
    End Sub

    ''' <summary>
    ''' Only one of lotação or GPS can filter, so switching the criterion clears both choices and
    ''' renames the dependent captions.
    ''' </summary>
    Private Sub opCriQbr_Click(ByRef Index As Short)
        Me.sLotac = ""
        Me.txNomeLotacao.Text = ""
        Me.iGps = 0
        Me.txCodGRPS.Text = ""

        ' Only the captions change here; the lotação and GPS choices were cleared above.
        If Index = 0 Then
            Me.optOpc(2).Caption = "Lotação Específica"
            Me.opRes(2).Caption = "Lotação"
        ElseIf Index = 1 Then
            Me.optOpc(2).Caption = "GPS Específica"
            Me.opRes(2).Caption = "Cód. GPS"
        End If
    End Sub

    ''' <summary>
    ''' The company summary is allowed only for the whole-company emission; a specific lotação or
    ''' GPS forces the lotação/GPS summary.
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
            ' With one branch the company summary is disabled, so a selected company summary moves
            ' to branch.
            If Me.opRes(0).Value = True Then
                Me.opRes(1).Value = True
            End If
        Else
            Me.opRes(0).Enabled = False
            Me.opRes(1).Enabled = False
            Me.opRes(2).Enabled = True
            ' A specific lotação or GPS leaves only the third summary.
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
            ElseIf Indice = 4 Then
                Me.txCodGRPS.Text = ""
                iGps = 0
            ElseIf Indice = 5 Then
                ' Cancelling the group also clears the subgroup and disables its picker, since
                ' subgroups are listed per group.
                vrCodGrupo = 0
                Me.txDenomGrupo.Text = ""
                vrCodSubgrupo = 0
                Me.txDenomSubgrupo.Text = ""
                Me.cmdPLst(6).Enabled = False
            ElseIf Indice = 6 Then
                vrCodSubgrupo = 0
                Me.txDenomSubgrupo.Text = ""
            End If

        Else
            If Indice = 0 Then
                ' opCriQbr_Click clears the choice, so the option changes come first
                Me.opCriQbr(0).Value = True
                ' Selecting the specific option makes sImprime filter by the picked lotação.
                Me.optOpc(2).Value = True
                sLotac = Me.PL1.Retorno1
                Me.txNomeLotacao.Text = Me.PL1.Retorno2
            ElseIf Indice = 4 Then
                Me.opCriQbr(1).Value = True
                Me.optOpc(2).Value = True
                Me.txCodGRPS.Text = Me.PL1.Retorno2
                ' The GPS code comes from the first return value and its displayed text from the
                ' second.
                iGps = Me.PL1.Retorno1
            ElseIf Indice = 5 Then
                ' a new group: the subgroup must be chosen again from it
                vrCodGrupo = Me.PL1.Retorno1
                Me.txDenomGrupo.Text = Me.PL1.Retorno2
                vrCodSubgrupo = 0
                Me.txDenomSubgrupo.Text = ""
                ' The subgroup picker becomes available only once a group is set.
                Me.cmdPLst(6).Enabled = True
            ElseIf Indice = 6 Then
                vrCodSubgrupo = Me.PL1.Retorno1
                Me.txDenomSubgrupo.Text = Me.PL1.Retorno2
            End If
        End If
        Me.MousePointer = 0
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '----------------------------------------------------------------------------
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        ' Resets the wait cursor set by cmdPlst_Click, as PL1_Change does.
        Me.MousePointer = 0
    End Sub
End Class
