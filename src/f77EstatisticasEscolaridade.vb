Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Screen of the education profile. sImprime counts the employees in service at the reference date
''' per education level (PESSOA_FISICA.pfiGrauInstrucao) into RGL_GRAF_AFASTAMENTO rows of this
''' station, company and report code GRFESCOL, then prints them through Report1.
''' </summary>
Friend Class f77EstatisticasEscolaridade
    Inherits VBLibrary.VB6Form

    Private oGrfAf As New o76GrafAfastamento
    Private dset As ADODB.Recordset
    ''' <summary>
    ''' Code of the lotação last picked in PL1, set only in PL1_Change for index 1; sImprime filters
    ''' on it under optOpc(2), while txNomeLotacao, which carries its name, is what the validation
    ''' checks.
    ''' </summary>
    Private sLotac As String = ""
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optOpcEmis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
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
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_001})
        optOpcEmis = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpcEmis_000, optOpcEmis_001, optOpcEmis_002})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_001, optOpc_000})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        Dim i As Short
        ' Clears the selection of every item in the person-type list; the Short counter limits the
        ' loop to lists that fit in a Short.
        For i = 0 To lstTpPes.ListCount - 1
            lstTpPes.Selected(i) = False
        Next
    End Sub

    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim i As Short
        ' Marks every item in the person-type list as selected, so the next print counts all
        ' person types.
        For i = 0 To lstTpPes.ListCount - 1
            lstTpPes.Selected(i) = True
        Next
    End Sub

    ''' <summary>
    ''' Validates the selections, counts the employees per break and education level into the rows
    ''' of this station and report code, then prints.
    ''' </summary>
    Private Sub sImprime()
        Dim i As Short
        Dim c As String = ""
        Dim DescrTpPes As String = ""
        Dim sTpPes As String = ""
        Dim vTpPes As New List(Of Object)
        Dim vValores As New List(Of Object)
        Dim dtRefer As Date
        Dim wSQL As String
        Dim Resp As Short

        On Error GoTo ErrorHandler
        For i = 0 To lstTpPes.ListCount - 1
            If lstTpPes.Selected(i) Then
                c = lstTpPes.List(i)
                ' Keeps only the text before the first hyphen of the item, so an item "12-Text"
                ' contributes the code "12" to the IN list.
                c = VB.Left(c, InStr(c, "-") - 1)
                vTpPes.Add(c)
                ' DescrTpPes gets the codes comma-joined for the report header, and sTpPes gets
                ' one ? placeholder per code, so three selections give "?, ?, ?" to match the
                ' three values in vTpPes.
                If DescrTpPes = "" Then
                    DescrTpPes = c
                    sTpPes = "?"
                Else
                    DescrTpPes = DescrTpPes & "," & c
                    sTpPes = sTpPes & ", ?"
                End If
            End If
        Next i
        If vTpPes.Count = 0 Then
            oErr.CR_Msg(264, vbInformation + vbOKOnly, "Crítica")
            lstTpPes.SetFocus()
            Exit Sub
        End If
        If Not VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
            oErr.CR_Msg(535, vbOKOnly + vbCritical, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If
        ' optOpc(2) is the lotação scope; it needs a chosen lotação, and the name box is used as
        ' the sign that one was picked.
        If optOpc(2).Value Then
            If Trim(txNomeLotacao.Text) = "" Then
                VBLibrary.VB6Methods.MsgBox6("Informe a Lotação!", MsgBoxStyle.Information, "Crítica")
                cmdPLst(1).SetFocus()
                Exit Sub
            End If
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' The date was validated above, so CDate here converts the same text that is printed later
        ' as DataRefer.
        dtRefer = CDate(txeDataFinal.FormattedText)
        With oGrfAf
            .NroEstacao = HSIS.NroEstacao
            .CodEmpresa = HSIS.CodEmpresa
            .CodRelatorio = "GRFESCOL"
            ' Exclui runs with only the station, company and report code set, before any row is
            ' written; the loop below starts each new key at 1, so it relies on no GRFESCOL rows
            ' of this station being left from a previous run.
            .Exclui(False)
        End With
        ' In service at the reference date: admitted by then and not dismissed before it.
        wSQL = "SELECT mteNroFilial, pfuCodLotacao, pfiGrauInstrucao, cadDenominacao"
        wSQL = wSQL & " FROM MATRICULA_EXTERNA, PESSOA_PESS, PESSOA_FUNC, PESSOA_FIS_FUNC,"
        wSQL = wSQL & " PESSOA_FISICA LEFT JOIN GRAUINST ON cadCodDetAssunto = pfiGrauInstrucao"
        wSQL = wSQL & " WHERE mteCodEmpresa = ?"
        wSQL = wSQL & " AND mteCodPessoa = pesCodPessoa"
        wSQL = wSQL & " AND pesCodPessoa = pfuCodPessoa"
        wSQL = wSQL & " AND pfuCodPessoa = pffCodPessoa"
        wSQL = wSQL & " AND pffCodPessoa = pfiCodPessoa"
        vValores.Add(HSIS.CodEmpresa)
        ' Values must be added in the same order as the ? placeholders: company, then the branch
        ' (scopes 1 and 2), then the lotação (scope 2), then the type codes, then dtRefer twice.
        ' For scope 1 with two types that is company, branch, type, type, date, date.
        If optOpc(1).Value Or optOpc(2).Value Then
            wSQL = wSQL & " AND mteNroFilial = ?"
            ' ItemData of the selected combo entry gives the branch number that CR_sCarregaFiliais
            ' stored for it.
            vValores.Add(cbFilial.ItemData(cbFilial.ListIndex))
        End If
        If optOpc(2).Value Then
            wSQL = wSQL & " AND pfuCodLotacao = ?"
            vValores.Add(sLotac)
        End If
        wSQL = wSQL & " AND pesTipoPessoa IN (" & sTpPes & ")"
        vValores.AddRange(vTpPes)
        wSQL = wSQL & " AND pfuDtInicioContrato <= ?"
        wSQL = wSQL & " AND (pffDtRescisao > ? OR pffDtRescisao Is Null)"
        ' dtRefer is added twice because the start-of-contract and dismissal conditions each have
        ' their own placeholder.
        vValores.Add(dtRefer)
        vValores.Add(dtRefer)
        dset = CR77Lib.fConsulta(wSQL, vValores.ToArray())
        ' An empty result prints nothing; control still goes through Fim, so the audit entry is
        ' written and the cursor is restored.
        If dset.EOF Then
            oErr.CR_Msg(289, vbCritical + vbOKOnly, "Crítica")
            GoTo Fim
        End If
        With oGrfAf
            .TipoRelatorio = 1
            ' optOpcEmis(0) breaks by company, (1) by branch and (2) by branch and lotação; the
            ' two break types set here must agree with how NroFilial and CodLotacao are filled in
            ' the loop.
            If optOpcEmis(0).Value Then
                .TipoQuebraRelatorio = 1
                .TipoQuebraLotacao = 0
            ElseIf optOpcEmis(1).Value Then
                .TipoQuebraRelatorio = 2
                .TipoQuebraLotacao = 0
            Else
                .TipoQuebraRelatorio = 3
                .TipoQuebraLotacao = 1
            End If
            .CodGPS = 0
            .CodArea = "XXXXXXXXXXXXXXXXX"
            .CodPessoa = 0
            ' Year*100+Month gives the yyyymm competência of the reference date, so month 3 of
            ' year Y becomes Y*100+3.
            .Competencia = Year(dtRefer) * 100 + Month(dtRefer)
            .SomaValor = 1
        End With
        ' One row per break and level; Valor counts the employees found for it.
        Do While Not dset.EOF
            If optOpcEmis(0).Value Then
                ' For the company break every row gets branch 0, so counts from all branches fall
                ' on the same key.
                oGrfAf.NroFilial = 0
            Else
                oGrfAf.NroFilial = dset.Fields("mteNroFilial").Value
            End If
            If optOpcEmis(2).Value Then
                ' The & "" turns a Null lotação into an empty string, so that it can be assigned
                ' to the key.
                oGrfAf.CodLotacao = dset.Fields("pfuCodLotacao").Value & ""
            Else
                ' With no lotação break, the fixed X string is the lotação of every row, which
                ' merges lotações under one key.
                oGrfAf.CodLotacao = "XXXXXXXXXXXXXXXXX"
            End If
            ' A Null or blank education level is counted under the code "XX" with the description
            ' "Não Informado", so these employees still appear in the totals.
            If Trim(dset.Fields("pfiGrauInstrucao").Value & "") = "" Then
                oGrfAf.TipoAfastamento = "XX"
                oGrfAf.DenominacaoAfastamento = "Não Informado"
            Else
                oGrfAf.TipoAfastamento = dset.Fields("pfiGrauInstrucao").Value
                ' The description is cut to 50 characters, and a Null one from the LEFT JOIN
                ' becomes "".
                oGrfAf.DenominacaoAfastamento = VB.Left(dset.Fields("cadDenominacao").Value & "", 50)
            End If
            ' BuscaChave looks up the key formed by the fields set above. On a hit the row is
            ' rewritten with ValorOrig + 1; on a miss a new row is written with 1. For example,
            ' three employees with the same branch and level produce 1, then 2, then 3.
            If oGrfAf.BuscaChave(False) Then
                oGrfAf.Valor = oGrfAf.ValorOrig + 1
                oGrfAf.Salva(2, False)
            Else
                oGrfAf.Valor = 1
                oGrfAf.Salva(1, False)
            End If
            dset.MoveNext()
        Loop
        CR_s77SetRPreviewDim(Report1, Me.Caption)
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        ' The selection formula restricts the report to exactly the rows written above for this
        ' station, company and report code.
        c = "{RGL_GRAF_AFASTAMENTO.NroEstacao} = " & HSIS.NroEstacao
        c = c & " AND {RGL_GRAF_AFASTAMENTO.CodEmpresa} = '" & HSIS.CodEmpresa & "'"
        c = c & " AND {RGL_GRAF_AFASTAMENTO.CodRelatorio} = 'GRFESCOL'"
        Report1.SelectionFormula = c
        Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)
        Report1.SetFormula("DataRefer= '" & txeDataFinal.FormattedText & "'", 1)
        Report1.SetFormula("TipoPessoa= '" & DescrTpPes & "'", 2)
        Report1.ReportFileName = CR_f76MontaNomeExterno("raesco", False, 0)
        ' Action(1) returns False when the report fails, and the error code and message from the
        ' report manager are then shown.
        If Not Report1.Action(1) Then
            Resp = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
' Reached after printing, after an empty result, and after a runtime error. Validation failures
' exit before the hourglass is set, so they skip the audit entry.
Fim:
        oAudit.CR_Registra("Estatísticas de Escolaridade")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        Resp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume Fim
    End Sub

    ''' <summary>Index 1 picks the specific lotação.</summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)
        sAtivaListaLotacao(PL1, Index)
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim iRet As Short
        On Error GoTo Trata_Erro
        ' Only the keys "SAI" and "IMPRIME" act; any other toolbar key does nothing.
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
        Exit Sub

Trata_Erro:
        iRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Icon = FMDI.Icon
        Top = 100
        Left = 100
        With oGrfAf
            .BDClasse = HSIS.BDClasse
            SetaConexao(.BDConexao)
        End With
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
        ' The reference date defaults to today.
        txeDataFinal.Text = CStr(Today)
        oModObj.CR_sCarregaFiliais(cbFilial, 2)
        optOpc(0).Value = True
        sCarregaTpPess(lstTpPes)
        ' Replaces the instance created by the field initializer, so each load starts with a fresh
        ' report manager.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)
        ' Paired with the decrement in Form_Unload.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Undoes the increment made in Form_Load.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
    End Sub


    ''' <summary>A narrower scope disables the wider breaks; the break falls back to lotação.</summary>
    Private Sub optOpc_Click(ByRef Index As Short)
        ' Scope index 0 enables both wider breaks, index 1 disables the company break, and index 2
        ' disables both. The break is then set to lotação, which every scope allows.
        optOpcEmis(0).Enabled = (Index = 0)
        optOpcEmis(1).Enabled = (Index <> 2)
        optOpcEmis(2).Value = True
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Only a confirmed pick (Status True) on index 1 updates the lotação; a cancel keeps the
        ' previous sLotac and name.
        If Status And Indice = 1 Then
            sLotac = PL1.Retorno1
            txNomeLotacao.Text = PL1.Retorno2
            ' Picking a lotação also switches the scope to lotação, so the filter uses it.
            optOpc(2).Value = True
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    End Sub
End Class
