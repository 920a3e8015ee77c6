Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Partial Public Class frmOrdensServicosEstorno
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reasons are loaded through the reload button's Click handler so the form and that button
    ''' share one loading path. The wait form is shown only around the integrity check, and is owned
    ''' by this form so it stays in front of it.
    ''' </summary>
    Private Sub frmOrdensServicosEstorno_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Declaração da Variável de Tela de Aguarde
        Dim frmAguarde As New Apoio.UI.frmAguarde("Aguarde, Verificando Integridade...")

        'Coloca o Ícone de Principal
        If Not Owner Is Nothing Then Me.Icon = Owner.Icon

        'Carrega os Combos de Motivos
        btnRecarregaMotivos.PerformClick()

        'Abre o Aguarde
        frmAguarde.Show(Me)

        'Verifica se tem alguma Referência Quebrada
        ChecaTabelasEstornos()

        'Fecha o Aguarde
        frmAguarde.Close()

    End Sub

    ''' <summary>
    ''' Lists the service orders of protocol adblProtocolo in dwgOrdensServicos, newest sequence
    ''' first. A positive alngSubProtocolo narrows the list to orders whose id_sub_parent equals it.
    ''' Zero or a negative value lists every order of the protocol that has any id_sub_parent, so
    ''' orders with a NULL parent never appear.
    ''' </summary>
    Private Sub CarregaOrdensServicos(ByVal adblProtocolo As Double, ByVal alngSubProtocolo As Long)

        'Declaração de Variávies
        Dim strSQL As String = ""

        ' Both arguments are numbers joined straight into the SQL text. The column aliases become
        ' the grid headers. IFNULL turns missing conclusion, rejection and cancellation dates into
        ' empty text, so those cells show blank instead of NULL.
        Try
            'Monta o SQL
            strSQL = "SELECT `sequencia_os` 'Seq.', `id` 'Protocolo', `id_sub` 'Sub', `id_class_comercial` 'Classif.', " & _
                     "`descr_class_comercial` 'Descrição', `status` 'Estado', `status_sub` 'Situação', " & _
                     "       `data` 'Solicitação', IFNULL(`data_conclusao`,'') 'Conclusão', " & _
                     "       IFNULL(`data_reprovacao`,'') 'Reprovação', IFNULL(`data_cancelamento`,'') 'Cancelada'  " & _
                     " FROM `os` " & _
                     " WHERE `id` = " & adblProtocolo & " " & _
                     IIf(alngSubProtocolo > 0, "  AND `id_sub_parent` = " & alngSubProtocolo & "", "   AND `id_sub_parent` IS NOT NULL ") & _
                     " ORDER BY `sequencia_os` DESC "

            'Preenche o Grid
            FillDataGrid(strSQL, dwgOrdensServicos)

        Catch ex As Exception
            ' A failed query or grid fill only shows a message. The exception is not rethrown, so
            ' the caller continues as if the list had loaded.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, strTituloMensagem)
        End Try

    End Sub

End Class
