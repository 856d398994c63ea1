Option Strict Off
Option Explicit On
''' <summary>
''' Reads TIPO_PESSOA, the person types, for the screens' type lists. Set BD first (setting it also
''' sets SetTotal to True). MontaSet loads the first row into the properties and LeProximo the next
''' ones; Retorno gives the outcome of the last call: 0 a row is current, 1 no more rows (or none
''' found), 2 an error. The connection given through BD is never closed here.
''' </summary>
Friend Class o77TipoPessoa

    'local variable(s) to hold property value(s)
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    'mapeamento dos campos da tabela TIPO_PESSOA
    Private mtppCodTipoPessoa As String = ""
    Private mtppDenominacao As String = ""
    Private mtppTipoFisJur As Short
    Private mtppPesFisCadastro As Short

    '% CodTipoPessoa: código do tipo de pessoa (chave da leitura com SetTotal = False)
    Public Property CodTipoPessoa() As String
        Get
            CodTipoPessoa = mtppCodTipoPessoa
        End Get
        Set(ByVal Value As String)
            mtppCodTipoPessoa = Value
        End Set
    End Property

    '% Denominacao: denominação do tipo de pessoa
    Public Property Denominacao() As String
        Get
            Denominacao = mtppDenominacao
        End Get
        Set(ByVal Value As String)
            mtppDenominacao = Value
        End Set
    End Property

    '% TipoFisJur: 1 para pessoa física
    Public Property TipoFisJur() As Short
        Get
            TipoFisJur = mtppTipoFisJur
        End Get
        Set(ByVal Value As Short)
            mtppTipoFisJur = Value
        End Set
    End Property

    '% PesFisCadastro: 1 para os tipos de pessoa física do cadastro de funcionários
    Public Property PesFisCadastro() As Short
        Get
            PesFisCadastro = mtppPesFisCadastro
        End Get
        Set(ByVal Value As Short)
            mtppPesFisCadastro = Value
        End Set
    End Property

    '| Propriedade: BD
    '| Objetivo...: Conexao com o banco de dados (passada ByRef a SetaConexao). Atribuir BD tambem
    '|              faz SetTotal = True.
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

    '| Propriedade: SetTotal (WriteOnly)
    '| Objetivo...: True le todos os tipos (ordem de codigo); False le so o de CodTipoPessoa
    Public WriteOnly Property SetTotal() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    '================================== Metodo MontaSet ====================================
    '
    '| Metodo: MontaSet
    '| Objetivo.....: SELECT na tabela TIPO_PESSOA e leitura da primeira linha
    '| Parametro....: pModo - 0 (unico modo): conjunto conforme SetTotal
    '| Retorno......: Nenhum, porem altera Retorno

    Public Sub MontaSet(Optional ByVal pModo As Short = 0)

        Dim sSql As String

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("o77TipoPessoa:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        mvarDset = Nothing

        sSql = "SELECT tppCodTipoPessoa, tppDenominacao, tppTipoFisJur, tppPesFisCadastro FROM TIPO_PESSOA"
        If mvarTotalSet Then
            sSql = sSql & " ORDER BY tppCodTipoPessoa"
            mvarDset = CR77Lib.fConsultaEm(mvarCn, sSql)
        Else
            sSql = sSql & " WHERE tppCodTipoPessoa = ?"
            mvarDset = CR77Lib.fConsultaEm(mvarCn, sSql, mtppCodTipoPessoa & "")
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

    ''' <summary>
    ''' Copies the current row into the properties; NULL becomes "" or 0. Retorno 0 on success.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Trata_Erro

        If mvarDset Is Nothing OrElse mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        mtppCodTipoPessoa = fTexto(mvarDset.Fields("tppCodTipoPessoa").Value)
        mtppDenominacao = fTexto(mvarDset.Fields("tppDenominacao").Value)
        mtppTipoFisJur = fInteiro(mvarDset.Fields("tppTipoFisJur").Value)
        mtppPesFisCadastro = fInteiro(mvarDset.Fields("tppPesFisCadastro").Value)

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

    Private Shared Function fInteiro(ByVal pValor As Object) As Short
        If IsDBNull(pValor) OrElse pValor Is Nothing Then Return 0
        Return CShort(pValor)
    End Function

End Class
