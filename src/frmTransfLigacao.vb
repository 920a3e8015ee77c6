' Builds a form from a protocol, a commercial classification code and a unit id. The constructor
' stores these values, calls InserirRegistro with "I", fills the combos and then looks up the
' unit. The New button clears the form and refills the same combos.
Imports Modulos

Partial Public Class frmTransfLigacao
    Inherits System.Windows.Forms.Form

    Dim protocolo As String = ""
    Dim codigoClassificacaoComercial As String = ""

    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pIdUC As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        protocolo = pProtocolo
        codigoClassificacaoComercial = pCodigoClassificacaoComercial
        IdUC = pIdUC

        ' Runs before any combo is filled, passing zeros and empty strings for the remaining
        ' arguments.
        Call classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "I", 0, 0, "", 0, "", 0, "", "")

        Call classPrincipal.CarregaComboClasse(cmbClasse, True)
        Call classPrincipal.CarregaVencimento(cmbDiaVencimento, False)
        CarregaComboConjunto()
        CarregaComboTensao()
        ' The lookup comes last, once every combo has been loaded.
        Call LocalizarUC(pIdUC)

    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        Novo()
    End Sub

    Private Sub Novo()
        ' After the form is cleared, the combos are reloaded with the same arguments the
        ' constructor uses.
        Call classPrincipal.LimparForm(Me)
        Call classPrincipal.CarregaComboClasse(cmbClasse, True)
        Call classPrincipal.CarregaVencimento(cmbDiaVencimento, False)

        CarregaComboConjunto()
        CarregaComboTensao()
    End Sub


End Class
