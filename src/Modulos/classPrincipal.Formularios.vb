Imports System.Globalization

Namespace Global.Modulos

    Partial Public Module classPrincipal

#Region "TECLADO"

        ''' <summary>
        ''' Passes the key by reference, so whatever change the shared routine makes to pKeyAscii
        ''' reaches this method's caller.
        ''' </summary>
        Public Sub SomenteInteger(ByRef pKeyAscii As Char, Optional ByVal pControle As Object = Nothing, Optional ByVal pNegativo As Boolean = False)
            Global.MelreLia.modPrincipal.SomenteInteger(pKeyAscii, pControle, pNegativo)
        End Sub

        ''' <summary>
        ''' Deixa passar dígitos, backspace e um único separador decimal ("," ou "." viram o separador da cultura).
        ''' </summary>
        Public Sub SomenteDouble(ByRef pKeyAscii As Char, Optional ByVal pControle As Object = Nothing, Optional ByVal pNegativo As Boolean = False)
            ' The separator is read again on every keystroke from the current culture, so under a
            ' culture whose decimal separator is "," the accepted separator is ",".
            Dim separador As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            ' Digits and backspace (character code 8) always pass unchanged.
            If (pKeyAscii >= "0"c AndAlso pKeyAscii <= "9"c) OrElse AscW(pKeyAscii) = 8 Then Exit Sub
            ' A minus is accepted only when negatives are allowed, a control is given and the
            ' caret sits at position 0. pControle is typed Object, so SelectionStart and Text are
            ' resolved at run time.
            If pNegativo AndAlso pKeyAscii = "-"c AndAlso pControle IsNot Nothing AndAlso pControle.SelectionStart = 0 Then Exit Sub
            ' Either key counts as the separator, but only while the control's text has no
            ' separator yet. For example, with "," as separator, typing "." into "12,5" is
            ' rejected. With no control given, the separator is always accepted.
            If (pKeyAscii = ","c OrElse pKeyAscii = "."c) AndAlso (pControle Is Nothing OrElse Not CStr(pControle.Text).Contains(separador)) Then
                ' Rewrites the key to the culture's separator, so "." typed under a "," culture
                ' arrives as ",".
                pKeyAscii = separador(0)
                Exit Sub
            End If
            ' Every other key becomes the null character. The caller learns of the rejection only
            ' through this ByRef value.
            pKeyAscii = Nothing
        End Sub

#End Region

#Region "FORMULÁRIOS"

        ''' <summary>
        ''' Limpa os campos do container e dos containers dentro dele: textos, combos (só a seleção), checkboxes, datas (a de hoje) e listas.
        ''' </summary>
        Public Sub LimparForm(ByVal pContainer As Control)
            ' Walks only direct children here; nested containers are reached by the recursive call
            ' at the end of the chain.
            For Each ctl As Control In pContainer.Controls
                If TypeOf ctl Is TextBoxBase Then
                    CType(ctl, TextBoxBase).Clear()
                ElseIf TypeOf ctl Is ComboBox Then
                    Dim cmb As ComboBox = CType(ctl, ComboBox)
                    ' In a DropDownList combo the text follows the selection, so only editable
                    ' styles need their text cleared as well.
                    cmb.SelectedIndex = -1
                    If cmb.DropDownStyle <> ComboBoxStyle.DropDownList Then cmb.Text = ""
                ElseIf TypeOf ctl Is CheckBox Then
                    CType(ctl, CheckBox).Checked = False
                ElseIf TypeOf ctl Is DateTimePicker Then
                    ' Now carries the current time too, not just today's date.
                    CType(ctl, DateTimePicker).Value = Now
                ElseIf TypeOf ctl Is ListView Then
                    CType(ctl, ListView).Items.Clear()
                ElseIf ctl.HasChildren AndAlso Not TypeOf ctl Is UpDownBase Then
                    LimparForm(ctl)
                End If
            Next
        End Sub

        ''' <summary>
        ''' "" quando todos os controles estão preenchidos; senão a lista dos que faltam (pelo AccessibleDescription).
        ''' </summary>
        Public Function TestarCampos(ByVal ParamArray pControles() As Control) As String
            Dim strCampos As String = ""
            For Each ctl As Control In pControles
                ' Nothing entries are skipped. For empty controls described "Nome" and "CPF", the
                ' list becomes "- Nome", "- CPF", each ending in a line break.
                If ctl IsNot Nothing AndAlso GetTextoCampo(ctl) = "" Then strCampos &= "- " & GetNomeCampo(ctl) & vbCrLf
            Next
            If strCampos = "" Then Return ""
            Return "Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & strCampos
        End Function

        '// mensagens acumuladas por ValidarCampoObrigatorio/ValidarCampoCPF_CNPJ até MostrarCamposNaoPreenchidos
        Private lstCamposNaoPreenchidos As New List(Of String)

        Public Sub ValidarCampoObrigatorio(ByVal pControle As Control, ByVal pMensagem As String, ByVal pValorVazio As String)
            ' Both sides are trimmed, and a Nothing pValorVazio is treated as "". For example,
            ' pValorVazio "0" flags a combo or box whose text is "0".
            If GetTextoCampo(pControle) = If(pValorVazio, "").Trim Then lstCamposNaoPreenchidos.Add(pMensagem)
        End Sub

        Public Sub ValidarCampoCPF_CNPJ(ByVal pControle As Control, ByVal pMensagem As String, ByVal pTipoPessoa As String)
            ' Only "J" selects CNPJ validation; any other value, Nothing included, validates as
            ' CPF. The raw Text is passed, mask literals included.
            Dim blnValido As Boolean = If(pTipoPessoa = "J", IsCnpjValido(pControle.Text), IsCpfValido(pControle.Text))
            If Not blnValido Then lstCamposNaoPreenchidos.Add(pMensagem)
        End Sub

        ''' <summary>
        ''' Mostra as mensagens acumuladas e as descarta; True quando não havia nenhuma.
        ''' </summary>
        Public Function MostrarCamposNaoPreenchidos() As Boolean
            If lstCamposNaoPreenchidos.Count = 0 Then Return True
            ' The accumulated messages are joined one per line; the title comes from
            ' strTituloMensagem.
            MsgBox(String.Join(vbCrLf, lstCamposNaoPreenchidos), MsgBoxStyle.Exclamation, strTituloMensagem)
            ' Clearing after showing makes each validation round start empty. Without it, old
            ' messages would reappear on the next call.
            lstCamposNaoPreenchidos.Clear()
            Return False
        End Function

        '// texto digitado no controle (sem os literais da máscara)
        Private Function GetTextoCampo(ByVal pControle As Control) As String
            If TypeOf pControle Is MaskedTextBox Then
                Dim mtb As MaskedTextBox = CType(pControle, MaskedTextBox)
                ' The control's own TextMaskFormat is saved and restored afterwards, so reading
                ' the text leaves its display setting unchanged.
                Dim formato As MaskFormat = mtb.TextMaskFormat
                mtb.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
                Dim strTexto As String = mtb.Text
                mtb.TextMaskFormat = formato
                ' With a mask like "000.000.000-00" and nothing typed, this yields "" rather than
                ' the literals, so the field counts as empty.
                Return strTexto.Trim
            End If
            Return pControle.Text.Trim
        End Function

        ''' <summary>
        ''' Falls back from AccessibleDescription to AccessibleName to the control's Name, so the
        ''' message always has some label.
        ''' </summary>
        Private Function GetNomeCampo(ByVal pControle As Control) As String
            If Not String.IsNullOrEmpty(pControle.AccessibleDescription) Then Return pControle.AccessibleDescription
            If Not String.IsNullOrEmpty(pControle.AccessibleName) Then Return pControle.AccessibleName
            Return pControle.Name
        End Function

        Public Sub CenterFormByOwner(ByVal pForm As Form, ByVal pOwner As Form)
            ' Manual is needed so the location set next is not overridden when the form is shown.
            pForm.StartPosition = FormStartPosition.Manual
            ' Uses integer division. For example, an owner at left 100 and width 800 with a
            ' 400-wide form gives left 100 + 200 = 300. A form larger than its owner gets a
            ' position before the owner's edge.
            pForm.Location = New Point(pOwner.Left + (pOwner.Width - pForm.Width) \ 2, pOwner.Top + (pOwner.Height - pForm.Height) \ 2)
        End Sub

#End Region

#Region "LISTVIEW"

        Public Sub ZebrarListView(ByVal pListView As ListView)
            For Each item As ListViewItem In pListView.Items
                ' Colors follow Index, with even rows in Window and odd rows in Control. After
                ' sorting or inserting, the method must be run again.
                item.BackColor = If(item.Index Mod 2 = 0, SystemColors.Window, SystemColors.Control)
            Next
        End Sub

        Public Sub checkAllListViewItens(ByVal pListView As ListView)
            For Each item As ListViewItem In pListView.Items
                ' Setting Checked on each item raises the ListView's check events once per item
                ' whose state changes.
                item.Checked = True
            Next
        End Sub

        Public Sub unCheckAllListViewItens(ByVal pListView As ListView)
            For Each item As ListViewItem In pListView.Items
                item.Checked = False
            Next
        End Sub

#End Region

#Region "COMBOS"

        '// item dos combos carregados por CarregaTabelaComboBox: mostra "007 - descrição", guarda o id e a descrição
        Private Class ItemComboBoxDDS
            ''' <summary>
            ''' Holds the raw field value as read, so it can be numeric, text or DBNull.
            ''' </summary>
            Public id As Object
            Public descricao As String

            Public Overrides Function ToString() As String
                ' Numeric ids are padded to three digits, so 7 becomes "007 - descrição"; 1234
                ' stays "1234". Non-numeric ids are shown as they are.
                Return If(IsNumeric(id), Format(CDbl(id), "000"), Convert.ToString(id)) & " - " & descricao
            End Function
        End Class

        ''' <summary>
        ''' Preenche o combo com campoId/campoDescricao de [banco.]tabela; pSelecionarPrimeiro deixa o primeiro item escolhido.
        ''' </summary>
        Public Sub CarregaTabelaComboBox(ByVal pComboBox As ComboBox, ByVal pTabela As String, ByVal pCampoId As String, ByVal pCampoDescricao As String, ByVal pCriterio As String, ByVal pCampoOrdem As String, ByVal pOrdem As String, ByVal pBanco As String, ByVal pSelecionarPrimeiro As Boolean)
            Dim strSQL As String
            Dim rs As New ADODB.Recordset

            ' Built by concatenation: for example, table "cidade" in bank "cad" ordered by "nome"
            ' with "ASC" gives "SELECT id, nome FROM cad.cidade ORDER BY nome ASC". pOrdem is used
            ' only when pCampoOrdem is given.
            strSQL = "SELECT " & pCampoId & ", " & pCampoDescricao & " "
            strSQL &= "FROM " & If(String.IsNullOrEmpty(pBanco), "", pBanco & ".") & pTabela & " "
            If Not String.IsNullOrEmpty(pCriterio) Then strSQL &= "WHERE " & pCriterio & " "
            If Not String.IsNullOrEmpty(pCampoOrdem) Then strSQL &= "ORDER BY " & pCampoOrdem & " " & pOrdem

            ' Cleared before querying, so a failed query leaves the combo empty rather than stale.
            pComboBox.Items.Clear()
            If classMySQL.Consultar(strSQL, rs, True, True) Then
                While Not rs.EOF
                    ' Column 0 must be the id and column 1 the description, matching the order in
                    ' the SELECT.
                    pComboBox.Items.Add(New ItemComboBoxDDS With {.id = rs.Fields(0).Value, .descricao = rs.Fields(1).Value.ToString})
                    rs.MoveNext()
                End While
            End If
            ' Runs even when the query fails, leaving index -1 on the empty combo.
            SelecionarPrimeiro(pComboBox, pSelecionarPrimeiro)
        End Sub

        ''' <summary>
        ''' Do item escolhido: coluna 0 = id, 1 = descrição (0 e "" sem seleção).
        ''' </summary>
        Public Function GetValorComboBoxDDS(ByVal pComboBox As ComboBox, ByVal pColuna As Integer) As Object
            ' Items that are not ItemComboBoxDDS, such as the plain strings added by the other
            ' loaders below, give Nothing here and therefore 0 or "".
            Dim item As ItemComboBoxDDS = TryCast(pComboBox.SelectedItem, ItemComboBoxDDS)
            ' Any pColuna other than 0 returns the description.
            If pColuna = 0 Then Return If(item Is Nothing, 0, item.id)
            Return If(item Is Nothing, "", item.descricao)
        End Function

        Public Function GetValorComboBoxWELDAVIK(ByVal pComboBox As ComboBox, ByVal pColuna As Integer) As Object
            ' Same result as GetValorComboBoxDDS for the same arguments.
            Return GetValorComboBoxDDS(pComboBox, pColuna)
        End Function

        ''' <summary>
        ''' Índice do item com o id informado (-1 quando não há).
        ''' </summary>
        Public Function GetSelectedIndexComboBoxDDS(ByVal pComboBox As ComboBox, ByVal pId As Object) As Integer
            For i As Integer = 0 To pComboBox.Items.Count - 1
                Dim item As ItemComboBoxDDS = TryCast(pComboBox.Items(i), ItemComboBoxDDS)
                ' The first matching item wins when ids repeat.
                If item IsNot Nothing AndAlso MesmoId(item.id, pId) Then Return i
            Next
            Return -1
        End Function

        Private Function MesmoId(ByVal pId1 As Object, ByVal pId2 As Object) As Boolean
            ' Nothing and DBNull never match, not even each other.
            If pId1 Is Nothing OrElse pId2 Is Nothing OrElse IsDBNull(pId1) OrElse IsDBNull(pId2) Then Return False
            ' Numeric comparison lets "7", 7 and 7.0 match. Otherwise the text is trimmed and
            ' compared ignoring case.
            If IsNumeric(pId1) AndAlso IsNumeric(pId2) Then Return CDbl(pId1) = CDbl(pId2)
            Return String.Equals(CStr(pId1).Trim, CStr(pId2).Trim, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Sub SelecionarPrimeiro(ByVal pComboBox As ComboBox, ByVal pSelecionarPrimeiro As Boolean)
            ' The count check avoids setting index 0 on an empty combo, which ComboBox rejects
            ' with an exception.
            pComboBox.SelectedIndex = If(pSelecionarPrimeiro AndAlso pComboBox.Items.Count > 0, 0, -1)
        End Sub

        '// classes de consumo do FatWin: "0101 - RESIDENCIAL"
        Public Sub CarregaComboClasse(ByVal pComboBox As ComboBox, ByVal pSelecionarPrimeiro As Boolean)
            Dim rs As New ADODB.Recordset

            pComboBox.Items.Clear()
            ' The classe table is read from the database named in strBD_FatWin.
            If classMySQL.Consultar("SELECT `codigo`, `descricao` FROM " & strBD_FatWin & ".`classe` ORDER BY `codigo`", rs, True, True) Then
                While Not rs.EOF
                    ' The code goes through CInt before padding to four digits, so 101 becomes
                    ' "0101". These items are plain strings, not ItemComboBoxDDS.
                    pComboBox.Items.Add(Format(CInt(rs.Fields("codigo").Value), "0000") & " - " & rs.Fields("descricao").Value.ToString)
                    rs.MoveNext()
                End While
            End If
            SelecionarPrimeiro(pComboBox, pSelecionarPrimeiro)
        End Sub

        '// "00001 - BRASILEIRA"
        Public Sub CarregaComboNacionalidade(ByVal pComboBox As ComboBox, ByVal pSelecionarPrimeiro As Boolean)
            Dim rs As New ADODB.Recordset

            pComboBox.Items.Clear()
            If classMySQL.Consultar("SELECT `id`, `descricao` FROM `nacionalidade` ORDER BY `id`", rs, True, True) Then
                While Not rs.EOF
                    ' Formats the raw id with five digits, so 1 becomes "00001".
                    pComboBox.Items.Add(Format(rs.Fields("id").Value, "00000") & " - " & rs.Fields("descricao").Value.ToString)
                    rs.MoveNext()
                End While
            End If
            SelecionarPrimeiro(pComboBox, pSelecionarPrimeiro)
        End Sub

        '// dias de vencimento cadastrados: "5", "10", ...
        Public Sub CarregaVencimento(ByVal pComboBox As ComboBox, ByVal pSelecionarPrimeiro As Boolean)
            Dim rs As New ADODB.Recordset

            pComboBox.Items.Clear()
            If classMySQL.Consultar("SELECT `dia` FROM `dia_vencimento` ORDER BY `dia`", rs, True, True) Then
                While Not rs.EOF
                    ' Each day is added as its text, for example "10", with no padding.
                    pComboBox.Items.Add(rs.Fields("dia").Value.ToString)
                    rs.MoveNext()
                End While
            End If
            SelecionarPrimeiro(pComboBox, pSelecionarPrimeiro)
        End Sub

        '// almoxarifados da regional e do tipo informados, do banco do almoxarifado: "OB - OBRAS"
        Public Sub CarregaAlmox(ByVal pComboBox As ComboBox, ByVal pRegional As Integer, ByVal pTipo As Integer, ByVal pBanco As String)
            ' An empty format string leaves the id unpadded. Regional and tipo fill the two ?
            ' placeholders in that order; pBanco is concatenated into the text.
            CarregaComboParametros(pComboBox, "CarregaAlmox", "SELECT `id`, `descricao` FROM " & pBanco & ".`almox` WHERE `regional` = ? AND `tipo` = ? ORDER BY `id`", "", pRegional, pTipo)
        End Sub

        '// bancos do grupo informado ("C" = consumidores): "00012 - BANCO"
        Public Sub CarregaBanco(ByVal pComboBox As ComboBox, ByVal pGrupo As String)
            ' The group is bound to the single ? placeholder, and ids are padded to five digits.
            CarregaComboParametros(pComboBox, "CarregaBanco", "SELECT `id`, `descricao` FROM `banco` WHERE `grupo` = ? ORDER BY `id`", "00000", pGrupo)
        End Sub

        '// itens "id - descrição" (id no formato pFormatoId) de uma consulta com parâmetros
        Private Sub CarregaComboParametros(ByVal pComboBox As ComboBox, ByVal pFuncao As String, ByVal pSql As String, ByVal pFormatoId As String, ByVal ParamArray pValores() As Object)
            ' Clearing resets the selection, and nothing is selected afterwards, so combos loaded
            ' this way start with no item chosen.
            pComboBox.Items.Clear()
            Try
                ' The values in pValores fill the ? placeholders in order.
                Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(pSql, pValores)
                While Not rs.EOF
                    pComboBox.Items.Add(Format(rs.Fields(0).Value, pFormatoId) & " - " & rs.Fields(1).Value.ToString)
                    rs.MoveNext()
                End While
            Catch ex As Exception
                ' Items added before a failure stay in the combo. The calling loader's name and
                ' the SQL go to TratarErro.
                classMySQL.TratarErro(pFuncao, pSql, ex, True, True)
            End Try
        End Sub

#End Region

    End Module

End Namespace
