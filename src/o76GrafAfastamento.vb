Option Strict Off
Option Explicit On
''' <summary>
''' One row of RGL_GRAF_AFASTAMENTO, the work table of the leave, termination and recruitment-source
''' charts (f76GrafAfastamento "GRFAFAST", f77GrafRescisao "GRFARESC", f77GrafTipoRecrutamento
''' "GFFNTREC"). Rows belong to a station (NroEstacao), a company and a report code. Set BDConexao
''' and BDClasse before any call. The methods return True on success; an error is shown through
''' CR_TrataErros and gives False. Values go to the database as command parameters.
''' </summary>
Friend Class o76GrafAfastamento

    'conexão e classe do banco de dados
    Private mvarCn As ADODB.Connection
    Private mvarBDClasse As Short = -1
    'valor gravado na linha lida por BuscaChave
    Private mvarValorOrig As Double

    'mapeamento dos campos da tabela RGL_GRAF_AFASTAMENTO
    ''' <summary>Station number; callers give a number or its text.</summary>
    Public NroEstacao As Object = 0
    Public CodEmpresa As String = ""
    Public CodRelatorio As String = ""
    ''' <summary>Break criterion: 1 lotação, 2 GPS, 3 physical area (0 in the recruitment chart).</summary>
    Public TipoRelatorio As Short
    ''' <summary>Break level: 1 company, 2 branch, 3 lotação/GPS/area.</summary>
    Public TipoQuebraRelatorio As Short
    ''' <summary>Lotação break: 0 not applicable, 1 whole code, 2 sub-division.</summary>
    Public TipoQuebraLotacao As Short
    Public NroFilial As Short
    Public CodLotacao As String = ""
    Public CodGPS As Integer
    Public CodArea As String = ""
    Public CodPessoa As Integer
    Public TipoAfastamento As String = ""
    Public DenominacaoAfastamento As String = ""
    ''' <summary>Competência as yyyymm.</summary>
    Public Competencia As Integer
    Public Valor As Double
    ''' <summary>1 = Valor counts people, 2 = Valor sums days.</summary>
    Public SomaValor As Short

    ' Key of a row, as read by BuscaChave and written by Salva in update mode. The report code and
    ' the break fields set per run (TipoRelatorio...) are constant within a run.
    Private Const cChave As String = "NroEstacao = ? AND CodEmpresa = ? AND CodRelatorio = ?" &
        " AND NroFilial = ? AND CodLotacao = ? AND CodGPS = ? AND CodArea = ? AND CodPessoa = ?" &
        " AND TipoAfastamento = ? AND Competencia = ?"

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

    ''' <summary>
    ''' The Valor stored in the row that the last BuscaChave found (0 when none was found). The
    ''' leave chart adds the new days to it.
    ''' </summary>
    Public ReadOnly Property ValorOrig() As Double
        Get
            ValorOrig = mvarValorOrig
        End Get
    End Property

    '================================== Metodo Exclui ======================================
    '
    '| Metodo: Exclui
    '| Objetivo.....: Remove as linhas de uma geracao anterior
    '| Parametros...: Transacao - True: dentro de BeginTrans/CommitTrans
    '|                Modo - 0: linhas da estacao, empresa e relatorio
    '|                      -1: linhas da estacao e relatorio, de todas as empresas. Os tres
    '|                          chamadores usam -1: f77GrafRescisao e f77GrafTipoRecrutamento
    '|                          chamam Exclui antes de informar CodEmpresa, e o grafico de fontes
    '|                          de recrutamento grava linhas de varias empresas.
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
            sSql = "DELETE FROM RGL_GRAF_AFASTAMENTO WHERE NroEstacao = ? AND CodRelatorio = ?"
            CR77Lib.fConsultaEm(mvarCn, sSql, fEstacao(), CodRelatorio & "")
        Else
            sSql = "DELETE FROM RGL_GRAF_AFASTAMENTO WHERE NroEstacao = ? AND CodEmpresa = ? AND CodRelatorio = ?"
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

    '========================= Metodo BuscaChave ===========================================
    '
    '| Metodo: BuscaChave
    '| Objetivo.....: Le a linha com a chave atual (estacao, empresa, relatorio, filial, lotacao,
    '|                GPS, area, pessoa, tipo de afastamento e competencia) para os campos.
    '|                Valor gravado fica tambem em ValorOrig.
    '| Parametro....: Lock - True: le com bloqueio (FOR UPDATE), para uso dentro de transacao
    '| Retorno......: True se a chave existir; caso contrario (ou erro) False

    Public Function BuscaChave(ByVal Lock As Boolean) As Boolean

        Dim sSql As String
        Dim rs As ADODB.Recordset = Nothing

        mvarValorOrig = 0

        If Not fConexaoOk("BuscaChave") Then
            BuscaChave = False
            Exit Function
        End If

        On Error GoTo Trata_Erro

        sSql = "SELECT DenominacaoAfastamento, Valor, SomaValor, TipoRelatorio, TipoQuebraRelatorio, TipoQuebraLotacao"
        sSql = sSql & " FROM RGL_GRAF_AFASTAMENTO WHERE " & cChave
        If Lock Then
            sSql = sSql & " FOR UPDATE"
        End If

        rs = CR77Lib.fConsultaEm(mvarCn, sSql, fValoresChave())

        If rs.EOF Then
            BuscaChave = False
        Else
            ' Null columns leave the current value (text) or become 0 (numbers).
            If Not IsDBNull(rs.Fields("DenominacaoAfastamento").Value) Then
                DenominacaoAfastamento = CStr(rs.Fields("DenominacaoAfastamento").Value)
            End If
            mvarValorOrig = fNumero(rs.Fields("Valor").Value)
            Valor = mvarValorOrig
            SomaValor = CShort(fNumero(rs.Fields("SomaValor").Value))
            TipoRelatorio = CShort(fNumero(rs.Fields("TipoRelatorio").Value))
            TipoQuebraRelatorio = CShort(fNumero(rs.Fields("TipoQuebraRelatorio").Value))
            TipoQuebraLotacao = CShort(fNumero(rs.Fields("TipoQuebraLotacao").Value))
            BuscaChave = True
        End If

Fim:
        rs = Nothing
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        BuscaChave = False
        Resume Fim

    End Function

    '================================ Metodo Salva =========================================
    '
    '| Metodo: Salva
    '| Objetivo.....: Grava os valores atuais
    '| Parametros...: Modo - 1: inclusao (INSERT de uma linha nova)
    '|                     outro valor: alteracao da linha com a chave atual (a lida por
    '|                     BuscaChave). Salva nao soma: quem acumula (dias de afastamento) soma
    '|                     ValorOrig a Valor antes de chamar Salva(2).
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
            sSql = "INSERT INTO RGL_GRAF_AFASTAMENTO (NroEstacao, CodEmpresa, CodRelatorio, TipoRelatorio,"
            sSql = sSql & " TipoQuebraRelatorio, TipoQuebraLotacao, NroFilial, CodLotacao, CodGPS, CodArea,"
            sSql = sSql & " CodPessoa, TipoAfastamento, DenominacaoAfastamento, Competencia, Valor, SomaValor)"
            sSql = sSql & " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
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
            aValores.Add(TipoAfastamento & "")
            aValores.Add(DenominacaoAfastamento & "")
            aValores.Add(Competencia)
            aValores.Add(Valor)
            aValores.Add(SomaValor)
        Else
            sSql = "UPDATE RGL_GRAF_AFASTAMENTO SET TipoRelatorio = ?, TipoQuebraRelatorio = ?,"
            sSql = sSql & " TipoQuebraLotacao = ?, DenominacaoAfastamento = ?, Valor = ?, SomaValor = ?"
            sSql = sSql & " WHERE " & cChave
            aValores.Add(TipoRelatorio)
            aValores.Add(TipoQuebraRelatorio)
            aValores.Add(TipoQuebraLotacao)
            aValores.Add(DenominacaoAfastamento & "")
            aValores.Add(Valor)
            aValores.Add(SomaValor)
            aValores.AddRange(fValoresChave())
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

        ' The row now holds Valor.
        mvarValorOrig = Valor
        Salva = True
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        If bTrans Then sDesfazTransacao()
        Salva = False

    End Function

    ''' <summary>The values of the key, in the order of cChave.</summary>
    Private Function fValoresChave() As Object()
        fValoresChave = New Object() {fEstacao(), CodEmpresa & "", CodRelatorio & "", NroFilial, CodLotacao & "",
                                      CodGPS, CodArea & "", CodPessoa, TipoAfastamento & "", Competencia}
    End Function

    ''' <summary>NroEstacao as a number (callers give a number or its text; nothing gives 0).</summary>
    Private Function fEstacao() As Short
        fEstacao = CShort(Val(NroEstacao & ""))
    End Function

    ''' <summary>A database value as a number: NULL or text that is no number give 0.</summary>
    Private Shared Function fNumero(ByVal pValor As Object) As Double
        If pValor Is Nothing OrElse IsDBNull(pValor) Then Return 0
        If Not IsNumeric(pValor) Then Return 0
        Return CDbl(pValor)
    End Function

    ''' <summary>False, after a message, when BDConexao was not set.</summary>
    Private Function fConexaoOk(ByVal pMetodo As String) As Boolean
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("o76GrafAfastamento:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: " & pMetodo)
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
