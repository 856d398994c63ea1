' Drives a statistical employee-profile report: the user picks a scope, a date range, person types
' and twenty age, service-time and salary-level bands, and sImprime turns these into a selection
' formula plus numbered formula slots on the shared Report1 manager. Scope options 3 and 4 are
' enabled only when oSegMgr reports no restriction. The pick list PL1 reports back through
' PL1_Change, which fills sLotac and nroPrm for the lotação filter and the position count.
' CRFILIAL1_Resposta sets iNroFilial for the branch filter. Form_Load must run first, because it
' fills the person-type list, sizes vtTpPess to that list and recreates Report1.
Imports CR77Lib, CR77AppUtil, VBLibrary
Imports System.ComponentModel

Partial Class f76RelPerfilEstatistico
    Inherits VBLibrary.VB6Form

#Region "Métodos de Inicialização do Form"
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()

    End Sub
#End Region

#Region "Definições do Form "

    Dim P_CodAgrupMatr As String = ""
    Dim P_TipoPessoa As String = ""
    ''' <summary>
    ''' Lotação code returned by pick list index 1; sImprime and tempor put it in the selection
    ''' formula when scope optOpc(2) is chosen.
    ''' </summary>
    Dim sLotac As String = ""
    Dim sIntSub As String = ""

#End Region
    ''' <summary>
    ''' Report manager shared by sImprime and tempor; Form_Load replaces this instance with a new
    ''' one before any printing.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

#Region "Rotinas Específicas para Impressão"

    ''' <summary>
    ''' Clears every person-type selection; sImprime then refuses to print until at least one type
    ''' is selected again.
    ''' </summary>
    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        Dim I As Short
        For I = 0 To lstTpPes.ListCount - 1
            lstTpPes.Selected(I) = False
        Next
    End Sub


    ''' <summary>
    ''' Validates the inputs, builds the selection formula and formula slots 0 to 68, sets the
    ''' report file and runs it. Any runtime error jumps to Erro_Impressao, is shown under
    ''' "Impressão" and resumes at Sair, so the pointer set to busy at 92 is reset on both the
    ''' normal and the error path.
    ''' </summary>
    Private Sub sImprime()
        Dim Cod As Short
        Dim Pos As Short
        Dim I, J As Short
        Dim Filtro As String = ""
        Dim sTpPes As String = ""
        Dim iTpCargo As Short
        ' Stays 0 unless the structure option opEstrLot(1) is chosen, and is only sent to the
        ' report in that case.
        Dim NroPosLot As Short

        On Error GoTo Erro_Impressao

        ' Definido um comportamento mais lógico para Filtros que estejam
        ' com uso de Datas
        If Not IsDate6(txeDataInicial.FormattedText) Then
            oErr.CR_Msg(22, 64, "Crítica")
            txeDataInicial.SetFocus()
            Exit Sub
        End If
        If Not IsDate6(txeDataFinal.FormattedText) Then
            oErr.CR_Msg(22, 64, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If
        ' Lotação scope needs a lotação picked through pick list index 1, which fills
        ' txNomeLotacao.
        If optOpc(2).Value Then
            If Trim(txNomeLotacao.Text) = "" Then
                MsgBox6("Informe a Lotação!", MsgBoxStyle.Information, "Crítica")
                cmdPLst(1).SetFocus()
                Exit Sub
            End If
        End If
        ' Structure breakdown needs a subdivision from pick list index 2; PL1_Change stored its
        ' code in nroPrm, which is passed here to get the position count.
        If opEstrLot(1).Value Then
            If txSubDvLot.Text = "" Then
                oErr.CR_Msg(449, 16, "Crítica")
                cmdPLst(2).SetFocus()
                Exit Sub
            End If
            'Retorna o Número de Posições da lotação
            NroPosLot = oModObj.CR_f76LotacaoNroPosicoes(nroPrm)
        End If
        ' Collects the selected person-type codes into vtTpPess from index 1 up, and J ends as
        ' their count. Entries have the form code-description as built by sCarregaTpPess, so the
        ' text left of the first hyphen is the code; "05-Outros" yields "05".
        J = 0
        For I = 0 To lstTpPes.ListCount - 1
            If lstTpPes.Selected(I) Then
                sTpPes = lstTpPes.List(I)
                Pos = InStr(sTpPes, "-")
                sTpPes = Strings.Left(sTpPes, Pos - 1)
                J = J + 1
                vtTpPess(J) = sTpPes
            End If
        Next
        ' With no type selected, message 264 is shown and nothing is printed.
        If J = 0 Then
            oErr.CR_Msg(264, 64, "Crítica")
            lstTpPes.SetFocus()
            Exit Sub
        End If

        ' 11 is the VB hourglass pointer; Sair sets it back to the default 0.
        MousePointer = 11
        CR_s77SetRPreviewDim(Report1, Caption)
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' Scope clauses are cumulative: company for options 0 to 2, branch added for 1 and 2,
        ' lotação added for 2. Each clause ends in AND, so the person-type clause appended below
        ' completes the expression. Options 3 and 4 add no scope clause at all.
        If optOpc(0).Value Or optOpc(1).Value Or optOpc(2).Value Then
            Filtro = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "' AND"
        End If
        If optOpc(1).Value Or optOpc(2).Value Then
            Filtro = Filtro & "{MATRICULA_EXTERNA.mteNroFilial} = " & CStr(iNroFilial) & " AND "
        End If
        If optOpc(2).Value Then
            Filtro = Filtro & "{PESSOA_FUNC.pfuCodLotacao} = '" & sLotac & "' AND "
        End If

        ' 9 is sent when the cargo checkbox matching the resolved level is unticked; otherwise
        ' iTpCargo equals intTpRes (0, 2, 3 or 4).
        iTpCargo = 9

        ' Resolves intTpRes: option 3 fixes it at 0; options 4 and 0 map emission 0, 1 or 2 to 2,
        ' 3 or 4; option 1 accepts only emission 1 or 2, and option 2 only emission 2. When no
        ' branch matches, intTpRes keeps the value it already held.
        If optOpc(3).Value Then
            intTpRes = 0 'Plano de Cargo Unicamente
            If chkcargo(0).Value = 1 Then
                iTpCargo = 0
            End If
        ElseIf optOpc(4).Value Then
            If optOpcEmis(0).Value Then    'Empresa
                intTpRes = 2
                If chkcargo(0).Value = 1 Then
                    iTpCargo = 2
                End If
            ElseIf optOpcEmis(1).Value Then
                intTpRes = 3   'Filial
                If chkcargo(1).Value = 1 Then
                    iTpCargo = 3
                End If
            ElseIf optOpcEmis(2).Value Then
                intTpRes = 4  'Lotacao
                If chkcargo(2).Value = 1 Then
                    iTpCargo = 4
                End If
            End If
        ElseIf optOpc(0).Value Then
            If optOpcEmis(0).Value Then    'Empresa
                intTpRes = 2
                If chkcargo(0).Value = 1 Then
                    iTpCargo = 2
                End If
            ElseIf optOpcEmis(1).Value Then
                intTpRes = 3   'Filial
                If chkcargo(1).Value = 1 Then
                    iTpCargo = 3
                End If
            ElseIf optOpcEmis(2).Value Then
                intTpRes = 4  'Lotacao
                If chkcargo(2).Value = 1 Then
                    iTpCargo = 4
                End If
            End If
        ElseIf optOpc(1).Value Then
            If optOpcEmis(1).Value Then
                intTpRes = 3   'Filial
                If chkcargo(1).Value = 1 Then
                    iTpCargo = 3
                End If
            ElseIf optOpcEmis(2).Value Then
                intTpRes = 4  'Lotacao
                If chkcargo(2).Value = 1 Then
                    iTpCargo = 4
                End If
            End If
        ElseIf optOpc(2).Value Then
            If optOpcEmis(2).Value Then  'Lotacao
                intTpRes = 4
                If chkcargo(2).Value = 1 Then
                    iTpCargo = 4
                End If
            End If
        End If

        ' Builds an "in" list of quoted codes; J = 2 with codes 01 and 03 gives in ['01', '03']. J
        ' was checked to be at least 1, so the opening bracket always exists before the closing
        ' one is added.
        For I = 1 To J
            If I = 1 Then
                Filtro = Filtro & "{PESSOA_PESS.pesTipoPessoa} in ['" & vtTpPess(I) & "'"
            Else
                Filtro = Filtro & ", '" & vtTpPess(I) & "'"
            End If
        Next
        Filtro = Filtro & "]"
        Report1.SelectionFormula = Filtro

        ' Slot 0 carries the company name, 1 the level, 2 the cargo flag, and 3 and 4 the two
        ' dates, rebuilt as Date(year,month,day) from the formatted text.
        Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)
        Report1.SetFormula("TpRes= " & intTpRes, 1)
        Report1.SetFormula("TpCargo= " & iTpCargo, 2)
        Report1.SetFormula("DataInicio= Date(" & Year(txeDataInicial.FormattedText) & "," & Month(txeDataInicial.FormattedText) & "," & Day(txeDataInicial.FormattedText) & ")", 3)
        Report1.SetFormula("DataRefer= Date(" & Year(txeDataFinal.FormattedText) & "," & Month(txeDataFinal.FormattedText) & "," & Day(txeDataFinal.FormattedText) & ")", 4)
        ' Age bands IdadeFx1 to IdadeFx20 go into slots 5 to 24; Val turns a blank or non-numeric
        ' field into 0.
        For I = 0 To 19
            Report1.SetFormula("IdadeFx" & Trim(CStr(I + 1)) & "= " & Val(txtidade(I).Text), I + 5)
        Next I
        ' Service-time bands TempServFx1 to TempServFx20 go into slots 25 to 44, again through
        ' Val.
        For I = 0 To 19
            Report1.SetFormula("TempServFx" & Trim(CStr(I + 1)) & "= " & Val(txttempo(I).Text), I + 25)
        Next I
        ' Salary bands go into slots 45 to 64, so index 2 becomes NSFx3 in slot 47. A blank field
        ' is sent as a literal 0; any other text passes through oLib.CR_DesformatVlr first.
        For I = 0 To 19
            If Trim(txtnivelsal(I).Text) = "" Then
                Report1.SetFormula("NSFx" & Trim(CStr(I + 1)) & "= 0", I + 45)
            Else
                Report1.SetFormula("NSFx" & Trim(CStr(I + 1)) & "= " & oLib.CR_DesformatVlr(txtnivelsal(I).Text), I + 45)
            End If
        Next I

        ' QbrSec 1 or 2 goes into slot 65; the same option group switches the chkcargo captions
        ' between Cargo and Cidade in optQbrSec_Click.
        If optQbrSec(0).Value Then
            Report1.SetFormula("QbrSec= 1", 65)
        Else
            Report1.SetFormula("QbrSec= 2", 65)
        End If

        ' EstrLot goes into slot 66; slots 67 and 68 (position count and subdivision name) are set
        ' only for the structure choice.
        If opEstrLot(0).Value Then
            Report1.SetFormula("EstrLot= 1", 66)
        Else
            Report1.SetFormula("EstrLot= 2", 66)
            Report1.SetFormula("NroPosLot= " & NroPosLot, 67)
            Report1.SetFormula("DenomSubDv= '" & txSubDvLot.Text & "'", 68)
        End If

        Report1.ReportFileName = CR_f76MontaNomeExterno("raprff", False, 0)

        ' Action(1) returning False means the report did not run, so the manager's own error code
        ' and message are shown.
        If Not Report1.Action(1) Then
            Cod = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

Sair:
        MousePointer = 0
        Exit Sub

Erro_Impressao:
        Cod = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume Sair
    End Sub

    ''' <summary>
    ''' Configures the shared pick list PL1 for index 1 (enabled lotações of P_EmpLotac) or index 2
    ''' (lotação structure) and opens it. The choice comes back through PL1_Change with the same
    ''' index. Any other index keeps whatever query settings PL1 already had.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)
        PL1.DBClasse = HSIS.BDClasse
        SetaConexao(PL1.DBConexao)
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickList
        PL1.Indice = Index

        Select Case Index
            Case 1
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                ' Doubling single quotes keeps the company code inside its SQL string literal.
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
    ''' Selects every person type in the list.
    ''' </summary>
    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim I As Short
        For I = 0 To lstTpPes.ListCount - 1
            lstTpPes.Selected(I) = True
        Next
    End Sub

    Private Sub cmdTelaOK_Click()
        Unload6(Me)
    End Sub

    ''' <summary>
    ''' Forwards errors from the branch selector to the common display with icon 16.
    ''' </summary>
    Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro
        Dim Cod As Short

        Cod = oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
    End Sub

    ''' <summary>
    ''' iNroFilial becomes the chosen branch number, or 0 when the selector answers False; sImprime
    ''' embeds it in the branch clause.
    ''' </summary>
    Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta
        If pModo = True Then
            iNroFilial = CShort(CRFILIAL1.CR_NroFilial)
        Else
            iNroFilial = 0
        End If
    End Sub
    ''' <summary>
    ''' Toolbar key SAI closes the form and IMPRIME prints; any other key is ignored. Errors raised
    ''' here are shown under "Operação".
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim Cod As Short

        On Error GoTo Erro_Tbar

        Select Case Button.Key
            Case Is = "SAI"
                Unload6(Me)
            Case Is = "IMPRIME"
                sImprime()
        End Select
        Exit Sub

Erro_Tbar:
        Cod = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    ''' <summary>
    ''' booTab becomes True only on activation; Form_Load clears it so its own tab change does not
    ''' move focus.
    ''' </summary>
    Private Sub Form_Activate() Handles MyBase.Activate
        booTab = True
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        Icon = FMDI.Icon

        Top = 200
        Left = 100

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        ' The branch selector is configured for the current company, user and restriction type
        ' before CR_Carrega loads it.
        With CRFILIAL1
            SetaConexao(.CR_DBConexao)
            .CR_DBClasse = HSIS.BDClasse
            .CR_IncluiMsgSelecao = False
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_IncluiTODAS = False
            .CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.crTabParam
            .CR_UsrNivel = HSIS.UsrNivel
            .CR_UsrNome = HSIS.UsrNome
            .CR_TipoRestricao = oModObj.CR_TipoRestricao
            .CR_Carrega()
        End With

        ' Scope options 3 and 4 are offered only when the security manager reports restriction 0.
        If oSegMgr.CR_Restricao = 0 Then
            optOpc(3).Enabled = True
            optOpc(4).Enabled = True
        Else
            optOpc(3).Enabled = False
            optOpc(4).Enabled = False
        End If

        ' The final date defaults to today; the initial date starts empty, and sImprime rejects it
        ' until a valid date is typed.
        txeDataFinal.Text = Today
        SSTab_param.Tab = 0
        booTab = False

        optOpc(0).Value = True

        Call sCarregaTpPess(lstTpPes)

        ' Replaces the instance created by the field initializer and applies the preview
        ' dimensions to the new one.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        CR_s77SetRPreviewDim(Report1, Caption)

    End Sub
    ''' <summary>
    ''' Reads the person-type set row by row (MontaSet, then LeProximo while Retorno is 0) and lists
    ''' only rows with TipoFisJur = 1 as code-description. Errors go to CR_TrataErros under "Perfil
    ''' Funcionário" and resume at Sair.
    ''' </summary>
    Private Sub sCarregaTpPess(ByRef pLstTpPess As VB6ListBox)
        Dim BOTpPess As New o77TipoPessoa
        Dim I As Short

        SetaConexao(BOTpPess.BD)

        On Error GoTo Erro_Carrega
        BOTpPess.SetTotal = True
        BOTpPess.MontaSet()
        I = 0
        While BOTpPess.Retorno = 0
            If BOTpPess.TipoFisJur = 1 Then
                pLstTpPess.AddItem(BOTpPess.CodTipoPessoa & "-" & BOTpPess.Denominacao, -1)
                I = I + 1
            End If
            BOTpPess.LeProximo()
        End While
        ' Upper bound equals the number of listed types; with 4 types vtTpPess runs 0 to 4.
        ' sImprime fills 1 to J and J never exceeds that count, so index 0 stays unused.
        ReDim vtTpPess(I)
Sair:
        Exit Sub

Erro_Carrega:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Perfil Funcionário")
        Resume Sair
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub

    ''' <summary>
    ''' Enables the emission levels allowed for each scope and preselects one. Scopes 0 and 4 allow
    ''' all three, scope 1 drops company, and scope 2 keeps only lotação, each preselecting level 2.
    ''' Scope 3 disables all three and forces level 0.
    ''' </summary>
    Private Sub optOpc_Click(ByRef Index As Short)
        Select Case Index
            Case Is = 0
                optOpcEmis(0).Enabled = True
                optOpcEmis(1).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case Is = 1
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case Is = 2
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = False
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case Is = 3
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = False
                optOpcEmis(2).Enabled = False
                optOpcEmis(0).Value = True
            Case Is = 4
                optOpcEmis(0).Enabled = True
                optOpcEmis(1).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
        End Select
    End Sub

    ''' <summary>
    ''' Every emission change unticks all three cargo boxes and enables only the one with the same
    ''' index, which is the box sImprime checks for that level.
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
    ''' Option 0 labels the three boxes Cargo and any other option labels them Cidade.
    ''' </summary>
    Private Sub optQbrSec_Click(ByRef Index As Short)
        If Index = 0 Then
            chkcargo(0).Caption = "Cargo"
            chkcargo(1).Caption = "Cargo"
            chkcargo(2).Caption = "Cargo"
        Else
            chkcargo(0).Caption = "Cidade"
            chkcargo(1).Caption = "Cidade"
            chkcargo(2).Caption = "Cidade"
        End If
    End Sub

#Region "Rotinas específicas para tratar PickList"

    ''' <summary>
    ''' Copies Retorno1 and Retorno2 for index 1 or 2 whatever the status. When Status is True, it
    ''' also enables and selects the matching option: index 1 selects the lotação scope, and any
    ''' other index stores the code in nroPrm and selects the structure breakdown.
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

        ' Restores the default pointer after the pick list answers.
        MousePointer = 0


    End Sub
    ''' <summary>
    ''' Pick-list errors are forwarded to the common handler under "Picklist".
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")

    End Sub
#End Region

    ''' <summary>
    ''' Once the form is active, the first field of the tab just shown gets focus: tab 0 the age
    ''' bands, 1 the service time, 2 the salary levels.
    ''' </summary>
    Private Sub SSTab_param_Click(ByRef PreviousTab As Short) Handles SSTab_param.Click
        If booTab Then
            If SSTab_param.Tab = 0 Then
                txtidade(0).SetFocus()
            End If
            If SSTab_param.Tab = 1 Then
                txttempo(0).SetFocus()
            End If
            If SSTab_param.Tab = 2 Then
                txtnivelsal(0).SetFocus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date mask is reapplied on each entry because leaving an empty field resets mask and
    ''' format.
    ''' </summary>
    Private Sub txeDataFinal_GotFocus() Handles txeDataFinal.GotFocus
        txeDataFinal.Mask = "##/##/####"
    End Sub

    ''' <summary>
    ''' Non-empty text that is not a valid date shows message 22 and keeps focus here. Empty text
    ''' resets the mask, clears the format and blanks the field.
    ''' </summary>
    Private Sub txeDataFinal_LostFocus() Handles txeDataFinal.LostFocus
        If Trim(txeDataFinal.Text) <> "" Then
            If Not (IsDate6(txeDataFinal.FormattedText)) Then
                oErr.CR_Msg(22, 64, "Crítica")
                txeDataFinal.SetFocus()
            End If
        Else
            If Trim(txeDataFinal.Text) = "" Then
                txeDataFinal.Mask = "##/##/####"
                txeDataFinal.Format = ""
                txeDataFinal.Text = ""
            End If
        End If
    End Sub

    Private Sub txeDataInicial_GotFocus() Handles txeDataInicial.GotFocus
        txeDataInicial.Mask = "##/##/####"
    End Sub

    ''' <summary>
    ''' Same checks as the final date; an empty value passes here but is rejected by sImprime.
    ''' </summary>
    Private Sub txeDataInicial_LostFocus() Handles txeDataInicial.LostFocus
        If Trim(txeDataInicial.Text) <> "" Then
            If Not (IsDate6(txeDataInicial.FormattedText)) Then
                oErr.CR_Msg(22, 64, "Crítica")
                txeDataInicial.SetFocus()
            End If
        Else
            If Trim(txeDataInicial.Text) = "" Then
                txeDataInicial.Mask = "##/##/####"
                txeDataInicial.Format = ""
                txeDataInicial.Text = ""
            End If
        End If
    End Sub

    Private Sub txtidade_KeyPress(ByRef Index As Short, ByRef KeyAscii As Short)
        ' Only backspace (8) and the digits 48–57 pass; any other key is cancelled.
        If KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
        End If
    End Sub

    Private Sub txtidade_LostFocus(ByRef Index As Short)
    End Sub

    ''' <summary>
    ''' Nine characters while typing; LostFocus raises the limit to 10 before applying the formatted
    ''' value.
    ''' </summary>
    Private Sub txtnivelsal_GotFocus(ByRef Index As Short)
        txtnivelsal(Index).MaxLength = 9
    End Sub

    ''' <summary>
    ''' Backspace, comma and digits pass, a period is turned into a comma and anything else is
    ''' dropped, so typing 12.5 yields 12,5.
    ''' </summary>
    Private Sub txtnivelsal_KeyPress(ByRef Index As Short, ByRef KeyAscii As Short)
        If KeyAscii <> 8 And KeyAscii <> 44 Then
            If (KeyAscii < 48 Or KeyAscii > 57) Then
                If KeyAscii = 46 Then
                    KeyAscii = 44
                Else
                    KeyAscii = 0
                End If
            End If
        End If
    End Sub

    Private Sub txtnivelsal_LostFocus(ByRef Index As Short)
        txtnivelsal(Index).MaxLength = 10
        ' The pattern #####0.00 gives every level two decimal places.
        txtnivelsal(Index).Text = Format6(txtnivelsal(Index).Text, "#####0.00", 0, 0)
    End Sub

    ''' <summary>
    ''' Same filter as the age bands: only backspace and digits pass.
    ''' </summary>
    Private Sub txttempo_KeyPress(ByRef Index As Short, ByRef KeyAscii As Short)
        If KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
        End If
    End Sub

    Private Sub txttempo_LostFocus(ByRef Index As Short)
    End Sub

    ''' <summary>
    ''' Resolves intTpRes and the selection formula without validation or person types: 0 for scope
    ''' 3 and 1 for scope 4, both with an empty formula. The other scopes start from the company
    ''' clause.
    ''' </summary>
    Public Sub tempor()
        Dim FiltroSet As String = ""

        If Not optOpc(3).Value Then
            If Not optOpc(4).Value Then

                FiltroSet = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'"

                If optOpc(0).Value Then
                    intTpRes = 2
                    If optOpcEmis(1).Value Then
                        intTpRes = 3
                    End If
                    If optOpcEmis(2).Value Then
                        intTpRes = 4
                    End If
                End If

                If optOpc(1).Value Then
                    intTpRes = 3
                    FiltroSet = FiltroSet & " and {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(iNroFilial)
                    If optOpcEmis(0).Value Then
                        ' Under branch scope with emission 0, the branch clause replaces the
                        ' company clause instead of extending it.
                        FiltroSet = "{MATRICULA_EXTERNA.mteNroFilial} = " & CStr(iNroFilial)
                    End If
                    If optOpcEmis(2).Value Then
                        intTpRes = 4
                    End If
                End If

                If optOpc(2).Value Then
                    intTpRes = 4
                    ' The lotação clause is added only when a lotação code was picked.
                    If Trim(sLotac) <> "" Then
                        FiltroSet = FiltroSet & " and {PESSOA_FUNC.pfuCodLotacao} = '" & sLotac & "'"
                    End If
                    ' Under lotação scope with emission 0, the formula becomes only the lotação
                    ' clause.
                    If optOpcEmis(0).Value Then
                        FiltroSet = "{PESSOA_FUNC.pfuCodLotacao} = '" & sLotac & "'"
                    End If
                End If

            Else
                intTpRes = 1
            End If
        Else
            intTpRes = 0
        End If
        Report1.SelectionFormula = FiltroSet
    End Sub
#End Region

End Class
