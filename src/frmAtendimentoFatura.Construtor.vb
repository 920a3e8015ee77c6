' Opens an invoice service screen for one consumer unit, logging an "I" record when it opens and
' an "F" record when it closes. The constructor reads the unit's group, class, phase, region and
' billing-system unit id from `uc`, then the billing-system consumer id from `consumidor`. It
' passes both ids to LocalizarFaturas, which fills the invoice lists and the count and total boxes
' while a wait window is shown, and then loads consumption. The raw totals are summed before they
' are formatted for display.
Imports ADODB
Imports System.Data.OleDb
Imports System.Globalization.CultureInfo
Imports System

Imports GemBox.Spreadsheet
Imports GemBox.Spreadsheet.ExcelRowCollection

Imports Modulos.classPrincipal
Imports Modulos.classMySQL


Partial Public Class frmAtendimentoFatura
    Inherits System.Windows.Forms.Form

    Private WithEvents chtConsumo As System.Windows.Forms.DataVisualization.Charting.Chart

    Private protocolo As String = ""
    Private subProtocolo As Integer = 0
    Private codigoClassificacaoComercial As String = ""

    Private unid_id As Integer = 0
    Private cons_id As Integer = 0

    Private grupo As String = ""
    Private sub_classe As String = ""
    Private tipo_fase As String = ""
    Private ti As String = ""

    ''' <summary>
    ''' These initializers read configuration before the constructor body runs.
    ''' </summary>
    Dim Utilizar_fatwin As String = GetConfig("bd.utilizar.fatwin", Nothing)
    Dim gstrEmpresa_Sigla As String = Trim(LeConfig("EMPRESA_SIGLA"))
    Dim banco_dados_faturamento As String = GetConfig("integracao.bd.fatwin", Nothing)

    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pZLC As String, ByVal pIdConsumidor As Integer, ByVal pNomeConsumidor As String, ByVal pIdUC As Integer, ByVal pNomeUc As String)

        InitializeComponent()

        Dim a As Apoio.UI.frmAguarde
        Dim strSQL As String = ""
        Dim tabela As New Recordset

        protocolo = pProtocolo
        codigoClassificacaoComercial = pCodigoClassificacaoComercial

        ' Dashes are stripped before the value is used to search, so "12-34" becomes "1234".
        zlc = Replace(pZLC, "-", "")
        id_consumidor = pIdConsumidor
        nome_consumidor = pNomeConsumidor
        id_uc = pIdUC
        nome_uc = pNomeUc

        ' Only classification "10.07" adds the consumer and unit identity to the opening record.
        If codigoClassificacaoComercial = "10.07" Then
            InserirRegistro(protocolo, codigoClassificacaoComercial, "I", 0, id_consumidor, nome_consumidor, id_uc, nome_uc)
        Else
            InserirRegistro(protocolo, codigoClassificacaoComercial, "I")
        End If

        ' If the query fails or finds no row, the id stays 0 when it is passed to
        ' LocalizarFaturas.
        unid_id = 0

        strSQL = "SELECT `nome`, `grupo`, `descricao_classe`, `tipo_fase`, `regiao`, `unid_id_fatwin` " + _
                     "FROM `uc` WHERE `id` = " & pIdUC

        If Consultar(strSQL, tabela) Then
            With tabela
                ' The recordset is closed only when it was opened, so it can be reused for the
                ' next query.
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        Me.grupo = ValidarCampo(tabela.Fields("grupo"), "")
                        Me.sub_classe = ValidarCampo(tabela.Fields("descricao_classe"), "")
                        Me.tipo_fase = ValidarCampo(tabela.Fields("tipo_fase"), "")
                        Me.ti = ValidarCampo(tabela.Fields("regiao"), "")

                        Me.txtSolicitante.Text = ValidarCampo(tabela.Fields("nome"), "")
                        ' Val reads only a leading number, so empty or non-numeric text gives 0
                        ' instead of an error.
                        unid_id = CInt(Val(tabela.Fields("unid_id_fatwin").Value.ToString))
                    End If
                    .Close()
                End If
            End With
        End If

        cons_id = 0
        strSQL = "SELECT `consreg_fatwin` FROM `consumidor` WHERE `id` = " & id_consumidor

        If Consultar(strSQL, tabela) Then
            With tabela
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        cons_id = CInt(Val(tabela.Fields("consreg_fatwin").Value.ToString))
                    End If
                    .Close()
                End If
            End With
        End If

        a = New Apoio.UI.frmAguarde
        a.Show(Me)

        ' The unit name is used as the label, and the consumer name is used when the unit name is
        ' blank.
        LocalizarFaturas(zlc, cons_id, unid_id, grupo, IIf(pNomeUc.Trim = "", pNomeConsumidor, pNomeUc), lvFaturasAberto, lvFaturasPagas, lvFaturasReserva, lvFaturasAbertoOutrasUC, txtTotalAberto.Text, txtQuantFatAberto.Text, txtVencimentoAntigo.Text, txtTotalAbertoOutras.Text, txtQuantFatAbertoOutras.Text, txtVencimentoAntigoOutras.Text, 12, txtTotalReserva.Text, txtQuantFatAbertoOutrasReserva.Text)

        BuscarConsumos()

        ' These sums need the plain numbers LocalizarFaturas left in the boxes, so they must run
        ' before the Standard formatting below. The combined count adds the reserve, open and
        ' other-unit counts.
        txtQuantFatAbertoOutrasReserva.Text = Convert.ToDouble(txtQuantFatAbertoOutrasReserva.Text) + Convert.ToDouble(txtQuantFatAberto.Text) + Convert.ToDouble(txtQuantFatAbertoOutras.Text)
        txtTotalAbertoReserva.Text = Convert.ToDouble(txtTotalAberto.Text) + Convert.ToDouble(txtTotalAbertoOutras.Text) + Convert.ToDouble(txtTotalReserva.Text)

        ' Standard adds thousands separators and two decimals, so 1234.5 displays as 1,234.50
        ' under en-US culture.
        txtTotalAberto.Text = Format(txtTotalAberto.Text, "Standard")
        txtTotalAbertoOutras.Text = Format(txtTotalAbertoOutras.Text, "Standard")
        txtTotalReserva.Text = Format(txtTotalReserva.Text, "Standard")
        txtTotalAbertoReserva.Text = Format(txtTotalAbertoReserva.Text, "Standard")

        a.Close()
    End Sub

    Private Sub frmAtendimentoFatura_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' This "F" record closes the "I" record that the constructor wrote.
        InserirRegistro(protocolo, codigoClassificacaoComercial, "F")

        Me.Owner.BringToFront()
        Me.Dispose()

    End Sub

    Private Sub frmAtendimentoFatura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Any Ctrl combination is ignored, so only a plain Escape closes the form, which also
        ' triggers the closing record.
        If e.Control = True Then Exit Sub

        Select Case e.KeyCode

            Case Keys.Escape
                Me.Close()

        End Select

    End Sub

End Class
