' Shows a service order, keyed by protocol and sub-protocol, in read-only fields, and saves the
' conclusion type the user picks. The constructor stores both keys, Load fills the conclusion-type
' combo and then calls LocalizarOS to read the order, and btConcluir writes the chosen id and
' description back to that same os row. Every close, whether from btFechar or after a successful
' update, runs FormClosed. If the owner is frmOrdemServico, FormClosed calls the owner's
' ChamaConclusaoOS_30 by name.
Imports System.Windows.Forms
Imports Modulos

Public Class frmOrdemServicoConclusaoTipo

    ''' <summary>
    ''' Set only by the constructor and concatenated into both the SELECT and the UPDATE, so they
    ''' must still identify the same row at both points.
    ''' </summary>
    Private protocolo As String = ""
    Private sub_protocolo As Integer = 0

    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo
    End Sub

    Private Sub frmOrdemServicoConclusaoTipo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If IsNothing(Me.Owner) = False Then
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    ' CallByName binds late, so a rename of ChamaConclusaoOS_30 on the owner shows
                    ' up only as a runtime error.
                    CallByName(Me.Owner, "ChamaConclusaoOS_30", CallType.Method)
            End Select
        End If

        If IsNothing(Me.Owner) = False Then
            Me.Owner.BringToFront()
        End If
        ' The form disposes itself on close, so the caller must not reuse the instance after it
        ' closes.
        Me.Dispose()
    End Sub

    Private Sub frmOrdemServicoConclusaoTipo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsNothing(Me.Owner) = False Then
            Me.Icon = Me.Owner.Icon
        End If

        ' The combo's items carry the tipo_conclusao_os id and descricao, sorted by descricao
        ' ascending, which btConcluir reads back as columns 0 and 1.
        Modulos.classPrincipal.CarregaTabelaComboBox(cmbTipoConclusaoOs, "tipo_conclusao_os", "id", "descricao", "", "descricao", "ASC", Nothing, True)
        Call LocalizarOS(protocolo, sub_protocolo)
    End Sub

    ''' <summary>
    ''' True only for a non-empty string made entirely of the ASCII digits 0 to 9. For example "123"
    ''' passes, while "12a", "-5", " 7" and "" fail.
    ''' </summary>
    Private Function ProtocoloNumerico(ByVal valor As String) As Boolean
        If String.IsNullOrEmpty(valor) Then Return False
        For Each ch As Char In valor
            If ch < "0"c OrElse ch > "9"c Then Return False
        Next
        Return True
    End Function

    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)
        Dim strSql As String = ""
        Dim rs As New ADODB.Recordset

        ' A non-numeric protocol leaves every field blank without a message, because the value
        ' would otherwise go straight into the SQL text.
        If ProtocoloNumerico(id_protocolo) = False Then
            Exit Sub
        End If

        strSql = "SELECT data, id_class_comercial, (SELECT descricao FROM classificacao_comercial WHERE id = id_class_comercial) AS descricao_class_comercial, solicitante, descricao_motivo, prazo, ti, id_uc, id_reclamante, nome, historico, data_prevista_religamento, id_tipo_conclusao_os "
        strSql &= "FROM os "
        strSql &= "WHERE id = " & id_protocolo & " "
        strSql &= "AND id_sub = " & id_sub & " "

        If Modulos.classMySQL.Consultar(strSql, rs, True, True) = True Then
            If rs.RecordCount > 0 Then
                Dim vPrazo As Date
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                txtDataSolicitacao.Text = Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                txtCodigoComercial.Text = rs.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rs.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rs.Fields("solicitante").Value.ToString
                txtMotivo.Text = rs.Fields("descricao_motivo").Value.ToString

                ' Orders tied to a consumer unit show id_uc, and the others fall back to
                ' id_reclamante, with the label changed to match.
                If IsDBNull(rs.Fields("id_uc").Value) = False Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = rs.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = rs.Fields("id_reclamante").Value
                End If

                txtDescricaoVar.Text = rs.Fields("nome").Value.ToString
                txtTI.Text = rs.Fields("ti").Value.ToString
                txtPrazo.Text = rs.Fields("prazo").Value & ""
                txtHistorico.Text = rs.Fields("historico").Value.ToString

                ' The due date is the request date plus prazo days. For example, data 10/03/2024
                ' 14:00 with prazo 5 shows 15/03/2024, while a null or non-positive prazo shows
                ' "<Sem prazo>".
                If IsDBNull(rs.Fields("prazo").Value) = False Then
                    If rs.Fields("prazo").Value > 0 Then
                        vPrazo = rs.Fields("data").Value
                        txtDataVencto.Text = Format(vPrazo.AddDays(rs.Fields("prazo").Value), "dd/MM/yyyy")
                    Else
                        txtDataVencto.Text = "<Sem prazo>"
                    End If
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If
            End If
        End If
        ' The recordset is closed even when the query fails or returns no row.
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click
        Dim strSql As String = ""

        If ProtocoloNumerico(protocolo) = False Then
            MsgBox("Ocorreu um erro ao concluir a ordem de serviço!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        strSql = "UPDATE `os` SET "
        strSql &= "`id_tipo_conclusao_os` = " & classPrincipal.GetValorComboBoxDDS(cmbTipoConclusaoOs, 0) & ", "
        ' Column 0 is the id and column 1 the description, whose single quotes are
        ' backslash-escaped to fit the MySQL string literal.
        strSql &= "`ds_tipo_conclusao_os` = '" & classPrincipal.GetValorComboBoxDDS(cmbTipoConclusaoOs, 1).ToString.Replace("'", "\'") & "' "
        strSql &= "WHERE `id` = " & protocolo & " "
        strSql &= "AND `id_sub` = " & sub_protocolo & " "

        ' On failure the dialog stays open, so the user can retry or close it.
        If Modulos.classMySQL.Executar(strSql, True, True, 0) = False Then
            MsgBox("Ocorreu um erro ao concluir a ordem de serviço!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Me.Close()
    End Sub

End Class
