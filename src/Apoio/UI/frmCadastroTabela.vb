Imports ADODB

Namespace Global.Apoio.UI

    ''' <summary>
    ''' Tela comum de cadastro de uma tabela: lista as linhas e inclui, altera e exclui uma de cada vez.
    ''' Uso (as telas de Cadastro.UI e Medicao.UI são subclasses pequenas):
    '''   Public Class frmCadastroNacionalidade
    '''       Inherits Apoio.UI.frmCadastroTabela
    '''       Public Sub New()
    '''           MyBase.New("", "nacionalidade", "id", "Cadastro de Nacionalidades")
    '''           AdicionarCampo("descricao", "Descrição")
    '''       End Sub
    '''   End Class
    ''' - pBanco: o banco da tabela (strBD_Medicao, strBD_Almox, …); vazio = o banco da empresa escolhida.
    ''' - pCampoChave: a chave. Quando não é um dos campos adicionados, é AUTO_INCREMENT (o banco numera);
    '''   quando é, o usuário a informa. Várias colunas separadas por vírgula (tabelas de ligação sem id).
    ''' - AdicionarCampo(campo, legenda[, tipo]): uma coluna editada (Texto, TextoLongo, TextoRtf, Numero, Data,
    '''   Marcador 0/1). A descrição é a coluna "descricao" (sem ela, o primeiro campo): vazia, é recusada ao salvar.
    ''' - AdicionarCampoOpcoes(campo, legenda, opção, opção, …): coluna de texto escolhida entre valores fixos.
    ''' - AdicionarCampoLista(campo, legenda, banco, tabela, campoId, campoDescricao[, campoCopiaDescricao]): coluna
    '''   que aponta para outra tabela (id_municipio de um distrito, …), escolhida numa lista com as linhas dela;
    '''   campoCopiaDescricao (opcional) recebe também a descrição escolhida (descricao_municipio, …).
    ''' Os controles criados chamam-se txt/cmb/chk/dtp/rtf + nome da coluna (txtdescricao, cmbid_municipio, …).
    ''' </summary>
    Public Class frmCadastroTabela

        ''' <summary>
        ''' Decides which control AdicionarCampo creates, how TextoCampo shows the value in the
        ''' list, and how ValorCampo and MostrarCampo convert it. Marcador is stored as 1 or 0.
        ''' </summary>
        Public Enum TipoCampo
            Texto
            TextoLongo
            TextoRtf
            Numero
            Data
            Marcador
        End Enum

        ''' <summary>
        ''' One edited column. A non-empty tabelaLista makes it a lookup column, and a non-Nothing
        ''' opcoes makes it a fixed-choice column. ValorCampo and MostrarCampo test these, in that
        ''' order, before tipo; TextoCampo tests only tabelaLista.
        ''' </summary>
        Private Class Campo
            Public nome As String
            Public legenda As String
            Public tipo As TipoCampo
            ''' <summary>
            ''' Created by the AdicionarCampo* methods and placed on pnlCampos by IncluirControle.
            ''' Every read and write of the value goes through this control.
            ''' </summary>
            Public controle As Control
            '// coluna que aponta para outra tabela
            Public bancoLista As String = ""
            Public tabelaLista As String = ""
            Public campoIdLista As String = ""
            Public campoDescricaoLista As String = ""
            Public campoCopiaDescricao As String = ""
            Public opcoes() As String
        End Class

        Private strBanco As String = ""
        Private strTabela As String = ""
        ''' <summary>
        ''' Key column names with spaces removed: "id_a, id_b" becomes {"id_a", "id_b"}. This order
        ''' is also the order of chaveAtual.
        ''' </summary>
        Private strCampoChave() As String = {}
        ''' <summary>
        ''' Field order sets the order of the SELECT columns after the read-only keys, of the list
        ''' columns, and of the INSERT/UPDATE columns. The first field also sorts the list.
        ''' </summary>
        Private lstCampos As New List(Of Campo)
        '// chave da linha em edição (Nothing = linha nova)
        Private chaveAtual() As Object = Nothing

        Public Sub New()
            InitializeComponent()
        End Sub

        Protected Sub New(ByVal pBanco As String, ByVal pTabela As String, ByVal pCampoChave As String, ByVal pTitulo As String)
            Me.New()
            strBanco = pBanco
            strTabela = pTabela
            strCampoChave = Split(Replace(pCampoChave, " ", ""), ",")
            ' Name becomes the subclass's type name, such as frmCadastroNacionalidade, not
            ' frmCadastroTabela.
            Me.Name = Me.GetType.Name
            Me.Text = pTitulo
        End Sub

        Protected Sub AdicionarCampo(ByVal pCampo As String, ByVal pLegenda As String, Optional ByVal pTipo As TipoCampo = TipoCampo.Texto)
            Dim c As New Campo With {.nome = pCampo, .legenda = pLegenda, .tipo = pTipo}
            Select Case pTipo
                Case TipoCampo.Marcador
                    c.controle = New CheckBox With {.Name = "chk" & pCampo, .Text = pLegenda, .AutoSize = True}
                Case TipoCampo.Data
                    c.controle = New DateTimePicker With {.Name = "dtp" & pCampo, .Format = DateTimePickerFormat.Short, .Width = 120}
                Case TipoCampo.TextoLongo
                    c.controle = New TextBox With {.Name = "txt" & pCampo, .Multiline = True, .ScrollBars = ScrollBars.Vertical, .Width = 440, .Height = 120}
                Case TipoCampo.TextoRtf
                    c.controle = New RichTextBox With {.Name = "rtf" & pCampo, .Width = 440, .Height = 160}
                Case TipoCampo.Numero
                    c.controle = New TextBox With {.Name = "txt" & pCampo, .Width = 120}
                    AddHandler c.controle.KeyPress, AddressOf CampoNumero_KeyPress
                Case Else
                    c.controle = New TextBox With {.Name = "txt" & pCampo, .Width = 440}
            End Select
            IncluirControle(c)
        End Sub

        Protected Sub AdicionarCampoLista(ByVal pCampo As String, ByVal pLegenda As String, ByVal pBancoLista As String, ByVal pTabelaLista As String, ByVal pCampoIdLista As String, ByVal pCampoDescricaoLista As String, Optional ByVal pCampoCopiaDescricao As String = "")
            Dim c As New Campo With {.nome = pCampo, .legenda = pLegenda, .tipo = TipoCampo.Texto, _
                                     .bancoLista = pBancoLista, .tabelaLista = pTabelaLista, .campoIdLista = pCampoIdLista, _
                                     .campoDescricaoLista = pCampoDescricaoLista, .campoCopiaDescricao = pCampoCopiaDescricao}
            ' DropDownList lets the user only pick rows from the other table. The combo is filled
            ' in Load, not here.
            c.controle = New ComboBox With {.Name = "cmb" & pCampo, .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 440}
            IncluirControle(c)
        End Sub

        Protected Sub AdicionarCampoOpcoes(ByVal pCampo As String, ByVal pLegenda As String, ByVal ParamArray pOpcoes() As String)
            Dim c As New Campo With {.nome = pCampo, .legenda = pLegenda, .tipo = TipoCampo.Texto, .opcoes = pOpcoes}
            Dim cmb As New ComboBox With {.Name = "cmb" & pCampo, .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 250}
            ' The option strings are both the items shown and the values written. MostrarCampo
            ' finds them again with Array.IndexOf, which is case-sensitive.
            cmb.Items.AddRange(pOpcoes)
            c.controle = cmb
            IncluirControle(c)
        End Sub

        '// chaves que não são campos (lidas, não editadas): vêm antes dos campos em cada linha lida
        Private Function ChavesSomenteLidas() As List(Of String)
            ' Keys whose name matches no field, ignoring case. With key "id" and fields descricao
            ' and sigla, the result is {"id"}: it is read and listed but never edited or inserted.
            Return New List(Of String)(Array.FindAll(strCampoChave, Function(k) IndiceCampo(k) < 0))
        End Function

        Private Function IndiceCampo(ByVal pNome As String) As Integer
            Return lstCampos.FindIndex(Function(c) String.Equals(c.nome, pNome, StringComparison.OrdinalIgnoreCase))
        End Function

        Private Sub frmCadastroTabela_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            If Me.Owner IsNot Nothing Then Me.Icon = Me.Owner.Icon
            ' The panel fits the last control's bottom plus 10 pixels, at most 420. The list gets
            ' the 240 pixels added below it.
            If lstCampos.Count > 0 Then pnlCampos.Height = Math.Min(lstCampos(lstCampos.Count - 1).controle.Bottom + 10, 420)
            Me.ClientSize = New Size(Me.ClientSize.Width, ToolStrip1.Height + pnlCampos.Height + 240)

            lvRegistros.Columns.Clear()
            For Each k As String In ChavesSomenteLidas()
                ' Read-only key columns come first, as in each row's Tag array. A key named "id"
                ' is captioned Código.
                lvRegistros.Columns.Add(If(k = "id", "Código", k), 70, HorizontalAlignment.Right)
            Next
            For Each c As Campo In lstCampos
                If c.tabelaLista <> "" Then
                    ' Lookup combos are filled before Listar because TextoCampo turns stored ids
                    ' into descriptions by searching these combos' items.
                    classPrincipal.CarregaTabelaComboBox(DirectCast(c.controle, ComboBox), "`" & c.tabelaLista & "`", "`" & c.campoIdLista & "`", _
                                                         "`" & c.campoDescricaoLista & "`", "", "`" & c.campoDescricaoLista & "`", "", _
                                                         If(c.bancoLista = "", "", "`" & c.bancoLista & "`"), False)
                End If
                lvRegistros.Columns.Add(c.legenda, If(c.tipo = TipoCampo.Texto OrElse c.tipo = TipoCampo.TextoLongo, 250, 100))
            Next
            ' Listar runs before Limpar, so the form opens on an empty new row with the list
            ' already loaded.
            Listar()
            Limpar()
        End Sub

        Private Sub frmCadastroTabela_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
            ' Brings the owner window back to the front once this form has closed.
            If Me.Owner IsNot Nothing Then Me.Owner.BringToFront()
        End Sub

        ''' <summary>
        ''' Lista as linhas da tabela; cada item guarda em Tag os valores lidos.
        ''' </summary>
        Private Sub Listar()
            Dim colunas As New List(Of String)
            For Each k As String In ChavesSomenteLidas()
                colunas.Add("`" & k & "`")
            Next
            For Each c As Campo In lstCampos
                colunas.Add("`" & c.nome & "`")
            Next
            ' Read-only keys come first, then each field in lstCampos order. Sorting by the first
            ' field requires at least one field to have been added.
            Dim strSQL As String = "SELECT " & String.Join(", ", colunas) & " FROM " & classPrincipal.NomeTabela(strBanco, strTabela) & " ORDER BY `" & lstCampos(0).nome & "`"
            Dim n As Integer = ChavesSomenteLidas().Count

            lvRegistros.BeginUpdate()
            lvRegistros.Items.Clear()
            Try
                Dim rs As Recordset = classMySQL.ExecutarComParametros(strSQL)
                While Not rs.EOF
                    ' The row's raw values, in SELECT order, kept in Tag so that selecting an item
                    ' fills the fields without another query.
                    Dim linha(colunas.Count - 1) As Object
                    Dim item As ListViewItem = Nothing
                    For i As Integer = 0 To colunas.Count - 1
                        linha(i) = rs.Fields(i).Value
                        ' Key columns show their raw text. Field columns go through TextoCampo, so
                        ' lookups, checkboxes and dates appear formatted. With n = 1, i = 2 is
                        ' field lstCampos(1).
                        Dim texto As String = If(i < n, Convert.ToString(linha(i)), TextoCampo(lstCampos(i - n), linha(i)))
                        If item Is Nothing Then item = New ListViewItem(texto) Else item.SubItems.Add(texto)
                    Next
                    item.Tag = linha
                    lvRegistros.Items.Add(item)
                    rs.MoveNext()
                End While
            Catch ex As Exception
                classMySQL.TratarErro("Listar", strSQL, ex, True, True)
            End Try
            lvRegistros.EndUpdate()
            classPrincipal.ZebrarListView(lvRegistros)
        End Sub

        '// texto de um valor na lista
        Private Function TextoCampo(ByVal c As Campo, ByVal pValor As Object) As String
            If pValor Is Nothing OrElse IsDBNull(pValor) Then Return ""
            If c.tabelaLista <> "" Then
                Dim cmb As ComboBox = DirectCast(c.controle, ComboBox)
                Dim i As Integer = classPrincipal.GetSelectedIndexComboBoxDDS(cmb, pValor)
                ' An id with no matching row in the lookup table shows as the raw id.
                Return If(i >= 0, cmb.Items(i).ToString, Convert.ToString(pValor))
            End If
            Select Case c.tipo
                Case TipoCampo.Marcador
                    ' Any non-zero number shows "Sim"; 0 shows "Não".
                    Return If(Val(pValor) <> 0, "Sim", "Não")
                Case TipoCampo.Data
                    Return Format(pValor, "dd/MM/yyyy")
                Case TipoCampo.TextoRtf
                    ' RTF values are never shown in the list. The editor shows them when the row
                    ' is selected.
                    Return ""
                Case Else
                    Return Convert.ToString(pValor)
            End Select
        End Function

        '// valor a gravar de um campo (DBNull quando vazio)
        Private Function ValorCampo(ByVal c As Campo) As Object
            If c.tabelaLista <> "" Then
                Dim cmb As ComboBox = DirectCast(c.controle, ComboBox)
                ' No selection writes NULL; otherwise the id of the chosen row is written.
                Return If(cmb.SelectedIndex < 0, DBNull.Value, classPrincipal.GetValorComboBoxDDS(cmb, 0))
            End If
            If c.opcoes IsNot Nothing Then
                ' Fixed options write the chosen text, or NULL when nothing is chosen.
                Return If(c.controle.Text = "", DBNull.Value, c.controle.Text)
            End If
            Select Case c.tipo
                Case TipoCampo.Marcador
                    ' Marcador and Data never return DBNull. So when either is the description
                    ' field, it always passes the check in btSalvar.
                    Return If(DirectCast(c.controle, CheckBox).Checked, 1, 0)
                Case TipoCampo.Data
                    Return DirectCast(c.controle, DateTimePicker).Value.Date
                Case TipoCampo.TextoRtf
                    Dim rtf As RichTextBox = DirectCast(c.controle, RichTextBox)
                    ' The RTF markup is stored only when the visible text has something besides
                    ' spaces. An empty editor writes NULL.
                    Return If(rtf.Text.Trim = "", DBNull.Value, rtf.Rtf)
                Case Else
                    Dim texto As String = c.controle.Text.Trim
                    If texto = "" Then Return DBNull.Value
                    ' Number text that IsNumeric accepts is written as a Double, so "12" becomes
                    ' 12.0. Any other text is written unchanged.
                    If c.tipo = TipoCampo.Numero AndAlso IsNumeric(texto) Then Return CDbl(texto)
                    Return texto
            End Select
        End Function

        Private Sub MostrarCampo(ByVal c As Campo, ByVal pValor As Object)
            Dim vazio As Boolean = pValor Is Nothing OrElse IsDBNull(pValor)
            If c.tabelaLista <> "" Then
                Dim cmb As ComboBox = DirectCast(c.controle, ComboBox)
                ' NULL clears the selection. Otherwise the entry whose id equals the value is
                ' selected.
                cmb.SelectedIndex = If(vazio, -1, classPrincipal.GetSelectedIndexComboBoxDDS(cmb, pValor))
                Exit Sub
            End If
            If c.opcoes IsNot Nothing Then
                ' A stored value that is not among the options gives IndexOf -1 and leaves nothing
                ' selected.
                DirectCast(c.controle, ComboBox).SelectedIndex = If(vazio, -1, Array.IndexOf(c.opcoes, Convert.ToString(pValor)))
                Exit Sub
            End If
            Select Case c.tipo
                Case TipoCampo.Marcador
                    DirectCast(c.controle, CheckBox).Checked = Not vazio AndAlso Val(pValor) <> 0
                Case TipoCampo.Data
                    ' NULL, or a date before 1900, shows today's date. Saving such a row again
                    ' writes today in its place.
                    DirectCast(c.controle, DateTimePicker).Value = If(vazio OrElse CDate(pValor).Year < 1900, Today, CDate(pValor))
                Case TipoCampo.TextoRtf
                    Dim rtf As RichTextBox = DirectCast(c.controle, RichTextBox)
                    If vazio Then rtf.Clear() Else rtf.Rtf = Convert.ToString(pValor)
                Case Else
                    c.controle.Text = If(vazio, "", Convert.ToString(pValor))
            End Select
        End Sub

        '// prepara uma linha nova
        Private Sub Limpar()
            ' Nothing in chaveAtual makes the next save an INSERT.
            chaveAtual = Nothing
            For Each c As Campo In lstCampos
                MostrarCampo(c, DBNull.Value)
            Next
            btExcluir.Enabled = False
            If lstCampos.Count > 0 Then lstCampos(0).controle.Select()
        End Sub

        Private Sub lvRegistros_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRegistros.SelectedIndexChanged
            ' Clearing the selection does not clear the fields. btNovo and btCancelar call Limpar
            ' for that.
            If lvRegistros.SelectedItems.Count = 0 Then Exit Sub
            Dim linha() As Object = lvRegistros.SelectedItems(0).Tag
            Dim lidas As List(Of String) = ChavesSomenteLidas()
            For i As Integer = 0 To lstCampos.Count - 1
                ' Field i sits after the read-only keys in the Tag array: with 1 read-only key,
                ' field 0 is linha(1).
                MostrarCampo(lstCampos(i), linha(lidas.Count + i))
            Next
            '// a chave da linha, como foi lida
            Dim chaves As New List(Of Object)
            For Each k As String In strCampoChave
                Dim j As Integer = lidas.IndexOf(k)
                ' A read-only key is found at its index in lidas; an edited key is at lidas.Count
                ' plus its field index. For key "id_a,id_b" with only id_b a field (index 0), id_a
                ' is linha(0) and id_b is linha(1).
                chaves.Add(linha(If(j >= 0, j, lidas.Count + IndiceCampo(k))))
            Next
            ' The key is kept as it was read, so UPDATE still finds the original row even after a
            ' key field is edited.
            chaveAtual = chaves.ToArray
            btExcluir.Enabled = True
        End Sub

        '// WHERE da linha em edição; os valores vão para pValores
        Private Function CriterioChave(ByVal pValores As List(Of Object)) As String
            Dim partes As New List(Of String)
            For i As Integer = 0 To strCampoChave.Length - 1
                ' A NULL key part becomes IS NULL, because = ? with NULL never matches in SQL. No
                ' parameter is added for it.
                If IsDBNull(chaveAtual(i)) Then
                    partes.Add("`" & strCampoChave(i) & "` IS NULL")
                Else
                    partes.Add("`" & strCampoChave(i) & "` = ?")
                    ' Values are appended to the caller's list in key order, after anything
                    ' already there, matching the order of the ? marks.
                    pValores.Add(chaveAtual(i))
                End If
            Next
            Return String.Join(" AND ", partes)
        End Function

        Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click, btCancelar.Click
            ' This also handles Cancelar: both drop the selection and return to a new, empty row.
            lvRegistros.SelectedItems.Clear()
            Limpar()
        End Sub

        ''' <summary>
        ''' Inclui a linha nova ou altera a escolhida. A descrição ("descricao", ou o primeiro campo) é obrigatória.
        ''' </summary>
        Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
            ' The field named "descricao", or else the first field, must not be empty.
            Dim descricao As Campo = lstCampos.Find(Function(c) c.nome = "descricao")
            If descricao Is Nothing Then descricao = lstCampos(0)
            If IsDBNull(ValorCampo(descricao)) Then
                MessageBox.Show("Informe o campo " & descricao.legenda & ".", classPrincipal.strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                descricao.controle.Select()
                Exit Sub
            End If

            Dim colunas As New List(Of String)
            Dim valores As New List(Of Object)
            For Each c As Campo In lstCampos
                Dim valor As Object = ValorCampo(c)
                colunas.Add("`" & c.nome & "`")
                valores.Add(valor)
                If c.campoCopiaDescricao <> "" Then
                    colunas.Add("`" & c.campoCopiaDescricao & "`")
                    ' The copy column gets the selected entry's value 1 from GetValorComboBoxDDS,
                    ' or NULL when no id is selected.
                    valores.Add(If(IsDBNull(valor), valor, classPrincipal.GetValorComboBoxDDS(DirectCast(c.controle, ComboBox), 1)))
                End If
            Next

            Dim strSQL As String
            If chaveAtual Is Nothing Then
                ' Keys that are not fields are left out of the INSERT, so the database supplies
                ' them.
                strSQL = "INSERT INTO " & classPrincipal.NomeTabela(strBanco, strTabela) & " (" & String.Join(", ", colunas) & ") VALUES (" & _
                         String.Join(", ", colunas.ConvertAll(Function(x) "?")) & ")"
            Else
                ' The SET values fill valores first, then CriterioChave appends the key values,
                ' matching the order of the ? marks in SET … WHERE. LIMIT 1 confines a key that
                ' matches several rows to one change.
                strSQL = "UPDATE " & classPrincipal.NomeTabela(strBanco, strTabela) & " SET " & String.Join(", ", colunas.ConvertAll(Function(x) x & " = ?")) & _
                         " WHERE " & CriterioChave(valores) & " LIMIT 1"
            End If
            ' The list is reloaded and the form reset only on success. On failure the typed values
            ' stay for another try.
            If classPrincipal.ExecutarParametros("Salvar", strSQL, valores.ToArray) Then
                Listar()
                Limpar()
            End If
        End Sub

        Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
            If chaveAtual Is Nothing Then Exit Sub
            If MsgBox("Deseja excluir o registro selecionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exclusão") <> MsgBoxResult.Yes Then Exit Sub

            Dim valores As New List(Of Object)
            Dim strSQL As String = "DELETE FROM " & classPrincipal.NomeTabela(strBanco, strTabela) & " WHERE " & CriterioChave(valores) & " LIMIT 1"
            If classPrincipal.ExecutarParametros("Excluir", strSQL, valores.ToArray) Then
                Listar()
                Limpar()
            End If
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

        Private Sub CampoNumero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
            ' SomenteDouble decides which typed characters a number field accepts.
            classPrincipal.SomenteDouble(e.KeyChar, sender, False)
        End Sub

        Private Sub IncluirControle(ByVal c As Campo)
            ' y ends as the last field's bottom plus 8, or 8 for the first field. If the previous
            ' control ends at 28, the next starts at 36.
            Dim y As Integer = 8
            For Each outro As Campo In lstCampos
                y = outro.controle.Bottom + 8
            Next
            ' Checkboxes get no label because their own text already shows the legend.
            If c.tipo <> TipoCampo.Marcador Then
                ' A right-aligned, 130-pixel-wide label at x 8, placed 2 pixels lower than its
                ' control, which starts at x 144.
                Dim lbl As New Label With {.Name = "lbl" & c.nome, .Text = c.legenda & ":", .AutoSize = False, _
                                           .TextAlign = ContentAlignment.MiddleRight, .Location = New Point(8, y + 2), .Size = New Size(130, 18)}
                pnlCampos.Controls.Add(lbl)
            End If
            c.controle.Location = New Point(144, y)
            pnlCampos.Controls.Add(c.controle)
            lstCampos.Add(c)
        End Sub

    End Class

End Namespace
