' Stand-in for the maker's licence server, which is not to be had here: it always refuses.
Namespace Licenca

    Public Module ServidorLicenca
        ''' <summary>Asks for the licence of a module key; always refused, with the reason in Motivo.</summary>
        Public Function Consulta(NroChave As Integer, NroModulo As Short, ByRef Motivo As String) As Boolean
            Motivo = "Servidor de licenças indisponível: licença " & NroChave & " do módulo " & NroModulo & " não confirmada."
            Return False
        End Function
    End Module

End Namespace
