Option Strict Off
Option Explicit On
''' <summary>
''' One row of RGL_GRAF_MOV_TRAB, the people present in each branch in the competência that
''' f76GrafMovimento is processing (one row per company, station, person and branch). Older
''' databases lack the NroEstacao column; the object then leaves it out, as the screen does
''' (CR_f77ExisteColunaTabela). Set BDConexao and BDClasse before any call. The methods return True
''' on success; an error is shown through CR_TrataErros and gives False. Values go to the database
''' as command parameters.
''' </summary>
Friend Class o76GrafMovTrab

    'conexão e classe do banco de dados
    Private mvarCn As ADODB.Connection
    Private mvarBDClasse As Short = -1
    ' 0 = not checked yet for this connection, 1 = the table has NroEstacao, 2 = it has not.
    Private mvarTemEstacao As Short

    'mapeamento dos campos da tabela RGL_GRAF_MOV_TRAB
    Public CodEmpresa As String = ""
    ''' <summary>Station number; callers give a number or its text.</summary>
    Public NroEstacao As Object = 0
    Public CodPessoa As Integer
    Public NroFilial As Short
    Public NomeColab As String = ""
    Public CodLotacao As String = ""

    '| Propriedade: BDConexao
    '| Objetivo...: Conexao com o banco de dados (passada ByRef a SetaConexao)
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTemEstacao = 0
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
    '| Objetivo.....: Remove as linhas da competencia anterior
    '| Parametros...: Transacao - True: dentro de BeginTrans/CommitTrans
    '|                Modo - 0: linhas da empresa e estacao (o que f76GrafMovimento usa)
    '|                      -1: linhas da estacao, de todas as empresas
    '|                Sem a coluna NroEstacao, as linhas da empresa.
    '| Retorno......: True se executou sem erro

    Public Function Exclui(ByVal Transacao As Boolean, Optional ByVal Modo As Integer = 0) As Boolean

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

        If Not fTemEstacao() Then
            CR77Lib.fConsultaEm(mvarCn, "DELETE FROM RGL_GRAF_MOV_TRAB WHERE CodEmpresa = ?", CodEmpresa & "")
        ElseIf Modo = -1 Then
            CR77Lib.fConsultaEm(mvarCn, "DELETE FROM RGL_GRAF_MOV_TRAB WHERE NroEstacao = ?", fEstacao())
        Else
            CR77Lib.fConsultaEm(mvarCn, "DELETE FROM RGL_GRAF_MOV_TRAB WHERE CodEmpresa = ? AND NroEstacao = ?", CodEmpresa & "", fEstacao())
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
    '| Parametros...: Modo - 1: inclusao (INSERT; o chamador verifica antes que a pessoa ainda
    '|                     nao tem linha na filial)
    '|                     outro valor: alteracao de NomeColab e CodLotacao da linha com a chave
    '|                     atual (empresa, estacao, pessoa, filial)
    '|                Transacao - True: dentro de BeginTrans/CommitTrans
    '| Retorno......: True se executou sem erro

    Public Function Salva(ByVal Modo As Short, ByVal Transacao As Boolean) As Boolean

        Dim sSql As String
        Dim bTrans As Boolean
        Dim bEstacao As Boolean
        Dim aValores As New List(Of Object)

        If Not fConexaoOk("Salva") Then
            Salva = False
            Exit Function
        End If

        On Error GoTo Trata_Erro

        bEstacao = fTemEstacao()

        If Modo = 1 Then
            If bEstacao Then
                sSql = "INSERT INTO RGL_GRAF_MOV_TRAB (CodEmpresa, NroEstacao, CodPessoa, NroFilial, NomeColab, CodLotacao)"
                sSql = sSql & " VALUES (?, ?, ?, ?, ?, ?)"
            Else
                sSql = "INSERT INTO RGL_GRAF_MOV_TRAB (CodEmpresa, CodPessoa, NroFilial, NomeColab, CodLotacao)"
                sSql = sSql & " VALUES (?, ?, ?, ?, ?)"
            End If
            aValores.Add(CodEmpresa & "")
            If bEstacao Then aValores.Add(fEstacao())
            aValores.Add(CodPessoa)
            aValores.Add(NroFilial)
            aValores.Add(NomeColab & "")
            aValores.Add(CodLotacao & "")
        Else
            sSql = "UPDATE RGL_GRAF_MOV_TRAB SET NomeColab = ?, CodLotacao = ? WHERE CodEmpresa = ?"
            aValores.Add(NomeColab & "")
            aValores.Add(CodLotacao & "")
            aValores.Add(CodEmpresa & "")
            If bEstacao Then
                sSql = sSql & " AND NroEstacao = ?"
                aValores.Add(fEstacao())
            End If
            sSql = sSql & " AND CodPessoa = ? AND NroFilial = ?"
            aValores.Add(CodPessoa)
            aValores.Add(NroFilial)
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

    ''' <summary>
    ''' True when RGL_GRAF_MOV_TRAB has the NroEstacao column; looked up once per connection from
    ''' the column list of an empty SELECT. An error here reaches the caller's handler.
    ''' </summary>
    Private Function fTemEstacao() As Boolean
        Dim rs As ADODB.Recordset
        Dim i As Integer
        Dim iAchou As Short
        If mvarTemEstacao = 0 Then
            iAchou = 2
            rs = mvarCn.Execute("SELECT * FROM RGL_GRAF_MOV_TRAB WHERE 1 = 0")
            For i = 0 To rs.Fields.Count - 1
                If UCase(rs.Fields(i).Name) = "NROESTACAO" Then
                    iAchou = 1
                    Exit For
                End If
            Next
            ' Kept only after a successful look-up, so a failed one is tried again next time.
            mvarTemEstacao = iAchou
        End If
        fTemEstacao = (mvarTemEstacao = 1)
    End Function

    ''' <summary>NroEstacao as a number (callers give a number or its text; nothing gives 0).</summary>
    Private Function fEstacao() As Short
        fEstacao = CShort(Val(NroEstacao & ""))
    End Function

    ''' <summary>False, after a message, when BDConexao was not set.</summary>
    Private Function fConexaoOk(ByVal pMetodo As String) As Boolean
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("o76GrafMovTrab:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: " & pMetodo)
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
