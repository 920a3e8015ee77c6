' Shows one service order, chosen by its id and sub-id, as a read-only view. On load it fills the
' header fields from the os table and lists the order's history events. It then lists the vehicle
' movements recorded under the same number as their protocol. Selecting a movement row loads the
' collaborators attached to that movement into a second list. Every query goes through
' classMySQL.Consultar into ADODB recordsets. Closing, by the button or by Escape, brings the
' owner form forward and disposes this one.
Imports ADODB
Imports Modulos


Public Class frmOrdemServicoConsMovto

#Region "--- INICIAR VARIÁVEIS ---"
    ''' <summary>
    ''' Besides selecting the order row, this id also matches history rows by id_atendimento and
    ''' vehicle movements by protocolo.
    ''' </summary>
    Dim os_id As Int64
    ''' <summary>
    ''' Only the os query filters on the sub-id, so history and movements are shared by every
    ''' sub-protocol of the same id.
    ''' </summary>
    Dim os_id_sub As Integer
#End Region

#Region "FUNÇÕES GERAIS"

    ''' <summary>
    ''' Both ids must be set here, because the Load handler reads them to run its queries.
    ''' </summary>
    Public Sub New(ByVal pId As Int64, ByVal pIdSub As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.os_id = pId
        Me.os_id_sub = pIdSub

    End Sub
#End Region

#Region "BOTÕES"
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
#End Region

#Region "FORMULÁRIO"

    Private Sub frmOrdemServicoVisualizacao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form must have been shown with an owner, since Owner is used without a check.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmOrdemServicoVisualizacao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Suppressing the key stops the Escape press from also reaching the focused control.
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub
    Private Sub frmOrdemServicoVisualizacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The header and history fill first, then the movement list, and no query depends on
        ' another's result.
        Call LocalizarSolicitacao()
        Call LocalizarMovtoVeiculo(Me.os_id)

    End Sub
#End Region

#Region "FORMULÁRIO - LOCALIZAR OS"


    ''' <summary>
    ''' Função que executa a leitura dos dados armazenados no banco e os exibe no formulário
    ''' </summary>
    ''' <remarks>Informações</remarks>
    Private Sub LocalizarSolicitacao()

        'Inicia a variável com o comando SQL
        Dim strSQL As String = ""
        Dim rs As New Recordset
        Dim rsHist As New Recordset

        'Monta o comando SQL
        strSQL = "SELECT * "
        strSQL += "FROM `os` "
        strSQL += "WHERE `id` = " & Me.os_id & " "
        strSQL += "AND `id_sub` = " & Me.os_id_sub & " "

        'Consultar o banco de dados com o comando SQL
        If classMySQL.Consultar(strSQL, rs, True, True) Then

            'Verifica se encontrou o chamado (tbOs)
            If rs.RecordCount > 0 Then

                'Preenchendo formulário com dados do banco
                'Tabela OS
                Me.txtProtocolo.Text = Me.os_id
                Me.txtSubProtocolo.Text = Me.os_id_sub

                If Not IsDBNull(rs.Fields("id_motivo").Value) Then
                    ' The motive id is padded to five digits, so 42 shows as "00042 - " followed
                    ' by the stored description.
                    Me.txtMotivo.Text = Format(rs.Fields("id_motivo").Value, "00000") & " - " & rs.Fields("descricao_motivo").Value.ToString()
                End If

                Me.txtHistorico.Text = rs.Fields("historico").Value.ToString()
                Me.txtPrazo.Text = rs.Fields("prazo").Value
                Me.txtSolicitante.Text = rs.Fields("solicitante").Value.ToString()

                If IsDBNull(rs.Fields("data").Value) Then
                    Me.txtDataOs.Text = ""
                Else
                    Me.txtDataOs.Text = Format(rs.Fields("data").Value, "dd/MM/yyyy")
                End If

                ' When the row has no consumer id, the code shown is the reclamante id instead.
                If IsDBNull(rs.Fields("id_consumidor").Value) Then
                    Me.txtCodigoReclamante.Text = rs.Fields("id_reclamante").Value
                Else
                    Me.txtCodigoReclamante.Text = rs.Fields("id_consumidor").Value
                End If

                Me.txtNomeReclamante.Text = rs.Fields("nome").Value.ToString()

                strSQL = "SELECT `data`, `historico` "
                strSQL += "FROM `os_historico` "
                ' Matching on os_id alone means this list is the same for every sub-protocol of
                ' the order.
                strSQL += "WHERE `id_atendimento` = " & Me.os_id & " "

                If classMySQL.Consultar(strSQL, rsHist, True, True) Then
                    'Verifica se existe o evento
                    While Not rsHist.EOF
                        'Preenche a lista com os eventos
                        Me.lvHistorico.Items.Add(Format(rsHist.Fields("data").Value, "dd/MM/yyyy"))
                        ' The item just added is always the last one, so its index is Count - 1,
                        ' and the time and text columns go onto it.
                        Me.lvHistorico.Items(Me.lvHistorico.Items.Count - 1).SubItems.Add(Format(rsHist.Fields("data").Value, "HH:mm:ss"))
                        Me.lvHistorico.Items(Me.lvHistorico.Items.Count - 1).SubItems.Add(rsHist.Fields("historico").Value.ToString())

                        rsHist.MoveNext()
                    End While
                End If

            End If
        End If

    End Sub

    Private Sub LocalizarMovtoVeiculo(ByVal protocolo As Double)

        'Inicia a variável com o comando SQL
        Dim strSQL As String = "select  id,data,placa,indicativo,descricao_veiculo,ordem,subordem,hora_saida,hora_chegada, (km_chegada-km_saida) AS km_rodado from " & classPrincipal.strBD_Veiculos & ".movto_veiculo where protocolo=" & protocolo
        Dim rs As New Recordset
        Dim itemLinha As New ListViewItem
        Dim hora_saida As DateTime
        Dim hora_chegada As DateTime
        Dim TemPo As TimeSpan
        Dim emAberto As Boolean

        lvMovto.Items.Clear()

        If classMySQL.Consultar(strSQL, rs, True, True) Then

            If rs.RecordCount > 0 Then
                Do While Not rs.EOF

                    hora_saida = CDate(rs.Fields("hora_saida").Value)
                    ' A trip still out (no arrival yet) shows no duration and no km.
                    emAberto = IsDBNull(rs.Fields("hora_chegada").Value)
                    If Not emAberto Then hora_chegada = CDate(rs.Fields("hora_chegada").Value)
                    ' For an open trip hora_chegada keeps its earlier value, so TemPo is
                    ' meaningless then, but it is never shown.
                    TemPo = hora_chegada.Subtract(hora_saida)

                    ' The id is padded to five digits here, and the selection handler parses it
                    ' back with CDbl, turning "00017" into 17.
                    itemLinha = Me.lvMovto.Items.Add(Format(rs.Fields("id").Value, "00000"))
                    itemLinha.SubItems.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy"))
                    itemLinha.SubItems.Add(rs.Fields("indicativo").Value)
                    itemLinha.SubItems.Add(rs.Fields("placa").Value)
                    itemLinha.SubItems.Add(rs.Fields("descricao_veiculo").Value)
                    itemLinha.SubItems.Add(rs.Fields("ordem").Value)
                    itemLinha.SubItems.Add(rs.Fields("subordem").Value)
                    ' "Standard" formats the hours with two decimals, so a trip from 08:00 to
                    ' 10:30 shows 2.50. The separators follow the current culture.
                    itemLinha.SubItems.Add(IIf(emAberto, "", Format(TemPo.TotalHours, "Standard")))
                    itemLinha.SubItems.Add(rs.Fields("km_rodado").Value.ToString)

                    rs.MoveNext()
                Loop
            End If
        End If


    End Sub

    Private Sub LocalizarColaborador(ByVal id_movto As Double)

        'Inicia a variável com o comando SQL
        Dim strSQL As String = "select id_colaborador,nome_colaborador from " & classPrincipal.strBD_Veiculos & ".movto_veiculo_det where id_movto_veiculo=" & id_movto
        Dim rs As New Recordset
        Dim itemLinha As New ListViewItem


        ' The list is cleared on every call, so it only ever holds the collaborators of the
        ' movement most recently loaded.
        lvColaborador.Items.Clear()

        If classMySQL.Consultar(strSQL, rs, True, True) Then

            If rs.RecordCount > 0 Then
                Do While Not rs.EOF

                    itemLinha = Me.lvColaborador.Items.Add(Format(rs.Fields("id_colaborador").Value, "00000"))
                    itemLinha.SubItems.Add(rs.Fields("nome_colaborador").Value)


                    rs.MoveNext()
                Loop
            End If
        End If

    End Sub

    Private Sub lvMovto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvMovto.SelectedIndexChanged
        Dim itemSelecionado As ListViewItem
        For Each itemSelecionado In lvMovto.SelectedItems
            ' When several rows are selected, each call clears the list again, leaving only the
            ' last item's collaborators. When the selection is cleared, the loop does not run and
            ' the list keeps its previous contents.
            LocalizarColaborador(CDbl(itemSelecionado.SubItems(0).Text))
        Next
    End Sub
#End Region

End Class
