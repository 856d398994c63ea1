Option Strict Off
Option Explicit On
''' <summary>
''' One row of RGL_GRAF_HEADCOUNT, the work table of the HeadCount x TurnOver chart (f77HeadcountNv):
''' per station, company and competência, the people employed at the month's end, the month's
''' admissions and dismissals and the turnover in %. Set BDConexao before any call. The methods
''' return True on success; an error is shown through CR_TrataErros and gives False. Values go to
''' the database as command parameters.
''' </summary>
Friend Class o77GrafHeadcount

    'conexão com o banco de dados
    Private mvarCn As ADODB.Connection

    'mapeamento dos campos da tabela RGL_GRAF_HEADCOUNT
    Public NroEstacao As Short
    Public CodEmpresa As String = ""
    ''' <summary>Competência as yyyymm.</summary>
    Public Competencia As Integer
    Public Headcount As Integer
    Public Admitidos As Integer
    Public Demitidos As Integer
    ''' <summary>Turnover in %, two decimals.</summary>
    Public Turnover As Decimal

    '| Propriedade: BDConexao
    '| Objetivo...: Conexao com o banco de dados (passada ByRef a SetaConexao)
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    '================================== Metodo Exclui ======================================
    '
    '| Metodo: Exclui
    '| Objetivo.....: Remove as linhas de uma geracao anterior da estacao e empresa
    '| Retorno......: True se executou sem erro

    Public Function Exclui() As Boolean

        On Error GoTo Trata_Erro

        CR77Lib.fConsultaEm(mvarCn, "DELETE FROM RGL_GRAF_HEADCOUNT WHERE NroEstacao = ? AND CodEmpresa = ?", NroEstacao, CodEmpresa & "")

        Exclui = True
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        Exclui = False

    End Function

    '================================ Metodo Salva =========================================
    '
    '| Metodo: Salva
    '| Objetivo.....: Inclui uma linha com os valores atuais
    '| Retorno......: True se executou sem erro

    Public Function Salva() As Boolean

        Dim sSql As String

        On Error GoTo Trata_Erro

        sSql = "INSERT INTO RGL_GRAF_HEADCOUNT (NroEstacao, CodEmpresa, Competencia, Headcount, Admitidos,"
        sSql = sSql & " Demitidos, Turnover) VALUES (?, ?, ?, ?, ?, ?, ?)"
        CR77Lib.fConsultaEm(mvarCn, sSql, NroEstacao, CodEmpresa & "", Competencia, Headcount, Admitidos, Demitidos, Turnover)

        Salva = True
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        Salva = False

    End Function

End Class
