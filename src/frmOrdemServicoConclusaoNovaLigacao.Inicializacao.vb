' Builds the order-completion form for one protocol and sub-protocol, looks up that order's
' uc_nova_ligacao flag once at construction, and reloads inspections whenever the form's enabled
' state changes.
Imports Modulos

Partial Public Class frmOrdemServicoConclusaoNovaLigacao
    Inherits System.Windows.Forms.Form

    Dim protocolo As String = ""
    Dim sub_protocolo As Integer = 0
    Dim uc_nova_ligacao As Boolean = False
    Dim idConsumidor As Integer = 0
    Dim IdUC As Integer = 0
    Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo
        Dim idProtocolo As Long
        ' A non-numeric protocol skips the lookup, leaving uc_nova_ligacao False.
        If Long.TryParse(protocolo, idProtocolo) Then
            uc_nova_ligacao = classPrincipal.GetValorCampoTabela("`uc_nova_ligacao`", "`os`", _
                      "`id` = " & idProtocolo.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND `id_sub` = " & sub_protocolo, 0, True)
        End If
    End Sub

    ''' <summary>
    ''' EnabledChanged fires on both enabling and disabling, so CarregaVistorias runs on each
    ''' toggle.
    ''' </summary>
    Private Sub frmOrdemServicoConclusaoNovaLigacao_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        CarregaVistorias()
    End Sub

End Class
