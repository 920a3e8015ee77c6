''' <summary>
''' Pesquisa de alterações e auditoria: as linhas que SalvarAuditoria gravou em uc_auditoria (banco da empresa),
''' medidor_auditoria e ramal_auditoria (banco da medição), pela tabela, pelo usuário (parte do nome) e pelo período
''' da gravação, a mais nova primeiro; cada linha traz a imagem do registro antes ou depois da alteração.
''' </summary>
Public Class frmPesquisaAuditoria

    '// na ordem de cmbTabela; uc fica no banco da empresa, as outras no da medição
    Private tabelas() As String = {"uc", "medidor", "ramal"}

    ''' <summary>
    ''' Defaults come from the database server's clock rather than the local PC's, so the period
    ''' opens on day 1 of the server's current month and ends on the server's current day.
    ''' </summary>
    Private Sub frmPesquisaAuditoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim data As Date = classPrincipal.GetDataHoraMySQL

        If Not IsNothing(Me.Owner) Then Me.Icon = Me.Owner.Icon
        cmbTabela.SelectedIndex = 0
        dtpDataInicial.Value = DateSerial(data.Year, data.Month, 1)
        dtpDataFinal.Value = data.Date
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Dim strTabela As String = "`" & tabelas(cmbTabela.SelectedIndex) & "_auditoria`"
        Dim strSQL As String
        Dim rs As ADODB.Recordset
        Dim resultado As New DataTable
        Dim colunas As New List(Of Integer)

        If Me.dtpDataInicial.Value.Date > Me.dtpDataFinal.Value.Date Then
            MsgBox("A data inicial não pode ser maior do que a data final!", MsgBoxStyle.Exclamation)
            Me.dtpDataInicial.Select()
            Exit Sub
        End If

        ' Index 0 (uc) stays unqualified. The other tables are prefixed with the measurement
        ' database name, with any backticks stripped from it so the quoting stays balanced.
        If cmbTabela.SelectedIndex > 0 Then strTabela = "`" & classPrincipal.strBD_Medicao.Replace("`", "") & "`." & strTabela
        strSQL = "SELECT `data_auditoria`, `evento_auditoria`, `nome_usuario_auditoria`, `protocolo`, `sub_protocolo`, `id_class_comercial`, `a`.* "
        ' The upper bound is exclusive and receives the end date plus one day. An end date of
        ' 10/05 becomes < 11/05 00:00, so the whole end day is covered.
        strSQL &= "FROM " & strTabela & " `a` WHERE `data_auditoria` >= ? AND `data_auditoria` < ? AND IFNULL(`nome_usuario_auditoria`, '') LIKE ? "
        strSQL &= "ORDER BY `id_auditoria` DESC"
        Try
            ' The user text is wrapped in % on both sides, so it matches anywhere in the name.
            ' Empty text matches every row, including null names, through the IFNULL.
            rs = classMySQL.ExecutarComParametros(strSQL, dtpDataInicial.Value.Date, dtpDataFinal.Value.Date.AddDays(1), "%" & txtUsuario.Text.Trim & "%")

            '// as colunas da auditoria vêm primeiro; `a`.* repete-as, e a repetição fica de fora
            For i As Integer = 0 To rs.Fields.Count - 1
                If Not resultado.Columns.Contains(rs.Fields(i).Name) Then
                    resultado.Columns.Add(rs.Fields(i).Name, GetType(String))
                    ' colunas keeps the source field index of each kept column, so column j of the
                    ' row reads field colunas(j).
                    colunas.Add(i)
                End If
            Next
            Do While Not rs.EOF
                Dim linha As DataRow = resultado.NewRow
                For j As Integer = 0 To colunas.Count - 1
                    ' Every value is stored as text: nulls become empty and dates become
                    ' dd/MM/yyyy HH:mm:ss, so grid sorting on these columns is textual.
                    Dim valor As Object = rs.Fields(colunas(j)).Value
                    If IsDBNull(valor) Then
                        linha(j) = ""
                    ElseIf TypeOf valor Is Date Then
                        linha(j) = Format(valor, "dd/MM/yyyy HH:mm:ss")
                    Else
                        linha(j) = valor.ToString
                    End If
                Next
                Select Case linha("evento_auditoria").ToString
                    Case "O" : linha("evento_auditoria") = "ANTES"
                    Case "U" : linha("evento_auditoria") = "DEPOIS"
                    Case "I" : linha("evento_auditoria") = "INCLUSÃO"
                End Select
                resultado.Rows.Add(linha)
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            ' After an error, the columns and rows added so far are still bound to the grid below.
            classMySQL.TratarErro("frmPesquisaAuditoria", strSQL, ex, True, False)
        End Try

        dgvAuditoria.DataSource = resultado
        ' There are no columns only when the query failed before returning fields. In that case
        ' the header lookups would find nothing.
        If resultado.Columns.Count > 0 Then
            dgvAuditoria.Columns("data_auditoria").HeaderText = "Data/Hora"
            dgvAuditoria.Columns("evento_auditoria").HeaderText = "Evento"
            dgvAuditoria.Columns("nome_usuario_auditoria").HeaderText = "Usuário"
            dgvAuditoria.Columns("protocolo").HeaderText = "Protocolo"
            dgvAuditoria.Columns("sub_protocolo").HeaderText = "Sub"
            dgvAuditoria.Columns("id_class_comercial").HeaderText = "Classificação"
        End If
        lblTotal.Text = resultado.Rows.Count & " registro(s)"
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

End Class
