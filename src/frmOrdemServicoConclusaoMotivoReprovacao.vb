' Lets the user pick one or more active rejection reasons for a service-order sub-protocol and
' replace any reasons already stored for it. It writes one history entry per reason, then asks the
' owning form to conclude the order. The constructor keeps the protocol, sub-protocol and customer
' identifiers, which feed both the SQL and the history text. Load disables the owner and fills
' ListView1 from `motivo_reprovacao`, and FormClosed re-enables it, so the form must be shown with
' an Owner set.
Imports Modulos

Public Class frmOrdemServicoConclusaoMotivoReprovacao
    ' Propriedades - Abertura do formulário
    Private protocolo As Long
    Private sub_protocolo As Integer
    Private id_uc As Double
    Private id_consumidor As Double
    Private id_reclamante As Double
    Private id_class_comercial As String
    Private ds_class_comercial As String

    ' Inicializa o formulário com os dados da sub-os
    Public Sub New(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer, Optional ByVal pid_class_comercial As String = "", Optional ByVal pds_class_comercial As String = "", Optional ByVal pid_uc As Double = 0, Optional ByVal pid_consumidor As Double = 0, Optional ByVal pid_reclamante As Double = 0)
        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()


        ' Adicione todas as inicializações depois da chamada a InitializeComponent().
        Me.protocolo = pProtocolo
        Me.sub_protocolo = pSubProtocolo
        Me.id_uc = pid_uc
        Me.id_consumidor = pid_consumidor
        Me.id_reclamante = pid_reclamante
        Me.id_class_comercial = pid_class_comercial
        Me.ds_class_comercial = pds_class_comercial


    End Sub

    ' Cancela o formulário
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    ' Conclui a Os de Vistoria
    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click
        ' Verifica se há itens selecionados
        If ListView1.CheckedItems.Count = 0 Then
            ' An empty selection stops here, before any stored reasons are deleted.
            MsgBox("Por favor, selecione pelo menos um item da lista!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Remove o(s) motivo(s) da reprovação anteriores
        Dim sql As String = "DELETE FROM `os_reprovacao_motivo` WHERE `protocolo` = " & Me.protocolo & " AND `sub_protocolo` = " & Me.sub_protocolo & " "
        ' Deleting first makes a second submission replace the earlier reasons instead of adding
        ' to them; if the delete fails, nothing is inserted and the form stays open.
        If classMySQL.Executar(sql, True, True, 0) = True Then
            Dim strSQL As String = ""
            Dim id_os_item As Integer
            Dim item As ListViewItem


            ' Salva os motivos selecionados
            id_os_item = classPrincipal.GetValorCampoTabela("`uc_nova_ligacao`", "`os`", "`id` = " & Me.protocolo & " AND `id_sub` = " & Me.sub_protocolo, 0, True)
            For Each item In Me.ListView1.CheckedItems
                ' Grava o(s) motivo(s) da reprovação atual
                strSQL = "INSERT INTO `os_reprovacao_motivo` SET "
                strSQL &= "`protocolo` = " & Me.protocolo & ", "
                strSQL &= "`sub_protocolo` = " & Me.sub_protocolo & ", "
                ' The first column holds the id padded to five digits, e.g. "00042", and it goes
                ' in unquoted, so MySQL reads it as the number 42.
                strSQL &= "`id_motivo` = " & item.SubItems(0).Text & ", "
                ' Backslashes and single quotes are doubled so the description stays one string
                ' literal.
                strSQL &= "`descricao_motivo` = '" & item.SubItems(1).Text.Replace("\", "\\").Replace("'", "''") & "' "
                If classMySQL.Executar(strSQL, True, True, 0) = False Then
                    MsgBox("Ocorreu um erro ao gravar o(s) motivo(s) da reprovação!" & vbCrLf & vbCrLf & "A operação será cancelada.", MsgBoxStyle.Exclamation)
                    ' The loop stops at the first failing insert, so ConcluirOs is not called and
                    ' the form stays open.
                    Exit Sub
                End If

                ' Grava o historico da O.S.
                classPrincipal.GravarHistoricoOs("{" & Me.protocolo & "-" & Me.sub_protocolo & "} " & Me.id_class_comercial & "-" & Me.ds_class_comercial & ": " & item.SubItems(0).Text & " - " & item.SubItems(1).Text, Me.id_uc, Me.id_consumidor, Me.id_reclamante, Me.protocolo, Me.sub_protocolo, id_os_item)
            Next

            ' Conclui a sub-os do item que está sendo alterado
            CallByName(Me.Owner, "ConcluirOs", CallType.Method, False)
            Me.Close()
        Else
            MsgBox("Ocorreu um erro ao gravar o(s) motivo(s) da reprovação!" & vbCrLf & vbCrLf & "A operação será cancelada.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ' Carrega a lista com todos os motivos ativos
    Private Sub CarregaMotivos()
        ' Declaração de variáveis
        Dim strSQL As String = ""
        Dim RS As New ADODB.Recordset

        ' Limpa os itens do ListView
        ListView1.Items.Clear()

        ' Carrega os itens do ListView
        strSQL = "SELECT `id`, `descricao` "
        strSQL &= "FROM `motivo_reprovacao` "
        ' Keeps only rows whose `ativo` value is true, meaning non-zero.
        strSQL &= "WHERE `ativo` "
        strSQL &= "ORDER BY `descricao` "

        If classMySQL.Consultar(strSQL, RS, True, True) Then
            While Not RS.EOF
                ' Format pads the id, so 42 becomes "00042", which is the value later sent as
                ' `id_motivo`.
                ListView1.Items.Add(Format(RS.Fields.Item("id").Value, "00000"))
                ' Adds the description as the second column of the item just added, which is the
                ' last one in the list.
                ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(RS.Fields.Item("descricao").Value.ToString)
                RS.MoveNext()
            End While
        End If
        ' The recordset is closed only if it is open, since a failed query may leave it closed.
        If RS.State = ADODB.ObjectStateEnum.adStateOpen Then
            RS.Close()
        End If
    End Sub

    Private Sub frmOrdemServicoConclusaoVistoria_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Undoes the disable done in Load, so the owner becomes usable again whichever button
        ' closed the form.
        Me.Owner.Enabled = True
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmOrdemServicoConclusaoVistoria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    Private Sub frmOrdemServicoConclusaoVistoria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner.Enabled = False
        classPrincipal.CenterFormByOwner(Me, Me.Owner)

        Me.CarregaMotivos()
    End Sub
End Class
