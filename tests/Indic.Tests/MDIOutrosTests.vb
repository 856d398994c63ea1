Imports Indic

''' <summary>The MDI's other jobs: password change, lock and unlock, the timer's lock rule.</summary>
Public Class MDIOutrosTests
    Implements IDisposable

    ''' <summary>
    ''' Runs after each test in this class. It closes the MDI and puts back the two CR77Lib settings
    ''' that the timer test changes, so later tests start with no hour restriction and no lock set
    ''' by the timer.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Sessao.FechaMDI()
        CR77Lib.I_RestricaoHorario = 0
        CR77Lib.I_ModBloqInatRestAcesso = False
    End Sub

    ''' <summary>Answers the next login dialogs, one (user, password) pair each; Nothing cancels.</summary>
    Private Sub RespondeDialogos(ParamArray respostas As String()())
        ' Answers are used in call order, one per login dialog. A dialog opened after the queue is
        ' empty makes Dequeue throw, which fails the test.
        Dim fila As New Queue(Of String())(respostas)
        ' Every modal form shown from here on goes through this handler. Because of the cast, any
        ' modal other than f77Login fails the test.
        VBLibrary.VB6Methods.ModalHandler = Sub(f)
                                                Dim l = DirectCast(f, f77Login)
                                                ' The dialog is shown modelessly so the handler can
                                                ' fill its boxes and click its buttons itself.
                                                l.Show()
                                                Dim r = fila.Dequeue()
                                                If r Is Nothing Then
                                                    l.cmdCancela.PerformClick()
                                                    Return
                                                End If
                                                ' When the dialog fixes the user, the box is
                                                ' read-only and the first element is ignored. That
                                                ' is why callers pass an empty string there.
                                                If Not l.txtUsuario.ReadOnly Then l.txtUsuario.Text = r(0)
                                                l.txtSenha.Text = r(1)
                                                ' In a single-line If, both statements after the
                                                ' colon depend on the condition. So only
                                                ' four-element answers fill the new password and its
                                                ' confirmation.
                                                If r.Length > 2 Then l.txtNova.Text = r(2) : l.txtConfirma.Text = r(3)
                                                l.cmdOk.PerformClick()
                                                ' A refused entry leaves the dialog open. Cancelling
                                                ' it ends the modal call, so the next answer goes to
                                                ' the next dialog.
                                                If Not l.IsDisposed Then l.cmdCancela.PerformClick()
                                            End Sub
    End Sub

    ''' <summary>
    ''' Three password-change attempts run in order: a wrong current password, a mismatched
    ''' confirmation, then a valid change from admin to nova. The first two must each leave one
    ''' message and leave the stored password untouched.
    ''' </summary>
    <Fact>
    Public Sub TrocaSenha_RecusaSenhaErradaEConfirmacaoDiferente_AceitaACerta()
        Dim mdi = Sessao.AbreMDI()
        Try
            RespondeDialogos({"", "errada", "nova", "nova"}, {"", "admin", "nova", "outra"}, {"", "admin", "nova", "nova"})
            mdi.mnuArqOpc(2).PerformClick()
            mdi.mnuArqOpc(2).PerformClick()
            Assert.Equal({CR77Lib.oErr.CR_TextoMsg(301), CR77Lib.oErr.CR_TextoMsg(726)}, Sessao.Mensagens.ToArray())
            Assert.Equal(Sessao.Senha("admin"), CStr(Sessao.Valor("SELECT usuSenha FROM SIS_USUARIO WHERE usuCodUsuario = 'ADMIN'")))
            mdi.mnuArqOpc(2).PerformClick()
            Assert.Equal(Sessao.Senha("nova"), CStr(Sessao.Valor("SELECT usuSenha FROM SIS_USUARIO WHERE usuCodUsuario = 'ADMIN'")))
            Assert.Equal("Troca de Senha", CStr(Sessao.Valor("SELECT audTexto FROM SIS_AUDITORIA ORDER BY audId DESC LIMIT 1")))
        Finally
            ' Restores ADMIN's password even when an assertion fails, so later tests find ADMIN
            ' with the password admin again.
            Sessao.Executa("UPDATE SIS_USUARIO SET usuSenha = '" & Sessao.Senha("admin") & "' WHERE usuCodUsuario = 'ADMIN'")
        End Try
    End Sub

    ''' <summary>
    ''' Locking leaves only the lock item usable. Exit is refused with a message while locked, and
    ''' unlocking takes the user's own password, here after one wrong try.
    ''' </summary>
    <Fact>
    Public Sub Bloqueio_DesabilitaMenus_EDesbloqueiaSoComASenhaCerta()
        Dim mdi = Sessao.AbreMDI()
        mdi.mnuArqOpc(3).PerformClick()
        Assert.Equal("BLOQUEADO", mdi.stBar.Panels(3).Text)
        Assert.False(mdi.mnuArqOpc(0).Enabled)
        Assert.False(mdi.mnuIndicadores.Enabled)
        Assert.True(mdi.mnuArqOpc(3).Enabled)
        ' This answers the message box that exit shows while the module is locked.
        Sessao.Respostas.Enqueue(MsgBoxResult.Ok)
        mdi.mnuArqOpc(6).PerformClick()
        Assert.False(mdi.IsDisposed)
        ' The first unlock answer has a wrong password and leaves the module locked; the second
        ' one unlocks it.
        RespondeDialogos({"", "errada"}, {"", "admin"})
        mdi.mnuArqOpc(3).PerformClick()
        Assert.Equal("BLOQUEADO", mdi.stBar.Panels(3).Text)
        mdi.mnuArqOpc(3).PerformClick()
        Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
        Assert.True(mdi.mnuArqOpc(0).Enabled)
        Assert.True(mdi.mnuIndicadores.Enabled)
        Assert.Contains("Desbloqueie o Módulo para encerrar!", Sessao.Mensagens)
    End Sub

    ''' <summary>
    ''' With a chart screen open, changing company and locking are both refused, with one message
    ''' each in that order. After the screen closes through its toolbar, changing company shows the
    ''' company picker.
    ''' </summary>
    <Fact>
    Public Sub ComTelaAberta_RecusaTrocarEmpresaEBloquear()
        Dim mdi = Sessao.AbreMDI()
        mdi.mnuIndicOpc(2).PerformClick()
        mdi.mnuArqOpc(0).PerformClick()
        mdi.mnuArqOpc(3).PerformClick()
        Assert.Equal({CR77Lib.oErr.CR_TextoMsg(725), "Feche todas as telas para bloquear o Módulo!"}, Sessao.Mensagens.ToArray())
        Assert.False(mdi.picSelEmp.Visible)
        Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
        Sessao.Tela(Of f76GrafAfastamento)(mdi).CRTBAR1.Clica("SAI")
        mdi.mnuArqOpc(0).PerformClick()
        Assert.True(mdi.picSelEmp.Visible)
    End Sub

    ''' <summary>
    ''' Creates user BETO for company 001 and logs in as BETO. The timer then ticks under three
    ''' settings: defaults; hour restriction with no hours set and no inactivity limit; and hour
    ''' restriction with a row covering all of today.
    ''' </summary>
    <Fact>
    Public Sub Timer_NaoBloqueiaAntesDoLimiteNemForaDoHorario_BloqueiaEmHorarioRestritoAteUmLogin()
        Sessao.Conecta()
        Sessao.Executa("DELETE FROM SIS_USUARIO WHERE usuCodUsuario = 'BETO'")
        Sessao.Executa("DELETE FROM SIS_RESTRICAO_HORARIO WHERE rhoCodUsuario = 'BETO'")
        Sessao.Executa("INSERT INTO SIS_USUARIO VALUES ('BETO', '" & Sessao.Senha("beto") & "', 1)")
        Sessao.Executa("INSERT INTO SIS_USUARIO_EMPRESA VALUES ('BETO', '001', 0) ON DUPLICATE KEY UPDATE uemTipoRestricao = 0")
        Dim mdi = Sessao.AbreMDI("beto", "beto")
        mdi.Timer1.Tick()
        Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
        ' Outside restricted hours and with no inactivity limit it does not lock either.
        CR77Lib.I_RestricaoHorario = 1
        CR77Lib.I_TempoMaxInatividade = 0
        ' Any login dialog this tick opens would be cancelled, and the module must stay active.
        RespondeDialogos(Nothing, Nothing)
        mdi.Timer1.Tick()
        Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
        ' Weekday(Now) gives today's day number (Sunday is 1 by default), and 00:00 to 23:59
        ' covers the whole day. So the restriction applies whenever the test runs.
        Sessao.Executa("INSERT INTO SIS_RESTRICAO_HORARIO VALUES ('BETO', " & Weekday(Now) & ", '00:00', '23:59')")
        CR77Lib.I_RestricaoHorario = 1
        ' Answers come in order: a cancel, then a login as ADMIN. The asserts expect the module
        ' locked after the next tick and unlocked under ADMIN after the one that follows.
        RespondeDialogos(Nothing, {"ADMIN", "admin"})
        mdi.Timer1.Tick()
        Assert.Equal("BLOQUEADO", mdi.stBar.Panels(3).Text)
        Assert.False(mdi.mnuArqOpc(6).Enabled)
        Assert.True(CR77Lib.I_ModBloqInatRestAcesso)
        mdi.Timer1.Tick()
        Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
        Assert.Equal("ADMIN", CR77LibLogin.HSIS.UsrNome)
        Assert.True(mdi.mnuArqOpc(6).Enabled)
        Assert.False(CR77Lib.I_ModBloqInatRestAcesso)
        ' Removes the hours row so BETO's restriction does not reach other tests.
        Sessao.Executa("DELETE FROM SIS_RESTRICAO_HORARIO WHERE rhoCodUsuario = 'BETO'")
    End Sub

End Class
