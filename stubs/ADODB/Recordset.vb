' Stand-in for ADODB (the COM library, not to be had here): it hands the work on to
' MySqlConnector. Recordset holds rows already read by Connection.Execute into memory and
' moves forward over them; Fields reads the current row.

Namespace ADODB

    Public Class Recordset
        Private mNames As String()
        Private mRows As List(Of Object())
        Private mPosition As Integer
        Private mFields As Fields

        ' A new Recordset is closed, as with ADO.
        Public Sub New()
        End Sub

        Friend Sub New(names As String(), rows As List(Of Object()))
            mNames = names
            mRows = rows
            mPosition = 0
            mFields = New Fields(Me)
        End Sub

        ''' <summary>
        ''' A Recordset made with New stays closed for good, since this class has no Open method
        ''' such as ADO's has.
        ''' </summary>
        Public ReadOnly Property State As Integer
            Get
                If mRows Is Nothing Then Return ObjectStateEnum.adStateClosed
                Return ObjectStateEnum.adStateOpen
            End Get
        End Property

        Private Sub CheckOpen()
            If mRows Is Nothing Then Throw ObjectClosedError()
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                CheckOpen()
                Return mPosition >= mRows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                CheckOpen()
                Return mPosition < 0 OrElse mRows.Count = 0
            End Get
        End Property

        ''' <summary>
        ''' Always the number of rows read, even where ADO with a forward-only cursor reports -1.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                CheckOpen()
                Return mRows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                CheckOpen()
                Return mFields
            End Get
        End Property

        ''' <summary>
        ''' Forward only: there is no MovePrevious or MoveLast here, unlike ADO.
        ''' </summary>
        Public Sub MoveNext()
            If EOF Then Throw NoCurrentRecordError()
            mPosition += 1
        End Sub

        Public Sub MoveFirst()
            CheckOpen()
            If mRows.Count = 0 Then Throw NoCurrentRecordError()
            mPosition = 0
        End Sub

        Public Sub Close()
            CheckOpen()
            mRows = Nothing
            mNames = Nothing
            mFields = Nothing
        End Sub

        Friend ReadOnly Property Names As String()
            Get
                Return mNames
            End Get
        End Property

        Friend Function CurrentValue(ordinal As Integer) As Object
            CheckOpen()
            If mPosition < 0 OrElse mPosition >= mRows.Count Then Throw NoCurrentRecordError()
            Return mRows(mPosition)(ordinal)
        End Function

        Private Shared Function NoCurrentRecordError() As Exception
            Return AdoError(NoCurrentRecord, "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
        End Function
    End Class

    Public Class Fields
        Private ReadOnly mRecordset As Recordset

        Friend Sub New(owner As Recordset)
            mRecordset = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mRecordset.Names.Length
            End Get
        End Property

        ' By name (first match, case-insensitive) or by 0-based ordinal.
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim names As String() = mRecordset.Names
                Dim ordinal As Integer = -1
                If TypeOf Index Is String Then
                    For i As Integer = 0 To names.Length - 1
                        If String.Equals(names(i), CStr(Index), StringComparison.OrdinalIgnoreCase) Then
                            ordinal = i
                            Exit For
                        End If
                    Next
                ElseIf Index IsNot Nothing AndAlso IsNumeric(Index) Then
                    ordinal = Convert.ToInt32(Index)
                End If
                If ordinal < 0 OrElse ordinal >= names.Length Then
                    Throw AdoError(ItemNotFound, "Item cannot be found in the collection corresponding to the requested name or ordinal.")
                End If
                Return New Field(mRecordset, ordinal)
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly mRecordset As Recordset
        Private ReadOnly mOrdinal As Integer

        Friend Sub New(owner As Recordset, ordinal As Integer)
            mRecordset = owner
            mOrdinal = ordinal
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return mRecordset.Names(mOrdinal)
            End Get
        End Property

        ' The value in the current row: DBNull.Value for NULL, otherwise as MySqlConnector reads it.
        Public ReadOnly Property Value As Object
            Get
                ' Read-only here, whereas ADO's Field.Value can also be assigned to change the
                ' current row.
                Return mRecordset.CurrentValue(mOrdinal)
            End Get
        End Property
    End Class

End Namespace
