Imports Modulos.classConstantes
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos.classGlobal
Imports MelreLia.frmPrincipal
Imports Microsoft.VisualBasic.DateAndTime
Imports Relatorio.UI
Imports Apoio.UI
Imports ADODB

Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' When Utilizar_fatwin is "S", this button prints nothing.
        If Utilizar_fatwin = "S" Then

        Else
            ImprimirFaturaGrupoB(20, "201206", False)
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Buttons 3, 4, 12 and 13 pass the same string and the number 4201, so their prints all
        ' draw on the same inputs.
        ImprimeOS("20130815163134", 4201, "BABABABA", "30.02 DESLIGAMENTO À PEDIDO SOLICITADO", Me, False, "1", "uc")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ImprimeCroquiOS("20130815163134", "2", 4201, Me, False, "uc")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Here the form is the first argument, while the other print routines take it later in
        ' their argument lists.
        ImprimirReclamacao(Me, "20131029194338", 2, False)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Passes one caption and one query, each in a single-element array, plus an 800 by 600
        ' size and a maximized window state.
        Dim TelaResultado As New frmResultado("Janela dos Infernos", {"Classificação Comercial"}, {"SELECT * FROM `classificacao_comercial` "}, 800, 600, FormWindowState.Maximized)
        ' Show(Me) opens the window without blocking and makes this form its owner, so it
        ' minimizes and closes along with this form.
        TelaResultado.Show(Me)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ImprimirContratoNovaLigacao(Me, False, 30, "uc_nova_ligacao", "consumidor")
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Uses the same first two values as the Button4 croqui call, but without the number and
        ' the closing string.
        ImprimeCroquiOSSelritra("20130815163134", "2", Me, False)
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        ' The second value is a number, not a string as in the other calls; with 14 digits it is
        ' outside Integer range, so VB types the literal as Long.
        ImprimirAutorizacaoTransferencia(20946, 20140805094206, Me)

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ImprimeCargaInstalada("20130815163134", 4201, "ALTERAÇÃO DE CARGA INSTALADA", "30.08 - Alteração de Carga", Me, False, "1", "Consumidor", "uc")
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' The layout is the company's own (sistema.rpt.TermoDoacao), as the new connection prints it.
        ImprimirTermoDoacaoDeMateriais(Me, "20130815163134", "1", 4201, GetConfig("sistema.rpt.TermoDoacao", Nothing))
    End Sub
End Class
