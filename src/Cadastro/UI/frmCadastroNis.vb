Namespace Global.Cadastro.UI

    ''' <summary>
    ''' 30.12.03 — cadastro do NIS (Cadastro Único) ou do NB (benefício de prestação continuada) que dá ao consumidor a
    ''' tarifa social: grava em `tarifa_social` o tipo e o número (o atendimento comercial os mostra como "tipo - número").
    ''' Como as telas de atendimento, registra "I" ao abrir e "F" ao sair em `atendimento_comercial`, abre a OS no
    ''' protocolo, grava o histórico e a conclui, e imprime o protocolo quando configurado.
    ''' </summary>
    Public Class frmCadastroNis

        Private protocolo As String = ""
        ''' <summary>
        ''' Filled by AbrirOS in Salvar, then reused for the history entry, the conclusion and the
        ''' printed protocol.
        ''' </summary>
        Private sub_protocolo As Integer = 0
        Private codigo_classificacao_comercial As String = ""
        ''' <summary>
        ''' Read once in the constructor from classificacao_comercial. It feeds both the window
        ''' title and the history text.
        ''' </summary>
        Private descricao_classificacao_comercial As String = ""
        Private zlc As String = ""
        Private id_consumidor As Double = 0
        ''' <summary>
        ''' 0 means no consumer unit: txtCodigoUc stays empty and Salvar skips the uc existence
        ''' check.
        ''' </summary>
        Private id_uc As Double = 0
        Private tipo_instalacao As String = ""
        ''' <summary>
        ''' Becomes True only after a successful Salvar or on Cancelar. While it is False,
        ''' FormClosing refuses to close the window.
        ''' </summary>
        Private salvo As Boolean = False

        ''' <summary>
        ''' The "I" entry is written as soon as the form is built, so every instance must end
        ''' through Salvar or Cancelar to write the matching "F".
        ''' </summary>
        Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pZLC As String, ByVal pIdConsumidor As Double, ByVal pIdUc As Double, ByVal pTipoInstalacao As String)

            InitializeComponent()

            protocolo = pProtocolo
            codigo_classificacao_comercial = pCodigoClassificacaoComercial
            descricao_classificacao_comercial = Convert.ToString(classPrincipal.LerValor(Me.Name, "SELECT `descricao` FROM `classificacao_comercial` WHERE `id` = ?", Nothing, codigo_classificacao_comercial))
            zlc = pZLC
            id_consumidor = pIdConsumidor
            id_uc = pIdUc
            tipo_instalacao = pTipoInstalacao

            ' Title example: class "30.12.03" with its description gives "30.12.03 - " followed by
            ' that description.
            Me.Text = codigo_classificacao_comercial & " - " & descricao_classificacao_comercial

            'Inserir registro na tabela de controle do protocolo
            classPrincipal.InserirRegistro(protocolo, codigo_classificacao_comercial, "I")

        End Sub

        Private Sub frmCadastroNis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' The LEFT JOIN keeps the consumer's name and CPF/CNPJ even when no tarifa_social row
            ' exists; in that case tipo and numero come back empty. LIMIT 1 takes a single row.
            Dim strSQL As String = "SELECT c.`nome`, c.`cpf_cnpj`, ts.`tipo`, ts.`numero` FROM `consumidor` c LEFT JOIN `tarifa_social` ts ON (ts.`id_consumidor` = c.`id`) WHERE c.`id` = ? LIMIT 1"
            Dim rs As ADODB.Recordset

            If Me.Owner IsNot Nothing Then Me.Icon = Me.Owner.Icon

            txtProtocolo.Text = protocolo
            txtCodigoConsumidor.Text = id_consumidor
            If id_uc > 0 Then txtCodigoUc.Text = id_uc
            txtZlc.Text = zlc

            ' O NIS já cadastrado vem para ser conferido ou trocado.
            Try
                rs = classMySQL.ExecutarComParametros(strSQL, id_consumidor)
                If Not rs.EOF Then
                    txtNome.Text = rs.Fields("nome").Value.ToString
                    txtCpfCnpj.Text = rs.Fields("cpf_cnpj").Value.ToString
                    ' Combo items read "TYPE - description". Searching for the stored type plus a
                    ' space, e.g. "NIS ", selects "NIS - Cadastro Único" and skips items that only
                    ' start with the same letters. With no match, FindString returns -1 and the
                    ' selection is cleared.
                    If rs.Fields("tipo").Value.ToString <> "" Then cmbTipo.SelectedIndex = cmbTipo.FindString(rs.Fields("tipo").Value.ToString & " ")
                    txtNumero.Text = rs.Fields("numero").Value.ToString
                End If
                rs.Close()
            Catch ex As Exception
                ' On a read error, TratarErro reports it and the form still opens with whatever
                ' header fields were already filled.
                classMySQL.TratarErro("frmCadastroNis", strSQL, ex, True, True)
            End Try
        End Sub

        Private Sub txtNumero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero.KeyPress
            ' Each keystroke in the number goes through SomenteInteger, the same filter the code
            ' field of frmCadastroLocalVotacao uses.
            classPrincipal.SomenteInteger(e.KeyChar, txtNumero, False)
        End Sub

#Region "Salvar/Cancelar"
        Private Sub btSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSalvar.Click
            Salvar()
        End Sub

        Private Sub Salvar()
            ' Runs in a fixed order: validate fields, confirm the consumer and (if given) the uc
            ' exist, write "F", open the OS, replace tarifa_social, record history, conclude the
            ' OS, then optionally print.
            Dim msg As String = classPrincipal.TestarCampos(cmbTipo, txtNumero)
            Dim strTipo As String
            Dim strSQL As String = ""
            Dim exibirAguarde As Apoio.UI.frmAguarde

            If msg.Length > 0 Then
                MsgBox(msg, MsgBoxStyle.Exclamation, "Informação requerida")
                Exit Sub
            End If
            If CInt(classPrincipal.LerValor(Me.Name, "SELECT COUNT(*) FROM `consumidor` WHERE `id` = ?", Nothing, id_consumidor)) = 0 Then
                MsgBox("O consumidor " & id_consumidor & " não foi encontrado!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' AndAlso skips the uc query entirely when id_uc is 0.
            If id_uc > 0 AndAlso CInt(classPrincipal.LerValor(Me.Name, "SELECT COUNT(*) FROM `uc` WHERE `id` = ?", Nothing, id_uc)) = 0 Then
                MsgBox("A unidade consumidora " & id_uc & " não foi encontrada!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' "NIS - Cadastro Único" grava "NIS".
            strTipo = cmbTipo.Text.Split(" "c)(0)

            'amarrando o protocolo ao lote
            classPrincipal.InserirRegistro(protocolo, codigo_classificacao_comercial, "F")

            'Abre a OS
            sub_protocolo = classPrincipal.AbrirOS(protocolo, id_consumidor, codigo_classificacao_comercial, txtNome.Text, "CADASTRO DO " & strTipo & " " & txtNumero.Text & IIf(txtObs.Text <> "", " - " & txtObs.Text, ""), id_uc, tipo_instalacao)

            ' Um número por consumidor: o novo substitui o anterior.
            Try
                ' Deleting before inserting works whether or not the consumer already has a row;
                ' the new type and number take the place of any earlier ones.
                strSQL = "DELETE FROM `tarifa_social` WHERE `id_consumidor` = ?"
                classMySQL.ExecutarComParametros(strSQL, id_consumidor)
                strSQL = "INSERT INTO `tarifa_social` (`id_consumidor`, `numero`, `tipo`) VALUES (?, ?, ?)"
                classMySQL.ExecutarComParametros(strSQL, id_consumidor, txtNumero.Text.Trim, strTipo)
            Catch ex As Exception
                ' After an error, Salvar returns with salvo still False, so the window stays open.
                classMySQL.TratarErro("frmCadastroNis", strSQL, ex, True, True)
                Exit Sub
            End Try

            ' History example: protocol P, sub-protocol 2 and NIS 123 give "{P-2}
            ' 30.12.03-<descrição>: INCLUÍDA/CONCLUÍDA. NIS 123.". The observation is added after
            ' " - " only when txtObs is not empty.
            classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & codigo_classificacao_comercial & "-" & descricao_classificacao_comercial &
                                             ": INCLUÍDA/CONCLUÍDA. " & strTipo & " " & txtNumero.Text.Trim & IIf(txtObs.Text <> "", " - " & txtObs.Text, "") & ".",
                                             id_uc, id_consumidor, 0, protocolo, sub_protocolo)
            ' The OS opened above is concluded in the same save, as "Concluída" and "Aprovada".
            classPrincipal.ConcluirOS(protocolo, "Concluída", "Aprovada", sub_protocolo)
            ' Set before printing and the final Close, so FormClosing lets that Close through.
            salvo = True

            'Imprime protocolo de atendimento, se habilitado
            If classPrincipal.GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") = "S" Then
                ' Printing runs only when atendimento.ImprimeProtocolo is exactly "S". A wait
                ' window owned by this form stays up during the report call.
                exibirAguarde = New Apoio.UI.frmAguarde("Aguarde! Imprimindo protocolo de atendimento...")
                exibirAguarde.Show(Me)
                ' The body reads "TYPE: number", with " - Observação: obs" added when given, and
                ' ends with a period.
                Relatorio.UI.modImpressao.AtendimentoProtocolo(Me, protocolo, sub_protocolo, Me.Text, "", True, txtNome.Text, txtCpfCnpj.Text,
                                                               strTipo & ": " & txtNumero.Text.Trim & IIf(txtObs.Text <> "", " - Observação: " & txtObs.Text, "") & ".")
                exibirAguarde.Close()
            End If

            MsgBox("Solicitação registrada com sucesso!", MsgBoxStyle.Information)
            Close()
        End Sub

        Private Sub btCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancelar.Click
            ' Cancel still writes the "F" entry for the protocol, but opens no OS and leaves
            ' tarifa_social as it was.
            classPrincipal.InserirRegistro(protocolo, codigo_classificacao_comercial, "F")
            salvo = True
            Close()
        End Sub

        Private Sub frmCadastroNis_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            ' Só Salvar e Cancelar encerram o atendimento (o "F" em atendimento_comercial).
            If Not salvo Then
                MsgBox("Clique em Salvar ou Cancelar para encerrar esse atendimento corretamente.", MsgBoxStyle.Exclamation, "Atenção")
                e.Cancel = True
            End If
        End Sub
#End Region

    End Class

End Namespace
