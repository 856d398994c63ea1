Option Strict Off
Option Explicit On
''' <summary>
''' Reads TIPO_DEPENDENTE, the dependant types (the codes in DEPENDENTE.depTipoDepend), for the
''' dependants profile's type list. Set BD first (setting it also sets TotalSet to True). MontaSet
''' loads the first row into the properties and LeProximo the next ones; Retorno gives the outcome
''' of the last call: 0 a row is current, 1 no more rows (or none found), 2 an error. The connection
''' given through BD is never closed here.
''' </summary>
Friend Class oTipoDepend

    'local variable(s) to hold property value(s)
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    'mapeamento dos campos da tabela TIPO_DEPENDENTE
    Private mtdpTipoDepend As String = ""
    Private mtdpDescTpDepend As String = ""

    '% TipoDepend: código do tipo de dependente (chave da leitura com TotalSet = False)
    Public Property TipoDepend() As String
        Get
            TipoDepend = mtdpTipoDepend
        End Get
        Set(ByVal Value As String)
            mtdpTipoDepend = Value
        End Set
    End Property

    '% DescTpDepend: descrição do tipo de dependente
    Public Property DescTpDepend() As String
        Get
            DescTpDepend = mtdpDescTpDepend
        End Get
        Set(ByVal Value As String)
            mtdpDescTpDepend = Value
        End Set
    End Property

    '| Propriedade: BD
    '| Objetivo...: Conexao com o banco de dados (passada ByRef a SetaConexao). Atribuir BD tambem
    '|              faz TotalSet = True.
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    '| Propriedade: Retorno (ReadOnly)
    '|     0: ha registro corrente; 1: nao ha (mais) registros; 2: erro
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    '| Propriedade: TotalSet (WriteOnly)
    '| Objetivo...: True le todos os tipos (ordem de codigo); False le so o de TipoDepend
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    '================================== Metodo MontaSet ====================================
    '
    '| Metodo: MontaSet
    '| Objetivo.....: SELECT na tabela TIPO_DEPENDENTE e leitura da primeira linha
    '| Parametro....: pModo - 0 (unico modo): conjunto conforme TotalSet
    '| Retorno......: Nenhum, porem altera Retorno

    Public Sub MontaSet(Optional ByVal pModo As Short = 0)

        Dim sSql As String

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oTipoDepend:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        mvarDset = Nothing

        sSql = "SELECT tdpTipoDepend, tdpDescTpDepend FROM TIPO_DEPENDENTE"
        If mvarTotalSet Then
            sSql = sSql & " ORDER BY tdpTipoDepend"
            mvarDset = CR77Lib.fConsultaEm(mvarCn, sSql)
        Else
            sSql = sSql & " WHERE tdpTipoDepend = ?"
            mvarDset = CR77Lib.fConsultaEm(mvarCn, sSql, mtdpTipoDepend & "")
        End If

        ' An empty result leaves the properties as they were.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub

    '================================ Metodo LeProximo =====================================
    '
    '| Metodo: LeProximo
    '| Objetivo.....: Avanca para a proxima linha do conjunto lido por MontaSet
    '| Retorno......: Nenhum, porem altera Retorno (1 no fim do conjunto)

    Public Sub LeProximo()

        On Error GoTo Trata_Erro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: LeProximo")
        mvarRetorno = 2

    End Sub

    ''' <summary>Copies the current row into the properties; NULL becomes "". Retorno 0 on success.</summary>
    Private Sub sMoveDados()

        On Error GoTo Trata_Erro

        If mvarDset Is Nothing OrElse mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        mtdpTipoDepend = fTexto(mvarDset.Fields("tdpTipoDepend").Value)
        mtdpDescTpDepend = fTexto(mvarDset.Fields("tdpDescTpDepend").Value)

        mvarRetorno = 0
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub

    Private Shared Function fTexto(ByVal pValor As Object) As String
        If IsDBNull(pValor) OrElse pValor Is Nothing Then Return ""
        Return CStr(pValor)
    End Function

End Class
