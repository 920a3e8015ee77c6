' A Windows Forms screen that creates and edits a material request (a saida row with its saida_det
' item rows) for one service order. The order is identified by the sequence number passed to the
' constructor. Load reads that os row and fills Protocolo, Sub_protocolo, id_uc and id_reclamante,
' which later scope request searches and feed the saved header. The public Localizar routines fill
' the text boxes, and their names are passed as strings to the search routines on F3 or button
' clicks. Salvar then writes the header from those boxes, and Salvar_Material writes one item row
' at a time. Items, printing and e-mail all need a saved header, that is, a filled
' txtCodigoPrincipal.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Public Class frmRequisicaoMaterial
    ''' <summary>
    ''' Both start at zero and are set only in Load, from the os row's id and id_sub. They limit
    ''' which requests LocalizarRequisicao and the request search accept, and Salvar writes them
    ''' into the saida row.
    ''' </summary>
    Dim Protocolo As Double = 0
    Dim Sub_protocolo As Double = 0
    ''' <summary>
    ''' Taken from the constructor and used only by Load to find the os row.
    ''' </summary>
    Dim sequencia_os As Double = 0
    ''' <summary>
    ''' Salvar picks the address source from these two: the reclamante address when id_reclamante is
    ''' above zero, otherwise the uc address.
    ''' </summary>
    Dim id_uc As Double = 0
    Dim id_reclamante As Double = 0

    Private Sub btFechar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds column 3, the requested quantity text, of every list row, parsing it with CType in the
    ''' current culture. For example, rows showing 2,00 and 1,50 give 3,5, and an empty list gives
    ''' 0.
    ''' </summary>
    Private Sub SomaQuantidadeRequisitada()
        Dim iTotal As Double = 0
        For Each eItem As ListViewItem In lvMaterial.Items
            iTotal = iTotal + CType(eItem.SubItems.Item(3).Text, Double)
        Next
        txtTotalItens.Text = iTotal
    End Sub

    ''' <summary>
    ''' Protocolo and Sub_protocolo are kept, so a new request stays on the same service order. The
    ''' quantity defaults use a comma decimal, matching the other resets on this form.
    ''' </summary>
    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        Call LimparForm(Me)
        Call DestravarCampos(True)
        txtQtdeEmEstoque.Text = "0,00"
        txtQuantRequisitada.Text = "0,00"
        txtTotalItens.Text = "0"
        txtRequisitante.Text = usuario.nome
        ' txtProtocolo and txtSubProtocolo are among the fields Salvar requires, so they are
        ' refilled after LimparForm.
        txtProtocolo.Text = Protocolo
        txtSubProtocolo.Text = Sub_protocolo
        btSalvar.Enabled = True
        btInutilizar.Enabled = True
        btEmail.Enabled = False
        btPesqInutilizacao.Enabled = False
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before the form is used. The sequence is only stored here and
    ''' is read later in Load.
    ''' </summary>
    Public Sub New(ByVal pSequencia As Double)
        Call InitializeComponent()
        sequencia_os = pSequencia
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        Call txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter loads the typed code; the text converts implicitly to the Double parameter. F3
        ' opens the request search, filtered to this order's protocol and sub protocol.
        If e.KeyCode = Keys.Enter And txtCodigo.Text.Length > 0 Then
            Call LocalizarRequisicao(txtCodigo.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            Call PesquisarSaidaAlmox(Me, "LocalizarRequisicao", "protocolo=" & Protocolo & " and sub_protocolo=" & Sub_protocolo)
        End If
    End Sub

    ''' <summary>
    ''' The WHERE clause also requires the current protocol and sub protocol, so a code belonging to
    ''' another order finds no row and leaves the form cleared. The two subqueries take id_vida and
    ''' descricao from the almox ordem row linked by id_ordem.
    ''' </summary>
    Public Sub LocalizarRequisicao(ByVal id As Double)
        Dim sSql As String = "select beneficiado, data_requisicao, data_saida, data_cancelamento, protocolo, sub_protocolo, " & _
                             "(select ordem.id_vida from " & strBD_Almox & ".ordem where ordem.id=saida.id_ordem) as id_vida,ordem,subordem,(select ordem.descricao from " & strBD_Almox & ".ordem where ordem.id=saida.id_ordem) as descricao_ordem, id_setor,id_centro_custo," & _
                             " requisitante, recebedor " & _
                             " from " & strBD_Almox & ".saida where id=" & id & " and protocolo=" & Protocolo & " and sub_protocolo=" & Sub_protocolo
        Dim rs As New ADODB.Recordset, rsItem As New ADODB.Recordset
        Dim eItem As New ListViewItem
        ' Clearing comes before the query, so any lookup that fails leaves an empty form rather
        ' than the previous request.
        Call LimparForm(Me)
        If Consultar(sSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' The code is shown zero-padded, so id 42 becomes "00042". txtCodigoPrincipal gets
                ' the same value, which makes later saves update this request.
                txtCodigo.Text = Format(id, "00000")
                txtCodigoPrincipal.Text = txtCodigo.Text
                txtDataRequisicao.Value = Format(rs.Fields("data_requisicao").Value, "dd/MM/yyyy")
                txtProtocolo.Text = rs.Fields("protocolo").Value.ToString
                txtSubProtocolo.Text = rs.Fields("sub_protocolo").Value.ToString
                txtSolicitante.Text = rs.Fields("beneficiado").Value.ToString
                txtCodigoOrdem.Text = rs.Fields("id_vida").Value.ToString
                txtOrdem.Text = rs.Fields("ordem").Value.ToString
                txtSubOrdem.Text = rs.Fields("subordem").Value.ToString
                txtDescrOrdem.Text = rs.Fields("descricao_ordem").Value.ToString
                txtCodigoSetor.Text = rs.Fields("id_setor").Value.ToString
                ' Only when a sector is stored: LocalizarCentroCusto refills the combo, then the
                ' item starting with the three-digit centro id plus " - " is chosen. For example,
                ' id 7 searches "007 - ". If no item matches, FindString returns -1 and the combo
                ' has no selection.
                If txtCodigoSetor.Text.Length > 0 Then
                    ' txtDescrSetor is filled before LocalizarCentroCusto runs, because that
                    ' routine uses it to name a new centro when the sector has none.
                    txtDescrSetor.Text = GetValorCampoTabela("descricao", strBD_Almox & ".setor", "id=" & txtCodigoSetor.Text, "", True)
                    Call LocalizarCentroCusto(CInt(txtCodigoSetor.Text))
                    cmbCentroCusto.SelectedIndex = cmbCentroCusto.FindString(Format(rs.Fields("id_centro_custo").Value, "000") & " - ")
                End If
                txtRecebedor.Text = rs.Fields("recebedor").Value.ToString
                txtRequisitante.Text = rs.Fields("requisitante").Value.ToString

                ' The checks run in order: a cancellation date wins, then a saida date. Both of
                ' those lock the fields. Only a request with neither date stays editable.
                If IsDBNull(rs.Fields("data_cancelamento").Value) Then
                    If Not IsDBNull(rs.Fields("data_saida").Value) Then
                        lblStatus.Image = imgList.Images(1)
                        lblStatusDescr.Text = "Saída efetivada " & Format(rs.Fields("data_saida").Value, "dd/MM/yyyy")
                        btPesqInutilizacao.Enabled = False
                        Call DestravarCampos(False)
                    Else
                        lblStatus.Image = imgList.Images(0)
                        lblStatusDescr.Text = "Saída não efetivada"
                        btPesqInutilizacao.Enabled = False
                        Call DestravarCampos(True)
                    End If
                Else
                    lblStatus.Image = imgList.Images(2)
                    lblStatusDescr.Text = "Saída inutilizada"
                    btPesqInutilizacao.Enabled = True
                    Call DestravarCampos(False)
                End If

                ' Items are read by id alone; the header query has already confirmed the request
                ' belongs to this order.
                sSql = "select id_material,descricao,unidade,quantidade_requisitada,uc from " & strBD_Almox & ".saida_det where id_saida=" & id
                If Consultar(sSql, rsItem, True, True) Then
                    If rsItem.RecordCount > 0 Then
                        Do While Not rsItem.EOF
                            ' Columns are built in the same order Salvar_Material uses: padded
                            ' material code, description, unit, quantity in "Standard" format, and
                            ' uc. Column 3 is what SomaQuantidadeRequisitada adds up.
                            eItem = lvMaterial.Items.Add(Format(rsItem.Fields("id_material").Value, "00000"))
                            eItem.SubItems.Add(rsItem.Fields("descricao").Value.ToString)
                            eItem.SubItems.Add(rsItem.Fields("unidade").Value.ToString)
                            eItem.SubItems.Add(Format(rsItem.Fields("quantidade_requisitada").Value, "Standard"))
                            eItem.SubItems.Add(rsItem.Fields("uc").Value.ToString)
                            rsItem.MoveNext()
                        Loop
                        ' The total is recomputed only when items exist. With no items,
                        ' txtTotalItens keeps whatever LimparForm left.
                        Call SomaQuantidadeRequisitada()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both groups and the save button are switched together, so a locked request can't be edited
    ''' or saved from this form.
    ''' </summary>
    Private Sub DestravarCampos(ByVal status As Boolean)
        grpMaterial.Enabled = status
        grpPrincipal.Enabled = status
        btSalvar.Enabled = status
    End Sub

    ''' <summary>
    ''' Fills cmbCentroCusto with every centro of the sector as "NNN - descricao" and selects the
    ''' first one. When the sector has none, it creates a "Geral" centro and lists that instead.
    ''' </summary>
    Public Sub LocalizarCentroCusto(ByVal id_setor As Integer)
        Dim rs As New ADODB.Recordset
        ' id_setor is an Integer, so IsDBNull is False here and the sector check always runs.
        If Not IsDBNull(id_setor) Then
            Dim sSqlSetor = "select `id` from " & strBD_Almox & ".setor where id=" & id_setor
            If Consultar(sSqlSetor, rs, True, True) Then
                ' If the sector doesn't exist, the routine returns here and the combo keeps its
                ' old items.
                If rs.RecordCount < 1 Then
                    Exit Sub
                End If
                rs.Close()
            End If
        End If

        Dim sSql = "select `id`,`descricao` from " & strBD_Almox & ".centro_custo where id_setor=" & id_setor
        Consultar(sSql, rs, True, True)
        cmbCentroCusto.Items.Clear()
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF
                cmbCentroCusto.Items.Add(Format(rs.Fields("id").Value, "000") & " - " & rs.Fields("descricao").Value)
                rs.MoveNext()
            Loop

        Else
            ' This branch relies on txtDescrSetor already holding the sector description. The new
            ' centro is named "Geral " plus at most its first 90 characters.
            MsgBox("Não encontrado Centro de Custo para este setor!", vbCritical)
            sSql = "insert into " & strBD_Almox & ".centro_custo set "
            sSql = sSql & "descricao='Geral " & SetStringMySql(Mid(txtDescrSetor.Text, 1, 90), False) & "',"
            sSql = sSql & "id_setor=" & id_setor
            Executar(sSql, True, True, 0)
            MsgBox("Criado Centro de Custo Geral para este setor!", vbInformation)
            rs.Close()
            ' The centros are read again after the insert, and the first returned row becomes the
            ' only combo item.
            sSql = "select `id`,`descricao` from " & strBD_Almox & ".centro_custo where id_setor=" & id_setor
            Consultar(sSql, rs, True, True)
            cmbCentroCusto.Items.Add(Format(rs.Fields("id").Value, "000") & " - " & rs.Fields("descricao").Value)

        End If
        ' The first centro is selected on both paths, so Salvar always finds text to take its id
        ' from.
        cmbCentroCusto.SelectedIndex = 0
        rs.Close()
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        SomenteInteger(e.KeyChar)
    End Sub

    Private Sub btLimparPesquisarOrdem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparPesquisarOrdem.Click
        txtCodigoOrdem.Text = ""
        txtOrdem.Text = ""
        txtSubOrdem.Text = ""
        txtDescrOrdem.Text = ""
    End Sub

    Private Sub btPesquisarOrdem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisarOrdem.Click
        ' The search uses the same filter as LocalizarOrdem: ODI orders without an
        ' acoc_dt_emissao.
        Call MelreLia.modPesquisa.PesquisarOrdem(Me, "LocalizarOrdem", "isnull(acoc_dt_emissao) and modelo_ordem='ODI'")
    End Sub

    ''' <summary>
    ''' id is the cad_ordem id in strBD_Vida. txtCodigoOrdem receives id itself, as a loaded request
    ''' shows the id_vida of its almox ordem row: Enter and Salvar read it as the cad_ordem id.
    ''' </summary>
    Public Sub LocalizarOrdem(ByVal id As Double)
        ' The four fields are cleared before the query. An order that is missing, or that fails
        ' the ODI and emission filter, therefore leaves them blank, and blank fields make Salvar's
        ' TestarCampos reject the save.
        Dim sSql As String = "select cod_ordem,sub_ordem,descricao from " & strBD_Vida & ".cad_ordem where id_ordem=" & id & " and isnull(acoc_dt_emissao) and modelo_ordem='ODI'"
        Dim rs As New ADODB.Recordset
        txtCodigoOrdem.Text = ""
        txtOrdem.Text = ""
        txtSubOrdem.Text = ""
        txtDescrOrdem.Text = ""
        If Consultar(sSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigoOrdem.Text = Format(id, "00000")
                txtOrdem.Text = rs.Fields("cod_ordem").Value.ToString
                txtSubOrdem.Text = rs.Fields("sub_ordem").Value.ToString
                txtDescrOrdem.Text = rs.Fields("descricao").Value.ToString
            End If
        End If
    End Sub

    Private Sub txtCodigoOrdem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoOrdem.GotFocus
        Call txtCodigoOrdem.SelectAll()
    End Sub

    Private Sub txtCodigoOrdem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoOrdem.KeyDown
        ' Enter passes the typed text, converted to Double, as the cad_ordem id. F3 opens the same
        ' search as the button.
        If e.KeyCode = Keys.Enter And txtCodigoOrdem.Text.Length > 0 Then
            Call LocalizarOrdem(txtCodigoOrdem.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            Call MelreLia.modPesquisa.PesquisarOrdem(Me, "LocalizarOrdem", "isnull(acoc_dt_emissao) and modelo_ordem='ODI'")
        End If
    End Sub

    Private Sub txtCodigoOrdem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoOrdem.KeyPress
        SomenteInteger(e.KeyChar)
    End Sub

    Private Sub btLimparPesqSetor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparPesqSetor.Click
        txtCodigoSetor.Text = ""
        txtDescrSetor.Text = ""
    End Sub

    ''' <summary>
    ''' A found sector is shown zero-padded, so 3 becomes "00003", and its centro list is loaded. A
    ''' missing sector leaves both fields blank.
    ''' </summary>
    Public Sub LocalizarSetor(ByVal id As Double)
        Dim sSql As String = "select descricao from " & strBD_Almox & ".setor where id=" & id
        Dim rs As New ADODB.Recordset
        txtCodigoSetor.Text = ""
        txtDescrSetor.Text = ""
        If Consultar(sSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigoSetor.Text = Format(id, "00000")
                txtDescrSetor.Text = rs.Fields("descricao").Value.ToString
                Call LocalizarCentroCusto(id)
            End If
        End If
    End Sub

    Private Sub txtCodigoSetor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoSetor.GotFocus
        Call txtCodigoSetor.SelectAll()
    End Sub

    Private Sub txtCodigoSetor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoSetor.KeyDown
        If e.KeyCode = Keys.Enter And txtCodigoSetor.Text.Length > 0 Then
            Call LocalizarSetor(txtCodigoSetor.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            ' The empty third argument passes no extra filter to the sector search.
            Call PesquisarSetorAlmox(Me, "LocalizarSetor", "")
        End If
    End Sub

    Private Sub txtCodigoSetor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoSetor.KeyPress
        SomenteInteger(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Each selected row is deleted from saida_det by request id and by the padded code in column
    ''' 0, then removed from the list.
    ''' </summary>
    Private Sub btDelMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelMaterial.Click
        If MsgBox("Deseja excluir o material selecionado?", vbYesNo + vbQuestion, "Atenção") = vbYes Then
            For Each eItem As ListViewItem In lvMaterial.SelectedItems
                Dim sSql = "delete from " & strBD_Almox & ".saida_det where id_saida=" & txtCodigoPrincipal.Text & " and id_material=" & eItem.SubItems(0).Text
                Executar(sSql, True, True, 0)
                eItem.Remove()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True only after the insert or update succeeds. A failed TestarCampos check shows its
    ''' message and returns False, as does an empty natureza query or a failed Executar. pMostrarMsg
    ''' only controls the success message, so Salvar_Material can save silently.
    ''' </summary>
    Private Function Salvar(ByVal pMostrarMsg As Boolean) As Boolean
        Dim bRetorno As Boolean = False
        ' VB bounds arrays by their upper index, so cam(6) holds the seven controls below.
        Dim cam(6) As Control
        cam(0) = txtCodigoOrdem
        cam(1) = txtCodigoSetor
        cam(2) = cmbCentroCusto
        cam(3) = txtRecebedor
        cam(4) = txtRequisitante
        cam(5) = txtProtocolo
        cam(6) = txtSubProtocolo
        Dim msg As String = TestarCampos(cam)
        If msg.Length > 0 Then
            MsgBox(msg, vbExclamation, "Informação requerida.")
        Else
            ' The first natureza row with tipo Normal, almox OB and regional 1 supplies
            ' id_natureza, conta_deb and conta_cred.
            Dim sSql As String = "SELECT id,conta_deb,conta_cred FROM " & strBD_Almox & _
                ".natureza WHERE tipo='Normal' AND almox='OB' AND regional=1"
            Dim rs As New ADODB.Recordset
            ' This runs before the natureza query, so the almox ordem row is found or created even
            ' if the save stops afterwards.
            Dim id_ordem As Double = LocalizarOrdemAlmox(txtCodigoOrdem.Text, txtOrdem.Text, txtSubOrdem.Text, txtDescrOrdem.Text)

            If Consultar(sSql, rs, True, True) Then
                If rs.RecordCount > 0 Then

                    ' An empty txtCodigoPrincipal means a new request. Insert and update share the
                    ' SET list below, and only the update gets a WHERE clause.
                    If txtCodigoPrincipal.Text.Length <= 0 Then
                        sSql = "insert into " & strBD_Almox & ".saida set "
                    Else
                        sSql = "update " & strBD_Almox & ".saida set "
                    End If
                    ' The request date is set from GetDataHoraMySQL on every save, including
                    ' updates.
                    sSql = sSql & "data_requisicao='" & Format(GetDataHoraMySQL, "yyyy-MM-dd") & "',"
                    sSql = sSql & "id_usuario_rm=" & usuario.id & ","
                    sSql = sSql & "almox='OB',"
                    sSql = sSql & "id_ordem=" & SetDoubleMySql(id_ordem) & ","
                    sSql = sSql & "ordem='" & SetStringMySql(txtOrdem.Text, False) & "',"
                    sSql = sSql & "subordem='" & SetStringMySql(txtSubOrdem.Text, False) & "',"
                    sSql = sSql & "tipo_ordem='ODI',"
                    sSql = sSql & "id_natureza=" & SetDoubleMySql(rs.Fields("id").Value) & ","
                    sSql = sSql & "conta_deb='" & rs.Fields("conta_deb").Value.ToString & "',"
                    sSql = sSql & "conta_cred='" & rs.Fields("conta_cred").Value.ToString & "',"
                    sSql = sSql & "beneficiado='" & SetStringMySql(txtSolicitante.Text, False) & "',"
                    ' The description comes from descr_class_comercial of this order's os row.
                    sSql &= "descricao='" & SetStringMySql(Convert.ToString(GetValorCampoTabela("descr_class_comercial", "os", "id=" & Protocolo & " and id_sub=" & Sub_protocolo, "", True)), False) & "',"
                    If id_reclamante > 0 Then
                        ' The address is built as "endereco - bairro, numero" with nulls replaced
                        ' by empty text. For example, Rua A, Centro and 10 give "Rua A - Centro,
                        ' 10".
                        sSql &= "endereco='" & SetStringMySql(Convert.ToString(GetValorCampoTabela("CONCAT(IFNULL(endereco,''), ' - ', IFNULL(bairro,''), ', ', IFNULL(numero,'')) AS endereco", "reclamante", "id=" & id_reclamante, "", True)), False) & "',"
                    Else
                        sSql &= "endereco='" & SetStringMySql(Convert.ToString(GetValorCampoTabela("CONCAT(IFNULL(endereco,''), ' - ', IFNULL(bairro,''), ', ', IFNULL(numero,'')) AS endereco", "uc", "id=" & id_uc, "", True)), False) & "',"
                    End If
                    sSql = sSql & "requisitante='" & SetStringMySql(txtRequisitante.Text, False) & "',"
                    sSql = sSql & "recebedor='" & SetStringMySql(txtRecebedor.Text, False) & "',"
                    sSql = sSql & "id_setor=" & SetDoubleMySql(txtCodigoSetor.Text) & ","
                    ' The centro id is the first three characters of the combo text, so "007 -
                    ' Geral X" gives "007".
                    sSql = sSql & "id_centro_custo=" & SetDoubleMySql(Mid(cmbCentroCusto.Text, 1, 3)) & ","
                    sSql = sSql & "id_regional=1,"
                    sSql = sSql & "natureza='Normal',"
                    sSql = sSql & "protocolo=" & SetDoubleMySql(Protocolo) & ","
                    sSql = sSql & "sub_protocolo=" & SetDoubleMySql(Sub_protocolo) & ","
                    ' sequencia_os is read again from the os row for this protocol, with 0 as the
                    ' default. This is the last SET item and has no trailing comma, so the WHERE
                    ' clause or the end of the statement can follow it directly.
                    sSql = sSql & "sequencia_os=" & SetDoubleMySql(GetValorCampoTabela("sequencia_os", "os", "id=" & Protocolo & " and id_sub=" & Sub_protocolo, 0, True))

                    If txtCodigoPrincipal.Text.Length > 0 Then
                        sSql = sSql & " where id=" & txtCodigoPrincipal.Text
                    End If
                    If Executar(sSql, True, True, 0) Then
                        If txtCodigoPrincipal.Text.Length <= 0 Then
                            ' After an insert, the new id is padded into both code boxes, so the
                            ' next save updates this row instead of inserting another.
                            txtCodigoPrincipal.Text = Format(GetLastInsertID(strBD_Almox & ".saida"), "00000")
                            txtCodigo.Text = txtCodigoPrincipal.Text
                        End If
                        If pMostrarMsg Then
                            MsgBox("Dados salvos com sucesso.", MsgBoxStyle.Information, "Salvo.")
                        End If
                        bRetorno = True
                    End If

                End If
            End If
        End If
        Return bRetorno
    End Function

    ''' <summary>
    ''' Returns the id of the almox ordem matching this order and suborder with type ODI, creating
    ''' it when missing. It returns 0 only when the lookup query itself fails. pCodigoVida comes
    ''' from txtCodigoOrdem text, so "00015" arrives as 15.
    ''' </summary>
    Private Function LocalizarOrdemAlmox(ByVal pCodigoVida As Double, ByVal pOrdem As String, ByVal pSubordem As String, ByVal pDescricao As String) As Double
        Dim rs As New ADODB.Recordset
        Dim sSql As String = "select id from " & strBD_Almox & ".ordem where ordem='" & SetStringMySql(pOrdem, False) & "' and subordem='" & SetStringMySql(pSubordem, False) & "' and tipo='ODI'"
        If Consultar(sSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                Return rs.Fields("id").Value
            Else
                sSql = "insert into " & strBD_Almox & ".ordem set "
                sSql = sSql & "ordem='" & SetStringMySql(pOrdem, False) & "',"
                sSql = sSql & "subordem='" & SetStringMySql(pSubordem, False) & "',"
                sSql = sSql & "tipo='ODI',"
                ' tipo_instalacao is copied from the cad_ordem row with that id, with 0 as the
                ' default.
                sSql = sSql & "tipo_instalacao=" & GetValorCampoTabela("id_tipo_instalacao", strBD_Vida & ".cad_ordem", "id_ordem=" & pCodigoVida, 0, True) & ","
                sSql = sSql & "id_vida=" & pCodigoVida & ","
                sSql = sSql & "descricao='" & SetStringMySql(pDescricao, False) & "'"
                Executar(sSql, True, True, 0)
                ' The new row's id is returned without checking Executar's result.
                Return GetLastInsertID(strBD_Almox & ".ordem")
            End If

        End If
        Return 0
    End Function

    ''' <summary>
    ''' Adds or replaces one item on the request. It first asks to save an unsaved header, saving
    ''' without a message, and stops if the user declines or the save fails. It then checks the code
    ''' and quantity before writing the row.
    ''' </summary>
    Private Sub Salvar_Material()
        If txtCodigoPrincipal.Text.Length <= 0 Then
            If MsgBox("É necessário salvar a Requisição antes de inserir os materiais." & vbCrLf & vbCrLf & "Deseja salvar agora?", vbQuestion + vbYesNo, "Atenção") = vbYes Then
                If Not Salvar(False) Then
                    MsgBox("Foram encontrados problemas ao salvar." & vbCrLf & vbCrLf & "Verifique antes de continuar.", vbExclamation, "Atenção")
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If
        ' Only the code and quantity go through TestarCampos; the material's existence is checked
        ' just below.
        Dim cam(1) As Control
        cam(0) = txtCodigoMat
        cam(1) = txtQuantRequisitada
        Dim msg As String = TestarCampos(cam)
        If msg.Length > 0 Then
            MsgBox(msg, vbExclamation, "Informação requerida.")
        Else

            Dim idMaterial As Long
            ' A code typed without Enter leaves the material unlocated and txtTipoUC blank.
            If Not Long.TryParse(txtCodigoMat.Text.Trim(), idMaterial) OrElse txtTipoUC.Text = "" Then
                MsgBox("Código do material inválido ou não localizado.", vbExclamation, "Atenção")
                txtCodigoMat.Focus()
                Exit Sub
            End If
            ' Deleting first makes adding a material already on this request replace its stored
            ' row and list row instead of creating a second row for the same id_saida and material.
            Dim sSql As String = "delete from " & strBD_Almox & ".saida_det where id_saida=" & txtCodigoPrincipal.Text & " and id_material=" & idMaterial.ToString(System.Globalization.CultureInfo.InvariantCulture)
            Executar(sSql, True, True, 0)
            For Each eItem As ListViewItem In lvMaterial.Items
                ' List rows are matched on the padded code, so material 12 matches "00012". Only
                ' the first match is removed.
                If eItem.Text = Format(idMaterial, "00000") Then eItem.Remove() : Exit For
            Next
            ' The unit is read from the material table rather than from any field on the form.
            Dim unidade As String = GetValorCampoTabela("unidade", strBD_Almox & ".material", "id=" & idMaterial.ToString(System.Globalization.CultureInfo.InvariantCulture), "", True)
            sSql = "insert into " & strBD_Almox & ".saida_det set "
            sSql = sSql & "id_saida=" & SetDoubleMySql(txtCodigoPrincipal.Text) & ","
            sSql = sSql & "id_material=" & idMaterial.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            sSql = sSql & "descricao='" & SetStringMySql(txtDescrMat.Text, False) & "',"
            sSql = sSql & "unidade='" & SetStringMySql(unidade, False) & "',"
            sSql = sSql & "quantidade_requisitada=" & SetDoubleMySql(txtQuantRequisitada.Text) & ","
            sSql = sSql & "quantidade_saida=0,"
            sSql = sSql & "quantidade_devolvida=0,"
            sSql = sSql & "valor_unitario=0,"
            sSql = sSql & "valor_total=0,"
            ' The uc value is written exactly as LocalizarMaterial stored it, without quotes.
            sSql = sSql & "uc=" & txtTipoUC.Text
            If Executar(sSql, True, True, 0) Then
                Dim eItem As New ListViewItem
                ' The list row mirrors the saida_det columns in the same order LocalizarRequisicao
                ' uses.
                eItem = lvMaterial.Items.Add(Format(CDbl(txtCodigoMat.Text), "00000"))
                eItem.SubItems.Add(txtDescrMat.Text)
                eItem.SubItems.Add(unidade)
                eItem.SubItems.Add(Format(CDbl(txtQuantRequisitada.Text), "Standard"))
                eItem.SubItems.Add(txtTipoUC.Text)
            Else
                MsgBox("Foram encontrados erros ao salvar o Material." & vbCrLf & vbCrLf & "Processo cancelado.", vbExclamation, "Atenção")
            End If
            ' The entry fields are reset whether the insert succeeded or not, and the total is
            ' recomputed from the list.
            txtCodigoMat.Text = ""
            txtDescrMat.Text = ""
            txtQuantRequisitada.Text = "0,00"
            txtQtdeEmEstoque.Text = "0,00"
            txtTipoUC.Text = ""
            Call SomaQuantidadeRequisitada()
            txtCodigoMat.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Fills the order context from the os row whose sequencia_os matches the constructor value. If
    ''' no row matches, Protocolo and Sub_protocolo stay 0, and both the request search and Salvar
    ''' use those zeros.
    ''' </summary>
    Private Sub frmRequisicaoMaterial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As New ADODB.Recordset
        Dim sSql As String = "select * from os where sequencia_os=" & sequencia_os
        If Consultar(sSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtRequisitante.Text = usuario.nome
                ' Requester and receiver both default to the logged-in user's name.
                txtRecebedor.Text = usuario.nome
                txtProtocolo.Text = rs.Fields("id").Value
                Protocolo = CDbl(txtProtocolo.Text)
                txtSubProtocolo.Text = rs.Fields("id_sub").Value
                Sub_protocolo = (CDbl(txtSubProtocolo.Text))
                txtSolicitante.Text = rs.Fields("solicitante").Value.ToString
                id_uc = CDbl(rs.Fields("id_uc").Value)
                ' A null id_reclamante becomes 0, which makes Salvar use the uc address.
                id_reclamante = CDbl(IIf(IsDBNull(rs.Fields("id_reclamante").Value), 0, rs.Fields("id_reclamante").Value))
            End If
            rs.Close()
        End If
    End Sub

    Private Sub txtCodigoMat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoMat.GotFocus
        Call txtCodigoMat.SelectAll()
    End Sub

    Private Sub txtCodigoMat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoMat.KeyDown
        If e.KeyCode = Keys.Enter And txtCodigoMat.Text.Length > 0 Then
            ' The typed text is converted with CDbl before the lookup.
            Call LocalizarMaterial(CDbl(txtCodigoMat.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            Call PesquisarMaterialAlmox(Me, "LocalizarMaterial", "")
        End If
    End Sub

    ''' <summary>
    ''' Looks up the material in this almox and region (OB and regional 1) by joining material and
    ''' material_detalhe. The entry fields are cleared first, so a miss leaves txtTipoUC blank, and
    ''' Salvar_Material rejects a blank txtTipoUC. On a match, focus moves to the quantity box;
    ''' otherwise it returns to the code.
    ''' </summary>
    Public Sub LocalizarMaterial(ByVal id As Double)
        Dim sSql As String = "SELECT descricao,saldo_fisico,uc FROM " & strBD_Almox & ".material m JOIN " & strBD_Almox & _
            ".material_detalhe d ON m.id=d.id AND m.id=" & id & " AND almox='OB' AND regional=1"
        Dim rs As New ADODB.Recordset
        txtCodigoMat.Text = ""
        txtDescrMat.Text = ""
        txtQtdeEmEstoque.Text = "0,00"
        txtQuantRequisitada.Text = "0,00"
        txtTipoUC.Text = ""
        If Consultar(sSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigoMat.Text = Format(id, "00000")
                txtDescrMat.Text = rs.Fields("descricao").Value.ToString
                ' The stock balance is shown only for reference; Salvar_Material doesn't compare
                ' it with the requested quantity.
                txtQtdeEmEstoque.Text = Format(rs.Fields("saldo_fisico").Value, "Standard")
                txtTipoUC.Text = rs.Fields("uc").Value.ToString
                txtQuantRequisitada.Focus()
            Else
                txtCodigoMat.Focus()
            End If
        End If
    End Sub

    Private Sub txtCodigoMat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoMat.KeyPress
        SomenteInteger(e.KeyChar)
    End Sub

    Private Sub btPesqSetor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqSetor.Click
        Call PesquisarSetorAlmox(Me, "LocalizarSetor", "")
    End Sub

    Private Sub btLocalizarMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLocalizarMaterial.Click
        Call MelreLia.modPesquisa.PesquisarMaterialAlmox(Me, "LocalizarMaterial", "")
    End Sub
    Private Sub btAddMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddMaterial.Click
        Call Salvar_Material()
    End Sub

    Private Sub btExcluirTudo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluirTudo.Click
        If MsgBox("Deseja excluir todos os materiais?", vbYesNo + vbQuestion, "Atenção") = vbYes Then
            ' Applies the same delete to every list row: one saida_det delete per row, then the
            ' row is removed.
            For Each eItem As ListViewItem In lvMaterial.Items
                Dim sSql = "delete from " & strBD_Almox & ".saida_det where id_saida=" & txtCodigoPrincipal.Text & " and id_material=" & eItem.SubItems(0).Text
                Executar(sSql, True, True, 0)
                eItem.Remove()
            Next
        End If
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        ' Printing needs a saved request id.
        If txtCodigoPrincipal.Text.Length > 0 Then
            Call Relatorio.UI.modImpressao.ImprimirRequisicaoMaterialAlmox(CDbl(txtCodigoPrincipal.Text), False, Me, 1, "")
        End If
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Call MelreLia.modPesquisa.PesquisarSaidaAlmox(Me, "LocalizarRequisicao", "protocolo=" & Protocolo & " and sub_protocolo=" & Sub_protocolo)
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Call Salvar(True)
    End Sub

    ''' <summary>
    ''' A request must be saved before it can be sent. An empty or missing PDF ends here without a
    ''' further message (the report routine has already said why).
    ''' </summary>
    Private Sub btEmail_Click(sender As Object, e As EventArgs) Handles btEmail.Click
        If txtCodigoPrincipal.Text.Length > 0 Then
            Dim stm As System.IO.Stream = GerarPDF(CDbl(txtCodigoPrincipal.Text))
            If stm Is Nothing OrElse stm.Length <= 0 Then
                Exit Sub
            End If


            ' The body lists the order as protocol-subprotocol, the beneficiary, and the ODI as
            ' order - suborder.
            Dim sTxt As String = "OS: " & txtProtocolo.Text & "-" & txtSubProtocolo.Text & vbCrLf & _
                                 vbCrLf & "Beneficiado: " & txtSolicitante.Text & vbCrLf & _
                                 "ODI: " & txtOrdem.Text & " - " & txtSubOrdem.Text

            ' The attachment name uses the same "RM_" + request id + "_" + user id pattern as the
            ' file path in GerarPDF.
            Dim frm As New MelreLia.frmEnvioEmail("Requisição de Materiais N.º " & txtCodigoPrincipal.Text, sTxt, _
                             "RM_" & txtCodigoPrincipal.Text & "_" & usuario.id & ".pdf", stm)
            frm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Returns the request report as a PDF stream, or Nothing when the report routine returns
    ''' Nothing. It first builds a path in the configured attachments folder, adding a backslash
    ''' when the setting lacks one. Any existing file at that path is deleted. The PDF itself goes
    ''' to the returned stream.
    ''' </summary>
    Private Function GerarPDF(ByVal id As Double) As System.IO.Stream
        Dim sArquivo As String
        Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
        sArquivo = GetConfig("integracao.anexos", Nothing, "", "")
        sArquivo = sArquivo & IIf(Strings.Right(sArquivo, 1) = "\", "", "\") & "RM_" & txtCodigoPrincipal.Text & "_" & usuario.id & ".pdf"
        If System.IO.File.Exists(sArquivo) Then
            System.IO.File.Delete(sArquivo)
        End If

        ' The report is the one the print button shows (Relatorio.UI.modImpressao).
        rpt = Relatorio.UI.modImpressao.RelatorioRequisicaoMaterialAlmox(id)
        If rpt Is Nothing Then
            Return Nothing
        End If
        Return rpt.ExportToStream(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat)
    End Function

End Class
