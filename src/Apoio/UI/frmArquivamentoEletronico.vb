Imports System.IO

Namespace Global.Apoio.UI

    ''' <summary>
    ''' Documentos digitalizados de um registro (sistema, tabela, id do registro e tipo de documento), guardados
    ''' em `documento` do banco de arquivamento eletrônico: anexar um arquivo, listar, abrir e excluir.
    ''' </summary>
    Public Class frmArquivamentoEletronico

        ''' <summary>
        ''' These five values identify the record whose documents this form manages. All five go
        ''' into the WHERE of the listing and into each inserted row.
        ''' </summary>
        Private pIdSistema As Integer
        Private pNomeSistema As String
        Private pNomeTabela As String
        Private pIdRegistro As Long
        Private pTipoDocumento As String

        ''' <summary>Lado maior, em pixels, da miniatura guardada das imagens.</summary>
        Private Const TamanhoMiniatura As Integer = 120

        ''' <summary>
        ''' Keeps the record identity for every query and shows it in the title. For example,
        ''' tipoDocumento "Contrato", nomeTabela "cliente" and id 15 give "Arquivamento Eletrônico -
        ''' Contrato (cliente 15)".
        ''' </summary>
        Public Sub New(ByVal idSistema As Integer, ByVal nomeSistema As String, ByVal nomeTabela As String, ByVal idRegistro As Long, ByVal tipoDocumento As String)
            InitializeComponent()
            pIdSistema = idSistema
            pNomeSistema = nomeSistema
            pNomeTabela = nomeTabela
            pIdRegistro = idRegistro
            pTipoDocumento = tipoDocumento
            Me.Text = "Arquivamento Eletrônico - " & tipoDocumento & " (" & nomeTabela & " " & idRegistro & ")"
        End Sub

        Private Function Tabela() As String
            ' The database and table are both backtick-quoted, so every query reaches `documento`
            ' in the archive database whichever database the connection has selected.
            Return "`" & classPrincipal.strBD_ArquivamentoEletronico & "`.`documento`"
        End Function

        Private Sub frmArquivamentoEletronico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            CarregarDocumentos()
        End Sub

        ''' <summary>Lista os documentos do registro; a miniatura de cada um fica no Tag do item.</summary>
        Private Sub CarregarDocumentos()
            ' The list and the preview are cleared before the query, so a failed query leaves an
            ' empty list rather than stale rows.
            lvDocumentos.Items.Clear()
            picMiniatura.Image = Nothing
            Try
                Dim rst As ADODB.Recordset = classMySQL.ExecutarComParametros("SELECT `id`, `data_hora_usuario`, `nome_usuario`, `miniatura` FROM " & Tabela() & _
                    " WHERE `id_sistema` = ? AND `nome_sistema` = ? AND `nome_tabela` = ? AND `id_registro` = ? AND `tipo_documento` = ? ORDER BY `id`", _
                    pIdSistema, pNomeSistema, pNomeTabela, pIdRegistro, pTipoDocumento)
                Do While Not rst.EOF
                    Dim item As ListViewItem = lvDocumentos.Items.Add(CStr(rst.Fields("id").Value))
                    ' A NULL date shows as an empty column. Other dates show as day/month/year
                    ' with 24-hour time.
                    item.SubItems.Add(If(IsDBNull(rst.Fields("data_hora_usuario").Value), "", Format(rst.Fields("data_hora_usuario").Value, "dd/MM/yyyy HH:mm:ss")))
                    item.SubItems.Add(rst.Fields("nome_usuario").Value & "")
                    ' The thumbnail bytes, or DBNull when none was made, are kept in Tag, so
                    ' selecting a row needs no second query.
                    item.Tag = rst.Fields("miniatura").Value
                    rst.MoveNext()
                Loop
                rst.Close()
            Catch ex As Exception
                MsgBox("Erro ao listar os documentos: " & ex.Message, vbExclamation, classPrincipal.strTituloMensagem)
            End Try
        End Sub

        Private Sub lvDocumentos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDocumentos.SelectedIndexChanged
            picMiniatura.Image = Nothing
            ' Only a single selection whose Tag holds bytes gets a preview. Documents without a
            ' thumbnail, such as PDFs, leave the picture empty.
            If lvDocumentos.SelectedItems.Count = 1 AndAlso TypeOf lvDocumentos.SelectedItems(0).Tag Is Byte() Then
                ' The MemoryStream is not disposed here because GDI+ needs the source stream for
                ' the whole life of an image made by Image.FromStream.
                picMiniatura.Image = Image.FromStream(New MemoryStream(DirectCast(lvDocumentos.SelectedItems(0).Tag, Byte())))
            End If
        End Sub

        Private Sub btLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLocalizar.Click
            dlgAbrir.Title = "Selecione o documento"
            dlgAbrir.Filter = "Documentos (*.PDF;*.JPG;*.JPEG;*.PNG;*.BMP;*.GIF;*.TIF;*.TIFF)|*.PDF;*.JPG;*.JPEG;*.PNG;*.BMP;*.GIF;*.TIF;*.TIFF|Todos os arquivos (*.*)|*.*"
            dlgAbrir.CheckFileExists = True
            dlgAbrir.CheckPathExists = True
            If dlgAbrir.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtArquivo.Text = dlgAbrir.FileName
            End If
        End Sub

        ''' <summary>
        ''' Grava o registro do documento e depois o arquivo (imagem) e a miniatura pelo recordset, como as telas de
        ''' laudo gravam; o arquivo é lido antes, para que uma falha de leitura não deixe registro sem imagem.
        ''' </summary>
        Private Sub btAnexar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnexar.Click
            ' A blank or whitespace-only path stops here, before anything is read or written.
            If Trim(txtArquivo.Text) = "" Then
                MsgBox("Selecione o arquivo a anexar!", vbExclamation, classPrincipal.strTituloMensagem)
                Exit Sub
            End If

            Try
                Dim streamArquivo As New ADODB.Stream
                streamArquivo.Type = ADODB.StreamTypeEnum.adTypeBinary
                streamArquivo.Open()
                ' The whole file is loaded into bytes before the INSERT, so a missing or
                ' unreadable file raises here with no row created.
                streamArquivo.LoadFromFile(Trim(txtArquivo.Text))
                Dim dados As Byte() = streamArquivo.Read()

                ' The row is inserted without the binary columns. NOW() stamps it with the
                ' database server's clock, along with the logged user's id and name.
                classMySQL.ExecutarComParametros("INSERT INTO " & Tabela() & " (`id_sistema`, `nome_sistema`, `nome_tabela`, `id_registro`, `tipo_documento`, " & _
                    "`id_usuario`, `nome_usuario`, `data_hora_usuario`) VALUES (?, ?, ?, ?, ?, ?, ?, NOW())", _
                    pIdSistema, pNomeSistema, pNomeTabela, pIdRegistro, pTipoDocumento, classPrincipal.usuario.id, classPrincipal.usuario.nome)
                Dim idDocumento As Long = classPrincipal.GetLastInsertID(Tabela())

                Dim rst As ADODB.Recordset = classMySQL.ExecutarComParametros("SELECT `id`, `imagem`, `miniatura` FROM " & Tabela() & " WHERE `id` = ?", idDocumento)
                ' `imagem` holds the raw file bytes unchanged. `miniatura` gets PNG bytes, or
                ' DBNull from GerarMiniatura.
                rst.Fields("imagem").Value = dados
                rst.Fields("miniatura").Value = GerarMiniatura(dados)
                rst.Update()
                rst.Close()

                txtArquivo.Text = ""
            Catch ex As Exception
                MsgBox("Erro ao anexar o documento: " & ex.Message, vbExclamation, classPrincipal.strTituloMensagem)
            End Try
            ' This runs whether or not the attach succeeded, so the list shows whatever actually
            ' reached the table.
            CarregarDocumentos()
        End Sub

        ''' <summary>Miniatura (PNG) de uma imagem; DBNull quando o arquivo não é imagem (um PDF, por exemplo).</summary>
        Private Shared Function GerarMiniatura(ByVal dados As Byte()) As Object
            Try
                Using entrada As New MemoryStream(dados), imagem As Image = Image.FromStream(entrada)
                    ' The scale factor is capped at 1, so small images are never enlarged. A
                    ' 1200x800 image gives 120/1200 = 0.1 and a 120x80 thumbnail, while a 60x40
                    ' image stays 60x40.
                    Dim escala As Double = Math.Min(1.0, TamanhoMiniatura / Math.Max(imagem.Width, imagem.Height))
                    ' Each side is at least 1 pixel. A 2000x5 strip scales by 0.06 to 120 x 0.3,
                    ' which would otherwise round to 0.
                    Using miniatura As New Bitmap(imagem, Math.Max(1, CInt(imagem.Width * escala)), Math.Max(1, CInt(imagem.Height * escala))), saida As New MemoryStream
                        miniatura.Save(saida, Imaging.ImageFormat.Png)
                        Return saida.ToArray()
                    End Using
                End Using
            Catch ex As Exception
                ' Any failure, not only a non-image file, yields DBNull, so a thumbnail problem
                ' never blocks the attach.
                Return DBNull.Value
            End Try
        End Function

        ''' <summary>
        ''' Grava o documento num arquivo temporário e o abre com o programa padrão do sistema. A tabela não guarda o
        ''' nome do arquivo: a extensão vem do conteúdo (PDF ou o formato da imagem).
        ''' </summary>
        Private Sub btAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAbrir.Click
            If lvDocumentos.SelectedItems.Count = 0 Then
                MsgBox("Selecione o documento!", vbExclamation, classPrincipal.strTituloMensagem)
                Exit Sub
            End If

            Try
                ' The id comes from the first column of the selected item, whose text
                ' CarregarDocumentos sets from `id`.
                Dim idDocumento As Long = CLng(lvDocumentos.SelectedItems(0).Text)
                Dim rst As ADODB.Recordset = classMySQL.ExecutarComParametros("SELECT `imagem` FROM " & Tabela() & " WHERE `id` = ?", idDocumento)
                ' A row deleted since the list was loaded (EOF), or one stored without bytes, gets
                ' this message instead of an empty file.
                If rst.EOF OrElse IsDBNull(rst.Fields("imagem").Value) Then
                    MsgBox("O documento não tem arquivo gravado!", vbExclamation, classPrincipal.strTituloMensagem)
                    Exit Sub
                End If
                Dim dados As Byte() = rst.Fields("imagem").Value
                rst.Close()

                ' The file is named after the id: id 57 holding a PDF becomes documento_57.pdf in
                ' the user's temp folder. Opening it again overwrites the same file.
                Dim arquivoTemp As String = Path.Combine(Path.GetTempPath(), "documento_" & idDocumento & Extensao(dados))
                File.WriteAllBytes(arquivoTemp, dados)
                ' Starting a file path opens it with the program the system associates with its
                ' extension. With an empty extension there may be no such program.
                Process.Start(arquivoTemp)
            Catch ex As Exception
                MsgBox("Não foi possível abrir o documento: " & ex.Message, vbExclamation, classPrincipal.strTituloMensagem)
            End Try
        End Sub

        Private Shared Function Extensao(ByVal dados As Byte()) As String
            ' A file starting with the ASCII signature %PDF is a PDF. Data shorter than 4 bytes
            ' skips this test.
            If dados.Length >= 4 AndAlso System.Text.Encoding.ASCII.GetString(dados, 0, 4) = "%PDF" Then Return ".pdf"
            Try
                Using entrada As New MemoryStream(dados), imagem As Image = Image.FromStream(entrada)
                    ' For images, the decoder whose FormatID matches the loaded format supplies
                    ' its extension list. For example, "*.JPG;*.JPEG;*.JPE;*.JFIF" becomes ".jpg".
                    For Each codec As Imaging.ImageCodecInfo In Imaging.ImageCodecInfo.GetImageDecoders()
                        If codec.FormatID = imagem.RawFormat.Guid Then
                            Return LCase(Split(codec.FilenameExtension, ";")(0).Replace("*", ""))
                        End If
                    Next
                End Using
            Catch ex As Exception
            End Try
            ' Data that is neither a PDF nor a loadable image gets no extension, so the temp file
            ' is named just documento_<id>.
            Return ""
        End Function

        Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
            If lvDocumentos.SelectedItems.Count = 0 Then
                MsgBox("Selecione o documento!", vbExclamation, classPrincipal.strTituloMensagem)
                Exit Sub
            End If

            ' Deletion happens only after the user answers Yes. The list is then reloaded whether
            ' the delete failed or not.
            If MsgBox("Deseja excluir o documento selecionado?", vbQuestion + vbYesNo, "Exclusão") = vbYes Then
                Try
                    classMySQL.ExecutarComParametros("DELETE FROM " & Tabela() & " WHERE `id` = ?", CLng(lvDocumentos.SelectedItems(0).Text))
                Catch ex As Exception
                    MsgBox("Erro ao excluir o documento: " & ex.Message, vbExclamation, classPrincipal.strTituloMensagem)
                End Try
                CarregarDocumentos()
            End If
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

    End Class

End Namespace
