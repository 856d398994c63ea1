Option Strict Off
Option Explicit On
''' <summary>
''' Reads the module's settings file (Indic.ini beside the program): the database it connects to and
''' the root directory.
''' </summary>
Module CR77LibConfig

    Public Const ArquivoConfiguracao As String = "Indic.ini"

    ''' <summary>Values of the settings file, by "Secao.Chave".</summary>
    Public Configuracao As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Loads the settings file into Configuracao and HSIS (BDClasse, BDMetodo, DiretorioRoot) and the
    ''' connection data into CR_oRegConexao. A missing file or a missing database entry shows a message
    ''' and returns False.
    ''' </summary>
    Public Function CR_f77BuscaConfiguracao(Optional ByVal pArquivo As String = "") As Boolean
        Dim sSecao As String = ""
        Dim sLinha As String
        If pArquivo = "" Then pArquivo = IO.Path.Combine(VisualBasic6_Support.App6.Path, ArquivoConfiguracao)
        If Not IO.File.Exists(pArquivo) Then
            VBLibrary.VB6Methods.MsgBox6("Arquivo de configuração não encontrado: " & pArquivo, MsgBoxStyle.Critical, "Configuração")
            Return False
        End If
        Configuracao.Clear()
        For Each sLinha In IO.File.ReadAllLines(pArquivo)
            sLinha = sLinha.Trim()
            If sLinha = "" OrElse sLinha.StartsWith(";") Then Continue For
            If sLinha.StartsWith("[") AndAlso sLinha.EndsWith("]") Then
                sSecao = sLinha.Substring(1, sLinha.Length - 2).Trim()
            ElseIf InStr(sLinha, "=") > 0 Then
                Configuracao(sSecao & "." & Trim(Left(sLinha, InStr(sLinha, "=") - 1))) = Trim(Mid(sLinha, InStr(sLinha, "=") + 1))
            End If
        Next
        If fValor("Banco.FonteDados") = "" Or fValor("Banco.Banco") = "" Then
            VBLibrary.VB6Methods.MsgBox6("Banco de dados não configurado em " & pArquivo, MsgBoxStyle.Critical, "Configuração")
            Return False
        End If
        ' A data source given on the command line wins over the file.
        If CR77LibLogin.HConexLoginAtivo.FonteDados <> "" Then Configuracao("Banco.FonteDados") = CR77LibLogin.HConexLoginAtivo.FonteDados
        CR77Lib.CR_oRegConexao.FonteDados = fValor("Banco.FonteDados")
        CR77Lib.CR_oRegConexao.UserID = fValor("Banco.Usuario")
        CR77Lib.CR_oRegConexao.UserPWD = fValor("Banco.Senha")
        CR77LibLogin.HSIS.BDClasse = CShort(Val(fValor("Banco.Classe")))
        CR77LibLogin.HSIS.BDMetodo = CShort(Val(fValor("Banco.Metodo")))
        Dim sRoot As String = fValor("Sistema.DiretorioRoot")
        If sRoot = "" Then sRoot = VisualBasic6_Support.App6.Path
        sRoot = Pathing.GetUNCPath2(sRoot)
        If Not sRoot.EndsWith("\") And Not sRoot.EndsWith("/") Then sRoot = sRoot & IO.Path.DirectorySeparatorChar
        CR77LibLogin.HSIS.DiretorioRoot = sRoot
        Return True
    End Function

    ''' <summary>A setting's value, "" when absent.</summary>
    Public Function fValor(ByVal pChave As String) As String
        Dim s As String = ""
        If Configuracao.TryGetValue(pChave, s) Then Return s
        Return ""
    End Function

End Module
