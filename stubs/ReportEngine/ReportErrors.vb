' Stand-in for the report renderer: the real renderer cannot be had here, so this plain engine
' takes its place (see ReportRenderer.vb for what it does and the report file format).
Option Strict On
Option Explicit On

Namespace ReportEngine

  ''' <summary>
  ''' Error codes the engine hands back through ReportResult.ErrorCode (and so through the report
  ''' manager's CodErro). Zero means no error.
  ''' </summary>
  Public NotInheritable Class ReportErrorCodes
    Private Sub New()
    End Sub

    ''' <summary>No report file was named, or the named file was not found or could not be read.</summary>
    Public Const ReportFileNotFound As Integer = 20507
    ''' <summary>The report file was read but its content is not a valid definition.</summary>
    Public Const InvalidDefinition As Integer = 20508
    ''' <summary>The selection formula or one of the formula fields (SetFormula) is not valid.</summary>
    Public Const InvalidFormula As Integer = 20515
    ''' <summary>No connection string reached the engine (no "###" window title before Action).</summary>
    Public Const NoConnection As Integer = 20536
    ''' <summary>The database refused the connection or the query (the message is the server's).</summary>
    Public Const DatabaseError As Integer = 20599
  End Class

  ''' <summary>A failure of one rendering step, with the code to report for it.</summary>
  Public Class ReportException
    Inherits Exception

    Public ReadOnly Property Code As Integer

    Public Sub New(code As Integer, message As String)
      MyBase.New(message)
      Me.Code = code
    End Sub

    Public Sub New(code As Integer, message As String, inner As Exception)
      MyBase.New(message, inner)
      Me.Code = code
    End Sub
  End Class

End Namespace
