' Stand-in for the report renderer: the real renderer cannot be had here, so this plain engine
' takes its place (see ReportRenderer.vb for what it does and the report file format).
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Text

Namespace ReportEngine

  ''' <summary>
  ''' A report file read into memory. The format is described at the top of ReportRenderer.vb:
  ''' KEY=value lines TITULO, FROM, COLUNAS, ORDEM; blank lines and lines starting with # or '
  ''' are skipped.
  ''' </summary>
  Public Class ReportDefinition
    ''' <summary>Title line; {@Name} is replaced by the value of formula field Name.</summary>
    Public Property Title As String = ""
    ''' <summary>FROM text as written (tables, JOIN ... ON ...).</summary>
    Public Property FromText As String = ""
    ''' <summary>The TABLE.column entries of COLUNAS, in order.</summary>
    Public ReadOnly Property Columns As New List(Of String)
    ''' <summary>The ORDEM entries: TABLE.column optionally followed by ASC or DESC.</summary>
    Public ReadOnly Property OrderBy As New List(Of String)

    Public Shared Function Load(path As String) As ReportDefinition
      Dim text As String
      Try
        text = File.ReadAllText(path, New UTF8Encoding(False))
      Catch ex As Exception
        Throw New ReportException(ReportErrorCodes.ReportFileNotFound, "Não foi possível ler o arquivo de relatório " & path & ": " & ex.Message, ex)
      End Try
      Return Parse(text, path)
    End Function

    Public Shared Function Parse(text As String, sourceName As String) As ReportDefinition
      Dim def As New ReportDefinition
      Dim lineNo As Integer = 0
      For Each rawLine As String In If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
        lineNo += 1
        Dim line As String = rawLine.Trim()
        If lineNo = 1 AndAlso line.Length > 0 AndAlso line(0) = ChrW(&HFEFF) Then line = line.Substring(1).Trim()
        If line.Length = 0 OrElse line.StartsWith("#", StringComparison.Ordinal) OrElse line.StartsWith("'", StringComparison.Ordinal) Then Continue For
        Dim eq As Integer = line.IndexOf("="c)
        If eq <= 0 Then Throw Invalid(sourceName, lineNo, "linha sem CHAVE=valor")
        Dim key As String = line.Substring(0, eq).Trim().ToUpperInvariant()
        Dim value As String = line.Substring(eq + 1).Trim()
        Select Case key
          Case "TITULO"
            def.Title = If(def.Title.Length = 0, value, def.Title & " " & value)
          Case "FROM"
            If value.IndexOf(";"c) >= 0 Then Throw Invalid(sourceName, lineNo, "FROM não pode ter ';'")
            def.FromText = If(def.FromText.Length = 0, value, def.FromText & " " & value)
          Case "COLUNAS"
            For Each item As String In SplitList(value)
              If Not FormulaLexer.IsQualifiedName(item) Then Throw Invalid(sourceName, lineNo, "coluna inválida '" & item & "' (esperado TABELA.coluna)")
              def.Columns.Add(item)
            Next
          Case "ORDEM"
            For Each item As String In SplitList(value)
              Dim parts As String() = item.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
              Dim ok As Boolean = parts.Length >= 1 AndAlso parts.Length <= 2 AndAlso FormulaLexer.IsQualifiedName(parts(0))
              If ok AndAlso parts.Length = 2 Then
                ok = parts(1).Equals("ASC", StringComparison.OrdinalIgnoreCase) OrElse parts(1).Equals("DESC", StringComparison.OrdinalIgnoreCase)
              End If
              If Not ok Then Throw Invalid(sourceName, lineNo, "ordem inválida '" & item & "' (esperado TABELA.coluna [ASC|DESC])")
              def.OrderBy.Add(If(parts.Length = 2, parts(0) & " " & parts(1).ToUpperInvariant(), parts(0)))
            Next
          Case Else
            Throw Invalid(sourceName, lineNo, "chave desconhecida " & key)
        End Select
      Next
      If def.FromText.Length = 0 Then Throw Invalid(sourceName, 0, "falta a linha FROM=")
      If def.Columns.Count = 0 Then Throw Invalid(sourceName, 0, "falta a linha COLUNAS=")
      Return def
    End Function

    ''' <summary>Column headers: the column part of each entry, or TABLE.column when two entries share it.</summary>
    Public Function Headers() As List(Of String)
      Dim result As New List(Of String)
      For Each col As String In Columns
        Dim shortName As String = col.Substring(col.IndexOf("."c) + 1)
        Dim sameName As Integer = Columns.Where(Function(c) c.Substring(c.IndexOf("."c) + 1).Equals(shortName, StringComparison.OrdinalIgnoreCase)).Count()
        result.Add(If(sameName > 1, col, shortName))
      Next
      Return result
    End Function

    Private Shared Function SplitList(value As String) As IEnumerable(Of String)
      Return value.Split(","c).Select(Function(s) s.Trim()).Where(Function(s) s.Length > 0)
    End Function

    Private Shared Function Invalid(sourceName As String, lineNo As Integer, message As String) As ReportException
      Dim where As String = If(lineNo > 0, " (linha " & lineNo.ToString(Globalization.CultureInfo.InvariantCulture) & ")", "")
      Return New ReportException(ReportErrorCodes.InvalidDefinition, "Arquivo de relatório inválido " & sourceName & where & ": " & message)
    End Function
  End Class

End Namespace
