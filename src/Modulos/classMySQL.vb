Namespace Global.Modulos

    Partial Public Module classMySQL

        '// sessão única com o servidor MySQL: todas as consultas, comandos e transações passam por ela
        Public dbConnection As ADODB.Connection

#Region "CONEXÃO"

        ''' <summary>
        ''' Abre dbConnection no servidor informado (pBanco vazio = sem banco padrão). False quando não conecta.
        ''' </summary>
        Public Function Conectar(ByVal pHost As String, ByVal pPorta As String, ByVal pBanco As String, ByVal pUsuario As String, ByVal pSenha As String) As Boolean
            Try
                Desconectar()
                dbConnection = New ADODB.Connection
                dbConnection.Open("DRIVER={MySQL ODBC 5.1 Driver};SERVER=" & pHost & ";PORT=" & pPorta & ";DATABASE=" & pBanco & ";UID=" & pUsuario & ";PWD=" & pSenha & ";OPTION=3")
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Sub Desconectar()
            If dbConnection IsNot Nothing Then
                If dbConnection.State = ADODB.ObjectStateEnum.adStateOpen Then dbConnection.Close()
            End If
        End Sub

#End Region

#Region "CONSULTAS E COMANDOS"

        ''' <summary>
        ''' Abre pRecordset com o resultado de pSql (lido inteiro, RecordCount exato). True quando a consulta rodou,
        ''' mesmo sem linhas. Na falha, pMostrarErro exibe a mensagem e pGravarErro grava no log de erros.
        ''' </summary>
        Public Function Consultar(ByVal pSql As String, ByRef pRecordset As ADODB.Recordset, Optional ByVal pMostrarErro As Boolean = True, Optional ByVal pGravarErro As Boolean = True) As Boolean
            Try
                If pRecordset Is Nothing Then pRecordset = New ADODB.Recordset
                If pRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then pRecordset.Close()
                pRecordset.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                pRecordset.Open(pSql, dbConnection, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                Return True
            Catch ex As Exception
                TratarErro("Consultar", pSql, ex, pMostrarErro, pGravarErro)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Executa pSql em dbConnection; pRegistrosAfetados recebe o número de linhas alteradas.
        ''' Os dois indicadores valem como em Consultar.
        ''' </summary>
        Public Function Executar(ByVal pSql As String, Optional ByVal pMostrarErro As Boolean = True, Optional ByVal pGravarErro As Boolean = True, Optional ByRef pRegistrosAfetados As Integer = 0) As Boolean
            Dim afetados As Object = Nothing
            Try
                dbConnection.Execute(pSql, afetados)
                pRegistrosAfetados = CInt(afetados)
                Return True
            Catch ex As Exception
                pRegistrosAfetados = 0
                TratarErro("Executar", pSql, ex, pMostrarErro, pGravarErro)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Comando com marcadores ? preenchidos por pValores, na mesma sessão (o SQL novo dos módulos passa por aqui).
        ''' Devolve o resultado, fechado quando o comando não retorna linhas; as falhas sobem para quem chamou.
        ''' </summary>
        Friend Function ExecutarComParametros(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = dbConnection
            cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
            cmd.CommandText = pSql
            For Each valor As Object In pValores
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adEmpty, ADODB.ParameterDirectionEnum.adParamInput, 0, valor))
            Next
            Return cmd.Execute()
        End Function

        ''' <summary>
        ''' Mostra e/ou grava a falha de uma função de banco, no texto que as telas também usam ("Erro na função ...").
        ''' </summary>
        Friend Sub TratarErro(ByVal pFuncao As String, ByVal pSql As String, ByVal pErro As Exception, ByVal pMostrarErro As Boolean, ByVal pGravarErro As Boolean)
            If pMostrarErro Then
                MessageBox.Show("Erro: " & pErro.Message, classPrincipal.strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If pGravarErro Then
                classPrincipal.GravaErro("Erro na função " & pFuncao & "(" & classPrincipal.strBD_MelreLia & "): " & pErro.Message, pSql)
            End If
        End Sub

        ''' <summary>
        ''' Liga o resultado de pSql à grade; os nomes das colunas são os apelidos do SQL. Colunas sem nenhum valor
        ''' (as de imagem, img_*) ficam como colunas de imagem, para as telas porem ali os ícones de situação.
        ''' pValores, quando dados, preenchem os marcadores ? de pSql, como em ExecutarComParametros.
        ''' </summary>
        Public Sub FillDataGrid(ByVal pSql As String, ByVal pDataGridView As DataGridView, ByVal ParamArray pValores() As Object)
            Dim rs As New ADODB.Recordset
            Dim tabela As New DataTable
            Dim linhas As New List(Of Object())
            Dim consultou As Boolean = False

            If pValores.Length = 0 Then
                consultou = Consultar(pSql, rs, True, True)
            Else
                Try
                    rs = ExecutarComParametros(pSql, pValores)
                    consultou = True
                Catch ex As Exception
                    TratarErro("FillDataGrid", pSql, ex, True, True)
                End Try
            End If
            If consultou Then
                If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                    Dim n As Integer = rs.Fields.Count
                    Do While Not rs.EOF
                        Dim valores(n - 1) As Object
                        For i As Integer = 0 To n - 1
                            valores(i) = rs.Fields(i).Value
                        Next
                        linhas.Add(valores)
                        rs.MoveNext()
                    Loop
                    For i As Integer = 0 To n - 1
                        Dim tipo As Type = GetType(Image)
                        For Each valores As Object() In linhas
                            If Not IsDBNull(valores(i)) Then
                                tipo = valores(i).GetType
                                Exit For
                            End If
                        Next
                        Dim nome As String = rs.Fields(i).Name
                        Dim k As Integer = 1
                        While tabela.Columns.Contains(nome)
                            nome = rs.Fields(i).Name & "_" & k
                            k += 1
                        End While
                        tabela.Columns.Add(nome, tipo)
                    Next
                    For Each valores As Object() In linhas
                        tabela.Rows.Add(valores)
                    Next
                    rs.Close()
                End If
            End If

            ' Célula de imagem ainda sem ícone: mostra nada (o Mono não formata DBNull como Image e falharia ao medir ou pintar).
            RemoveHandler pDataGridView.CellFormatting, AddressOf ImagemSemValor
            AddHandler pDataGridView.CellFormatting, AddressOf ImagemSemValor
            pDataGridView.DataSource = tabela
            For Each dc As DataColumn In tabela.Columns
                If dc.DataType Is GetType(Image) AndAlso pDataGridView.Columns.Contains(dc.ColumnName) Then
                    Dim coluna As DataGridViewColumn = pDataGridView.Columns(dc.ColumnName)
                    If Not TypeOf coluna Is DataGridViewImageColumn Then
                        Dim indice As Integer = coluna.Index
                        pDataGridView.Columns.Remove(coluna)
                        coluna = New DataGridViewImageColumn With {.Name = dc.ColumnName, .HeaderText = dc.ColumnName, .DataPropertyName = dc.ColumnName}
                        pDataGridView.Columns.Insert(indice, coluna)
                    End If
                    coluna.DefaultCellStyle.NullValue = Nothing
                End If
            Next
        End Sub

        Private Sub ImagemSemValor(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If IsDBNull(e.Value) AndAlso TypeOf CType(sender, DataGridView).Columns(e.ColumnIndex) Is DataGridViewImageColumn Then
                e.Value = Nothing
                e.FormattingApplied = True
            End If
        End Sub

#End Region

#Region "TRANSAÇÕES"

        Public Sub StartTransaction()
            Executar("START TRANSACTION", True, True, 0)
        End Sub

        Public Sub Commit()
            Executar("COMMIT", True, True, 0)
        End Sub

        Public Sub Rollback()
            Executar("ROLLBACK", True, True, 0)
        End Sub

#End Region

        ''' <summary>
        ''' Chamado ao escolher a empresa, depois de lidos os nomes dos bancos de integração: recomeça o nome do banco
        ''' próprio do sistema (vazio = o da empresa escolhida, que frmSelecionarRegional põe em seguida).
        ''' </summary>
        Public Sub Inicializa_Dados_Integracao(ByVal pBancoMelreLia As String)
            classPrincipal.strBD_MelreLia = pBancoMelreLia
        End Sub

    End Module

End Namespace
