' A form that records a commercial service entry for a protocol. The constructor stores protocol,
' classification, consumer, unit and claimant data in fields. On load, the form inserts an "I"
' record carrying the classification description; on save, it inserts an "F" record carrying the
' trimmed observation text. When the "atendimento.ImprimeProtocolo" setting is "S", saving also
' shows a wait form while a protocol receipt is built from consumer and unit values looked up by
' id.
Imports Modulos
Imports Relatorio.UI

Public Class frmAtendimentoComercialOutros

#Region "Declarações"
    Private istrProtocolo As String = ""
    Private iintSubProtocolo As Integer = 0

    Private istrCodigoClassificacaoComercial As String = ""
    Private istrDescricacaoClassificacaoComercial As String = ""
    Private iintIdConsumidor As Integer
    Private istrNomeConsumidor As String

    Private iintIdUC As Integer
    Private istrNomeUC As String

    Private iintIdReclamante As Integer
    Private istrNomeReclamante As String
#End Region

    ''' <summary>
    ''' Only copies the arguments into fields; no record is written until the Load handler runs, so
    ''' every value used there and on save comes from here.
    ''' </summary>
    Public Sub New(ByVal pstrProtocolo As String, _
                    ByVal pstrCodigoClassificacaoComercial As String, _
                    ByVal pstrDescricacaoClassificacaoComercial As String, _
                    ByVal pintIdConsumidor As Integer, ByVal pstrNomeConsumidor As String, _
                    ByVal pintIdUC As Integer, ByVal pstrNomeUc As String, _
                    ByVal pintIdReclamante As Integer, ByVal pstrNomeReclamante As String)

        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        istrProtocolo = pstrProtocolo
        istrCodigoClassificacaoComercial = pstrCodigoClassificacaoComercial
        istrDescricacaoClassificacaoComercial = pstrDescricacaoClassificacaoComercial
        iintIdConsumidor = pintIdConsumidor
        istrNomeConsumidor = pstrNomeConsumidor

        iintIdUC = pintIdUC
        istrNomeUC = pstrNomeUc

        iintIdReclamante = pintIdReclamante
        istrNomeReclamante = pstrNomeReclamante
    End Sub

    Private Sub frmAtendimentoComercialOutros_FormClosed(ByVal sender As Object, _
                                                  ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                                  Handles Me.FormClosed
        ' The form may be shown without an owner, so the owner is only brought forward when one
        ' exists.
        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If
        ' Disposes the instance once it has closed, so the same object cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub frmAtendimentoComercialOutros_KeyDown(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles MyBase.KeyDown

        ' Any key pressed with Ctrl held is ignored, so Ctrl+Escape does not close the form.
        If e.Control = True Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub frmAtendimentoComercialOutros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.Owner IsNot Nothing Then
            Me.Icon = Me.Owner.Icon
        End If

        ' For example, code "10" and description "Outros" give the title "Atendimento Comercial 10
        ' - Outros", which is also passed to the protocol receipt on save.
        Me.Text = "Atendimento Comercial " & istrCodigoClassificacaoComercial & " - " & istrDescricacaoClassificacaoComercial

        ' Written as soon as the form loads, before the user has entered anything, with the
        ' classification description as the final argument.
        InserirRegistro(istrProtocolo, _
                        istrCodigoClassificacaoComercial, _
                        "I", _
                        0, _
                        iintIdConsumidor, istrNomeConsumidor, _
                        iintIdUC, istrNomeUC, _
                        iintIdReclamante, istrNomeReclamante, _
                        istrDescricacaoClassificacaoComercial)

    End Sub

    Private Sub tsbSalvar_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles tsbSalvar.Click

        ' The same identifiers as on load, but with "F" and the observation text in place of the
        ' description.
        InserirRegistro(istrProtocolo, _
                        istrCodigoClassificacaoComercial, _
                        "F", _
                        0, _
                        iintIdConsumidor, istrNomeConsumidor, _
                        iintIdUC, istrNomeUC, _
                        iintIdReclamante, istrNomeReclamante, _
                        txtObservacao.Text.Trim())

        'Imprimir Protocolo
        If GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") = "S" Then

            ' The wait form is owned by this form and stays visible while the lookups and receipt
            ' below run.
            Dim objFrm As Form
            objFrm = New Apoio.UI.frmAguarde
            objFrm.Show(Me)

            ' The last argument joins an optional unit part and an optional observation part, then
            ' adds a period. With a unit id of 5 and observation "x", it is "Unidade Consumidora:
            ' " plus that unit's zlc value, then " - Observação: x."; with no unit and an empty
            ' observation, it is just ".".
            AtendimentoProtocolo(Me, istrProtocolo, 0, _
                                 Me.Text, "", True, istrNomeConsumidor, _
                                 GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & iintIdConsumidor & "", "", True), _
                                 IIf(iintIdUC > 0, _
                                     "Unidade Consumidora: " & GetValorCampoTabela("zlc", "uc", "id = " & iintIdUC & "", "", True), _
                                     "") & _
                                 IIf(txtObservacao.Text <> "", _
                                     " - Observação: " & txtObservacao.Text, _
                                     "") _
                                 & ".")
            objFrm.Close()

        End If
    End Sub

End Class
