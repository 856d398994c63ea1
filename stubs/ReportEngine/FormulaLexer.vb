' Stand-in for the report renderer: the real renderer cannot be had here, so this plain engine
' takes its place (see ReportRenderer.vb for what it does and the report file format).
Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Text

Namespace ReportEngine

  Public Enum FormulaTokenKind
    EndOfText
    Field        ' {TABLE.column}; Text holds "TABLE.column"
    Text         ' '...' or "..."; Value holds the String
    Number       ' 12 or 1.5; Value holds a Long or a Decimal
    DateLiteral  ' #...#; Value holds a DateTime
    Word         ' and, or, not, in, isnull, Date, DateTime, true, false, a formula name ...
    Symbol       ' ( ) [ ] , = <> < > <= >= -
  End Enum

  Public Class FormulaToken
    Public Property Kind As FormulaTokenKind
    Public Property Text As String = ""
    Public Property Value As Object
    ''' <summary>Zero-based position of the token in the formula text (for messages).</summary>
    Public Property Position As Integer

    Public Function IsWord(word As String) As Boolean
      Return Kind = FormulaTokenKind.Word AndAlso String.Equals(Text, word, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function IsSymbol(symbol As String) As Boolean
      Return Kind = FormulaTokenKind.Symbol AndAlso Text = symbol
    End Function
  End Class

  ''' <summary>
  ''' Splits a Crystal-style formula into tokens. Words are case-insensitive ("AND{" needs no
  ''' space); string literals take '...' or "..." with the quote doubled inside; #...# holds a
  ''' date written yyyy-mm-dd or yyyy/mm/dd (optionally with hh:mm[:ss]) or mm/dd/yyyy.
  ''' </summary>
  Public NotInheritable Class FormulaLexer
    Private Sub New()
    End Sub

    Private Shared ReadOnly HashDateFormats As String() = {
      "yyyy-M-d", "yyyy-M-d H:m", "yyyy-M-d H:m:s", "yyyy/M/d", "yyyy/M/d H:m", "yyyy/M/d H:m:s",
      "M/d/yyyy", "M/d/yyyy H:m", "M/d/yyyy H:m:s"}

    Public Shared Function Tokenize(formula As String) As List(Of FormulaToken)
      Dim tokens As New List(Of FormulaToken)
      Dim s As String = If(formula, "")
      Dim i As Integer = 0
      While i < s.Length
        Dim c As Char = s(i)
        If Char.IsWhiteSpace(c) Then
          i += 1
          Continue While
        End If
        Dim start As Integer = i
        If c = "{"c Then
          Dim close As Integer = s.IndexOf("}"c, i + 1)
          If close < 0 Then Throw Fail("campo sem '}'", start)
          Dim name As String = s.Substring(i + 1, close - i - 1).Trim()
          If Not IsQualifiedName(name) Then
            Throw Fail("campo inválido {" & name & "} (esperado {TABELA.coluna})", start)
          End If
          tokens.Add(New FormulaToken With {.Kind = FormulaTokenKind.Field, .Text = name, .Position = start})
          i = close + 1
        ElseIf c = "'"c OrElse c = """"c Then
          Dim sb As New StringBuilder
          i += 1
          Dim closed As Boolean = False
          While i < s.Length
            If s(i) = c Then
              If i + 1 < s.Length AndAlso s(i + 1) = c Then
                sb.Append(c)
                i += 2
              Else
                i += 1
                closed = True
                Exit While
              End If
            Else
              sb.Append(s(i))
              i += 1
            End If
          End While
          If Not closed Then Throw Fail("texto sem aspas de fechamento", start)
          tokens.Add(New FormulaToken With {.Kind = FormulaTokenKind.Text, .Text = sb.ToString(), .Value = sb.ToString(), .Position = start})
        ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < s.Length AndAlso Char.IsDigit(s(i + 1))) Then
          While i < s.Length AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c)
            i += 1
          End While
          If i < s.Length AndAlso (Char.IsLetter(s(i)) OrElse s(i) = "_"c) Then
            Throw Fail("número inválido", start)
          End If
          Dim text As String = s.Substring(start, i - start)
          tokens.Add(New FormulaToken With {.Kind = FormulaTokenKind.Number, .Text = text, .Value = ParseNumber(text, start), .Position = start})
        ElseIf c = "#"c Then
          Dim close As Integer = s.IndexOf("#"c, i + 1)
          If close < 0 Then Throw Fail("data sem '#' de fechamento", start)
          Dim text As String = s.Substring(i + 1, close - i - 1).Trim()
          Dim d As DateTime
          If Not DateTime.TryParseExact(text, HashDateFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
            Throw Fail("data inválida #" & text & "#", start)
          End If
          tokens.Add(New FormulaToken With {.Kind = FormulaTokenKind.DateLiteral, .Text = text, .Value = d, .Position = start})
          i = close + 1
        ElseIf Char.IsLetter(c) OrElse c = "_"c Then
          While i < s.Length AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c)
            i += 1
          End While
          tokens.Add(New FormulaToken With {.Kind = FormulaTokenKind.Word, .Text = s.Substring(start, i - start), .Position = start})
        Else
          Dim two As String = If(i + 1 < s.Length, s.Substring(i, 2), "")
          If two = "<>" OrElse two = "<=" OrElse two = ">=" Then
            tokens.Add(New FormulaToken With {.Kind = FormulaTokenKind.Symbol, .Text = two, .Position = start})
            i += 2
          ElseIf "()[],=<>-".IndexOf(c) >= 0 Then
            tokens.Add(New FormulaToken With {.Kind = FormulaTokenKind.Symbol, .Text = c.ToString(), .Position = start})
            i += 1
          Else
            Throw Fail("caractere inesperado '" & c & "'", start)
          End If
        End If
      End While
      tokens.Add(New FormulaToken With {.Kind = FormulaTokenKind.EndOfText, .Position = s.Length})
      Return tokens
    End Function

    ''' <summary>True for "TABLE.column" made of letters, digits and underscores.</summary>
    Public Shared Function IsQualifiedName(name As String) As Boolean
      Dim parts As String() = name.Split("."c)
      Return parts.Length = 2 AndAlso IsIdentifier(parts(0)) AndAlso IsIdentifier(parts(1))
    End Function

    Public Shared Function IsIdentifier(name As String) As Boolean
      If String.IsNullOrEmpty(name) Then Return False
      If Not (Char.IsLetter(name(0)) OrElse name(0) = "_"c) Then Return False
      For Each ch As Char In name
        If Not (Char.IsLetterOrDigit(ch) OrElse ch = "_"c) Then Return False
      Next
      Return True
    End Function

    Private Shared Function ParseNumber(text As String, position As Integer) As Object
      If text.IndexOf("."c) < 0 Then
        Dim l As Long
        If Long.TryParse(text, NumberStyles.None, CultureInfo.InvariantCulture, l) Then Return l
      End If
      Dim d As Decimal
      If Decimal.TryParse(text, NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, d) Then Return d
      Throw Fail("número inválido " & text, position)
    End Function

    Friend Shared Function Fail(message As String, position As Integer) As ReportException
      Return New ReportException(ReportErrorCodes.InvalidFormula, message & " (posição " & (position + 1).ToString(CultureInfo.InvariantCulture) & ")")
    End Function
  End Class

  ''' <summary>Reads tokens one after another; shared by the selection and formula-field parsers.</summary>
  Friend Class FormulaCursor
    Private ReadOnly mTokens As List(Of FormulaToken)
    Private mIndex As Integer

    Public Sub New(formula As String)
      mTokens = FormulaLexer.Tokenize(formula)
    End Sub

    Public ReadOnly Property Current As FormulaToken
      Get
        Return mTokens(mIndex)
      End Get
    End Property

    Public ReadOnly Property [Next] As FormulaToken
      Get
        Return mTokens(Math.Min(mIndex + 1, mTokens.Count - 1))
      End Get
    End Property

    Public Function Take() As FormulaToken
      Dim t As FormulaToken = mTokens(mIndex)
      If mIndex < mTokens.Count - 1 Then mIndex += 1
      Return t
    End Function

    Public Sub ExpectSymbol(symbol As String)
      If Not Current.IsSymbol(symbol) Then Throw Unexpected("'" & symbol & "'")
      Take()
    End Sub

    Public Function Unexpected(expected As String) As ReportException
      Dim found As String
      Select Case Current.Kind
        Case FormulaTokenKind.EndOfText : found = "fim da fórmula"
        Case FormulaTokenKind.Field : found = "{" & Current.Text & "}"
        Case FormulaTokenKind.Text : found = "'" & Current.Text & "'"
        Case FormulaTokenKind.DateLiteral : found = "#" & Current.Text & "#"
        Case Else : found = "'" & Current.Text & "'"
      End Select
      Return FormulaLexer.Fail("esperado " & expected & ", encontrado " & found, Current.Position)
    End Function

    ''' <summary>
    ''' Reads one literal: 'text', "text", a number (with an optional leading minus), #date#,
    ''' Date(y, m, d), DateTime(y, m, d, h, n, s), true or false. Returns Nothing when the current
    ''' token starts none of these.
    ''' </summary>
    Public Function TryLiteral(ByRef value As Object) As Boolean
      Dim t As FormulaToken = Current
      Select Case t.Kind
        Case FormulaTokenKind.Text, FormulaTokenKind.Number, FormulaTokenKind.DateLiteral
          Take()
          value = t.Value
          Return True
        Case FormulaTokenKind.Symbol
          If t.IsSymbol("-") AndAlso [Next].Kind = FormulaTokenKind.Number Then
            Take()
            Dim n As Object = Take().Value
            If TypeOf n Is Long Then value = -CLng(n) Else value = -CDec(n)
            Return True
          End If
        Case FormulaTokenKind.Word
          If t.IsWord("true") OrElse t.IsWord("false") Then
            Take()
            value = t.IsWord("true")
            Return True
          End If
          If (t.IsWord("Date") OrElse t.IsWord("DateTime")) AndAlso [Next].IsSymbol("(") Then
            value = ReadDateCall()
            Return True
          End If
      End Select
      Return False
    End Function

    Private Function ReadDateCall() As DateTime
      Dim fn As FormulaToken = Take()
      ExpectSymbol("(")
      Dim args As New List(Of Integer)
      Do
        If Current.Kind <> FormulaTokenKind.Number OrElse Not TypeOf Current.Value Is Long Then
          Throw Unexpected("número inteiro")
        End If
        args.Add(CInt(Math.Min(CLng(Take().Value), Integer.MaxValue)))
        If Current.IsSymbol(",") Then
          Take()
        Else
          Exit Do
        End If
      Loop
      ExpectSymbol(")")
      Dim isDate As Boolean = fn.IsWord("Date")
      If isDate AndAlso args.Count <> 3 Then
        Throw FormulaLexer.Fail("Date() pede 3 argumentos (ano, mês, dia)", fn.Position)
      End If
      If Not isDate AndAlso args.Count <> 3 AndAlso args.Count <> 6 Then
        Throw FormulaLexer.Fail("DateTime() pede 3 ou 6 argumentos (ano, mês, dia[, hora, minuto, segundo])", fn.Position)
      End If
      Try
        If args.Count = 3 Then Return New DateTime(args(0), args(1), args(2))
        Return New DateTime(args(0), args(1), args(2), args(3), args(4), args(5))
      Catch ex As ArgumentOutOfRangeException
        Throw FormulaLexer.Fail("data inexistente em " & fn.Text & "()", fn.Position)
      End Try
    End Function
  End Class

End Namespace
