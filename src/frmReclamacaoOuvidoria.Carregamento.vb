' Loads one ombudsman complaint into the form, either starting a new one or reading an existing
' record by id. The constructor stores the id, the new/existing flag and two state codes, which
' Load then uses. Load enables saving only for state "PE" with sector state "ND" and fills the
' commercial classification and origin combos. It then either creates a timestamp protocol or
' calls Pesquisar, which fills the controls and, for a protocol with an OS, looks up the service
' order. On close, the owner's own Pesquisar is invoked so it refreshes.
Imports System.Windows.Forms

Imports Modulos
Imports Modulos.classPrincipal

Partial Public Class frmReclamacaoOuvidoria
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True for a new complaint: this enables cmbOrigem and makes IniciarAtendimento generate a
    ''' protocol instead of loading record iintIdOuvidoria.
    ''' </summary>
    Dim iblnNovo As Boolean = False
    Dim iintIdOuvidoria As Integer = 0
    ''' <summary>
    ''' Both state codes are read only in Load, where together they decide whether tsbSalvar is
    ''' enabled.
    ''' </summary>
    Dim istrEstado As String = ""
    Dim istrEstadoSetor As String = ""

    Public Sub New(ByVal pintIdOuvidoria As Integer, ByVal pblnNovo As Boolean, ByVal pstrEstado As String, ByVal pstrEstado_Setor As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        iintIdOuvidoria = pintIdOuvidoria

        iblnNovo = pblnNovo

        istrEstado = pstrEstado
        istrEstadoSetor = pstrEstado_Setor

    End Sub

    ''' <summary>
    ''' CallByName binds late, so the owner must expose a callable member named Pesquisar taking no
    ''' arguments, or the call fails at run time.
    ''' </summary>
    Private Sub frmReclamacaoOuvidoria_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        If (Me.Owner IsNot Nothing) Then
            CallByName(Me.Owner, "Pesquisar", CallType.Method)
            Me.Owner.BringToFront()
        End If

        Me.Dispose()

    End Sub

    Private Sub frmReclamacaoOuvidoria_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Escape closes the form only while iFormulario holds no form.
        If (iFormulario Is Nothing) Then

            If (e.KeyCode = Keys.Escape) Then
                ' Suppressing the key press keeps Escape from also reaching the focused control
                ' before the close button's click runs.
                e.SuppressKeyPress = True
                tsbFechar.PerformClick()
            End If

        End If

    End Sub

#Region "FORM"

    Private WithEvents iFormulario As Form
    Private WithEvents iGradeDados As DataGridView

#End Region

#Region "VARIÁVEIS GLOBAIS"

#End Region

    Private Sub frmReclamacaoOuvidoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Load reads Owner.Icon, so the form must be shown with an owner set.
        Me.Icon = Me.Owner.Icon

        If (istrEstado = "PE" And istrEstadoSetor = "ND") Then
            tsbSalvar.Enabled = True
        Else
            tsbSalvar.Enabled = False
        End If

        cmbOrigem.Enabled = iblnNovo

        CarregaComboBoxClassificacaoComercial()
        classPrincipal.CarregaTabelaComboBox(cmbOrigem, "ouvidoria_origem", "id", "descricao", "", "descricao", "ASC", Nothing, iblnNovo)

        ' With no origin rows there is nothing valid to select, so the user is warned and the form
        ' closes itself.
        If (cmbOrigem.Items.Count > 0) Then
            IniciarAtendimento()
        Else
            MsgBox("Não existe cadastro da origem de atendimento!" & vbNewLine & "Cadastre alguma origem para poder realizar a ouvidoria", MsgBoxStyle.Exclamation, strTituloMensagem)
            tsbFechar.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Items are written as "id - descricao"; Pesquisar selects the saved classification by
    ''' searching for that "id - " prefix. A null id or description becomes an empty string.
    ''' </summary>
    Private Sub CarregaComboBoxClassificacaoComercial()

        Dim mstrSQL As String = ""
        Dim mstrId As String = ""
        Dim mstrDescricao As String = ""
        Dim mrsTemp As ADODB.Recordset = New ADODB.RecordsetClass

        cmbClassificacaoComercial.Items.Clear()

        mstrSQL = "SELECT `id`, `descricao` "
        mstrSQL = mstrSQL & " FROM " & mySqlDataBase & ".`classificacao_comercial` "
        ' Rows are read only when Consultar returns True and the recordset is open; otherwise the
        ' combo stays empty.
        If (classMySQL.Consultar(mstrSQL, mrsTemp, True, True)) Then

            With mrsTemp

                If (.State = ADODB.ObjectStateEnum.adStateOpen) Then

                    If (.RecordCount > 0) Then
                        Do While (Not .EOF)
                            mstrId = IIf(IsDBNull(.Fields("id").Value), "", .Fields("id").Value)
                            mstrDescricao = IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value)
                            cmbClassificacaoComercial.Items.Add(mstrId & " - " & mstrDescricao)
                            .MoveNext()
                        Loop
                    End If
                    .Close()

                End If

            End With

        End If
        mrsTemp = Nothing

    End Sub

    Private Sub IniciarAtendimento()

        ' The value from GetDataHoraMySQL drives both the protocol and the deadline.
        Dim mdtmDataHora As DateTime = GetDataHoraMySQL()

        If (iblnNovo) Then
            ' The protocol is 14 digits: year, month, day, hour, minute and second of that time.
            ' The deadline is set 15 days after it.
            txtProtocolo.Text = Format(mdtmDataHora, "yyyyMMddHHmmss")
            dtpPrazo.Value = DateAdd(DateInterval.Day, 15, mdtmDataHora)
        Else
            Pesquisar(iintIdOuvidoria)
        End If

    End Sub

    ''' <summary>
    ''' Fills the controls from the ouvidoria row with id pId. If no row exists, the controls keep
    ''' their current values.
    ''' </summary>
    Private Sub Pesquisar(ByVal pId As Integer)

        Dim mstrSQL As String = ""
        Dim mrsTemp As ADODB.Recordset = New ADODB.RecordsetClass
        Dim mbyProtocoloNivelUm As Short = 1

        mstrSQL = "SELECT * "
        mstrSQL = mstrSQL & "  FROM `ouvidoria` "
        mstrSQL = mstrSQL & " WHERE `id` = " & pId
        If (classMySQL.Consultar(mstrSQL, mrsTemp, True, True)) Then
            With mrsTemp
                If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (.RecordCount > 0) Then

                        ' Protocolo
                        txtProtocolo.Text = IIf(IsDBNull(.Fields("protocolo").Value), 0, .Fields("protocolo").Value)

                        ' Protocolo de nivel um
                        mbyProtocoloNivelUm = IIf(IsDBNull(.Fields("protocolo_nivel_um").Value), 0, .Fields("protocolo_nivel_um").Value)
                        ' A null column becomes 0 and checks the "without protocol" option. A
                        ' value other than 0, 1 or 2 leaves all three options as they were.
                        Select Case mbyProtocoloNivelUm
                            Case 0
                                rbtSemProtocoloNivelUm.Checked = True
                            Case 1
                                rbtComProtocolo.Checked = True
                            Case 2
                                rbtSemProtocoloComTratativa.Checked = True
                        End Select

                        ' Origem
                        cmbOrigem.SelectedIndex = GetSelectedIndexComboBoxDDS(cmbOrigem, IIf(IsDBNull(.Fields("id_ouvidoria_origem").Value), 0, .Fields("id_ouvidoria_origem").Value))

                        ' Relato do cliente
                        txtReclamacao.Text = IIf(IsDBNull(.Fields("relato").Value), "", .Fields("relato").Value)

                        ' Mediação
                        txtMediacao.Text = IIf(IsDBNull(.Fields("mediacao").Value), "", .Fields("mediacao").Value)

                        ' Comunicação da ação
                        txtComunicacaoAcao.Text = IIf(IsDBNull(.Fields("acao").Value), "", .Fields("acao").Value)

                        ' Consumidor
                        txtIdConsumidor.Text = IIf(IsDBNull(.Fields("id_consumidor").Value), "", .Fields("id_consumidor").Value)
                        txtNomeConsumidor.Text = IIf(IsDBNull(.Fields("nome_consumidor").Value), "", .Fields("nome_consumidor").Value)

                        ' Classificação comercial
                        txtOSIdClassComercial.Text = IIf(IsDBNull(.Fields("id_classificacao_comercial").Value), "", .Fields("id_classificacao_comercial").Value)
                        txtOSDescricaoClassComercial.Text = IIf(IsDBNull(.Fields("descricao_classificacao_comercial").Value), "", .Fields("descricao_classificacao_comercial").Value)
                        ' The " - " suffix stops id 1 from matching an item "12 - ...". If nothing
                        ' matches, FindString returns -1 and the selection is cleared.
                        cmbClassificacaoComercial.SelectedIndex = cmbClassificacaoComercial.FindString(txtOSIdClassComercial.Text & " - ")

                        ' Datas de inclusão e prazo
                        If Not IsDBNull(.Fields("data_inclusao").Value) Then dtpInclusao.Value = .Fields("data_inclusao").Value
                        ' A null date leaves the picker's existing value in place.
                        If Not IsDBNull(.Fields("data_prazo").Value) Then dtpPrazo.Value = .Fields("data_prazo").Value

                    End If
                    .Close()
                End If
            End With
        End If

        ' The OS lookup runs only when the loaded protocolo_nivel_um was 1, and it reuses the same
        ' recordset object.
        If (rbtComProtocolo.Checked) Then

            mstrSQL = "SELECT * "
            mstrSQL = mstrSQL & "  FROM `ouvidoria_os` "
            mstrSQL = mstrSQL & " WHERE `id_ouvidoria` = " & pId
            If (classMySQL.Consultar(mstrSQL, mrsTemp, True, True)) Then
                With mrsTemp
                    If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                        If (.RecordCount > 0) Then

                            ' Número da OS
                            txtOSSequencia.Text = IIf(IsDBNull(.Fields("os_sequencia").Value), 0, .Fields("os_sequencia").Value)

                        End If
                        .Close()
                    End If
                End With
            End If

            ' A null os_sequencia is written as "0", which is not empty, so
            ' LocalizarAtendimentoComercial is still called, with "0".
            If (txtOSSequencia.Text <> "") Then
                LocalizarAtendimentoComercial(txtOSSequencia.Text)
            End If

        End If

    End Sub

End Class
