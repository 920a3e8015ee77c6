' Sets up the service order search form. On load it takes the current date from the database
' server and sets the date range to that month. It then fills the filter list with its default
' checks, runs the first search and puts the cursor in the criteria box. On close it brings the
' owner form to the front and disposes itself.
Imports MelreLia.Modulos.classPrincipal

Partial Public Class frmOrdemServico
    Inherits System.Windows.Forms.Form

    'Monta o filtro 
    Private Sub MontarFiltroOS()
        ' Adiciona os filtro
        lvFiltro.Items.Add("Todas")
        lvFiltro.Items.Add("Concluídas")
        lvFiltro.Items.Add("Canceladas")

        lvFiltro.Items.Add("Ordens Serviços")
        lvFiltro.Items.Add("Reclamações")

        ' Marca os filtros padrões.
        For Each item As ListViewItem In lvFiltro.Items

            ' Each item added here ends unchecked; the cases that check an item only apply if
            ' lvFiltro already holds an item with that text.
            Select Case item.Text
                Case "Todas"
                    item.Checked = False
                Case "Concluídas"
                    item.Checked = False
                Case "Agendadas"
                    item.Checked = True
                Case "Canceladas"
                    item.Checked = False
                Case "Reprovadas"
                    item.Checked = True
                Case "Vencidas"
                    item.Checked = True
                Case "À vencer"
                    item.Checked = True
                Case "Ordens Serviços"
                    item.Checked = False
                Case "Reclamações"
                    item.Checked = False
            End Select
        Next
    End Sub

    Private Sub frmOrdemServico_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Chama o form pai
        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If

        Me.Dispose()


    End Sub
    Private Sub frmOrdemServico_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The month range follows the database server clock, not the local machine.
        Dim dtDataBase As DateTime = Modulos.classPrincipal.GetDataHoraMySQL

        ' Carrega o icone
        If (Not (Me.Owner Is Nothing)) Then
            Me.Icon = Me.Owner.Icon
        End If

        MontaMenusFiltro()
        ' Keeping these dropdowns open lets several options be toggled in one visit.
        mnuSolicitacaoServicos.DropDown.AutoClose = False
        mnuReclamacao.DropDown.AutoClose = False

        DateTimePicker1.Value = DateSerial(dtDataBase.Year, dtDataBase.Month, 1)
        ' The end is the first day of the next month minus one day, so a 30-day month runs from
        ' the 1st to the 30th.
        DateTimePicker2.Value = DateTimePicker1.Value.AddMonths(1).AddDays(-1)

        ' Monta os filtros
        MontarFiltroOS()

        ' Executa a pesquisa.
        Pesquisar()

        ' Foca o texto de pesquisa
        txtCriterios.Focus()

        ' Selecting the text lets new typing replace the old criteria.
        txtCriterios.SelectAll()
    End Sub

    Private Sub frmPesquisaSimples_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The criteria box gets focus again each time the form is activated.
        Me.txtCriterios.Select()

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()

    End Sub
End Class
