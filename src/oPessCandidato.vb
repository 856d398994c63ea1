Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports VBLibrary.VB6Methods
Imports CR77Lib.oLib
Imports CR77Lib.oErr

''' <summary>
''' Holds one PESSOA_CANDIDATO row in its fields and reads, counts, saves and deletes it. Set BD and
''' TipoBanco before calling any query method. The connection given through BD is never closed here,
''' so its owner must close it.
''' </summary>
Friend Class oPessCandidato

    Implements IDisposable
    'local variable(s) to hold property value(s)
    Private mvarChaveExiste As Boolean = False
    Private mvarBuscaChave As Boolean = False
    Private mvarCn As ADODB.Connection = Nothing

    Private mvarDset As ADODB.Recordset = Nothing
    'local variable(s) to hold property value(s)
    Private mvarRetorno As Short
    'local variable(s) to hold property value(s)
    Private mvarTotalSet As Boolean
    'local variable(s) to hold property value(s)
    Private mvarOrdemSet As Short
    'local variable(s) to hold property value(s)
    Private mvarTipoBanco As Short = -1
    'mapeamento dos campos da tabela PESSOA_CANDIDATO
    Private mpcaCodPessoa As Integer
    Private mpcaCodCargoPretend As String = ""
    Private mpcaCodCargoAltern As String = ""
    Private mpcaRemMinPretend As Double
    Private mpcaRemMaxPretend As Double
    Private mpcaEmpregado As Short
    Private mpcaDispViagem As Short
    Private mpcaTransfCidade As Short
    Private mpcaTransfEstado As Short
    Private mpcaTransfPais As Short
    Private mpcaDtRegistro As String
    Private mpcaRecomendPor As String = ""
    Private mpcaNroVaga As String = ""
    Private mpcaObservacao As String = ""
    Private mpcaReserva As String = ""
    Private mpcaManterNoCadastro As Short
    Private mpcaVeiculoProprio As Short
    Private mvarCdCustom As String = ""
    Private mpcaFonteRecrutamento As String = ""
    Private mpcaNotaConcurso As Double

    Public WriteOnly Property CdCustom() As String
        Set(ByVal Value As String)
            mvarCdCustom = CStr(Value)
        End Set
    End Property
    '% FonteRecrutamento: retorna o conteúdo do campo Fonte de Recrutamento
    Public Property FonteRecrutamento() As String
        Get
            FonteRecrutamento = CStr(mpcaFonteRecrutamento)
        End Get
        Set(ByVal Value As String)
            mpcaFonteRecrutamento = CStr(Value)
        End Set
    End Property
    '% CodPessoa: retorna o conteúdo do campo Código
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = CInt(mpcaCodPessoa)
        End Get
        Set(ByVal Value As Integer)
            mpcaCodPessoa = CInt(Value)
        End Set
    End Property
    '% CodCargoPretend: retorna o conteúdo do campo Cargo Pretendido
    Public Property CodCargoPretend() As String
        Get
            CodCargoPretend = CStr(mpcaCodCargoPretend)
        End Get
        Set(ByVal Value As String)
            mpcaCodCargoPretend = CStr(Value)
        End Set
    End Property
    '% CodCargoAltern: retorna o conteúdo do campo Cargo Alternativo
    Public Property CodCargoAltern() As String
        Get
            CodCargoAltern = CStr(mpcaCodCargoAltern)
        End Get
        Set(ByVal Value As String)
            mpcaCodCargoAltern = CStr(Value)
        End Set
    End Property
    '% RemMinPretend: retorna o conteúdo do campo Remuneração Mínima Pretendida
    Public Property RemMinPretend() As Double
        Get
            RemMinPretend = CDbl(mpcaRemMinPretend)
        End Get
        Set(ByVal Value As Double)
            mpcaRemMinPretend = CDbl(Value)
        End Set
    End Property
    '% RemMaxPretend: retorna o conteúdo do campo Remuneração Máxima Pretendida
    Public Property RemMaxPretend() As Double
        Get
            RemMaxPretend = CDbl(mpcaRemMaxPretend)
        End Get
        Set(ByVal Value As Double)
            mpcaRemMaxPretend = CDbl(Value)
        End Set
    End Property
    '% NotaConcurso: retorna o conteúdo do campo Nota no Concurso
    Public Property NotaConcurso() As Double
        Get
            NotaConcurso = CDbl(mpcaNotaConcurso)
        End Get
        Set(ByVal Value As Double)
            mpcaNotaConcurso = CDbl(Value)
        End Set
    End Property
    '% Empregado: retorna 1 se o candidato for empregado; caso contrário retorna 0
    Public Property Empregado() As Short
        Get
            Empregado = CShort(mpcaEmpregado)
        End Get
        Set(ByVal Value As Short)
            mpcaEmpregado = CShort(Value)
        End Set
    End Property
    '% DispViagem: retorna 1 se o candidato estiver disponível para viagens; caso contrário retorna 0
    Public Property DispViagem() As Short
        Get
            DispViagem = CShort(mpcaDispViagem)
        End Get
        Set(ByVal Value As Short)
            mpcaDispViagem = CShort(Value)
        End Set
    End Property
    '% VeiculoProprio: retorna 1 se o candidato possui veículo próprio; caso contrário retorna 0
    Public Property VeiculoProprio() As Short
        Get
            VeiculoProprio = CShort(mpcaVeiculoProprio)
        End Get
        Set(ByVal Value As Short)
            mpcaVeiculoProprio = CShort(Value)
        End Set
    End Property
    '% TransfCidade: retorna 1 se o candidato concorda com transferências para outras cidades; caso contrário retorna 0
    Public Property TransfCidade() As Short
        Get
            TransfCidade = CShort(mpcaTransfCidade)
        End Get
        Set(ByVal Value As Short)
            mpcaTransfCidade = CShort(Value)
        End Set
    End Property
    '% TransfEstado: retorna 1 se o candidato concorda com transferências para outros estados; caso contrário retorna 0
    Public Property TransfEstado() As Short
        Get
            TransfEstado = CShort(mpcaTransfEstado)
        End Get
        Set(ByVal Value As Short)
            mpcaTransfEstado = CShort(Value)
        End Set
    End Property
    '% TransfPais: retorna 1 se o candidato concorda com transferências para outros países; caso contrário retorna 0
    Public Property TransfPais() As Short
        Get
            TransfPais = CShort(mpcaTransfPais)
        End Get
        Set(ByVal Value As Short)
            mpcaTransfPais = CShort(Value)
        End Set
    End Property
    '% DtRegistro: retorna o conteúdo do campo Dt Registro
    Public Property DtRegistro() As String
        Get
            DtRegistro = CStr(mpcaDtRegistro)
        End Get
        Set(ByVal Value As String)
            mpcaDtRegistro = CStr(Value)
        End Set
    End Property
    '% RecomendPor: retorna o conteúdo do campo Recomend Por
    Public Property RecomendPor() As String
        Get
            RecomendPor = CStr(mpcaRecomendPor)
        End Get
        Set(ByVal Value As String)
            mpcaRecomendPor = CStr(Value)
        End Set
    End Property
    '% NroVaga: retorna o conteúdo do campo Nro Vaga
    Public Property NroVaga() As String
        Get
            NroVaga = CStr(mpcaNroVaga)
        End Get
        Set(ByVal Value As String)
            mpcaNroVaga = CStr(Value)
        End Set
    End Property
    '% Observacao: retorna o conteúdo do campo Observacao
    Public Property Observacao() As String
        Get
            Observacao = CStr(mpcaObservacao)
        End Get
        Set(ByVal Value As String)
            mpcaObservacao = CStr(Value)
        End Set
    End Property
    '% Reserva: retorna o conteúdo do campo Reserva
    Public Property Reserva() As String
        Get
            Reserva = CStr(mpcaReserva)
        End Get
        Set(ByVal Value As String)
            mpcaReserva = CStr(Value)
        End Set
    End Property
    '% ManterNoCadastro
    Public Property ManterNoCadastro() As String
        Get
            ' The value comes back as text, for example "1" for 1.
            ManterNoCadastro = CStr(mpcaManterNoCadastro)
        End Get
        Set(ByVal Value As String)
            ' The property is typed String, but the field is Short. CShort raises an error for
            ' text that is not a number, and a fractional value is rounded to a whole number.
            mpcaManterNoCadastro = CShort(Value)
        End Set
    End Property
    '
    '| Propriedade: BD
    '| Objetivo...: Conexao com o banco de dados
    Public Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning BD also sets TotalSet to True. A single-key read through MontaSet(0)
            ' therefore needs TotalSet = False set after BD, not before.
            mvarTotalSet = True
        End Set
        Get
            BD = mvarCn
        End Get
    End Property
    '
    '| Propriedade: Retorno (ReadOnly)
    '| Objetivo...: Guarda o status da operacao realizada
    '|     0: indica execucao normal
    '|     1: indica que inexiste registro para leitura
    '|     2: indica erro de execucao
    Public ReadOnly Property Retorno() As Short
        Get
            ' The values are 0 for success, 1 for no row, and 2 for an error. Salva can also leave
            ' 15 or 45.
            Retorno = mvarRetorno
        End Get
    End Property

    '| Propriedade: TotalSet (WriteOnly)
    '| Objetivo...: Indica se o programador solicitou leitura do conjunto completo para
    '|              o conjunto de registros (True) ou um registro com condicao de leitura
    '|              especificada (False).
    '|              Default: False
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = CBool(Value)
        End Set
    End Property

    '| Propriedade: TipoBanco (WriteOnly)
    '| Objetivo...: Formatos da data de inclusao, alteracao e condicao de pesquisa nas operacoes de
    '|              leitura e atualizacao dos dados.
    '| Conteudo   : 1 = banco de dados Oracle ou SqlServer
    '|              2 = banco de dados Access
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = CShort(Value)
        End Set
    End Property

    '| Propriedade: OrdemSet (WriteOnly)
    '| Objetivo...: Ordem para leitura dos registros do conjunto
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = CShort(Value)
        End Set
    End Property

    '================================== Metodo MontaSet ====================================
    '
    '| Metodo: MontaSet
    '| Objetivo.....: Efetuar o SELECT na tabela PESSOA_CANDIDATO
    '| Parametro....: pModo - Valores possíveis
    '| - 0:  Pesquisar pelo PK da tabela PESSOA_CANDIDATO
    '| - 1:  Pesquisar as datas de registro menores que uma data
    '| Retorno......: Nenhum, porem altera o conteudo da propriedade interna mvarDset

    Public Sub MontaSet(ByVal pModo As Short)

        Dim pvarSql As String

        pvarSql = ""

        If mvarCn Is Nothing Then
            Call MsgBox6("oPessCandidato:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            Call MsgBox6("oPessCandidato:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        ' Any recordset left open by an earlier call is closed first, so only one set is held at a
        ' time.
        If mvarDset IsNot Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        pvarSql = "SELECT * FROM PESSOA_CANDIDATO"

        ' With TotalSet False only the row for CodPessoa is read. With TotalSet True the whole
        ' table is read in key order, for stepping through with LeProximo.
        If pModo = 0 Then
            If mvarTotalSet = False Then
                pvarSql = pvarSql & " WHERE "
                pvarSql = pvarSql & " pcaCodPessoa = " & CStr(mpcaCodPessoa)
            Else
                pvarSql = pvarSql & " ORDER BY pcaCodPessoa ASC"
            End If
        Else
            pvarSql = pvarSql & " WHERE "
            ' Every pModo other than 0 takes this branch, not only 1. DtRegistro acts as the
            ' cutoff here. A row read later through sMoveDados overwrites it with that row's own
            ' date, so set the cutoff again before each call that filters by date.
            pvarSql = pvarSql & " pcaDtRegistro < " & CR_FormatData(mpcaDtRegistro, mvarTipoBanco)
        End If

        mvarDset = mvarCn.Execute(pvarSql, , 0)

        ' An empty result sets Retorno 1 and leaves the fields as they were. Otherwise the first
        ' row is loaded at once.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If

        Exit Sub

Trata_Erro:

        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

        Exit Sub

    End Sub

    '========================= Metodo BuscaChave (leitura, lock otimista)===================
    '
    '| Metodo: BuscaChave
    '| Objetivo.....: Buscar os campos PK da tabela PESSOA_CANDIDATO.
    '| Parametro....: Nao ha
    '| Retorno......: True se a chave existir; caso contrario False

    Public Function BuscaChave() As Boolean

        Dim pvarSql As String
        Dim pDset As ADODB.Recordset

        pvarSql = ""

        ' If TipoBanco is unset, the function returns False without marking BuscaChave as run, so
        ' a following Salva stops with Retorno 2.
        If mvarTipoBanco = -1 Then
            Call MsgBox6("oPessCandidato:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        pvarSql = "SELECT * FROM PESSOA_CANDIDATO"

        pvarSql = pvarSql & " WHERE "
        pvarSql = pvarSql & " pcaCodPessoa = " & CStr(mpcaCodPessoa)

        pDset = mvarCn.Execute(pvarSql, , 0)

        If pDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' This flag is what lets Salva proceed. The error path clears it, so a failed lookup also
        ' blocks Salva.
        mvarBuscaChave = True

Fim:
        If pDset IsNot Nothing Then
            Call pDset.Close()
        End If
        pDset = Nothing

        Exit Function

Trata_Erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Fim

    End Function

    '================================ Metodo Salva =========================================
    '
    '| Metodo: Salva
    '| Objetivo.....: Salvar registro que foi criado ou alterado
    '| Parametro....: pModo - Modo:
    '| - 1: Inclusao
    '| - outro valor: Alteracao
    '| Retorno......: Nenhum, porem altera o conteudo da propriedade interna mvarRetorno
    
    Public Sub Salva(ByVal pModo As Short)

        Dim pvarSqlUp As String
        Dim pvarInclui As Short

        pvarSqlUp = ""

        ' Salva decides between insert and update from the existence flag that the last BuscaChave
        ' cached. Salva does not refresh that flag. After changing CodPessoa, or after an insert,
        ' call BuscaChave again before the next Salva.
        If Not mvarBuscaChave Then
            Call MsgBox6("oPessCandidato:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        '  Verifica se o registro existe; se nao existir forca a insercao

        If mvarChaveExiste = False Then
            ' Besides 0 and 2, Retorno can take two more values here. 45 means an update was asked
            ' for a key that does not exist. 15 means an insert was asked for a key that already
            ' exists. Neither runs any SQL.
            If pModo = 1 Then  ' inclusao
                pvarInclui = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then ' inclusao
                mvarRetorno = 15
                Exit Sub
            Else
                pvarInclui = 0
            End If
        End If

        '  Comando SQL para insert ou update

        If pvarInclui = 1 Then
            pvarSqlUp = "INSERT INTO PESSOA_CANDIDATO("
            pvarSqlUp = pvarSqlUp & "pcaCodPessoa,"
            pvarSqlUp = pvarSqlUp & "pcaCodCargoPretend,"
            pvarSqlUp = pvarSqlUp & "pcaCodCargoAltern,"
            pvarSqlUp = pvarSqlUp & "pcaRemMinPretend,"
            pvarSqlUp = pvarSqlUp & "pcaRemMaxPretend,"
            pvarSqlUp = pvarSqlUp & "pcaEmpregado,"
            pvarSqlUp = pvarSqlUp & "pcaDispViagem,"
            pvarSqlUp = pvarSqlUp & "pcaTransfCidade,"
            pvarSqlUp = pvarSqlUp & "pcaTransfEstado,"
            pvarSqlUp = pvarSqlUp & "pcaTransfPais,"
            pvarSqlUp = pvarSqlUp & "pcaDtRegistro,"
            pvarSqlUp = pvarSqlUp & "pcaRecomendPor,"
            pvarSqlUp = pvarSqlUp & "pcaNroVaga,"
            pvarSqlUp = pvarSqlUp & "pcaObservacao,"
            pvarSqlUp = pvarSqlUp & "pcaReserva,"
            pvarSqlUp = pvarSqlUp & "pcaManterNoCadastro,"
            pvarSqlUp = pvarSqlUp & "pcaVeiculoProprio,"
            pvarSqlUp = pvarSqlUp & "pcaFonteRecrutamento,"
            pvarSqlUp = pvarSqlUp & "pcaNotaConcurso)"
            pvarSqlUp = pvarSqlUp & " VALUES ("
            pvarSqlUp = pvarSqlUp & CStr(mpcaCodPessoa) & ","
            ' Single quotes are doubled so that a code like O'B stays inside its SQL literal as
            ' 'O''B'.
            pvarSqlUp = pvarSqlUp & "'" & Replace(mpcaCodCargoPretend, "'", "''") & "',"
            pvarSqlUp = pvarSqlUp & "'" & Replace(mpcaCodCargoAltern, "'", "''") & "',"
            ' CStr follows the current culture. For example, 1500.5 becomes "1500,5" under a
            ' comma-decimal culture, and CR_DesformatVlr receives that text before it goes into
            ' the SQL.
            pvarSqlUp = pvarSqlUp & CR_DesformatVlr(CStr(mpcaRemMinPretend)) & ","
            pvarSqlUp = pvarSqlUp & CR_DesformatVlr(CStr(mpcaRemMaxPretend)) & ","
            pvarSqlUp = pvarSqlUp & CStr(mpcaEmpregado) & ","
            pvarSqlUp = pvarSqlUp & CStr(mpcaDispViagem) & ","
            pvarSqlUp = pvarSqlUp & CStr(mpcaTransfCidade) & ","
            pvarSqlUp = pvarSqlUp & CStr(mpcaTransfEstado) & ","
            pvarSqlUp = pvarSqlUp & CStr(mpcaTransfPais) & ","
            ' A DtRegistro that was never set is Nothing. Trim treats Nothing as empty, so the
            ' insert writes NULL. Any other non-blank text goes to CR_FormatDataEdit as it stands.
            If VB.Trim(mpcaDtRegistro) = "" Then
                pvarSqlUp = pvarSqlUp & "NULL,"
            Else
                pvarSqlUp = pvarSqlUp & CR_FormatDataEdit(mpcaDtRegistro, mvarTipoBanco, "") & ","
            End If
            pvarSqlUp = pvarSqlUp & "'" & CR_fCheckTexto(mpcaRecomendPor) & "',"
            pvarSqlUp = pvarSqlUp & "'" & CR_fCheckTexto(mpcaNroVaga) & "',"
            pvarSqlUp = pvarSqlUp & "'" & CR_fCheckTexto(mpcaObservacao) & "',"
            pvarSqlUp = pvarSqlUp & "'" & CR_fCheckTexto(mpcaReserva) & "',"
            pvarSqlUp = pvarSqlUp & CStr(mpcaManterNoCadastro) & ","
            pvarSqlUp = pvarSqlUp & CStr(mpcaVeiculoProprio) & ","
            pvarSqlUp = pvarSqlUp & "'" & Replace(mpcaFonteRecrutamento, "'", "''") & "',"
            pvarSqlUp = pvarSqlUp & CR_DesformatVlr(CStr(mpcaNotaConcurso))
            pvarSqlUp = pvarSqlUp & ")"
        Else
            pvarSqlUp = "UPDATE PESSOA_CANDIDATO SET "
            pvarSqlUp = pvarSqlUp & "pcaCodCargoPretend = '" & Replace(mpcaCodCargoPretend, "'", "''") & "',"
            pvarSqlUp = pvarSqlUp & "pcaCodCargoAltern = '" & Replace(mpcaCodCargoAltern, "'", "''") & "',"
            pvarSqlUp = pvarSqlUp & "pcaRemMinPretend = " & CR_DesformatVlr(CStr(mpcaRemMinPretend)) & ","
            pvarSqlUp = pvarSqlUp & "pcaRemMaxPretend = " & CR_DesformatVlr(CStr(mpcaRemMaxPretend)) & ","
            pvarSqlUp = pvarSqlUp & "pcaEmpregado = " & CStr(mpcaEmpregado) & ","
            pvarSqlUp = pvarSqlUp & "pcaDispViagem = " & CStr(mpcaDispViagem) & ","
            pvarSqlUp = pvarSqlUp & "pcaTransfCidade = " & CStr(mpcaTransfCidade) & ","
            pvarSqlUp = pvarSqlUp & "pcaTransfEstado = " & CStr(mpcaTransfEstado) & ","
            pvarSqlUp = pvarSqlUp & "pcaTransfPais = " & CStr(mpcaTransfPais) & ","
            ' The update tests the date with IsDate6, not with Trim. Text that is not a date is
            ' written as NULL here, whereas the insert branch passes it on.
            If Not IsDate6(mpcaDtRegistro) Then
                pvarSqlUp = pvarSqlUp & "pcaDtRegistro = NULL,"
            Else
                pvarSqlUp = pvarSqlUp & "pcaDtRegistro = " & CR_FormatDataEdit(mpcaDtRegistro, mvarTipoBanco, "") & ","
            End If
            pvarSqlUp = pvarSqlUp & "pcaRecomendPor ='" & CR_fCheckTexto(mpcaRecomendPor) & "',"
            pvarSqlUp = pvarSqlUp & "pcaNroVaga ='" & CR_fCheckTexto(mpcaNroVaga) & "',"
            pvarSqlUp = pvarSqlUp & "pcaObservacao ='" & CR_fCheckTexto(mpcaObservacao) & "',"
            pvarSqlUp = pvarSqlUp & "pcaReserva ='" & CR_fCheckTexto(mpcaReserva) & "',"
            pvarSqlUp = pvarSqlUp & "pcaManterNoCadastro=" & CStr(mpcaManterNoCadastro) & ","
            pvarSqlUp = pvarSqlUp & "pcaVeiculoProprio=" & CStr(mpcaVeiculoProprio) & ","
            pvarSqlUp = pvarSqlUp & "pcaFonteRecrutamento = '" & Replace(mpcaFonteRecrutamento, "'", "''") & "',"
            pvarSqlUp = pvarSqlUp & "pcaNotaConcurso = " & CR_DesformatVlr(CStr(mpcaNotaConcurso))

            pvarSqlUp = pvarSqlUp & " WHERE "
            pvarSqlUp = pvarSqlUp & " pcaCodPessoa = " & CStr(mpcaCodPessoa)

        End If

        '  atualiza ou insere o registro

        Call mvarCn.Execute(pvarSqlUp)
        ' Retorno 0 is set only when Execute returns without raising. Any error goes through
        ' Trata_Erro and leaves Retorno 2.
        mvarRetorno = 0
Sai:
        Exit Sub

Trata_Erro:

        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Sai

    End Sub

    '================================ Metodo RemoveCandidato ===============================
    '
    '| Metodo: RemoveCandidato
    '| Objetivo.....: Remover candidato de pessoa que satisfaça às condições
    '|                - pcaManterNoCadastro = 0 (ou null)
    '|                - pcaDtRegistro < data informada em DtRegistro
    '|                Remover candidatos apenas se: 
    '|                - Não forem empregados
    '|                - Não estiverem associados a processos de contratação
    '| Parametros...: pEmp - Codigo da empresa
    '| Retorno......: Nenhum, porem altera o conteudo da propriedade interna mvarRetorno

    Public Sub RemoveCandidato(ByVal pEmp As String)

        Dim pvarSql As String
        Dim pvarWhere As String
        Dim pvarOutras As String
        pvarSql = ""
        pvarWhere = ""

        On Error GoTo Trata_Erro

        ' For Access (TipoBanco 2) no transaction is opened. Each DELETE commits as it runs, and
        ' the error path has nothing to roll back. Any other TipoBanco, including the unset value
        ' -1, goes through BeginTrans.
        If mvarTipoBanco <> 2 Then
            Call mvarCn.BeginTrans()
        End If

        '  WHERE para pesquisa de candidatos processáveis

        pvarWhere = " (SELECT pcaCodPessoa FROM PESSOA_CANDIDATO, MATRICULA_EXTERNA"
        ' The text opens with a space and a parenthesis and closes with "))", so it is appended
        ' directly after each "IN". The date comes from DtRegistro, which must already hold the
        ' cutoff.
        pvarWhere = pvarWhere & " WHERE mteCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
        pvarWhere = pvarWhere & " AND mteCandidato=1"
        pvarWhere = pvarWhere & " AND mteCodPessoa=pcaCodPessoa"
        pvarWhere = pvarWhere & " AND pcaDtRegistro < " & CR_FormatData(mpcaDtRegistro, mvarTipoBanco)
        pvarWhere = pvarWhere & " AND (pcaManterNoCadastro=0"
        pvarWhere = pvarWhere & " OR pcaManterNoCadastro IS NULL))"

        '  Pessoas com outras matrículas externas mantêm seus dados de pessoa

        pvarOutras = " (SELECT mteCodPessoa FROM MATRICULA_EXTERNA"
        pvarOutras = pvarOutras & " WHERE mteCodEmpresa<>?"
        pvarOutras = pvarOutras & " OR mteCandidato<>1 OR mteCandidato IS NULL)"

        '  Remove formação escolar

        pvarSql = "DELETE FROM CRL_FORMACAO_ESCOLAR"
        ' Every delete from here to MATRICULA_EXTERNA runs the same subquery again. Related rows
        ' go first, while the MATRICULA_EXTERNA link that selects the people still exists.
        pvarSql = pvarSql & " WHERE CodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove cursos

        pvarSql = "DELETE FROM CRL_CURSO"
        pvarSql = pvarSql & " WHERE CodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove experiências profissionais

        pvarSql = "DELETE FROM CRL_EXPERIENCIA"
        pvarSql = pvarSql & " WHERE CodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove referências profissionais

        pvarSql = "DELETE FROM CRL_REFERENCIA"
        pvarSql = pvarSql & " WHERE CodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove pessoa perfil

        pvarSql = "DELETE FROM CRL_PESSOA_PERFIL"
        pvarSql = pvarSql & " WHERE CodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove interesses

        pvarSql = "DELETE FROM CRL_INTERESSE"
        pvarSql = pvarSql & " WHERE CodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove treinamento

        pvarSql = "DELETE FROM CRL_TREINAMENTO"
        pvarSql = pvarSql & " WHERE CodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove processos candidatos

        pvarSql = "DELETE FROM RES_PROC_CANDIDATO"
        pvarSql = pvarSql & " WHERE cnpCodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove fases de seleção

        pvarSql = "DELETE FROM RES_FASES_SELECAO"
        pvarSql = pvarSql & " WHERE fasCodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove pesquisa de candidatos 

        pvarSql = "DELETE FROM PESQ_CAND"
        ' Unlike the other related tables, this one also carries its own company column, so the
        ' filter on pEmp is repeated.
        pvarSql = pvarSql & " WHERE psqCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
        pvarSql = pvarSql & " AND psqCodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove pessoa fisica

        pvarSql = "DELETE FROM PESSOA_FISICA"
        pvarSql = pvarSql & " WHERE pfiCodPessoa IN"
        Call CR77Lib.fConsultaEm(mvarCn, pvarSql & pvarWhere & " AND pfiCodPessoa NOT IN" & pvarOutras, pEmp)

        '  Remove pessoa pess

        pvarSql = "DELETE FROM PESSOA_PESS"
        pvarSql = pvarSql & " WHERE pesCodPessoa IN"
        Call CR77Lib.fConsultaEm(mvarCn, pvarSql & pvarWhere & " AND pesCodPessoa NOT IN" & pvarOutras, pEmp)

        '  Remove pessoa jurídica

        pvarSql = "DELETE FROM PESSOA_JURIDICA"
        pvarSql = pvarSql & " WHERE pjuCodPessoa IN"
        Call CR77Lib.fConsultaEm(mvarCn, pvarSql & pvarWhere & " AND pjuCodPessoa NOT IN" & pvarOutras, pEmp)

        '  Remove pessoa foto

        pvarSql = "DELETE FROM PESSOA_FOTO1"
        pvarSql = pvarSql & " WHERE pesCodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove exames médicos

        pvarSql = "DELETE FROM EXAME_MEDICO_PESSOA"
        pvarSql = pvarSql & " WHERE expCodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove exames audiométricos

        pvarSql = "DELETE FROM SAU_EXAME_AUDIOMETRICO"
        pvarSql = pvarSql & " WHERE seaCodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove avaliações

        pvarSql = "DELETE FROM SAU_AVALIACAO"
        pvarSql = pvarSql & " WHERE savCodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove avaliações: quisitos

        pvarSql = "DELETE FROM SAU_AVALIACAO_QUISITOS"
        pvarSql = pvarSql & " WHERE saqCodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove avaliações: complemento de quisitos

        pvarSql = "DELETE FROM SAU_AVALIACAO_QUISITOS_COM"
        pvarSql = pvarSql & " WHERE sacCodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Remove matrículas externas

        pvarSql = "DELETE FROM MATRICULA_EXTERNA"
        ' This delete must stay the last one that uses the subquery. The subquery finds people
        ' through MATRICULA_EXTERNA, so once these rows are gone it matches no one. Any delete
        ' placed after this point would silently remove nothing.
        pvarSql = pvarSql & " WHERE mteCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
        pvarSql = pvarSql & " AND mteCandidato=1"
        pvarSql = pvarSql & " AND mteCodPessoa IN"
        Call mvarCn.Execute(pvarSql & pvarWhere)

        '  Prepara o where para preservar pessoas que são candidatos à contratação

        pvarWhere = " (SELECT mteCodPessoa FROM MATRICULA_EXTERNA)"

        '  Remove pessoa candidato

        pvarSql = "DELETE FROM PESSOA_CANDIDATO"
        ' Only the date and ManterNoCadastro conditions limit this delete, not the company. A
        ' candidate of any company that is past the cutoff and has no MATRICULA_EXTERNA row at all
        ' is removed too. Any MATRICULA_EXTERNA row, for any company or with any mteCandidato
        ' value, keeps the person.
        pvarSql = pvarSql & " WHERE "
        pvarSql = pvarSql & " pcaDtRegistro < " & CR_FormatData(mpcaDtRegistro, mvarTipoBanco)
        pvarSql = pvarSql & " AND (pcaManterNoCadastro=0"
        pvarSql = pvarSql & " OR pcaManterNoCadastro IS NULL)"
        pvarSql = pvarSql & " AND pcaCodPessoa NOT IN"

        Call mvarCn.Execute(pvarSql & pvarWhere)

        If mvarTipoBanco <> 2 Then
            Call mvarCn.CommitTrans()
        End If

        mvarRetorno = 0

        Exit Sub

Trata_Erro:

        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: RemoveCandidato")

        If mvarTipoBanco <> 2 Then
            Call mvarCn.RollbackTrans()
        End If

        mvarRetorno = 2

        Exit Sub

    End Sub

    '================================ Metodo CalcNroRegs ===================================
    '
    '| Metodo: CalcNroRegs
    '| Objetivo.....: calcular a quantidade de registros da tabela PESSOA_CANDIDATO.
    '| Parametro....: pModo - Define o criterio de selecao. Valores possiveis:
    '|                - 1: Deve retornar os registros cujas datas de registro sejam menores
    '|                     que a que foi informada na propriedade DtRegistro
    '| Retorno......: Inteiro com o numero de registros selecionados

    Public Function CalcNroRegs(ByVal pModo As Short) As Integer

        Dim pvarSql As String
        Dim pDset As ADODB.Recordset = Nothing

        pvarSql = ""

        If mvarTipoBanco = -1 Then
            Call MsgBox6("oPessCandidato:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: CalcNroRegs")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        pvarSql = "SELECT count(pcaCodPessoa) as C FROM PESSOA_CANDIDATO"
        ' Any pModo other than 1 counts every row of the table.
        If pModo = 1 Then
            pvarSql = pvarSql & " WHERE "
            pvarSql = pvarSql & " pcaDtRegistro < " & CR_FormatData(mpcaDtRegistro, mvarTipoBanco)
        End If

        pDset = mvarCn.Execute(pvarSql, , 0)

        If pDset.EOF Then
            CalcNroRegs = 0
        Else
            ' Prefixing "0" turns a Null count into "0", giving 0, while 37 becomes "037", giving
            ' 37. The name "c" finds the alias C because ADO looks up field names without regard
            ' to case.
            CalcNroRegs = CInt(0 & pDset.Fields("c").Value)
        End If

Sai:
        If pDset IsNot Nothing Then
            Call pDset.Close()
        End If

        pDset = Nothing

        Exit Function

Trata_Erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroRegs")
        CalcNroRegs = 0
        Resume Sai

    End Function

    '================================ Metodo sMoveDados ====================================
    '
    '| Metodo: sMoveDados
    '| Objetivo.....: mover os dados obtidos com a leitura da tabela PESSOA_CANDIDATO para as
    '|                propriedades correspondentes
    '| Parametro....: Nao ha
    '| Retorno......: Nenhum

    Private Sub sMoveDados()

        On Error GoTo Trata_Erro

        '  Verifica se nao ha nada no conjunto para mover os dados

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        '  Move os dados

        If IsDBNull(mvarDset.Fields("pcaCodPessoa").Value) Then
            mpcaCodPessoa = 0
        Else
            mpcaCodPessoa = CInt(mvarDset.Fields("pcaCodPessoa").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaCodCargoPretend").Value) Then
            ' Null job codes are read as "0", not as empty text. A later Salva writes '0' back
            ' into the column.
            mpcaCodCargoPretend = CStr(0)
        Else
            mpcaCodCargoPretend = CStr(mvarDset.Fields("pcaCodCargoPretend").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaCodCargoAltern").Value) Then
            mpcaCodCargoAltern = CStr(0)
        Else
            mpcaCodCargoAltern = CStr(mvarDset.Fields("pcaCodCargoAltern").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaRemMinPretend").Value) Then
            mpcaRemMinPretend = 0.0#
        Else
            ' Money and grade values pass through CR_fFormataValor before CDbl. CDbl follows the
            ' current culture in the same way as the save side.
            mpcaRemMinPretend = CDbl(CR_fFormataValor(mvarDset.Fields("pcaRemMinPretend").Value))
        End If

        If IsDBNull(mvarDset.Fields("pcaRemMaxPretend").Value) Then
            mpcaRemMaxPretend = 0.0#
        Else
            mpcaRemMaxPretend = CDbl(CR_fFormataValor(mvarDset.Fields("pcaRemMaxPretend").Value))
        End If

        If IsDBNull(mvarDset.Fields("pcaEmpregado").Value) Then
            mpcaEmpregado = 0
        Else
            mpcaEmpregado = CShort(mvarDset.Fields("pcaEmpregado").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaDispViagem").Value) Then
            mpcaDispViagem = 0
        Else
            mpcaDispViagem = CShort(mvarDset.Fields("pcaDispViagem").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaTransfCidade").Value) Then
            mpcaTransfCidade = 0
        Else
            mpcaTransfCidade = CShort(mvarDset.Fields("pcaTransfCidade").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaTransfEstado").Value) Then
            mpcaTransfEstado = 0
        Else
            mpcaTransfEstado = CShort(mvarDset.Fields("pcaTransfEstado").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaTransfPais").Value) Then
            mpcaTransfPais = 0
        Else
            mpcaTransfPais = CShort(mvarDset.Fields("pcaTransfPais").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaDtRegistro").Value) Then
            mpcaDtRegistro = ""
        Else
            mpcaDtRegistro = CStr(mvarDset.Fields("pcaDtRegistro").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaRecomendPor").Value) Then
            mpcaRecomendPor = ""
        Else
            mpcaRecomendPor = CStr(mvarDset.Fields("pcaRecomendPor").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaNroVaga").Value) Then
            mpcaNroVaga = ""
        Else
            mpcaNroVaga = CStr(mvarDset.Fields("pcaNroVaga").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaObservacao").Value) Then
            mpcaObservacao = ""
        Else
            mpcaObservacao = CStr(mvarDset.Fields("pcaObservacao").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaReserva").Value) Then
            mpcaReserva = ""
        Else
            mpcaReserva = CStr(mvarDset.Fields("pcaReserva").Value)
        End If

        ' The same "0" prefix applies here. Null becomes "0", giving 0, and 1 becomes "01", giving
        ' 1.
        mpcaManterNoCadastro = CShort(0 & mvarDset.Fields("pcaManterNoCadastro").Value)

        If IsDBNull(mvarDset.Fields("pcaVeiculoProprio").Value) Then
            mpcaVeiculoProprio = 0
        Else
            mpcaVeiculoProprio = CShort(mvarDset.Fields("pcaVeiculoProprio").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaFonteRecrutamento").Value) Then
            mpcaFonteRecrutamento = ""
        Else
            mpcaFonteRecrutamento = CStr(mvarDset.Fields("pcaFonteRecrutamento").Value)
        End If

        If IsDBNull(mvarDset.Fields("pcaNotaConcurso").Value) Then
            mpcaNotaConcurso = 0.0#
        Else
            mpcaNotaConcurso = CDbl(CR_fFormataValor(mvarDset.Fields("pcaNotaConcurso").Value))
        End If

        mvarRetorno = 0

Sai:

        Exit Sub

Trata_Erro:

        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Resume Sai

    End Sub

    '================================ Metodo Exclui ========================================
    '
    '| Metodo: Exclui
    '| Objetivo.....: Excluir um registro da tabela PESSOA_CANDIDATO
    '| Parametro....: Nenhum
    '| Retorno......: Nenhum, porem altera o conteudo da propriedade interna mvarRetorno

    Public Sub Exclui()

        Dim pvarSql As String

        pvarSql = ""

        On Error GoTo Trata_Erro

        ' Prepara o comando SQL

        pvarSql = "DELETE FROM PESSOA_CANDIDATO"
        pvarSql = pvarSql & " WHERE "
        ' Only the PESSOA_CANDIDATO row is removed, and no BuscaChave is needed first. When no row
        ' matches, Retorno is still 0.
        pvarSql = pvarSql & " pcaCodPessoa = " & CStr(mpcaCodPessoa)

        ' Executa o comando

        Call mvarCn.Execute(pvarSql)

        ' Retorno normal

        mvarRetorno = 0

        Exit Sub

Trata_Erro:

        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

        Exit Sub

    End Sub

    '================================ Metodo LeProximo =====================================
    '
    '| Metodo: LeProximo
    '| Objetivo.....: Mover o ponteiro de leitura para leitura do proximo registro do
    '|                conjunto de dados previamente obtido do banco de dados.
    '| Parametro....: Nao tem
    '| Retorno......: Nenhum, porem altera o conteudo da propriedade interna mvarRetorno

    Public Sub LeProximo()

        ' Errors raised here are ignored. Retorno 1 marks the end of the set, and sMoveDados
        ' reports its own errors through Retorno 2.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            Call mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                ' Move os dados 
                Call sMoveDados()
            End If
        End If

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()

        ' Fecha o recordset se ele estiver aberto

        On Error Resume Next
        ' Only the recordset that this class opened is closed here. The BD connection stays open
        ' for its owner.
        If mvarDset IsNot Nothing Then
            Call mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub


    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The recordset is closed whether or not disposing is True. No finalizer is declared, so
        ' this runs only through an explicit Dispose.
        Class_Terminate_VB6()
    End Sub

End Class
