Option Strict Off
Option Explicit On
''' <summary>
''' The login dialog: user and password checked against SIS_USUARIO. Start: the session's login
''' (CR77LibLogin.fEfetuaLogin); Interno: the session user's password; Flexivel: any user's login;
''' TrocaSenha: the current password and the new one twice. A refusal shows its message and the dialog
''' stays open; Cancela closes it with no result.
''' </summary>
Friend Class f77Login
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' The mode decides which text boxes are laid out and which check cmdOk_Click applies.
    ''' </summary>
    Public Enum ModoLogin
        Inicio
        Interno
        Flexivel
        TrocaSenha
    End Enum

    Friend WithEvents txtUsuario As New VBLibrary.VB6TextBox
    Friend WithEvents txtSenha As New VBLibrary.VB6TextBox
    Friend WithEvents txtNova As New VBLibrary.VB6TextBox
    Friend WithEvents txtConfirma As New VBLibrary.VB6TextBox
    Friend WithEvents cmdOk As New VBLibrary.VB6CommandButton
    Friend WithEvents cmdCancela As New VBLibrary.VB6CommandButton
    ''' <summary>
    ''' LoginOk is set to True only when the OK check passes, and callers read it after the dialog
    ''' closes. Perfil is filled only in the Interno and Flexivel modes.
    ''' </summary>
    Public LoginOk As Boolean
    Public Perfil As CRLgnMgr80.CRPerfil
    Private ReadOnly mModo As ModoLogin

    Public Sub New(Optional ByVal pModo As ModoLogin = ModoLogin.Inicio)
        MyBase.New()
        mModo = pModo
        Caption = If(pModo = ModoLogin.TrocaSenha, "Altera a Senha", "Login - Indicadores")
        BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedDialog
        MaxButton = False
        MinButton = False
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Dim y As Integer = 10
        ' Each pair is a caption and its text box, stacked 30 pixels apart from y = 10. Outside
        ' TrocaSenha the new-password and confirmation boxes are skipped and never added. With
        ' four rows y ends at 130 and the client height is 165; with two rows y ends at 70 and the
        ' height is 105.
        For Each par As Object() In New Object()() {New Object() {"Usuário:", txtUsuario}, New Object() {If(pModo = ModoLogin.TrocaSenha, "Senha atual:", "Senha:"), txtSenha},
                                                    New Object() {"Senha nova:", txtNova}, New Object() {"Confirmação:", txtConfirma}}
            If pModo <> ModoLogin.TrocaSenha AndAlso (par(1) Is txtNova OrElse par(1) Is txtConfirma) Then Continue For
            Controls.Add(New VBLibrary.VB6Label With {.Text = CStr(par(0)), .Location = New Point(10, y + 4), .AutoSize = True})
            DirectCast(par(1), System.Windows.Forms.Control).SetBounds(100, y, 180, 20)
            Controls.Add(DirectCast(par(1), System.Windows.Forms.Control))
            y += 30
        Next
        txtSenha.UseSystemPasswordChar = True
        txtNova.UseSystemPasswordChar = True
        txtConfirma.UseSystemPasswordChar = True
        ' In Interno and TrocaSenha the user box is read-only, so the check applies to the user
        ' the caller filled in.
        txtUsuario.ReadOnly = (pModo = ModoLogin.Interno Or pModo = ModoLogin.TrocaSenha)
        ClientSize = New Size(290, y + 35)
        cmdOk.SetBounds(110, y + 2, 80, 25)
        cmdOk.Text = "&OK"
        cmdCancela.SetBounds(200, y + 2, 80, 25)
        cmdCancela.Text = "&Cancela"
        Controls.AddRange(New System.Windows.Forms.Control() {cmdOk, cmdCancela})
        AcceptButton = cmdOk
        CancelButton = cmdCancela
    End Sub

    Private Sub cmdOk_Click() Handles cmdOk.Click
        Dim iRet As Short
        Select Case mModo
            Case ModoLogin.Inicio
                LoginOk = CR77LibLogin.fEfetuaLogin(txtUsuario.Text, txtSenha.Text)
            Case ModoLogin.TrocaSenha
                ' The current password is checked first, then the new password and its
                ' confirmation must match. Only then is the hashed new password written for the
                ' trimmed, upper-cased user code. Perfil stays Nothing in this mode.
                If CR77LibLogin.fBuscaPerfil(txtUsuario.Text, txtSenha.Text) Is Nothing Then
                    iRet = CR77Lib.oErr.CR_Msg(301, 16, Caption)
                ElseIf txtNova.Text <> txtConfirma.Text Then
                    iRet = CR77Lib.oErr.CR_Msg(726, 16, Caption)
                Else
                    CR77Lib.fConsulta("UPDATE SIS_USUARIO SET usuSenha = ? WHERE usuCodUsuario = ?", CR77LibLogin.fHashSenha(txtNova.Text), UCase(Trim(txtUsuario.Text)))
                    LoginOk = True
                End If
            Case Else
                ' Interno and Flexivel both accept any valid user and password and keep the found
                ' profile for the caller.
                Perfil = CR77LibLogin.fBuscaPerfil(txtUsuario.Text, txtSenha.Text)
                If Perfil Is Nothing Then iRet = CR77Lib.oErr.CR_Msg(301, 16, Caption)
                LoginOk = Perfil IsNot Nothing
        End Select
        ' On a refusal the user name is kept, and the password is cleared and focused so the user
        ' can try again with the dialog still open.
        If LoginOk Then
            VBLibrary.VB6Methods.Unload6(Me)
        Else
            txtSenha.Text = ""
            txtSenha.SetFocus()
        End If
    End Sub

    Private Sub cmdCancela_Click() Handles cmdCancela.Click
        ' Both results are reset, so the caller sees no login and no profile after a cancel.
        LoginOk = False
        Perfil = Nothing
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

End Class
