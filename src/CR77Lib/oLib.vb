Option Strict Off
Option Explicit On
Namespace Global.CR77Lib

    ''' <summary>Formatting of dates, values and texts for the screen and for the SQL.</summary>
    Public Class oLib

        ''' <summary>
        ''' A date literal for the database class: 0 #mm/dd/yyyy#, 1 and 3 TO_DATE('dd/mm/yyyy',...),
        ''' 2 'yyyy-mm-dd'. A text that is no date gives NULL.
        ''' </summary>
        Public Shared Function CR_FormatData(ByVal Data As Object, ByVal TipoBanco As Short) As String
            If Not VBLibrary.VB6Methods.IsDate6(Data) Then Return "NULL"
            Dim d As Date = CDate(Data)
            Select Case TipoBanco
                Case 0
                    Return "#" & d.ToString("MM\/dd\/yyyy") & "#"
                Case 1, 3
                    Return "TO_DATE('" & d.ToString("dd\/MM\/yyyy") & "','DD/MM/YYYY')"
                Case Else
                    Return "'" & d.ToString("yyyy-MM-dd") & "'"
            End Select
        End Function

        ''' <summary>As CR_FormatData, with the time of day when the date has one.</summary>
        Public Shared Function CR_FormatDataEdit(ByVal Data As Object, ByVal TipoBanco As Short, ByVal Padrao As String) As String
            If Not VBLibrary.VB6Methods.IsDate6(Data) Then Return If(Padrao = "", "NULL", Padrao)
            Dim d As Date = CDate(Data)
            If d.TimeOfDay.Ticks = 0 Then Return CR_FormatData(d, TipoBanco)
            Select Case TipoBanco
                Case 0
                    Return "#" & d.ToString("MM\/dd\/yyyy HH\:mm\:ss") & "#"
                Case 1, 3
                    Return "TO_DATE('" & d.ToString("dd\/MM\/yyyy HH\:mm\:ss") & "','DD/MM/YYYY HH24:MI:SS')"
                Case Else
                    Return "'" & d.ToString("yyyy-MM-dd HH\:mm\:ss") & "'"
            End Select
        End Function

        ''' <summary>A value typed as "1.234,56" written for the SQL as 1234.56 (empty gives 0).</summary>
        Public Shared Function CR_DesformatVlr(ByVal Valor As String) As String
            Valor = Trim(Valor & "").Replace(".", "").Replace(",", ".")
            If Valor = "" Then Return "0"
            Return Valor
        End Function

        ''' <summary>A text with its quotes doubled, to stand inside an SQL literal.</summary>
        Public Shared Function CR_fCheckTexto(ByVal Texto As Object) As String
            If Texto Is Nothing OrElse IsDBNull(Texto) Then Return ""
            Return Replace(CStr(Texto), "'", "''")
        End Function

        ''' <summary>Texto right-aligned in Tamanho characters, filled on the left (blank by default).</summary>
        Public Shared Function CR_fAjustaDireita(ByVal Texto As String, ByVal Tamanho As Integer, ByVal Preenche As String) As String
            If Preenche = "" Then Preenche = " "
            If Len(Texto) >= Tamanho Then Return Texto
            Return New String(Preenche(0), Tamanho - Len(Texto)) & Texto
        End Function

        ''' <summary>A database value as a number: NULL and empty give 0.</summary>
        Public Shared Function CR_fFormataValor(ByVal Valor As Object) As Object
            If Valor Is Nothing OrElse IsDBNull(Valor) Then Return 0
            If TypeOf Valor Is String AndAlso Not IsNumeric(Valor) Then Return 0
            Return CDbl(Valor)
        End Function

        ''' <summary>True for a complete, valid date (dd/mm/yyyy).</summary>
        Public Shared Function CR_fIsDate(ByVal Texto As Object) As Boolean
            Return VBLibrary.VB6Methods.IsDate6(Texto)
        End Function

        ''' <summary>The last day of the month.</summary>
        Public Shared Function CR_fUltimoDiaMes(ByVal Mes As Object, ByVal Ano As Object) As Short
            Return CShort(Date.DaysInMonth(CInt(Ano), CInt(Mes)))
        End Function

    End Class

End Namespace
