Imports Modulos

''' <summary>
''' Form that records a reconnection request against a protocol. The constructor logs an "I" control
''' record, Load fills the unit, meter and contact fields, and Salvar opens the order of service.
''' Closing is blocked until Salvar or Cancelar sets salvo.
''' </summary>
Public Class frmReligacao
    Private protocolo As String = ""
    ''' <summary>
    ''' Stays 0 until Salvar opens the order of service. A nonzero value makes any later Salvar skip
    ''' reopening the order and rewriting its history entries.
    ''' </summary>
    Private subProtocolo As Integer = 0
    Private codigoClassificacaoComercial As String = ""
    ''' <summary>
    ''' The full classification text is kept for the window title and the printouts.
    ''' codigoClassificacaoComercial holds only the trimmed part before the first "-".
    ''' </summary>
    Private codigo_e_descricao_classificacao_comercial As String = ""
    Private id_uc As Double = 0
    Private id_consumidor As Double = 0
    ''' <summary>
    ''' Checked in FormClosing. It is set only by Salvar, once the contact update has succeeded or
    ''' was not needed, and by Cancelar.
    ''' </summary>
    Private salvo As Boolean = False
    Private ti As String = ""

    ''' <summary>
    ''' These hold the consumer's contact values as loaded: phone numbers go through
    ''' GetNumericFromString and the e-mail is trimmed. Salvar compares the text boxes against them
    ''' to decide whether an UPDATE is needed, then refreshes them after a successful update.
    ''' </summary>
    Private ctrlContatoEmail As String = ""
    Private ctrlContatoTelefone As String = ""
    Private ctrlContatoFax As String = ""
    Private ctrlContatoCelular As String = ""

    ''' <summary>
    ''' The constructor writes the "I" control record for this protocol and classification. Salvar
    ''' and Cancelar each write the matching "F" record.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pZLC As String, ByVal pCodigoConsumidor As Double, ByVal pCodigoUC As Double, ByVal pTI As String)

        ' Chamada necessária pelo Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        codigo_e_descricao_classificacao_comercial = pCodigoClassificacaoComercial
        ' For example, "12 - Religação" splits into "12 " and " Religação", so
        ' codigoClassificacaoComercial becomes "12". A value without "-" is used whole.
        Dim classificacao_comercial() As String = Split(pCodigoClassificacaoComercial, "-")
        protocolo = pProtocolo
        codigoClassificacaoComercial = Trim(classificacao_comercial(0))
        Me.Text = pCodigoClassificacaoComercial
        id_consumidor = pCodigoConsumidor
        id_uc = pCodigoUC
        ti = pTI

        'Inserir registro na tabela de controle do protocolo
        classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "I", 0, 0, "", 0, "", 0, "", "")
    End Sub

    ''' <summary>
    ''' Cancels every close attempt, including the window's close button, while salvo is False. The
    ''' only ways out are therefore Salvar and Cancelar, which also write the "F" control record.
    ''' </summary>
    Private Sub frmAtendimentoMedidorAfericao_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not salvo Then
            MsgBox("Clique em Salvar ou Cancelar para encerar esse atendimento corretamente.", MsgBoxStyle.Exclamation, "Atenção")
            e.Cancel = True
        End If
    End Sub

    Private Sub frmAtendimentoMedidorAfericao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the unit whose id was passed to the constructor.
        LocalizarUC(id_uc)
    End Sub

    ''' <summary>
    ''' The parameter shadows the id_uc field; Load passes the same value.
    ''' </summary>
    Private Sub LocalizarUC(ByVal id_uc As Double)
        Dim sqlUC As String = "select id_consumidor,grupo,fase_ligacao,tipo_fase,grupo,nome, zlc,endereco,cidade,bairro,id_medidor from uc where id=" & id_uc
        Dim rstUC As New ADODB.Recordset

        'Limpa a tela
        classPrincipal.LimparForm(Me)

        ' Nothing is filled in unless the query succeeds and returns a row. Otherwise the form
        ' stays cleared and no message is shown.
        If classMySQL.Consultar(sqlUC, rstUC, True, True) Then
            If rstUC.RecordCount > 0 Then
                txtProtocolo.Text = protocolo
                txtCodigoConsumidor.Text = rstUC.Fields("id_consumidor").Value
                txtCodigoUC.Text = id_uc
                txtNome.Text = rstUC.Fields("nome").Value & ""
                ' The requester defaults to the unit holder's name; it is the only field Salvar
                ' requires.
                txtSolicitante.Text = txtNome.Text

                txtEndereco.Text = rstUC.Fields("endereco").Value & ""
                txtBairro.Text = rstUC.Fields("bairro").Value & ""
                txtZLC.Text = rstUC.Fields("zlc").Value & ""
                txtCidade.Text = rstUC.Fields("cidade").Value & ""
                ' Appending "" turns database nulls into empty text. Next, the meter lookup runs
                ' only when id_medidor is not null.
                txtGrupo.Text = rstUC.Fields("grupo").Value & ""

                'Se houver medidor, carrega os dados dele
                If Not IsDBNull(rstUC.Fields("id_medidor").Value) Then LocalizarMedidor(rstUC.Fields("id_medidor").Value)

                'Carrega informações de contato do consumidor
                Dim rstConsumidor As ADODB.Recordset
                Dim sqlConsumidor As String = ""

                rstConsumidor = New ADODB.Recordset
                sqlConsumidor = "SELECT `email`, `telefone`, `fax`, `celular` "
                sqlConsumidor += "FROM `consumidor` "
                ' The consumer id comes from the unit row, not from the constructor's
                ' pCodigoConsumidor.
                sqlConsumidor &= "WHERE `id` = " & rstUC.Fields("id_consumidor").Value & " "

                If classMySQL.Consultar(sqlConsumidor, rstConsumidor, True, True) Then
                    txtCelular.Clear()
                    txtEmail.Clear()
                    txtFax.Clear()
                    txtTelefone.Clear()

                    ' Exactly one row is required. With zero or several rows, all four baselines
                    ' are empty, so anything shown or typed later counts as a change in Salvar.
                    If rstConsumidor.RecordCount = 1 Then
                        ' Salvar normalises the text boxes with the same calls, so the compared
                        ' values are in the same form.
                        ctrlContatoCelular = classPrincipal.GetNumericFromString(rstConsumidor.Fields("celular").Value.ToString)
                        ctrlContatoEmail = Trim(rstConsumidor.Fields("email").Value.ToString)
                        ctrlContatoFax = classPrincipal.GetNumericFromString(rstConsumidor.Fields("fax").Value.ToString)
                        ctrlContatoTelefone = classPrincipal.GetNumericFromString(rstConsumidor.Fields("telefone").Value.ToString)
                    Else
                        ctrlContatoCelular = ""
                        ctrlContatoEmail = ""
                        ctrlContatoFax = ""
                        ctrlContatoTelefone = ""
                    End If

                    'Exibe valores localizados
                    txtCelular.Text = ctrlContatoCelular
                    txtEmail.Text = ctrlContatoEmail
                    txtFax.Text = ctrlContatoFax
                    txtTelefone.Text = ctrlContatoTelefone
                End If
            End If
        End If
    End Sub


#Region "Medidor"
    ''' <summary>
    ''' Only the meter group box is cleared. The meter is read from the medidor table in the
    ''' database named by strBD_Medicao.
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim sql As String = ""
        Dim rst As New ADODB.Recordset

        'Limpa os campos do medidor
        classPrincipal.LimparForm(GroupBox2)

        sql = "SELECT `numero`, `modelo`, `fase_ligacao`, `numero_digitos`, `descricao_tipo_fase` AS `tipo_fase`, `const_kwh`, `ultima_leitura_kwh` "
        sql += "FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` "
        sql += "WHERE `id` = " & pIdMedidor & " "

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Dim lTipoFaseMedidor As String

                txtNumeroMedidor.Text = rst.Fields("numero").Value.ToString
                txtModeloMedidor.Text = rst.Fields("modelo").Value.ToString
                txtFaseMedidor.Text = rst.Fields("fase_ligacao").Value.ToString
                lTipoFaseMedidor = rst.Fields("tipo_fase").Value.ToString
                ' Maps the phase codes M, B and T to their names; any other code leaves the field
                ' blank.
                If lTipoFaseMedidor = "M" Then
                    txtTipoFaseMedidor.Text = "Monofásico"
                ElseIf lTipoFaseMedidor = "B" Then
                    txtTipoFaseMedidor.Text = "Bifásico"
                ElseIf lTipoFaseMedidor = "T" Then
                    txtTipoFaseMedidor.Text = "Trifásico"
                Else
                    txtTipoFaseMedidor.Text = ""
                End If
                txtConstanteKwh.Text = rst.Fields("const_kwh").Value.ToString
                txtLeituraKwh.Text = rst.Fields("ultima_leitura_kwh").Value.ToString
                ' Left-pads the reading with zeros to the meter's digit count: reading 345 with
                ' numero_digitos 5 shows "00345". Longer readings are not cut, and a null digit
                ' count leaves the reading as is.
                If Not IsDBNull(rst.Fields("numero_digitos").Value) Then txtLeituraKwh.Text = txtLeituraKwh.Text.PadLeft(rst.Fields("numero_digitos").Value, "0"c)
            End If
        Else
            ' A message appears only when the query fails. A missing meter row leaves the fields
            ' blank without notice.
            MsgBox("Ocorreu um erro ao carregar os dados do medidor!", MsgBoxStyle.Exclamation)
        End If
    End Sub
#End Region

#Region "Salvar/Cancelar"
    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()
        ' Only the requester is mandatory. TestarCampos returns a non-empty message when a listed
        ' control fails its check.
        Dim camposObrigatorios() As Control = New Control() {txtSolicitante}
        Dim msg As String
        Dim sql As String
        Dim result As Boolean
        Dim exibirAguarde As Apoio.UI.frmAguarde

        'Validando a inclusão
        msg = classPrincipal.TestarCampos(camposObrigatorios)
        If msg.Length > 0 Then
            MsgBox(msg, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' Answering No leaves salvo False and changes nothing.
        If MsgBox("Deseja salvar os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' The guard means a retry after a failed contact update does not write a second "F" record
        ' or open a second order. It only retries the update.
        If subProtocolo = 0 Then
            'amarrando o protocolo ao lote
            classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "F", 0, 0, "", 0, "", 0, "", "")

            'Abre a OS
            sql = ""
            ' AbrirOS returns the sub-protocol number later used for history and printing. In the
            ' history calls, the consumer id moves to the second id slot when there is no unit:
            ' id_uc 0 and id_consumidor 55 give (0, 0, 55); id_uc 7 gives (7, 55, 0).
            subProtocolo = classPrincipal.AbrirOS(protocolo, id_consumidor, codigoClassificacaoComercial, txtSolicitante.Text, txtObs.Text, id_uc, ti, 0, "", 0, "", 0, 0)

            'Histórico para o consumidor
            classPrincipal.GravarHistoricoOs(txtObs.Text, id_uc, IIf(id_uc = 0, 0, id_consumidor), IIf(id_uc = 0, id_consumidor, 0), protocolo, subProtocolo, "0")

            'Histórico para o sistema
            classPrincipal.GravarHistoricoOs("SOLICITAÇÃO DE RELIGAÇÃO INCLUÍDA", id_uc, IIf(id_uc = 0, 0, id_consumidor), IIf(id_uc = 0, id_consumidor, 0), protocolo, subProtocolo, "0")
        End If

        'Alterar informações cadastrais do consumidor
        If txtCodigoConsumidor.Text <> "" Then
            'Validar se alteração faz sentido com informações coletadas
            If ((ctrlContatoCelular <> classPrincipal.GetNumericFromString(txtCelular.Text)) Or _
                (ctrlContatoEmail <> Trim(txtEmail.Text)) Or _
                (ctrlContatoFax <> classPrincipal.GetNumericFromString(txtFax.Text)) Or _
                (ctrlContatoTelefone <> classPrincipal.GetNumericFromString(txtTelefone.Text))) Then
                ' The stored values are the raw text box contents, not the digit-only forms.
                ' Backslashes and single quotes are doubled so each value stays inside its quoted
                ' literal; for example, O'Neil becomes O''Neil.
                sql = "UPDATE `consumidor` SET "
                sql += "`email` = '" & Replace(Replace(Trim(txtEmail.Text), "\", "\\"), "'", "''") & "', "
                sql += "`telefone` = '" & Replace(Replace(txtTelefone.Text, "\", "\\"), "'", "''") & "', "
                sql += "`celular` = '" & Replace(Replace(txtCelular.Text, "\", "\\"), "'", "''") & "', "
                sql += "`fax` = '" & Replace(Replace(txtFax.Text, "\", "\\"), "'", "''") & "' "
                ' The consumer id is taken from the text box filled by LocalizarUC.
                sql += "WHERE `id` = " & txtCodigoConsumidor.Text & " "

                ' On success, a history line with the server date and time is written, and the
                ' baselines are refreshed so a repeated Salvar does not update again. On failure,
                ' Exit Sub leaves salvo False with the order already open.
                If classMySQL.Executar(sql, True, True, 0) Then
                    classPrincipal.GravarHistoricoOs("AS INFORMAÇÕES PARA CONTATO DO CONSUMIDOR FORAM ALTERADAS EM " & Format(classPrincipal.GetDataHoraMySQL(), "dd/MM/yyyy") & " ÀS " & Format(classPrincipal.GetDataHoraMySQL(), "HH:mm:ss") & ".", id_uc, IIf(id_uc = 0, 0, id_consumidor), IIf(id_uc = 0, id_consumidor, 0), protocolo, subProtocolo, "0")

                    'Atualiza controles de cadastro
                    ctrlContatoCelular = classPrincipal.GetNumericFromString(txtCelular.Text)
                    ctrlContatoEmail = Trim(txtEmail.Text)
                    ctrlContatoFax = classPrincipal.GetNumericFromString(txtFax.Text)
                    ctrlContatoTelefone = classPrincipal.GetNumericFromString(txtTelefone.Text)
                Else
                    MsgBox("Ocorreu um erro ao realizar a alteração cadastral do consumidor " & txtCodigoConsumidor.Text & "!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        End If

        salvo = True
        ' result stays True only if nothing is printed, in which case the form closes at the end
        ' of Salvar.
        result = True

        'Imprime protocolo de atendimento, se habilitado
        If classPrincipal.GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") = "S" Then
            exibirAguarde = New Apoio.UI.frmAguarde("Aguarde! Imprimindo protocolo de atendimento...")
            exibirAguarde.Show(Me)

            Relatorio.UI.modImpressao.AtendimentoProtocolo(Me, protocolo, subProtocolo, codigo_e_descricao_classificacao_comercial, "", True, txtSolicitante.Text, classPrincipal.GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & id_consumidor, "", True), "Unidade Consumidora: " & txtNome.Text & " - CPF/CNPJ: " & classPrincipal.GetValorCampoTabela("cpf_cnpj", "uc", "id = " & id_uc, "", True) & " - Endereço: " & txtEndereco.Text & " - " & txtBairro.Text & " - " & txtCidade.Text & IIf(txtObs.Text <> "", " - Observação: " & txtObs.Text, "") & ".")

            exibirAguarde.Close()

            'Invalida relatório posterior
            result = False
        End If

        ' The order-of-service document is printed only when this setting is on and a unit id is
        ' present.
        If classPrincipal.GetConfig("os.abertura.imprimirDocumentos", False, "", "") Then
            'Imprimir OS de Negociação, se for o caso
            If id_uc > 0 Then
                exibirAguarde = New Apoio.UI.frmAguarde("Aguarde! Imprimindo...")
                exibirAguarde.Show(Me)
                Relatorio.UI.modImpressao.ImprimeOS(protocolo, id_uc, "RELIGAÇÃO", codigo_e_descricao_classificacao_comercial, Me, True, subProtocolo, "uc")

                exibirAguarde.Close()

                'Invalida relatório posterior
                result = False
            End If
        End If

        ' After any printout the form stays open. Since salvo is already True, the user can close
        ' it freely.
        If result Then Close()
    End Sub

    Private Sub frmAtendimentoComercial_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the form once it has closed, so each instance is used for a single request.
        Dispose()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        ' Writes the same "F" record as Salvar but opens no order of service, then allows the
        ' close.
        classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "F", 0, 0, "", 0, "", 0, "", "")
        salvo = True
        Close()
    End Sub
#End Region

End Class
