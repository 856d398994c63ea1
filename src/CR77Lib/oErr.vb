Option Strict Off
Option Explicit On
Namespace Global.CR77Lib

    ''' <summary>The module's messages by code, and how errors are shown to the user.</summary>
    Public Class oErr

        Private Shared ReadOnly Mensagens As New Dictionary(Of Integer, String) From {
            {22, "Data inválida!"},
            {24, "Informe a seleção obrigatória!"},
            {264, "Nenhum Tipo de Pessoa foi selecionado!"},
            {267, "Nenhum Tipo de Folha foi selecionado!"},
            {283, "A data inicial não pode ser maior que a data final!"},
            {289, "Não há dados para emissão do relatório!"},
            {301, "Usuário ou senha inválidos!"},
            {304, "O número máximo de estações conectadas foi atingido!"},
            {310, "Licença de uso não confirmada. O módulo será encerrado."},
            {449, "Selecione a subdivisão da estrutura!"},
            {478, "Selecione ao menos um Tipo de Dependente ou um Tipo de Beneficiário!"},
            {535, "Data inválida! Informe uma data no formato dd/mm/aaaa."},
            {725, "Feche todas as telas abertas para selecionar outra empresa!"},
            {726, "A senha nova e a confirmação não conferem!"}}

        ''' <summary>The text of a message code.</summary>
        Public Shared Function CR_TextoMsg(ByVal CodMsg As Integer) As String
            Dim s As String = ""
            If Mensagens.TryGetValue(CodMsg, s) Then Return s
            Return "Mensagem " & CodMsg
        End Function

        ''' <summary>Shows message CodMsg with the MsgBox style Estilo; returns the button chosen.</summary>
        Public Shared Function CR_Msg(ByVal CodMsg As Integer, ByVal Estilo As Integer, ByVal Titulo As String) As Short
            Return VBLibrary.VB6Methods.MsgBox6(CR_TextoMsg(CodMsg), CType(Estilo, MsgBoxStyle), Titulo)
        End Function

        ''' <summary>
        ''' Shows an error. Humanus 1: the module's own message for CodErro (with Descricao when given);
        ''' otherwise the error number and its description.
        ''' </summary>
        Public Shared Function CR_ExibeErros(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Estilo As Integer, ByVal Titulo As String, ByVal Humanus As Short) As Short
            Dim sTexto As String
            If Humanus = 1 Then
                sTexto = CR_TextoMsg(CodErro)
                If Descricao <> "" And Descricao <> "HUMANUS" Then sTexto = sTexto & vbCrLf & Descricao
            Else
                sTexto = "Erro " & CodErro & ": " & Descricao
            End If
            Return VBLibrary.VB6Methods.MsgBox6(sTexto, CType(Estilo, MsgBoxStyle), Titulo)
        End Function

        ''' <summary>Shows an unexpected error with the place (Origem) where it happened.</summary>
        Public Shared Function CR_TrataErros(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Estilo As Integer, ByVal Origem As String) As Short
            Return VBLibrary.VB6Methods.MsgBox6("Erro " & CodErro & ": " & Descricao & vbCrLf & "Origem: " & Origem, MsgBoxStyle.Critical Or CType(Estilo, MsgBoxStyle), "Erro")
        End Function

    End Class

End Namespace
