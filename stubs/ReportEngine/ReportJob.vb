' Stand-in for the report renderer: the real renderer cannot be had here, so this plain engine
' takes its place (see ReportRenderer.vb for what it does and the report file format).
Option Strict On
Option Explicit On

Namespace ReportEngine

  ''' <summary>
  ''' Everything the report manager collects before Action: the report file, the selection
  ''' formula, the formula fields by index, the window settings and the connection.
  ''' </summary>
  Public Class ReportJob
    Private ReadOnly mFormulas As New SortedDictionary(Of Integer, String)

    Public Property ReportFileName As String = ""
    Public Property SelectionFormula As String = ""
    ''' <summary>The title the preview window shows (never the connection string).</summary>
    Public Property WindowTitle As String = ""
    ''' <summary>Connection string that came in through a "###" window title.</summary>
    Public Property ConnectionString As String = ""
    ''' <summary>The database class digit of the "###" title (kept; the engine speaks MySQL/MariaDB only).</summary>
    Public Property DatabaseClass As Integer
    ''' <summary>The connection method digit of the "###" title (kept, unused).</summary>
    Public Property DatabaseMethod As Integer
    ''' <summary>Image path that came in through a "@@@" window title (kept; the plain window shows none).</summary>
    Public Property LoadingImage As String = ""
    Public Property ShowGroupTree As Boolean
    Public Property ShowPrintSetupButton As Boolean
    Public Property ShowSearchButton As Boolean
    Public Property LogOnDataSource As String = ""
    Public Property LogOnUser As String = ""
    Public Property LogOnPassword As String = ""

    ''' <summary>Formula texts ("Name= value") by the index they were set at, in index order.</summary>
    Public ReadOnly Property Formulas As IDictionary(Of Integer, String)
      Get
        Return mFormulas
      End Get
    End Property

    ''' <summary>
    ''' Takes a window title as the screens write it: "###" + database class digit + method digit
    ''' + connection string hands over the connection; "@@@" + path names a loading image; any
    ''' other text is the real title.
    ''' </summary>
    Public Sub ApplyWindowTitle(value As String)
      Dim v As String = If(value, "")
      If v.StartsWith("###", StringComparison.Ordinal) Then
        Dim rest As String = v.Substring(3)
        DatabaseClass = 0
        DatabaseMethod = 0
        If rest.Length >= 1 AndAlso Char.IsDigit(rest(0)) Then
          DatabaseClass = AscW(rest(0)) - AscW("0"c)
          rest = rest.Substring(1)
          If rest.Length >= 1 AndAlso Char.IsDigit(rest(0)) Then
            DatabaseMethod = AscW(rest(0)) - AscW("0"c)
            rest = rest.Substring(1)
          End If
        End If
        ConnectionString = rest
      ElseIf v.StartsWith("@@@", StringComparison.Ordinal) Then
        LoadingImage = v.Substring(3)
      Else
        WindowTitle = v
      End If
    End Sub

    ''' <summary>Sets the formula at an index (a later call at the same index replaces it); an empty text clears it.</summary>
    Public Sub SetFormula(formula As String, index As Integer)
      If String.IsNullOrWhiteSpace(formula) Then
        mFormulas.Remove(index)
      Else
        mFormulas(index) = formula
      End If
    End Sub

    Public Sub LogOnServer(dataSource As String, userId As String, password As String)
      LogOnDataSource = If(dataSource, "")
      LogOnUser = If(userId, "")
      LogOnPassword = If(password, "")
    End Sub

    ''' <summary>Back to a fresh job: every setting, formula and the connection are dropped.</summary>
    Public Sub Reset()
      mFormulas.Clear()
      ReportFileName = ""
      SelectionFormula = ""
      WindowTitle = ""
      ConnectionString = ""
      DatabaseClass = 0
      DatabaseMethod = 0
      LoadingImage = ""
      ShowGroupTree = False
      ShowPrintSetupButton = False
      ShowSearchButton = False
      LogOnDataSource = ""
      LogOnUser = ""
      LogOnPassword = ""
    End Sub

    ''' <summary>The plain engine has no subreports, so there is nothing to clear.</summary>
    Public Sub ClearSubreports()
    End Sub
  End Class

End Namespace
