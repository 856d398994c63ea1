' Keeps a table of logged-in workstations (SIS_CTRL_ACESSO) so that no more than NroEstacoes
' stations hold a login at once. LogInEstacao first has sGarbage purge rows whose hex-encoded
' timestamp is older than 2100 seconds, then counts the remaining rows, then writes or refreshes
' the caller's timestamp; LogOutEstacao deletes the station's row. Every helper that touches the
' database opens the shared oCon through sAbreConexao and drops it through sFechaConexao, so calls
' never share an open connection. fConvHex and fConvDec encode and decode the timestamp fields.
Option Strict Off
Option Explicit On
Class o77Concorrencia
    Public Sub New()
        MyBase.New()
        ' sFechaConexao sets oCon to Nothing after each use, so later calls rely on sAbreConexao
        ' to build a new connection rather than on this one.
        oCon = New ADODB.ConnectionClass
    End Sub

    Private oCon As ADODB.ConnectionClass
    Private mConectStr As String = ""
    ''' <summary>
    ''' Limit checked in LogInEstacao; left at 0 with an empty table, the count 0 equals it and
    ''' every login is refused.
    ''' </summary>
    Private mNroEstacoes As Short

    Public Property BDConectStr() As String
        Get
            BDConectStr = mConectStr
        End Get
        Set(ByVal Value As String)
            mConectStr = Value
        End Set
    End Property

    Public Property NroEstacoes() As Short
        Get
            NroEstacoes = mNroEstacoes
        End Get
        Set(ByVal Value As Short)
            mNroEstacoes = Value
        End Set
    End Property

    ''' <summary>
    ''' Needs BDConectStr set first, because the connection string is reapplied on every open.
    ''' </summary>
    Private Sub sAbreConexao()
        If oCon Is Nothing Then oCon = New ADODB.ConnectionClass
        ' A helper that failed left its connection open.
        If oCon.State = ADODB.ObjectStateEnum.adStateOpen Then oCon.Close()
        With oCon
            ' In ADO a CommandTimeout of 0 means commands wait with no time limit.
            .CommandTimeout = 0
            .ConnectionString = mConectStr
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .Open()
        End With
    End Sub

    Private Sub sFechaConexao()
        ' Resume Next lets this run on a connection that is already closed without raising.
        On Error Resume Next
        oCon.Close()
        oCon = Nothing
    End Sub

    ''' <summary>
    ''' Stale rows are purged before counting so that abandoned stations do not use up slots.
    ''' </summary>
    Public Sub LogInEstacao(ByVal pNroEstacao As Short)
        sGarbage()

        ' The count includes this station's own row if it is already present, and an error is
        ' raised only when the count exactly equals the limit.
        If fContaLogados() = mNroEstacoes Then
            Err.Raise(304, "Login", "HUMANUS")
        End If

        SetTimeStamp(pNroEstacao)

    End Sub

    Public Sub LogOutEstacao(ByVal pNroEstacao As Short)
        sAbreConexao()
        ' Removes only this station's row; the other stations' rows are left for sGarbage to age
        ' out.
        oCon.Execute("DELETE FROM SIS_CTRL_ACESSO WHERE NroEstacao=" & pNroEstacao)
        sFechaConexao()
    End Sub

    Public Sub SetTimeStamp(ByVal pNroEstacao As Short)

        'Timestamp é formado por uma string no formato DDMMAAAAhhmmss com
        ' uma representação hexadecimal dos campos (Dia, mes, ano e hhmmss)

        Dim iPos As Short
        Dim TimeStamp As String
        Dim TimeStampInt(6) As Short

        TimeStamp = ""
        TimeStampInt(0) = Day(Now)
        TimeStampInt(1) = Month(Now)
        TimeStampInt(2) = Year(Now)
        TimeStampInt(3) = Hour(Now)
        TimeStampInt(4) = Minute(Now)
        TimeStampInt(5) = Second(Now)

        ' Example: 5 Mar 2024 14:07:09 gives 05, 03, 07E8, 0E, 07, 09, i.e. "050307E80E0709", the
        ' 14 characters that fDelta slices.
        For iPos = 0 To 5
            TimeStamp = TimeStamp & fConvHex(TimeStampInt(iPos))
        Next iPos

        sGravaTimeStamp(pNroEstacao, TimeStamp)

    End Sub

    Private Function fContaLogados() As Short
        Dim sSql As String
        Dim oRs As ADODB.Recordset

        sSql = "SELECT count(*) as C FROM SIS_CTRL_ACESSO"

        sAbreConexao()
        oRs = oCon.Execute(sSql, , 0)
        If Not oRs.EOF Then
            fContaLogados = oRs.Fields("c").Value
        Else
            fContaLogados = 0
        End If
        sFechaConexao()

    End Function

    ''' <summary>
    ''' Values below 16 come back as two digits; larger values are built by repeated division by 16
    ''' and then padded to even length. Example: 2024 gives 7E8, which is padded to "07E8".
    ''' </summary>
    Private Function fConvHex(ByVal Dec As Short) As String
        ' Converte um valor decimal para a sua representacao hexadecimal, em string.
        Dim i, Resto As Short
        Dim Hex As String = ""

        If Dec < 16 Then
            Hex = "0" & fDecHex(Dec)
            fConvHex = Hex
            Exit Function
        End If

        Hex = ""
        i = Dec

        Do While i > 15
            Resto = i Mod 16
            Hex = fDecHex(Resto) & Hex
            i = i \ 16
        Loop

        Hex = fDecHex(i) & Hex

        If VBLibrary.VB6Methods.Len6(Hex) Mod 2 <> 0 Then Hex = "0" & Hex

        fConvHex = Hex

    End Function

    ''' <summary>
    ''' Reverses the string so that position k carries weight BaseExp(k). Example: "07E8" reverses
    ''' to "8E70", which gives 8*1 + 14*16 + 7*256 + 0*4096 = 2024.
    ''' </summary>
    Private Function fConvDec(ByVal Hex As String) As Short
        ' Converte um valor hexadecimal para o seu equivalente decimal.
        Dim bHex, i As String
        Dim iBase, k As Short
        Dim TamanhoHex As Short

        bHex = ""
        i = ""
        k = 0
        TamanhoHex = VBLibrary.VB6Methods.Len6(Hex)

        Dim BaseExp(5) As Short
        BaseExp(0) = 0
        BaseExp(1) = 1
        BaseExp(2) = 16
        BaseExp(3) = 256
        BaseExp(4) = 4096


        For k = 1 To TamanhoHex
            bHex = Mid(Hex, k, 1) & bHex
        Next k

        For k = 1 To TamanhoHex
            i = Mid(bHex, k, 1)
            iBase = fHexDec(i)
            ' The function value starts at 0, so this accumulates the digit sum.
            fConvDec = fConvDec + (iBase * BaseExp(k))
        Next k

    End Function

    Private Function fDecHex(ByVal Digito As Short) As String
        ' Retorna a representacao Hex. de um dado digito decimal, [ 0 : 15 ].

        fDecHex = ""
        Select Case Digito
            Case 0 To 9
                ' With Option Strict Off the number is converted implicitly to its digit
                ' character.
                fDecHex = Digito
            Case 10
                fDecHex = "A"
            Case 11
                fDecHex = "B"
            Case 12
                fDecHex = "C"
            Case 13
                fDecHex = "D"
            Case 14
                fDecHex = "E"
            Case 15
                fDecHex = "F"
            Case Else
                fDecHex = "*"
        End Select

    End Function

    Private Function fHexDec(ByVal Hex As String) As Short
        ' Retorna o equivalente decimal de um digito hexadecimal.

        Select Case UCase(Hex)
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                fHexDec = CType(Hex, Short)
            Case "A"
                fHexDec = 10
            Case "B"
                fHexDec = 11
            Case "C"
                fHexDec = 12
            Case "D"
                fHexDec = 13
            Case "E"
                fHexDec = 14
            Case "F"
                fHexDec = 15
            Case Else
                fHexDec = -1
        End Select

    End Function

    ''' <summary>
    ''' Inserts a row when the station has none and otherwise updates only Controle, so each station
    ''' keeps at most one row.
    ''' </summary>
    Private Sub sGravaTimeStamp(ByVal NroEstacao As Short, ByVal TimeStamp As String)
        Dim sSql As String
        Dim oRs As ADODB.Recordset

        sSql = "SELECT * FROM SIS_CTRL_ACESSO"
        sAbreConexao()
        sSql = sSql & " WHERE NroEstacao=" & NroEstacao
        oRs = oCon.Execute(sSql, , 0)
        If oRs.EOF Then
            ' The INSERT gives no column list, so its three values follow the table's column
            ' order.
            sSql = "INSERT INTO SIS_CTRL_ACESSO VALUES("
            sSql = sSql & NroEstacao & ",'" & TimeStamp & "',0)"
        Else
            sSql = "UPDATE SIS_CTRL_ACESSO SET Controle='" & TimeStamp
            sSql = sSql & "' WHERE NroEstacao=" & NroEstacao
        End If

        oCon.Execute(sSql)

        sFechaConexao()
    End Sub

    ''' <summary>
    ''' Marks a row with StatusConexao=1 when its timestamp is more than 2100 seconds old, then
    ''' deletes all marked rows; Finally closes the connection even if a query fails.
    ''' </summary>
    Private Sub sGarbage()
        Dim sSql As String
        Dim oRs As ADODB.Recordset
        Dim iNroEstacao As Short
        Dim sTimeStamp As String = ""

        sSql = "SELECT * FROM SIS_CTRL_ACESSO"
        sAbreConexao()
        Try
            sSql = sSql & " ORDER BY NroEstacao ASC"
            oRs = oCon.Execute(sSql, , 0)

            Do While Not oRs.EOF
                iNroEstacao = oRs.Fields("NroEstacao").Value
                sTimeStamp = oRs.Fields("Controle").Value

                ' fDelta returns seconds, so 2100 means 35 minutes without a refresh.
                If fDelta(sTimeStamp) > 2100 Then
                    oCon.Execute("UPDATE SIS_CTRL_ACESSO SET StatusConexao=1 WHERE NroEstacao=" & iNroEstacao)
                End If
                oRs.MoveNext()

                VBLibrary.VB6Methods.DoEvents6()
            Loop

            ' A single delete removes every marked row, including any row left marked by an
            ' earlier run.
            oCon.Execute("DELETE FROM SIS_CTRL_ACESSO WHERE StatusConexao=1")
            oRs = Nothing
        Finally
            sFechaConexao()
        End Try

    End Sub

    ''' <summary>
    ''' Returns how many seconds have passed from the stored timestamp to the current time.
    ''' </summary>
    Private Function fDelta(ByVal TimeStamp As String) As Integer
        Dim Dia, Mes, Ano, Hora, Min, Seg As Short
        Dim sDia, sMes, sAno As String
        Dim sHora, sMin, sSeg As String
        Dim dHora As Date
        Dim sHoraAtual As String = ""

        Dia = 0
        Mes = 0
        Ano = 0
        Hora = 0
        Min = 0
        sDia = ""
        sMes = ""
        sAno = ""
        sHora = ""
        sMin = ""
        sSeg = ""

        ' An empty timestamp gives 0, so that row is never treated as stale.
        If TimeStamp = "" Then
            fDelta = 0
        Else
            sDia = Mid(TimeStamp, 1, 2)
            sMes = Mid(TimeStamp, 3, 2)
            sAno = Mid(TimeStamp, 5, 4)
            sHora = Mid(TimeStamp, 9, 2)
            sMin = Mid(TimeStamp, 11, 2)
            sSeg = Mid(TimeStamp, 13, 2)

            Dia = fConvDec(sDia)
            Mes = fConvDec(sMes)
            Ano = fConvDec(sAno)
            Hora = fConvDec(sHora)
            Min = fConvDec(sMin)
            Seg = fConvDec(sSeg)

            ' Rebuilds a date from the decoded fields, which have the 2/2/4/2/2/2 widths that
            ' SetTimeStamp produces.
            dHora = CDate(VBLibrary.VB6Methods.Format6(CStr(Dia) & "/" & CStr(Mes) & "/" & CStr(Ano) & " " & CStr(Hora) & ":" & CStr(Min) & ":" & CStr(Seg), "dd/mm/yyyy hh:mm:ss", 0, 0))

            sHoraAtual = VBLibrary.VB6Methods.Format6(Now, "dd/mm/yyyy hh:mm:ss", 0, 0)

            fDelta = VBLibrary.VB6VariantMethods.DateDiff6("s", dHora, sHoraAtual, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

        End If

    End Function

End Class
