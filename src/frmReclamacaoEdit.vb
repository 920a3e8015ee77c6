' Edits the complaint texts and optional scheduling date of one row of the `os` table, identified
' by the protocol and sub-protocol pair. The constructor stores both keys and, when both are
' positive, loads the row into the text boxes and date picker. If that query fails before the
' window handle exists, the keys are zeroed so the Load handler closes the form. Saving first
' requires all four text fields to be non-blank, then runs a single UPDATE inside a transaction
' that is committed only when exactly one row changes.
Option Explicit On

Imports Modulos

Public Class frmReclamacaoEdit

    ''' <summary>
    ''' Together with sub_protocolo this is the row key; Salvar reuses both values in its WHERE
    ''' clause, so they must stay set after loading.
    ''' </summary>
    Private protocolo As Long = 0
    Private sub_protocolo As Integer = 0

    Public Sub New(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)

        ' esta chamada é exigida pelo designer.
        InitializeComponent()

        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo

        ' Both keys must be positive to load, so for example (10, 0) skips the query and leaves
        ' the fields empty.
        If protocolo > 0 And sub_protocolo > 0 Then
            'processar dados da reclamação
            LocalizarReclamacao(protocolo, sub_protocolo)
        End If

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click

        ' Checks run in field order and stop at the first blank field, focusing it; Trim makes
        ' whitespace-only text count as blank.
        If Trim(txtReclamacao.Text) = "" Then
            MsgBox("Por favor, informe o relato do consumidor!", MsgBoxStyle.Exclamation)
            txtReclamacao.Select()
            Exit Sub
        End If

        If Trim(txtMediacao.Text) = "" Then
            MsgBox("Por favor, informe a mediação pretendida pelo reclamante!", MsgBoxStyle.Exclamation)
            txtMediacao.Select()
            Exit Sub
        End If

        If Trim(txtComunicacaoAcao.Text) = "" Then
            MsgBox("Por favor, informe a comunicação da ação!", MsgBoxStyle.Exclamation)
            txtComunicacaoAcao.Select()
            Exit Sub
        End If

        If Trim(txtSolicitante.Text) = "" Then
            MsgBox("Por favor, informe nome do solicitante!", MsgBoxStyle.Exclamation)
            txtSolicitante.Select()
            Exit Sub
        End If

        Call Salvar()

    End Sub

    Private Sub frmReclamacaoEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Owner is used without a check, so the form must be shown with an owner set.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmReclamacaoEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Closes only when both keys are zero, which is also the state left by a failed load in
        ' the constructor; a form built with (5, 0) stays open with empty fields.
        If protocolo = 0 And sub_protocolo = 0 Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub LocalizarReclamacao(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)

        Dim sql As String = ""
        Dim rst As New ADODB.Recordset

        ' Clearing first means a protocol that matches no row leaves empty fields rather than
        ' stale values.
        classPrincipal.LimparForm(Me.GroupBox1)

        sql = "SELECT `id_class_comercial`, `descr_class_comercial`, `historico`, `mediacao`, `acao`, `solicitante`,`data_agendamento` "
        sql += "FROM `os` "
        sql += "WHERE `id` = " & pProtocolo & " "
        sql += "AND `id_sub` = " & pSubProtocolo & " "

        If classMySQL.Consultar(sql, rst, True, True) = True Then
            If rst.RecordCount > 0 Then
                Me.Text = "Atualizar Informações :: " & rst.Fields("id_class_comercial").Value.ToString & " - " & rst.Fields("descr_class_comercial").Value.ToString
                Me.txtReclamacao.Text = rst.Fields("historico").Value.ToString
                Me.txtMediacao.Text = rst.Fields("mediacao").Value.ToString
                Me.txtComunicacaoAcao.Text = rst.Fields("acao").Value.ToString
                Me.txtSolicitante.Text = rst.Fields("solicitante").Value.ToString

                ' A NULL date shows the picker unchecked, with the server's current time only as a
                ' placeholder; Salvar reads the checked state to choose between writing the date
                ' and writing NULL.
                If Not (IsDBNull(rst.Fields("data_agendamento").Value) = True) Then
                    Me.dtpAgenda.Value = CDate(rst.Fields("data_agendamento").Value)
                    Me.dtpAgenda.Checked = True
                Else
                    Me.dtpAgenda.Value = classPrincipal.GetDataHoraMySQL() 'Definir Data no componente
                    Me.dtpAgenda.Checked = False
                End If

            End If
            rst.Close()
        Else
            MsgBox("Ocorreu um erro ao consultar os dados da reclamação!", MsgBoxStyle.Exclamation)
            ' Close is called only once the handle exists; when called from the constructor the
            ' close is deferred by zeroing the keys that the Load handler tests.
            If Me.IsHandleCreated Then
                Me.Close()
            Else
                ' let the Load handler close the form once it is shown
                protocolo = 0
                sub_protocolo = 0
            End If
        End If

        Me.txtReclamacao.Select() 'focar campo
        Me.txtReclamacao.SelectAll() 'selecionar todo o texto jah existente

    End Sub

    Private Sub Salvar()

        Dim sql As String = ""
        Dim rst As New ADODB.Recordset
        Dim reg_afetados As Integer = 0

        reg_afetados = 0

        sql = "UPDATE `os` SET "
        sql += "`historico` = '" & classPrincipal.SetStringMySql(txtReclamacao.Text, True) & "', "
        sql += "`mediacao` = '" & classPrincipal.SetStringMySql(txtMediacao.Text, True) & "', "
        sql += "`acao` = '" & classPrincipal.SetStringMySql(txtComunicacaoAcao.Text, True) & "', "
        sql += "`solicitante` = '" & classPrincipal.SetStringMySql(txtSolicitante.Text, True) & "', "

        If Me.dtpAgenda.Checked = True Then
            ' The value is written as a 24-hour MySQL datetime, so 2:05 PM becomes 14:05:00.
            sql += "data_agendamento='" & Format(dtpAgenda.Value, "yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sql += "data_agendamento=NULL "
        End If

        sql += "WHERE id = " & protocolo & " "
        sql += "AND id_sub = " & sub_protocolo & " "

        classMySQL.StartTransaction() 'iniciar a transacao

        If classMySQL.Executar(sql, True, True, reg_afetados) = True Then
            ' Any other count is rolled back, including zero when the stored keys match no row.
            If reg_afetados = 1 Then
                classMySQL.Commit() 'confirmar transacao
                MsgBox("Informações atualizadas com sucesso!", MsgBoxStyle.Information)
            Else
                classMySQL.Rollback() 'deu errado, desfaz TODAS as alterações feita no conjunto de instruções
                MsgBox("Ocorreu um problema e o registro da reclamação não foi alterado!" & vbNewLine & vbNewLine & "Registros afetados: " & reg_afetados, MsgBoxStyle.Exclamation)
            End If
        Else
            classMySQL.Rollback() 'deu errado, desfaz TODAS as alterações feita no conjunto de instruções
            MsgBox("Ocorreu um erro ao atualizar as informações!", MsgBoxStyle.Exclamation)
        End If

        ' Focus returns to the first field after every outcome so the user can keep editing.
        Me.txtReclamacao.Select() 'focar campo
        Me.txtReclamacao.SelectAll() 'selecionar todo o texto jah existente

    End Sub

End Class
