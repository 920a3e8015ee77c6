' Stand-in for ADODB written for this project: a Recordset read whole and kept disconnected.
Imports MySqlConnector

Namespace ADODB

    Public Class Recordset

        Private Structure Origem
            Public Esquema As String
            Public Tabela As String
            Public Coluna As String
            Public Chave As Boolean
        End Structure

        ' ADO gives a TIME column as a time of day on its zero date.
        Private Shared ReadOnly DataZeroOle As New DateTime(1899, 12, 30)

        Private ReadOnly _fields As New Fields(Me)
        Private _origens As Origem()
        Private _tipos As Type()
        Private ReadOnly _linhas As New List(Of Object())
        Private ReadOnly _alterados As New HashSet(Of Integer)
        Private _posicao As Integer
        Private _aberto As Boolean
        Private _conexao As Connection

        ''' <summary>
        ''' Stored but never read: every recordset is read whole into memory whatever location is
        ''' set.
        ''' </summary>
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer

        Public Sub Open(Source As Object, Optional ActiveConnection As Object = Nothing, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional Options As Integer = -1)
            If _aberto Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            ' Only a Connection object is accepted, where ADO also takes a connection string;
            ' CursorType, LockType and Options are ignored, so every recordset is static and can
            ' be updated.
            Dim cn = TryCast(ActiveConnection, Connection)
            If cn Is Nothing Then Throw New ArgumentException("The connection cannot be used to perform this operation.", "ActiveConnection")
            cn.Executar(CStr(Source), Nothing, Me)
        End Sub

        Public Sub Close()
            ' Closing a closed recordset does nothing here, where ADO raises an error.
            _aberto = False
            _linhas.Clear()
            _alterados.Clear()
            _fields.Limpar()
        End Sub

        Public ReadOnly Property State As Integer
            Get
                Return If(_aberto, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                ' Always the real row count, where ADO gives -1 for a forward-only cursor.
                ExigirAberto()
                Return _linhas.Count
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                ExigirAberto()
                Return _posicao >= _linhas.Count
            End Get
        End Property

        ' 1-based; -3 (adPosEOF) past the last row.
        Public ReadOnly Property AbsolutePosition As Integer
            Get
                Return If(EOF, -3, _posicao + 1)
            End Get
        End Property

        Public Sub MoveFirst()
            ExigirAberto()
            _posicao = 0
        End Sub

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            _posicao += 1
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return _fields
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return _fields(Index)
            End Get
        End Property

        ' Writes the changed fields of the current row back to their table, found by its primary key.
        Public Sub Update()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            If _alterados.Count = 0 Then Exit Sub
            Dim linha = _linhas(_posicao)
            Dim primeiro = _origens(_alterados.First())
            Dim sets As New List(Of String), chaves As New List(Of String), valores As New List(Of Object)
            For Each i In _alterados
                If _origens(i).Tabela = "" OrElse _origens(i).Tabela <> primeiro.Tabela OrElse _origens(i).Esquema <> primeiro.Esquema Then
                    Throw New InvalidOperationException("Insufficient base table information for updating or refreshing.")
                End If
                sets.Add(Nome(_origens(i).Coluna) & " = ?")
                valores.Add(linha(i))
            Next
            For i = 0 To _origens.Length - 1
                If _origens(i).Chave AndAlso _origens(i).Tabela = primeiro.Tabela AndAlso _origens(i).Esquema = primeiro.Esquema Then
                    chaves.Add(Nome(_origens(i).Coluna) & " = ?")
                    valores.Add(linha(i))
                End If
            Next
            If chaves.Count = 0 Then Throw New InvalidOperationException("Insufficient key column information for updating or refreshing.")
            Dim sql = "UPDATE " & If(primeiro.Esquema = "", "", Nome(primeiro.Esquema) & ".") & Nome(primeiro.Tabela) &
                      " SET " & String.Join(", ", sets) & " WHERE " & String.Join(" AND ", chaves)
            ' The count of rows changed is not checked, where ADO raises an error when the row
            ' cannot be found for updating.
            _conexao.Executar(sql, valores, New Recordset())
            _alterados.Clear()
        End Sub

        Friend Sub Preencher(leitor As MySqlDataReader, conexao As Connection)
            Close()
            _conexao = conexao
            Dim esquema = leitor.GetColumnSchema()
            ReDim _origens(leitor.FieldCount - 1)
            ReDim _tipos(leitor.FieldCount - 1)
            Dim nomes As New List(Of String)
            For i = 0 To leitor.FieldCount - 1
                nomes.Add(leitor.GetName(i))
                _origens(i).Esquema = If(esquema(i).BaseSchemaName, "")
                _origens(i).Tabela = If(esquema(i).BaseTableName, "")
                _origens(i).Coluna = If(esquema(i).BaseColumnName, leitor.GetName(i))
                _origens(i).Chave = esquema(i).IsKey.GetValueOrDefault()
                _tipos(i) = leitor.GetFieldType(i)
            Next
            While leitor.Read()
                Dim linha(leitor.FieldCount - 1) As Object
                leitor.GetValues(linha)
                For i = 0 To linha.Length - 1
                    If TypeOf linha(i) Is MySqlDateTime Then
                        Dim d = DirectCast(linha(i), MySqlDateTime)
                        ' Zero and partly zero dates read as DateTime.MinValue.
                        linha(i) = If(d.IsValidDateTime, d.GetDateTime(), DateTime.MinValue)
                    ElseIf TypeOf linha(i) Is TimeSpan Then
                        linha(i) = DataZeroOle.Add(DirectCast(linha(i), TimeSpan))
                    End If
                Next
                _linhas.Add(linha)
            End While
            _fields.Montar(nomes)
            _posicao = 0
            _aberto = True
        End Sub

        Friend Function LerValor(indice As Integer) As Object
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return _linhas(_posicao)(indice)
        End Function

        ' The ADO type of a column, from the .NET type the server's column reads as.
        Friend Function Tipo(indice As Integer) As Integer
            ' Each integer type, and any code not listed, reads as adBigInt, where ADO reports the
            ' column's own type such as adInteger or adTinyInt.
            Select Case Type.GetTypeCode(_tipos(indice))
                Case TypeCode.String, TypeCode.Char : Return DataTypeEnum.adVarChar
                Case TypeCode.DateTime : Return DataTypeEnum.adDBTimeStamp
                Case TypeCode.Boolean : Return DataTypeEnum.adBoolean
                Case TypeCode.Decimal : Return DataTypeEnum.adNumeric
                Case TypeCode.Double, TypeCode.Single : Return DataTypeEnum.adDouble
                Case TypeCode.Object : Return DataTypeEnum.adLongVarBinary
                Case Else : Return DataTypeEnum.adBigInt
            End Select
        End Function

        Friend Sub GravarValor(indice As Integer, valor As Object)
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            ' The value is kept as given, where ADO converts it to the field's type and rejects
            ' one that does not fit.
            _linhas(_posicao)(indice) = If(valor, DBNull.Value)
            _alterados.Add(indice)
        End Sub

        Private Sub ExigirAberto()
            If Not _aberto Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        End Sub

        Private Shared Function Nome(identificador As String) As String
            Return "`" & identificador.Replace("`", "``") & "`"
        End Function

    End Class

    Public Class RecordsetClass
        Inherits Recordset
    End Class

    Public Class Fields

        Private ReadOnly _recordset As Recordset
        Private ReadOnly _lista As New List(Of Field)
        Private ReadOnly _porNome As New Dictionary(Of String, Field)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(recordset As Recordset)
            _recordset = recordset
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _lista.Count
            End Get
        End Property

        ' By name (any case) or by 0-based position.
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim f As Field = Nothing
                If TypeOf Index Is String Then
                    If _porNome.TryGetValue(DirectCast(Index, String), f) Then Return f
                ElseIf Index IsNot Nothing AndAlso IsNumeric(Index) Then
                    Dim n = CInt(Index)
                    If n >= 0 AndAlso n < _lista.Count Then Return _lista(n)
                End If
                Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
            End Get
        End Property

        Friend Sub Montar(nomes As List(Of String))
            Limpar()
            For i = 0 To nomes.Count - 1
                Dim f As New Field(_recordset, i, nomes(i))
                _lista.Add(f)
                If Not _porNome.ContainsKey(nomes(i)) Then _porNome.Add(nomes(i), f)
            Next
        End Sub

        Friend Sub Limpar()
            _lista.Clear()
            _porNome.Clear()
        End Sub

    End Class

    Public Class Field

        Private ReadOnly _recordset As Recordset
        Private ReadOnly _indice As Integer

        Friend Sub New(recordset As Recordset, indice As Integer, nome As String)
            _recordset = recordset
            _indice = indice
            Me.Name = nome
        End Sub

        Public ReadOnly Property Name As String

        ' DataTypeEnum of the column.
        Public ReadOnly Property Type As Integer
            Get
                Return _recordset.Tipo(_indice)
            End Get
        End Property

        ' The value in the recordset's current row: DBNull for NULL.
        Public Property Value As Object
            Get
                Return _recordset.LerValor(_indice)
            End Get
            Set(valor As Object)
                _recordset.GravarValor(_indice, valor)
            End Set
        End Property

        Public Shared Narrowing Operator CType(f As Field) As Integer
            Return CInt(f.Value)
        End Operator

    End Class

End Namespace
