Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Namespace Global.CR77Lib

    ''' <summary>The progress window the report screens share (oProgresso).</summary>
    Public Module CR77LibProgresso

        Public oProgresso As New CRProgresso

        ''' <summary>Closes the progress window and puts its settings back to their defaults.</summary>
        Public Sub CR_sResetProgresso()
            oProgresso.CR_Termina()
            oProgresso.CR_iAtivaGlobal = False
            oProgresso.CR_iPermiteInterromper = False
            oProgresso.CR_iTituloJanela = ""
            oProgresso.CR_iTituloProcesso = ""
        End Sub

    End Module

    ''' <summary>
    ''' A small modeless window: the process title, a message, a detail line and a bar from 0 to 100.
    ''' It opens with the first value given and closes with CR_Termina. Nothing here waits: the screen
    ''' goes on with its work; the window is repainted when what it shows changes.
    ''' Set before a run: CR_iTituloJanela (caption), CR_iTituloProcesso (first line),
    ''' CR_iPermiteInterromper (an "Interromper" button; CR_Interrompido tells it was pressed),
    ''' CR_iAtivaGlobal (the program's other windows are disabled while it is open).
    ''' </summary>
    Public Class CRProgresso

        ''' <summary>What CR_fSetProgresso returns: go on, or the user asked to stop.</summary>
        Public Const PROGRESSO_CONTINUA As Short = 0
        Public Const PROGRESSO_INTERROMPIDO As Short = 1
        ''' <summary>CR_fSetProgresso's mode: 1 updates; 2 starts a stage (the window comes to the front).</summary>
        Public Const MODO_ATUALIZA As Short = 1
        Public Const MODO_INICIA As Short = 2

        Public Property CR_iAtivaGlobal As Boolean
        Public Property CR_iPermiteInterromper As Boolean
        Public Property CR_iTituloJanela As String = ""
        Public Property CR_iTituloProcesso As String = ""

        Private mJanela As fProgresso
        Private mInterrompido As Boolean
        Private mValor As Integer
        Private mTitulo As String = ""
        Private mMensagem As String = ""
        Private mDetalhe As String = ""
        Private ReadOnly mDesabilitadas As New List(Of Form)

        ''' <summary>True while the window is open.</summary>
        Public ReadOnly Property CR_Ativo As Boolean
            Get
                Return mJanela IsNot Nothing AndAlso Not mJanela.IsDisposed
            End Get
        End Property

        ''' <summary>The percentage shown (0 to 100).</summary>
        Public ReadOnly Property CR_Valor As Integer
            Get
                Return mValor
            End Get
        End Property

        ''' <summary>The window's caption, message and detail line as last given.</summary>
        Public ReadOnly Property CR_Titulo As String
            Get
                Return mTitulo
            End Get
        End Property

        Public ReadOnly Property CR_Mensagem As String
            Get
                Return mMensagem
            End Get
        End Property

        Public ReadOnly Property CR_Detalhe As String
            Get
                Return mDetalhe
            End Get
        End Property

        ''' <summary>True once the user pressed "Interromper" (only offered with CR_iPermiteInterromper).</summary>
        Public ReadOnly Property CR_Interrompido As Boolean
            Get
                Return mInterrompido
            End Get
        End Property

        ''' <summary>Shows Valor percent with Titulo as the message (caption: CR_iTituloJanela, or Titulo).</summary>
        Public Sub CR_SetProgresso(ByVal Titulo As String, ByVal Valor As Object)
            sMostra(If(Trim(CR_iTituloJanela) <> "", CR_iTituloJanela, Titulo), Titulo, "", Valor, False)
        End Sub

        ''' <summary>
        ''' Shows Valor percent with the caption Titulo, the message Msg and the detail line Detalhe.
        ''' Modo 2 starts a stage (the window comes to the front), 1 updates. Returns 1 when the user
        ''' asked to stop, 0 otherwise.
        ''' </summary>
        Public Function CR_fSetProgresso(ByVal Titulo As String, ByVal Modo As Object, ByVal Msg As String, ByVal Detalhe As Object, ByVal Valor As Object) As Short
            Dim bInicia As Boolean = (Val(Modo & "") = MODO_INICIA)
            sMostra(Titulo, Msg, CStr(Detalhe & ""), Valor, bInicia)
            Return If(mInterrompido, PROGRESSO_INTERROMPIDO, PROGRESSO_CONTINUA)
        End Function

        ''' <summary>Closes the window (the other windows are enabled again).</summary>
        Public Sub CR_Termina()
            Dim f As Form
            If mJanela IsNot Nothing Then
                If Not mJanela.IsDisposed Then
                    mJanela.Close()
                    mJanela.Dispose()
                End If
                mJanela = Nothing
            End If
            For Each f In mDesabilitadas
                If Not f.IsDisposed Then f.Enabled = True
            Next
            mDesabilitadas.Clear()
            mValor = 0
            mTitulo = ""
            mMensagem = ""
            mDetalhe = ""
        End Sub

        Private Sub sMostra(ByVal Titulo As String, ByVal Msg As String, ByVal Detalhe As String, ByVal Valor As Object, ByVal Inicia As Boolean)
            Dim iValor As Integer = fPercentual(Valor)
            Dim bNova As Boolean = Not CR_Ativo
            If bNova Then sAbre()
            Titulo = If(Titulo, "")
            Msg = If(Msg, "")
            If Not bNova AndAlso Not Inicia AndAlso iValor = mValor AndAlso Titulo = mTitulo AndAlso Msg = mMensagem AndAlso Detalhe = mDetalhe Then Exit Sub
            mValor = iValor
            mTitulo = Titulo
            mMensagem = Msg
            mDetalhe = Detalhe
            With mJanela
                .Text = Titulo
                .lblProcesso.Text = CR_iTituloProcesso
                .lblMensagem.Text = Msg
                .lblDetalhe.Text = Detalhe
                .pbProgresso.Value = iValor
                .lblPercentual.Text = iValor & "%"
                If Inicia Then .BringToFront()
                .Refresh()
            End With
        End Sub

        Private Sub sAbre()
            Dim f As Form
            Dim oDono As Form = Nothing
            mInterrompido = False
            mJanela = New fProgresso
            mJanela.cmdInterromper.Visible = CR_iPermiteInterromper
            AddHandler mJanela.cmdInterromper.Click, AddressOf sInterromper_Click
            Try
                oDono = CR77LibView.FMDI
            Catch
                oDono = Nothing
            End Try
            If oDono IsNot Nothing AndAlso Not oDono.IsDisposed AndAlso oDono.Visible Then
                mJanela.Owner = oDono
                mJanela.StartPosition = FormStartPosition.Manual
                mJanela.Location = New Point(oDono.Left + Math.Max(0, (oDono.Width - mJanela.Width) \ 2),
                                             oDono.Top + Math.Max(0, (oDono.Height - mJanela.Height) \ 2))
            End If
            If CR_iAtivaGlobal Then
                For Each f In Application.OpenForms
                    If f IsNot mJanela AndAlso f.Enabled Then mDesabilitadas.Add(f)
                Next
                For Each f In mDesabilitadas
                    f.Enabled = False
                Next
            End If
            mJanela.Show()
        End Sub

        Private Sub sInterromper_Click(ByVal sender As Object, ByVal e As EventArgs)
            mInterrompido = True
            If CR_Ativo Then
                mJanela.cmdInterromper.Enabled = False
                mJanela.lblProcesso.Text = "Interrompendo..."
            End If
        End Sub

        ''' <summary>The value as a whole percentage from 0 to 100 (a value that is no number is 0).</summary>
        Private Shared Function fPercentual(ByVal Valor As Object) As Integer
            Dim d As Double
            If Valor Is Nothing OrElse IsDBNull(Valor) OrElse Not IsNumeric(Valor) Then Return 0
            d = CDbl(Valor)
            If Double.IsNaN(d) OrElse d < 0 Then Return 0
            If d > 100 Then Return 100
            Return CInt(Math.Floor(d))
        End Function

        ''' <summary>The window itself.</summary>
        Private Class fProgresso
            Inherits Form

            Friend ReadOnly lblProcesso As Label
            Friend ReadOnly lblMensagem As Label
            Friend ReadOnly lblDetalhe As Label
            Friend ReadOnly pbProgresso As ProgressBar
            Friend ReadOnly lblPercentual As Label
            Friend ReadOnly cmdInterromper As Button

            Public Sub New()
                MyBase.New()
                FormBorderStyle = FormBorderStyle.FixedDialog
                ControlBox = False
                MaximizeBox = False
                MinimizeBox = False
                ShowInTaskbar = False
                StartPosition = FormStartPosition.CenterScreen
                ClientSize = New Size(400, 132)
                lblProcesso = New Label With {.Name = "lblProcesso", .Location = New Point(12, 10), .Size = New Size(376, 18),
                                              .Font = New Font(Font, FontStyle.Bold)}
                lblMensagem = New Label With {.Name = "lblMensagem", .Location = New Point(12, 32), .Size = New Size(376, 18)}
                lblDetalhe = New Label With {.Name = "lblDetalhe", .Location = New Point(12, 52), .Size = New Size(376, 18)}
                pbProgresso = New ProgressBar With {.Name = "pbProgresso", .Location = New Point(12, 76), .Size = New Size(326, 20),
                                                    .Minimum = 0, .Maximum = 100}
                lblPercentual = New Label With {.Name = "lblPercentual", .Location = New Point(344, 78), .Size = New Size(44, 18),
                                                .TextAlign = ContentAlignment.TopRight, .Text = "0%"}
                cmdInterromper = New Button With {.Name = "cmdInterromper", .Text = "&Interromper", .Location = New Point(298, 102),
                                                  .Size = New Size(90, 24), .Visible = False}
                Controls.AddRange(New Control() {lblProcesso, lblMensagem, lblDetalhe, pbProgresso, lblPercentual, cmdInterromper})
            End Sub
        End Class

    End Class

End Namespace
