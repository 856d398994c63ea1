Option Strict Off
Option Explicit On
''' <summary>Record types of the module.</summary>
Module TD_Estruturas

    ''' <summary>A system resource (menu option) and the user's privilege on it.</summary>
    Public Structure TD_Recurso
        Dim CodRecurso As String
        Dim Privilegio As String
    End Structure

    ''' <summary>A subgroup of a rubric group with the value and the person it was summed for.</summary>
    Public Structure TD_Subgrupos
        Dim SbGrp As Integer
        Dim DenSbGrp As String
        Dim Valor As Double
        Dim IdNroColab As Integer
    End Structure

End Module
