' Stand-in for the host programs the module starts (help viewer, screen recorder): where to find
' them. The programs themselves are the plain stand-in Hospedeiro.exe (see README).
Namespace Ajuda

    Public Module VisualizadorAjuda
        ''' <summary>The help viewer: opens the file given as its argument.</summary>
        Public ReadOnly Property Comando As String
            Get
                Return Programa("Ajuda")
            End Get
        End Property

        ''' <summary>The screen recorder.</summary>
        Public ReadOnly Property Gravador As String
            Get
                Return Programa("Gravador")
            End Get
        End Property

        Private Function Programa(nome As String) As String
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, nome & ".exe")
        End Function
    End Module

End Namespace
