' Stand-in for ADODB written for this project: Connection over one MySqlConnector session.
Imports MySqlConnector

Namespace ADODB

    Public Class Connection

        Private _conexao As MySqlConnection
        Private ReadOnly _erros As New Errors()

        Public Property ConnectionString As String = ""

        Public ReadOnly Property Errors As Errors
            Get
                Return _erros
            End Get
        End Property

        Public ReadOnly Property State As Integer
            Get
                If _conexao IsNot Nothing AndAlso _conexao.State = System.Data.ConnectionState.Open Then Return ObjectStateEnum.adStateOpen
                Return ObjectStateEnum.adStateClosed
            End Get
        End Property

        ' Takes the ODBC form DRIVER={…};SERVER=…;PORT=…;DATABASE=…;UID=…;PWD=…;OPTION=…
        ' and keeps SERVER, PORT, DATABASE, UID and PWD.
        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "", Optional Password As String = "", Optional Options As Integer = -1)
            If State = ObjectStateEnum.adStateOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Dim csb As New MySqlConnectionStringBuilder()
            For Each par In LerPares(Me.ConnectionString)
                Select Case par.Key.ToUpperInvariant()
                    Case "SERVER" : csb.Server = par.Value
                    Case "PORT" : If par.Value <> "" Then csb.Port = CUInt(par.Value)
                    Case "DATABASE" : csb.Database = par.Value
                    Case "UID" : csb.UserID = par.Value
                    Case "PWD" : csb.Password = par.Value
                End Select
            Next
            If UserID <> "" Then csb.UserID = UserID
            If Password <> "" Then csb.Password = Password
            ' The session speaks utf8mb4 (MySqlConnector always does); the server converts its latin1 text.
            ' TINYINT(1) and CHAR(36) stay numbers and text; dates come as MySqlDateTime, which the
            ' Recordset turns into DateTime (zero dates too); SQL text may use @variables; no time limit;
            ' Close really ends the session.
            csb.TreatTinyAsBoolean = False
            csb.GuidFormat = MySqlGuidFormat.None
            csb.AllowZeroDateTime = True
            csb.AllowUserVariables = True
            csb.DefaultCommandTimeout = 0
            csb.Pooling = False
            Dim nova As New MySqlConnection(csb.ConnectionString)
            Try
                nova.Open()
            Catch ex As Exception
                nova.Dispose()
                _erros.Registrar(ex)
                Throw
            End Try
            _conexao = nova
        End Sub

        Public Sub Close()
            ' Closing a connection that is not open does nothing here, where ADO raises an error.
            If _conexao IsNot Nothing Then
                _conexao.Dispose()
                _conexao = Nothing
            End If
        End Sub

        ''' <summary>
        ''' Options is ignored, unlike ADO, where it carries the command type and flags such as
        ''' adExecuteNoRecords.
        ''' </summary>
        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = -1) As Recordset
            Dim rs As New Recordset()
            RecordsAffected = Executar(CommandText, Nothing, rs)
            Return rs
        End Function

        ' Runs sql (positional ? markers take valores) on the session; the first result set fills rs
        ' (rs stays closed when there is none). Returns the number of rows changed.
        Friend Function Executar(sql As String, valores As IList(Of Object), rs As Recordset) As Integer
            Try
                If State <> ObjectStateEnum.adStateOpen Then
                    Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
                End If
                Using cmd As New MySqlCommand(sql, _conexao)
                    If valores IsNot Nothing Then
                        For Each v In valores
                            cmd.Parameters.Add(New MySqlParameter() With {.Value = If(v, DBNull.Value)})
                        Next
                    End If
                    Using leitor = cmd.ExecuteReader()
                        Dim lido As Boolean = False
                        Do
                            ' Later result sets are read past and lost, where ADO would reach them
                            ' through NextRecordset.
                            If Not lido AndAlso leitor.FieldCount > 0 Then
                                rs.Preencher(leitor, Me)
                                lido = True
                            End If
                        Loop While leitor.NextResult()
                        Return leitor.RecordsAffected
                    End Using
                End Using
            Catch ex As Exception
                _erros.Registrar(ex)
                Throw
            End Try
        End Function

        Private Shared Iterator Function LerPares(texto As String) As IEnumerable(Of KeyValuePair(Of String, String))
            Dim i As Integer = 0
            While i < texto.Length
                Dim igual = texto.IndexOf("="c, i)
                If igual < 0 Then Exit While
                Dim chave = texto.Substring(i, igual - i).Trim()
                Dim valor As String
                Dim j = igual + 1
                If j < texto.Length AndAlso texto(j) = "{"c Then
                    Dim fim = texto.IndexOf("}"c, j)
                    If fim < 0 Then fim = texto.Length
                    valor = texto.Substring(j + 1, fim - j - 1)
                    j = texto.IndexOf(";"c, fim)
                Else
                    Dim fim = texto.IndexOf(";"c, j)
                    If fim < 0 Then fim = texto.Length
                    valor = texto.Substring(j, fim - j).Trim()
                    j = fim
                End If
                If chave <> "" Then Yield New KeyValuePair(Of String, String)(chave, valor)
                If j < 0 Then Exit While
                i = j + 1
            End While
        End Function

    End Class

    Public Class Errors

        Private ReadOnly _mensagens As New List(Of String)

        Public ReadOnly Property Count As Integer
            Get
                Return _mensagens.Count
            End Get
        End Property

        Public Sub Clear()
            _mensagens.Clear()
        End Sub

        ''' <summary>
        ''' ADO's Errors collection holds Error objects with number, description and source; this
        ''' stub keeps only the message text of the last failure and gives it through ToString.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return String.Join(vbCrLf, _mensagens)
        End Function

        ' As ADO does, a new failure replaces the errors of the last one.
        Friend Sub Registrar(ex As Exception)
            _mensagens.Clear()
            _mensagens.Add(ex.Message)
        End Sub

    End Class

End Namespace
