Imports ADODB.DataTypeEnum
Imports System.Math
Imports System.Convert
Imports Modulos

Public Class frmDesligamentoPedidoConclusao
    ''' <summary>
    ''' When the owner is the service-order list, its Pesquisar method is invoked by name so the
    ''' list reloads and shows the new status. The owner is then brought forward, and the form is
    ''' disposed, because closing alone would keep it in memory.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner Is Nothing = False Then
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    Call CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select
            Me.Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Fills lvColaborador with every active collaborator, pre-checking those already linked to
    ''' vehicle movements of this protocol and sub-protocol. It reads txtCodigo and txtSubCodigo, so
    ''' it must run after LocalizarOS has filled them.
    ''' </summary>
    Private Sub LocalizarColaboradores()
        Dim sSQL, sCodigo As String
        Dim Achou As Boolean
        Dim lsvItem As ListViewItem
        Dim jaexiste() As Integer
        Dim pos As Integer
        Dim rst As New ADODB.Recordset
        sSQL = "SELECT id_colaborador"
        sSQL = sSQL & " FROM " & classPrincipal.strBD_Veiculos & ".movto_veiculo_det d,"
        sSQL = sSQL & classPrincipal.strBD_Veiculos & ".movto_veiculo_os o"
        sSQL = sSQL & " WHERE d.id_movto_veiculo = o.id_movto_veiculo"
        sSQL = sSQL & " and protocolo=" & txtCodigo.Text
        sSQL = sSQL & " and sub_protocolo=" & txtSubCodigo.Text
        ' Starts as a zero-length array, so the Count test below is simply false when the first
        ' query fails or returns no rows.
        ReDim jaexiste(-1)
        pos = 0

        If classMySQL.Consultar(sSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                ' Sized from RecordCount, which relies on Consultar opening a cursor that reports
                ' the real row count.
                ReDim jaexiste(rst.RecordCount - 1)
                While Not rst.EOF
                    jaexiste(pos) = rst.Fields("id_colaborador").Value
                    pos += 1
                    rst.MoveNext()
                End While
            End If
            rst.Close()
        End If

        ' The second query reuses the same recordset object, which is why it is closed above after
        ' the first read.
        sSQL = "select id,nome from " & classPrincipal.strBD_Veiculos & ".colaborador where ativo=1 order by nome"
        lsvItem = New ListViewItem
        sCodigo = ""
        Achou = False
        lvColaborador.Items.Clear()
        If classMySQL.Consultar(sSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                While Not rst.EOF
                    Achou = False
                    ' Ids are shown padded to five digits; for example, id 42 becomes "00042".
                    sCodigo = Format(rst.Fields("id").Value, "00000")
                    If jaexiste.Count > 0 Then
                        For Each pos In jaexiste
                            ' The padded text is compared with the integer id, so "00042" matches
                            ' 42 through numeric conversion. The loop variable pos is reused here
                            ' only as a scratch value.
                            If pos = sCodigo Then
                                Achou = True
                                Exit For
                            End If
                        Next
                    End If
                    ' Already linked collaborators get image 0 and are checked; the rest get image
                    ' 1 and are unchecked. The checked set is what ConcluirOs later writes to
                    ' os_conclusao_colaborador.
                    If Achou = True Then
                        lsvItem = lvColaborador.Items.Add(sCodigo, 0)
                        lsvItem.SubItems.Add(rst.Fields("nome").Value)
                        lsvItem.Checked = True
                    Else
                        lsvItem = lvColaborador.Items.Add(sCodigo, 1)
                        lsvItem.SubItems.Add(rst.Fields("nome").Value)
                        lsvItem.Checked = False
                    End If
                    rst.MoveNext()
                End While
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the service order header into the form. Nothing is filled when no row matches, which
    ''' leaves txtCodigo and txtSubCodigo blank for the later queries.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)
        Dim dData As Date
        Dim SQL As String
        Dim rs As ADODB.Recordset

        SQL = "select data,id_class_comercial, descr_class_comercial,id_uc,solicitante,descricao_motivo," & _
                               "prazo,ti,id_uc,id_reclamante,nome,historico," & _
            "(select id_medidor from uc where uc.id=id_uc) as id_medidor " & _
              "from os where id=" & id_protocolo & " and id_sub=" & id_sub
        rs = New ADODB.Recordset
        If classMySQL.Consultar(SQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                ' The seconds are kept in this text because ConcluirOs parses it back to compare
                ' against the conclusion date and time.
                txtDataSolicitacao.Text = Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                txtCodigoComercial.Text = rs.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rs.Fields("descr_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rs.Fields("solicitante").Value.ToString
                txtMotivo.Text = rs.Fields("descricao_motivo").Value.ToString
                ' When a consumer unit is attached, the variable field shows its id; otherwise it
                ' shows the complainant id. ConcluirOs treats txtCodigoVar as a unit id in its uc
                ' queries.
                If Not IsDBNull(rs.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = rs.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = rs.Fields("id_reclamante").Value
                End If

                txtDescricaoVar.Text = rs.Fields("nome").Value.ToString
                txtTI.Text = rs.Fields("ti").Value.ToString
                txtPrazo.Text = rs.Fields("prazo").Value
                txtHistorico.Text = rs.Fields("historico").Value.ToString
                ' The due date is the opening date plus prazo days. For example, an order opened
                ' on 10/03/2024 at 14:00 with prazo 5 shows 15/03/2024; zero or less shows "<Sem
                ' prazo>".
                If rs.Fields("prazo").Value > 0 Then
                    dData = rs.Fields("data").Value
                    txtDataVencto.Text = Format(dData.AddDays(rs.Fields("prazo").Value), "dd/MM/yyyy")
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If

                'Medidor
                If Not IsDBNull(rs.Fields("id_uc").Value) And Not IsDBNull(rs.Fields("id_medidor").Value) Then
                    ' The meter panel is only loaded when both the unit and its meter id are
                    ' present.
                    LocalizarMedidor(rs.Fields("id_medidor").Value)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the meter panel from the medicao database. txtCodigoMedidor is set only when the meter
    ''' row exists, and ConcluirOs uses that field to decide whether a reading is required and
    ''' whether meter columns are written.
    ''' </summary>
    Private Sub LocalizarMedidor(ByVal pIdMedidor As Double)

        Dim sSQL As String = ""

        Dim rst As ADODB.Recordset
        rst = New ADODB.Recordset
        sSQL = "SELECT descricao_fabricante, modelo, numero, numero_digitos, descricao_tipo_medidor, descricao_tensao, descricao_corrente, const_kwh, ultima_leitura_kwh, lacre_medidor, lacre_caixa, outros_lacres "
        sSQL = sSQL & "FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` "
        sSQL = sSQL & "WHERE `id` = " & pIdMedidor & " "
        If classMySQL.Consultar(sSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtCodigoMedidor.Text = pIdMedidor
                txtMarca.Text = rst.Fields("descricao_fabricante").Value.ToString
                txtModelo.Text = rst.Fields("modelo").Value.ToString
                txtNrMedidor.Text = rst.Fields("numero").Value.ToString
                txtNrDigitos.Text = rst.Fields("numero_digitos").Value.ToString
                txtTipoMedidor.Text = rst.Fields("descricao_tipo_medidor").Value.ToString
                txtTensao.Text = rst.Fields("descricao_tensao").Value.ToString
                txtCorrente.Text = rst.Fields("descricao_corrente").Value.ToString
                txtConstante.Text = rst.Fields("const_kwh").Value.ToString
                txtMedidorLeitura.Text = rst.Fields("ultima_leitura_kwh").Value.ToString
                txtLacreMedidor.Text = rst.Fields("lacre_medidor").Value.ToString
                txtLacreCaixa.Text = rst.Fields("lacre_caixa").Value.ToString
                txtOutrosLacres.Text = rst.Fields("outros_lacres").Value.ToString
            Else
                ' A missing meter and a failed query are reported separately; in both cases the
                ' panel stays empty.
                MsgBox("O medidor '" & pIdMedidor & "' não foi localizado!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Ocorreu um erro ao pesquisar o medidor " & pIdMedidor & "!", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form, which runs the FormClosed handler that refreshes the owner.
    ''' </summary>
    Private Sub frmDesligamentoPedidoConclusao_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' protocolo and sub_protocolo come from the constructor and key both the initial lookup and
    ''' every write in ConcluirOs. The three flags hold the removal settings read on load.
    ''' </summary>
    Dim protocolo As String = ""
    Dim sub_protocolo As Integer = 0
    Dim retirarMedidorRamal As Boolean
    Dim retirarMedidor As Boolean
    Dim retirarRamal As Boolean

    ''' <summary>
    ''' InitializeComponent must run before the fields are set so the controls exist when Load uses
    ''' them.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)
        InitializeComponent()
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo
    End Sub

    Private Sub frmOrdemServicoConclusao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Order matters: LocalizarOS fills txtCodigo and txtSubCodigo, which ListarHistorico and
        ' LocalizarColaboradores read.
        LocalizarOS(protocolo, sub_protocolo)
        ListarHistorico()
        LocalizarColaboradores()

        ' The removal checkboxes are preset only when the master setting is on. Removing the
        ' service branch implies removing the meter, so retirarRamal forces retirarMedidor.
        retirarMedidorRamal = classPrincipal.GetConfig("atendimento.30.03.retiradaMedidorRamal", True, "", "")
        If retirarMedidorRamal Then
            retirarMedidor = classPrincipal.GetConfig("atendimento.30.03.RetiradaMedidor", True, "", "")
            retirarRamal = classPrincipal.GetConfig("atendimento.30.03.RetiradaRamal", True, "", "")


            If retirarRamal Then
                retirarMedidor = True
            Else
                If retirarMedidor Then
                    chkRetirarMedidor.Checked = True
                Else
                    chkRetirarMedidor.Checked = False

                End If
            End If
            If retirarRamal Then
                chkRetirarMedidor.Checked = True
                ' Setting this checkbox fires chkRetirarRamal_CheckedChanged, which also checks
                ' and disables chkRetirarMedidor.
                chkRetirarRamal.Checked = True
            End If
        Else
            ' With the master setting off, both boxes start unchecked and the user chooses freely.
            chkRetirarMedidor.Checked = False
            chkRetirarMedidor.Enabled = True
            chkRetirarMedidor.Visible = True

            chkRetirarRamal.Checked = False
            chkRetirarRamal.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Lists the notes of the schedule entry tied to this order, newest first. The schedule id is
    ''' looked up from the protocolo and sub_protocolo fields, and the list stays empty unless that
    ''' lookup yields a positive id.
    ''' </summary>
    Private Sub ListarNotasServico(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)
        Dim sSQL As String = ""
        Dim id_os_agenda As Integer
        Dim rst As ADODB.Recordset
        rst = New ADODB.Recordset
        lvNotasServico.Items.Clear()
        id_os_agenda = classPrincipal.GetValorCampoTabela("`id`", "`os_agenda`", "`protocolo` = " & protocolo & " AND `sub_protocolo` = " & sub_protocolo, 0, True)
        If id_os_agenda > 0 Then
            sSQL = "SELECT `id`, `data_hora`, `descricao` "
            sSQL = sSQL & "FROM `os_agenda_notas` "
            sSQL = sSQL & "WHERE `id_os_agenda` = " & id_os_agenda & " "
            sSQL = sSQL & "ORDER BY `data_hora` DESC "
            If classMySQL.Consultar(sSQL, rst, True, True) Then
                While Not rst.EOF
                    lvNotasServico.Items.Add(rst.Fields("id").Value)
                    ' Each row's date and time go into separate columns taken from the same
                    ' data_hora value, so the item just added is addressed as the last one.
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data_hora").Value, "dd/MM/yyyy"))
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data_hora").Value, "HH:mm:ss"))
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(rst.Fields("descricao").Value.ToString)
                    rst.MoveNext()
                End While
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the order's history, newest first, split into date, time and text columns. It is keyed
    ''' on txtCodigo, so it depends on LocalizarOS having run.
    ''' </summary>
    Private Sub ListarHistorico()
        Dim sSQL As String = ""
        Dim rst As ADODB.Recordset
        rst = New ADODB.Recordset
        lvHistorico.Items.Clear()
        sSQL = "SELECT `data`, `historico` "
        sSQL = sSQL & "FROM `os_historico` "
        sSQL = sSQL & "WHERE `id_atendimento` = " & txtCodigo.Text & " "
        sSQL = sSQL & "ORDER BY `data` DESC "
        If classMySQL.Consultar(sSQL, rst, True, True) Then
            While Not rst.EOF
                lvHistorico.Items.Add(Format(rst.Fields("data").Value, "dd/MM/yyyy"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data").Value, "HH:mm:ss"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(rst.Fields("historico").Value.ToString)
                rst.MoveNext()
            End While
        End If
    End Sub

    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Both buttons share ConcluirOs; the flag selects the approved or the rejected path.
    ''' </summary>
    Private Sub btConcluir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btConcluir.Click
        ConcluirOs(True)

    End Sub
    Private Sub btReprovar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btReprovar.Click
        ConcluirOs(False)
    End Sub
    ''' <summary>
    ''' Validates the form, marks the order as concluded, then records either the rejection or the
    ''' full conclusion. The full conclusion includes the optional meter and branch removal, the
    ''' unit status change, the external FatWin updates, the collaborators and the history. The form
    ''' closes afterwards in every case except a failed validation.
    ''' </summary>
    Private Sub ConcluirOs(ByVal aprovada As Boolean)
        Dim id_ramal As Double
        Dim sSQL As String
        ' A reading is mandatory only when a meter was loaded into the panel.
        If txtCodigoMedidor.Text <> "" And txtMedidorLeitura.Text.Length <= 0 Then
            MsgBox("É necessário informar a leitura atual do medidor.", MsgBoxStyle.Exclamation, "Informação requerida")
            txtMedidorLeitura.Focus()
            Exit Sub
        End If

        If lvColaborador.CheckedItems.Count < 1 Then
            If MsgBox("Nenhum colocaborador foi selecionado para a conclusão." + vbNewLine + vbNewLine + "Deseja salvar mesmo assim?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção.") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The conclusion may equal the opening time but not precede it. The opening time is parsed
        ' back from the text written by LocalizarOS.
        If dtpDataConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
            MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If

        Dim MotivoReprovacao As String

        'GRAVAR STATUS DA OS PRINCIPAL
        '-----------------------------
        sSQL = ""

        ' The branch id is read before any update, because the branch-removal path later sets
        ' uc.id_ramal to 0.
        id_ramal = classPrincipal.GetValorCampoTabela("id_ramal", "uc", "id=" & txtCodigoVar.Text, 0, True)

        sSQL = "UPDATE `os` SET "
        sSQL = sSQL & "`data_conclusao` = '" & Format(dtpDataConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
        If aprovada = False Then
            ' MySQL applies SET assignments left to right, so data_reprovacao receives the new
            ' data_conclusao assigned just before it. This line must stay after the data_conclusao
            ' assignment.
            sSQL = sSQL & "`data_reprovacao` = `data_conclusao`, "
        End If
        sSQL = sSQL & "`status` = 'Concluída', "
        If aprovada = True Then
            sSQL = sSQL & "`status_sub` = 'Aprovada' "
        Else
            sSQL = sSQL & "`status_sub` = 'Reprovada' "
        End If
        sSQL = sSQL & "WHERE `id` = " & protocolo & " "
        sSQL = sSQL & "AND `id_sub` = " & sub_protocolo & " "
        ' All dependent writes happen only when the main order update succeeds; otherwise an error
        ' is shown and the form still closes.
        If classMySQL.Executar(sSQL, True, True, 0) Then
            '------------------------------------------
            'Se reprovada, então atualiza dados da reprovação
            'Senão insere informações de conclusão
            '-----------------------------------------------
            If aprovada = False Then

                'Solicitar o motivo da reprovação
                MotivoReprovacao = InputBox("Por favor, digite o motivo da reprovação:", "Motivo da Reprovação")
                ' InputBox returns an empty string on Cancel, so a cancelled or blank answer is
                ' stored as the placeholder text.
                If Trim(MotivoReprovacao) = "" Then MotivoReprovacao = "<MOTIVO NÃO INFORMADO>"

                'tabela os_reprovacao
                '--------------------
                sSQL = "INSERT "
                sSQL = sSQL & "INTO `os_reprovacao` SET "
                sSQL = sSQL & "`protocolo` = " & protocolo & ", "
                sSQL = sSQL & "`sub_protocolo` = " & sub_protocolo & ", "
                sSQL = sSQL & "`motivo` = '" & classPrincipal.SetStringMySql(MotivoReprovacao, True) & "', "
                sSQL = sSQL & "`data_hora` = '" & Format(dtpDataConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                ' This copies the data_hora value just assigned in the same statement, so both
                ' columns get the conclusion time.
                sSQL = sSQL & "`data_hora_usuario` = `data_hora`, "
                sSQL = sSQL & "`id_usuario` = " & classPrincipal.usuario.id & " "
                If classMySQL.Executar(sSQL, True, True, 0) = False Then
                    MsgBox("Ocorreu um erro ao gravar o motivo da reprovação!", MsgBoxStyle.Exclamation)
                End If

            Else

                ' Any earlier conclusion row for this order is removed first, so concluding again
                ' replaces it instead of adding a duplicate.
                sSQL = "delete from os_conclusao where id=" & txtCodigo.Text & " and id_sub=" & txtSubCodigo.Text
                classMySQL.Executar(sSQL, True, True, 0)
                'tabela os_conclusao
                '-------------------
                sSQL = "insert into os_conclusao set "
                sSQL = sSQL & "id=" & protocolo & ","
                sSQL = sSQL & "id_sub=" & sub_protocolo & ","
                sSQL = sSQL & "data='" & Format(dtpDataConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                sSQL = sSQL & "id_class_comercial='" & classPrincipal.SetStringMySql(txtCodigoComercial.Text, True) & "',"
                sSQL = sSQL & "descr_class_comercial='" & classPrincipal.SetStringMySql(txtDescrCodComercial.Text, True) & "',"
                sSQL = sSQL & "historico='" & classPrincipal.SetStringMySql(txtObservacao.Text, True) & "',"
                ' The meter columns are written only when a meter was loaded; otherwise the row
                ' has just the order, class, notes, branch and user data.
                If txtCodigoMedidor.Text <> "" Then
                    sSQL = sSQL & "id_medidor = " & txtCodigoMedidor.Text & ", "
                    sSQL = sSQL & "medidor_marca = '" & classPrincipal.SetStringMySql(txtMarca.Text, True) & "', "
                    sSQL = sSQL & "medidor_modelo = '" & classPrincipal.SetStringMySql(txtModelo.Text, True) & "', "
                    sSQL = sSQL & "medidor_numero = '" & classPrincipal.SetStringMySql(txtNrMedidor.Text, True) & "', "
                    ' When the digit count is blank, the length of the trimmed meter number is
                    ' used. For example, " AB12345 " gives 7.
                    sSQL = sSQL & "medidor_num_digitos = " & IIf(txtNrDigitos.Text = "", Len(Trim(txtNrMedidor.Text)), txtNrDigitos.Text) & ", "

                    sSQL = sSQL & "medidor_tensao = '" & classPrincipal.SetStringMySql(txtTensao.Text, True) & "', "
                    sSQL = sSQL & "medidor_corrente = '" & classPrincipal.SetStringMySql(txtCorrente.Text, True) & "', "
                    ' A blank constant is stored as SQL NULL rather than zero.
                    sSQL = sSQL & "medidor_constante = " & If(Trim(txtConstante.Text) = "", "NULL", classPrincipal.SetDoubleMySql(CType(txtConstante.Text, Double))) & ", "
                    ' Validation above already requires a reading when a meter is present, so the
                    ' 0 fallback only applies if that field is empty for another reason.
                    sSQL = sSQL & "medidor_leitura_kwh=" & classPrincipal.SetDoubleMySql(IIf(txtMedidorLeitura.Text.Length > 0, txtMedidorLeitura.Text, 0)) & ","

                    sSQL = sSQL & "medidor_lacre = '" & classPrincipal.SetStringMySql(txtLacreMedidor.Text, True) & "', "
                    sSQL = sSQL & "medidor_lacre_caixa = '" & classPrincipal.SetStringMySql(txtLacreCaixa.Text, True) & "', "
                    sSQL = sSQL & "medidor_outros_lacres = '" & classPrincipal.SetStringMySql(txtOutrosLacres.Text, True) & "', "
                End If

                sSQL = sSQL & "id_ramal=" & classPrincipal.SetDoubleMySql(id_ramal) & ","
                sSQL = sSQL & "id_usuario=" & classPrincipal.usuario.id & ","
                sSQL = sSQL & "data_hora_usuario='" & Format(dtpDataConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "'"
                classMySQL.Executar(sSQL, True, True, 0)

                ' Meter removal runs only for a numeric meter code. It writes audit entries around
                ' the change to situation 'V', adds an order history line, and records the removal
                ' through SalvarRelMedidores.
                If chkRetirarMedidor.Checked = True And IsNumeric(txtCodigoMedidor.Text) Then
                    'REGISTRAR AUDITORIA
                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.medidor", CInt(txtCodigoMedidor.Text), "O",
                        protocolo, sub_protocolo, txtCodigoComercial.Text)


                    'Descontinuar medidor
                    sSQL = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` SET "
                    sSQL = sSQL & "`situacao` = 'V' "
                    sSQL = sSQL & "WHERE `id` = " & txtCodigoMedidor.Text & " "

                    'REGISTRAR AUDITORIA
                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.medidor", CInt(txtCodigoMedidor.Text), "U",
                            protocolo, sub_protocolo, txtCodigoComercial.Text)

                    classMySQL.Executar(sSQL, True, True, 0)

                    'REGISTRAR HISTÓRICO NA OS
                    classPrincipal.GravarHistoricoOs("Medidor Código " & txtCodigoMedidor.Text & " retirado.", CInt(txtCodigoVar.Text), CInt(classPrincipal.GetValorCampoTabela("id_consumidor", "uc", "id=" & txtCodigoVar.Text, 0, True)), 0, txtCodigo.Text, txtSubCodigo.Text, "0")

                    'REGISTRAR NA TABELA rel_medidores
                    Dim modelo As String, id_uc, id_consumidor As Integer
                    ' The phase description, unit and consumer are read from the database rather
                    ' than from the form, and passed to SalvarRelMedidores together with the panel
                    ' values.
                    modelo = classPrincipal.GetValorCampoTabela("descricao_tipo_fase", classPrincipal.strBD_Medicao & ".`medidor`", "id = " & txtCodigoMedidor.Text, " ", True)
                    id_uc = classPrincipal.GetValorCampoTabela("id_uc", "os", "id=" & protocolo, 0, True)
                    id_consumidor = classPrincipal.GetValorCampoTabela("id_consumidor", "os", "id=" & protocolo, 0, True)
                    modPrincipal.SalvarRelMedidores(protocolo, sub_protocolo, txtCodigoMedidor.Text, id_uc, id_consumidor, "-1", modelo, txtTipoMedidor.Text, txtCodigoComercial.Text, txtDescrCodComercial.Text, txtTI.Text, dtpDataConclusao.Text)

                End If

                ' Removing the branch deactivates it in the medicao database and marks the unit
                ' 'I' both in FatWin and in uc, with the text "DESATIVADO". Otherwise the branch
                ' stays and the unit is marked 'D' with "DESLIGADO".
                If chkRetirarRamal.Checked = True Then
                    'REGISTRAR AUDITORIA
                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", id_ramal, "O",
                        protocolo, sub_protocolo, txtCodigoComercial.Text)
                    'Desativar Ramal
                    sSQL = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`ramal` SET "
                    sSQL = sSQL & "`situacao` = 'D', "
                    sSQL = sSQL & "`data_desativacao` = '" & Format(dtpDataConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "' "
                    sSQL = sSQL & "WHERE `id` = " & id_ramal & " "

                    classMySQL.Executar(sSQL, True, True, 0)
                    'REGISTRAR AUDITORIA
                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", id_ramal, "U",
                            protocolo, sub_protocolo, txtCodigoComercial.Text)

                    modFatwin.FW_AtualizaSituacaoUnidade(txtCodigoVar.Text, "I", dtpDataConclusao.Value, "OS", IIf(chkRetirarMedidor.Checked, "S", "N"), txtMedidorLeitura.Text)

                    classFatWin.FW_AtualizaHistoricoUnidade(txtCodigoVar.Text, "[" & Format(dtpDataConclusao.Value, "dd/MM/yyyy") & "]: DESATIVADO: " & protocolo & "/" & sub_protocolo)

                    classPrincipal.SalvarAuditoria("uc", txtCodigoVar.Text, "O",
                                            protocolo, sub_protocolo, txtCodigoComercial.Text)

                    sSQL = "UPDATE `uc` SET "
                    sSQL = sSQL & "`situacao` = 'I', "
                    ' Once the branch is removed, the unit's link to it is cleared; the meter link
                    ' is cleared too only when the meter is also removed.
                    sSQL = sSQL & "`id_ramal` = 0, "
                    If chkRetirarMedidor.Checked Then
                        sSQL = sSQL & "`id_medidor` = NULL, `numero_medidor` = NULL, "
                    End If
                    ' Only the date part of the conclusion is stored for the disconnection, unlike
                    ' the full timestamp used elsewhere.
                    sSQL = sSQL & "`data_desligamento` = '" & Format(dtpDataConclusao.Value, "yyyy-MM-dd") & "' "
                    sSQL = sSQL & "WHERE `id` = " & txtCodigoVar.Text & " "
                    classMySQL.Executar(sSQL, True, True, 0)
                    'REGISTRAR AUDITORIA
                    classPrincipal.SalvarAuditoria("uc", txtCodigoVar.Text, "U",
                                            protocolo, sub_protocolo, txtCodigoComercial.Text)

                    'REGISTRAR NO HISTÓRICO DA OS
                    classPrincipal.GravarHistoricoOs("Ramal retirado. UC DESATIVADA", CInt(txtCodigoVar.Text), CInt(classPrincipal.GetValorCampoTabela("id_consumidor", "uc", "id=" & txtCodigoVar.Text, 0, True)), 0, txtCodigo.Text, txtSubCodigo.Text, "0")
                Else
                    ' In this branch a non-numeric reading is sent to FatWin as 0.
                    modFatwin.FW_AtualizaSituacaoUnidade(txtCodigoVar.Text, "D", dtpDataConclusao.Value, "OS", IIf(chkRetirarMedidor.Checked, "S", "N"), IIf(IsNumeric(txtMedidorLeitura.Text), txtMedidorLeitura.Text, 0))

                    classFatWin.FW_AtualizaHistoricoUnidade(txtCodigoVar.Text, "[" & Format(dtpDataConclusao.Value, "dd/MM/yyyy") & "]: DESLIGADO: " & protocolo & "/" & sub_protocolo)

                    classPrincipal.SalvarAuditoria("uc", txtCodigoVar.Text, "O",
                            protocolo, sub_protocolo, txtCodigoComercial.Text)

                    sSQL = "UPDATE `uc` SET "
                    sSQL = sSQL & "`situacao` = 'D', "
                    If chkRetirarMedidor.Checked Then
                        sSQL = sSQL & "`id_medidor` = NULL, `numero_medidor` = NULL, "
                    End If
                    sSQL = sSQL & "`data_desligamento` = '" & Format(dtpDataConclusao.Value, "yyyy-MM-dd") & "' "
                    sSQL = sSQL & "WHERE `id` = " & txtCodigoVar.Text & " "
                    classMySQL.Executar(sSQL, True, True, 0)
                    'REGISTRAR AUDITORIA
                    classPrincipal.SalvarAuditoria("uc", txtCodigoVar.Text, "U",
                            protocolo, sub_protocolo, txtCodigoComercial.Text)
                    'REGISTRAR NO HISTÓRICO DA OS
                    classPrincipal.GravarHistoricoOs("Ramal não retirado. UC DESLIGADA", CInt(txtCodigoVar.Text), CInt(classPrincipal.GetValorCampoTabela("id_consumidor", "uc", "id=" & txtCodigoVar.Text, 0, True)), 0, txtCodigo.Text, txtSubCodigo.Text, "0")

                End If

                'INSERE COLABORADOR
                sSQL = "delete from os_conclusao_colaborador where id=" & txtCodigo.Text & " and id_sub=" & txtSubCodigo.Text
                classMySQL.Executar(sSQL, True, True, 0)
                For Each lvItem As ListViewItem In lvColaborador.CheckedItems
                    sSQL = "INSERT INTO `os_conclusao_colaborador` SET "
                    sSQL = sSQL & "`id` = " & txtCodigo.Text & ", "
                    sSQL = sSQL & "`id_sub` = " & txtSubCodigo.Text & ", "
                    sSQL = sSQL & "`id_colaborador` = " & lvItem.SubItems(0).Text & ", "
                    sSQL = sSQL & "`nome` = '" & classPrincipal.SetStringMySql(lvItem.SubItems(1).Text, True) & "' "
                    classMySQL.Executar(sSQL, True, True, 0)
                Next

                'REGISTRAR HISTÓRICO NA OS
                classPrincipal.GravarHistoricoOs("ORDEM DE SERVIÇO CONCLUÍDA", CInt(txtCodigoVar.Text), 0, 0, txtCodigo.Text, sub_protocolo, "0")

                'ATUALIZAR NO SGD
                If classPrincipal.GetConfig("integracao.Atualizar.Medidor", Nothing, "", "") = "S" And chkRetirarMedidor.Checked Then

                    If IsNumeric(txtCodigoMedidor.Text) Then
                        modFatwin.FW_AtualizaMedidor(txtCodigoMedidor.Text, 7)
                        modFatwin.FW_AtualizaMedidorUnidadeConsumidora(txtCodigoMedidor.Text, txtCodigoVar.Text, 1, protocolo, sub_protocolo, "[" & Format(dtpDataConclusao.Value, "dd/MM/yyyy") & "]: DESLIGADO: " & protocolo & "/" & sub_protocolo)
                    End If
                End If
            End If
        Else
            MsgBox("Ocorreu um erro ao concluir a OS!", MsgBoxStyle.Critical)
        End If

        ' Closing here triggers the FormClosed handler, so the owner list refreshes after
        ' approval, rejection or a failed update.
        Me.Close()
    End Sub

    ''' <summary>
    ''' A branch cannot be removed while its meter stays, so checking this box forces meter removal
    ''' and locks that box. Unchecking only unlocks it and leaves it checked.
    ''' </summary>
    Private Sub chkRetirarRamal_CheckedChanged(sender As Object, e As EventArgs) Handles chkRetirarRamal.CheckedChanged
        If chkRetirarRamal.Checked Then
            chkRetirarMedidor.Checked = True
            chkRetirarMedidor.Enabled = False
        Else
            chkRetirarMedidor.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Excluding from SGD forces and locks both removals. Unchecking unlocks both boxes but leaves
    ''' them checked.
    ''' </summary>
    Private Sub chkExcluirSGD_CheckedChanged(sender As Object, e As EventArgs) Handles chkExcluirSGD.CheckedChanged
        If chkExcluirSGD.Checked Then
            chkRetirarMedidor.Checked = True
            chkRetirarRamal.Checked = True
            chkRetirarRamal.Enabled = False
            chkRetirarMedidor.Enabled = False
        Else
            chkRetirarRamal.Enabled = True
            chkRetirarMedidor.Enabled = True
        End If
    End Sub
End Class
