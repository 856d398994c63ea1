Imports System.Windows.Forms
Imports Indic

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's start as Sub Main does, behind the licence check: settings, connection and a
''' login through the login dialog. Message boxes are recorded and answered from a queue; modal
''' forms are handed to the test's own handler.
''' </summary>
Friend Module Sessao

    Public ReadOnly Mensagens As New List(Of String)
    ''' <summary>Answers for the next message boxes; OK when empty.</summary>
    Public ReadOnly Respostas As New Queue(Of MsgBoxResult)

    Public Sub Prepara()
        VisualBasic6_Support.EnsureVB6LibraryInitialization()
        ' The session facts Sub Main sets before the configuration.
        CR77LibLogin.HSIS.VERSAO = CStr(VisualBasic6_Support.App6.Major) & "." & CStr(VisualBasic6_Support.App6.Minor)
        CR77LibLogin.HSIS.NroChaveModKey = 120100022
        CR77LibLogin.HSIS.NroModulo = 22
        VBLibrary.VB6Methods.KeepMessageLoop = False
        VBLibrary.VB6Methods.MsgBoxHandler = Function(texto, estilo, titulo)
                                                 Mensagens.Add(texto)
                                                 Return If(Respostas.Count > 0, Respostas.Dequeue(), MsgBoxResult.Ok)
                                             End Function
        VBLibrary.VB6Methods.ModalHandler = Nothing
        Mensagens.Clear()
        Respostas.Clear()
    End Sub

    ''' <summary>Settings and connection, as Main does them.</summary>
    Public Sub Conecta()
        Prepara()
        Assert.True(CR77LibConfig.CR_f77BuscaConfiguracao())
        Assert.True(CR77Lib.CR_f77AbreConexao(0, False, 0, False, "", ""))
    End Sub

    ''' <summary>Answers the login dialog with user and password (clicking OK).</summary>
    Public Sub RespondeLogin(usuario As String, senha As String)
        VBLibrary.VB6Methods.ModalHandler = Sub(f)
                                                Dim l = DirectCast(f, f77Login)
                                                l.Show()
                                                If l.txtUsuario.Enabled AndAlso Not l.txtUsuario.ReadOnly Then l.txtUsuario.Text = usuario
                                                l.txtSenha.Text = senha
                                                l.cmdOk.PerformClick()
                                                If Not l.IsDisposed Then l.cmdCancela.PerformClick()
                                            End Sub
    End Sub

    ''' <summary>Settings, connection and login as ADMIN (or the given user): the session behind the licence check.</summary>
    Public Sub Loga(Optional usuario As String = "ADMIN", Optional senha As String = "admin")
        Conecta()
        Executa("DELETE FROM SIS_CTRL_ACESSO")
        RespondeLogin(usuario, senha)
        Assert.True(CR77LibLogin.CR_f77Login(False, False, ""), String.Join(" | ", Mensagens))
        VBLibrary.VB6Methods.ModalHandler = Nothing
    End Sub

    ''' <summary>
    ''' The MDI window opened as Sub Main does after the licence check (boot, Load6), with company 001
    ''' chosen in its company picker. A window left open by an earlier test is closed first.
    ''' </summary>
    Public Function AbreMDI(Optional usuario As String = "ADMIN", Optional senha As String = "admin") As MDIIndicadores
        FechaMDI()
        Loga(usuario, senha)
        Assert.True(CR77Lib.CR_f77BootUp())
        Dim mdi = Indic.My.MyProject.Forms.MDIIndicadores
        VBLibrary.VB6Methods.Load6(mdi)
        Assert.Same(mdi, CR77LibView.FMDI)
        EscolheEmpresa(mdi, "001")
        Return mdi
    End Function

    ''' <summary>Chooses a company in the MDI's picker, as a click on the list does.</summary>
    Public Sub EscolheEmpresa(mdi As MDIIndicadores, codigo As String)
        mdi.cbEmpresa.ListIndex = -1
        For i = 0 To mdi.cbEmpresa.ListCount - 1
            If mdi.cbEmpresa.List(i).StartsWith(codigo & "-") Then mdi.cbEmpresa.ListIndex = i
        Next
        Assert.Equal(codigo, CR77LibLogin.HSIS.CodEmpresa)
    End Sub

    ''' <summary>Closes the MDI (answering Yes to the confirmation) if one is open.</summary>
    Public Sub FechaMDI()
        Dim mdi = CR77LibView.FMDI
        If mdi IsNot Nothing AndAlso Not mdi.IsDisposed Then
            Respostas.Clear()
            Respostas.Enqueue(MsgBoxResult.Yes)
            VBLibrary.VB6Methods.Unload6(mdi)
            Respostas.Clear()
        End If
        CR77LibView.FMDI = Nothing
    End Sub

    ''' <summary>The screen of type T the MDI has open.</summary>
    Public Function Tela(Of T As Form)(mdi As MDIIndicadores) As T
        Return mdi.MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>A key typed in the box: the character its KeyPress handlers let through, Nothing when they cancel it.</summary>
    Public Function Tecla(caixa As Control, c As Char) As String
        Dim e As New KeyPressEventArgs(c)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(caixa, {e})
        Return If(e.Handled, Nothing, CStr(e.KeyChar))
    End Function

    ''' <summary>Empties the tables a test seeds, so that it sees only its own rows.</summary>
    Public Sub Limpa(ParamArray tabelas As String())
        For Each t In tabelas
            Executa("DELETE FROM " & t)
        Next
    End Sub

    ''' <summary>Runs SQL on the session's connection (test data).</summary>
    Public Sub Executa(sql As String)
        CR77LibLogin.HSIS.BDConexao.Execute(sql)
    End Sub

    ''' <summary>The first column of the first row of a query.</summary>
    Public Function Valor(sql As String) As Object
        Dim rs = CR77LibLogin.HSIS.BDConexao.Execute(sql)
        If rs.EOF Then Return Nothing
        Return rs.Fields(0).Value
    End Function

    ''' <summary>Hash of a password as SIS_USUARIO keeps it.</summary>
    Public Function Senha(texto As String) As String
        Return CR77LibLogin.fHashSenha(texto)
    End Function

End Module
