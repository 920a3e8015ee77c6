' Lets the user pick colleagues who have an email address and send them a message over SMTP,
' optionally with one stream attached. The constructor stores the subject, body, attachment name
' and stream. Load fills the list from the colaborador table and puts the body in the message box.
' The send button requires at least one checked row before EnviarEmail builds the message, sends
' it and shows a wait form in the meantime.
Imports Modulos

Public Class frmEnvioEmail

	''' <summary>
	''' Stream supplied by the caller; when it is Nothing, the message is sent without an
	''' attachment.
	''' </summary>
	Private CaminhoArquivoAnexo As IO.Stream
	Private Assunto As String
	Private Corpo As String
	Private NomeAnexo As String

	Public Sub New(ByVal pAssunto As String, ByVal pCorpo As String, ByVal pNomeAnexo As String, Optional ByVal pArquivoAnexo As IO.Stream = Nothing)
		InitializeComponent()
		Me.Assunto = pAssunto
		Me.CaminhoArquivoAnexo = pArquivoAnexo
		Me.Corpo = pCorpo
		Me.NomeAnexo = pNomeAnexo
	End Sub

	Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
		Me.Close()
	End Sub

	Private Sub frmEnvioEmail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.LocalizarColaborador()
		txtMensagem.Text = Corpo & vbCrLf
	End Sub

	Private Sub LocalizarColaborador()
		' Only rows with a non-empty email are loaded, so every listed row has an address to send
		' to.
		Dim Sql As String = "select id,nome,email from " & classPrincipal.strBD_Veiculos & ".colaborador where email<>''"
		Dim rsTemp As New ADODB.Recordset
		Dim tempItem As New ListViewItem

		lvColaborador.Items.Clear()
		If classMySQL.Consultar(Sql, rsTemp, True, True) Then
			While Not rsTemp.EOF
				' The id is padded to five digits, so 42 shows as "00042". Column order matters
				' because EnviarEmail reads the address from SubItems(2).
				tempItem = lvColaborador.Items.Add(Format(rsTemp.Fields("id").Value, "00000"))
				tempItem.SubItems.Add(rsTemp.Fields("nome").Value.ToString)
				tempItem.SubItems.Add(rsTemp.Fields("email").Value.ToString)
				rsTemp.MoveNext()
			End While
			rsTemp.Close()
		End If
	End Sub

	Private Sub btEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnviar.Click

		If lvColaborador.CheckedItems.Count > 0 Then
			Call EnviarEmail()
		Else
			MsgBox("Nenhum endereço foi selecionado para o envio.", MsgBoxStyle.Exclamation, "Atenção")
		End If

	End Sub

	Private Sub EnviarEmail()
		' The array is sized to exactly the number of checked rows, so each slot is filled by the
		' loop below.
		Dim aListaEmailTO(lvColaborador.CheckedItems.Count - 1) As String
		Dim Contador As Integer = 0
		For Each item As ListViewItem In lvColaborador.CheckedItems
			aListaEmailTO(Contador) = item.SubItems(2).Text
			Contador += 1
		Next

		Dim NovaMsg As New System.Net.Mail.MailMessage()
		Dim smtp As New System.Net.Mail.SmtpClient(CStr(classPrincipal.GetConfig("email.ServidorSMTP", Nothing, "", "")), CInt(classPrincipal.GetConfig("email.ServidorPorta", Nothing, "", "")))
		Dim objCredencial As New System.Net.NetworkCredential(CStr(classPrincipal.GetConfig("email.Endereco", Nothing, "", "")), CStr(classPrincipal.GetConfig("email.Senha", Nothing, "", "")))
		smtp.Credentials = objCredencial
		smtp.EnableSsl = CBool(classPrincipal.GetConfig("email.enableSsl", False, "", ""))

		NovaMsg.From = New System.Net.Mail.MailAddress(CStr(classPrincipal.GetConfig("email.Endereco", Nothing, "", "")))
		' For user id 7, the subject becomes "LC [007-" plus the user's name and "] - ", followed
		' by Assunto.
		NovaMsg.Subject = "LC [" & Format(classPrincipal.usuario.id, "000") & "-" & classPrincipal.usuario.nome & "] - " & Assunto

		For Each email As String In aListaEmailTO
			NovaMsg.To.Add(New System.Net.Mail.MailAddress(email))
		Next

		If CaminhoArquivoAnexo IsNot Nothing Then
			NovaMsg.Attachments.Clear()
			NovaMsg.Attachments.Add(New System.Net.Mail.Attachment(CaminhoArquivoAnexo, NomeAnexo, System.Net.Mime.MediaTypeNames.Application.Octet))
		End If

		NovaMsg.IsBodyHtml = True
		' The text typed in txtMensagem is sent as the HTML body.
		NovaMsg.Body = txtMensagem.Text

		Dim file As New Apoio.UI.frmAguarde
		file.Show(Me)
		Try
			' A failed send is reported in a message box and not rethrown. The Finally block
			' closes the wait form whether or not the send succeeds.
			smtp.Send(NovaMsg)
		Catch ex As Exception
			MsgBox("Erro ao enviar email: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Erro")
		Finally
			file.Close()
			' The caller's stream is detached first so that disposing the message leaves it open.
			NovaMsg.Attachments.Clear()
			NovaMsg.Dispose()
			smtp.Dispose()
		End Try

	End Sub

End Class
