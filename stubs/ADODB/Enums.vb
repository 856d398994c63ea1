' Stand-in for ADODB (the COM library, not to be had here): it hands the work on to
' MySqlConnector. This file holds the few enumerations the program and new code use.

Namespace ADODB

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum DataTypeEnum
        adEmpty = 0
        adSmallInt = 2
        adInteger = 3
        adSingle = 4
        adDouble = 5
        adCurrency = 6
        adDate = 7
        adBoolean = 11
        adVariant = 12
        adDecimal = 14
        adBigInt = 20
        adChar = 129
        adNumeric = 131
        adDBDate = 133
        adDBTimeStamp = 135
        adVarChar = 200
        adLongVarChar = 201
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    ' Errors raised by the stand-in itself carry ADO's numbers, so Err.Number reads as with ADO
    ' (a COMException with an HRESULT of facility 0x0A maps back to the plain number).
    Friend Module AdoErrors
        Friend Const ObjectClosed As Integer = 3704
        Friend Const ObjectOpen As Integer = 3705
        Friend Const ConnectionClosed As Integer = 3709
        Friend Const NoCurrentRecord As Integer = 3021
        Friend Const ItemNotFound As Integer = 3265
        Friend Const BadArguments As Integer = 3001

        Friend Function AdoError(number As Integer, message As String) As Exception
            Return New System.Runtime.InteropServices.COMException(message, &H800A0000 Or number)
        End Function

        Friend Function ObjectClosedError() As Exception
            Return AdoError(ObjectClosed, "Operation is not allowed when the object is closed.")
        End Function
    End Module

End Namespace
