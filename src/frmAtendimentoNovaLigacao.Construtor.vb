' Code for a new-connection service form: the constructor stores the protocol and the IDs, and the
' Load handler then fills the combos and branches on the register type. For "U" or "C" it loads
' the consumer, lists the overdue invoices from the FatWin database, and then either enables the
' capture groups for a new UC or loads the existing UC. For "R" it loads the complainant instead.
' After that branch, it adjusts the address checkbox, the document fields and the UC name from
' whatever data was loaded.
Imports Modulos

Partial Public Class frmAtendimentoNovaLigacao
    Inherits System.Windows.Forms.Form

    Protected WithEvents txtRegImovel As TextBox

#Region " CONSTRUTOR "

    ''' <summary>
    ''' InitializeComponent must run first, because txtProtocolo and the other controls do not exist
    ''' until it creates them.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pIdUc As Integer, ByVal pIdConsumidor As Integer, ByVal pIdReclamante As Integer, ByVal pTipoRegistro As String, ByVal pNovaUc As Boolean, ByVal pConsRegFatwin As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        protocolo = pProtocolo

        Me.txtProtocolo.Text = protocolo

        id_uc = pIdUc
        id_consumidor = pIdConsumidor
        id_reclamante = pIdReclamante
        ConsReg_Fatwin = pConsRegFatwin

        tipo_registro = pTipoRegistro

        nova_uc = pNovaUc

    End Sub

#End Region

#Region " VARIÁVEIS GLOBAIS "

    Dim protocolo As String = ""
    Dim sub_protocolo As Integer = 0
    Dim id_uc As Integer = 0
    Dim id_consumidor As Integer = 0
    Dim id_reclamante As Integer = 0
    Dim ConsReg_Fatwin As Integer = 0
    Dim tipo_registro As String = ""
#End Region


#Region " FORM-LOAD "

    ''' <summary>
    ''' This handler expects the form to have been shown with an owner, because a Nothing Owner
    ''' would throw here.
    ''' </summary>
    Private Sub frmAtendimentoNovaLigacao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmAtendimentoNovaLigacao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The ZLC lookup controls appear only when this setting equals "S". Setting Enabled as
        ' well as Visible keeps hidden controls from receiving input.
        Dim IsPesquisaAutomatica As Boolean = (GetConfig("atendimento.30.01.zlc.automatica", "S", "", "") = "S")

        lblZLC.Visible = IsPesquisaAutomatica
        lblZLC.Enabled = IsPesquisaAutomatica
        txtZona.Visible = IsPesquisaAutomatica
        txtZona.Enabled = IsPesquisaAutomatica
        txtLivro.Visible = IsPesquisaAutomatica
        txtLivro.Enabled = IsPesquisaAutomatica
        txtConta.Visible = IsPesquisaAutomatica
        txtConta.Enabled = IsPesquisaAutomatica
        btPesqZLC.Visible = IsPesquisaAutomatica
        btPesqZLC.Enabled = IsPesquisaAutomatica

        ' Carregar combo de nacionalidades:
        CarregaComboNacionalidade(cmbNacionalidade, True)

        ' Carrega os Agrupamentos:
        CarregaAgrupamentos()

        ' Carrega os Conjuntos:
        CarregaConjunto()

        ' Função para carregar o combo de bancos:
        CarregaComboBancos()

        ' Função para carregar o combo de classe:
        CarregaComboClasse(cbClasse, True)

        ' Função para carregar o combo de tensão 
        CarregaComboTensao()

        CarregaVencimento(cbDataVencimento, False)

        cbTipoLigacao.SelectedIndex = 0

        chkUsarEnderecoUc.Checked = False

        ' Any value other than "U", "C" or "R" skips both branches, so only the combos and the
        ' later adjustments run.
        Select Case tipo_registro

            Case "U", "C"

                grpEndereco.Enabled = False
                grpEndereco.Visible = False

                ' Carrega informações do consumidor:
                CarregarDadosConsumidor(id_consumidor)

                ' Carregar itens atrasados da UC (Fatwin)
                ' ===========================================================================================
                If (ConsReg_Fatwin > 0) Then

                    Dim strSQL As String = ""
                    Dim rs As New ADODB.Recordset

                    strSQL = "SELECT `numnf`, `mesano`, `valortot` "
                    strSQL = strSQL & "FROM `" & strBD_FatWin & "`.`nf` "
                    strSQL = strSQL & "WHERE `cons_id` = " & ConsReg_Fatwin & " "
                    ' This keeps invoices whose flgst is empty, R or J, and whose due date is
                    ' earlier than the date returned by BuscarDataAtual(2).
                    strSQL = strSQL & "AND ((`flgst` = '' OR `flgst` IN ('R', 'J')) AND `datavenc` < '" & BuscarDataAtual(2) & "') "

                    If (Consultar(strSQL, rs, False, True)) Then

                        Dim ValorDebito As Double = 0

                        If (rs.RecordCount > 0) Then

                            ' Permitir pesquisa:
                            btPesquisarDivida.Enabled = True

                            While Not rs.EOF

                                ValorDebito += rs.Fields("valortot").Value
                                lvFaturaAberto.Items.Add(rs.Fields("numnf").Value.ToString)
                                lvFaturaAberto.Items(lvFaturaAberto.Items.Count - 1).SubItems.Add(rs.Fields("mesano").Value.ToString)
                                lvFaturaAberto.Items(lvFaturaAberto.Items.Count - 1).SubItems.Add(Format(rs.Fields("valortot").Value, "#,##0.00"))

                                rs.MoveNext()
                            End While

                            ' RecordCount is converted implicitly to text and gives the number of
                            ' invoices listed.
                            txtQtdeFaturasAberto.Text = rs.RecordCount
                            txtTotalFaturaAberto.Text = Format(ValorDebito, "#,##0.00")

                        End If
                    Else
                        ' When the query fails, no rows are listed and the total box shows an
                        ' error marker instead of a sum.
                        txtTotalFaturaAberto.Text = "ERRO!"
                    End If

                    ' The recordset is closed only if Consultar left it open.
                    If (rs.State = ADODB.ObjectStateEnum.adStateOpen) Then rs.Close()

                End If

                ' Carrega informações referente a UC:
                ' ---------------------------------------------------------------------
                If (nova_uc) Then

                    GroupBox8.Enabled = True
                    GroupBox9.Enabled = True
                    GroupBox5.Enabled = True
                    GroupBox4.Enabled = True
                    GroupBox10.Enabled = True
                    GroupBox11.Enabled = True
                    GroupBox12.Enabled = True
                    GroupBox13.Enabled = True

                    ' Carregar a carga atual
                    CarregarDadosCarga("C")
                Else
                    ' caso o reclamante seja uma UC então carregar as informações referentes a UC
                    CarregarDadosUc(id_uc)
                    ' For an existing UC its data is already loaded, so the ZLC and nearby-UC
                    ' searches are switched off.
                    txtZona.Enabled = False
                    txtLivro.Enabled = False
                    txtConta.Enabled = False
                    btPesqZLC.Enabled = False
                    btPesqUCProxima.Enabled = False

                    CarregarDadosCarga("U")
                End If

            Case "R"

                ' Carrega informações referente ao reclamante
                CarregarDadosReclamante(id_reclamante)
                CarregarDadosCarga("R")
        End Select

        ' When the UC address matches the delivery address field by field, the box is unchecked
        ' and then checked again. This guarantees a real change to True, so any CheckedChanged
        ' handler runs even if the box was already checked.
        If txtLogradouroUc.Text = txtLogradouroEntrega.Text And txtCepUc.Text = txtCepEntrega.Text And txtBairroUc.Text = txtBairroEntrega.Text And txtDistritoUc.Text = txtDistritoEntrega.Text And txtMunicipioUc.Text = txtMunicipioEntrega.Text And txtUfUc.Text = txtUfEntrega.Text Then
            chkUsarEnderecoUc.Checked = False
            chkUsarEnderecoUc.Checked = True
        End If

        ' The first connection type is selected again, because the data loaders above may have
        ' changed the selection.
        cbTipoLigacao.SelectedIndex = 0
        ' The count of digits decides the fields: 11 digits (a CPF, such as "123.456.789-00")
        ' shows RG and RG issuer and hides IE. Any other count, including empty input, shows IE
        ' and hides the RG fields.
        Select Case Len(GetNumericFromString(txtCpfCnpj.Text))
            Case 11
                Label31.Visible = True
                Label31.Enabled = True
                txtRg.Enabled = True
                txtRg.Visible = True

                Label69.Visible = True
                Label69.Enabled = True
                txtEmissorRG.Enabled = True
                txtEmissorRG.Visible = True

                Label32.Enabled = False
                Label32.Visible = False
                txtIe.Enabled = False
                txtIe.Visible = False
            Case Else
                Label31.Visible = False
                Label31.Enabled = False
                txtRg.Enabled = False
                txtRg.Visible = False

                Label69.Visible = False
                Label69.Enabled = False
                txtEmissorRG.Enabled = False
                txtEmissorRG.Visible = False

                Label32.Enabled = True
                Label32.Visible = True
                txtIe.Enabled = True
                txtIe.Visible = True
        End Select

        ' A UC name that is blank or only spaces falls back to the consumer name.
        If Trim(txtNomeUC.Text) = "" Then
            txtNomeUC.Text = txtNomeConsumidor.Text
        End If

        ' The phase combo is emptied after all the loaders have run, so it starts with no items.
        cbFaseLigacao.Items.Clear()
    End Sub

#End Region

End Class
