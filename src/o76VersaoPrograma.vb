Option Strict Off
Option Explicit On
''' <summary>
''' Reads and writes one row of SIS_VERSAO_PROGRAMA for each program name. Retorno gives the outcome
''' of the last call: 0 for success, 1 for no row found, 2 for an error.
''' </summary>
Class o76VersaoPrograma

    'local variable(s) to hold property value(s)
    Private mvarCn As ADODB.Connection   'local copy
    Private mvarDset As ADODB.Recordset   'local copy
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    Private mvarTipoBanco As Short
    Private mvpgNomePrograma As String
    Private mvpgVersao As String
    Private mvpgTamanho As Integer
    Private mvpgDataHora As String

    Public Property NomePrograma() As String
        Get
            'used when retrieving value of a property, on the right side of an assignment.
            'Syntax: Debug.Print X.Property
            NomePrograma = mvpgNomePrograma
        End Get
        Set(ByVal Value As String)
            'used when assigning a value to the property, on the left side of an assignment.
            'Syntax: X.Property = 5
            mvpgNomePrograma = Value
        End Set
    End Property

    Public Property VERSAO() As String
        Get
            'used when retrieving value of a property, on the right side of an assignment.
            'Syntax: Debug.Print X.Property
            VERSAO = mvpgVersao
        End Get
        Set(ByVal Value As String)
            'used when assigning a value to the property, on the left side of an assignment.
            'Syntax: X.Property = 5
            mvpgVersao = Value
        End Set
    End Property

    Public Property Tamanho() As Integer
        Get
            'used when retrieving value of a property, on the right side of an assignment.
            'Syntax: Debug.Print X.Property
            Tamanho = mvpgTamanho
        End Get
        Set(ByVal Value As Integer)
            'used when assigning a value to the property, on the left side of an assignment.
            'Syntax: X.Property = 5
            mvpgTamanho = Value
        End Set
    End Property

    Public Property DataHora() As String
        Get
            'used when retrieving value of a property, on the right side of an assignment.
            'Syntax: Debug.Print X.Property
            DataHora = mvpgDataHora
        End Get
        Set(ByVal Value As String)
            'used when assigning a value to the property, on the left side of an assignment.
            'Syntax: X.Property = 5
            mvpgDataHora = Value
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection also sets TotalSet to true.
            mvarTotalSet = True

        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads the row whose vpgNomePrograma equals NomePrograma into the properties. BD must be set
    ''' first; without it a message is shown and Retorno becomes 2.
    ''' </summary>
    Public Sub MontaSet()

        On Error GoTo Err_Trata

        Dim sSQL As String
        sSQL = ""

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oVersaoPrograma:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If Not mvarDset Is Nothing Then
            If mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
        End If
        mvarDset = Nothing
        mvarDset = New ADODB.Recordset

        ' Single quotes in the name are doubled so the value stays inside the SQL literal, for
        ' example O'X becomes O''X.
        sSQL = "SELECT * FROM SIS_VERSAO_PROGRAMA"
        '+++ VERIFICA OS PARÂMETROS DO FILTRO +++
        sSQL = sSQL & " WHERE vpgNomePrograma ='" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "'"

        ' An empty result leaves the properties as they were and sets Retorno to 1.
        mvarDset = mvarCn.Execute(sSQL, , 0)

        'SE O ARQUIVO ESTA VAZIO SAI COM RETORNO 1
        If mvarDset.EOF Then
            mvarRetorno = 1
            mvarDset.Close()
            Exit Sub
        End If

        sMoveDados()
        mvarDset.Close()
        Exit Sub

Err_Trata:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Inserts the row when the name has none, otherwise updates version, size and date. Only the
    ''' first eight characters of NomePrograma are used as the key, so a ten-character name is
    ''' stored cut to eight, and two names sharing those eight characters write the same row.
    ''' </summary>
    Public Sub Salva()

        Dim sSQL As String
        Dim mvarDsetPuro As ADODB.Recordset   'local copy
        Dim LinhasAfetadas As Short

        On Error GoTo Err_Trata

        sSQL = "SELECT * FROM SIS_VERSAO_PROGRAMA"
        sSQL = sSQL & " WHERE vpgNomePrograma ='" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "'"

        mvarDsetPuro = mvarCn.Execute(sSQL, , 0)

        ' LinhasAfetadas is a flag here, 1 for insert and 0 for update, not a row count.
        If mvarDsetPuro.EOF Then
            LinhasAfetadas = 1
        Else
            LinhasAfetadas = 0
        End If

' Also reached from the error handler when it returns 4. If the SELECT itself failed,
' LinhasAfetadas keeps its default 0 and the UPDATE path runs.
Err_Salva:
        If LinhasAfetadas = 1 Then
            sSQL = "INSERT INTO SIS_VERSAO_PROGRAMA("
            sSQL = sSQL & "vpgNomePrograma,"
            sSQL = sSQL & "vpgVersao,"
            sSQL = sSQL & "vpgTamanho,"
            sSQL = sSQL & "vpgDataHora)"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "'" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "',"

            sSQL = sSQL & "'" & Replace(mvpgVersao, "'", "''") & "',"
            ' Tamanho is written without quotes, as a number.
            sSQL = sSQL & mvpgTamanho & ","
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mvpgDataHora) & "')"

        Else
            sSQL = "UPDATE SIS_VERSAO_PROGRAMA SET "
            sSQL = sSQL & "vpgVersao ='" & Replace(mvpgVersao, "'", "''") & "',"
            sSQL = sSQL & "vpgTamanho = " & mvpgTamanho & ","
            sSQL = sSQL & "vpgDataHora ='" & CR77Lib.oLib.CR_fCheckTexto(mvpgDataHora) & "'"
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " vpgNomePrograma ='" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "'"

        End If

        mvarCn.Execute(sSQL)
        mvarRetorno = 0

' Runs after success and after any error that is not retried, so the lookup recordset is always
' closed.
Err_Sai:
        If Not IsNothing(mvarDsetPuro) Then
            mvarDsetPuro.Close()
        End If
        mvarDsetPuro = Nothing

        Exit Sub

Err_Trata:

        ' A result of 4 from the handler retries the write; any other result ends with Retorno 2.
        If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva Programa: " & mvpgNomePrograma) = 4 Then
            Resume Err_Salva
        End If

        mvarRetorno = 2
        Resume Err_Sai

    End Sub

    ''' <summary>
    ''' Copies the current row into the properties. Expects the recordset on its first row; Nothing
    ''' or EOF give Retorno 1. Null columns become an empty string, or 0 for vpgTamanho, so the
    ''' properties never hold DBNull.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Err_Trata

        'AO PASSAR POR ESSA ROTINA ESPERA-SE QUE O DATASET JÁ ESTEJA SETADO E NA PRIMEIRA LINHA.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        '+++ Verifica se algum campo da tabela é NULO - o C/NET não trata NULO +++

        If IsDBNull(mvarDset.Fields("vpgNomePrograma").Value) Then
            mvpgNomePrograma = ""
        Else
            mvpgNomePrograma = mvarDset.Fields("vpgNomePrograma").Value
        End If

        If IsDBNull(mvarDset.Fields("vpgVersao").Value) Then
            mvpgVersao = ""
        Else
            mvpgVersao = mvarDset.Fields("vpgVersao").Value
        End If

        If IsDBNull(mvarDset.Fields("vpgTamanho").Value) Then
            mvpgTamanho = 0
        Else
            mvpgTamanho = mvarDset.Fields("vpgTamanho").Value
        End If

        If IsDBNull(mvarDset.Fields("vpgDataHora").Value) Then
            mvpgDataHora = ""
        Else
            mvpgDataHora = mvarDset.Fields("vpgDataHora").Value
        End If

        mvarRetorno = 0

        Exit Sub

Err_Trata:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub

    End Sub

    Private Sub Class_Initialize_VB6()
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        ' And does not short-circuit, so mvarDset.State is read even when mvarDset is Nothing; On
        ' Error Resume Next is what lets that case pass. State 1 is adStateOpen.
        If Not IsNothing(mvarDset) And mvarDset.State = 1 Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub


    ' empurrar os comandos do initialize
    Public Sub New()
        MyBase.New()
        ' Strings start empty rather than Nothing, so the properties return an empty string before
        ' anything is loaded.
        mvarTipoBanco = -1
        mvpgNomePrograma = ""
        mvpgVersao = ""
        mvpgDataHora = ""
        Class_Initialize_VB6()
    End Sub


    'empurrar os comandos do terminate
    Protected Overrides Sub Finalize()
        ' Runs the terminate logic when the object is collected, closing an open recordset.
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
End Class
