' Handles the form that concludes a service order, either approving it after validating the
' entered data or rejecting it with a typed reason. On load it fills the lookup combos and then
' locates the order by protocolo and sub_protocolo. Approval runs a chain of checks that share one
' ok flag, so the first failure reports a message and silences every later check. Both the
' approval and the rejection paths end in ConcluirOs, with True and an empty reason or False and
' the typed reason.
Imports ADODB
Imports Cadastro.UI
Imports Apoio.UI
Imports Modulos.classPrincipal
Imports Modulos.classGlobal
Imports System.Environment
Imports System.Drawing.Printing
Imports GemBox.Spreadsheet
Imports System.Data.OleDb

Partial Public Class frmOrdemServicoConclusaoAltCarga
    Inherits System.Windows.Forms.Form

#Region "DECLARACAO DE VARIAVEIS"

#End Region


#Region "PROCEDIMENTOS"

    Private Sub frmOrdemServicoConclusao_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Circuit breaker and meter standard lists come from strBD_Medicao, filtered to active
        ' rows and sorted by description. The voltage list passes Nothing for the database and no
        ' filter.
        CarregaTabelaComboBox(cmbDisjuntor, "disjuntor", "id", "descricao", "`ativo` = 1", "descricao", "ASC", strBD_Medicao, False)
        CarregaTabelaComboBox(cmbTipoPadraoMedicao, "tipo_padrao_medicao", "id", "descricao", "`ativo` = 1", "descricao", "ASC", strBD_Medicao, False)
        CarregaTabelaComboBox(cmbTensaoUC, "tensao", "id", "tensao", "", "tensao", "ASC", Nothing, False)

        'Chamar Procedimento para localizar OS por protocolo e subprotocolo
        LocalizarOS(protocolo, sub_protocolo)
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btConcluir_Click(sender As Object, e As EventArgs) Handles btConcluir.Click

        Dim ok As Boolean = True
        ' Val turns non-numeric code text into 0, and the lookup defaults to 0 when the consumer
        ' unit has no row, so the comparison below always has a number.
        Dim idMedidorUC As Long = GetValorCampoTabela("id_medidor", "uc", "`id` = " & CLng(Val(txtCodigoVar.Text)), 0, True)
        Dim zlcOutraUC As String = ""
        ' Phases are concatenated in A, B, C order, so checking A and C gives "AC" with length 2.
        Dim fasesLigacao As String = IIf(chkFaseA.Checked, "A", "") & IIf(chkFaseB.Checked, "B", "") & IIf(chkFaseC.Checked, "C", "")

        ' A mismatch only warns. The default button is No, and answering No leaves ok False, which
        ' skips every following check and the conclusion.
        If ValidaFasesLigacao(txtDescricao_Tipo_Fase.Text, fasesLigacao) Then
            ok = MsgBox("As fases de ligação estão incompatíveis com o tipo de medidor!" + vbNewLine + "Tem certeza que deseja concluir mesmo assim?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strTituloMensagem) = MsgBoxResult.Yes
        End If

        'VALIDA A TROCA DE MEDIDOR
        If chkTrocaMedidor.Checked And ok Then
            If txtCodigoMedidor.Text.Trim = "" Or txtCodigoMedidor.Text.Trim = "0" Then
                MsgBox("Por favor, selecione o medidor instalado!", MsgBoxStyle.Exclamation, strTituloMensagem)
                txtCodigoMedidor.Select()
                ok = False
            ElseIf CDbl(txtCodigoMedidor.Text) = idMedidorUC Then
                MsgBox("O medidor informado é o mesmo medidor já instalado nesta unidade consumidora!" + vbNewLine + "Você precisa informar outro medidor ou desmarcar a opção medidor trocado!", MsgBoxStyle.Exclamation, strTituloMensagem)
                txtCodigoMedidor.Select()
                ok = False
            ElseIf txtCodigoMedidor.Text.Trim <> "" Or txtCodigoMedidor.Text.Trim <> "0" Then
                'VERIFICAR SE O MEDIDOR JÁ ESTÁ INSTALADO EM OUTRA UC
                zlcOutraUC = GetValorCampoTabela("zlc", "uc", "`id` <> " & CLng(Val(txtCodigoVar.Text)) & " AND `id_medidor` = " & CLng(Val(txtCodigoMedidor.Text)), "", True)
                If zlcOutraUC.Trim <> "" Then
                    ' The zlc value is shown in 3.2.6 groups, so "12345678901" appears as
                    ' 123.45.678901.
                    MsgBox("O medidor informado pertecente a unidade consumidora " + zlcOutraUC.Substring(0, 3) + "." + zlcOutraUC.Substring(3, 2) + "." + zlcOutraUC.Substring(5, 6) + "!" + vbNewLine + "Informe outro medidor!", MsgBoxStyle.Exclamation, strTituloMensagem)
                    ok = False
                ElseIf txtMedidorLeitura.Text = "" Then
                    MsgBox("Por favor, informe a leitura do medidor!", MsgBoxStyle.Exclamation, strTituloMensagem)
                    txtMedidorLeitura.Select()
                    ok = False
                ElseIf txtUltimaLeitura.Text = "" Then
                    MsgBox("Por favor, informe a leitura do medidor retirado!", MsgBoxStyle.Exclamation, strTituloMensagem)
                    txtUltimaLeitura.Select()
                    ok = False
                End If
            End If
        End If

        'VALIDA A RETIRADA DE RAMAL
        If chkRetiradaRamal.Checked And ok Then
            If txtCodigoRamal.Text = "" Then
                MsgBox("Por favor, informe o ramal instalado!", MsgBoxStyle.Exclamation, strTituloMensagem)
                txtCodigoRamal.Select()
                ok = False
            End If
        End If

        ' Only the first missing field is reported. Its list is also dropped open to prompt a
        ' choice.
        If cmbFaseUC.Text = "" And ok Then
            MsgBox("Por favor, selecione a fase da unidade consumidora!", MsgBoxStyle.Exclamation, strTituloMensagem)
            cmbFaseUC.Select()
            cmbFaseUC.DroppedDown = True
            ok = False
        ElseIf cmbTensaoUC.Text = "" And ok Then
            MsgBox("Por favor, selecione a tensão da unidade consumidora!", MsgBoxStyle.Exclamation, strTituloMensagem)
            cmbTensaoUC.Select()
            cmbTensaoUC.DroppedDown = True
            ok = False
        End If

        If ok = True Then
            ' Approval passes an empty reason, unlike the rejection path.
            ConcluirOs(True, "")
        End If

    End Sub

    Private Sub btReprovar_Click(sender As Object, e As EventArgs) Handles btReprovar.Click

        Dim motivoReprovacao As String = ""

        ' The default button is No, so pressing Enter does not reject.
        If MsgBox("Deseja concluir com Reprovação?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            motivoReprovacao = InputBox("Por favor, digite o motivo da reprovação:", "Motivo da Reprovação")
            ' InputBox returns an empty string when cancelled, so cancelling behaves like a blank
            ' reason and aborts without concluding.
            If motivoReprovacao.Trim = "" Then
                MsgBox("O motivo da reprovação não pode ficar em branco!", MsgBoxStyle.Exclamation, strTituloMensagem)
                Exit Sub
            End If
            ConcluirOs(False, motivoReprovacao)
        End If

    End Sub

    ''' <summary>
    ''' Verdadeiro quando as fases marcadas não cabem no tipo de fase do medidor, pela primeira letra como em
    ''' LocalizarMedidor: monofásico uma fase, bifásico duas, trifásico (ou polifásico) três. Sem tipo, nada a validar.
    ''' </summary>
    Private Function ValidaFasesLigacao(ByVal pTipoFaseMedidor As String, ByVal pFases As String) As Boolean
        ' Only the first letter counts. For example, "Bifásico" with "AB" gives length 2 and
        ' returns False, while "ABC" returns True.
        Select Case Microsoft.VisualBasic.Left(pTipoFaseMedidor, 1)
            Case "M" : Return pFases.Length <> 1
            Case "B" : Return pFases.Length <> 2
            Case "T", "P" : Return pFases.Length <> 3
        End Select
        ' Any other first letter also falls through here, so it is treated as compatible.
        Return False
    End Function

#End Region

End Class
