' Stand-in for ADODB written for this project: the ADO enums that MelreLia names.
Namespace ADODB

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
        adCmdUnknown = 8
    End Enum

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    ' A class of constants, not an Enum: a file that imports it (Imports ADODB.DataTypeEnum) would
    ' otherwise see System.Enum.Format in place of Strings.Format.
    Public NotInheritable Class DataTypeEnum
        Public Const adEmpty As Integer = 0
        Public Const adDouble As Integer = 5
        Public Const adBoolean As Integer = 11
        Public Const adBigInt As Integer = 20
        Public Const adNumeric As Integer = 131
        Public Const adDBTimeStamp As Integer = 135
        Public Const adVarChar As Integer = 200
        Public Const adLongVarChar As Integer = 201
        Public Const adLongVarWChar As Integer = 203
        Public Const adLongVarBinary As Integer = 205

        Private Sub New()
        End Sub
    End Class

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum StreamTypeEnum
        adTypeBinary = 1
        adTypeText = 2
    End Enum

End Namespace
