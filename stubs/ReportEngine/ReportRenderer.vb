' Stand-in for the report renderer: the real renderer cannot be had here, so this plain engine
' takes its place. It renders for real: it reads the report file, turns the selection formula
' into a parameterized WHERE, runs the query on the program's MySQL/MariaDB database through
' MySqlConnector and shows the rows in a plain preview window.
'
' REPORT FILE FORMAT (a plain UTF-8 text shipped with the program, e.g. Relatorios/raafgr.rpt)
'   One KEY=value per line; blank lines and lines starting with # or ' are comments; keys are
'   case-insensitive; a key given again continues the previous value.
'     TITULO=<report title>          optional; {@Name} is replaced by formula field Name's value
'                                    (by nothing when the screen did not set it)
'     FROM=<tables>                  required; copied into the query as written, so it may hold
'                                    JOIN ... ON ... text (no ';')
'     COLUNAS=T.col, T.col2, ...     required; TABLE.column entries, shown in this order; the
'                                    header of each is the column name (TABLE.column when two
'                                    entries share a column name)
'     ORDEM=T.col [ASC|DESC], ...    optional; the ORDER BY
'   The query run is:
'     SELECT <COLUNAS> FROM <FROM> [WHERE <selection formula as SQL>] [ORDER BY <ORDEM>]
'
' SELECTION FORMULA: see SelectionFormula.vb for the grammar ({T.c}, = <> < > <= >=, in [...],
'   and, or, not, isnull(), '...'/"..." texts, numbers, Date(), DateTime(), #...#). Every literal
'   becomes a MySqlConnector parameter (@p0, @p1 ...), never spliced text.
' FORMULA FIELDS (SetFormula "Name= value"): see FormulaField.vb. They are shown with the title.
' CONNECTION: the manager's WindowTitle "###" + class digit + method digit + connection string
'   (MySqlConnector syntax); User ID / Password from LogOnServer fill in only what it lacks.
' OUTPUT FILE: when the environment variable INDIC_RELATORIO_SAIDA names a folder, every Render
'   writes <report file name without extension>.txt there (overwriting), UTF-8, LF line ends,
'   fields separated by TAB:
'     RELATORIO <name>
'     then on success:                       or on failure:
'       TITULO <title>                         ERRO <code> <message>
'       JANELA <window title>
'       FORMULA <name> <value>   (one per formula field, in index order)
'       SELECAO <selection formula as given>
'       SQL <query text with @pN>
'       PARAMETRO <@pN> <value>  (one per parameter)
'       LINHAS <row count>
'       (an empty line)
'       <column headers>
'       <one line per row>
'   Values are written invariant: dates yyyy-MM-dd (yyyy-MM-dd HH:mm:ss with a time), numbers
'   with '.', booleans 1/0, NULL empty; tabs and line breaks inside values become spaces.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Text
Imports MySqlConnector

Namespace ReportEngine

  ''' <summary>What one Render produced.</summary>
  Public Class ReportResult
    Public Property Success As Boolean
    Public Property ErrorCode As Integer
    Public Property ErrorMessage As String = ""
    ''' <summary>The report file that was read (resolved path).</summary>
    Public Property ReportPath As String = ""
    Public Property Title As String = ""
    Public Property WindowTitle As String = ""
    Public ReadOnly Property Fields As New List(Of FormulaField)
    Public Property Sql As String = ""
    Public Property Condition As SqlCondition
    Public Property Table As DataTable
    ''' <summary>The output file written, or "" when INDIC_RELATORIO_SAIDA is not set.</summary>
    Public Property OutputFile As String = ""
    ''' <summary>The preview window shown, if any.</summary>
    Public Property Window As PreviewWindow
  End Class

  ''' <summary>Renders a ReportJob: the entry point the report manager calls.</summary>
  Public NotInheritable Class ReportRenderer
    Private Sub New()
    End Sub

    ''' <summary>Environment variable naming the folder that receives the output files.</summary>
    Public Const OutputFolderVariable As String = "INDIC_RELATORIO_SAIDA"
    ''' <summary>The report files' extension, added to a name given without one.</summary>
    Public Const ReportExtension As String = ".rpt"

    ''' <summary>
    ''' Renders the job. Mode 1 is the preview; any other mode (the screens use 2 for the printer)
    ''' is shown in the preview too, there being no printer here. Never throws: a failure comes
    ''' back as Success = False with ErrorCode and ErrorMessage.
    ''' </summary>
    Public Shared Function Render(job As ReportJob, mode As Integer) As ReportResult
      Dim result As New ReportResult
      Try
        RenderCore(job, result)
        result.Success = True
      Catch ex As ReportException
        result.Success = False
        result.ErrorCode = ex.Code
        result.ErrorMessage = ex.Message
      Catch ex As Exception
        result.Success = False
        result.ErrorCode = ReportErrorCodes.DatabaseError
        result.ErrorMessage = ex.Message
      End Try
      WriteOutput(job, result)
      If result.Success Then
        Try
          result.Window = PreviewWindow.ShowResult(result)
        Catch ex As Exception
          ' A window that cannot open (no display) does not undo the rendering.
          Diagnostics.Trace.WriteLine("ReportEngine: preview window not shown: " & ex.Message)
        End Try
      End If
      Return result
    End Function

    Private Shared Sub RenderCore(job As ReportJob, result As ReportResult)
      Dim path As String = ResolveReportFile(job.ReportFileName)
      If path Is Nothing Then
        Dim shown As String = If(String.IsNullOrWhiteSpace(job.ReportFileName), "(nenhum)", job.ReportFileName)
        Throw New ReportException(ReportErrorCodes.ReportFileNotFound, "Arquivo de relatório não encontrado: " & shown)
      End If
      result.ReportPath = path
      Dim def As ReportDefinition = ReportDefinition.Load(path)

      For Each formula As String In job.Formulas.Values
        result.Fields.Add(FormulaField.Parse(formula))
      Next
      Dim condition As SqlCondition
      Try
        condition = SelectionFormula.ToSql(job.SelectionFormula)
      Catch ex As ReportException
        Throw New ReportException(ex.Code, "Erro na fórmula de seleção: " & ex.Message, ex)
      End Try
      result.Condition = condition

      result.Title = ExpandTitle(def.Title, result.Fields)
      If result.Title.Length = 0 Then result.Title = BaseName(job.ReportFileName)
      result.WindowTitle = If(String.IsNullOrEmpty(job.WindowTitle), result.Title, job.WindowTitle)

      Dim sql As New StringBuilder
      sql.Append("SELECT ").Append(String.Join(", ", def.Columns))
      sql.Append(" FROM ").Append(def.FromText)
      If Not condition.IsEmpty Then sql.Append(" WHERE ").Append(condition.Text)
      If def.OrderBy.Count > 0 Then sql.Append(" ORDER BY ").Append(String.Join(", ", def.OrderBy))
      result.Sql = sql.ToString()

      result.Table = RunQuery(job, result.Sql, condition, def.Headers())
    End Sub

    Private Shared Function RunQuery(job As ReportJob, sql As String, condition As SqlCondition, headers As List(Of String)) As DataTable
      If String.IsNullOrWhiteSpace(job.ConnectionString) Then
        Throw New ReportException(ReportErrorCodes.NoConnection, "Nenhuma conexão com o banco de dados foi informada ao relatório")
      End If
      Dim connectionString As String
      Try
        Dim builder As New MySqlConnectionStringBuilder(job.ConnectionString)
        If String.IsNullOrEmpty(builder.UserID) AndAlso job.LogOnUser.Length > 0 Then builder.UserID = job.LogOnUser
        If String.IsNullOrEmpty(builder.Password) AndAlso job.LogOnPassword.Length > 0 Then builder.Password = job.LogOnPassword
        connectionString = builder.ConnectionString
      Catch ex As ArgumentException
        Throw New ReportException(ReportErrorCodes.DatabaseError, "Conexão inválida: " & ex.Message, ex)
      End Try

      Dim table As New DataTable("Relatorio")
      Try
        Using conn As New MySqlConnection(connectionString)
          conn.Open()
          Using cmd As New MySqlCommand(sql, conn)
            For Each p As KeyValuePair(Of String, Object) In condition.Parameters
              cmd.Parameters.AddWithValue(p.Key, p.Value)
            Next
            Using reader As MySqlDataReader = cmd.ExecuteReader()
              For i As Integer = 0 To reader.FieldCount - 1
                Dim header As String = If(i < headers.Count, headers(i), reader.GetName(i))
                Dim unique As String = header
                Dim n As Integer = 2
                While table.Columns.Contains(unique)
                  unique = header & "_" & n.ToString(Globalization.CultureInfo.InvariantCulture)
                  n += 1
                End While
                table.Columns.Add(unique, reader.GetFieldType(i))
              Next
              Dim values(reader.FieldCount - 1) As Object
              While reader.Read()
                reader.GetValues(values)
                table.Rows.Add(values)
              End While
            End Using
          End Using
        End Using
      Catch ex As MySqlException
        Throw New ReportException(ReportErrorCodes.DatabaseError, "Erro no banco de dados: " & ex.Message, ex)
      Catch ex As ReportException
        Throw
      Catch ex As Exception
        Throw New ReportException(ReportErrorCodes.DatabaseError, "Erro no banco de dados: " & ex.Message, ex)
      End Try
      Return table
    End Function

    Private Shared Function ExpandTitle(title As String, fields As List(Of FormulaField)) As String
      Dim t As String = If(title, "")
      For Each f As FormulaField In fields
        Dim token As String = "{@" & f.Name & "}"
        Dim at As Integer = t.IndexOf(token, StringComparison.OrdinalIgnoreCase)
        While at >= 0
          t = t.Substring(0, at) & f.DisplayText & t.Substring(at + token.Length)
          at = t.IndexOf(token, at + f.DisplayText.Length, StringComparison.OrdinalIgnoreCase)
        End While
      Next
      ' A formula field the screen did not set leaves nothing behind, nor a separator before it.
      Dim unset As String = Text.RegularExpressions.Regex.Replace(t, "\{@[A-Za-z_][A-Za-z0-9_]*\}", "")
      If unset <> t Then unset = unset.TrimEnd(" "c, "-"c, ":"c)
      Return unset.Trim()
    End Function

    ''' <summary>
    ''' Finds the report file: the name as given (with "\" read as "/"), with ".rpt" added when it
    ''' has no extension. Nothing when there is none.
    ''' </summary>
    Public Shared Function ResolveReportFile(name As String) As String
      If String.IsNullOrWhiteSpace(name) Then Return Nothing
      Dim given As String = name.Trim().Replace("\"c, Path.DirectorySeparatorChar)
      If Path.GetExtension(given).Length = 0 Then given &= ReportExtension
      If File.Exists(given) Then Return Path.GetFullPath(given)
      Return Nothing
    End Function

    ''' <summary>The report file name without folder and extension ("raafgr" for "C:\X\raafgr.rpt").</summary>
    Public Shared Function BaseName(reportFileName As String) As String
      Dim n As String = If(reportFileName, "").Trim().Replace("\"c, "/"c)
      n = n.Substring(n.LastIndexOf("/"c) + 1)
      Dim dot As Integer = n.LastIndexOf("."c)
      If dot > 0 Then n = n.Substring(0, dot)
      Return If(n.Length = 0, "relatorio", n)
    End Function

    ''' <summary>One TAB-separated line of the output file.</summary>
    Private Shared Sub AddLine(sb As StringBuilder, ParamArray parts As String())
      sb.Append(String.Join(vbTab, parts.Select(Function(p) ReportText.Format(p)))).Append(vbLf)
    End Sub

    ''' <summary>Writes what was rendered (or the error) when INDIC_RELATORIO_SAIDA names a folder.</summary>
    Private Shared Sub WriteOutput(job As ReportJob, result As ReportResult)
      Dim folder As String = Environment.GetEnvironmentVariable(OutputFolderVariable)
      If String.IsNullOrWhiteSpace(folder) Then Return
      Dim sb As New StringBuilder
      AddLine(sb, "RELATORIO", BaseName(job.ReportFileName))
      If Not result.Success Then
        AddLine(sb, "ERRO", result.ErrorCode.ToString(Globalization.CultureInfo.InvariantCulture), result.ErrorMessage)
      Else
        AddLine(sb, "TITULO", result.Title)
        AddLine(sb, "JANELA", result.WindowTitle)
        For Each f As FormulaField In result.Fields
          AddLine(sb, "FORMULA", f.Name, f.DisplayText)
        Next
        AddLine(sb, "SELECAO", job.SelectionFormula)
        AddLine(sb, "SQL", result.Sql)
        For Each p As KeyValuePair(Of String, Object) In result.Condition.Parameters
          AddLine(sb, "PARAMETRO", p.Key, ReportText.Format(p.Value))
        Next
        AddLine(sb, "LINHAS", result.Table.Rows.Count.ToString(Globalization.CultureInfo.InvariantCulture))
        sb.Append(vbLf)
        AddLine(sb, result.Table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToArray())
        For Each row As DataRow In result.Table.Rows
          AddLine(sb, row.ItemArray.Select(Function(v) ReportText.Format(v)).ToArray())
        Next
      End If
      Try
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, BaseName(job.ReportFileName) & ".txt")
        System.IO.File.WriteAllText(file, sb.ToString(), New UTF8Encoding(False))
        result.OutputFile = file
      Catch ex As Exception
        Diagnostics.Trace.WriteLine("ReportEngine: output file not written: " & ex.Message)
      End Try
    End Sub
  End Class

End Namespace
