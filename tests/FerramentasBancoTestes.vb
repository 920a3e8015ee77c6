Imports System.IO
Imports Modulos

''' <summary>
''' Ferramentas > Banco de Dados: o backup (frmMySqlBackUp, pelo mysqldump) e a restauração (frmMySqlRestore, pelo
''' cliente mysql), e o backup dos bancos da empresa (frmBackup), sobre bancos próprios dos testes, com o servidor e o
''' usuário que o login leu.
''' </summary>
<Collection("MelreLia")>
Public Class FerramentasBancoTestes
    Implements IDisposable

    ''' <summary>
    ''' Shared test environment passed in by the collection; the second test reads the company
    ''' schema and company name from it.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' The process id in the names keeps concurrent test runs on the same server from touching each
    ''' other's databases and folders.
    ''' </summary>
    Private ReadOnly origem As String = "backup_t" & Process.GetCurrentProcess().Id
    Private ReadOnly destino As String = "restauracao_t" & Process.GetCurrentProcess().Id
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "backup_t" & Process.GetCurrentProcess().Id)
    ''' <summary>
    ''' Reads every column of every row, with the blob as hex text and the stored function applied,
    ''' so a restore must bring back both the data and the function. Ordering by id makes two result
    ''' sets comparable as a whole.
    ''' </summary>
    Private Const Linhas As String = "SELECT `id`, `nome`, `valor`, `data`, HEX(`foto`), `dobro`(`id`) FROM `cliente` ORDER BY `id`"

    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' Both databases are recreated empty, so leftovers from an earlier run with the same
        ' process id cannot affect the results.
        Ambiente.Sql("DROP DATABASE IF EXISTS `" & origem & "`; CREATE DATABASE `" & origem & "`;" &
                     "DROP DATABASE IF EXISTS `" & destino & "`; CREATE DATABASE `" & destino & "`")
        ' The rows cover accented text, an escaped quote, NULLs, a negative decimal, a leap-day
        ' and a zero datetime, and a binary and an empty blob. All of this is created only in the
        ' source database.
        Ambiente.Sql("CREATE TABLE `cliente` (`id` INT PRIMARY KEY, `nome` VARCHAR(60), `valor` DECIMAL(10,2), `data` DATETIME NULL, `foto` BLOB NULL);" &
                     "INSERT INTO `cliente` VALUES (1, 'JOSÉ DA CONCEIÇÃO', 10.5, '2024-02-29 13:45:00', X'00FF0D0A27'), " &
                     "(2, 'O''BRIEN', NULL, NULL, NULL), (3, 'ÚLTIMO', -1, '0000-00-00 00:00:00', '');" &
                     "CREATE FUNCTION `dobro`(x INT) RETURNS INT DETERMINISTIC RETURN x * 2", origem)
        ' The folder must start empty because the tests count its files and call Single on them.
        If Directory.Exists(pasta) Then Directory.Delete(pasta, True)
        Directory.CreateDirectory(pasta)
        ' Como o login as lê do registro.
        classPrincipal.mySqlHostName = Ambiente.Host
        classPrincipal.mySqlPort = Ambiente.Porta
        classPrincipal.mySqlUserName = Ambiente.Usuario
        classPrincipal.mySqlPassWord = Ambiente.Senha
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DROP DATABASE IF EXISTS `" & origem & "`; DROP DATABASE IF EXISTS `" & destino & "`")
        ' Deleted recursively because the tests leave dump files in it.
        Directory.Delete(pasta, True)
    End Sub

    <Fact>
    Public Sub BackupRestauradoNumBancoVazioTrazAsMesmasLinhas()
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim bk As New frmMySqlBackUp
                          bk.Show()
                          ' The source database was created in the constructor, so it is expected
                          ' to be in the list. If it were missing, IndexOf would return -1 and
                          ' SetItemChecked would throw.
                          Dim bancos As CheckedListBox = Tela.Campo(bk, "clbBancos")
                          bancos.SetItemChecked(bancos.Items.IndexOf(origem), True)
                          Tela.Campo(bk, "txtCaminhoBackup").Text = pasta
                          Tela.Clicar(bk, "btBackUp")
                          bk.Close()

                          Dim rest As New frmMySqlRestore
                          rest.Show()
                          ' Single also proves that the backup wrote exactly one file.
                          Tela.Campo(rest, "txtArquivoBackup").Text = Directory.GetFiles(pasta).Single()
                          CType(Tela.Campo(rest, "cmbBanco"), ComboBox).SelectedItem = destino
                          Tela.Clicar(rest, "btRestaurar")
                      End Sub)
        Assert.Equal({"Backup concluído com sucesso!", "Backup restaurado com sucesso!"}, tela.Mensagens)
        ' The file name is the database name, then eight digits, an underscore, six digits and
        ' ".sql".
        Assert.Matches("^" & origem & "_\d{8}_\d{6}\.sql$", Path.GetFileName(Directory.GetFiles(pasta).Single()))
        Dim esperado = Ambiente.Sql(Linhas, origem)
        ' Checks that the query really returned the data, so the equality below is not between two
        ' empty results.
        Assert.Contains("JOSÉ DA CONCEIÇÃO", esperado)
        Assert.Equal(esperado, Ambiente.Sql(Linhas, destino))
    End Sub

    <Fact>
    Public Sub BackupDaEmpresaGravaOsTresBancosELembraAPasta()
        ' These two names are overwritten below and put back in the Finally block, so later tests
        ' in the collection see the original values.
        Dim antes = {classPrincipal.strBD_ArquivamentoEletronico, classPrincipal.strBD_Medicao}
        classPrincipal.strBD_ArquivamentoEletronico = origem
        ' The company schema is dumped under the "fatd_" prefix, and that dump is expected to
        ' contain the `empresa` table.
        classPrincipal.mySqlDataBase = amb.Esquema
        classPrincipal.strBD_Medicao = destino
        classPrincipal.strNomeEmpresa = amb.Empresa
        classPrincipal.strNomeSistema = "CallCenter.NET"
        Dim lembrada As String = ""
        Dim tela As New Tela
        Try
            tela.Executar(Sub()
                              Dim frm As New frmBackup
                              frm.Show(New Form)
                              Tela.Campo(frm, "txtCaminhoBackup").Text = pasta
                              Tela.Clicar(frm, "btBackUp")
                              frm.Close()
                              ' A fresh form opened after the first one closed must show the
                              ' folder used before, which shows that frmBackup keeps the last
                              ' path.
                              Dim outro As New frmBackup
                              outro.Show(New Form)
                              lembrada = Tela.Campo(outro, "txtCaminhoBackup").Text
                          End Sub)
        Finally
            classPrincipal.strBD_ArquivamentoEletronico = antes(0)
            classPrincipal.strBD_Medicao = antes(1)
        End Try
        Assert.Equal({"Backup concluído com sucesso!"}, tela.Mensagens)
        Assert.Equal(pasta, lembrada)
        Dim arquivos = Directory.GetFiles(pasta).Select(Function(f) Path.GetFileName(f)).ToList()
        Assert.Equal(3, arquivos.Count)
        ' The three prefixes map to the electronic-archive database (here the test source), the
        ' company schema and the measurement database.
        Assert.Contains("CREATE TABLE `cliente`", File.ReadAllText(Path.Combine(pasta, arquivos.Single(Function(f) f.StartsWith("ae_" & amb.Empresa & "_")))))
        Assert.Contains("CREATE TABLE `empresa`", File.ReadAllText(Path.Combine(pasta, arquivos.Single(Function(f) f.StartsWith("fatd_" & amb.Empresa & "_")))))
        ' The measurement database is the empty destination, so only the presence of its dump is
        ' checked.
        Assert.Single(arquivos, Function(f) f.StartsWith("medicao_" & amb.Empresa & "_"))
    End Sub

    <Fact>
    Public Sub SemBancoOuSemCaminhoNadaSeFazEErroDoMysqlAparece()
        ' The destination has no such table, so the mysql client rejects this file.
        Dim invalido = Path.Combine(pasta, "invalido.sql")
        File.WriteAllText(invalido, "INSERT INTO `nenhuma_tabela` VALUES (1);")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim bk As New frmMySqlBackUp
                          bk.Show()
                          Tela.Campo(bk, "txtCaminhoBackup").Text = pasta
                          ' A path but no database is checked, which gives the first validation
                          ' message.
                          Tela.Clicar(bk, "btBackUp")
                          Dim bancos As CheckedListBox = Tela.Campo(bk, "clbBancos")
                          bancos.SetItemChecked(bancos.Items.IndexOf(origem), True)
                          ' A database is checked but the path is cleared, which gives the second
                          ' message.
                          Tela.Campo(bk, "txtCaminhoBackup").Text = ""
                          Tela.Clicar(bk, "btBackUp")

                          Dim rest As New frmMySqlRestore
                          rest.Show()
                          CType(Tela.Campo(rest, "cmbBanco"), ComboBox).SelectedItem = destino
                          ' A database is selected but there is no file, which gives the third
                          ' message.
                          Tela.Clicar(rest, "btRestaurar")
                          ' A file is set but the selection is cleared, which gives the fourth
                          ' message.
                          CType(Tela.Campo(rest, "cmbBanco"), ComboBox).SelectedIndex = -1
                          Tela.Campo(rest, "txtArquivoBackup").Text = invalido
                          Tela.Clicar(rest, "btRestaurar")

                          ' Um arquivo que o mysql recusa: o erro dele, não o sucesso.
                          CType(Tela.Campo(rest, "cmbBanco"), ComboBox).SelectedItem = destino
                          Tela.Clicar(rest, "btRestaurar")
                      End Sub)
        ' There are five messages in click order: four validations and then the mysql error.
        Assert.Equal(5, tela.Mensagens.Count)
        Assert.Equal({"Por favor, selecione os bancos de dados do backup!", "Por favor, selecione o local do backup!",
                      "Por favor, selecione o arquivo do backup!", "Por favor, selecione o banco de dados!"}, tela.Mensagens.Take(4))
        Assert.StartsWith("Erro ao restaurar o backup no banco " & destino, tela.Mensagens(4))
        Assert.Contains("nenhuma_tabela", tela.Mensagens(4))
        ' Only the invalid file remains, which shows that neither rejected backup wrote a dump.
        Assert.Equal({invalido}, Directory.GetFiles(pasta))
    End Sub

End Class
