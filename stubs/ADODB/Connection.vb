' Stand-in for ADODB (the COM library, not to be had here): it hands the work on to
' MySqlConnector. Connection opens a MySqlConnection on Open and runs statements on it;
' rows come back read into memory, so several recordsets may be open on one connection.

Imports MySqlConnector

Namespace ADODB

    Public Class Connection
        Private mConnection As MySqlConnection
        Private mTransaction As MySqlTransaction

        Public Property ConnectionString As String = ""
        Public Property CommandTimeout As Integer = 30
        ''' <summary>
        ''' Stored but never read: every recordset is read wholly into memory whatever this holds,
        ''' which ADO would do only with adUseClient.
        ''' </summary>
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer

        Public ReadOnly Property State As Integer
            Get
                If mConnection IsNot Nothing AndAlso mConnection.State = ConnectionState.Open Then
                    Return ObjectStateEnum.adStateOpen
                End If
                Return ObjectStateEnum.adStateClosed
            End Get
        End Property

        ''' <summary>
        ''' Options is ignored, so adAsyncConnect has no effect and Open always connects before
        ''' returning.
        ''' </summary>
        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "",
                        Optional Password As String = "", Optional Options As Integer = -1)
            If State = ObjectStateEnum.adStateOpen Then
                Throw AdoError(ObjectOpen, "Operation is not allowed when the object is open.")
            End If
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Dim connection As New MySqlConnection(DriverConnectionString(UserID, Password))
            connection.Open()
            mConnection = connection
        End Sub

        ' Drops an ADO "Provider=..." part and asks for user variables and zero dates read as
        ' DateTime.MinValue unless the string says otherwise.
        Private Function DriverConnectionString(userId As String, password As String) As String
            Dim given As New System.Data.Common.DbConnectionStringBuilder()
            given.ConnectionString = Me.ConnectionString
            given.Remove("Provider")
            Dim builder As New MySqlConnectionStringBuilder(given.ConnectionString)
            If userId <> "" Then builder.UserID = userId
            If password <> "" Then builder.Password = password
            If Not HasKey(given, "AllowUserVariables") Then builder.AllowUserVariables = True
            If Not HasKey(given, "ConvertZeroDateTime") Then builder.ConvertZeroDateTime = True
            Return builder.ConnectionString
        End Function

        Private Shared Function HasKey(given As System.Data.Common.DbConnectionStringBuilder, name As String) As Boolean
            For Each key As String In given.Keys
                If String.Equals(key.Replace(" ", ""), name, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' Recordsets already returned keep their rows and stay open, whereas ADO closes a
        ''' connection's open recordsets along with it.
        ''' </summary>
        Public Sub Close()
            If State <> ObjectStateEnum.adStateOpen Then Throw ObjectClosedError()
            If mTransaction IsNot Nothing Then
                mTransaction.Dispose()
                mTransaction = Nothing
            End If
            mConnection.Dispose()
            mConnection = Nothing
        End Sub

        ' A statement giving rows returns an open Recordset holding them all; any other returns a
        ' closed Recordset. Server errors come through as MySqlException with the server's message.
        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing,
                                Optional Options As Integer = -1) As Recordset
            Dim affected As Integer
            ' Options is ignored, so adExecuteNoRecords still reads and returns any rows the
            ' statement gives.
            Dim result As Recordset = Run(CommandText, Nothing, affected)
            RecordsAffected = affected
            Return result
        End Function

        Friend Function Run(sql As String, values As List(Of Object), ByRef affected As Integer) As Recordset
            If State <> ObjectStateEnum.adStateOpen Then
                Throw AdoError(ConnectionClosed, "The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            End If
            Using command As New MySqlCommand(sql, mConnection, mTransaction)
                command.CommandTimeout = CommandTimeout
                If values IsNot Nothing Then
                    For i As Integer = 0 To values.Count - 1
                        Dim value As Object = values(i)
                        If value Is Nothing Then value = DBNull.Value
                        command.Parameters.AddWithValue("@p" & i, value)
                    Next
                End If
                Using reader As MySqlDataReader = command.ExecuteReader()
                    Dim result As Recordset
                    If reader.FieldCount > 0 Then
                        Dim names(reader.FieldCount - 1) As String
                        For i As Integer = 0 To names.Length - 1
                            names(i) = reader.GetName(i)
                        Next
                        Dim rows As New List(Of Object())
                        While reader.Read()
                            Dim row(names.Length - 1) As Object
                            reader.GetValues(row)
                            rows.Add(row)
                        End While
                        result = New Recordset(names, rows)
                    Else
                        result = New Recordset()
                    End If
                    ' Later result sets are read past and dropped; ADO gives them through
                    ' Recordset.NextRecordset, which this Recordset lacks.
                    While reader.NextResult()
                    End While
                    affected = reader.RecordsAffected
                    Return result
                End Using
            End Using
        End Function

        ''' <summary>
        ''' A Sub here, so no nesting level is returned, unlike ADO's BeginTrans, which returns one.
        ''' </summary>
        Public Sub BeginTrans()
            If State <> ObjectStateEnum.adStateOpen Then Throw ObjectClosedError()
            mTransaction = mConnection.BeginTransaction()
        End Sub

        Public Sub CommitTrans()
            EndTransaction(True)
        End Sub

        Public Sub RollbackTrans()
            EndTransaction(False)
        End Sub

        Private Sub EndTransaction(commit As Boolean)
            If mTransaction Is Nothing Then
                Throw AdoError(BadArguments, "No transaction is active.")
            End If
            Try
                If commit Then mTransaction.Commit() Else mTransaction.Rollback()
            Finally
                mTransaction.Dispose()
                mTransaction = Nothing
            End Try
        End Sub
    End Class

    Public Class ConnectionClass
        Inherits Connection
    End Class

End Namespace
