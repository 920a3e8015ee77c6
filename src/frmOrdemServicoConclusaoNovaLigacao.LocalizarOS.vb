' Loads a new-connection service order into the form, validates its linked inspection orders, and
' concludes it as approved or rejected. On load, the form reads two config flags and fills the
' tension combo. It then runs LocalizarOS, which fills the header fields from `os` and the unit
' fields from `uc` or `uc_nova_ligacao`, and stores idConsumidor and IdUC for later steps.
' Approval runs VerificaConclusaoVistoria (type 0, then type 1) and further checks, then an
' ordered chain of update methods, then ConcluirOs(True). Rejection runs only the type 0 check and
' the reason check before ConcluirOs(False). On close, a `frmOrdemServico` owner re-runs its
' search.
Imports System.Windows.Forms.DataVisualization.Charting
Imports GemBox.Spreadsheet
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Modulos


Partial Public Class frmOrdemServicoConclusaoNovaLigacao
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The owner's Pesquisar method is called late-bound by name, and only when the owner is named
    ''' `frmOrdemServico`. Any other owner is just brought to the front. The form disposes itself
    ''' afterwards, so it is not reused once closed.
    ''' </summary>
    Private Sub frmOrdemServicoConclusaoNovaLigacao_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not Owner Is Nothing Then
            Select Case Owner.Name
                Case "frmOrdemServico"
                    CallByName(Owner, "Pesquisar", CallType.Method)
            End Select

            Owner.BringToFront()
        End If

        Me.Dispose()

    End Sub

    Private Sub frmOrdemServicoConclusaoNovaLigacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim blnHabilitaInseriZLC As Boolean
        Dim blnInformaRotaSequencia As Boolean

        blnHabilitaInseriZLC = CBool(classPrincipal.GetConfig("atendimento.30.01.zlc.informarConclusao", False, "", ""))
        blnInformaRotaSequencia = CBool(classPrincipal.GetConfig("atendimento.30.01.informarRotaSequencia", False, "", ""))

        ' Route and sequence labels and boxes are editable only when the `informarRotaSequencia`
        ' flag converts to True.
        Label67.Enabled = blnInformaRotaSequencia
        txtRota.Enabled = blnInformaRotaSequencia
        Label68.Enabled = blnInformaRotaSequencia
        txtSequencia.Enabled = blnInformaRotaSequencia

        CarregaComboTensao()
        ' LocalizarOS must run before the ZLC check below, because it is what fills txtZona,
        ' txtLivro and txtConta.
        Me.LocalizarOS(Me.protocolo, Me.sub_protocolo)
        CarregaDisjuntor()
        CarregaTipoPadraoMedicao()

        ' The three trimmed boxes are joined, so the result is empty only when no ZLC was loaded;
        ' then the ZLC controls follow the config flag. A loaded ZLC whose zone is not "999" locks
        ' the controls. Zone "999" skips both branches, leaving the controls in their current
        ' enabled state.
        If Me.txtZona.Text.Trim & Me.txtLivro.Text.Trim & Me.txtConta.Text.Trim = "" Then
            Me.lblZLC.Enabled = blnHabilitaInseriZLC
            Me.txtZona.Enabled = blnHabilitaInseriZLC
            Me.txtLivro.Enabled = blnHabilitaInseriZLC
            Me.txtConta.Enabled = blnHabilitaInseriZLC
            Me.btPesqZLC.Enabled = blnHabilitaInseriZLC
        ElseIf Me.txtZona.Text.Trim <> "999" Then
            Me.lblZLC.Enabled = False
            Me.txtZona.Enabled = False
            Me.txtLivro.Enabled = False
            Me.txtConta.Enabled = False
            Me.btPesqZLC.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the form from the `os` row matching protocol and sub-protocol, and does nothing when
    ''' no row is found. id_protocolo is concatenated unquoted into the SQL, so it must be numeric
    ''' text.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)

        Dim sql As String = ""
        Dim rst As New ADODB.Recordset
        Dim entrada As Date

        sql = "SELECT `data`, `id_consumidor`, `id_uc`, `id_reclamante`, `id_class_comercial`, " & _
                      "(SELECT `descricao` " & _
                       "FROM `classificacao_comercial` " & _
                       "WHERE `id` = `id_class_comercial`) AS `descricao_class_comercial`, " & _
                      "(SELECT `id_medidor` " & _
                       "FROM `uc` " & _
                       "WHERE `id` = `id_uc`) AS `id_medidor`, `solicitante`, `descricao_motivo`, `prazo`, `ti`, `nome`, `historico` "
        sql = sql & "FROM `os` "
        sql = sql & "WHERE `id` = " & id_protocolo & " "
        sql = sql & "AND `id_sub` = " & id_sub & " "

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then

                Dim rstUC As New ADODB.Recordset
                Dim zlc As String = ""
                Dim tipo_fase As String = ""
                Dim tensao As String = ""

                sql = "SELECT COALESCE(`zlc`, '') AS `zlc`, COALESCE(`rota`, 0) AS `rota`, COALESCE(`sequencia`, 0) AS `sequencia`, tipo_fase, tensao "
                ' The unit table is chosen by the uc_nova_ligacao flag: `uc_nova_ligacao` when
                ' True, otherwise `uc`.
                sql &= "FROM `" & IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc") & "` "
                sql &= "WHERE `id` = " & rst.Fields("id_uc").Value & " "

                If classMySQL.Consultar(sql, rstUC, True, True) Then
                    If rstUC.RecordCount > 0 Then

                        ' Only an 11-character ZLC is split, into 3, 2 and 6 characters:
                        ' "12345123456" gives zona "123", livro "45", conta "123456". Any other
                        ' length leaves the three boxes unchanged.
                        If rstUC.Fields("zlc").Value.ToString.Length = 11 Then
                            Me.txtZona.Text = Microsoft.VisualBasic.Left(rstUC.Fields("zlc").Value.ToString, 3)
                            Me.txtLivro.Text = Microsoft.VisualBasic.Mid(rstUC.Fields("zlc").Value.ToString, 4, 2)
                            Me.txtConta.Text = Microsoft.VisualBasic.Right(rstUC.Fields("zlc").Value.ToString, 6)
                        End If
                        ' COALESCE turns a NULL rota into 0, which leaves the box blank. A
                        ' positive value is zero-padded to four digits, so 7 shows as "0007";
                        ' sequencia below works the same way.
                        If rstUC.Fields("rota").Value > 0 Then Me.txtRota.Text = Format(rstUC.Fields("rota").Value, "0000")
                        If rstUC.Fields("sequencia").Value > 0 Then Me.txtSequencia.Text = Format(rstUC.Fields("sequencia").Value, "0000")

                        ' "M" maps to Monofásico and "B" to Bifásico. Every other non-empty code
                        ' shows as Trifásico.
                        If rstUC.Fields("tipo_fase").Value <> "" Then
                            If rstUC.Fields("tipo_fase").Value = "M" Then
                                Me.cmbFase.Text = "Monofásico"
                            ElseIf rstUC.Fields("tipo_fase").Value = "B" Then
                                Me.cmbFase.Text = "Bifásico"
                            Else
                                Me.cmbFase.Text = "Trifásico"
                            End If
                        End If

                        If rstUC.Fields("tensao").Value > 0 Then Me.cmbTensao.Text = rstUC.Fields("tensao").Value

                    End If
                    ' rstUC is closed only when Consultar returned True, matching the only path
                    ' where it was opened.
                    rstUC.Close()
                End If

                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                txtDataSolicitacao.Text = Format(rst.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                ' Appending "" turns a DBNull class code into an empty string instead of failing
                ' the assignment.
                txtCodigoComercial.Text = rst.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rst.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rst.Fields("solicitante").Value.ToString
                txtMotivo.Text = rst.Fields("descricao_motivo").Value.ToString

                ' When the order has a unit, the label and code show the UC id; otherwise they
                ' switch to the claimant id.
                If Not IsDBNull(rst.Fields("id_uc").Value) Then
                    Me.lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = rst.Fields("id_uc").Value
                Else
                    Me.lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = rst.Fields("id_reclamante").Value
                End If

                txtDescricaoVar.Text = rst.Fields("nome").Value.ToString
                txtTI.Text = rst.Fields("ti").Value.ToString
                txtPrazo.Text = rst.Fields("prazo").Value
                txtHistorico.Text = rst.Fields("historico").Value.ToString

                ' The due date is the request date plus prazo days, shown without time; for
                ' example, a request on day 10 with prazo 5 shows day 15. A prazo of zero or less
                ' shows "<Sem prazo>".
                If rst.Fields("prazo").Value > 0 Then
                    entrada = CDate(rst.Fields("data").Value)
                    txtDataVencto.Text = Format(entrada.AddDays(rst.Fields("prazo").Value), "dd/MM/yyyy")
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If

                ' These ids are kept on the form for the later load and update methods.
                Me.idConsumidor = rst.Fields("id_consumidor").Value
                Me.IdUC = rst.Fields("id_uc").Value

                Me.CarregaVistorias()
            End If
            rst.Close()
        End If
    End Sub

    ''' <summary>
    ''' A rejection is blocked while an open inspection order exists (type 0 check) or the rejection
    ''' reason is blank. The confirmation defaults to No. The form closes only when
    ''' ConcluirOs(False) reports success.
    ''' </summary>
    Private Sub btReprovar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReprovar.Click
        Dim mensagem As String = ""

        mensagem = Me.VerificaConclusaoVistoria(0)
        If mensagem.Trim <> "" Then

            MsgBox(mensagem, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, classPrincipal.strTituloMensagem)

        ElseIf Trim(txtMotivoReprova.Text) = "" Then

            MsgBox("O motivo da reprovação não pode ficar em branco!", vbExclamation, classPrincipal.strTituloMensagem)

        Else
            If MsgBox("Deseja concluir com Reprovação?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbYes Then
                If Me.ConcluirOs(False) Then
                    MsgBox("Reprovada com sucesso.", MsgBoxStyle.OkOnly, classPrincipal.strTituloMensagem)
                    Me.Close()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The approval checks run in a fixed order: no open inspection, then an approved inspection
    ''' dated no later than the conclusion, then OutrasVerificacoesAprovadaConcluirOs. The first
    ''' non-empty message is shown and clears validado, so later checks are skipped.
    ''' </summary>
    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click
        Dim mensagem As String = ""
        Dim validado As Boolean = True

        mensagem = Me.VerificaConclusaoVistoria(0)

        If mensagem.Trim <> "" Then
            validado = False

            MsgBox(mensagem, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, classPrincipal.strTituloMensagem)

        Else

            mensagem = Me.VerificaConclusaoVistoria(1)

            If mensagem.Trim <> "" Then
                validado = False

                MsgBox(mensagem, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, classPrincipal.strTituloMensagem)
            Else
                mensagem = OutrasVerificacoesAprovadaConcluirOs()

                If mensagem.Trim <> "" Then
                    validado = False

                    MsgBox(mensagem, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, classPrincipal.strTituloMensagem)
                End If
            End If
        End If

        ' Each update step returns an empty string on success or a message on failure. The first
        ' failure is shown and stops every later step, including ConcluirOs(True). Steps that
        ' already ran are not reverted here.
        If validado Then

            mensagem = Me.AtualizaUcNovaLigacao()

            If mensagem.Trim <> "" Then
                validado = False

                MsgBox(mensagem, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)

            Else
                mensagem = Me.AtualizaDadosMedidor()
                If mensagem.Trim <> "" Then
                    validado = False

                    MsgBox(mensagem, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                Else
                    mensagem = Me.AtualizaDadosRamal()

                    If mensagem.Trim <> "" Then
                        validado = False

                        MsgBox(mensagem, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                    Else
                        mensagem = Me.MoveUcNovaLigacaoParaUC()

                        If mensagem.Trim <> "" Then
                            validado = False

                            MsgBox(mensagem, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                        Else
                            mensagem = Me.MoveUcReclamanteParaConsumidor()

                            If mensagem.Trim <> "" Then
                                validado = False

                                MsgBox(mensagem, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                            Else

                                If Me.ConcluirOs(True) Then
                                    MsgBox("Concluída com sucesso.", MsgBoxStyle.OkOnly, classPrincipal.strTituloMensagem)
                                    Me.Close()
                                End If
                            End If

                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when the check passes, otherwise the message to show. Both types
    ''' look at inspection orders (class `30.01.01`) that are children of this protocol and
    ''' sub-protocol and not cancelled. Type 0 fails if any are still unconcluded. Type 1 needs a
    ''' concluded, non-rejected one dated no later than dtpConclusao. Any other aintTipo adds no
    ''' status filter and never builds a message.
    ''' </summary>
    Private Function VerificaConclusaoVistoria(ByVal aintTipo As Integer) As String
        Dim bln_liberar_caixa_fechada As Boolean = False
        Dim msg As String = ""
        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset
        Dim vistoria As System.DateTime

        Try
            strSQL = "SELECT `id_sub`,`data_conclusao` "
            strSQL += " FROM `os` "
            strSQL += "WHERE `id` = " & protocolo & " "
            strSQL += "  AND `id_sub_parent` = " & sub_protocolo & " "
            strSQL += "  AND `id_class_comercial` = '30.01.01' "
            If aintTipo = 0 Then

                strSQL += "  AND `data_conclusao` IS NULL "
                strSQL += "  AND `data_cancelamento` IS NULL "

            ElseIf aintTipo = 1 Then

                strSQL += "AND `data_conclusao` IS NOT NULL "
                strSQL += "AND `data_reprovacao` IS NULL "
                strSQL += "AND `data_cancelamento` IS NULL "

            End If

            If classMySQL.Consultar(strSQL, rst, True, True) Then
                With rst
                    ' A closed recordset is skipped and the message stays empty.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then

                        If .RecordCount > 0 Then

                            If aintTipo = 0 Then

                                msg &= IIf(Trim(msg) <> "", vbCrLf, "") _
                                    & "Existe uma " _
                                    & "ordem de serviço de vistoria de unidade consumidora em aberto para o " _
                                    & "protocolo de atendimento " & protocolo & "!" _
                                    & vbCrLf _
                                    & vbCrLf _
                                    & "É necessário encerrar a ordem de serviço de vistoria de unidade consumidora " _
                                    & "antes de concluir a ordem de serviço de ligação nova."

                            ElseIf aintTipo = 1 Then

                                'Verifica se data de conclusão da Vistoria é maior que a ligação nova:
                                vistoria = Convert.ToDateTime(Format(IIf(IsDBNull(.Fields("data_conclusao").Value), dtpConclusao.Value, .Fields("data_conclusao").Value), "yyyy-MM-dd HH:mm:ss"))

                                ' Only the first returned inspection is compared. Both sides are
                                ' formatted to whole seconds before parsing, so sub-second
                                ' differences are ignored and an equal time passes. An inspection
                                ' at 14:30:10 against a conclusion at 14:30:05 adds the message.
                                If vistoria > Convert.ToDateTime(Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss")) Then

                                    msg &= IIf(Trim(msg) <> "", vbCrLf, "") _
                                        & "A vistoria foi aprovada em " & Format(vistoria, "dd/MM/yyyy HH:mm:ss") _
                                        & ", a data de conclusão da Nova Ligação deve ser igual ou superior."
                                End If

                            End If

                        Else

                            ' An empty result is the success case for type 0. For type 1 it means
                            ' no approved inspection exists, which is an error.
                            If aintTipo = 1 Then

                                msg &= IIf(Trim(msg) <> "", vbCrLf, "") _
                                   & "É necessário haver uma vistoria de unidade consumidora concluída e aprovada no protocolo " _
                                   & protocolo & " para que a ordem de serviço de ligação nova possa ser concluída!"

                            End If

                        End If
                        ' The recordset is closed only inside the open-state branch. Finally just
                        ' drops the reference.
                        .Close()

                    End If

                End With
            End If
            Return msg
        Catch ex As Exception

            ' On any exception, dtpConclusao is reset. When vistoria was never assigned, or equals
            ' the fixed 01/01/1900 00:00:01 value, it takes the time from GetDataHoraMySQL;
            ' otherwise it takes the inspection time. The exception text is then returned, so
            ' callers treat it like a validation failure.
            If vistoria = Convert.ToDateTime("01/01/1900 00:00:01") OrElse vistoria = Date.MinValue Then

                dtpConclusao.Value = classPrincipal.GetDataHoraMySQL

            Else

                dtpConclusao.Value = vistoria

            End If

            Return ex.Message
        Finally
            rst = Nothing
        End Try
    End Function


End Class
