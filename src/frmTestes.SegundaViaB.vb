' Button1 prints a test group B invoice with fixed arguments, choosing one of three routines from
' the Utilizar_fatwin flag and the company id.
Imports Medicao
Imports Medicao.Enums
Imports GemBox.Spreadsheet
Imports MelreLia.modTestes

Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If Utilizar_fatwin = "S" Then
            ' Only company 204 uses the Pritavex generator; any other company takes the standard
            ' Fatwin routine.
            If Modulos.classPrincipal.intIdEmpresa = 204 Then
                modImpressaoFatwin.GeraFaturaGrupoB_Pritavex(1, 1745, "10/2013", Me)
            Else
                modImpressaoFatwin.ImprimirFaturaGrupoB(1, 1745, "10/2013", Me)
            End If
        Else
            ImprimirFaturaGrupoB(20, "201206", False)
        End If

    End Sub

End Class
