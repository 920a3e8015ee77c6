Imports System.IO
Imports Modulos

''' <summary>
''' Apoio.UI.frmArquivamentoEletronico, aberta como frmAtendimentoNovaLigacao a abre (Show com os cinco argumentos),
''' sobre um banco de arquivamento próprio dos testes (a tabela documento de db/schema.sql).
''' </summary>
<Collection("MelreLia")>
Public Class ArquivamentoTestes
    Implements IDisposable

    ''' <summary>
    ''' Schema name of this test's own archiving database, taken from the fixture. Every SQL
    ''' statement here interpolates it into the table name.
    ''' </summary>
    Private ReadOnly banco As String
    ''' <summary>
    ''' The process id in the name keeps test processes running side by side from writing the same
    ''' temp file. Dispose deletes it.
    ''' </summary>
    Private ReadOnly arquivo As String = Path.Combine(Path.GetTempPath(), "arquivamento_t" & Process.GetCurrentProcess().Id & ".png")
    ''' <summary>
    ''' Exact PNG bytes written to the temp file. The first test requires the stored image to equal
    ''' them byte for byte.
    ''' </summary>
    Private ReadOnly dados As Byte()

    ''' <summary>
    ''' Runs before each test and sets the shared classPrincipal globals. The first test expects 7,
    ''' 42 and this user name back in the id_sistema, id_usuario and nome_usuario columns of the
    ''' inserted row.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        banco = amb.Integracao("arquivamento")
        classPrincipal.intIdSistema = 7
        classPrincipal.usuario.id = 42
        classPrincipal.usuario.nome = "ATENDENTE DOS TESTES"
        ' A 300x200 source. The stored thumbnail is expected at 120x80, which keeps the same 3:2
        ' ratio (300/200 = 120/80 = 1.5).
        Using bmp As New Drawing.Bitmap(300, 200), ms As New MemoryStream()
            bmp.SetPixel(10, 10, Drawing.Color.Red)
            bmp.Save(ms, Drawing.Imaging.ImageFormat.Png)
            dados = ms.ToArray()
        End Using
        ' Written only after dados is filled, so the file on disk and the expected bytes are
        ' identical.
        File.WriteAllBytes(arquivo, dados)
    End Sub

    ''' <summary>
    ''' Removes the temp image after each test. File.Delete does not throw when the file is already
    ''' gone.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(arquivo)
    End Sub

    ''' <summary>
    ''' Opens the form for table "consumidor" and the given record id, shown with a fresh owner
    ''' form. The form lists only documents whose table and record match these arguments.
    ''' </summary>
    Private Shared Function NovaJanela(idConsumidor As Integer) As Form
        Dim frm As New Apoio.UI.frmArquivamentoEletronico(classPrincipal.intIdSistema, "MelreLia", "consumidor", idConsumidor, "Documento")
        frm.Show(New Form)
        Return frm
    End Function

    Private Shared Function Lista(frm As Form) As ListView
        Return Tela.Campo(frm, "lvDocumentos")
    End Function

    ''' <summary>
    ''' Turns the text of SQL HEX() back into bytes, two characters per byte. For example "0A1F"
    ''' gives {10, 31}. A trailing odd character is dropped by the integer division.
    ''' </summary>
    Private Shared Function Bytes(hexa As String) As Byte()
        Return Enumerable.Range(0, hexa.Length \ 2).Select(Function(i) Convert.ToByte(hexa.Substring(i * 2, 2), 16)).ToArray()
    End Function

    ''' <summary>
    ''' A "reclamante" row with the same record id checks that listing and deleting are scoped by
    ''' table as well as id. After the delete, GROUP_CONCAT must return only "reclamante".
    ''' </summary>
    <Fact>
    Public Sub DocumentoAnexadoEListadoVoltaIgualEExcluiSeConfirmado()
        ' Um documento do mesmo id, mas de reclamante, não é do consumidor.
        Ambiente.Sql("INSERT INTO `" & banco & "`.`documento` (`id_sistema`, `nome_sistema`, `nome_tabela`, `id_registro`, `tipo_documento`) " &
                     "VALUES (7, 'MelreLia', 'reclamante', 15, 'Documento')")
        Dim confirmacoes As New List(Of String)
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = NovaJanela(15)
                          ' An empty list here shows the seeded reclamante row is filtered out.
                          Assert.Equal(0, Lista(frm).Items.Count)
                          Tela.Campo(frm, "txtArquivo").Text = arquivo
                          Tela.Campo(frm, "btAnexar").PerformClick()
                          Assert.Equal(1, Lista(frm).Items.Count)
                          ' Selecting the item is what loads picMiniatura.
                          Lista(frm).Items(0).Selected = True
                          Assert.NotNull(DirectCast(Tela.Campo(frm, "picMiniatura"), PictureBox).Image)

                          ' The row is found by the id shown in the first column. Sql returns
                          ' tab-separated columns, and the eighth column is a boolean expression
                          ' that yields "1" when the timestamp was set.
                          Dim linha = Ambiente.Sql("SELECT `id_sistema`, `nome_sistema`, `nome_tabela`, `id_registro`, `tipo_documento`, `id_usuario`, " &
                                                   "`nome_usuario`, `data_hora_usuario` IS NOT NULL, HEX(`imagem`), HEX(`miniatura`) FROM `" & banco &
                                                   "`.`documento` WHERE `id` = " & Lista(frm).Items(0).Text).Split(ControlChars.Tab)
                          Assert.Equal({"7", "MelreLia", "consumidor", "15", "Documento", "42", "ATENDENTE DOS TESTES", "1"}, linha.Take(8))
                          Assert.Equal(dados, Bytes(linha(8)))
                          Using miniatura = Drawing.Image.FromStream(New MemoryStream(Bytes(linha(9))))
                              Assert.Equal(New Drawing.Size(120, 80), miniatura.Size)
                          End Using

                          ' Collects the confirmation prompt into confirmacoes. The list empties
                          ' right after, so the answer lets the delete go through.
                          Tela.ResponderSim(confirmacoes)
                          Tela.Campo(frm, "btExcluir").PerformClick()
                          Assert.Equal(0, Lista(frm).Items.Count)
                      End Sub)
        ' The successful path must raise no message box.
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"Deseja excluir o documento selecionado?"}, confirmacoes)
        Assert.Equal("reclamante", Ambiente.Sql("SELECT GROUP_CONCAT(`nome_tabela`) FROM `" & banco & "`.`documento`"))
    End Sub

    ''' <summary>
    ''' Three failing actions, each expected to produce exactly one message, in this order, with no
    ''' row written.
    ''' </summary>
    <Fact>
    Public Sub SemArquivoOuArquivoInexistenteOuSemEscolhaAvisaENaoGrava()
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = NovaJanela(16)
                          ' txtArquivo is still empty here.
                          Tela.Campo(frm, "btAnexar").PerformClick()
                          ' A path that does not exist makes the attach fail with the "Erro ao
                          ' anexar" prefix.
                          Tela.Campo(frm, "txtArquivo").Text = arquivo & ".nao_existe"
                          Tela.Campo(frm, "btAnexar").PerformClick()
                          ' Nothing is selected in the list, so the delete asks for a selection.
                          Tela.Campo(frm, "btExcluir").PerformClick()
                          Assert.Equal(0, Lista(frm).Items.Count)
                      End Sub)
        Assert.Equal(3, tela.Mensagens.Count)
        Assert.Equal("Selecione o arquivo a anexar!", tela.Mensagens(0))
        Assert.StartsWith("Erro ao anexar o documento: ", tela.Mensagens(1))
        Assert.Equal("Selecione o documento!", tela.Mensagens(2))
        ' A count of zero shows that neither failed attach inserted a row.
        Assert.Equal("0", Ambiente.Sql("SELECT COUNT(*) FROM `" & banco & "`.`documento`"))
    End Sub

End Class
