' Lists the MySQL schemas whose names start with the table prefix and an underscore, shows each
' with its logo, and lets the user pick one by button, double-click, Enter, or automatically when
' only one is listed. Picking switches the connection to that schema and checks the user's
' permission in usuarios_empresas. It then loads the company's data into frmPrincipal, reads the
' integration database names and runs AtualizaBancoDeDados. State is handed on through shared
' variables such as mySqlDataBase, strNomeEmpresa, strRazaoSocial and the strBD_ names.
Imports Modulos

Public Class frmSelecionarRegional

    Private Sub frmSelecionarRegional_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing this form hands focus back to the main form and disposes this instance, so a new
        ' one is needed to choose again.
        frmPrincipal.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmSelecionarRegional_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call listarEmpresas()
    End Sub

    Private Sub btSelecionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelecionar.Click
        Dim strSQL As String = ""
        Dim objRecordset As New ADODB.Recordset

        ' Items are shown in upper case, so LCase maps them back to schema form; with prefix "abc"
        ' and item "FILIAL" this gives "abc_filial". SelectedIndices(0) needs a selection, which
        ' is why the button is enabled only when exactly one item is selected.
        mySqlDataBase = strPrefixoTabelas & "_" & LCase(lvEmpresas.Items(lvEmpresas.SelectedIndices(0)).Text)

        Call classMySQL.Executar("USE " & strPrefixoTabelas & "_" & LCase(lvEmpresas.Items(lvEmpresas.SelectedIndices(0)).Text), True, True, 0)
        strNomeEmpresa = LCase(lvEmpresas.Items(lvEmpresas.SelectedIndices(0)).Text)

        ' Only user ids 1 to 998 are checked against the permission table; id 0 and ids of 999 or
        ' more go straight on to loading.
        If usuario.id > 0 And usuario.id < 999 Then
            strSQL = "SELECT `empresa`, `id_permissao` "
            strSQL &= "FROM `selteza`.`usuarios_empresas` "
            strSQL &= "WHERE `id_usuario` = " & usuario.id & " "
            ' Backslashes are doubled before quotes are doubled, so the name cannot end the SQL
            ' literal early.
            strSQL &= "AND `empresa` = '" & Replace(Replace(LCase(strNomeEmpresa), "\", "\\"), "'", "''") & "' "
            strSQL &= "AND `id_sistema` = " & GetIdSistema(strPrefixoTabelas & "_") & " "

            Call classMySQL.Consultar(strSQL, objRecordset, True, True)
            If objRecordset.RecordCount > 0 Then
                ' A matching row is not enough: id_permissao must also be true. Close does not
                ' leave this method, so the loading below still runs for a permitted user.
                If CBool(objRecordset.Fields("id_permissao").Value) = True Then
                    frmPrincipal.Show()
                    frmPrincipal.BringToFront()
                    Me.Close()
                Else
                    MsgBox("Você não tem permissão para acessar a empresa selecionada!", vbExclamation)
                    btSelecionar.Enabled = False
                    ' These denial paths return early, so they close the recordset themselves. The
                    ' button stays disabled until the selection changes.
                    If objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then objRecordset.Close()
                    Return
                End If
            Else
                MsgBox("Você não tem permissão para acessar a empresa selecionada!", vbExclamation)
                btSelecionar.Enabled = False
                If objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then objRecordset.Close()
                Return
            End If
        End If

        If objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then
            objRecordset.Close()
        End If

        ' Must follow the USE above, because its query names `empresa` without a schema.
        carregaDadosEmpresa()

        frmPrincipal.labelNomeEmpresa.Text = strRazaoSocial

        strBD_Almox = GetConfig("integracao.bd.almox", Nothing, "", "")
        strBD_ArquivamentoEletronico = GetConfig("integracao.bd.arquivamento_eletronico", Nothing, "", "")
        strBD_Contab = GetConfig("integracao.bd.contab", Nothing, "", "")
        strBD_FatWin = GetConfig("integracao.bd.fatwin", Nothing, "", "")
        strBD_Imob = GetConfig("integracao.bd.imob", Nothing, "", "")
        strBD_Medicao = GetConfig("integracao.bd.medicao", Nothing, "", "")
        strBD_Veiculos = GetConfig("integracao.bd.veiculos", Nothing, "", "")
        strBD_Vida = GetConfig("integracao.bd.vida", Nothing, "", "")

        Call classMySQL.Inicializa_Dados_Integracao("")

        ' With no integration database configured, the selected company schema is used.
        If strBD_MelreLia = "" Then
            strBD_MelreLia = mySqlDataBase
        End If


        'Rotina para Atualização
        Call AtualizaBancoDeDados()
        'Fim da rotina de atualização

        Dim strAtualizaCommand As String = Command()

        ' The updater runs only for "pritavex", outside the debugger, and only when the program was
        ' started with no command-line arguments.
        If usuario.id > 0 And Not Debugger.IsAttached And strNomeEmpresa = "pritavex" And Strings.Left(strAtualizaCommand, 3) = "" Then
            Dim strArquivoBat As String = "C:\selteza\melrelia.net\atualiza.bat"
            If IO.File.Exists(strArquivoBat) Then
                MsgBox("O sistema será atualizado, aguarde!", vbInformation, strTituloMensagem)
                ' Shell is called without waiting, so the batch runs on its own while the main
                ' form is closed straight after.
                Shell(strArquivoBat, AppWinStyle.NormalFocus, False, -1)
                frmPrincipal.Close()
            End If
        End If
        Me.Close()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        End
    End Sub

    Public Sub listarEmpresas()
        Dim strSQL As String = ""
        Dim objRecordset As New ADODB.Recordset

        lvEmpresas.Items.Clear()

        strSQL = "SELECT `schema_name` "
        strSQL &= "FROM `information_schema`.`SCHEMATA` "
        ' The filter compares the first Len(prefix)+1 characters with the prefix plus "_"; prefix
        ' "abc" gives LEFT(`SCHEMA_NAME`, 4) = 'abc_'.
        strSQL &= "WHERE LEFT(`SCHEMA_NAME`, " & Len(strPrefixoTabelas) + 1 & ") = '" & Replace(Replace(strPrefixoTabelas, "\", "\\"), "'", "''") & "_' "
        strSQL &= "ORDER BY `SCHEMA_NAME` "


        Call classMySQL.Consultar(strSQL, objRecordset, True, True)

        If objRecordset.RecordCount > 0 Then
            While Not objRecordset.EOF
                Try
                    ' And binds tighter than Or, so this reads (ends in "_teste" and user id is 0)
                    ' or (does not end in "_teste"). Test schemas are listed only for user 0.
                    If Strings.Right(objRecordset.Fields("schema_name").Value, 6) = "_teste" And usuario.id = 0 Or Not Strings.Right(objRecordset.Fields("schema_name").Value, 6) = "_teste" Then
                        ' Mid from Len(prefix)+2 drops "prefix_": "abc_filial" becomes "FILIAL",
                        ' used as both the item text and its image key.
                        Me.lvEmpresas.Items.Add(UCase(Mid(objRecordset.Fields("schema_name").Value, Len(strPrefixoTabelas) + 2)), UCase(Mid(objRecordset.Fields("schema_name").Value, Len(strPrefixoTabelas) + 2)))
                        ' The image is stored under the same key as the item, which is how the
                        ' ListView finds each logo. Any failure on a row is swallowed and the loop
                        ' moves on to the next schema.
                        Me.imgListEmpresa.Images.Add(UCase(Mid(objRecordset.Fields("schema_name").Value, Len(strPrefixoTabelas) + 2)), getLogoEmpresa(Mid(objRecordset.Fields("schema_name").Value, Len(strPrefixoTabelas) + 2)))
                    End If
                Catch ex As Exception
                End Try
                objRecordset.MoveNext()
            End While
        End If
        If objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then objRecordset.Close()
        If Me.lvEmpresas.Items.Count > 0 Then Me.lvEmpresas.Items(0).Selected = True

        If Me.lvEmpresas.Items.Count = 1 And Me.lvEmpresas.SelectedItems.Count = 1 Then
            ' strBancoDados is set only on this single-company path.
            strBancoDados = strPrefixoTabelas & "_" & lvEmpresas.SelectedItems(0).Text
            ' Posted to run in ShowDialog's loop: closed during Load, the form would be disposed before that loop (Mono).
            BeginInvoke(New MethodInvoker(AddressOf btSelecionar.PerformClick))
        End If
    End Sub

    ''' <summary>
    ''' Reads the `empresa` row of whichever schema is current and fills the shared company fields
    ''' and frmPrincipal's title, logo and name label. Nothing changes if the query reports failure.
    ''' </summary>
    Private Sub carregaDadosEmpresa()
        Dim blob() As Byte
        Dim img As System.IO.MemoryStream
        Dim strSQL As String = ""
        Dim objRecordset As New ADODB.Recordset

        strSQL = "SELECT `id_empresa`, `razao_social`, `fone`, `logotipo` "
        strSQL &= "FROM `empresa` "

        If classMySQL.Consultar(strSQL, objRecordset, True, True) = True Then
            ' The logotipo column is taken as a byte array and decoded as an image through a
            ' MemoryStream.
            blob = objRecordset.Fields("logotipo").Value
            img = New IO.MemoryStream(blob)

            intIdEmpresa = objRecordset.Fields("id_empresa").Value
            strRazaoSocial = objRecordset.Fields("razao_social").Value.ToString
            strTelefoneEmpresa = objRecordset.Fields("fone").Value.ToString

            frmPrincipal.Text = "WELDAVIK MelreLia - " & objRecordset.Fields("razao_social").Value.ToString
            frmPrincipal.PictureBox2.Image = Image.FromStream(img)

            frmPrincipal.labelNomeEmpresa.Text = objRecordset.Fields("razao_social").Value.ToString
        End If
    End Sub


    ''' <summary>
    ''' Qualifies the table with the schema, so it works for any listed company before a USE. It
    ''' returns a 600x202 thumbnail, or Nothing when the query fails or anything throws. The
    ''' recordset is closed in Finally on every path.
    ''' </summary>
    Public Function getLogoEmpresa(ByVal pNomeEmpresa As String) As Image
        Dim blob() As Byte
        Dim img As System.IO.MemoryStream
        Dim strSQL As String = ""
        Dim objRecordset As New ADODB.Recordset

        strSQL = "SELECT `logotipo` "
        strSQL &= "FROM `" & strPrefixoTabelas & "_" & pNomeEmpresa & "`.`empresa` "
        Try
            If classMySQL.Consultar(strSQL, objRecordset, True, True) Then
                blob = objRecordset.Fields("logotipo").Value
                img = New IO.MemoryStream(blob)
                Return Image.FromStream(img).GetThumbnailImage(600, 202, Nothing, Nothing)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        Finally
            If objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then objRecordset.Close()
        End Try

    End Function

    Private Sub lvEmpresas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvEmpresas.DoubleClick
        If lvEmpresas.SelectedItems.Count = 1 Then
            btSelecionar.PerformClick()
        End If
    End Sub

    Private Sub lvEmpresas_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lvEmpresas.KeyDown
        ' SuppressKeyPress keeps Enter from being handled further once it has triggered a
        ' selection.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If lvEmpresas.SelectedItems.Count = 1 Then
                btSelecionar.PerformClick()
            End If
        End If
    End Sub

    Private Sub lvEmpresas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvEmpresas.SelectedIndexChanged
        ' Enabling only on exactly one selected item guards the SelectedIndices(0) reads in
        ' btSelecionar_Click.
        btSelecionar.Enabled = (lvEmpresas.SelectedItems.Count = 1)
    End Sub

End Class
