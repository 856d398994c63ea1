' Stand-in for the report renderer: the real renderer cannot be had here, so this plain engine
' takes its place (see ReportRenderer.vb for what it does and the report file format).
Option Strict On
Option Explicit On

Imports System.Globalization

Namespace ReportEngine

  ''' <summary>
  ''' One formula field given through SetFormula: "Name = value", where value is one literal
  ''' ('text', "text", a number, Date(y,m,d), DateTime(...), #date#, true, false) or nothing.
  ''' A text whose inner quotes were not doubled (NomEmpr= 'D'Avila', from a name holding an
  ''' apostrophe) is taken as the text between the outer quotes.
  ''' </summary>
  Public Class FormulaField
    Public Property Name As String = ""
    ''' <summary>String, Long, Decimal, DateTime, Boolean, or Nothing for an empty formula.</summary>
    Public Property Value As Object

    ''' <summary>The value as the preview and the output file show it (dates as yyyy-MM-dd).</summary>
    Public ReadOnly Property DisplayText As String
      Get
        Return ReportText.Format(Value)
      End Get
    End Property

    Public Shared Function Parse(formula As String) As FormulaField
      Dim text As String = If(formula, "").Trim()
      Dim eq As Integer = text.IndexOf("="c)
      If eq <= 0 Then
        Throw New ReportException(ReportErrorCodes.InvalidFormula, "Fórmula inválida (esperado Nome= valor): " & text)
      End If
      Dim name As String = text.Substring(0, eq).Trim()
      If Not FormulaLexer.IsIdentifier(name) Then
        Throw New ReportException(ReportErrorCodes.InvalidFormula, "Nome de fórmula inválido: " & text)
      End If
      Dim body As String = text.Substring(eq + 1).Trim()
      Dim field As New FormulaField With {.Name = name}
      If body.Length = 0 Then Return field
      Try
        Dim cursor As New FormulaCursor(body)
        Dim value As Object = Nothing
        If Not cursor.TryLiteral(value) Then Throw cursor.Unexpected("um valor")
        If cursor.Current.Kind <> FormulaTokenKind.EndOfText Then Throw cursor.Unexpected("fim da fórmula")
        field.Value = value
      Catch ex As ReportException
        If body.Length >= 2 AndAlso (body(0) = "'"c OrElse body(0) = """"c) AndAlso body(body.Length - 1) = body(0) Then
          field.Value = body.Substring(1, body.Length - 2)
        Else
          Throw New ReportException(ReportErrorCodes.InvalidFormula, "Fórmula " & name & " inválida: " & ex.Message, ex)
        End If
      End Try
      Return field
    End Function
  End Class

  ''' <summary>How the engine writes values as text (invariant, one line).</summary>
  Public NotInheritable Class ReportText
    Private Sub New()
    End Sub

    Public Shared Function Format(value As Object) As String
      If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
      Dim s As String
      If TypeOf value Is DateTime Then
        Dim d As DateTime = CType(value, DateTime)
        s = If(d.TimeOfDay = TimeSpan.Zero, d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
      ElseIf TypeOf value Is Boolean Then
        s = If(CBool(value), "1", "0")
      ElseIf TypeOf value Is Double Then
        s = CDbl(value).ToString("R", CultureInfo.InvariantCulture)
      ElseIf TypeOf value Is Single Then
        s = CSng(value).ToString("R", CultureInfo.InvariantCulture)
      ElseIf TypeOf value Is IFormattable Then
        s = CType(value, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
      ElseIf TypeOf value Is Byte() Then
        s = BitConverter.ToString(CType(value, Byte()))
      Else
        s = value.ToString()
      End If
      Return s.Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")
    End Function
  End Class

End Namespace
