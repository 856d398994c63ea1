''' <summary>
''' Startup entry point for the Indicators module.
''' </summary>
Module I_Main
    '    --------------------------------------------------------------
    '   | Data.....: 08/05/2000                                        |
    '   | Detalhe..: Módulo Principal do aplicativo de Indicadores    |
    '   | Revisão..:                                                   |
    '    --------------------------------------------------------------

    Sub Main()

        ' Failing statements are skipped. Each startup step below returns a Boolean, and False
        ' ends Sub Main before the main window loads.
        On Error Resume Next

        ' Must run before any other VB6 library call.
        VisualBasic6_Support.EnsureVB6LibraryInitialization()
        System.Windows.Forms.Application.EnableVisualStyles()

        'Gera informações para o Login.
        CR77LibLogin.HSIS.VERSAO = CStr(VisualBasic6_Support.App6.Major) & "." & CStr(VisualBasic6_Support.App6.Minor)

        'esta aplicação não é customizada
        CR77LibLogin.HSIS.Custom = False


        'VARIÁVEIS DE ECOSSISTEMA PARA O SISTEMA
        'Chave, tabela de liberação e segurança do sistema

        'BASE
        CR77LibLogin.HSIS.NroChaveModKey = 120100022
        ' I_fVerificaAcesso passes this module number to the security search.
        CR77LibLogin.HSIS.NroModulo = 22


        'Conex.FonteDados,Conex.ConnectionTimeout,  Conex.NroEstacao, , Conex.UserID, Conex.UsrNivel
        '' Obter a String de Conexão pelo CR_APL, Caso Seja Passada.
        Dim args(0) As String
        ' The command line is split on backslash, or on slash if it has no backslash. Example:
        ' "x\SRV\3\joe\2" gives source SRV, station 3, user joe, level 2. The part before the
        ' first separator is ignored.
        CR77Lib.gsCommand = Command()
        If InStr(CR77Lib.gsCommand, "\") > 0 Then
            args = CR77Lib.gsCommand.Split("\")
        ElseIf InStr(CR77Lib.gsCommand, "/") > 0 Then
            args = CR77Lib.gsCommand.Split("/")
        End If
        If Not IsNothing(args) Then
            ' At least one separator is needed before the parameters are used.
            If UBound(args) > 0 Then
                CR77LibLogin.HConexLoginAtivo.FonteDados = args(1) & ""
                ' The leading 0 turns an empty part into "0". Example: "3" becomes "03".
                CR77LibLogin.HConexLoginAtivo.NroEstacao = CStr(0 & args(2))
                CR77LibLogin.HConexLoginAtivo.UserID = args(3) & ""
                CR77LibLogin.HConexLoginAtivo.UsrNivel = CStr(0 & args(4))
            End If
        End If
        ''
        ' Carrega Configuração Atual.

        If Not CR77LibConfig.CR_f77BuscaConfiguracao() Then
            ' The steps must stay in this order: configuration, connection, login, licence,
            ' update, and then the MDI.
            Exit Sub
        End If

        ' Cria Objeto Conexão com Servidor
        If Not CR77Lib.CR_f77AbreConexao(0, False, 0, False, "", "") Then
            Exit Sub
        End If


        '' Inicializar Login.
        ''
        Dim bAutomatico As Boolean = False
        Dim bVersaoExe As Boolean = False
        Dim sSenha As String = ""

        If Not CR77LibLogin.CR_f77Login(bAutomatico, bVersaoExe, sSenha) Then
            Exit Sub

        End If

        ' '' Verificar Licença
        ' ''
        If Not CR77Lib.CR_f77VerificaLicenca(0, 0) Then
            CR77Lib.CR_s77FechaCustomizacoes()
            Exit Sub
        End If
        ''
        '' BootUpdate
        ''
        If Not CR77Lib.CR_f77BootUp() Then
            CR77Lib.CR_s77FechaCustomizacoes()
            Exit Sub
        End If

        'carrega o MDI
        VBLibrary.VB6Methods.Load6(MDIIndicadores)

    End Sub

End Module
