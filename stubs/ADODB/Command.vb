' Stand-in for ADODB written for this project: Command with positional ? parameters.
Namespace ADODB

    Public Class Command

        Public Property ActiveConnection As Connection
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdUnknown
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New Parameters()

        Public Function CreateParameter(Optional Name As String = "", Optional Type As Integer = DataTypeEnum.adEmpty, Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
            Return New Parameter() With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        ' Runs CommandText on the connection's session, the parameters filling its ? markers in order.
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing) As Recordset
            If ActiveConnection Is Nothing Then Throw New InvalidOperationException("The connection cannot be used to perform this operation.")
            Dim rs As New Recordset()
            RecordsAffected = ActiveConnection.Executar(CommandText, Parameters.Valores(), rs)
            Return rs
        End Function

    End Class

    Public Class Parameters

        Private ReadOnly _lista As New List(Of Parameter)

        Public Sub Append(Parameter As Object)
            _lista.Add(DirectCast(Parameter, Parameter))
        End Sub

        Friend Function Valores() As IList(Of Object)
            ' Only each parameter's Value reaches the server, bound by position; Name, Type, Size
            ' and Direction are ignored, unlike ADO, which converts the value to the parameter's
            ' Type.
            Return _lista.ConvertAll(Function(p) p.Value)
        End Function

    End Class

    Public Class Parameter
        Public Property Name As String = ""
        Public Property Type As Integer
        Public Property Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput
        Public Property Size As Integer
        Public Property Value As Object
    End Class

End Namespace
