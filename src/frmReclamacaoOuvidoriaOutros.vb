' Creates a case row in the `ouvidoria` table as soon as the form loads, and marks that same row
' concluded when the form closes. Load fills the origin combo, builds a protocol number from the
' MySQL server clock, and then AbreOuvidoria inserts the case plus an `ouvidoria_controle` entry
' in one transaction, keeping the new id in ilngIdOuvidoria. Any close (Escape, the save button or
' the window itself) runs ConcluiOuvidoria with the observation text, unless iblnContinua was
' cleared by a missing origin or a failed insert. After that the owner's Pesquisar method is
' called by name and the form disposes itself.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB

Public Class frmReclamacaoOuvidoriaOutros

#Region "[VARIAVEIS PRIVADAS]"

    ''' <summary>
    ''' Id of the row inserted by AbreOuvidoria; it stays 0 until that insert returns a positive
    ''' last-insert id, and ConcluiOuvidoria updates by this id.
    ''' </summary>
    Private ilngIdOuvidoria As Long = 0
    Private istrCodigoClassificacaoComercial As String = ""
    Private istrDescricaoClassificacaoComercial As String = ""
    ''' <summary>
    ''' Gates the conclusion step on close; Load clears it when there is no origin, and
    ''' AbreOuvidoria clears it when the insert transaction rolls back, so a case that was never
    ''' opened is not concluded.
    ''' </summary>
    Private iblnContinua As Boolean = True

#End Region

#Region "[EVENTOS]"

    ''' <summary>
    ''' The classification code and description are kept only for the insert, where the description
    ''' is also embedded in the `relato` text.
    ''' </summary>
    Public Sub New(ByVal pstrCodigoClassificacaoComercial As String, ByVal pstrDescricaoClassificacaoComercial As String)
        MyBase.New()
        InitializeComponent()
        istrCodigoClassificacaoComercial = pstrCodigoClassificacaoComercial
        istrDescricaoClassificacaoComercial = pstrDescricaoClassificacaoComercial
    End Sub

    Private Sub frmReclamacaoOuvidoriaOutros_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If iblnContinua Then
            ConcluiOuvidoria()
        End If
        ' CallByName binds late, so the owner must expose a public method named Pesquisar at
        ' runtime or the call throws.
        If Not Owner Is Nothing Then
            CallByName(Owner, "Pesquisar", CallType.Method)
            Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub

    Private Sub frmReclamacaoOuvidoriaOutros_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any Ctrl combination is ignored here, so only a plain Escape closes the form.
        If e.Control Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub frmReclamacaoOuvidoriaOutros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Owner Is Nothing Then
            Me.Icon = Owner.Icon
        End If
        ' Fills cmbOrigem from `ouvidoria_origem` using its `id` and `descricao` columns; the case
        ' is opened only if at least one origin exists.
        CarregaTabelaComboBox(cmbOrigem, "ouvidoria_origem", "id", "descricao", "", "descricao", "ASC", Nothing, True)
        If cmbOrigem.Items.Count > 0 Then
            IniciarAtendimento()
            AbreOuvidoria()
        Else
            MsgBox("Não existe cadastro da origem de atendimento!" & vbCrLf & _
                   "Cadastre alguma origem para poder realizar a ouvidoria", MsgBoxStyle.Exclamation, strTituloMensagem)
            ' The form still opens after this message, but closing it will skip ConcluiOuvidoria
            ' because no case row was created.
            iblnContinua = False
        End If
    End Sub

    Private Sub tsbSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalvar.Click
        Dim strMsg As String

        Dim ctrls() As System.Windows.Forms.Control = _
        {txtIdConsumidor, txtObservacao}
        ' TestarCampos returns an empty string when the listed controls pass; any other text is
        ' shown as the error.
        strMsg = TestarCampos(ctrls)

        Try
            If strMsg.Length > 0 Then
                MsgBox(strMsg, MsgBoxStyle.Critical, "Erro ao salvar")
                ' Both branches close the form, and closing raises FormClosed, which concludes the
                ' case whenever iblnContinua is still true.
                Me.Close()
                Exit Sub
            End If
            Me.Close()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

#End Region

#Region "[METODOS]"

    Private Sub IniciarAtendimento()
        ' The server clock is used rather than the local one, so the 14-digit yyyyMMddHHmmss
        ' protocol is consistent across workstations; two forms opened in the same second get the
        ' same protocol.
        Dim datData As Date = GetDataHoraMySQL()
        txtProtocolo.Text = Format(datData, "yyyyMMddHHmmss")
    End Sub

    Private Sub AbreOuvidoria()
        Dim datData As Date
        ' Looks up an existing row with the same protocol and reads its `protocolo_sub`,
        ' defaulting to 0; the protocol is inserted unquoted as a number.
        Dim lngIdOuvidoriaPai As Long = GetValorCampoTabela("`protocolo_sub`", "`ouvidoria`", "`protocolo` = " & txtProtocolo.Text, 0, True)
        Dim lngProtocoloSub As Long = 0
        Dim lngProtocoloNivelTres As Long = 0
        Dim strSQL As String
        datData = GetDataHoraMySQL()
        strSQL = ""
        Try
            dbConnection.Execute("START TRANSACTION")

            strSQL = "INSERT INTO `ouvidoria` SET " & vbCrLf & _
                          " `protocolo` = " & _
                              txtProtocolo.Text & ", " & vbCrLf
            ' With no earlier row the value is 0 + 1 = 1; with an earlier row whose
            ' `protocolo_sub` is 3, it is 3 + 0 = 3.
            strSQL = strSQL & _
                          " `protocolo_sub` = " & _
                              lngIdOuvidoriaPai + IIf(lngIdOuvidoriaPai = 0, 1, 0) & ", " & vbCrLf
            strSQL = strSQL & _
                          " `id_ouvidoria_origem` = " & _
                              GetValorComboBoxDDS(cmbOrigem, 0) & ", " & vbCrLf
            ' Backslashes are doubled before quotes are escaped, so a'b becomes a\'b; escaping the
            ' quote first would give a\\'b, which ends the string literal early.
            strSQL = strSQL & _
                          " `descricao_ouvidoria_origem` = '" & _
                              GetValorComboBoxDDS(cmbOrigem, 1).ToString.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            strSQL = strSQL & _
                          " `id_classificacao_comercial` = '" & _
                              istrCodigoClassificacaoComercial.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            strSQL = strSQL & _
                          " `descricao_classificacao_comercial` = '" & _
                              istrDescricaoClassificacaoComercial.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            ' The consumer fields are read as they stand at load time, because this method runs
            ' from Load.
            strSQL = strSQL & _
                          " `id_consumidor` = '" & _
                              txtIdConsumidor.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            strSQL = strSQL & _
                          " `nome_consumidor` = '" & _
                              txtNomeConsumidor.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            ' The deadline is the server time plus 15 days at the same clock time, and the
            ' inclusion stamp uses the same datData value.
            strSQL = strSQL & _
                          " `data_prazo` = '" & _
                              Format(DateAdd(DateInterval.Day, 15, datData), "yyyy-MM-dd HH:mm:ss") & "', " & vbCrLf
            strSQL = strSQL & _
                          " `data_inclusao` = '" & _
                              Format(datData, "yyyy-MM-dd HH:mm:ss") & "', " & vbCrLf
            strSQL = strSQL & _
                          " `data_conclusao` = null, " & vbCrLf
            strSQL = strSQL & _
                          " `data_cancelamento` = null, " & vbCrLf
            strSQL = strSQL & _
                          " `relato` = 'RECEBIDO OUVIDORIA DE " & istrDescricaoClassificacaoComercial.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            strSQL = strSQL & _
                          " `mediacao` = '', " & vbCrLf
            strSQL = strSQL & _
                          " `acao` = '', " & vbCrLf
            strSQL = strSQL & _
                          " `procedente` = null, " & vbCrLf
            strSQL = strSQL & _
                          " `conclusao` = null, " & vbCrLf
            strSQL = strSQL & _
                          " `protocolo_nivel_um` = 2, " & vbCrLf
            strSQL = strSQL & _
                          " `status` = 'Incluído', " & vbCrLf
            strSQL = strSQL & _
                          " `status_sub` = 'PE', " & vbCrLf
            strSQL = strSQL & _
                          " `status_enc` = 'ND', " & vbCrLf
            strSQL = strSQL & _
                          " `id_usuario` = " & usuario.id & ", "
            strSQL = strSQL & _
                          " `nome_usuario` = '" & _
                              usuario.nome.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            strSQL = strSQL & _
                          " `data_hora_usuario` = '" & _
                              Format(datData, "yyyy-MM-dd HH:mm:ss") & "' "

            dbConnection.Execute(strSQL)
            ' A failed or zero result skips the control row, but the case row is still committed
            ' below.
            ilngIdOuvidoria = GetLastInsertID("`ouvidoria`")

            If ilngIdOuvidoria > 0 Then
                strSQL = "INSERT INTO `ouvidoria_controle` SET "
                strSQL = strSQL & _
                          " `id_ouvidoria` = " & _
                              ilngIdOuvidoria & ", "
                strSQL = strSQL & _
                          " `id_ouvidoria_controle_tipos` = 1, "
                ' The type description is copied from `ouvidoria_controle_tipos` row 1 at insert
                ' time, with "" if it is absent.
                strSQL = strSQL & _
                          " `descricao_ouvidoria_controle_tipos` = '" & _
                              GetValorCampoTabela("`descricao`", "`ouvidoria_controle_tipos`", "`id` = 1", "", True).ToString.Replace("\", "\\").Replace("'", "\'") & "', "
                strSQL = strSQL & _
                          " `data_movimento` = '" & _
                              Format(datData, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL = strSQL & _
                          " `motivo` = 'INICIO DO PROCESSO DE OUVIDORIA', "
                strSQL = strSQL & _
                          " `id_usuario` = " & _
                              usuario.id & ", "
                strSQL = strSQL & _
                          " `nome_usuario` = '" & _
                              usuario.nome.Replace("\", "\\").Replace("'", "\'") & "', "
                strSQL = strSQL & _
                          " `data_hora_usuario` = '" & _
                              Format(datData, "yyyy-MM-dd HH:mm:ss") & "' "

                dbConnection.Execute(strSQL)
            End If

            dbConnection.Execute("COMMIT")
        Catch ex As Exception
            MsgBox("Erro " & ex.Message.ToString, MsgBoxStyle.Critical, strTituloMensagem)
            ' Rolling back removes the case row as well as the control row, so nothing is left
            ' half-written.
            dbConnection.Execute("ROLLBACK")
            iblnContinua = False
        End Try
    End Sub

    Private Sub ConcluiOuvidoria()
        Dim datData As Date
        Dim strSQL As String
        ' A fresh server time is read, so `data_conclusao` reflects the moment of closing rather
        ' than the opening time.
        datData = GetDataHoraMySQL()
        strSQL = ""
        Try
            dbConnection.Execute("START TRANSACTION")

            strSQL = "UPDATE `ouvidoria` SET " & vbCrLf
            strSQL = strSQL & _
                     "       `data_conclusao` = '" & Format(datData, "yyyy-MM-dd HH:mm:ss") & "', " & vbCrLf
            strSQL = strSQL & _
                     "       `status` = 'Concluído', " & vbCrLf
            strSQL = strSQL & _
                     "       `status_sub` = 'EC', " & vbCrLf
            strSQL = strSQL & _
                     "       `status_enc` = 'EC', " & vbCrLf
            strSQL = strSQL & _
                     "       `procedente` = 2, " & vbCrLf
            ' The observation text is stored twice, in `ouvidoria.conclusao` and in the new
            ' `ouvidoria_conclusao` row; both writes share one transaction.
            strSQL = strSQL & _
                     "       `conclusao` = '" & txtObservacao.Text.Replace("\", "\\").Replace("'", "\'") & "' " & vbCrLf
            strSQL = strSQL & _
                     " WHERE `id` = " & ilngIdOuvidoria & " "

            dbConnection.Execute(strSQL)

            strSQL = "INSERT INTO `ouvidoria_conclusao` SET " & vbCrLf
            strSQL = strSQL & _
                     " `id_ouvidoria` = " & ilngIdOuvidoria & ", " & vbCrLf
            strSQL = strSQL & _
                     " `data_movimento` = '" & Format(datData, "yyyy-MM-dd HH:mm:ss") & "', " & vbCrLf
            strSQL = strSQL & _
                     " `conclusao` = '" & txtObservacao.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            strSQL = strSQL & _
                     " `id_usuario` = " & usuario.id & ", " & vbCrLf
            strSQL = strSQL & _
                     " `nome_usuario` = '" & usuario.nome.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            strSQL = strSQL & _
                     " `data_hora_usuario` = '" & Format(datData, "yyyy-MM-dd HH:mm:ss") & "' "

            dbConnection.Execute(strSQL)

            dbConnection.Execute("COMMIT")
        Catch ex As Exception
            ' After a failure the form still closes and disposes, so the case stays in its opening
            ' status.
            MsgBox("Erro " & ex.Message.ToString, MsgBoxStyle.Critical, strTituloMensagem)
            dbConnection.Execute("ROLLBACK")
        End Try
    End Sub

#End Region

End Class
