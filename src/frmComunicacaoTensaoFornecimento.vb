Imports Modulos.classPrincipal
Imports Modulos.classMySQL

''' <summary>
''' Form for one supply-voltage communication tied to a service order, identified by a protocol and
''' sub-protocol pair; it either loads an existing communication record or pre-fills a new one from
''' the service order, and on save it also rewrites that order's schedule entry.
''' </summary>
Public Class frmComunicacaoTensaoFornecimento

    'Recebe como parametro o protocolo e sub_protocolo.
    Private Protocolo As Double
    Private SubProtocolo As Double
    ''' <summary>
    ''' The caller must pass the service order's protocol pair; the lookup runs later in Load, after
    ''' the controls exist.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As Double, ByVal pSubProtocolo As Double)

        ' Esta chamada de m‚todo ‚ requerida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicializa‡Æo ap¢s a chamada InitializeComponent().
        Protocolo = pProtocolo
        SubProtocolo = pSubProtocolo

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        ' Only the controls are cleared; Protocolo and SubProtocolo keep their values, so a later
        ' save still targets the same service order.
        LimparForm(Me)
    End Sub

    ''' <summary>
    ''' The responsible-person combo is filled before the lookup, because Localizar(id) selects the
    ''' saved collaborator by searching the combo's items.
    ''' </summary>
    Private Sub frmComunicacaoTensaoFornecimento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregarComboColaborador(cmbResponsavel, 0)
        Localizar(Protocolo, SubProtocolo)
    End Sub

    ''' <summary>
    ''' Opens the communication already registered for this protocol pair, if there is one.
    ''' Otherwise it copies the service order's data into the form so a new communication can be
    ''' filled in and inserted.
    ''' </summary>
    Private Sub Localizar(ByVal pProtocolo As Double, ByVal pSubProtocolo As Double)
        Dim rst, rstOS As New ADODB.Recordset
        Dim sql As String

        sql = "select id from comunicacao " & _
              "where protocolo=" & pProtocolo & " and protocolo_sub=" & pSubProtocolo

        If Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                ' Only the first matching row is used, and the lookup is handed to the id
                ' overload, which reloads the full record.
                If Not IsDBNull(rst.Fields("id").Value) Then
                    Localizar(CDbl(rst.Fields("id").Value))
                End If
            Else
                'Caso não tenha cadastro inicial, lista os dados da ordem de servico.
                sql = "select * from os where id=" & pProtocolo & " and id_sub=" & pSubProtocolo

                ' Protocol fields are shown before the order query, so they stay filled even when
                ' no service order row is found.
                txtProtocolo.Text = pProtocolo
                txtSubProtocolo.Text = pSubProtocolo

                If Consultar(sql, rstOS, True, True) Then
                    If rstOS.RecordCount > 0 Then
                        Try
                            ' Unlike the saved record, the request date here keeps the time part.
                            ' Salvar converts this text back with Convert.ToDateTime.
                            txtDataSolicitacao.Text = Format(rstOS.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                            ' These two fields have no & "" guard, so a null value raises inside
                            ' the Try. Only the message is shown, and the fields after it stay
                            ' empty.
                            txtCodigoComercial.Text = rstOS.Fields("id_class_comercial").Value
                            txtDescrCodComercial.Text = rstOS.Fields("descr_class_comercial").Value & ""
                            txtNomeSolicitante.Text = rstOS.Fields("solicitante").Value & ""
                            txtMotivo.Text = rstOS.Fields("descricao_motivo").Value & ""
                            txtCodigoUC.Text = rstOS.Fields("id_uc").Value
                            txtDescricaoUC.Text = rstOS.Fields("nome").Value & ""
                            txtTI.Text = rstOS.Fields("ti").Value & ""
                            txtHistorico.Text = rstOS.Fields("historico").Value & ""

                        Catch ex As Exception
                            MsgBox("Erro ao selecionar dados da OS: " & ex.ToString, MsgBoxStyle.Exclamation, "Atenção")
                        End Try
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads one communication by its id. The search form can call it with the chosen id. The form
    ''' is cleared first, so fields missing from the record do not keep values from a previous one.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst, rstOs As New ADODB.Recordset
        Dim sql As String

        sql = "select * from comunicacao where id=" & id

        LimparForm(Me)

        If Consultar(sql, rst, True, True) Then

            If rst.RecordCount > 0 Then
                Try
                    ' The five-digit padded id, for example 42 shown as "00042", marks the form as
                    ' holding a saved record. Salvar, Cancelar and Imprimir test whether this text
                    ' is empty.
                    txtCodigoComunicacao.Text = Format(id, "00000")
                    txtProtocolo.Text = rst.Fields("protocolo").Value
                    txtSubProtocolo.Text = rst.Fields("protocolo_sub").Value
                    ' The protocol pair is taken from the record, so the schedule and history
                    ' written later go to the order this communication belongs to.
                    Protocolo = rst.Fields("protocolo").Value
                    SubProtocolo = rst.Fields("protocolo_sub").Value

                    txtDataSolicitacao.Text = Format(rst.Fields("data_solicitacao").Value, "dd/MM/yyyy")
                    txtNomeSolicitante.Text = rst.Fields("nome_solicitante").Value & ""
                    txtMotivo.Text = rst.Fields("descricao_motivo").Value & ""
                    txtCodigoUC.Text = rst.Fields("id_uc").Value
                    txtDescricaoUC.Text = rst.Fields("nome_uc").Value & ""
                    txtCodigoComercial.Text = rst.Fields("id_class_comercial").Value & ""
                    txtDescrCodComercial.Text = rst.Fields("descricao_class_comercial").Value & ""
                    txtTI.Text = rst.Fields("ti").Value & ""
                    txtHistorico.Text = rst.Fields("historico").Value & ""
                    ' Combo items start with a two-digit id and " - ". For id 7 it searches "07 -
                    ' ". If nothing matches, FindString returns -1 and the selection is cleared.
                    cmbResponsavel.SelectedIndex = cmbResponsavel.FindString(Format(rst.Fields("id_colaborador").Value, "00") & " - ")
                    txtDataComunicacao.Text = Format(rst.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                    ' A null measurement date cannot be assigned to the picker. It raises, and the
                    ' remaining fields are left blank.
                    dtpDataMedicao.Value = rst.Fields("data_variavel").Value
                    txtOBS.Text = rst.Fields("observacao").Value & ""

                    ' The stored flag is 1 for scheduled; any other value unchecks the box.
                    If rst.Fields("agendamento").Value = 1 Then
                        chkAgenda.Checked = True
                    Else
                        chkAgenda.Checked = False
                    End If

                Catch ex As Exception
                    MsgBox("Erro ao pesquisar: " & ex.ToString, MsgBoxStyle.Exclamation, "Atenção")
                    ' The error is logged together with the query that was running.
                    GravaErro(ex.ToString, sql)
                End Try

            End If

        End If
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    ''' <summary>
    ''' Validates the responsible person, then builds one MySQL "SET"-style statement that serves as
    ''' either UPDATE or INSERT. On success it rebuilds the order's schedule and writes an order
    ''' history entry.
    ''' </summary>
    Private Function Salvar() As Boolean
        Dim Msg As String = TestarCampos(New Control() {cmbResponsavel})
        ' The timestamp comes from the database server, and the same value is saved and later
        ' displayed, so screen and row agree.
        Dim Data As DateTime = GetDataHoraMySQL()

        ' A non-empty message means the responsible-person combo failed validation, and nothing is
        ' written.
        If Msg.Length > 0 Then
            MsgBox(Msg, MsgBoxStyle.Exclamation, "Informação requerida.")
            Salvar = False
            Exit Function
        End If

        Dim sql As String = ""

        If txtCodigoComunicacao.Text.Length > 0 Then
            sql = "update comunicacao set "
        Else
            sql = "insert into comunicacao set "
        End If

        Try
            sql &= "protocolo=" & txtProtocolo.Text & ","
            sql &= "protocolo_sub=" & txtSubProtocolo.Text & ","
            ' An empty or unparsable request date throws here, and the save is abandoned before
            ' anything runs.
            sql &= "data_solicitacao='" & Format(Convert.ToDateTime(txtDataSolicitacao.Text), "yyyy-MM-dd HH:mm:ss") & "',"
            sql &= "descricao_motivo='" & SetStringMySql(txtMotivo.Text, False) & "',"
            sql &= "id_uc=" & txtCodigoUC.Text & ","
            sql &= "nome_uc='" & SetStringMySql(txtDescricaoUC.Text, False) & "',"
            sql &= "ti='" & SetStringMySql(txtTI.Text, False) & "',"
            sql &= "historico='" & SetStringMySql(txtHistorico.Text, False) & "',"
            sql &= "nome_solicitante='" & SetStringMySql(txtNomeSolicitante.Text, False) & "',"
            sql &= "data='" & Format(Data, "yyyy-MM-dd HH:mm:ss") & "',"
            ' With an item like "07 - Name", Mid(…,1,2) gives "07" as the id and Mid(…,6) gives
            ' "Name".
            sql &= "id_colaborador=" & Mid(cmbResponsavel.Text, 1, 2) & ","
            sql &= "nome_colaborador='" & SetStringMySql(Mid(cmbResponsavel.Text, 6), False) & "',"
            sql &= "id_class_comercial='" & SetStringMySql(txtCodigoComercial.Text, False) & "',"
            sql &= "descricao_class_comercial='" & SetStringMySql(txtDescrCodComercial.Text, False) & "',"
            sql &= "data_variavel='" & Format(dtpDataMedicao.Value, "yyyy-MM-dd HH:mm:ss") & "',"
            sql &= "observacao='" & SetStringMySql(txtOBS.Text, False) & "',"

            ' The scheduling flag is the last assignment and has no trailing comma, so the WHERE
            ' clause can be appended straight after it.
            If chkAgenda.Checked Then
                sql &= "agendamento=1"
            Else
                sql &= "agendamento=0"
            End If

        Catch ex As Exception
            MsgBox("Erro ao Salvar a Comunicação: " & ex.ToString, MsgBoxStyle.Exclamation, "Atenção")
            Salvar = False
            Exit Function
        End Try

        ' Only an update is restricted by id; an insert gets its id from the database.
        If txtCodigoComunicacao.Text.Length > 0 Then
            sql = sql & " where id=" & txtCodigoComunicacao.Text
        End If

        ' O número da comunicação nova é lido antes dos INSERTs da agenda e do histórico, que mudam LAST_INSERT_ID.
        Dim idComunicacao As Long = 0
        If Executar(sql, True, True, 0) Then

            Salvar = True
            idComunicacao = GetLastInsertID("comunicacao")

            'Cria uma agenda no OS_Agenda de acordo com as selecionadas na comunicacao.
            Executar("delete from os_agenda where protocolo=" & Protocolo & " and sub_protocolo=" & SubProtocolo, True, True, 0)

            ' The delete above runs on every successful save. So unchecking the box removes the
            ' order's schedule entry, and checking it replaces any previous entry with a single
            ' new one.
            If chkAgenda.Checked Then
                sql = "insert into os_agenda set "
                sql &= "protocolo=" & Protocolo & ","
                sql &= "sub_protocolo=" & SubProtocolo & ","
                sql &= "data_hora='" & Format(dtpDataMedicao.Value, "yyyy-MM-dd HH:mm:ss") & "',"
                ' The schedule entry is created with zero duration.
                sql &= "tempo=0"

                Executar(sql, True, True, 0)

                'Atualizar a OS com o agendamento

                Executar("update os set data_agendamento='" & Format(dtpDataMedicao.Value, "yyyy-MM-dd HH:mm:ss") & "' " & _
                         "where id=" & Protocolo & " and id_sub=" & SubProtocolo, True, True, 0)

                GravarHistoricoOs("OS Agendada através de Comunicação N.º " & txtCodigoComunicacao.Text, CInt(txtCodigoUC.Text), 0, 0, CStr(Protocolo), CInt(SubProtocolo), "0")
            End If
        End If

        MsgBox("Comunicação gravada com sucesso.", MsgBoxStyle.Information, "Salvo.")
        ' A new record now shows its padded id and creation time, so later saves on this form run
        ' as updates.
        If txtCodigoComunicacao.Text.Length <= 0 Then
            txtCodigoComunicacao.Text = Format(idComunicacao, "00000")
            txtDataComunicacao.Text = Format(Data, "dd/MM/yyyy HH:mm:ss")

            GravarHistoricoOs("Inserido Comunicação de Tensão de Fornecimento N.º " & txtCodigoComunicacao.Text, CInt(txtCodigoUC.Text), 0, 0, CStr(Protocolo), CInt(SubProtocolo), "0")
        Else
            GravarHistoricoOs("Atualizado Comunicação de Tensão de Fornecimento N.º " & txtCodigoComunicacao.Text, CInt(txtCodigoUC.Text), 0, 0, CStr(Protocolo), CInt(SubProtocolo), "0")
        End If

    End Function

    ''' <summary>
    ''' Deletion is offered only for a saved record. After the delete and its history entry, the
    ''' form is cleared, but the protocol pair is kept.
    ''' </summary>
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If txtCodigoComunicacao.Text.Length > 0 Then
            If MsgBox("Deseja excluir o registro selecionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exclusão") = MsgBoxResult.Yes Then
                Executar("delete from comunicacao where id=" & txtCodigoComunicacao.Text, True, True, 0)
                GravarHistoricoOs("Comunicação N.º " & txtCodigoComunicacao.Text & " excluída.", CInt(txtCodigoUC.Text), 0, 0, CStr(Protocolo), CInt(SubProtocolo), "0")

                LimparForm(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The generic search form lists table comunicacao ordered by id, using the column sets from
    ''' the imported modules. It is given this form and the method name Localizar to receive the
    ''' selected id.
    ''' </summary>
    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Dim frm As New Apoio.UI.frmPesquisaSimples

        frm.p1FormOrigem = Me
        frm.p2MetodoOrigem = "Localizar"
        frm.p3Tabela = "comunicacao"
        frm.p4CriterioOpcional = ""
        frm.p5OrdemListagem = "id"
        frm.p6Colunas = p6Comunicacao
        frm.p7ColunasLista = p7Comunicacao
        frm.p8ColunasFiltro = p8Comunicacao
        frm.p9RetornarResultado = True

        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Printing needs a saved record. The document number is the padded id, a slash, and the
    ''' four-digit year of the communication date.
    ''' </summary>
    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        If txtCodigoComunicacao.Text.Length > 0 Then
            Relatorio.UI.modImpressao.ImprimeComunicacaoTensaoFornecimento(Me, CStr(Protocolo), CStr(SubProtocolo), txtCodigoComunicacao.Text & "/" & Format(Convert.ToDateTime(txtDataComunicacao.Text), "yyyy"), CDbl(txtCodigoUC.Text))
        End If
    End Sub

End Class
