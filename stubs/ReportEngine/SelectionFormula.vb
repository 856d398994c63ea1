' Stand-in for the report renderer: the real renderer cannot be had here, so this plain engine
' takes its place (see ReportRenderer.vb for what it does and the report file format).
Option Strict On
Option Explicit On

Imports System.Globalization

Namespace ReportEngine

  ''' <summary>A WHERE condition (without the word WHERE) and the values of its @p0, @p1 ... parameters.</summary>
  Public Class SqlCondition
    Public Property Text As String = ""
    Public ReadOnly Property Parameters As New List(Of KeyValuePair(Of String, Object))

    Public ReadOnly Property IsEmpty As Boolean
      Get
        Return Text.Length = 0
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Turns the Crystal-style selection formula the screens build into a SQL condition whose
  ''' literals are parameters (never spliced into the text).
  '''
  ''' Grammar (words case-insensitive, blanks free):
  '''   formula    := [ or ]                          (blank formula: no condition)
  '''   or         := and { "or" and }
  '''   and        := not { "and" not }
  '''   not        := "not" not | condition
  '''   condition  := "(" or ")"
  '''               | "isnull" "(" field ")"          -> TABLE.column IS NULL
  '''               | operand ( "=" | "&lt;&gt;" | "&lt;" | "&gt;" | "&lt;=" | "&gt;=" ) operand
  '''               | operand "in" "[" literal { "," literal } "]"   -> IN (...)
  '''               | "true" | "false"                -> 1 = 1 / 1 = 0
  '''   operand    := field | literal
  '''   field      := "{" TABLE "." column "}"        -> TABLE.column
  '''   literal    := 'text' | "text" | number | -number | #date# | true | false
  '''               | Date(y, m, d) | DateTime(y, m, d[, h, n, s])
  ''' </summary>
  Public NotInheritable Class SelectionFormula
    Private Sub New()
    End Sub

    Private Shared ReadOnly ComparisonSymbols As String() = {"=", "<>", "<", ">", "<=", ">="}

    Public Shared Function ToSql(formula As String) As SqlCondition
      Dim result As New SqlCondition
      If String.IsNullOrWhiteSpace(formula) Then Return result
      Dim cursor As New FormulaCursor(formula)
      result.Text = ParseOr(cursor, result)
      If cursor.Current.Kind <> FormulaTokenKind.EndOfText Then
        Throw cursor.Unexpected("'and', 'or' ou fim da fórmula")
      End If
      Return result
    End Function

    Private Shared Function ParseOr(c As FormulaCursor, r As SqlCondition) As String
      Dim text As String = ParseAnd(c, r)
      While c.Current.IsWord("or")
        c.Take()
        text &= " OR " & ParseAnd(c, r)
      End While
      Return text
    End Function

    Private Shared Function ParseAnd(c As FormulaCursor, r As SqlCondition) As String
      Dim text As String = ParseNot(c, r)
      While c.Current.IsWord("and")
        c.Take()
        text &= " AND " & ParseNot(c, r)
      End While
      Return text
    End Function

    Private Shared Function ParseNot(c As FormulaCursor, r As SqlCondition) As String
      If c.Current.IsWord("not") Then
        c.Take()
        Return "NOT (" & ParseNot(c, r) & ")"
      End If
      Return ParseCondition(c, r)
    End Function

    Private Shared Function ParseCondition(c As FormulaCursor, r As SqlCondition) As String
      If c.Current.IsSymbol("(") Then
        c.Take()
        Dim inner As String = ParseOr(c, r)
        c.ExpectSymbol(")")
        Return "(" & inner & ")"
      End If
      If c.Current.IsWord("isnull") AndAlso c.Next.IsSymbol("(") Then
        c.Take()
        c.Take()
        If c.Current.Kind <> FormulaTokenKind.Field Then Throw c.Unexpected("um campo {TABELA.coluna}")
        Dim field As String = c.Take().Text
        c.ExpectSymbol(")")
        Return field & " IS NULL"
      End If
      If (c.Current.IsWord("true") OrElse c.Current.IsWord("false")) AndAlso Not IsComparison(c.Next) AndAlso Not c.Next.IsWord("in") Then
        Return If(c.Take().IsWord("true"), "1 = 1", "1 = 0")
      End If

      Dim left As String = ParseOperand(c, r)
      If c.Current.IsWord("in") Then
        c.Take()
        c.ExpectSymbol("[")
        Dim items As New List(Of String)
        Do
          Dim value As Object = Nothing
          If Not c.TryLiteral(value) Then Throw c.Unexpected("um valor da lista")
          items.Add(AddParameter(r, value))
          If c.Current.IsSymbol(",") Then
            c.Take()
          Else
            Exit Do
          End If
        Loop
        c.ExpectSymbol("]")
        Return left & " IN (" & String.Join(", ", items) & ")"
      End If
      If IsComparison(c.Current) Then
        Dim op As String = c.Take().Text
        Return left & " " & op & " " & ParseOperand(c, r)
      End If
      Throw c.Unexpected("operador de comparação (=, <>, <, >, <=, >=, in)")
    End Function

    Private Shared Function ParseOperand(c As FormulaCursor, r As SqlCondition) As String
      If c.Current.Kind = FormulaTokenKind.Field Then Return c.Take().Text
      Dim value As Object = Nothing
      If c.TryLiteral(value) Then Return AddParameter(r, value)
      Throw c.Unexpected("um campo {TABELA.coluna} ou um valor")
    End Function

    Private Shared Function IsComparison(t As FormulaToken) As Boolean
      Return t.Kind = FormulaTokenKind.Symbol AndAlso Array.IndexOf(ComparisonSymbols, t.Text) >= 0
    End Function

    Private Shared Function AddParameter(r As SqlCondition, value As Object) As String
      Dim name As String = "@p" & r.Parameters.Count.ToString(CultureInfo.InvariantCulture)
      r.Parameters.Add(New KeyValuePair(Of String, Object)(name, value))
      Return name
    End Function
  End Class

End Namespace
