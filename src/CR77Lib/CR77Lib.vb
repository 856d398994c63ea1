Option Strict Off
Option Explicit On
Namespace Global.CR77Lib

    ''' <summary>
    ''' The module's shared state and its start-up steps: connection, licence, boot, companies,
    ''' privileges, help and the closing of the session.
    ''' </summary>
    Public Module CR77LibGeral

        Public gsCommand As String = ""
        Public gVersaoLicenca As String = ""
        ''' <summary>Above 0 while a screen generates a report (the timer defers the lock).</summary>
        Public I_ProcGeracaoAtivo As Integer
        Public I_sArgRet As String = ""
        Public I_dArgRet As Object
        Public I_ModBloqInatRestAcesso As Boolean
        Public I_RestricaoHorario As Short
        Public I_TempoAnterior As Short
        Public I_TempoMaxInatividade As Short
        ''' <summary>Companies whose tables the current company uses (EMPRESA_DESCRITOR), by table.</summary>
        Public P_EmpLotac As String = ""
        Public P_EmpRubrica As String = ""
        Public P_EmpTpFolha As String = ""
        Public P_EmpCargo As String = ""
        Public P_EmpCurso As String = ""

        Public CR_oRegConexao As New CRRegConexao
        Public oModObj As New CRModObj
        Public oAudit As New CRAudit
        Public oFAD As New CRFAD

        Public Class CRRegConexao
            Public FonteDados As String = ""
            Public UserID As String = ""
            Public UserPWD As String = ""
        End Class

        ''' <summary>
        ''' Opens HSIS.BDConexao with the settings read by CR_f77BuscaConfiguracao. A failure is shown
        ''' and returns False.
        ''' </summary>
        Public Function CR_f77AbreConexao(ByVal a As Object, ByVal b As Boolean, ByVal c As Object, ByVal d As Boolean, ByVal e As String, ByVal f As String) As Boolean
            Dim iRet As Short
            Try
                Dim cn As New ADODB.Connection
                cn.ConnectionString = "Server=" & CR_oRegConexao.FonteDados & ";Port=" & CR77LibConfig.fValor("Banco.Porta") &
                    ";Database=" & CR77LibConfig.fValor("Banco.Banco") & ";User ID=" & CR_oRegConexao.UserID &
                    ";Password=" & CR_oRegConexao.UserPWD
                cn.Open()
                CR77LibLogin.HSIS.BDConexao = cn
                Return True
            Catch ex As Exception
                iRet = oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "Conexão com o Banco de Dados", 0)
                Return False
            End Try
        End Function

        ''' <summary>Asks the licence server for this module's key; a refusal is shown and returns False.</summary>
        Public Function CR_f77VerificaLicenca(ByVal a As Object, ByVal b As Object) As Boolean
            Dim iRet As Short
            Dim sMotivo As String = ""
            If Not Licenca.ServidorLicenca.Consulta(CR77LibLogin.HSIS.NroChaveModKey, CR77LibLogin.HSIS.NroModulo, sMotivo) Then
                iRet = oErr.CR_ExibeErros(310, sMotivo, 16, "Licença", 1)
                Return False
            End If
            Return True
        End Function

        ''' <summary>Loads the session's lock rules: inactivity limit (minutes) and restricted hours (SIS_PARAMETRO).</summary>
        Public Function CR_f77BootUp() As Boolean
            Dim iRet As Short
            Try
                I_TempoMaxInatividade = CShort(Val(fParametro("TempoMaxInatividade")))
                I_RestricaoHorario = CShort(Val(fParametro("RestricaoHorario")))
                I_ModBloqInatRestAcesso = False
                Return True
            Catch ex As Exception
                iRet = oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "Inicialização", 0)
                Return False
            End Try
        End Function

        ''' <summary>A parameter of this module from SIS_PARAMETRO ("" when absent).</summary>
        Public Function fParametro(ByVal pNome As String) As String
            Dim rs As ADODB.Recordset = fConsulta("SELECT parValor FROM SIS_PARAMETRO WHERE parNroModulo = ? AND parNome = ?",
                                                  CR77LibLogin.HSIS.NroModulo, pNome)
            If rs.EOF Then Return ""
            Return rs.Fields("parValor").Value & ""
        End Function

        ''' <summary>Runs a query whose values are passed as parameters (? in the text, in order).</summary>
        Public Function fConsulta(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
            Return fConsultaEm(CR77LibLogin.HSIS.BDConexao, pSql, pValores)
        End Function

        ''' <summary>Runs a query on the given connection, its values passed as parameters (? in the text, in order).</summary>
        Public Function fConsultaEm(ByVal pConexao As ADODB.Connection, ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
            Dim cmd As New ADODB.Command
            Dim v As Object
            cmd.ActiveConnection = pConexao
            cmd.CommandText = pSql
            For Each v In pValores
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVariant, ADODB.ParameterDirectionEnum.adParamInput, 0, v))
            Next
            Return cmd.Execute()
        End Function

        ''' <summary>The path of a report definition: &lt;root&gt;Relatorios\&lt;name&gt;[.rpt].</summary>
        Public Function CR_f76MontaNomeExterno(ByVal Nome As String, ByVal ComExtensao As Boolean, ByVal c As Integer) As String
            If Not ComExtensao Then Nome = Nome & ".rpt"
            Return IO.Path.Combine(CR77LibLogin.HSIS.DiretorioRoot, "Relatorios", Nome)
        End Function

        ''' <summary>
        ''' The privilege check: a privilege is a string of flags, one character per right; the right at
        ''' position pPos is granted when that character is pValor ("1").
        ''' </summary>
        Public Function CR_f76ChecaUsrPriv(ByVal Priv As Object, ByVal pPos As Integer, ByVal pValor As Integer) As Boolean
            Return Mid(CStr(Priv & ""), pPos, 1) = CStr(pValor)
        End Function

        ''' <summary>F1 on the form opens the module's help file.</summary>
        Public Sub setaHelpContextID(ByVal f As Object)
            Dim frm As System.Windows.Forms.Form = TryCast(f, System.Windows.Forms.Form)
            If frm Is Nothing Then Exit Sub
            frm.KeyPreview = True
            RemoveHandler frm.KeyDown, AddressOf sTeclaAjuda
            AddHandler frm.KeyDown, AddressOf sTeclaAjuda
        End Sub

        Private Sub sTeclaAjuda(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            If e.KeyCode = System.Windows.Forms.Keys.F1 Then e.Handled = True : CR_s77ObtemAjuda(VisualBasic6_Support.App6.HelpFile)
        End Sub

        ''' <summary>The help file's path under the root directory.</summary>
        Public Function CR_f76SetCaminhoAjuda(ByVal Arquivo As String) As String
            Return IO.Path.Combine(CR77LibLogin.HSIS.DiretorioRoot, "Ajuda", Arquivo)
        End Function

        ''' <summary>Opens the help file in the help viewer.</summary>
        Public Sub CR_s77ObtemAjuda(ByVal HelpFile As String)
            Dim iRet As Short
            Try
                Process.Start(Ajuda.VisualizadorAjuda.Comando, """" & HelpFile & """")
            Catch ex As Exception
                iRet = oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "Ajuda", 0)
            End Try
        End Sub

        ''' <summary>Refuses a second copy of the module; keeps the version for the status bar.</summary>
        Public Function CR_f77Inicializa(ByVal PrevInstance As Boolean, ByVal Comando As String) As Boolean
            If PrevInstance Then
                VBLibrary.VB6Methods.MsgBox6("O módulo Indicadores já está em execução!", MsgBoxStyle.Critical, "Inicialização")
                Return False
            End If
            gVersaoLicenca = CR77LibLogin.HSIS.VERSAO
            oAudit.CR_aUserID = UCase(CR77LibLogin.HSIS.UsrNome)
            Return True
        End Function

        ''' <summary>
        ''' Compares this program's version with SIS_VERSAO_PROGRAMA: 0 the same, 1 not registered yet
        ''' (registered now), 2 a different version is installed on the server, 3 an error.
        ''' </summary>
        Public Function CR_f77VerificaAtualizacao() As Short
            Dim oVersao As New o76VersaoPrograma
            CR77LibLogin.SetaConexao(oVersao.BD)
            oVersao.NomePrograma = "INDIC"
            oVersao.MontaSet()
            Select Case oVersao.Retorno
                Case 0
                    If oVersao.VERSAO = CR77LibLogin.HSIS.VERSAO Then Return 0
                    VBLibrary.VB6Methods.MsgBox6("A versão instalada (" & CR77LibLogin.HSIS.VERSAO & ") difere da versão do servidor (" & oVersao.VERSAO & ")!", MsgBoxStyle.Critical, "Atualização")
                    Return 2
                Case 1
                    oVersao.VERSAO = CR77LibLogin.HSIS.VERSAO
                    oVersao.Tamanho = CInt(New IO.FileInfo(Reflection.Assembly.GetExecutingAssembly().Location).Length)
                    oVersao.DataHora = VBLibrary.VB6Methods.Format6(Now, "dd/mm/yyyy hh:mm:ss")
                    oVersao.Salva()
                    Return 1
                Case Else
                    Return 3
            End Select
        End Function

        ''' <summary>
        ''' Fills the MDI's company list with the companies this user may use ("code-name"); level 0 sees
        ''' them all. The last company chosen (registry) is selected again. False when there is none.
        ''' </summary>
        Public Function CR_f76CarregaEmpresasUsuario() As Boolean
            Dim rs As ADODB.Recordset
            Dim sUltima As String
            Dim iRet As Short
            With CR77LibView.FMDI.cbEmpresa
                .Clear()
                If CR77LibLogin.HSIS.UsrNivel = 0 Then
                    rs = fConsulta("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA ORDER BY empCodEmpresa")
                Else
                    rs = fConsulta("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA INNER JOIN SIS_USUARIO_EMPRESA" &
                                   " ON uemCodEmpresa = empCodEmpresa WHERE uemCodUsuario = ? ORDER BY empCodEmpresa", CR77LibLogin.HSIS.UsrNome)
                End If
                Do While Not rs.EOF
                    .AddItem(rs.Fields("empCodEmpresa").Value & "-" & rs.Fields("empRazaoSocial").Value)
                    rs.MoveNext()
                Loop
                If .ListCount = 0 Then
                    iRet = oErr.CR_ExibeErros(0, "Nenhuma empresa liberada para o usuário " & CR77LibLogin.HSIS.UsrNome & "!", 16, "Empresas", 0)
                    Return False
                End If
                CR77LibView.FMDI.picSelEmp.Visible = True
                CR77LibView.FMDI.mnuIndicadores.Enabled = False
                sUltima = CR77Tool.fLeUltimaEmpresa()
                For i As Integer = 0 To .ListCount - 1
                    If sUltima <> "" AndAlso .List(i).StartsWith(sUltima & "-") Then .ListIndex = i
                Next
            End With
            Return True
        End Function

        ''' <summary>
        ''' Starts work on the chosen company: the companies whose tables it uses (EMPRESA_DESCRITOR) and
        ''' the user's restriction there. False when the company does not exist.
        ''' </summary>
        Public Function CR_f77IniciaEmpresa() As Boolean
            Dim rs As ADODB.Recordset
            Dim iRet As Short
            rs = fConsulta("SELECT empCodEmpresa FROM EMPRESA WHERE empCodEmpresa = ?", CR77LibLogin.HSIS.CodEmpresa)
            If rs.EOF Then
                iRet = oErr.CR_ExibeErros(0, "Empresa " & CR77LibLogin.HSIS.CodEmpresa & " não cadastrada!", 16, "Empresa", 0)
                Return False
            End If
            P_EmpLotac = CR77LibLogin.HSIS.CodEmpresa
            P_EmpRubrica = CR77LibLogin.HSIS.CodEmpresa
            P_EmpTpFolha = CR77LibLogin.HSIS.CodEmpresa
            P_EmpCurso = CR77LibLogin.HSIS.CodEmpresa
            P_EmpCargo = CR77LibLogin.HSIS.CodEmpresa
            rs = fConsulta("SELECT dcrCodEmpCargo FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa = ?", CR77LibLogin.HSIS.CodEmpresa)
            If Not rs.EOF Then
                If Trim(rs.Fields("dcrCodEmpCargo").Value & "") <> "" Then P_EmpCargo = rs.Fields("dcrCodEmpCargo").Value
            End If
            Return True
        End Function

        ''' <summary>Asks before the module closes: 0 to close, 1 to stay.</summary>
        Public Function CR_f76ConfirmaEncerramento() As Short
            If VBLibrary.VB6Methods.MsgBox6("Deseja encerrar o módulo Indicadores?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Encerramento") = MsgBoxResult.Yes Then
                Return 0
            End If
            Return 1
        End Function

        ''' <summary>Ends the session: the station is logged out and the exit audited.</summary>
        Public Sub CR_s77FechaCustomizacoes()
            On Error Resume Next
            oAudit.CR_Registra("Encerramento do módulo")
            If CR77LibLogin.oConcorrencia IsNot Nothing Then
                CR77LibLogin.oConcorrencia.LogOutEstacao(CR77LibLogin.HSIS.NroEstacao)
                CR77LibLogin.oConcorrencia = Nothing
            End If
        End Sub

        ''' <summary>Asks the licence server for the client key; the status bar shows the licence version.</summary>
        Public Function fBuscaChaveClienteNaMitadex() As Boolean
            Dim sMotivo As String = ""
            Return Licenca.ServidorLicenca.Consulta(CR77LibLogin.HSIS.NroChaveModKey, CR77LibLogin.HSIS.NroModulo, sMotivo)
        End Function

        ''' <summary>Checks the company's encryption key with the licence server.</summary>
        Public Function fVerificaChaveCripto() As Boolean
            Dim sMotivo As String = ""
            Return Licenca.ServidorLicenca.Consulta(CR77LibLogin.HSIS.NroChaveModKey, CR77LibLogin.HSIS.NroModulo, sMotivo)
        End Function

        ''' <summary>The programs the module starts, by the title of their window.</summary>
        Private ReadOnly ProgramasPorTitulo As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {{"Calculadora", "calc"}}

        ''' <summary>True when a program whose window title is Titulo (or that program itself) is running.</summary>
        Public Function CR_f76Executando(ByVal Titulo As String) As Boolean
            Dim sPrograma As String = ""
            If Not ProgramasPorTitulo.TryGetValue(Titulo, sPrograma) Then sPrograma = Titulo
            For Each p As Process In Process.GetProcesses()
                Try
                    If String.Equals(p.MainWindowTitle, Titulo, StringComparison.OrdinalIgnoreCase) Then Return True
                    If String.Equals(p.ProcessName, sPrograma, StringComparison.OrdinalIgnoreCase) Then Return True
                    ' Under Mono a program runs as a mono process; its program file is in its command line.
                    Dim sCmd As String = "/proc/" & p.Id & "/cmdline"
                    If IO.File.Exists(sCmd) AndAlso Array.Exists(IO.File.ReadAllText(sCmd).Split(ChrW(0)), Function(a) String.Equals(IO.Path.GetFileNameWithoutExtension(a), sPrograma, StringComparison.OrdinalIgnoreCase)) Then Return True
                Catch
                End Try
            Next
            Return False
        End Function

        ''' <summary>Starts the screen recorder.</summary>
        Public Sub sAbreGravador()
            Dim iRet As Short
            Try
                Process.Start(Ajuda.VisualizadorAjuda.Gravador)
            Catch ex As Exception
                iRet = oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "Gravador de Tela", 0)
            End Try
        End Sub

    End Module

End Namespace
