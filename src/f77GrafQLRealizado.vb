Option Strict Off
Option Explicit On
''' <summary>
''' Orçamento x Realizado: per competência of the period, the HR budget of a rubric group
''' (ORCAMENTO_RH) against what the payroll realised in one of its subgroups (FICHAFINANC_*), for
''' the company, a branch or a lotação. One GRAF_FINANCEIRO row per competência (report code
''' GRFORCR): ValorFinanc the realised, ValorInteiro the budget.
''' </summary>
Friend Class f77GrafQLRealizado
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Row object for GRAF_FINANCEIRO. sImprime sets the station, company and report code once,
    ''' then changes only Competencia and the two values for each row it writes.
    ''' </summary>
    Dim oGrfFin As New o76GrafFinanceiro

    ''' <summary>
    ''' Code of the chosen lotação, set or cleared by PL1_Change for index 0; it is read only when
    ''' optOpc(2) is set.
    ''' </summary>
    Dim sLotac As String = ""

    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Codes of the chosen rubric group and subgroup, set in PL1_Change. The group also filters the
    ''' subgroup picklist, and 0 means none is chosen.
    ''' </summary>
    Dim vrCodGrupo, vrCodSubgrupo As Short

    ''' <summary>Indexes follow the _00n suffix: 0 lotação, 5 group, 6 subgroup.</summary>
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    ''' <summary>
    ''' optOpc(0) is optOpc_002 and optOpc(2) is optOpc_000; tests use the array index: 0 company, 1
    ''' branch, 2 lotação.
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
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_005, cmdPLst_006, cmdPLst_000})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_001, optOpc_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>A competência (yyyymm) as a count of months, so that months can be subtracted.</summary>
    Private Function fMeses(ByVal lCompet As Integer) As Integer
        ' Integer division splits off the year. For example, 200011 gives 2000*12+11 = 24011 and
        ' 200102 gives 24014, three months apart.
        fMeses = (lCompet \ 100) * 12 + lCompet Mod 100
    End Function

    '----------------------------------------------------------------------------
    Private Sub sImprime()
        '-----------------------------------------
        On Error GoTo L1
        '-----------------------------------------
        Dim Rc As Short
        Dim RD As ADODB.Recordset
        Dim sSql As String
        Dim vParam() As Object

        Dim lDataIni As Integer
        Dim lDataFin As Integer
        Dim nroMeses As Integer
        Dim iMes As Integer
        Dim lCompet As Integer
        Dim iNroFilial As Short
        Dim sCodLotacao As String = ""

        ' 1-based, one slot per competência of the period
        Dim vtOrcado() As Double
        Dim vtRealizado() As Double
        Dim bTemDados As Boolean

        '-----------------------------------------
        ' grupo e subgrupo de rubricas
        '-----------------------------------------
        If Trim(Me.txDenomGrupo.Text) = "" Then
            CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
            Me.cmdPLst(5).SetFocus()
            Exit Sub
        End If
        If Trim(Me.txDenomSubgrupo.Text) = "" Then
            CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
            Me.cmdPLst(6).SetFocus()
            Exit Sub
        End If

        '-----------------------------------------
        ' verificando período
        '-----------------------------------------
        If Not VBLibrary.VB6Methods.IsDate6(Me.txeDataInicial.FormattedText) Then
            CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
            Me.txeDataInicial.SetFocus()
            Exit Sub
        End If
        If Not VBLibrary.VB6Methods.IsDate6(Me.txeDataFinal.FormattedText) Then
            CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
            Me.txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' Takes characters 7-10 (year) and 4-5 (month) of the dd/mm/yyyy text, so "01/11/2000"
        ' becomes 200011. Comparing these yyyymm numbers as integers gives the right order.
        lDataIni = Val(Mid(Me.txeDataInicial.FormattedText, 7, 4) & Mid(Me.txeDataInicial.FormattedText, 4, 2))
        lDataFin = Val(Mid(Me.txeDataFinal.FormattedText, 7, 4) & Mid(Me.txeDataFinal.FormattedText, 4, 2))
        If lDataIni > lDataFin Then
            CR77Lib.oErr.CR_Msg(283, 16, "Crítica")
            Me.txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' Valida intervalo de seleção de competências
        nroMeses = fMeses(lDataFin) - fMeses(lDataIni) + 1
        If nroMeses > 12 Then
            VBLibrary.VB6Methods.MsgBox6("O intervalo de seleção de competências abrange um período superior a 12 competências!", Microsoft.VisualBasic.MsgBoxStyle.Information + Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Crítica")
            Exit Sub
        End If

        ' verifica se foi informada a lotação
        If Me.optOpc(2).Value = True And Me.txNomeLotacao.Text = "" Then
            CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
            Me.cmdPLst(0).SetFocus()
            Exit Sub
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Exclui runs with only company, station and report code set, before any rows are written
        ' for this run.
        oGrfFin.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        oGrfFin.NroEstacao = CR77LibLogin.HSIS.NroEstacao
        oGrfFin.CodRelatorio = "GRFORCR"
        oGrfFin.Exclui(False)

        ' The budget is read at the level chosen: branch 0 is the company's, lotação "" the branch's.
        If Me.optOpc(0).Value = True Then
            iNroFilial = 0
        Else
            ' Branch number stored in ItemData by CR_sCarregaFiliais for the selected combo entry.
            iNroFilial = Me.cbFilial.ItemData(Me.cbFilial.ListIndex)
        End If
        If Me.optOpc(2).Value = True Then
            sCodLotacao = sLotac
        End If

        ' ReDim with nroMeses gives indexes 0 to nroMeses. Index 0 is never used, and months
        ' without data keep 0.
        ReDim vtOrcado(nroMeses)
        ReDim vtRealizado(nroMeses)

        '-----------------------------------------
        ' orçado
        '-----------------------------------------
        RD = CR77Lib.fConsulta("SELECT orcDataCompet, orcValor FROM ORCAMENTO_RH WHERE orcCodEmpresa = ? AND orcNroFilial = ?" &
                               " AND orcCodLotacao = ? AND orcCodGrupo = ? AND orcDataCompet >= ? AND orcDataCompet <= ?",
                               CR77LibLogin.HSIS.CodEmpresa, iNroFilial, sCodLotacao, vrCodGrupo, lDataIni, lDataFin)
        While Not RD.EOF
            ' Offset of the competência within the period: with start 200011, a row of 200101
            ' gives 24013 - 24011 + 1 = 3.
            iMes = fMeses(RD.Fields("orcDataCompet").Value) - fMeses(lDataIni) + 1
            ' Assigns rather than adds, so if two budget rows share a competência, the last one
            ' read wins.
            vtOrcado(iMes) = CR77Lib.oLib.CR_fFormataValor(RD.Fields("orcValor").Value)
            ' Budget rows alone are enough to print, even with nothing realised.
            bTemDados = True
            RD.MoveNext()
        End While

        '-----------------------------------------
        ' realizado: as f77GrafAbsenteismo sums a subgroup, the reference value on grouping type
        ' "R" and the money value on the others, times grrFatorMultipl / grrFatorDivisao, each
        ' line rounded to two decimals
        '-----------------------------------------
        sSql = "SELECT fihDataCompet, gsgCodGrupamento,"
        sSql = sSql & " SUM(ROUND(finValorReferencia * grrFatorMultipl / grrFatorDivisao, 2)) AS Referencia,"
        sSql = sSql & " SUM(ROUND(finValorMonetario * grrFatorMultipl / grrFatorDivisao, 2)) AS Monetario"
        sSql = sSql & " FROM FICHAFINANC_HEADER, FICHAFINANC_DETALHE, GRUPAMENTO_RUBRICA, GRUPAMENTO"
        sSql = sSql & " WHERE fihCodEmpresa = ? AND fihDataCompet >= ? AND fihDataCompet <= ?"
        ' Besides the competência range, the header's vigência must fall inside the typed start
        ' and end dates.
        sSql = sSql & " AND fihDtInicVigencia >= ? AND fihDtFimVigencia <= ?"
        sSql = sSql & " AND finCodPessoa = fihCodPessoa AND finDataCompet = fihDataCompet AND finTipoFolha = fihTipoFolha"
        sSql = sSql & " AND finTipoFolhaSecund = fihTipoFolhaSecund AND finDtInicVigencia = fihDtInicVigencia AND finCaracFolha = fihCaracFolha"
        sSql = sSql & " AND finCodigoRubrica = grrCodigoRubrica AND grrCodEmpresa = gsgCodEmpresa AND grrCodGrupo = gsgCodGrupo"
        sSql = sSql & " AND grrCodSubGrupo = gsgCodSubGrupo AND grrCodEmpresa = ? AND grrCodGrupo = ? AND grrCodSubGrupo = ?"
        ' The order follows the placeholders: company, start and end competência, start and end
        ' date, then P_EmpRubrica (not the login company) for the rubric grouping, group and
        ' subgroup. The branch and lotação are appended below in the same order as their SQL text.
        vParam = New Object() {CR77LibLogin.HSIS.CodEmpresa, lDataIni, lDataFin, CDate(Me.txeDataInicial.FormattedText),
                               CDate(Me.txeDataFinal.FormattedText), CR77Lib.P_EmpRubrica, vrCodGrupo, vrCodSubgrupo}
        ' Scopes 1 and 2 both filter by branch; only scope 2 adds the lotação.
        If Me.optOpc(0).Value = False Then
            sSql = sSql & " AND fihNroFilial = ?"
            ' ReDim Preserve grows the array by one and keeps the existing values, so the new
            ' value lands in the last slot.
            ReDim Preserve vParam(UBound(vParam) + 1)
            vParam(UBound(vParam)) = iNroFilial
        End If
        If Me.optOpc(2).Value = True Then
            sSql = sSql & " AND fihCodLotacao = ?"
            ReDim Preserve vParam(UBound(vParam) + 1)
            vParam(UBound(vParam)) = sCodLotacao
        End If
        ' One competência can return several rows, one per grouping code; the loop below adds them
        ' into the same slot.
        sSql = sSql & " GROUP BY fihDataCompet, gsgCodGrupamento"

        RD = CR77Lib.fConsulta(sSql, vParam)
        While Not RD.EOF
            iMes = fMeses(RD.Fields("fihDataCompet").Value) - fMeses(lDataIni) + 1
            ' The grouping code is trimmed and upper-cased, so "r " also selects the reference
            ' sum.
            If UCase(Trim(RD.Fields("gsgCodGrupamento").Value & "")) = "R" Then
                vtRealizado(iMes) = vtRealizado(iMes) + CR77Lib.oLib.CR_fFormataValor(RD.Fields("Referencia").Value)
            Else
                vtRealizado(iMes) = vtRealizado(iMes) + CR77Lib.oLib.CR_fFormataValor(RD.Fields("Monetario").Value)
            End If
            bTemDados = True
            RD.MoveNext()
        End While

        ' bTemDados is still False only if neither the budget nor the realised query returned a
        ' row.
        If Not bTemDados Then
            CR77Lib.oErr.CR_Msg(289, 16, "Crítica")
            GoTo L2
        End If

        '-----------------------------------------
        ' uma linha por competência do período
        '-----------------------------------------
        With oGrfFin
            ' The break types follow the scope: 1 company, 2 branch, 3 branch with lotação break.
            .TipoRelatorio = 1
            .TipoQuebraLotacao = 0
            If Me.optOpc(0).Value = True Then
                .TipoQuebraRelatorio = 1
            ElseIf Me.optOpc(1).Value = True Then
                .TipoQuebraRelatorio = 2
            Else
                .TipoQuebraRelatorio = 3
                .TipoQuebraLotacao = 1
            End If
            ' With company scope, iNroFilial is 0, the same level used to read the budget.
            .NroFilial = iNroFilial
            If Me.optOpc(2).Value = True Then
                .CodLotacao = sCodLotacao
            Else
                .CodLotacao = "XXXXXXXXXXXXXXXXX"
            End If
            .CodGPS = 0
            .CodArea = "XXXXXXXXXXXXXXXXX"
            .CodPessoa = 0
            ' Every row carries the subgroup as its break, described as "code - name".
            .CodQuebra = vrCodSubgrupo
            .DenomQuebra = CStr(vrCodSubgrupo) & " - " & Trim(Me.txDenomSubgrupo.Text)
            lCompet = lDataIni
            ' Writes one row for every competência of the period, including months with no data,
            ' which go out with 0 in both values.
            For iMes = 1 To nroMeses
                .Competencia = lCompet
                .ValorFinanc = vtRealizado(iMes)
                .ValorInteiro = vtOrcado(iMes)
                Call .SalvaDireto(1, False)
                ' yyyy12 is followed by (yyyy+1)01
                If lCompet Mod 100 = 12 Then
                    ' Adding 89 moves from month 12 to month 1 of the next year: 200012 + 89 =
                    ' 200101.
                    lCompet = lCompet + 89
                Else
                    lCompet = lCompet + 1
                End If
            Next
        End With
        Call oGrfFin.SalvaDireto(9, False)

        '-----------------------------------------
        'seta formulas do relatorio
        '-----------------------------------------
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        Report1.LogOnServer((CR77Lib.CR_oRegConexao.FonteDados), (CR77Lib.CR_oRegConexao.UserID), (CR77Lib.CR_oRegConexao.UserPWD))

        ' Restricts the report to the GRFORCR rows of this station and company written above.
        sSql = "{GRAF_FINANCEIRO.NroEstacao} = " & CR77LibLogin.HSIS.NroEstacao
        sSql = sSql & " AND {GRAF_FINANCEIRO.CodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
        sSql = sSql & " AND {GRAF_FINANCEIRO.CodRelatorio} = 'GRFORCR'"

        Report1.SelectionFormula = sSql

        ' The formula numbers 0 to 2 are the slots of SetFormula; the chart title is the group
        ' name, while the subgroup goes in DenomQuebra.
        Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
        Report1.SetFormula("Periodo= '" & Me.txeDataInicial.FormattedText & " a " & Me.txeDataFinal.FormattedText & "'", 1)
        Report1.SetFormula("TituloGrafico= '" & Trim(Me.txDenomGrupo.Text) & "'", 2)
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("raorcr", False, 0)

        ' Action(1) returns False on failure, and the manager's error code and message are then
        ' shown.
        If Not Report1.Action(1) Then
            Rc = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

' Reached after printing, after finding no data, and from L1; it restores the default cursor.
L2:
        Me.MousePointer = 0
        Exit Sub
        '-----------------------------------------
L1:
        Rc = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L2

    End Sub

    Private Sub cmdPlst_Click(ByRef Index As Short)
        '----------------------------------------------------------------------------
        Me.MousePointer = 11

        Me.PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        Call CR77LibLogin.SetaConexao(Me.PL1.DBConexao)
        ' PL1 returns this index to PL1_Change as Indice, which decides which fields receive the
        ' pick.
        Me.PL1.Indice = Index
        Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.PLSimples

        Select Case Index
            Case 0
                Me.PL1.Titulo = "Lotação"
                Me.PL1.Campo1 = "lotCodLotacao"
                Me.PL1.Campo2 = "lotDenominacao"
                ' Only lotações of P_EmpLotac with lotHabilitado = 0 are offered.
                Me.PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & CR77Lib.P_EmpLotac & "' AND lotHabilitado=0"
                Me.PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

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
                ' Subgroups are limited to the current vrCodGrupo; cmdPLst(6) is enabled only
                ' after a group is picked.
                Me.PL1.Sql = "GRUPAMENTO WHERE gsgCodEmpresa='" & CR77Lib.P_EmpRubrica & "' AND gsgCodGrupo = " & vrCodGrupo
                Me.PL1.SqlOrdCod = "ORDER BY gsgCodSubGrupo ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY gsgDenomGrupamento ASC"
        End Select

        Me.PL1.Ativa()
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Errors in Unload6 are ignored here; sImprime traps its own errors through L1.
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
        Me.txeDataInicial.Text = VBLibrary.VB6VariantMethods.DateAdd6("m", 1, Me.txeDataInicial.FormattedText)
        Me.txeDataInicial.Text = VBLibrary.VB6VariantMethods.DateAdd6("yyyy", -1, Me.txeDataInicial.FormattedText)

        Me.txeDataFinal.Text = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & CStr(Year(Today)), "dd/mm/yyyy", 0, 0)
        Me.txeDataFinal.Text = VBLibrary.VB6VariantMethods.DateAdd6("m", 1, Me.txeDataFinal.FormattedText)
        ' End date: the 1st of the next month minus one day, which is the last day of the current
        ' month. Together with the start, the default period spans 12 competências, the maximum
        ' allowed.
        Me.txeDataFinal.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, Me.txeDataFinal.FormattedText)

        '----------------------------
        ' carrega combo de filial
        '----------------------------
        Call CR77Lib.oModObj.CR_sCarregaFiliais(Me.cbFilial, 2)

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' Undone by the decrement in Form_Unload.
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
    End Sub

    '--------------------------------
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        '--------------------------------
        If Status = False Then
            If Indice = 0 Then
                sLotac = ""
                Me.txNomeLotacao.Text = ""
            ElseIf Indice = 5 Then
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
                ' Picking a lotação switches the scope to lotação, so sImprime uses it.
                Me.optOpc(2).Value = True
                sLotac = Me.PL1.Retorno1
                Me.txNomeLotacao.Text = Me.PL1.Retorno2
            ElseIf Indice = 5 Then
                ' a new group: the subgroup must be chosen again from it
                vrCodGrupo = Me.PL1.Retorno1
                Me.txDenomGrupo.Text = Me.PL1.Retorno2
                vrCodSubgrupo = 0
                Me.txDenomSubgrupo.Text = ""
                Me.cmdPLst(6).Enabled = True
            ElseIf Indice = 6 Then
                ' Retorno1 is converted to Short by Option Strict Off rules when stored.
                vrCodSubgrupo = Me.PL1.Retorno1
                Me.txDenomSubgrupo.Text = Me.PL1.Retorno2
            End If
        End If
        Me.MousePointer = 0
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '----------------------------------------------------------------------------
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        ' Restores the cursor set to busy in cmdPlst_Click, also when the picklist reports an
        ' error.
        Me.MousePointer = 0
    End Sub
End Class
