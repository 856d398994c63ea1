Option Strict Off
Option Explicit On
Namespace Global.CRLgnMgr80

    ''' <summary>A user's profile after a right login.</summary>
    Public Class CRPerfil
        Public CR_UserID As String = ""
        Public CR_UserNivel As Short
        Public CR_UserNomeNivel As String = ""
        Public CR_UserPrivilegioNivel As String = ""
    End Class

    ''' <summary>Logins inside the running module and the password change, through the login dialog.</summary>
    Public Class CRGerenciadorLogin

        ''' <summary>Asks UsrNome's password; the profile, or Nothing when cancelled.</summary>
        Public Function CR_LoginInterno(ByVal UsrNome As String) As CRPerfil
            Return fDialogo(Indic.f77Login.ModoLogin.Interno, UsrNome).Perfil
        End Function

        ''' <summary>Asks a login that may be another user's; the profile, or Nothing when cancelled.</summary>
        Public Function CR_LoginInternoFlexivel(ByVal UsrNome As String) As CRPerfil
            Return fDialogo(Indic.f77Login.ModoLogin.Flexivel, UsrNome).Perfil
        End Function

        ''' <summary>Changes UsrNome's password (current one, new one twice); True when changed.</summary>
        Public Function CR_TrocaSenha(ByVal UsrNome As String) As Boolean
            Return fDialogo(Indic.f77Login.ModoLogin.TrocaSenha, UsrNome).LoginOk
        End Function

        Private Function fDialogo(ByVal pModo As Indic.f77Login.ModoLogin, ByVal pUsuario As String) As Indic.f77Login
            Dim f As New Indic.f77Login(pModo)
            f.txtUsuario.Text = pUsuario
            f.Show(1)
            f.Dispose()
            Return f
        End Function
    End Class

End Namespace
