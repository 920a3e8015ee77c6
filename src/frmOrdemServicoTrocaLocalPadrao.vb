Imports Modulos
Imports Relatorio.UI

''' <summary>
''' 30.12.08 — troca de local do padrão (troca de aparelhos, conversão bifásica/monofásica): abre no protocolo, na tela das
''' solicitações da unidade (frmSolicitacaoOSMedidor), a OS principal, com o tipo de fase pedido, e as sub-OS que a
''' conclusão dela (frmOrdemServicoConclusao) exige encerradas antes: o desligamento programado 30.12.06, com a data
''' prevista da religação que frmOrdemServicoConclusaoDesligProgramado lê (ao concluí-lo, abre a religação programada
''' 30.12.07 desta OS), e a vistoria 30.01.01 quando atendimento.30.12.08.AbrirVistoria = "S", como a alteração de carga
''' (frmAtendimentoAltCarga). A unidade precisa estar ligada e sem outra troca de local do padrão em aberto.
''' </summary>
Public Class frmOrdemServicoTrocaLocalPadrao

    Private subVistoria As Integer = 0

    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pZLC As String, ByVal pCodigoConsumidor As Double, ByVal pCodigoUC As Double, ByVal pTI As String)
        MyBase.New(pProtocolo, pCodigoClassificacaoComercial, pCodigoConsumidor, pCodigoUC, pTI)

        ' Chamada necessária pelo Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmOrdemServicoTrocaLocalPadrao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalizarUC("D", "a", "`id_class_comercial` = '30.12.08'")
        ' O tipo de fase do medidor vem marcado como o pedido, para o atendente trocar.
        cmbTipoFase.SelectedIndex = cmbTipoFase.FindStringExact(txtTipoFaseMedidor.Text)
        dtpReligamento.Value = classPrincipal.GetDataHoraMySQL().AddDays(1)
        CarregaHistorico()
    End Sub

    ''' <summary>
    ''' Histórico das ordens de serviço da unidade, o mais recente primeiro.
    ''' </summary>
    Private Sub CarregaHistorico()
        Dim strSQL As String = "SELECT h.`data`, h.`id_atendimento`, h.`historico`, u.`nome` AS `nome_usuario` " &
                               "FROM `os_historico` h LEFT JOIN `selteza`.`usuarios` u ON (u.`id` = h.`id_usuario`) " &
                               "WHERE h.`id_uc` = ? ORDER BY h.`data` DESC"
        Dim rs As ADODB.Recordset
        Dim item As ListViewItem

        lvHistorico.Items.Clear()
        Try
            rs = classMySQL.ExecutarComParametros(strSQL, id_uc)
            Do While Not rs.EOF
                item = lvHistorico.Items.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss"))
                item.SubItems.Add(rs.Fields("id_atendimento").Value.ToString)
                item.SubItems.Add(rs.Fields("historico").Value.ToString)
                item.SubItems.Add(rs.Fields("nome_usuario").Value.ToString)
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
        End Try
    End Sub

#Region "Salvar"
    Protected Overrides Function Validar() As Boolean
        Return CamposPreenchidos(txtSolicitante, cmbTipoFase) AndAlso ReligacaoPosterior(dtpReligamento)
    End Function

    Protected Overrides Function TipoFase() As String
        Return cmbTipoFase.Text
    End Function

    Protected Overrides Function Inclusao() As String
        Return "INCLUÍDA. TIPO DE FASE: " & UCase(cmbTipoFase.Text) & "."
    End Function

    '// o desligamento programado da unidade para a troca, com a religação prevista, e a vistoria do novo local, se configurada
    Protected Overrides Sub Gravar()
        GravarReligacao(dtpReligamento.Value, AbrirSubOS("30.12.06", ": INCLUÍDA. RELIGAÇÃO PREVISTA PARA " & Format(dtpReligamento.Value, "dd/MM/yyyy HH:mm") & "."))
        If classPrincipal.GetConfig("atendimento.30.12.08.AbrirVistoria", Nothing, "", "") = "S" Then
            subVistoria = AbrirSubOS("30.01.01", ": INCLUÍDA.")
        End If
    End Sub

    Protected Overrides Function Complemento() As String
        Return " - Tipo de Fase: " & cmbTipoFase.Text & " - Religação prevista: " & Format(dtpReligamento.Value, "dd/MM/yyyy HH:mm")
    End Function

    '// a OS, o croqui e a vistoria
    Protected Overrides Sub ImprimirDocumentos()
        MyBase.ImprimirDocumentos()
        Select Case classPrincipal.GetConfig("sistema.rpt.croqui.SubImpressao", "ImprimeCroquiOS", "", "")
            Case "ImprimeCroquiOSSelritra"
                modImpressao.ImprimeCroquiOSSelritra(protocolo, subProtocolo, Me, True)
            Case Else
                modImpressao.ImprimeCroquiOS(protocolo, subProtocolo, id_uc, Me, True, "uc")
        End Select
        If subVistoria > 0 Then
            modImpressao.ImprimeOS(protocolo, id_uc, "VISTORIA PARA TROCA LOCAL DO PADRÃO", "30.01.01 VISTORIA", Me, True, subVistoria, "uc")
        End If
    End Sub

    ''' <summary>
    ''' Abre no protocolo a sub-OS pCodigo da OS principal (id_sub_parent), com o seu "I"/"F" e a linha de histórico
    ''' (o código e a descrição do serviço seguidos de pHistorico); devolve o sub-protocolo dela.
    ''' </summary>
    Private Function AbrirSubOS(ByVal pCodigo As String, ByVal pHistorico As String) As Integer
        Dim subOS As Integer

        classPrincipal.InserirRegistro(protocolo, pCodigo, "I")
        subOS = classPrincipal.AbrirOS(protocolo, id_consumidor, pCodigo, txtSolicitante.Text, txtObs.Text, id_uc, ti, 0, cmbTipoFase.Text, 0, "", subProtocolo)
        classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & subOS & "} " & pCodigo & "-" & DescricaoServico(pCodigo) & pHistorico, id_uc, id_consumidor, 0, protocolo, subOS)
        classPrincipal.InserirRegistro(protocolo, pCodigo, "F")
        Return subOS
    End Function
#End Region

End Class
