' Stand-in for ADODB (the COM library, not to be had here): it hands the work on to
' MySqlConnector. Command runs CommandText with its "?" placeholders bound, in order, to the
' appended Parameters, so values travel as parameters and not inside the SQL text.

Namespace ADODB

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New Parameters()

        Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = DataTypeEnum.adEmpty,
                                        Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput,
                                        Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        ''' <summary>
        ''' Takes only RecordsAffected, whereas ADO's Execute also accepts a Parameters array and
        ''' Options, neither of which exists here.
        ''' </summary>
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing) As Recordset
            If ActiveConnection Is Nothing Then
                Throw AdoError(AdoErrors.ConnectionClosed, "The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            End If
            Dim placeholders As Integer
            Dim sql As String = NumberPlaceholders(CommandText, placeholders)
            If placeholders <> Parameters.Count Then
                Throw AdoError(BadArguments, "The command has " & placeholders & " placeholders but " & Parameters.Count & " parameters.")
            End If
            Dim affected As Integer
            ' Only each Parameter's Value reaches the driver, bound by position as @p0, @p1 and so
            ' on; Name, Type, Direction and Size are ignored, while ADO binds by the declared Type
            ' and Size.
            Dim result As Recordset = ActiveConnection.Run(sql, Parameters.Values(), affected)
            RecordsAffected = affected
            Return result
        End Function

        ' Turns each "?" outside quotes ('...', "...", `...`) into @p0, @p1, ... in order.
        Private Shared Function NumberPlaceholders(sql As String, ByRef count As Integer) As String
            Dim text As New System.Text.StringBuilder()
            Dim quote As Char = ChrW(0)
            count = 0
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                If quote <> ChrW(0) Then
                    text.Append(c)
                    If c = "\"c AndAlso quote <> "`"c AndAlso i + 1 < sql.Length Then
                        i += 1
                        text.Append(sql(i))
                    ElseIf c = quote Then
                        quote = ChrW(0)
                    End If
                ElseIf c = "'"c OrElse c = """"c OrElse c = "`"c Then
                    quote = c
                    text.Append(c)
                ElseIf c = "?"c Then
                    text.Append("@p").Append(count)
                    count += 1
                Else
                    text.Append(c)
                End If
                i += 1
            End While
            Return text.ToString()
        End Function
    End Class

    Public Class Parameters
        Private ReadOnly mItems As New List(Of Parameter)

        Public Sub Append(Item As Parameter)
            mItems.Add(Item)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Friend Function Values() As List(Of Object)
            Return mItems.Select(Function(p) p.Value).ToList()
        End Function
    End Class

    Public Class Parameter
        Public Property Name As String = ""
        Public Property Type As DataTypeEnum
        Public Property Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput
        Public Property Size As Integer
        Public Property Value As Object
    End Class

End Namespace
