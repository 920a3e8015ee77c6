' Builds a filtered, sorted report of consumer units from the `uc` table and opens it in a report
' viewer window. On load, the route list is filled from the distinct routes stored in the table.
' The user then picks a situation, a route, a sort column and a direction, and can narrow the
' report to one unit by typing its code or choosing it from a search form. Printing builds a
' SELECT from those choices and runs it through classMySQL.Consultar. It then binds the rows and a
' header subreport to UnidadeConsumidora.rpt and hands the document to frmRelatorio, while a wait
' window covers the disabled form.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Cadastro.UI
Imports Cadastro.UI.modPesquisaSimples
Imports Relatorio.UI
Imports Apoio.UI

Public Class frmRelatorioUnidadeConsumidora

    ''' <summary>
    ''' Set only while the code box is losing focus, so that LocalizarUC does not pull focus back
    ''' into the box the user is leaving.
    ''' </summary>
    Private bSaindoCodigoUC As Boolean = False

    Private Sub btnFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub frmRelatorioUnidadeConsumidora_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Assumes the form was shown with an owner; a Nothing owner would throw here.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub TratamentoTeclasDeAtalho(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.P
                    ' Suppressing the key keeps Ctrl+P and Escape from also reaching the focused
                    ' control.
                    e.SuppressKeyPress = True
                    Me.btImprimir.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.btFechar.PerformClick()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Routes are loaded before cbxRota.SelectedIndex is set, because index 0 is the TODAS entry
    ''' that MontarRotas adds.
    ''' </summary>
    Private Sub frmRelatorioUnidadeConsumidora_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Carrega Rotas da tabela
        MontarRotas()

        'Carrega Situação da Unidade Consumidora
        'Item padrão TODOS
        cbxSituacao.SelectedIndex = 0

        'Carrega Rotas da tabela
        'Item padrão TODAS
        cbxRota.SelectedIndex = 0

        'Ordenação
        'Item padrão Código
        cbxOrdem.SelectedIndex = 0

        'Classificação
        'Item padrão Crescente
        cbxClassificacao.SelectedIndex = 0
    End Sub

    Private Sub btImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        Dim rel As New ReportDocument
        Dim sCriterio As String = ""
        Dim rsConsultaBd As New ADODB.Recordset
        Dim sOrdem As String = ""
        Dim sClassif As String = ""
        ' Each chosen filter appends "condition AND ", and the trailing text is trimmed
        ' afterwards.
        Dim sWhere As String = "WHERE "
        Dim f_aguarde As frmAguarde

        Me.Enabled = False
        f_aguarde = New frmAguarde
        f_aguarde.Show(Me)


        'Critérios
        'Código do consumidor
        If Not txtCodigoUC.Text = "" Then
            Dim iIdUc As Integer
            ' If the text does not parse, TryParse leaves iIdUc at 0, so the report filters on id
            ' 0.
            Integer.TryParse(txtCodigoUC.Text, iIdUc)
            sWhere = sWhere & "`id` = " & iIdUc & " AND "
        End If

        'Situação da Unidade Consumidora 
        If cbxSituacao.SelectedIndex > 0 Then
            ' Only the first character of the selected situation text is stored in the filter;
            ' index 0 means no situation filter.
            sWhere = sWhere & "`situacao` = '" & Strings.Left(cbxSituacao.SelectedItem.ToString, 1) & "' AND "
        End If

        'Rota
        If cbxRota.SelectedIndex > 0 Then
            ' Route items are four-digit text such as "0007" and are inserted unquoted, so MySQL
            ' reads them as the number 7.
            sWhere = sWhere & "`rota` = " & cbxRota.SelectedItem.ToString & " AND "
        End If

        If sWhere = "WHERE " Then
            ' With no filter chosen, all six characters of "WHERE " are removed, leaving an empty
            ' string.
            sWhere = Strings.Left(sWhere, sWhere.Length - 6)
        End If

        If Strings.Right(sWhere, 4) = "AND " Then
            ' Otherwise the last "AND " is dropped, e.g. "WHERE `id` = 5 AND " becomes "WHERE `id`
            ' = 5 ".
            sWhere = Strings.Left(sWhere, sWhere.Length - 4)
        End If

        'Ordenação
        If cbxOrdem.SelectedIndex = 0 Then
            ' Index 0 sorts by id and index 1 sorts by name.
            sOrdem = "ORDER BY `id` "
        ElseIf cbxOrdem.SelectedIndex = 1 Then
            sOrdem = "ORDER BY `nome` "
        End If

        'Classificação
        If cbxClassificacao.SelectedIndex = 0 Then
            sClassif = "ASC "
        Else
            sClassif = "DESC "
        End If

        sCriterio = "SELECT * "
        sCriterio = sCriterio & "FROM `uc` "
        ' Example of the full query: "SELECT * FROM `uc` WHERE `rota` = 0003 ORDER BY `id` ASC ".
        sCriterio = sCriterio & sWhere & sOrdem & sClassif

        If classMySQL.Consultar(sCriterio, rsConsultaBd, True, True) Then

            If rsConsultaBd.RecordCount > 0 Then

                Try
                    'caminho para arquivo de relatório
                    rel.Load(My.Application.Info.DirectoryPath + "\rel\UnidadeConsumidora.rpt")
                Catch ex As Exception
                    ' This path restores the form and closes the wait window itself, because Exit
                    ' Sub skips the cleanup at the end.
                    MsgBox("Não foi possível localizar o arquivo `UnidadeConsumidora.rpt`!", MsgBoxStyle.Critical)
                    Me.Enabled = True
                    f_aguarde.Close()
                    Exit Sub
                End Try

                'carrega dataset do relatório
                rel.SetDataSource(rsConsultaBd)

                'Insere informações no cabeçalho
                rel.Subreports("cab_retrato.rpt").SetDataSource(GetCabecalhoRelatorio("Relatório de Unidades Consumidoras", "Situação: <b>" & cbxSituacao.SelectedItem.ToString & "</b> :: Rota: <b>" & cbxRota.SelectedItem.ToString & "</b> :: Ordenado por: <b>" & cbxOrdem.Text & "</b> :: Ordem: <b>" & cbxClassificacao.Text & "</b>", ""))

                'Imprime relatório
                Dim fRel As New frmRelatorio
                fRel.Text = "Relatório de Unidades Consumidoras"
                ' The loaded document goes to a modeless viewer owned by this form, so the viewer
                ' stays open after this handler returns.
                fRel.cryRpt = rel
                fRel.Show(Me)

            Else
                MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
            End If        'consultou bd 
        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
        End If

        ' Reached after a shown report, an empty result and a failed query alike.
        Me.Enabled = True
        f_aguarde.Close()
    End Sub

    ''' <summary>
    ''' Fills cbxRota with TODAS followed by each distinct route in ascending order, formatted to
    ''' four digits (12 becomes "0012"). If the query fails, only TODAS remains. It is called only
    ''' from Load, so calling it again would append duplicate items.
    ''' </summary>
    Private Sub MontarRotas()
        Dim sSql As String = ""
        Dim rsRota As New ADODB.Recordset
        sSql = "SELECT `rota` "
        sSql = sSql & "FROM `uc` "
        sSql = sSql & "GROUP BY `rota` "
        sSql = sSql & "ORDER BY `rota` "

        'inserindo item TODAS
        cbxRota.Items.Add("TODAS")

        If Consultar(sSql, rsRota, True, True) Then
            If rsRota.RecordCount > 0 Then

                While Not rsRota.EOF
                    cbxRota.Items.Add(Format(rsRota.Fields("rota").Value, "0000"))
                    rsRota.MoveNext()
                End While
            End If
        End If
    End Sub

    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btPesquisarUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisarUC.Click
        Dim fpesq As New frmPesquisaSimples

        fpesq.p0TituloJanelaPesquisa = "Pesquisar Unidade Consumidora"
        fpesq.p1FormOrigem = Me
        ' LocalizarUC is passed by name as a string, so renaming it or changing its signature is
        ' not caught at compile time.
        fpesq.p2MetodoOrigem = "LocalizarUC"
        fpesq.p3Tabela = "`uc`"
        fpesq.p4CriterioOpcional = ""
        fpesq.p5OrdemListagem = ""
        fpesq.p6Colunas = p6_uc_colunas
        fpesq.p7ColunasLista = p7_uc_colunasLista
        fpesq.p8ColunasFiltro = p8_uc_colunasFiltro
        fpesq.p9RetornarResultado = True

        fpesq.Show(Me)
    End Sub
    ''' <summary>
    ''' Looks up the name for the given id. If found, it fills both boxes; if not, it clears the
    ''' code and shows a placeholder name. If the query fails, both boxes keep their text. It then
    ''' reselects the code box unless focus is leaving it.
    ''' </summary>
    Public Sub LocalizarUC(ByVal pIdUc As Integer)
        Dim sSql As String = ""
        Dim rsLocaliza As New ADODB.Recordset

        sSql = "SELECT `nome` "
        sSql = sSql & "FROM `uc` "
        sSql = sSql & "WHERE `id` = " & pIdUc & " "

        If classMySQL.Consultar(sSql, rsLocaliza, True, True) Then
            If rsLocaliza.RecordCount > 0 Then
                ' The integer is converted to text, so a typed "0042" is shown as "42".
                txtCodigoUC.Text = pIdUc
                txtNomeUC.Text = rsLocaliza.Fields("nome").Value.ToString
            Else
                txtCodigoUC.Clear()
                txtNomeUC.Text = "<Não especificado>"
            End If
        End If

        'deixa campo código em edição com texto selecionado
        If Not bSaindoCodigoUC Then
            txtCodigoUC.Select()
            txtCodigoUC.SelectAll()
        End If
    End Sub

    Private Sub txtCodigoUC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoUC.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not txtCodigoUC.Text = "" Then
                ' Enter triggers a lookup only when the box has text, and the keystroke is kept
                ' from the text box.
                e.SuppressKeyPress = True
                Dim iIdUc As Integer
                Integer.TryParse(txtCodigoUC.Text, iIdUc)
                LocalizarUC(iIdUc)
            End If
        End If
    End Sub

    Private Sub txtCodigoUC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoUC.LostFocus
        If txtCodigoUC.Text = "" Then
            Me.txtNomeUC.Clear()
        Else
            Dim iIdUc As Integer
            Integer.TryParse(txtCodigoUC.Text, iIdUc)
            ' The flag wraps the call so that LocalizarUC skips Select; otherwise focus would
            ' return to this box and the user could not leave it.
            bSaindoCodigoUC = True
            LocalizarUC(iIdUc)
            bSaindoCodigoUC = False
        End If
    End Sub

    Private Sub somenteInteger_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
                        txtCodigoUC.KeyPress
        SomenteInteger(e.KeyChar, txtCodigoUC, False)
    End Sub

    Private Sub btLimparFormUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparFormUC.Click
        ' Clearing the code removes the id filter on the next print, since printing checks only
        ' txtCodigoUC.
        Me.txtCodigoUC.Clear()
        Me.txtNomeUC.Clear()
        Me.txtCodigoUC.Select()
    End Sub
End Class
