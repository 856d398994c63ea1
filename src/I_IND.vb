''' <summary>
''' Holds the privilege table, the form cascade offsets, the error display and the payroll-type list
''' loader used by the Indicators module.
''' </summary>
Module I_IND
    '    --------------------------------------------------------------
    '   | Data.....: 08/05/2000                                        |
    '   | Detalhe..: Módulo Principal do aplicativo de Indicadores    |
    '   | Revisão..: Criação geral.                                    |
    '    --------------------------------------------------------------

    Public P_Rec() As TD_Recurso
    Public oOpcMgr As New CROpcMgr80.CRGerenciadorOpcoes

    Public I_sPrivilegiosCustom As String = ""
    Public Const I_Load As Short = 0
    Public Const I_Unload As Short = 1
    ''' <summary>
    ''' Running top/left offsets shared by every form that uses I_SetLeftPos. They start at 0 and
    ''' change only through that routine.
    ''' </summary>
    Public I_LPos, I_TPos As Single
    Public P_ModoOperacao As Short      ''Variável publica que indica sua tela atual.

    ''' <summary>
    ''' Cascades nested forms through the shared I_TPos/I_LPos offsets, in form units. I_Load moves
    ''' both offsets 240 further on and places pTela there. Any other pModo only steps the offsets
    ''' back and leaves the form where it is. Load and unload calls must be paired in nesting order
    ''' or the offsets drift. Example from 0,0: load A puts A at 240,240; load B puts B at 480,480;
    ''' unloading B returns the offsets to 240; a new load C then lands at 480,480 again.
    ''' </summary>
    Public Sub I_SetLeftPos(ByRef pTela As VBLibrary.VB6Form, ByVal pModo As Short)
        '   -------------------------------------------------------------------
        '  |  Ajusta a posição de um Formulário.                               |
        '  |  1a. vez que é chamado, aumenta a posição em relação ao pai.      |
        '  |  2a. vez que é chamado, retorna a posição original.               |
        '   -------------------------------------------------------------------

        If pModo = I_Load Then
            I_TPos = I_TPos + 240
            I_LPos = I_LPos + 240
            pTela.top = I_TPos
            pTela.left = I_LPos
        Else
            ' Unload only rewinds the offsets so the next form opened reuses the slot just freed.
            I_TPos = I_TPos - 240
            I_LPos = I_LPos - 240
        End If
    End Sub

    '    --------------------------------------------------------------
    '   | Data.....: 08/05/2000                                        |
    '   | Detalhe..: Verifica Acesso aos Recursos do Sistema (Privilegios)
    '   | Revisão..: Criação geral.                                    |
    '    --------------------------------------------------------------
    Function I_fVerificaAcesso() As Boolean


        Dim iSubOpc As Short    'Variável de loop entre os itens de um menu.
        '-- Objeto de Segurança 
        Dim oSeg As New CRSegMgr80.RecursoSistema
        Dim bItemExiste As Boolean      'Recebe TRUE se o Menu / Opção foi Desabilitada.
        Dim iLoop As Short
        ' Flags carried from one loop pass to the next: 1 means the parent entry was denied or
        ' skipped. They are read by later entries, so they depend on the order of the codes in
        ' P_Rec.
        Dim pExistePrivilegioN1 As Short, pExistePrivilegioN2 As Short

        ' A failing statement ends the check with False. It also returns False when the security
        ' search reports 2.
        On Error GoTo TrataErro

        ' Starts True so that the level-0 early exit reports access without touching any menu.
        I_fVerificaAcesso = True

        ' A user whose UsrNivel is 0 bypasses every check. The menus stay as they are and the
        ' result is True.
        If CR77LibLogin.HSIS.UsrNivel = 0 Then
            'Retorno.
            GoTo Retorno
        End If

        ' Allocates indices 0 to 17. Both loops stop at 16, so slot 17 keeps its default and is
        ' never visited.
        ReDim P_Rec(17)
        ' Each resource first takes the user's level privilege. A resource the security search
        ' does not return keeps this value.
        For iLoop = 0 To 16
            P_Rec(iLoop).Privilegio = CR77LibLogin.HSIS.UsrPrivilegioNivel
            VBLibrary.VB6Methods.DoEvents6()
        Next
        VBLibrary.VB6Methods.DoEvents6()
        ' The order matters for the second loop: INDICADOR must come first because it sets
        ' pExistePrivilegioN1. INDPEREST must come before INDPERESTC and INDPERESTD because it
        ' sets pExistePrivilegioN2.
        P_Rec(0).CodRecurso = "INDICADOR"
        P_Rec(1).CodRecurso = "INDPEREST"
        P_Rec(2).CodRecurso = "INDPERESTC"         ' Estrutura de Cargos
        P_Rec(3).CodRecurso = "INDPERESTD"         ' Plano Desativo
        P_Rec(4).CodRecurso = "INDPERAFA"
        P_Rec(5).CodRecurso = "INDPERMOV"
        P_Rec(6).CodRecurso = "INDPERABS"
        P_Rec(7).CodRecurso = "INDPERFIN"
        P_Rec(8).CodRecurso = "INDPERHDTU"         ' Horas Úteis
        P_Rec(9).CodRecurso = "INDPERORCR"         ' Orçamento de RH
        P_Rec(10).CodRecurso = "INDMOTALTS"         ' Motivos de Alteração Salarial
        P_Rec(11).CodRecurso = "INDPERESCO"
        P_Rec(12).CodRecurso = "INDPERDESL"
        P_Rec(13).CodRecurso = "INDPERFORE"
        P_Rec(14).CodRecurso = "INDPERACID"
        P_Rec(15).CodRecurso = "INDPERSAUD"
        P_Rec(16).CodRecurso = "INDTREINAM"

        With oSeg
            .CustomID = CR77LibLogin.HSIS.CustomID
            .NroModulo = CR77LibLogin.HSIS.NroModulo
            .CodUsuario = CR77LibLogin.HSIS.UsrNome
            ' Searches the user's resources in crSoACE mode. A Retorno of 2 ends the check with
            ' False before any menu changes.
            .BuscaRecurso(CRSegMgr80.crEnumModoBusca.crSoACE)
            If .Retorno = 2 Then
                I_fVerificaAcesso = False
                GoTo Retorno
            End If

            ' Reads records while Retorno is 0. Each known ItemID replaces the default privilege
            ' with the individual one. Unknown IDs are ignored, and if an ID repeats, the last
            ' record wins.
            Do While .Retorno = 0

                Select Case .ItemID

                    Case "INDICADOR"
                        P_Rec(0).Privilegio = .PrivilegioIndividual

                    Case "INDPEREST"
                        P_Rec(1).Privilegio = .PrivilegioIndividual
                    Case "INDPERESTC"           ' Estrutura de Cargos
                        P_Rec(2).Privilegio = .PrivilegioIndividual
                    Case "INDPERESTD"           ' Plano Desativo
                        P_Rec(3).Privilegio = .PrivilegioIndividual
                    Case "INDPERAFA"
                        P_Rec(4).Privilegio = .PrivilegioIndividual

                    Case "INDPERMOV"
                        P_Rec(5).Privilegio = .PrivilegioIndividual

                    Case "INDPERABS"
                        P_Rec(6).Privilegio = .PrivilegioIndividual

                    Case "INDPERFIN"
                        P_Rec(7).Privilegio = .PrivilegioIndividual

                    Case "INDPERHDTU"           ' Horas Úteis
                        P_Rec(8).Privilegio = .PrivilegioIndividual

                    Case "INDPERORCR"           ' Orçamento de RH
                        P_Rec(9).Privilegio = .PrivilegioIndividual

                    Case "INDMOTALTS"           ' Motivos de Alteração Salarial
                        P_Rec(10).Privilegio = .PrivilegioIndividual

                    Case "INDPERESCO"
                        P_Rec(11).Privilegio = .PrivilegioIndividual

                    Case "INDPERDESL"
                        P_Rec(12).Privilegio = .PrivilegioIndividual

                    Case "INDPERFORE"
                        P_Rec(13).Privilegio = .PrivilegioIndividual

                    Case "INDPERACID"
                        P_Rec(14).Privilegio = .PrivilegioIndividual

                    Case "INDPERSAUD"
                        P_Rec(15).Privilegio = .PrivilegioIndividual


                    Case "INDTREINAM"
                        P_Rec(16).Privilegio = .PrivilegioIndividual

                End Select
                ' Advancing here is what moves Retorno off 0 and ends the loop.
                .BuscaProximo(CRSegMgr80.crEnumModoBusca.crSoACE)
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With
        
        ' Second pass: applies the collected privileges to the MDI menus, parents before children.
        For iLoop = 0 To 16

            Select Case P_Rec(iLoop).CodRecurso

                Case "INDICADOR"
                    ' The top menu and INDPEREST are checked with arguments 1,1, and the entries
                    ' beneath them with 4,1.
                    If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 1, 1) Then
                        ' Denial disables the whole Indicadores menu and sets N1. The children
                        ' below then skip their own checks and keep their current Enabled state.
                        CR77LibView.FMDI.mnuIndicadores.Enabled = False
                        pExistePrivilegioN1 = 1
                    Else
                        pExistePrivilegioN1 = 0
                    End If
                Case "INDPEREST"
                    ' If the top menu was denied, N2 is forced to 1 without a check, so the
                    ' profile sub-items are skipped too.
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 1, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(0).Enabled = False
                            pExistePrivilegioN2 = 1
                        Else
                            pExistePrivilegioN2 = 0
                        End If
                    Else
                        pExistePrivilegioN2 = 1
                    End If

                Case "INDPERESTC"           ' Estrutura de Cargos -> Perfil de Cargos
                    ' The profile sub-items under mnuIndicPerfilOpc are checked only when both the
                    ' top menu and INDPEREST passed.
                    If pExistePrivilegioN2 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicPerfilOpc(0).Enabled = False
                        End If
                    End If

                Case "INDPERESTD"           ' Plano Desativo
                    If pExistePrivilegioN2 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicPerfilOpc(1).Enabled = False
                        End If
                    End If


                ' The remaining entries map to mnuIndicOpc indices that are not contiguous (2, 3,
                ' 4, 6, 8, 9, 10, 12, 14, 15, 17, 18, 20). Indices not listed here are never
                ' changed by this function.
                Case "INDPERAFA"
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(2).Enabled = False
                        End If
                    End If

                Case "INDPERMOV"
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(3).Enabled = False
                        End If
                    End If

                Case "INDPERABS"
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(4).Enabled = False
                        End If
                    End If

                Case "INDPERFIN"
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(6).Enabled = False
                        End If
                    End If

                Case "INDPERHDTU"           ' Horas Úteis
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(8).Enabled = False
                        End If
                    End If

                Case "INDPERORCR"           ' Orçamento de RH
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(9).Enabled = False
                        End If
                    End If

                Case "INDMOTALTS"           ' Motivos de Alteração Salarial
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(10).Enabled = False
                        End If
                    End If

                Case "INDPERESCO"
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(12).Enabled = False
                        End If
                    End If

                Case "INDPERDESL"
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(14).Enabled = False
                        End If
                    End If

                Case "INDPERFORE"
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(15).Enabled = False
                        End If
                    End If

                Case "INDPERACID"
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(17).Enabled = False
                        End If
                    End If

                Case "INDPERSAUD"
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(18).Enabled = False
                        End If
                    End If

                Case "INDTREINAM"
                    If pExistePrivilegioN1 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(iLoop).Privilegio, 4, 1) Then
                            CR77LibView.FMDI.mnuIndicOpc(20).Enabled = False
                        End If
                    End If

            End Select

            VBLibrary.VB6Methods.DoEvents6()
        Next iLoop
        I_fVerificaAcesso = True
' Every path ends here. The security object is released and P_Rec is erased, so the table holds
' data only during this call and callers cannot read it afterwards.
Retorno:
        oSeg = Nothing
        VBLibrary.VB6ArrayMethods.Erase6(P_Rec)
        Exit Function
TrataErro:
        ' Any runtime error returns False. Menus already disabled before the error stay disabled.
        I_fVerificaAcesso = False
        Resume Retorno
    End Function

    '''''---------------------------------------------------------------------------
    ''''' | DETALHE..: Exibe todas as mensagens tratadas aqui no APL.            |
    ''''' | REVISÃO..: Criação geral.                              |
    '''''---------------------------------------------------------------------------
    Public Function I_sExibeMsg(ByVal objErr As ErrObject, ByVal Titulo As String)
        ' bHumanus becomes 1 when the error's HelpFile is "HUMANUS" and is passed as the last
        ' argument to CR_ExibeErros.
        Dim sErro As String = "", bHumanus As Short
        If objErr.HelpFile = "HUMANUS" Then
            bHumanus = 1
        Else
            bHumanus = 0
        End If
        ' The caption joins the title and the error source, e.g. Titulo "Cadastro" with Source
        ' "ModX" gives "Cadastro [ModX]".
        sErro = Titulo & " [" & objErr.Source & "]"
        Dim iRetorno As Short

        ' 16 is passed as the style argument. The call's result stays in a local, and the function
        ' sets no return value, so callers receive Nothing.
        iRetorno = CR77Lib.oErr.CR_ExibeErros(objErr.Number, objErr.Description, 16, sErro, bHumanus)
    End Function

    '----------------------------------------------------------------------------
    ' carrega os tipos de folha de pagamento da empresa
    ' (f77GrafAbsenteismo, f76GrafFinanceiro)
    '----------------------------------------------------------------------------
    Public Sub sCarregaTpFol(ByRef pLstTpFol As VBLibrary.VB6CheckedListBox)
        ' Any failure goes to L1, which reports it under the caption "Carga Cód. Folhas" and
        ' resumes at L0. Items added before the failure remain in the list.
        On Error GoTo L1

        '---------------------
        Dim SQL As String = ""
        Dim RD As ADODB.Recordset
        '---------------------

        '-----------------------------------------
        Dim bIsUsrGlobal As Boolean
        Dim iGlobal As Short
        '-----------------------------------------

        ' verifica se eh usuario global
        iGlobal = CR77Lib.oFAD.CR_fGetOpcaoModulo(6, 10, CR77Lib.I_sArgRet)
        ' CR_fGetOpcaoModulo writes the option into CR77Lib.I_sArgRet, and its own return value is
        ' not used. Only a trimmed "1" marks a global user.
        If Trim(CR77Lib.I_sArgRet) = "1" Then
            bIsUsrGlobal = True
        Else
            bIsUsrGlobal = False
        End If

        ' Selects the payroll types of company P_EmpTpFolha, ordered by code, so the list appears
        ' in code order.
        SQL = "SELECT tflCodFolha,tflDenominRotina "
        SQL = SQL & " FROM TIPOFOLHA" & " WHERE tflCodEmpresa = '" & CR77Lib.P_EmpTpFolha & "'"
        SQL = SQL & " ORDER BY tflCodFolha"


        RD = CR77LibLogin.HSIS.BDConexao.Execute(SQL, , 0)
        ' An empty result leaves the list unchanged. The list is never cleared here, so calling
        ' this twice appends the entries twice.
        If Not RD.EOF Then
            ' A global user sees only the payroll types that CR_f76VerifPerfilFolha approves.
            ' Other users see every type of the company.
            While Not RD.EOF
                ' se eh usuario global
                If bIsUsrGlobal Then
                    ' verifica perfil para o tipo de folha
                    If CR77Lib.oModObj.CR_f76VerifPerfilFolha(RD.Fields("tflCodFolha").Value) Then
                        ' cod tipo de folha
                        pLstTpFol.AddItem(VBLibrary.VB6Methods.Format6(RD.Fields("tflCodFolha").Value, "00\.00", 0, 0) & " - " & RD.Fields("tflDenominRotina").Value, -1)
                    End If
                Else
                    ' The "00\.00" mask pads the code to four digits with a literal dot, e.g. code
                    ' 101 becomes "01.01". The denomination follows after " - ", and -1 is passed
                    ' as AddItem's second argument.
                    pLstTpFol.AddItem(VBLibrary.VB6Methods.Format6(RD.Fields("tflCodFolha").Value, "00\.00", 0, 0) & " - " & RD.Fields("tflDenominRotina").Value, -1)
                End If
                ' Without MoveNext, EOF never turns True and the loop never ends.
                RD.MoveNext()
            End While
        End If

    L0:
        RD = Nothing
        Exit Sub

    L1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carga Cód. Folhas")
        Resume L0

    End Sub

    ''' <summary>
    ''' Fills a list with the person types of natural persons (PesFisCadastro 1) as
    ''' "code-denomination", for the screens that select person types.
    ''' </summary>
    Public Sub sCarregaTpPess(ByVal pLstTpPess As Object)
        ' A new type-of-person object is created for each call. Its connection is set before the
        ' error handler is armed, so a failure in SetaConexao goes to the caller.
        Dim oTpPes As New o77TipoPessoa
        CR77LibLogin.SetaConexao(oTpPes.BD)
        On Error GoTo Trata_Erro
        ' SetTotal is set before MontaSet opens the set. Retorno 0 means a row is current, and
        ' LeProximo advances it.
        oTpPes.SetTotal = True
        oTpPes.MontaSet()
        Do While oTpPes.Retorno = 0
            ' Only rows with PesFisCadastro 1 are listed, as code and denomination joined by a
            ' bare "-", e.g. "3-Denominação". This differs from the " - " separator used in the
            ' payroll list, which matters to any caller that parses the entry.
            If oTpPes.PesFisCadastro = 1 Then
                pLstTpPess.AddItem(oTpPes.CodTipoPessoa & "-" & oTpPes.Denominacao, -1)
            End If
            oTpPes.LeProximo()
        Loop
Sai_Funcao:
        Exit Sub
Trata_Erro:
        ' Reports the error under "Carga Tipos de Pessoa" and exits. Items already added stay in
        ' the list.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Carga Tipos de Pessoa")
        Resume Sai_Funcao
    End Sub

    ''' <summary>Opens the pick list pPL on the company's enabled lotações, as pick list pIndice.</summary>
    Public Sub sAtivaListaLotacao(ByVal pPL As CRPLst80.PL, ByVal pIndice As Short)
        ' The database class and connection come from the login session and must be set before
        ' Ativa.
        pPL.DBClasse = CR77LibLogin.HSIS.BDClasse
        CR77LibLogin.SetaConexao(pPL.DBConexao)
        pPL.Tipo = CRPLst80.crEnumTipoPickList.CR_PL_LISTA_SIMPLES
        pPL.Indice = pIndice
        pPL.Titulo = "Lotação"
        pPL.Campo1 = "lotCodLotacao"
        pPL.Campo2 = "lotDenominacao"
        ' Sql holds only the table and filter, with no SELECT. Single quotes in the company code
        ' are doubled, so O'X becomes 'O''X'. Only lotações with lotHabilitado 0 are listed.
        pPL.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
        ' Two orderings are supplied: by code and by denomination.
        pPL.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
        pPL.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
        ' Ativa runs last, after every property above has been set.
        pPL.Ativa()
    End Sub

End Module
