Option Strict Off
Option Explicit On
''' <summary>
''' Reads MATRICULA_EXTERNA, a person's registration in a company and branch. MontaSet_11647 gives
''' the registrations that pass a WHERE text built by the caller over MATRICULA_EXTERNA joined to
''' PESSOA_FUNC (contract), PESSOA_PESS (person) and PESSOA_CANDIDATO (candidate record, source of
''' recruitment): the recruitment-source chart uses it for the people hired in a period. MontaSet
''' loads the first row and LeProximo the next ones; Retorno gives the outcome of the last call: 0 a
''' row is current, 1 no more rows (or none found), 2 an error. Set BD and TipoBanco first. The
''' connection given through BD is never closed here.
''' </summary>
Friend Class oMatrExterna

    'local variable(s) to hold property value(s)
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    Private mvarTipoBanco As Short = -1
    'mapeamento dos campos da tabela MATRICULA_EXTERNA
    Private mmteCodEmpresa As String = ""
    Private mmteNroFilial As Short
    Private mmteCodPessoa As Integer

    '% CodEmpresa: empresa da matrícula
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mmteCodEmpresa
        End Get
        Set(ByVal Value As String)
            mmteCodEmpresa = Value
        End Set
    End Property

    '% NroFilial: filial da matrícula
    Public Property NroFilial() As Short
        Get
            NroFilial = mmteNroFilial
        End Get
        Set(ByVal Value As Short)
            mmteNroFilial = Value
        End Set
    End Property

    '% CodPessoa: código da pessoa
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mmteCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mmteCodPessoa = Value
        End Set
    End Property

    '| Propriedade: BD
    '| Objetivo...: Conexao com o banco de dados (passada ByRef a SetaConexao)
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    '| Propriedade: Retorno (ReadOnly)
    '|     0: ha registro corrente; 1: nao ha (mais) registros; 2: erro
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    '| Propriedade: TipoBanco (WriteOnly)
    '| Objetivo...: Classe do banco (0 Access, 1 Oracle, 2 SQL Server/MariaDB, 3 DB2). As datas do
    '|              filtro ja chegam formatadas pelo chamador (CR_FormatData); os JOINs aninhados
    '|              entre parenteses servem a todas as classes.
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    '=============================== Metodo MontaSet_11647 =================================
    '
    '| Metodo: MontaSet_11647
    '| Objetivo.....: Le as matriculas (empresa, filial, pessoa) que atendem ao filtro, em ordem de
    '|                empresa, filial e pessoa, e carrega a primeira
    '| Parametros...: Filtro - texto WHERE do chamador (com " WHERE " no inicio ou sem ele), sobre
    '|                         nomes qualificados: MATRICULA_EXTERNA.mte..., PESSOA_FUNC.pfu...,
    '|                         PESSOA_PESS.pes..., PESSOA_CANDIDATO.pca...
    '|                RegCols - devolve o numero de matriculas lidas (0 se nenhuma ou erro)
    '| Retorno......: Nenhum, porem altera Retorno
    '| Observacao...: So entram pessoas com registro de candidato (INNER JOIN em
    '|                PESSOA_CANDIDATO), as unicas com fonte de recrutamento.

    Public Sub MontaSet_11647(ByVal Filtro As String, ByRef RegCols As Object)

        Dim sSql As String
        Dim sFiltro As String

        RegCols = 0

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oMatrExterna:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        mvarDset = Nothing

        sSql = "SELECT MATRICULA_EXTERNA.mteCodEmpresa, MATRICULA_EXTERNA.mteNroFilial, MATRICULA_EXTERNA.mteCodPessoa"
        sSql = sSql & " FROM ((MATRICULA_EXTERNA"
        sSql = sSql & " INNER JOIN PESSOA_FUNC ON MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FUNC.pfuCodPessoa)"
        sSql = sSql & " INNER JOIN PESSOA_PESS ON MATRICULA_EXTERNA.mteCodPessoa = PESSOA_PESS.pesCodPessoa)"
        sSql = sSql & " INNER JOIN PESSOA_CANDIDATO ON MATRICULA_EXTERNA.mteCodPessoa = PESSOA_CANDIDATO.pcaCodPessoa"

        ' The caller's text is SQL it built itself (with its own literals); it is appended as given.
        sFiltro = Trim(Filtro & "")
        If sFiltro <> "" Then
            If UCase(Strings.Left(sFiltro, 6)) <> "WHERE " Then
                sFiltro = "WHERE " & sFiltro
            End If
            sSql = sSql & " " & sFiltro
        End If

        sSql = sSql & " ORDER BY MATRICULA_EXTERNA.mteCodEmpresa, MATRICULA_EXTERNA.mteNroFilial, MATRICULA_EXTERNA.mteCodPessoa"

        mvarDset = mvarCn.Execute(sSql, , 0)

        RegCols = mvarDset.RecordCount

        ' An empty result leaves the properties as they were.
        If mvarDset.EOF Then
            RegCols = 0
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        RegCols = 0
        mvarRetorno = 2

    End Sub

    '================================ Metodo LeProximo =====================================
    '
    '| Metodo: LeProximo
    '| Objetivo.....: Avanca para a proxima linha do conjunto lido por MontaSet_11647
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

    ''' <summary>Copies the current row into the properties; NULL becomes "" or 0. Retorno 0 on success.</summary>
    Private Sub sMoveDados()

        On Error GoTo Trata_Erro

        If mvarDset Is Nothing OrElse mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("mteCodEmpresa").Value) Then
            mmteCodEmpresa = ""
        Else
            mmteCodEmpresa = CStr(mvarDset.Fields("mteCodEmpresa").Value)
        End If

        If IsDBNull(mvarDset.Fields("mteNroFilial").Value) Then
            mmteNroFilial = 0
        Else
            mmteNroFilial = CShort(mvarDset.Fields("mteNroFilial").Value)
        End If

        If IsDBNull(mvarDset.Fields("mteCodPessoa").Value) Then
            mmteCodPessoa = 0
        Else
            mmteCodPessoa = CInt(mvarDset.Fields("mteCodPessoa").Value)
        End If

        mvarRetorno = 0
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub

End Class
