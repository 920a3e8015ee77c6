' Shows the service orders recorded for one consumer or claimant as a tree, with each order id as
' a parent node and one child per sub-order record. The constructor loads the person's code and
' name, and Load fills the tree through LocalizarOS. Selecting a node loads its history into the
' grid. Double-clicking a child opens the order view, and the two print buttons send the selected
' child to report routines. Every child node's Tag holds "id id_sub", and the handlers rely on the
' id filling the first 14 characters.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports System.Data.OleDb
Imports ADODB
Imports System.Drawing.Color
Imports System.Drawing.SystemColors
Imports GemBox.Spreadsheet
Imports Apoio.UI.modGlobal
Imports Relatorio.UI.modImpressao

Public Class frmConsultaSolicitacaoServicos

    ''' <summary>
    ''' Person key for both lookups; isConsumidor picks the consumidor or reclamante table and the
    ''' matching os column.
    ''' </summary>
    Dim Id As Integer
    Dim isConsumidor As Boolean

    ''' <summary>
    ''' Reads id and name of the chosen person; when the query fails or finds no row, both text
    ''' boxes keep their design-time values.
    ''' </summary>
    Public Sub New(ByVal pId As Integer, ByVal pIsConsumidor As Boolean)

        Me.InitializeComponent()
        Me.Id = pId
        Me.isConsumidor = pIsConsumidor

        Dim rs As New Recordset
        Dim strSQL As String = "SELECT id, nome FROM " & IIf(isConsumidor, "consumidor", "reclamante") & " WHERE id = " & Me.Id

        If Modulos.classMySQL.Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' For example, 42 is shown as "000042".
                txtCodigo.Text = Format((CInt(rs.Fields("id").Value.ToString)), "000000")
                txtNome.Text = rs.Fields("nome").Value.ToString
            End If
        End If

    End Sub

    Private Sub LocalizarOS()

        Dim rstPrincipal, rstSub As New Recordset
        Dim SQL As String
        Dim prazo, intStatus As Integer
        Dim dataAbertura As Date
        Dim dataAtual As Date

        ' Status codes double as ImageIndex values: 3 concluded, 5 cancelled, 1 deadline is the
        ' next calendar day, 0 expired, 2 on time or no deadline.
        prazo = 0
        intStatus = 0
        dataAtual = Modulos.classPrincipal.GetDataHoraMySQL()

        SQL = "SELECT id "
        SQL = SQL & "FROM os "
        SQL = SQL & "WHERE " & IIf(isConsumidor, "id_consumidor", "id_reclamante") & " = " & Me.Id & " "
        SQL = SQL & "GROUP BY id "
        SQL = SQL & "ORDER BY id "

        If Modulos.classMySQL.Consultar(SQL, rstPrincipal, True, True) Then
            If rstPrincipal.RecordCount > 0 Then

                Do Until rstPrincipal.EOF
                    ' Nodes.Add(key, text, imageIndex) creates a root with image 6 and no Tag;
                    ' BuscarHistorico uses that lack of a Tag to send the node text instead.
                    tvOS.Nodes.Add(rstPrincipal.Fields("id").Value, rstPrincipal.Fields("id").Value, 6)

                    SQL = "SELECT id, id_class_comercial, id_sub, solicitante, data, prazo, data_conclusao, data_cancelamento, "
                    SQL = SQL & "(SELECT descricao FROM classificacao_comercial AS c WHERE c.id=os.id_class_comercial) AS descricao_comercial "
                    SQL = SQL & "FROM os "
                    SQL &= "WHERE id = " & (rstPrincipal.Fields("id").Value)

                    If Modulos.classMySQL.Consultar(SQL, rstSub, True, True) Then
                        If rstSub.RecordCount > 0 Then
                            Do Until rstSub.EOF
                                'Definindo que painel de acordo com o STATUS
                                prazo = 0 & rstSub.Fields("prazo").Value
                                dataAbertura = rstSub.Fields("data").Value
                                ' Conclusion is tested before cancellation, so a row with both
                                ' dates shows as concluded (3).
                                If rstSub.Fields("data_conclusao").Value.ToString.Length > 0 Then

                                    intStatus = 3

                                ElseIf (rstSub.Fields("data_cancelamento").Value.ToString.Length > 0) Then

                                    intStatus = 5

                                Else

                                    If (prazo > 0) Then

                                        ' DateDiff counts calendar-day boundaries, not 24-hour
                                        ' spans. Opened on the 10th with a deadline of 3 days,
                                        ' this is 1 anywhere on the 12th, the day before the
                                        ' deadline. Once the deadline has passed, the <= check
                                        ' below gives status 0.
                                        If DateDiff("d", dataAtual, dataAbertura.AddDays(prazo)) = 1 Then
                                            'Vencimento SLA
                                            intStatus = 1

                                        ElseIf dataAbertura.AddDays(prazo) <= dataAtual Then
                                            'Prazo Expirado
                                            intStatus = 0

                                        Else
                                            'No prazo
                                            intStatus = 2

                                        End If

                                    Else
                                        'Sem prazo determinado
                                        intStatus = 2

                                    End If

                                End If
                                'Fim "DEFINIDO QUE PAINEL"

                                Dim nodulo As New TreeNode
                                nodulo.ImageIndex = intStatus
                                nodulo.SelectedImageIndex = intStatus
                                ' For example, id "12345678901234" and id_sub 7 give
                                ' "12345678901234 7". The handlers split this with Left(…,14) and
                                ' Mid from position 15 or 16.
                                nodulo.Tag = rstSub.Fields("id").Value & " " & rstSub.Fields("id_sub").Value
                                nodulo.Text = rstSub.Fields("id_class_comercial").Value & "-" & rstSub.Fields("descricao_comercial").Value & " - " & rstSub.Fields("data").Value & " - " & rstSub.Fields("solicitante").Value
                                tvOS.Nodes(rstPrincipal.Fields("id").Value.ToString).Nodes.Add(nodulo)
                                rstSub.MoveNext()
                            Loop
                        End If
                    End If

                    ' rstSub is the same object for every order id, so it is closed here before
                    ' the next iteration's Consultar reuses it.
                    If rstSub.State = ObjectStateEnum.adStateOpen Then rstSub.Close()

                    rstPrincipal.MoveNext()

                Loop

            End If
        End If

        If rstPrincipal.State = ObjectStateEnum.adStateOpen Then rstPrincipal.Close()

    End Sub

    Private Sub tvOS_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvOS.AfterSelect
        ' Root nodes have no Tag, so their text (the order id) is the protocol. Child nodes pass
        ' the first 14 characters of the Tag, so every sub-order of one order shows the same
        ' history.
        Call BuscarHistorico(IIf(tvOS.SelectedNode.Tag Is Nothing, tvOS.SelectedNode.Text, Strings.Left(tvOS.SelectedNode.Tag, 14)))

    End Sub

    Private Sub tvOS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvOS.DoubleClick

        ' Level 0 is a root order with no Tag, so only children open the view. Mid(…,15) includes
        ' the separating space, and Trim removes it.
        If (tvOS.SelectedNode Is Nothing) = False AndAlso tvOS.SelectedNode.Level > 0 Then

            Dim idOS As String = Strings.Left(tvOS.SelectedNode.Tag, 14)
            Dim idSubOS As String = Trim(Mid(tvOS.SelectedNode.Tag, 15))
            Dim xOS As New frmOrdemServicoVisualizacao(idOS, idSubOS)

            xOS.ShowDialog(Me)

        End If

    End Sub

    Private Sub frmOrdemServicoAgenda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Me.LocalizarOS()

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()

    End Sub

    Private Sub BuscarHistorico(ByVal protocolo As String)

        Dim rstHist As New Recordset
        Dim SQL As String

        ' The grid is cleared first, so a failed or empty query leaves it blank rather than
        ' showing the previous order's history.
        dtgHistorico.Rows.Clear()

        SQL = "SELECT data, historico FROM os_historico WHERE id_atendimento = '" & protocolo & "' "

        If Consultar(SQL, rstHist, True, True) Then
            If rstHist.RecordCount > 0 Then
                Do Until rstHist.EOF
                    dtgHistorico.Rows.Add(New String() {rstHist.Fields("data").Value.ToString, rstHist.Fields("historico").Value.ToString})
                    rstHist.MoveNext()
                Loop
            End If
        End If

        If rstHist.State = ObjectStateEnum.adStateOpen Then rstHist.Close()

    End Sub


    Private Sub btImprimirOs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimirOs.Click

        If (Me.tvOS.SelectedNode Is Nothing) = False Then

            ' Root nodes have a Nothing Tag, which compares equal to "" here, so printing only
            ' proceeds for child nodes.
            If Me.tvOS.SelectedNode.Tag <> "" Then

                Dim idOs As String = Strings.Left(Me.tvOS.SelectedNode.Tag, 14)
                Dim historico As String


                ' These lookups filter on the id alone, without id_sub, so for orders with several
                ' sub-records they read from whichever row GetValorCampoTabela returns.
                Dim idUc As String = GetValorCampoTabela("id_uc", "os", "id = '" & idOs & "'", "", True)
                Dim idCc As String = GetValorCampoTabela("id_class_comercial", "os", "id = '" & idOs & "'", "", True)
                Dim DescricaoClasseComercial As String = GetValorCampoTabela("descr_class_comercial", "os", "id = '" & idOs & "'", "", True)

                historico = GetValorCampoTabela("historico", "os", "id = '" & idOs & "'", "", True)

                ' Mid starting at 16 skips the id and the space. Its length argument runs past the
                ' end, so Mid returns the rest: for "12345678901234 7" (length 16) it yields "7".
                ImprimeOS(idOs, idUc, historico, idCc & " - " & DescricaoClasseComercial, Me, False, Mid(Me.tvOS.SelectedNode.Tag, 16, Me.tvOS.SelectedNode.Tag.ToString.Length - 1), "uc")

            End If
        End If

    End Sub

    Private Sub btImprimirCocri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimirCocri.Click

        ' Unlike btImprimirOs, this handler exits early; the Tag test below again limits printing
        ' to child nodes.
        If Me.tvOS.SelectedNode Is Nothing Then Exit Sub

        If Me.tvOS.SelectedNode.Tag <> "" Then
            Dim idOs As String = Strings.Left(Me.tvOS.SelectedNode.Tag, 14)
            Dim idSubOs As String = Mid(Me.tvOS.SelectedNode.Tag, 16)

            ' The configured sub-print name selects the sketch routine. Only the exact value
            ' "ImprimeCroquiOSSelritra" takes the first branch, and any other value uses
            ' ImprimeCroquiOS.
            Dim Subimpressao As String = GetConfig("sistema.rpt.croqui.SubImpressao",
                                                   "ImprimeCroquiOS", "", "")

            Select Case Subimpressao
                Case "ImprimeCroquiOSSelritra"
                    ImprimeCroquiOSSelritra(idOs, idSubOs, Me, False)

                Case Else
                    ' Here id_uc is looked up by both id and id_sub, so it comes from the selected
                    ' sub-order's row.
                    ImprimeCroquiOS(idOs, idSubOs, GetValorCampoTabela("id_uc", "os", "id = '" & idOs & "' AND id_sub = '" & idSubOs & "'", "", True), Me, False, "uc")

            End Select

        End If
    End Sub

End Class
