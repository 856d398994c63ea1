' Hosts the main MDI window of the indicators module: loading starts the session, company list,
' options and help, and any failure unloads the form. Choosing a company in picSelEmp sets the
' shared HSIS company fields, saves the choice in the current user's registry and re-evaluates
' menu access through sSetStatus and I_fVerificaAcesso. The module can be locked by hand from the
' File menu or by Timer1 on idle time or restricted hours. Both paths disable menus, and unlocking
' needs an internal login. The menu and toolbar handlers open the chart forms, help, calendar and
' calculator, and GetPosMonitor records which monitor the window is centred on.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class MDIIndicadores
	Inherits VBLibrary.VB6MdiForm
	''' <summary>
	''' Set while the module is locked from the File menu; QueryUnload refuses to close the form
	''' while it is True.
	''' </summary>
	Private fModuloBloqueado As Boolean
	''' <summary>
	''' Set when loading fails, so QueryUnload lets the failed load unload the form without asking
	''' the user to confirm.
	''' </summary>
	Private fErroCargaMDI As Boolean
	
    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
        ' Cleared first, so the status bar shows no company if the chosen one cannot be started.
        stBar.Panels.Item(2).Text = ""
        cbEmpresa.ListIndex = cbEmpresa.SelectedIndex
        ' The list text is split at its first hyphen: for "01 - Matriz" the code is "01" and the
        ' name "Matriz", and HSIS carries both to the rest of the program.
        HSIS.CodEmpresa = Trim(VB.Left(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") - 1))
        HSIS.NomeEmpresa = Trim(Mid(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") + 1))
        ' Everything below runs only if the company was started; otherwise the panel stays blank
        ' and the picker stays open.
        If CR_f77IniciaEmpresa() = True Then
            stBar.Panels.Item(2).Text = HSIS.CodEmpresa & "-" & HSIS.NomeEmpresa
            With oRegistry
                '-- Gravar no registro o último acesso
                .CR_HKEY = CR77Tool.crHKCU
                ' Remembers the choice under the current user's registry key, in a subkey named
                ' after HSIS.VERSAO; the return code of the write is not checked.
                .CR_PermanentKey = "SOFTWARE"
                .CR_SubKey = "Mitadex\" & HSIS.VERSAO
                Dim r As Short
                r = .CR_GravaValor("UltimaSelecao", "Empresa", HSIS.CodEmpresa)
            End With
            With oModObj
                ' The module object, the security restriction type and the audit object all
                ' receive the new company so later checks and audit entries use it.
                .CR_NroWSAtual = HSIS.NroEstacao
                .CR_CodEmpresa = HSIS.CodEmpresa
                .CR_TipoRestricao = oSegMgr.CR_TipoRestricao(HSIS.CodEmpresa)
            End With
            oAudit.CR_aCodEmpresa = HSIS.CodEmpresa
            ' Menus are enabled first and disabled again if the user has no access to this
            ' company, so the access check has the last word.
            sSetStatus(-1)
            If I_fVerificaAcesso() = False Then
                sSetStatus(0)
            End If
            'Verifica a chave de criptografia
            fVerificaChaveCripto()
            
            picSelEmp.Visible = False
        End If
    End Sub

    Private Sub cmdFechaPic_Click() Handles cmdFechaPic.Click
        picSelEmp.Visible = False
    End Sub

    ''' <summary>
    ''' Startup runs in a fixed order: set FMDI, start the session, check for updates, load the
    ''' user's companies, then set up options and help. Any step that fails jumps to ErrorMDI and
    ''' unloads the form.
    ''' </summary>
    Private Sub MDIForm_Load() Handles MyBase.Load
        Dim iRet As Short
        Dim sOpcao As String
        On Error GoTo ErrorHandler
        '-----------------------------------------------------------------
        'Atribui a MDI à variável FMDI do módulo CR77LibView
        Call CR_s76SetMDI(Me)
        mnuArqOpc.Item(4).Checked = HSIS.MostraTituloTBar
        fErroCargaMDI = False
        picSelEmp.Visible = False

        HSIS.MostraTituloTBar = HSIS.MostraTituloTBar
        '-----------------------------------------------------------------
        If CR_f77Inicializa(VisualBasic6_Support.App6.PrevInstance, Command()) = False Then GoTo ErrorMDI
        iRet = CR_f77VerificaAtualizacao()
        ' Only results 0 and 1 of the update check let loading go on; a negative value or any
        ' value above 1 aborts.
        If iRet < 0 Or iRet > 1 Then GoTo ErrorMDI
        '-----------------------------------------------------------------
        I_sPrivilegiosCustom = Command()
        If CR_f76CarregaEmpresasUsuario() = False Then GoTo ErrorMDI
        '-----------------------------------------------------------------
        '-- Chave de Cliente
        Call fBuscaChaveClienteNaMitadex()
        '-----------------------------------------------------------------
        stBar.Panels.Item(4).Text = "Versão: " & gVersaoLicenca.Replace("777", "800")
        '-----------------------------------------------------------------
        With oOpcMgr
            '-- Ajusta Opcoes
            SetaConexao(.CR_Conexao)
            ' Session values from HSIS are copied into the options manager so they are in place
            ' when CR_Inicializa runs; a failed start aborts loading.
            .CR_NroModulo = HSIS.NroModulo
            .CR_ClasseBD = HSIS.BDClasse
            .CR_UserNivel = HSIS.UsrNivel
            .CR_MostraTitulo = HSIS.MostraTituloTBar
            .CR_NomeComputador = HSIS.NomeEstacao
            .CR_UserID = UCase(HSIS.UsrNome)
            .CR_AuditAtiva = HSIS.GeraTrilha
            '-- Inicializa Opcoes
            If .CR_Inicializa() = False Then GoTo ErrorMDI
        End With
        '-----------------------------------------------------------------
        sOpcao = ""
        oFAD.CR_fGetOpcaoModulo(9, 26, sOpcao)
        ' When module option 9, 26 holds "1", Toolbar_Button99 is hidden; the value is trimmed so
        ' padded text still matches.
        If sOpcao.Trim() = "1" Then
            Toolbar_Button99.Visible = False
        End If
        '-----------------------------------------------------------------
        '-- Sistema de Ajuda
        VisualBasic6_Support.App6.HelpFile = CR_f76SetCaminhoAjuda("CRInd77.chm")
        Call setaHelpContextID(Me)
        fModuloBloqueado = False
        stBar.Panels.Item(3).Text = "ATIVO"
        ' Tag "D" marks the module as active for the lock toggle in mnuArqOpc_Click; "B" marks it
        ' as locked.
        mnuArqOpc.Item(3).Tag = "D"
        Me.Show(0)
        VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        ' After the error is shown, control falls through into ErrorMDI, so runtime errors and
        ' failed steps end the same way.
        iRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carga da MDI", 0)
ErrorMDI:
        fErroCargaMDI = True
        VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
        VB6Methods.Unload6(Me)
    End Sub

    ''' <summary>
    ''' Closing is refused while the module is locked, allowed without a question after a failed
    ''' load, and otherwise depends on the user's confirmation.
    ''' </summary>
    Private Sub MDIForm_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If fModuloBloqueado Then
            VB6Methods.MsgBox6("Desbloqueie o Módulo para encerrar!", MsgBoxStyle.Critical, "Aviso")
            Cancel = True
            Exit Sub
        End If
        If fErroCargaMDI = True Then
            Exit Sub
        End If
        Cancel = CR_f76ConfirmaEncerramento()
    End Sub

    Private Sub MDIForm_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so that a connection already closed or missing does not stop the form
        ' from unloading.
        On Error Resume Next
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Call CR_s77FechaCustomizacoes()
        HSIS.BDConexao.Close()
        HSIS.BDConexao = Nothing
    End Sub

    Private Sub mnuAjuOpc_Click(ByRef Index As Short)
        On Error Resume Next
        picSelEmp.Visible = False
        Select Case Index
            Case 0 'Procurar ajuda sobre
                CR_s77ObtemAjuda(VisualBasic6_Support.App6.HelpFile)
            Case 2 'Sobre o Módulo
                ' Opened modally (style 1), so the main window waits until it closes.
                f77InfoSessao.Show(1)
        End Select
    End Sub

    Private Sub mnuArqOpc_Click(ByRef Index As Short)
        On Error Resume Next
        Dim bRet As Boolean
        Dim oUser As CRLgnMgr80.CRPerfil
        Select Case Index
            Case 0 '\Seleção de empresa
                ' Changing company is refused while any child form is open; the message is shown
                ' through oErr with code 725.
                If Not FMDI.ActiveForm Is Nothing Then
                    Dim iRet As Short
                    iRet = oErr.CR_ExibeErros(725, "", 16, "Seleção", 1)
                Else
                    picSelEmp.Visible = True
                    sSetStatus(0)
                End If
            Case 2 '\Altera a Senha
                bRet = oLogin.CR_TrocaSenha(HSIS.UsrNome)
                If bRet Then oAudit.CR_Registra("Troca de Senha")
            ' Item 3 toggles locking, and its Tag tells which state the module is in.
            Case 3
                '-- Verifica se o Módulo está Ativo/Bloqueado
                If FMDI.mnuArqOpc(3).Tag = "D" Then
                    '-- Está Ativo. Verificar se há um formulário ABERTO
                    If Not FMDI.ActiveForm Is Nothing Then
                        VB6Methods.MsgBox6("Feche todas as telas para bloquear o Módulo!", MsgBoxStyle.Critical, "Seleção")
                        Exit Sub
                    End If
                    '-- Ajuste o Menu para modo do Módulo Bloqueado
                    sSetStatus(0)
                    ' Company selection, password change and the title option are disabled,
                    ' leaving item 3 to unlock; exiting is refused by QueryUnload while
                    ' fModuloBloqueado is set.
                    FMDI.mnuArqOpc(0).Enabled = False
                    FMDI.mnuArqOpc(2).Enabled = False
                    FMDI.mnuArqOpc(4).Enabled = False
                    FMDI.mnuArqOpc(3).Enabled = True
                    FMDI.mnuArqOpc(3).Caption = "&Desbloqueia Módulo..."
                    FMDI.mnuArqOpc(3).Tag = "B"
                    picSelEmp.Visible = False
                    Toolbar.Buttons.Item("EMPRESA").Enabled = False
                    stBar.Panels.Item(3).Text = "BLOQUEADO"
                    fModuloBloqueado = True
                Else
                    ' Unlocking needs a successful internal login for the same user; a Nothing
                    ' profile or an empty user ID leaves the module locked.
                    oUser = oLogin.CR_LoginInterno(HSIS.UsrNome)
                    If Not oUser Is Nothing Then
                        If oUser.CR_UserID <> "" Then
                            sSetStatus(-1)
                            If I_fVerificaAcesso() = False Then
                                sSetStatus(0)
                            End If
                            FMDI.mnuArqOpc(3).Caption = "&Bloqueia Módulo..."
                            FMDI.mnuArqOpc(3).Tag = "D"
                            FMDI.mnuArqOpc(0).Enabled = True
                            FMDI.mnuArqOpc(3).Enabled = True
                            FMDI.mnuArqOpc(2).Enabled = True
                            FMDI.mnuArqOpc(4).Enabled = True
                            fModuloBloqueado = False
                            stBar.Panels.Item(3).Text = "ATIVO"
                        End If

                    End If
                End If
            Case 4
                ' Flips the check mark and stores the new state in HSIS.MostraTituloTBar.
                mnuArqOpc.Item(4).Checked = Not mnuArqOpc.Item(4).Checked
                HSIS.MostraTituloTBar = mnuArqOpc.Item(4).Checked
            Case 6
                VB6Methods.Unload6(Me)
        End Select
    End Sub

    ''' <summary>
    ''' pModo is -1 to enable or 0 to disable; CBool turns any nonzero value into True. Toolbar
    ''' button 1 is enabled in both cases.
    ''' </summary>
    Private Sub sSetStatus(ByVal pModo As Short)
        On Error Resume Next
        mnuArqOpc.Item(2).Enabled = CBool(pModo)
        mnuArqOpc.Item(3).Enabled = CBool(pModo)
        mnuArqOpc.Item(5).Enabled = CBool(pModo)
        mnuIndicadores.Enabled = CBool(pModo)
        Toolbar.Buttons.Item(1).Enabled = True
    End Sub
	
    Private Sub mnuCadOpc_Click(ByRef Index As Short)
        picSelEmp.Visible = False
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Select Case Index
            Case 0

            Case 2

            Case 4

        End Select
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub mnuIndicOpc_Click(ByRef Index As Short)
        On Error Resume Next
        ' Each chart form opens modeless (style 0) while the hourglass shows; an index without a
        ' case does nothing.
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        picSelEmp.Visible = False
        Select Case Index
            Case 2 'Afastamentos
                f76GrafAfastamento.Show(0)
            Case 3 'Movimentação
                f76GrafMovimento.Show(0)
            Case 4 'Absenteísmo
                f77GrafAbsenteismo.Show(0)
            Case 6 'Finanças
                f76GrafFinanceiro.Show(0)
            Case 8 'Headcount X Turnover
                f77HeadcountNv.Show(0)
            Case 9 'Qualidade e Produtividade (Orçamento x Realizado)
                f77GrafQLRealizado.Show(0)
            Case 10 ' Motivos de Alterações Salariais
                f77MotivoAlterSalarial.Show(0)
            Case 12 'Perfil Escolaridade
                f77EstatisticasEscolaridade.Show(0)
            Case 14 'Rescisões
                f77GrafRescisao.Show(0)
            Case 15
                f77GrafTipoRecrutamento.Show(0)
            Case 17 'Acidentes e Doenças Ocupacionais
                f76EstatisticaAcidDoencaNew.Show(0)
            Case 18 'Perfil Saúde
                f76EstatisMedic.Show(0)
            Case 20 'Treinamentos Realizados
                f77ColabTreinados.Show(0)
        End Select
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub mnuIndicPerfilOpc_Click(ByRef Index As Short)
        On Error Resume Next
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Select Case Index
            Case 0 '\Colaboradores
                f76RelPerfilEstatistico.Show(0)
            Case 1 '\Dependentes
                f76DepRelPerfilEstatistico.Show(0)
        End Select
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub Timer1_Timer() Handles Timer1.Timer
        ' GetLastInputInfo fills dwTime with the tick count of the last keyboard or mouse input;
        ' cbSize must hold the structure size before the call.
        Dim lpdw As LASTINPUTINFO  ' estrutura que receberá as informações

        lpdw.cbSize = VB6Methods.Len6(lpdw)  ' determina o tamanho da estrutura

        GetLastInputInfo(lpdw)        ' chama a API (Obrigatório)

        ' cálculo para saber quanto tempo passou desde a última tecla levantada
        ' no sistema
        Dim sTempoAtual As Short
        ' Idle seconds are the tick difference divided by 1000 and rounded, capped at 32767 to fit
        ' a Short: ticks 125400 and last input 5000 give 120 seconds.
        sTempoAtual = Math.Min(CDbl(FormatNumber((GetTickCount() - lpdw.dwTime) / 1000, 0)), Short.MaxValue) ' Segundos

        ' The lock checks run only while the module is not already locked; each path either exits
        ' the sub or falls through to the lock code below.
        If Not I_ModBloqInatRestAcesso Then
            I_TempoAnterior = sTempoAtual
            ' Restricted hours apply only when I_RestricaoHorario is 1 and the user level is not
            ' 0; if CR_f77VerificaRestrHorario returns True the module locks at once.
            If I_RestricaoHorario = 1 And HSIS.UsrNivel <> 0 Then
                If Not oModObj.CR_f77VerificaRestrHorario(HSIS.UsrNome, I_ProcGeracaoAtivo) Then
                    If I_TempoMaxInatividade > 0 Then
                        ' I_TempoMaxInatividade is in minutes: with 5, idle time below 300 seconds
                        ' exits and 300 or more locks; 0 turns idle locking off.
                        If sTempoAtual < (I_TempoMaxInatividade * 60) Then
                            Exit Sub
                        End If
                        oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                    Else
                        Exit Sub
                    End If
                Else
                    oAudit.CR_Registra("Módulo bloqueado por entrada em horário restrito")
                End If
            Else
                If I_TempoMaxInatividade > 0 Then
                    If sTempoAtual < (I_TempoMaxInatividade * 60) Then
                        Exit Sub
                    End If
                    oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                Else
                    Exit Sub
                End If
            End If
            '-- Ajuste o Menu para modo do Módulo Bloqueado
            FMDI.Timer1.Interval = 1000
            ' The lock disables menus, the company controls and every visible form other than this
            ' one.
            I_ModBloqInatRestAcesso = True
            sSetStatus(0)
            FMDI.mnuArqOpc(0).Enabled = False
            FMDI.mnuArqOpc(2).Enabled = False
            FMDI.mnuArqOpc(3).Enabled = False
            FMDI.mnuArqOpc(4).Enabled = False
            FMDI.mnuArqOpc(6).Enabled = False
            picSelEmp.Visible = False
            Toolbar.Buttons.Item("EMPRESA").Enabled = False
            stBar.Panels.Item(3).Text = "BLOQUEADO"
            '-- Desabilita todos os formulários da MDI
            Dim itmX As VBLibrary.VB6Form
            For Each itmX In VisualBasic6_Support.Forms6
                If itmX.Visible = True And itmX.Name <> Me.Name Then
                    itmX.Enabled = False
                End If
            Next
        End If
        ' Reached only when the module is locked, on this tick or earlier. With I_ProcGeracaoAtivo
        ' above 0, the login is asked only after new input makes idle time drop below
        ' I_TempoAnterior: locked at 300, later ticks at 301 skip, and input that resets it to 0
        ' prompts. With I_ProcGeracaoAtivo at 0 or less, it prompts on every tick.
        If Not (I_ProcGeracaoAtivo > 0 And sTempoAtual >= I_TempoAnterior) Then
            Dim oUser As CRLgnMgr80.CRPerfil
            oUser = oLogin.CR_LoginInternoFlexivel(HSIS.UsrNome)
            If Not oUser Is Nothing Then
                If oUser.CR_UserID <> "" Then
                    ' The profile from the login replaces the HSIS user fields and the audit user
                    ' before access is checked again.
                    HSIS.UsrNivel = oUser.CR_UserNivel
                    HSIS.UsrNome = oUser.CR_UserID
                    HSIS.UsrNomeNivel = oUser.CR_UserNomeNivel
                    HSIS.UsrPrivilegioNivel = oUser.CR_UserPrivilegioNivel
                    oAudit.CR_aUserID = UCase(HSIS.UsrNome)
                    sSetStatus(-1)
                    If I_fVerificaAcesso() = False Then
                        sSetStatus(0)
                    End If
                    FMDI.mnuArqOpc(0).Enabled = True
                    FMDI.mnuArqOpc(3).Enabled = True
                    FMDI.mnuArqOpc(2).Enabled = True
                    FMDI.mnuArqOpc(4).Enabled = True
                    FMDI.mnuArqOpc(6).Enabled = True
                    stBar.Panels.Item(3).Text = "ATIVO"
                    '-- Habilita todos os formulários da MDI novamente
                    Dim itmX As VBLibrary.VB6Form
                    For Each itmX In VisualBasic6_Support.Forms6
                        ' Every disabled form is re-enabled, not only those disabled by the lock.
                        If itmX.Enabled = False Then
                            itmX.Enabled = True
                        End If
                    Next
                    I_ModBloqInatRestAcesso = False
                    FMDI.Timer1.Interval = 1000
                    ' Resetting the baseline to the current idle time makes the comparison above
                    ' start again from the moment of unlocking.
                    I_TempoAnterior = sTempoAtual
                    oAudit.CR_Registra("Módulo desbloqueado")
                End If
            End If
        End If
    End Sub

    Private Sub Toolbar_ButtonClick(ByVal Button As VBLibrary.VB6Button) Handles Toolbar.ButtonClick
        Dim sButtonKey As String
        sButtonKey = Button.Key
        ' Toolbar keys reuse the menu handlers: "SAI" is File item 6 (unload), "EMPRESA" item 0
        ' (company picker), and "AJUDA" help item 0.
        Select Case sButtonKey
            Case "SAI"
                mnuArqOpc_Click(6)
            Case "EMPRESA"
                mnuArqOpc_Click(0)
            Case "CALENDAR" '\Calendário
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' The date the user picks is stored in I_dArgRet.
                I_dArgRet = oCalend.CR_GetData("")
                MousePointer = VBRUN.MousePointerConstants.vbDefault
            Case "CALC" '\Calculadora
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' The calculator starts only if one is not already running.
                If Not CR_f76Executando("Calculadora") Then
                    Call Shell("calc.exe", AppWinStyle.NormalFocus)
                End If
                MousePointer = VBRUN.MousePointerConstants.vbDefault
            Case "AJUDA" ' Procurar Ajuda sobre
                mnuAjuOpc_Click(0)
            Case "GRAVATELA"
                sAbreGravador()
        End Select
    End Sub

    Private Sub MDIIndicadores_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        Call GetPosMonitor()
    End Sub

    Private Sub MDIIndicadores_Resize() Handles MyBase.Resize
        Call GetPosMonitor()
        ' Resizing also reapplies the background image for HSIS.CustomID.
        CR_s76SetaImgFundo((HSIS.CustomID))
    End Sub

    Private Sub GetPosMonitor()
        '-- Verifica qual monitor a MDI está sendo exibida
        If System.Windows.Forms.Screen.AllScreens.Count >= 2 Then
            ' With two or more screens, FMDINroTela is 1 when the window's horizontal centre lies
            ' past the width of the first screen: width 1920, X 1500 and form width 1000 give a
            ' centre of 2000, so 1.
            If (Me.Location.X + (Me.Size.Width \ 2)) > System.Windows.Forms.Screen.AllScreens(0).Bounds.Width Then
                FMDINroTela = 1
            Else
                FMDINroTela = 0
            End If
        Else
            FMDINroTela = 0
        End If
    End Sub

End Class
