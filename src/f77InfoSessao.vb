Option Strict Off
Option Explicit On
''' <summary>Ajuda > Sobre: the session's facts (module, version, user and level, station, company, database).</summary>
Friend Class f77InfoSessao
    Inherits VBLibrary.VB6Form

    Friend WithEvents lblInfo As New VBLibrary.VB6Label
    Friend WithEvents cmdOk As New VBLibrary.VB6CommandButton

    ''' <summary>
    ''' The dialog is laid out in code: a fixed, centred box with the label above an OK button, and
    ''' AcceptButton lets Enter close it as OK does.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Caption = "Sobre o Módulo Indicadores"
        BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedDialog
        MaxButton = False
        MinButton = False
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        ClientSize = New Size(360, 190)
        lblInfo.SetBounds(12, 12, 336, 130)
        cmdOk.SetBounds(268, 152, 80, 25)
        cmdOk.Text = "&OK"
        Controls.AddRange(New System.Windows.Forms.Control() {lblInfo, cmdOk})
        AcceptButton = cmdOk
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        With CR77LibLogin.HSIS
            ' The text is built at load from the session held in CR77LibLogin.HSIS, one fact per
            ' line joined with vbCrLf. It shows the values current when the dialog opens. The
            ' database line pairs the connection's data source with the configured "Banco.Banco"
            ' value.
            lblInfo.Caption = "Módulo: " & .NroModulo & " - Indicadores" & vbCrLf &
                              "Versão: " & .VERSAO & vbCrLf &
                              "Usuário: " & .UsrNome & " (nível " & .UsrNivel & " - " & .UsrNomeNivel & ")" & vbCrLf &
                              "Estação: " & .NroEstacao & " - " & .NomeEstacao & vbCrLf &
                              "Empresa: " & .CodEmpresa & " - " & .NomeEmpresa & vbCrLf &
                              "Banco de dados: " & CR77Lib.CR_oRegConexao.FonteDados & " / " & CR77LibConfig.fValor("Banco.Banco")
        End With
    End Sub

    ''' <summary>
    ''' Unload6 closes the dialog, and nothing is returned to the caller.
    ''' </summary>
    Private Sub cmdOk_Click() Handles cmdOk.Click
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

End Class
