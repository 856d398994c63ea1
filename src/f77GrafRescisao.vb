' Builds the termination chart report: the user picks person types, a period of up to 12 monthly
' competences, and either exit reasons or termination causes, and rows are tallied into the graph
' table through oGrfAf. The load routines fill the three checked lists and size the code arrays.
' The print routine parses the selections, builds one shared WHERE clause for a count query and
' then an ordered detail query, and writes zero rows plus one increment per matching termination.
' It then points the report at the rows keyed by station, company and 'GRFARESC'. The picklist PL1
' supplies the specific lotação, GPS or area and the lotação structure used by the filters.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class f77GrafRescisao
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Writes the graph rows. Form_Load must give it a database class and connection before
    ''' cmdImprime_Click clears or saves rows through it.
    ''' </summary>
    Private oGrfAf As New o76GrafAfastamento
    ''' <summary>
    ''' Shared by both scan loops in cmdImprime_Click. The second loop continues from wherever the
    ''' first one stopped, with no requery or rewind.
    ''' </summary>
    Private dset As ADODB.Recordset

    ''' <summary>
    ''' Comma-joined codes of the selected person types and reasons, passed to the report as header
    ''' formulas.
    ''' </summary>
    Private DescrTpPes As String = ""
    Private DescrMotDeslig As String = ""
    ''' <summary>
    ''' Hold the specific lotação, area and GPS chosen in the picklist. opCriQbr_Click clears them
    ''' whenever the grouping criterion changes.
    ''' </summary>
    Private sLotac As String = ""
    Private sArea As String = ""
    Private iGps As Short
    ''' <summary>
    ''' Person code of the previous detail row. The zero-fill block runs only when this changes, so
    ''' it depends on the detail query keeping each person's rows adjacent.
    ''' </summary>
    Private lCodPessoaAnt As Integer
    ''' <summary>
    ''' Structure number returned by picklist index 2. CR_f76LotacaoNroPosicoes turns it into the
    ''' number of leading lotação positions to compare.
    ''' </summary>
    Private nroPrm As Short
    ''' <summary>
    ''' One-based array of the selected person-type codes. It is sized in sCarregaTpPess to the
    ''' number of list items, so any selection fits in indexes 1..p.
    ''' </summary>
    Private vtTpPess() As Object
    ''' <summary>
    ''' One-based array of the selected codes, used for exit reasons or termination causes depending
    ''' on opAvaliacao. vtNmMotDeslig holds the matching names at the same indexes.
    ''' </summary>
    Private vtMotDeslig() As Object
    Private vtNmMotDeslig() As Object
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    Public opAvaliacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opEstrLot As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opCriQbr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opGeracao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpcEmis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    ''' <summary>
    ''' Builds the designer controls first and then wraps them in control arrays, so Index-based
    ''' handlers can address them as opCriQbr(0), optOpc(2) and so on.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opAvaliacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAvaliacao_001, opAvaliacao_000})
        opEstrLot = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEstrLot_000, opEstrLot_001})
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_002, cmdPLst_001})
        opCriQbr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCriQbr_001, opCriQbr_000, opCriQbr_002})
        opGeracao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGeracao_001, opGeracao_000})
        optOpcEmis = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpcEmis_000, optOpcEmis_001, optOpcEmis_002})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_001, optOpc_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Fills the cause list from CAUSARES as "code - name" and makes sure the shared reason arrays
    ''' also have room for every cause. Form_Load calls it after sCarregaMotDeslig so it can compare
    ''' against the size that routine left.
    ''' </summary>
    Private Sub sCarregaCauResc(ByRef pLstCauResc As VBLibrary.VB6CheckedListBox)

        Dim wSQL As String = ""
        Dim i As Short
        Dim wRset As ADODB.Recordset
        Dim Resp As Short

        On Error GoTo TrataErro
        wSQL = "SELECT * FROM CAUSARES ORDER BY cadcodDetAssunto"
        ' Runs the query with ADO Execute. An empty table leaves the list empty and the arrays
        ' untouched.
        wRset = HSIS.BDConexao.Execute(wSQL, , 0)
        i = 0
        If Not wRset.EOF Then
            Do While Not wRset.EOF
                ' The " - " separator matters: cmdImprime_Click splits the item at its first
                ' hyphen to recover the code and the name.
                pLstCauResc.AddItem(wRset.Fields("cadCodDetAssunto").Value & " - " & wRset.Fields("cadDenominacao").Value, -1)
                i = i + 1
                wRset.MoveNext()
            Loop
            ' Only grows the arrays. If the exit-reason list already sized them at least as large,
            ' they are kept, so vtMotDeslig fits whichever list is selected. Example: 30 reasons
            ' and 12 causes leave the bound at 30.
            If VBLibrary.VB6ArrayMethods.UBound6(vtMotDeslig, 1) < i Then
                ReDim vtMotDeslig(i)
                ReDim vtNmMotDeslig(i)
            End If
        End If

TrataErroL:
        wRset = Nothing
        wSQL = ""
        Exit Sub
TrataErro:
        ' A reply of 4 resumes at the failing statement, 5 resumes at the next one, and any other
        ' reply leaves through the cleanup label.
        Resp = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carga Causas de Rescisão")
        Select Case Resp
            Case 4
                Resume
            Case 5
                Resume Next
        End Select
        Resume TrataErroL
    End Sub
    ''' <summary>
    ''' Fills the exit-reason list from MOTVOSAI and sizes vtMotDeslig and vtNmMotDeslig to the row
    ''' count. sCarregaCauResc may enlarge them afterwards.
    ''' </summary>
    Private Sub sCarregaMotDeslig(ByRef pLstMotDeslig As VBLibrary.VB6CheckedListBox)
        Dim wSQL As String = ""
        Dim i As Short
        Dim wRset As ADODB.Recordset
        Dim Resp As Short

        On Error GoTo TrataErro
        wSQL = "SELECT * FROM MOTVOSAI ORDER BY cadcodDetAssunto"
        wRset = HSIS.BDConexao.Execute(wSQL, , 0)
        i = 0
        If Not wRset.EOF Then
            Do While Not wRset.EOF
                pLstMotDeslig.AddItem(wRset.Fields("cadCodDetAssunto").Value & " - " & wRset.Fields("cadDenominacao").Value, -1)
                i = i + 1
                wRset.MoveNext()
            Loop
            ' ReDim without Preserve discards any contents. This is harmless here because the
            ' arrays are filled only at print time.
            ReDim vtMotDeslig(i)
            ReDim vtNmMotDeslig(i)
        End If

TrataErroL:
        wRset = Nothing
        wSQL = ""
        Exit Sub
TrataErro:
        Resp = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carga Motivo Desligamento")
        Select Case Resp
            Case 4
                Resume
            Case 5
                Resume Next
        End Select
        Resume TrataErroL
    End Sub
    ''' <summary>
    ''' The clear-all and select-all buttons below only toggle the Selected flags. The print routine
    ''' reads those flags again on every run.
    ''' </summary>
    Private Sub cmdDesmCauRescTodos_Click() Handles cmdDesmCauRescTodos.Click
        Dim i As Short
        For i = 0 To lstCauResc.ListCount - 1
            lstCauResc.Selected(i) = False
        Next
    End Sub
    Private Sub cmdDesmMotDeslTodos_Click() Handles cmdDesmMotDeslTodos.Click
        Dim i As Short
        For i = 0 To lstMotDeslig.ListCount - 1
            lstMotDeslig.Selected(i) = False
        Next
    End Sub
    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        Dim i As Short
        For i = 0 To lstTpPes.ListCount - 1
            lstTpPes.Selected(i) = False
        Next
    End Sub
    ''' <summary>
    ''' Validates the selections, writes the per-person, per-reason, per-competence rows through
    ''' oGrfAf, and opens the report. Any validation failure leaves before anything is written. Once
    ''' the work starts, every exit, including errors, goes through Fim.
    ''' </summary>
    Private Sub cmdImprime_Click() Handles cmdImprime.Click

        Dim lIGrafNew As Integer
        Dim iNroPos As Short

        Dim c As String = ""
        Dim i, p As Short
        Dim j As Short
        Dim iQtdComp As Short
        Dim wAchou As Boolean
        Dim wSQL, wSQLDetl As String
        Dim LIni, LFim, lX As Integer
        Dim Nro As Short
        Dim wMesAtu As Short
        Dim wAnoAtu As Short
        Dim DtaIni As Object
        Dim DtaFim As Object
        Dim iUltDiaMes As Short
        Dim Resp As Short

        On Error GoTo ErrorHandler
        DescrTpPes = ""
        p = 0
        ' Collects the checked person types. The code is the text before the first hyphen, trimmed
        ' for the SQL filter but kept untrimmed in DescrTpPes.
        For i = 0 To lstTpPes.ListCount - 1
            If lstTpPes.Selected(i) Then
                c = lstTpPes.List(i)
                j = InStr(c, "-")
                c = VB.Left(c, j - 1)
                p = p + 1
                vtTpPess(p) = Trim(c)
                If DescrTpPes = "" Then
                    DescrTpPes = c
                Else
                    DescrTpPes = DescrTpPes & "," & c
                End If
            End If
        Next i
        ' Without at least one person type, the OR group built later would have no opening
        ' parenthesis.
        If p = 0 Then
            oErr.CR_Msg(264, vbInformation + vbOKOnly, "Crítica")
            lstTpPes.SetFocus()
            Exit Sub
        End If
        DescrMotDeslig = ""
        Nro = 0
        ' opAvaliacao(0) selects exit reasons and anything else selects termination causes. Both
        ' branches fill the same arrays, and Nro counts the selected entries.
        If opAvaliacao(0).Value Then
            For i = 0 To lstMotDeslig.ListCount - 1
                If lstMotDeslig.Selected(i) Then
                    c = lstMotDeslig.List(i)
                    j = InStr(c, "-")
                    c = VB.Left(c, j - 1)
                    Nro = Nro + 1
                    vtMotDeslig(Nro) = Trim(c)
                    If DescrMotDeslig = "" Then
                        DescrMotDeslig = c
                    Else
                        DescrMotDeslig = DescrMotDeslig & "," & c
                    End If
                    ' The name is everything after the first hyphen. For an item "07 - Name" the
                    ' code becomes "07" after Trim, and the name keeps the leading space from the
                    ' separator.
                    c = lstMotDeslig.List(i)
                    c = Mid(c, j + 1)
                    vtNmMotDeslig(Nro) = c
                End If
            Next i
            If Nro = 0 Then
                VBLibrary.VB6Methods.MsgBox6("Nenhum Motivo de Desligamento foi selecionado!", MsgBoxStyle.Information, "Crítica")
                lstMotDeslig.SetFocus()
                Exit Sub
            End If
        Else
            For i = 0 To lstCauResc.ListCount - 1
                If lstCauResc.Selected(i) Then
                    c = lstCauResc.List(i)
                    j = InStr(c, "-")
                    c = VB.Left(c, j - 1)
                    Nro = Nro + 1
                    vtMotDeslig(Nro) = Trim(c)
                    If DescrMotDeslig = "" Then
                        DescrMotDeslig = c
                    Else
                        DescrMotDeslig = DescrMotDeslig & "," & c
                    End If
                    c = lstCauResc.List(i)
                    c = Mid(c, j + 1)
                    vtNmMotDeslig(Nro) = c
                End If
            Next i
            If Nro = 0 Then
                VBLibrary.VB6Methods.MsgBox6("Nenhum Tipo de Causa de Rescisao foi selecionado!", MsgBoxStyle.Information, "Crítica")
                lstCauResc.SetFocus()
                Exit Sub
            End If
        End If
        If Not VBLibrary.VB6Methods.IsDate6(txeDataInicial.FormattedText) Then
            oErr.CR_Msg(535, vbOKOnly + vbCritical, "Crítica")
            txeDataInicial.SetFocus()
            Exit Sub
        End If
        If Not VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
            oErr.CR_Msg(535, vbOKOnly + vbCritical, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If
        ' Turns each date into a yyyymm number. Example: "01/03/2024" gives Mid 7,4 = "2024" and
        ' Mid 4,2 = "03", so LIni = 202403. The range check therefore compares whole months only.
        LIni = Val(Mid(txeDataInicial.FormattedText, 7, 4) & Mid(txeDataInicial.FormattedText, 4, 2))
        LFim = Val(Mid(txeDataFinal.FormattedText, 7, 4) & Mid(txeDataFinal.FormattedText, 4, 2))
        If LIni > LFim Then
            oErr.CR_Msg(283, vbOKOnly + vbCritical, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If
        ' Counts the competences inclusively. Each pass steps yyyymm by one month and rolls month
        ' 13 into January of the next year (202412 becomes 202501). From 202403 to 202502 the
        ' count is 12, and to 202503 it is 13, which is rejected.
        iQtdComp = 0
        lX = LIni
        Do
            iQtdComp = iQtdComp + 1
            wAnoAtu = Val(VB.Left(lX, 4))
            wMesAtu = Val(VB.Right(lX, 2))
            wMesAtu = wMesAtu + 1
            If wMesAtu = 13 Then
                wAnoAtu = wAnoAtu + 1
                wMesAtu = 1
            End If
            lX = VBLibrary.VB6Methods.Format6(wAnoAtu, "000#", 0, 0) & VBLibrary.VB6Methods.Format6(wMesAtu, "0#", 0, 0)
        Loop While lX <= LFim
        If iQtdComp > 12 Then
            VBLibrary.VB6Methods.MsgBox6("O intervalo de seleção de competências abrange um período superior a 12 competências!", MsgBoxStyle.Information, "Crítica")
            Exit Sub
        End If

        ' optOpc(2) filters on the picklist choice, so the chosen item's name must be present.
        If optOpc(2).Value Then
            If Trim(txNomeSelEspecifica.Text) = "" Then
                VBLibrary.VB6Methods.MsgBox6("Informe a seleção específica!", MsgBoxStyle.Information, "Crítica")
                cmdPLst(1).SetFocus()
                Exit Sub
            End If
        End If
        ' iNroPos is the lotação prefix length, set only under lotação grouping. With structure
        ' grouping by lotação it comes from the chosen structure, which must have been picked.
        ' Otherwise it is 17, and it is only read under that same grouping.
        If opCriQbr(0).Value Then
            If opEstrLot(1).Value Then
                If optOpcEmis(2).Value Then
                    If txSubDvLot.Text = "" Then
                        oErr.CR_Msg(449, vbCritical + vbOKOnly, "Crítica")
                        cmdPLst(2).SetFocus()
                        Exit Sub
                    Else
                        iNroPos = oModObj.CR_f76LotacaoNroPosicoes(nroPrm)
                    End If
                Else
                    iNroPos = 17
                End If
            Else
                iNroPos = 17
            End If
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Deletes the earlier rows for this station and report code so the new tally starts from
        ' nothing.
        With oGrfAf
            .NroEstacao = HSIS.NroEstacao
            .CodRelatorio = "GRFARESC"
            .Exclui(False, -1)
        End With
        With oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = False
            .CR_iTituloJanela = "Gráficos Desligamentos/Rescisões"
            .CR_iTituloProcesso = "Processando..."
        End With
        ' wSQLDetl is the shared FROM/WHERE text. The count query and the detail query both use
        ' it, so they see the same rows.
        wSQLDetl = " FROM"
        wSQLDetl = wSQLDetl & " MATRICULA_EXTERNA, PESSOA_PESS, PESSOA_FUNC, PESSOA_FIS_FUNC"
        ' CAD_AREA_LOTACAO is joined only when the area criterion is combined with emission by
        ' lotação/area, because only then are CodArea's filter and ordering used.
        If optOpcEmis(2).Value AndAlso opCriQbr(2).Value Then
            wSQLDetl = wSQLDetl & " ,CAD_AREA_LOTACAO"
        End If
        ' Text values are embedded with doubled single quotes. Numeric values such as the filial
        ' ItemData and iGps are embedded as they are.
        wSQLDetl = wSQLDetl & " WHERE mteCodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        wSQLDetl = wSQLDetl & " AND mteCodPessoa = pesCodPessoa"
        wSQLDetl = wSQLDetl & " AND pesCodPessoa = pfuCodPessoa"
        wSQLDetl = wSQLDetl & " AND pfuCodPessoa = pffCodPessoa"
        If optOpcEmis(2).Value AndAlso opCriQbr(2).Value Then
            wSQLDetl = wSQLDetl & " AND pfuCodLotacao=CodLotacao"
        End If
        If optOpc(1).Value Then
            wSQLDetl = wSQLDetl & " AND mteNroFilial = " & cbFilial.ItemData(cbFilial.ListIndex)
        ElseIf optOpc(2).Value Then
            wSQLDetl = wSQLDetl & " AND mteNroFilial = " & cbFilial.ItemData(cbFilial.ListIndex)
            If opCriQbr(0).Value Then
                If opEstrLot(0).Value Then
                    wSQLDetl = wSQLDetl & " AND pfuCodLotacao = '" & Replace(sLotac, "'", "''") & "'"
                Else
                    ' Compares only the first iNroPos characters of the lotação, with the
                    ' substring function chosen by database class: Mid for 0, Substr for 1 and 3,
                    ' Substring for 2. Any other class adds no lotação condition.
                    If HSIS.BDClasse = 0 Then
                        wSQLDetl = wSQLDetl & " AND mid(pfuCodLotacao,1," & iNroPos & ") = '" & Replace(VB.Left(sLotac, iNroPos), "'", "''") & "'"
                    ElseIf HSIS.BDClasse = 1 Then
                        wSQLDetl = wSQLDetl & " AND Substr(pfuCodLotacao,1," & iNroPos & ") = '" & Replace(VB.Left(sLotac, iNroPos), "'", "''") & "'"
                    ElseIf HSIS.BDClasse = 2 Then
                        wSQLDetl = wSQLDetl & " AND Substring(pfuCodLotacao,1," & iNroPos & ") = '" & Replace(VB.Left(sLotac, iNroPos), "'", "''") & "'"
                    ElseIf HSIS.BDClasse = 3 Then
                        wSQLDetl = wSQLDetl & " AND Substr(pfuCodLotacao,1," & iNroPos & ") = '" & Replace(VB.Left(sLotac, iNroPos), "'", "''") & "'"
                    End If

                End If
            ElseIf opCriQbr(1).Value Then
                wSQLDetl = wSQLDetl & " AND pfuCodGRPS = " & iGps
            Else
                wSQLDetl = wSQLDetl & " AND CodArea = '" & Replace(sArea, "'", "''") & "'"
            End If
        End If
        ' Builds "(pesTipoPessoa = 'A' OR pesTipoPessoa = 'B')". The earlier check that p is at
        ' least 1 makes the closing parenthesis below always balanced.
        For i = 1 To p
            If i = 1 Then
                wSQLDetl = wSQLDetl & " AND (pesTipoPessoa = '" & Replace(vtTpPess(i), "'", "''") & "'"
            Else
                wSQLDetl = wSQLDetl & " OR pesTipoPessoa = '" & Replace(vtTpPess(i), "'", "''") & "'"
            End If
        Next i
        wSQLDetl = wSQLDetl & ")"
        ' Both ends are inclusive and use the full dates typed, not whole months. oLib formats the
        ' literals for the database class.
        wSQLDetl = wSQLDetl & " AND pffDtRescisao <= " & oLib.CR_FormatData(txeDataFinal.FormattedText, HSIS.BDClasse)
        wSQLDetl = wSQLDetl & " AND pffDtRescisao >=" & oLib.CR_FormatData(txeDataInicial.FormattedText, HSIS.BDClasse)
        wSQL = "SELECT Count(mteCodPessoa) as Total"
        wSQL = wSQL & wSQLDetl
        dset = HSIS.BDConexao.Execute(wSQL, , 0)
        ' No matching rows ends the run with message 289, before any row is written.
        If dset.Fields("Total").Value = 0 Then
            oErr.CR_Msg(289, vbCritical + vbOKOnly, "Crítica")
            oProgresso.CR_Termina()
            GoTo Fim
        End If
        Dim iFator As Object
        ' Progress step per row. Example: 250 rows give 0.4, so 100 percent is reached after the
        ' last row.
        iFator = 100 / dset.Fields("Total").Value
        wSQL = "SELECT * "
        wSQL = wSQL & wSQLDetl
        ' Sorting by the break key, then person, then date keeps each person's rows together
        ' inside a group, which the lCodPessoaAnt check relies on.
        If optOpcEmis(0).Value Then
            ' empresa
            wSQL = wSQL & " ORDER BY mteCodPessoa, pffDtRescisao ASC"
        ElseIf optOpcEmis(1).Value Then
            ' filial 
            wSQL = wSQL & " ORDER BY mteNroFilial,  mteCodPessoa, pffDtRescisao ASC"
        ElseIf optOpcEmis(2).Value Then
            ' lotação
            If opCriQbr(0).Value Then
                If opEstrLot(1).Value Then
                    If HSIS.BDClasse = 0 Then
                        wSQL = wSQL & " ORDER BY mteNroFilial, Mid(pfuCodLotacao, 1, " & iNroPos & "),  mteCodPessoa, pffDtRescisao ASC"
                    ElseIf HSIS.BDClasse = 1 Then
                        wSQL = wSQL & " ORDER BY mteNroFilial, Substr(pfuCodLotacao, 1, " & iNroPos & "),  mteCodPessoa, pffDtRescisao ASC"
                    ElseIf HSIS.BDClasse = 2 Then
                        wSQL = wSQL & " ORDER BY mteNroFilial, Substring(pfuCodLotacao, 1, " & iNroPos & "),  mteCodPessoa, pffDtRescisao ASC"
                    ElseIf HSIS.BDClasse = 3 Then
                        wSQL = wSQL & " ORDER BY mteNroFilial, Substr(pfuCodLotacao, 1, " & iNroPos & "),  mteCodPessoa, pffDtRescisao ASC"
                    End If

                Else
                    wSQL = wSQL & " ORDER BY mteNroFilial, pfuCodLotacao, mteCodPessoa, pffDtRescisao ASC"
                End If
            ElseIf opCriQbr(1).Value Then
                ' GPS
                wSQL = wSQL & " ORDER BY mteNroFilial, pfuCodGRPS, mteCodPessoa, pffDtRescisao ASC"
            Else
                ' Área Fisíca
                wSQL = wSQL & " ORDER BY mteNroFilial, CodArea, mteCodPessoa, pffDtRescisao ASC"
            End If
        End If
        dset = HSIS.BDConexao.Execute(wSQL, , 0)
        ' Skips rows whose code is filled but not selected. It stops at the first row with a
        ' selected code or with a null code; a blank exit-reason code also stops it. Those rows
        ' are kept by the second loop too.
        Do While Not dset.EOF
            If opAvaliacao(0).Value Then
                If IsDBNull(dset.Fields("pffCodMotivoSaida").Value) Then
                    Exit Do
                End If
                If Trim(dset.Fields("pffCodMotivoSaida").Value) = "" Then
                    Exit Do
                End If
                wAchou = False
                For i = 1 To Nro
                    If Trim(dset.Fields("pffCodMotivoSaida").Value) = vtMotDeslig(i) Then
                        wAchou = True
                        Exit For
                    End If
                Next
                If wAchou Then
                    Exit Do
                End If
            Else
                If IsDBNull(dset.Fields("pffCausaResc").Value) Then
                    Exit Do
                End If
                wAchou = False
                For i = 1 To Nro
                    If Trim(dset.Fields("pffCausaResc").Value) = vtMotDeslig(i) Then
                        wAchou = True
                        Exit For
                    End If
                Next
                If wAchou Then
                    Exit Do
                End If
            End If
            lIGrafNew = lIGrafNew + 1
            oProgresso.CR_SetProgresso("Gráficos Desligamentos/Rescisões", lIGrafNew * iFator)
            dset.MoveNext()
        Loop

        ' Reaching the end here means no row qualified, so the user gets the same no-data message
        ' as for an empty count.
        If dset.EOF Then
            oErr.CR_Msg(289, vbCritical + vbOKOnly, "Crítica")
            oProgresso.CR_Termina()
            GoTo Fim
        End If
        With oGrfAf
            .NroEstacao = HSIS.NroEstacao
            .CodRelatorio = "GRFARESC"
            .CodEmpresa = HSIS.CodEmpresa
            ' TipoRelatorio records the criterion (1 lotação, 2 GPS, 3 area). TipoQuebraRelatorio
            ' records the emission break (1 company, 2 filial, 3 lotação/criterion).
            ' TipoQuebraLotacao is 1 for full lotação and 2 for prefix grouping.
            If opCriQbr(0).Value Then
                .TipoRelatorio = 1
            ElseIf opCriQbr(1).Value Then
                .TipoRelatorio = 2
            Else
                .TipoRelatorio = 3
            End If
            If optOpcEmis(0).Value Then
                ' empresa
                .TipoQuebraRelatorio = 1
                .TipoQuebraLotacao = 0
            ElseIf optOpcEmis(1).Value Then
                ' filial
                .TipoQuebraRelatorio = 2
                .TipoQuebraLotacao = 0
            Else
                ' lotação
                .TipoQuebraRelatorio = 3
                If opCriQbr(0).Value Then
                    If opEstrLot(0).Value Then
                        .TipoQuebraLotacao = 1
                    Else
                        .TipoQuebraLotacao = 2
                    End If
                Else
                    .TipoQuebraLotacao = 0
                End If
            End If
        End With
        ' Progress restarts at zero for the remaining rows, and lCodPessoaAnt is reset so the
        ' first row always triggers the zero-fill.
        lIGrafNew = 0
        lCodPessoaAnt = 0
        Do While Not dset.EOF
            If opAvaliacao(0).Value Then
                ' A missing or blank exit reason is still tallied, under "XX-Sem Motivo" below. A
                ' code that is filled but not selected skips straight to the next row.
                If IsDBNull(dset.Fields("pffCodMotivoSaida").Value) Then
                    GoTo Proxr
                End If
                If Trim(dset.Fields("pffCodMotivoSaida").Value) = "" Then
                    GoTo Proxr
                End If
                wAchou = False
                For i = 1 To Nro
                    If Trim(dset.Fields("pffCodMotivoSaida").Value) = vtMotDeslig(i) Then
                        wAchou = True
                        Exit For
                    End If
                Next
                If Not wAchou Then
                    GoTo ProxReg
                End If
            Else
                ' A null cause is kept and tallied as "XX". A non-null cause must be among the
                ' selected ones.
                If Not IsDBNull(dset.Fields("pffCausaResc").Value) Then
                    wAchou = False
                    For i = 1 To Nro
                        If Trim(dset.Fields("pffCausaResc").Value) = vtMotDeslig(i) Then
                            wAchou = True
                            Exit For
                        End If
                    Next
                    If Not wAchou Then
                        GoTo ProxReg
                    End If
                End If
            End If
Proxr:
            ' On a new person, sets the break keys. Keys that don't apply get 0 or the x-filled
            ' text, so every row carries a value in each key column.
            If lCodPessoaAnt <> dset.Fields("mteCodPessoa").Value Then
                If optOpcEmis(0).Value Then
                    '' Empresa
                    oGrfAf.NroFilial = 0
                    oGrfAf.CodLotacao = "xxxxxxxxxxxxxxxxx"
                    oGrfAf.CodGPS = 0
                    oGrfAf.CodArea = "xxxxxxxxxxxxxxxxx"
                    oGrfAf.CodPessoa = dset.Fields("mteCodPessoa").Value
                ElseIf optOpcEmis(1).Value Then
                    '' Filial
                    oGrfAf.NroFilial = dset.Fields("mteNroFilial").Value
                    oGrfAf.CodLotacao = "xxxxxxxxxxxxxxxxx"
                    oGrfAf.CodGPS = 0
                    oGrfAf.CodArea = "xxxxxxxxxxxxxxxxx"
                    oGrfAf.CodPessoa = dset.Fields("mteCodPessoa").Value
                Else
                    '' Lotação, GPS ou Área Física
                    oGrfAf.NroFilial = dset.Fields("mteNroFilial").Value
                    If opCriQbr(0).Value Then
                        If opEstrLot(0).Value Then
                            oGrfAf.CodLotacao = dset.Fields("pfuCodLotacao").Value
                        Else
                            ' Prefix grouping keeps only the first iNroPos characters, matching
                            ' the SQL filter and ORDER BY built above.
                            oGrfAf.CodLotacao = VB.Left(dset.Fields("pfuCodLotacao").Value, iNroPos)
                        End If
                        oGrfAf.CodGPS = 0
                        oGrfAf.CodArea = "xxxxxxxxxxxxxxxxx"
                        oGrfAf.CodPessoa = dset.Fields("mteCodPessoa").Value
                    ElseIf opCriQbr(1).Value Then
                        oGrfAf.CodLotacao = "xxxxxxxxxxxxxxxxx"
                        oGrfAf.CodGPS = dset.Fields("pfuCodGRPS").Value
                        oGrfAf.CodArea = "xxxxxxxxxxxxxxxxx"
                        oGrfAf.CodPessoa = dset.Fields("mteCodPessoa").Value
                    Else
                        oGrfAf.CodLotacao = "xxxxxxxxxxxxxxxxx"
                        oGrfAf.CodGPS = 0
                        oGrfAf.CodArea = dset.Fields("CodArea").Value
                        oGrfAf.CodPessoa = dset.Fields("mteCodPessoa").Value
                    End If
                End If
                ' Writes a zero row for every selected reason in every competence of the range for
                ' this person. Example: 3 reasons over 202403..202502 give 36 rows, so months with
                ' no terminations still appear in the chart.
                For i = 1 To Nro
                    oGrfAf.TipoAfastamento = vtMotDeslig(i)
                    oGrfAf.DenominacaoAfastamento = VB.Left(vtMotDeslig(i) & "-" & vtNmMotDeslig(i), 50)
                    lX = LIni
                    Do
                        oGrfAf.Competencia = lX
                        oGrfAf.Valor = 0
                        oGrfAf.SomaValor = 1
                        oGrfAf.Salva(1, False)
                        wAnoAtu = Val(VB.Left(lX, 4))
                        wMesAtu = Val(VB.Right(lX, 2))
                        wMesAtu = wMesAtu + 1
                        If wMesAtu = 13 Then
                            wAnoAtu = wAnoAtu + 1
                            wMesAtu = 1
                        End If
                        lX = VBLibrary.VB6Methods.Format6(wAnoAtu, "000#", 0, 0) & VBLibrary.VB6Methods.Format6(wMesAtu, "0#", 0, 0)
                    Loop While lX <= LFim
                Next
                ' Updated only after the zero-fill, so later rows of the same person skip it.
                lCodPessoaAnt = dset.Fields("mteCodPessoa").Value
            End If
            ' Finds the competence whose calendar month contains the termination date and tallies
            ' it there. Rows whose date falls in no month of the range add nothing.
            lX = LIni
            Do
                wAnoAtu = Val(VB.Left(lX, 4))
                wMesAtu = Val(VB.Right(lX, 2))

                ' DtaIni and DtaFim are the first and last day of the month, the latter from oLib
                ' for leap years. Example: 02/2024 gives 01/02/2024 and 29/02/2024.
                DtaIni = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(wMesAtu, "0#", 0, 0) & "/" & wAnoAtu, "dd/mm/yyyy", 0, 0)
                iUltDiaMes = oLib.CR_fUltimoDiaMes(wMesAtu, wAnoAtu)
                DtaFim = VBLibrary.VB6Methods.Format6(iUltDiaMes & "/" & VBLibrary.VB6Methods.Format6(wMesAtu, "0#", 0, 0) & "/" & wAnoAtu, "dd/mm/yyyy", 0, 0)
                ' Compares as fixed-width "yyyy/mm/dd" text, where string order equals date order.
                ' Example: "2024/03/15" lies between "2024/03/01" and "2024/03/31".
                If VBLibrary.VB6Methods.Format6(dset.Fields("pffDtRescisao").Value, "yyyy/mm/dd", 0, 0) > VBLibrary.VB6Methods.Format6(DtaFim, "yyyy/mm/dd", 0, 0) Or VBLibrary.VB6Methods.Format6(dset.Fields("pffDtRescisao").Value, "yyyy/mm/dd", 0, 0) < VBLibrary.VB6Methods.Format6(DtaIni, "yyyy/mm/dd", 0, 0) Then
                    GoTo ProxMes
                End If
                oGrfAf.Competencia = lX
                If opAvaliacao(0).Value Then
                    If Not IsDBNull(dset.Fields("pffCodMotivoSaida").Value) Then
                        If Trim(dset.Fields("pffCodMotivoSaida").Value) <> "" Then
                            oGrfAf.TipoAfastamento = dset.Fields("pffCodMotivoSaida").Value
                            For i = 1 To Nro
                                If Trim(dset.Fields("pffCodMotivoSaida").Value) = vtMotDeslig(i) Then
                                    oGrfAf.DenominacaoAfastamento = VB.Left(dset.Fields("pffCodMotivoSaida").Value & "-" & vtNmMotDeslig(i), 50)
                                    Exit For
                                End If
                            Next
                        Else
                            ' Rows kept without a code are grouped under the fixed key "XX". No
                            ' zero rows are written for that key.
                            oGrfAf.TipoAfastamento = "XX"
                            oGrfAf.DenominacaoAfastamento = "XX-Sem Motivo"
                        End If
                    Else
                        oGrfAf.TipoAfastamento = "XX"
                        oGrfAf.DenominacaoAfastamento = "XX-Sem Motivo"
                    End If
                Else
                    If Not IsDBNull(dset.Fields("pffCausaResc").Value) Then
                        oGrfAf.TipoAfastamento = dset.Fields("pffCausaResc").Value
                        For i = 1 To Nro
                            If Trim(dset.Fields("pffCausaResc").Value) = vtMotDeslig(i) Then
                                oGrfAf.DenominacaoAfastamento = VB.Left(dset.Fields("pffCausaResc").Value & "-" & vtNmMotDeslig(i), 50)
                                Exit For
                            End If
                        Next
                    Else
                        oGrfAf.TipoAfastamento = "XX"
                        oGrfAf.DenominacaoAfastamento = "XX-Sem Motivo"
                    End If
                End If
                ' If BuscaChave finds a row with the current keys, Salva is called with mode 2;
                ' otherwise it is called with mode 1. The Valor and SomaValor settings are the
                ' same in both cases.
                If oGrfAf.BuscaChave(False) Then
                    oGrfAf.SomaValor = 1
                    oGrfAf.Valor = 1
                    oGrfAf.Salva(2, False)
                Else
                    oGrfAf.SomaValor = 1
                    oGrfAf.Valor = 1
                    oGrfAf.Salva(1, False)
                End If
' Steps lX to the next yyyymm, rolling 13 into January of the next year, just like the count loop.
ProxMes:        wAnoAtu = Val(VB.Left(lX, 4))
                wMesAtu = Val(VB.Right(lX, 2))
                wMesAtu = wMesAtu + 1
                If wMesAtu = 13 Then
                    wAnoAtu = wAnoAtu + 1
                    wMesAtu = 1
                End If
                lX = VBLibrary.VB6Methods.Format6(wAnoAtu, "000#", 0, 0) & VBLibrary.VB6Methods.Format6(wMesAtu, "0#", 0, 0)
            Loop While lX <= LFim
' Skipped rows still advance progress and the recordset.
ProxReg:
            lIGrafNew = lIGrafNew + 1
            oProgresso.CR_SetProgresso("Gráficos Desligamentos/Rescisões", lIGrafNew * iFator)
            dset.MoveNext()
        Loop
        ' The selection formula below picks exactly the rows written above, by station, company
        ' and report code.
        oProgresso.CR_Termina()
        CR_s77SetRPreviewDim(Report1, Me.Caption)
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        c = "{RGL_GRAF_AFASTAMENTO.NroEstacao} = " & HSIS.NroEstacao
        c = c & " AND {RGL_GRAF_AFASTAMENTO.CodEmpresa} = '" & HSIS.CodEmpresa & "'"
        c = c & " AND {RGL_GRAF_AFASTAMENTO.CodRelatorio} = 'GRFARESC'"
        Report1.SelectionFormula = c
        ' Formula indexes 0 to 6 carry the company name, period, person types, reasons, the detail
        ' flag from the checkbox, the chart title and the evaluation type (1 for reasons, 2 for
        ' causes).
        Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)
        Report1.SetFormula("Periodo= '" & txeDataInicial.FormattedText & " a " & txeDataFinal.FormattedText & "'", 1)
        Report1.SetFormula("TipoPessoa= '" & DescrTpPes & "'", 2)
        Report1.SetFormula("TipoAfastamento= '" & DescrMotDeslig & "'", 3)
        If chkExibeComposicao.Value = 0 Then
            Report1.SetFormula("ExibeDetalhe= 0", 4)
        Else
            Report1.SetFormula("ExibeDetalhe= 1", 4)
        End If
        If opAvaliacao(0).Value Then
            Report1.SetFormula("TpAvaliacao= 1", 6)
        Else
            Report1.SetFormula("TpAvaliacao= 2", 6)
        End If
        ' opGeracao(0) selects the total chart file "rsrsgr". The other option selects the
        ' per-competence file "rsrsgc".
        If opGeracao(0).Value Then
            Report1.SetFormula("TituloGrafico= 'Total de Colaboradores Desligados'", 5)
            Report1.ReportFileName = CR_f76MontaNomeExterno("rsrsgr", False, 0)
        Else
            Report1.SetFormula("TituloGrafico= 'Total de Colaboradores Desligados por Competência'", 5)
            Report1.ReportFileName = CR_f76MontaNomeExterno("rsrsgc", False, 0)
        End If
        ' Action(1) returning False is reported with the report manager's own code and message.
        If Not Report1.Action(1) Then
            Resp = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
' Every path after the work starts ends here, including the no-data exits and the error handler.
' So the progress window closes, the audit entry is recorded and the cursor is restored.
Fim:
        oProgresso.CR_Termina()
        oAudit.CR_Registra("Gráficos Desligamentos/Rescisões")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Shows the error, then leaves through Fim instead of retrying, so partly written rows stay until
' the next run's Exclui.
ErrorHandler:
        Resp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume Fim
    End Sub
    ''' <summary>
    ''' Sets up the shared picklist for the button index, then opens it. PL1_Change receives the
    ''' result with the same index.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)

        With PL1
            .DBClasse = HSIS.BDClasse
            SetaConexao(.DBConexao)
            .Tipo = 0
            .Indice = Index
        End With
        Select Case Index
            Case 1
                ' Index 1 lists lotações, GPS or physical areas according to the grouping
                ' criterion. Only lotações and areas get an alphabetical ordering.
                If opCriQbr(0).Value Then
                    PL1.Tipo = 0
                    PL1.Titulo = "Lotação"
                    PL1.Campo1 = "lotCodLotacao"
                    PL1.Campo2 = "lotDenominacao"
                    PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                    PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                    PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
                ElseIf opCriQbr(1).Value Then
                    ' GPS
                    PL1.Tipo = 0
                    PL1.Titulo = "Gps"
                    PL1.Campo1 = "grpCodGRPS"
                    PL1.Campo2 = "grpDenominacao"
                    PL1.Sql = "GPRS WHERE grpCodEmpresa='" & Replace(HSIS.CodEmpresa, "'", "''") & "' AND (grpHabilitado = 0 OR grpHabilitado Is Null)"
                    PL1.SqlOrdCod = "ORDER BY grpCodGRPS ASC"
                Else
                    ' Área Física
                    PL1.Tipo = 0
                    PL1.Titulo = "Área Física"
                    PL1.Campo1 = "CodArea"
                    PL1.Campo2 = "Denominacao"
                    PL1.Sql = "CAD_AREA WHERE CodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "'"
                    PL1.SqlOrdCod = "ORDER BY CodArea ASC"
                    PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
                End If
            ' Index 2 lists lotação structures. Their sequence number becomes nroPrm.
            Case 2
                PL1.Tipo = 0
                PL1.Titulo = "Estrutura Lotação"
                PL1.Campo1 = "eslLotacaoNroSeql"
                PL1.Campo2 = "eslLotacaoDenominacao"
                PL1.Sql = "ESTRUTURA_LOTACAO"
                PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"
        End Select
        PL1.Ativa()
    End Sub
    Private Sub cmdSelCauRescTodos_Click() Handles cmdSelCauRescTodos.Click
        Dim i As Short
        For i = 0 To lstCauResc.ListCount - 1
            lstCauResc.Selected(i) = True
        Next
    End Sub
    Private Sub cmdSelMotDeslTodos_Click() Handles cmdSelMotDeslTodos.Click
        Dim i As Short
        For i = 0 To lstMotDeslig.ListCount - 1
            lstMotDeslig.Selected(i) = True
        Next
    End Sub
    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim i As Short
        For i = 0 To lstTpPes.ListCount - 1
            lstTpPes.Selected(i) = True
        Next
    End Sub
    ''' <summary>
    ''' "SAI" unloads the form and "IMPRIME" runs the same path as the print button. On Error Resume
    ''' Next keeps any error from escaping this handler.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error Resume Next
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                cmdImprime_Click()
        End Select
    End Sub
    ''' <summary>
    ''' Prepares the form: connects oGrfAf, sets default dates, loads filiais and the three lists,
    ''' and creates the report manager.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Icon = FMDI.Icon
        Top = 100
        Left = 100
        With oGrfAf
            .BDClasse = HSIS.BDClasse
            SetaConexao(.BDConexao)
        End With
        CRTBAR1.CR_SetBarra("0000001")
        ' The default start is the first day of next month one year back. Example: on 15/05/2024
        ' this gives 01/06/2023.
        txeDataInicial.Text = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & Year(Today), "dd/mm/yyyy", 0, 0)
        txeDataInicial.Text = VBLibrary.VB6VariantMethods.DateAdd6("m", 1, txeDataInicial.FormattedText)
        txeDataInicial.Text = VBLibrary.VB6VariantMethods.DateAdd6("yyyy", -1, txeDataInicial.FormattedText)
        ' The default end is the last day of the current month (31/05/2024 in the example), so the
        ' default range is exactly 12 competences.
        txeDataFinal.Text = VBLibrary.VB6Methods.Format6("01/" & VBLibrary.VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & Year(Today), "dd/mm/yyyy", 0, 0)
        txeDataFinal.Text = VBLibrary.VB6VariantMethods.DateAdd6("m", 1, txeDataFinal.FormattedText)
        txeDataFinal.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, txeDataFinal.FormattedText)
        oModObj.CR_sCarregaFiliais(cbFilial, 2)
        'Tipos de Pessoas          
        optOpc(0).Value = True
        ' The exit reasons must load before the causes, because sCarregaCauResc only enlarges the
        ' arrays sCarregaMotDeslig sized.
        sCarregaTpPess(lstTpPes)
        sCarregaMotDeslig(lstMotDeslig)
        sCarregaCauResc(lstCauResc)

        ' Replaces the instance created at declaration before applying the preview size.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)
        ' Form_Unload decrements the same counter, so each loaded instance adds exactly one.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1
    End Sub
    ''' <summary>
    ''' Lists only the person types with PesFisCadastro = 1, as "code-name", and sizes vtTpPess to
    ''' that count.
    ''' </summary>
    Private Sub sCarregaTpPess(ByRef pLstTpPess As VBLibrary.VB6CheckedListBox)
        Dim oTpPes As New o77TipoPessoa
        Dim i As Short
        With oTpPes
            SetaConexao(.BD)
        End With
        On Error GoTo TrataErro
        oTpPes.SetTotal = True
        oTpPes.MontaSet()
        i = 0
        ' Reads until Retorno is no longer 0 after MontaSet or LeProximo.
        Do While oTpPes.Retorno = 0
            If oTpPes.PesFisCadastro = 1 Then
                pLstTpPess.AddItem(oTpPes.CodTipoPessoa & "-" & oTpPes.Denominacao, -1)
                i = i + 1
            End If
            oTpPes.LeProximo()
        Loop
        ' Runs even when no type qualifies, which leaves a bound of 0.
        ReDim vtTpPess(i)
TrataErroL:
        Exit Sub
TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoa")
        Resume TrataErroL
    End Sub
    ''' <summary>
    ''' Balances the increment done in Form_Load.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
    End Sub
    ''' <summary>
    ''' A new criterion makes the old specific choice meaningless, so all three holders and the
    ''' displayed name are cleared.
    ''' </summary>
    Private Sub opCriQbr_Click(ByRef Index As Short)
        sLotac = ""
        txNomeSelEspecifica.Text = ""
        iGps = 0
        txNomeSelEspecifica.Text = ""
        sArea = ""
        txNomeSelEspecifica.Text = ""
        ' The captions follow the criterion, so "specific" and the emission break name the same
        ' entity.
        If Index = 0 Then
            optOpc(2).Caption = "Lotação Específica"
            optOpcEmis(2).Caption = "Lotação"
            blbCritQuebra.Caption = "Lotação"
        ElseIf Index = 1 Then
            optOpc(2).Caption = "GPS Específica"
            optOpcEmis(2).Caption = "Cód. GPS"
            blbCritQuebra.Caption = "Cód. GPS"
        Else
            optOpc(2).Caption = "Área Física Específica"
            optOpcEmis(2).Caption = "Área Física"
            blbCritQuebra.Caption = "Área Física"
        End If


    End Sub
    ''' <summary>
    ''' Restricts the emission breaks to the filter. Filtering by filial disables the company break,
    ''' and a specific choice leaves only the criterion break. Each case selects the criterion
    ''' break.
    ''' </summary>
    Private Sub optOpc_Click(ByRef Index As Short)
        Select Case Index
            Case 0
                optOpcEmis(0).Enabled = True
                optOpcEmis(1).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case 1
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case 2
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = False
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
        End Select
    End Sub
    ''' <summary>
    ''' Status False means the picklist was cancelled, True means a value was chosen. Indice matches
    ''' the index passed in cmdPlst_Click.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Rotina Comum a Todos os Campos PickList
        If Status = False Then
            ' Cancelada PickList
            Select Case Indice
                ' On cancel, lotação and area still take Retorno1, while GPS is reset to 0.
                Case 1
                    If opCriQbr(0).Value Then
                        sLotac = PL1.Retorno1
                        txNomeSelEspecifica.Text = PL1.Retorno2
                    ElseIf opCriQbr(1).Value Then
                        iGps = 0
                        txNomeSelEspecifica.Text = PL1.Retorno2
                    Else
                        sArea = PL1.Retorno1
                        txNomeSelEspecifica.Text = PL1.Retorno2
                    End If
                ' Cancelling the structure choice clears it, so lotação-structure emission fails
                ' validation until one is picked.
                Case 2
                    nroPrm = 0
                    txSubDvLot.Text = ""
            End Select
        Else
            ' Retorno PickList 
            Select Case Indice
                ' A choice also enables and selects optOpc(2), which makes the print routine
                ' filter on it.
                Case 1
                    If opCriQbr(0).Value Then
                        sLotac = PL1.Retorno1
                        txNomeSelEspecifica.Text = PL1.Retorno2
                        optOpc(2).Enabled = True
                        optOpc(2).Value = True
                    ElseIf opCriQbr(1).Value Then
                        iGps = PL1.Retorno1
                        txNomeSelEspecifica.Text = PL1.Retorno2
                        optOpc(2).Enabled = True
                        optOpc(2).Value = True
                    Else
                        sArea = PL1.Retorno1
                        txNomeSelEspecifica.Text = PL1.Retorno2
                        optOpc(2).Enabled = True
                        optOpc(2).Value = True
                    End If
                ' nroPrm receives the sequence number that CR_f76LotacaoNroPosicoes turns into the
                ' prefix length.
                Case 2
                    nroPrm = PL1.Retorno1
                    txSubDvLot.Text = PL1.Retorno2
            End Select
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Picklist errors are passed to the common error handler with style 16.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    End Sub
End Class
