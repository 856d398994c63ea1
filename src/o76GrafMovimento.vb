Option Strict Off
Option Explicit On
''' <summary>
''' One row of RGL_GRAF_MOVIMENTO, the work table of the headcount-movement chart (f76GrafMovimento,
''' report code "GRAFMOV"): per station, company, break group and competência, one row per movement
''' kind (CodQuebra 1 Ativos ... 5 Transf./Saída) with its count in ValorInteiro. Set BDConexao and
''' BDClasse before any call. The methods return True on success; an error is shown through
''' CR_TrataErros and gives False. Values go to the database as command parameters.
''' </summary>
Friend Class o76GrafMovimento

    'conexão e classe do banco de dados
    Private mvarCn As ADODB.Connection
    Private mvarBDClasse As Short = -1

    'mapeamento dos campos da tabela RGL_GRAF_MOVIMENTO
    ''' <summary>Station number; callers give a number or its text.</summary>
    Public NroEstacao As Object = 0
    Public CodEmpresa As String = ""
    Public CodRelatorio As String = ""
    Public TipoRelatorio As Short
    ''' <summary>Break level: 1 company, 2 branch, 3 lotação.</summary>
    Public TipoQuebraRelatorio As Short
    ''' <summary>Lotação break: 0 not applicable, 1 whole code, 2 sub-division.</summary>
    Public TipoQuebraLotacao As Short
    Public NroFilial As Short
    Public CodLotacao As String = ""
    Public CodGPS As Integer
    Public CodArea As String = ""
    ''' <summary>1 on the totals rows, 0 on the zero rows.</summary>
    Public CodPessoa As Integer
    ''' <summary>Competência as yyyymm.</summary>
    Public Competencia As Integer
    ''' <summary>Movement kind, 1 to 5.</summary>
    Public CodQuebra As Object = 0
    Public DenomQuebra As String = ""
    ''' <summary>Number of people (whole number).</summary>
    Public ValorInteiro As Object = 0

    ' Key of a row, for Salva in update mode.
    Private Const cChave As String = "NroEstacao = ? AND CodEmpresa = ? AND CodRelatorio = ?" &
        " AND NroFilial = ? AND CodLotacao = ? AND CodGPS = ? AND CodArea = ? AND CodPessoa = ?" &
        " AND Competencia = ? AND CodQuebra = ?"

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

    '| Propriedade: BDClasse
    '| Objetivo...: Classe do banco (0 Access, 1 Oracle, 2 SQL Server/MariaDB, 3 DB2)
    Public Property BDClasse() As Short
        Get
            BDClasse = mvarBDClasse
        End Get
        Set(ByVal Value As Short)
            mvarBDClasse = Value
        End Set
    End Property

    '================================== Metodo Exclui ======================================
    '
    '| Metodo: Exclui
    '| Objetivo.....: Remove as linhas de uma geracao anterior
    '| Parametros...: Transacao - True: dentro de BeginTrans/CommitTrans
    '|                Modo - 0: linhas da estacao, empresa e relatorio
    '|                      -1: linhas da estacao e relatorio, de todas as empresas (o que
    '|                          f76GrafMovimento usa, como os outros graficos)
    '| Retorno......: True se executou sem erro

    Public Function Exclui(ByVal Transacao As Boolean, Optional ByVal Modo As Integer = 0) As Boolean

        Dim sSql As String
        Dim bTrans As Boolean

        If Not fConexaoOk("Exclui") Then
            Exclui = False
            Exit Function
        End If

        On Error GoTo Trata_Erro

        If Transacao Then
            mvarCn.BeginTrans()
            bTrans = True
        End If

        If Modo = -1 Then
            sSql = "DELETE FROM RGL_GRAF_MOVIMENTO WHERE NroEstacao = ? AND CodRelatorio = ?"
            CR77Lib.fConsultaEm(mvarCn, sSql, fEstacao(), CodRelatorio & "")
        Else
            sSql = "DELETE FROM RGL_GRAF_MOVIMENTO WHERE NroEstacao = ? AND CodEmpresa = ? AND CodRelatorio = ?"
            CR77Lib.fConsultaEm(mvarCn, sSql, fEstacao(), CodEmpresa & "", CodRelatorio & "")
        End If

        If bTrans Then
            mvarCn.CommitTrans()
            bTrans = False
        End If

        Exclui = True
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        If bTrans Then sDesfazTransacao()
        Exclui = False

    End Function

    '================================ Metodo Salva =========================================
    '
    '| Metodo: Salva
    '| Objetivo.....: Grava os valores atuais
    '| Parametros...: Modo - 1: inclusao (INSERT de uma linha nova; o que o chamador usa)
    '|                     outro valor: alteracao de DenomQuebra e ValorInteiro da linha com a
    '|                     chave atual (estacao ... competencia, CodQuebra)
    '|                Transacao - True: dentro de BeginTrans/CommitTrans
    '| Retorno......: True se executou sem erro

    Public Function Salva(ByVal Modo As Short, ByVal Transacao As Boolean) As Boolean

        Dim sSql As String
        Dim bTrans As Boolean
        Dim aValores As New List(Of Object)

        If Not fConexaoOk("Salva") Then
            Salva = False
            Exit Function
        End If

        On Error GoTo Trata_Erro

        If Modo = 1 Then
            sSql = "INSERT INTO RGL_GRAF_MOVIMENTO (NroEstacao, CodEmpresa, CodRelatorio, TipoRelatorio,"
            sSql = sSql & " TipoQuebraRelatorio, TipoQuebraLotacao, NroFilial, CodLotacao, CodGPS, CodArea,"
            sSql = sSql & " CodPessoa, Competencia, CodQuebra, DenomQuebra, ValorInteiro)"
            sSql = sSql & " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            aValores.Add(fEstacao())
            aValores.Add(CodEmpresa & "")
            aValores.Add(CodRelatorio & "")
            aValores.Add(TipoRelatorio)
            aValores.Add(TipoQuebraRelatorio)
            aValores.Add(TipoQuebraLotacao)
            aValores.Add(NroFilial)
            aValores.Add(CodLotacao & "")
            aValores.Add(CodGPS)
            aValores.Add(CodArea & "")
            aValores.Add(CodPessoa)
            aValores.Add(Competencia)
            aValores.Add(CShort(fNumero(CodQuebra)))
            aValores.Add(DenomQuebra & "")
            aValores.Add(CInt(fNumero(ValorInteiro)))
        Else
            sSql = "UPDATE RGL_GRAF_MOVIMENTO SET TipoRelatorio = ?, TipoQuebraRelatorio = ?, TipoQuebraLotacao = ?,"
            sSql = sSql & " DenomQuebra = ?, ValorInteiro = ? WHERE " & cChave
            aValores.Add(TipoRelatorio)
            aValores.Add(TipoQuebraRelatorio)
            aValores.Add(TipoQuebraLotacao)
            aValores.Add(DenomQuebra & "")
            aValores.Add(CInt(fNumero(ValorInteiro)))
            aValores.Add(fEstacao())
            aValores.Add(CodEmpresa & "")
            aValores.Add(CodRelatorio & "")
            aValores.Add(NroFilial)
            aValores.Add(CodLotacao & "")
            aValores.Add(CodGPS)
            aValores.Add(CodArea & "")
            aValores.Add(CodPessoa)
            aValores.Add(Competencia)
            aValores.Add(CShort(fNumero(CodQuebra)))
        End If

        If Transacao Then
            mvarCn.BeginTrans()
            bTrans = True
        End If

        CR77Lib.fConsultaEm(mvarCn, sSql, aValores.ToArray())

        If bTrans Then
            mvarCn.CommitTrans()
            bTrans = False
        End If

        Salva = True
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        If bTrans Then sDesfazTransacao()
        Salva = False

    End Function

    ''' <summary>NroEstacao as a number (callers give a number or its text; nothing gives 0).</summary>
    Private Function fEstacao() As Short
        fEstacao = CShort(Val(NroEstacao & ""))
    End Function

    ''' <summary>A value as a number: Nothing, NULL or text that is no number give 0.</summary>
    Private Shared Function fNumero(ByVal pValor As Object) As Double
        If pValor Is Nothing OrElse IsDBNull(pValor) Then Return 0
        If Not IsNumeric(pValor) Then Return 0
        Return CDbl(pValor)
    End Function

    ''' <summary>False, after a message, when BDConexao was not set.</summary>
    Private Function fConexaoOk(ByVal pMetodo As String) As Boolean
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("o76GrafMovimento:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: " & pMetodo)
            Return False
        End If
        Return True
    End Function

    ''' <summary>Rolls back the transaction opened by a failed call; a failure here is ignored.</summary>
    Private Sub sDesfazTransacao()
        On Error Resume Next
        mvarCn.RollbackTrans()
    End Sub

End Class
