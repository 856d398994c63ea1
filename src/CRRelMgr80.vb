Option Strict On
Option Explicit On

Namespace Global.CRRelMgr80

  ''' <summary>
  ''' Report manager the screens print through (Report1). It only collects what the screens set
  ''' and hands it to the report engine (stubs/ReportEngine) on Action; the engine reads the report
  ''' file, turns the selection formula into the query's WHERE and shows the preview.
  ''' CR_s77SetRPreviewDim sets WindowTitle three times: "###" + database class digit + method
  ''' digit + connection string (the connection the report runs on; kept, never shown), then
  ''' possibly "@@@" + a loading image path, then the real title.
  ''' </summary>
  Public Class CRGerenciadorRelatorios
    Private ReadOnly mJob As New Global.ReportEngine.ReportJob
    Private mCodErro As Integer
    Private mMsgErro As String = ""

    ''' <summary>Drops every setting, formula and the connection, as before a new report.</summary>
    Public Sub Reset()
      mJob.Reset()
      mCodErro = 0
      mMsgErro = ""
    End Sub

    Public Sub ClearSubRelatorios()
      mJob.ClearSubreports()
    End Sub

    ''' <summary>Reads back the real title; "###..." and "@@@..." values are taken in, not kept as the title.</summary>
    Public Property WindowTitle As String
      Get
        Return mJob.WindowTitle
      End Get
      Set(value As String)
        mJob.ApplyWindowTitle(value)
      End Set
    End Property

    Public Property WindowShowGroupTree As Boolean
      Get
        Return mJob.ShowGroupTree
      End Get
      Set(value As Boolean)
        mJob.ShowGroupTree = value
      End Set
    End Property

    Public Property WindowShowPrintSetupBtn As Boolean
      Get
        Return mJob.ShowPrintSetupButton
      End Get
      Set(value As Boolean)
        mJob.ShowPrintSetupButton = value
      End Set
    End Property

    Public Property WindowShowSearchBtn As Boolean
      Get
        Return mJob.ShowSearchButton
      End Get
      Set(value As Boolean)
        mJob.ShowSearchButton = value
      End Set
    End Property

    ''' <summary>Log-on data; its user and password fill in only what the connection string lacks.</summary>
    Public Sub LogOnServer(FonteDados As String, UserID As String, UserPWD As String)
      mJob.LogOnServer(FonteDados, UserID, UserPWD)
    End Sub

    Public Property ReportFileName As String
      Get
        Return mJob.ReportFileName
      End Get
      Set(value As String)
        mJob.ReportFileName = If(value, "")
      End Set
    End Property

    Public Property SelectionFormula As String
      Get
        Return mJob.SelectionFormula
      End Get
      Set(value As String)
        mJob.SelectionFormula = If(value, "")
      End Set
    End Property

    ''' <summary>Sets formula field Index to text like "NomEmpr= 'ACME'"; an empty text clears it.</summary>
    Public Sub SetFormula(Formula As String, Index As Integer)
      mJob.SetFormula(Formula, Index)
    End Sub

    ''' <summary>
    ''' Renders the report (1 = preview; other modes are previewed too). False with CodErro and
    ''' MsgErro set when the report file is missing, a formula is bad or the database fails.
    ''' </summary>
    Public Function Action(Modo As Integer) As Boolean
      Dim result As Global.ReportEngine.ReportResult = Global.ReportEngine.ReportRenderer.Render(mJob, Modo)
      mCodErro = result.ErrorCode
      mMsgErro = result.ErrorMessage
      Return result.Success
    End Function

    Public ReadOnly Property CodErro As Integer
      Get
        Return mCodErro
      End Get
    End Property

    Public ReadOnly Property MsgErro As String
      Get
        Return mMsgErro
      End Get
    End Property
  End Class

End Namespace
