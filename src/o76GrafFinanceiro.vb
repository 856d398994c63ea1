Option Strict Off
Option Explicit On
''' <summary>
''' Rows of GRAF_FINANCEIRO, the work table of the payroll-based charts (f77GrafAbsenteismo, report
''' code "GRFABS"): per station, company, break group, person and competência, a subgroup code
''' (CodQuebra) with a money total (ValorFinanc) and a second total (ValorInteiro). SalvaDireto
''' keeps the rows in memory and writes them in batches; SalvaDireto(9) writes what is left, so the
''' caller must end every run with it. Set BDConexao and BDClasse before any call. The methods
''' return True on success; an error is shown through CR_TrataErros and gives False. Values go to
''' the database as command parameters.
''' </summary>
Friend Class o76GrafFinanceiro

    'conexão e classe do banco de dados
    Private mvarCn As ADODB.Connection
    Private mvarBDClasse As Short = -1
    ' Rows given to SalvaDireto and not written yet, in the column order of cColunas.
    Private mvarPendentes As New List(Of Object())

    ' Rows per write. With 16 columns a batch of 100 uses 1600 parameters, below SQL Server's limit
    ' of 2100 per statement.
    Private Const cLote As Integer = 100
    Private Const cNroColunas As Integer = 16
    Private Const cColunas As String = "NroEstacao, CodEmpresa, CodRelatorio, TipoRelatorio, TipoQuebraRelatorio," &
        " TipoQuebraLotacao, NroFilial, CodLotacao, CodGPS, CodArea, CodPessoa, Competencia, CodQuebra," &
        " DenomQuebra, ValorFinanc, ValorInteiro"

    'mapeamento dos campos da tabela GRAF_FINANCEIRO
    ''' <summary>Station number; callers give a number or its text.</summary>
    Public NroEstacao As Object = 0
    Public CodEmpresa As String = ""
    Public CodRelatorio As String = ""
    ''' <summary>Break criterion: 1 lotação, 2 GPS.</summary>
    Public TipoRelatorio As Short
    ''' <summary>Break level: 1 company, 2 branch, 3 lotação/GPS.</summary>
    Public TipoQuebraRelatorio As Short
    ''' <summary>Lotação break: 0 not applicable, 1 whole code, 2 sub-division.</summary>
    Public TipoQuebraLotacao As Short
    Public NroFilial As Short
    Public CodLotacao As String = ""
    Public CodGPS As Integer
    Public CodArea As String = ""
    ''' <summary>The person, or 0 on the per-group rows.</summary>
    Public CodPessoa As Integer
    ''' <summary>Competência as yyyymm.</summary>
    Public Competencia As Integer
    ''' <summary>Rubric subgroup code.</summary>
    Public CodQuebra As Object = 0
    Public DenomQuebra As String = ""
    ''' <summary>Money total; a number or its formatted text ("1.234,56").</summary>
    Public ValorFinanc As Object = 0
    ''' <summary>Second total (planned hours, 100 on the target rows); a number or its formatted text.</summary>
    Public ValorInteiro As Object = 0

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
    '| Objetivo...: Classe do banco (0 Access, 1 Oracle, 2 SQL Server/MariaDB, 3 DB2). Com 2 cada
    '|              lote e gravado num so INSERT de varias linhas; com as outras, linha a linha.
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
    '| Objetivo.....: Remove as linhas de uma geracao anterior. Linhas ainda nao gravadas de uma
    '|                geracao interrompida (sem SalvaDireto(9)) sao descartadas antes.
    '| Parametros...: Transacao - True: dentro de BeginTrans/CommitTrans
    '|                Modo - 0: linhas da estacao, empresa e relatorio (o que f77GrafAbsenteismo
    '|                          usa)
    '|                      -1: linhas da estacao e relatorio, de todas as empresas
    '| Retorno......: True se executou sem erro

    Public Function Exclui(ByVal Transacao As Boolean, Optional ByVal Modo As Integer = 0) As Boolean

        Dim sSql As String
        Dim bTrans As Boolean

        mvarPendentes.Clear()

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
            sSql = "DELETE FROM GRAF_FINANCEIRO WHERE NroEstacao = ? AND CodRelatorio = ?"
            CR77Lib.fConsultaEm(mvarCn, sSql, fEstacao(), CodRelatorio & "")
        Else
            sSql = "DELETE FROM GRAF_FINANCEIRO WHERE NroEstacao = ? AND CodEmpresa = ? AND CodRelatorio = ?"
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

    '============================= Metodo SalvaDireto ======================================
    '
    '| Metodo: SalvaDireto
    '| Objetivo.....: Inclui a linha com os valores atuais, sem leitura previa da chave
    '| Parametros...: Modo - 9: fim da geracao: grava as linhas ainda pendentes
    '|                     outro valor (1): guarda a linha atual; a cada cLote linhas o lote e
    '|                     gravado
    '|                Transacao - True: cada gravacao de lote dentro de BeginTrans/CommitTrans
    '| Retorno......: True se executou sem erro. Em erro a mensagem e exibida uma vez e as linhas
    '|                pendentes sao descartadas (as de lotes ja gravados ficam).

    Public Function SalvaDireto(ByVal Modo As Short, ByVal Transacao As Boolean) As Boolean

        Dim bTrans As Boolean

        If Not fConexaoOk("SalvaDireto") Then
            SalvaDireto = False
            Exit Function
        End If

        On Error GoTo Trata_Erro

        If Modo <> 9 Then
            mvarPendentes.Add(fLinhaAtual())
            If mvarPendentes.Count < cLote Then
                SalvaDireto = True
                Exit Function
            End If
        End If

        If mvarPendentes.Count > 0 Then
            If Transacao Then
                mvarCn.BeginTrans()
                bTrans = True
            End If

            sGravaPendentes()

            If bTrans Then
                mvarCn.CommitTrans()
                bTrans = False
            End If
        End If

        SalvaDireto = True
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: SalvaDireto")
        If bTrans Then sDesfazTransacao()
        mvarPendentes.Clear()
        SalvaDireto = False

    End Function

    ''' <summary>
    ''' Writes the pending rows, cLote at a time, removing each batch once written. An error reaches
    ''' the caller's handler with the unwritten rows still pending.
    ''' </summary>
    Private Sub sGravaPendentes()
        Dim iQtd As Integer
        Dim i As Integer
        Dim sSql As String
        Dim aValores As New List(Of Object)
        Dim sLinha As String

        sLinha = "(?"
        For i = 2 To cNroColunas
            sLinha = sLinha & ", ?"
        Next
        sLinha = sLinha & ")"

        Do While mvarPendentes.Count > 0
            ' SQL Server and MariaDB take several rows in one INSERT; the other classes get one
            ' row per statement.
            If mvarBDClasse = 2 Then
                iQtd = Math.Min(cLote, mvarPendentes.Count)
            Else
                iQtd = 1
            End If
            aValores.Clear()
            sSql = "INSERT INTO GRAF_FINANCEIRO (" & cColunas & ") VALUES "
            For i = 0 To iQtd - 1
                If i > 0 Then sSql = sSql & ", "
                sSql = sSql & sLinha
                aValores.AddRange(mvarPendentes(i))
            Next
            CR77Lib.fConsultaEm(mvarCn, sSql, aValores.ToArray())
            mvarPendentes.RemoveRange(0, iQtd)
        Loop
    End Sub

    ''' <summary>The current values, in the column order of cColunas, converted to the column types.</summary>
    Private Function fLinhaAtual() As Object()
        fLinhaAtual = New Object() {fEstacao(), CodEmpresa & "", CodRelatorio & "", TipoRelatorio, TipoQuebraRelatorio,
                                    TipoQuebraLotacao, NroFilial, CodLotacao & "", CodGPS, CodArea & "", CodPessoa,
                                    Competencia, CShort(fNumero(CodQuebra)), DenomQuebra & "", fNumero(ValorFinanc),
                                    fNumero(ValorInteiro)}
    End Function

    ''' <summary>NroEstacao as a number (callers give a number or its text; nothing gives 0).</summary>
    Private Function fEstacao() As Short
        fEstacao = CShort(Val(NroEstacao & ""))
    End Function

    ''' <summary>
    ''' A value as a number: Nothing, NULL or text that is no number give 0. Text is read in the
    ''' current culture, the one Format6 wrote it in ("1.234,56" under pt-BR).
    ''' </summary>
    Private Shared Function fNumero(ByVal pValor As Object) As Double
        If pValor Is Nothing OrElse IsDBNull(pValor) Then Return 0
        If Not IsNumeric(pValor) Then Return 0
        Return CDbl(pValor)
    End Function

    ''' <summary>False, after a message, when BDConexao was not set.</summary>
    Private Function fConexaoOk(ByVal pMetodo As String) As Boolean
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("o76GrafFinanceiro:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: " & pMetodo)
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
