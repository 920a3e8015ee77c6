' Turns the month chosen in dtpMesAno into complaint statistics. Service orders become per-order
' rows in anexoi_os, which are then grouped into anexoi_total, and customer-service manifestations
' become two rows in anexoi_manifestacoes_total. Processing runs z_Processa (which ends in
' z_Totaliza), then z_Processa_Manifestacoes, then z_Carrega; the grid, the Crystal report, the
' GemBox CSV exports and the XML file only read these tables. Writing the XML sets xml_gerado = 1
' on the month's anexoi_os rows, and from then on the month is only reloaded, never reprocessed.
' The form's fields hold the grid's DataSet and the workbook, folder and file name shared by the
' multi-month CSV methods.
Option Explicit On

Imports Apoio.UI.frmAguarde
Imports System.IO
Imports System.Text
Imports GemBox.Spreadsheet
Imports CrystalDecisions.CrystalReports.Engine
Imports Apoio.UI.frmRelatorio
Imports Modulos
''' <summary>
''' Most statements are built by string concatenation with strBD_MelreLia as the schema prefix. The
''' month key written by processing is Format(dtpMesAno.Value, "yyyyMM") read as a number, so March
''' 2024 is stored as ano_mes 202403.
''' </summary>
Public Class frmRelatorioAnexo1Reclamacao
    ''' <summary>
    ''' Workbook used by the multi-month CSV. CriaCabecalhoCsvIASC replaces it with a fresh
    ''' ExcelFile and writes the header, and IASCResumidoToolStripMenuItem_Click fills and saves it.
    ''' z_Gera_Csv declares its own local of the same name, which hides this field inside that
    ''' method.
    ''' </summary>
    Private exc_arq As New GemBox.Spreadsheet.ExcelFile                 '// Objeto ExcelFile
    ''' <summary>
    ''' Set only when the folder dialog in CriaCabecalhoCsvIASC returns OK. It is joined with
    ''' pNomeArquivo and a backslash when the IASC CSV is saved.
    ''' </summary>
    Private pCaminhoCsv As String = ""                                  '// Pega o caminho do diretório de exportação para arquivos .CSV
    ''' <summary>
    ''' Chosen by CriaCabecalhoCsvIASC before the dialog opens; the name depends on chk_IASC and
    ''' chk_Ouvidoria.
    ''' </summary>
    Private pNomeArquivo As String = ""                                 '// Monta o nome do arquivo para o CSV de IASC
    Private quantidadeUc As Long = 0

    ''' <summary>
    ''' dtbTabela is the single DataTable reused on every load: z_PreparaDataGridView detaches it
    ''' from dtsDados, re-adds it and rebuilds its columns. dtwRegistros is the scratch row that
    ''' z_Carrega fills field by field before adding it.
    ''' </summary>
    Private dtbTabela As DataTable = New DataTable()
    Private dtwRegistros As DataRow
    Private dtsDados As DataSet = New DataSet()

    Private Sub frmRelatorioReclamacao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default month is the first day of the current month as returned by
        ' classPrincipal.GetDataHoraMySQL rather than the local clock; a value of 2024-03-17 gives
        ' 2024-03-01. The icon is copied only when the form was shown with an owner.
        Dim dteAgora As DateTime = classPrincipal.GetDataHoraMySQL
        dtpMesAno.Value = DateSerial(dteAgora.Year, dteAgora.Month, 1)
        If (Me.Owner IsNot Nothing) Then Me.Icon = Me.Owner.Icon
    End Sub

    Private Sub frmRelatorioReclamacao_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+P and Escape call PerformClick on the print and close buttons, so the shortcuts
        ' raise the same Click handlers as the toolbar. SuppressKeyPress stops the keystroke from
        ' also reaching the focused control.
        If (e.Control) Then
            Select Case e.KeyCode
                Case Keys.P
                    e.SuppressKeyPress = True
                    tsbImprimir.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    tsbFechar.PerformClick()
            End Select
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles tsbFechar.Click
        Me.Close()
    End Sub

    Private Sub tsbProcessar_Click(sender As Object, e As EventArgs) Handles tsbProcessar.Click
        '// Verifica se o arquivo já está gerado... se estiver, só carrega os dados
        If (Not VerificaRegistroTabela("`id`", strBD_MelreLia & ".`anexoi_os`", "`xml_gerado` = 1 AND `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM"))) Then
            ' The wait form is shown modeless, owned by this form, for the duration of the run.
            ' Each of the three methods wraps its work in Try...Catch and shows its own message,
            ' so the Close and Dispose below are reached after an error inside them too.
            Dim frmAguarde As New Apoio.UI.frmAguarde
            frmAguarde.Show(Me)
            z_Processa()
            z_Processa_Manifestacoes()
            z_Carrega()
            frmAguarde.Close()
            frmAguarde.Dispose()
        Else
            MessageBox.Show("A referência " & Format(dtpMesAno.Value, "MM/yyyy") & " já foi gerado o XML, não será mais possível processar!" & vbNewLine & "Irei carregar os dados para você.", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)
            z_Carrega()
        End If
    End Sub

    ''' <summary>
    ''' Only reloads the stored totals of the month without touching the source tables, so it also
    ''' works for months already marked as generated.
    ''' </summary>
    Private Sub tsbPesquisar_Click(sender As Object, e As EventArgs) Handles tsbPesquisar.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)
        z_Carrega()
        frmAguarde.Close()
        frmAguarde.Dispose()
    End Sub

    Private Sub tsbExportarCsv_Click(sender As Object, e As EventArgs) Handles tsbExportarCsv.Click
        z_Gera_Csv()
    End Sub

    Private Sub tsbExportarXml_Click(sender As Object, e As EventArgs) Handles tsbExportarXml.Click
        ' The confirmation appears only while the selected month in anexoi_os has no row with
        ' xml_gerado = 1. After that the XML is generated without asking.
        Dim bIntConfirma As Integer = IIf(VerificaRegistroTabela("xml_gerado", strBD_MelreLia & ".`anexoi_os`", "`xml_gerado`= 1 AND `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM")), 1, 0)
        If (bIntConfirma = 0) Then
            ' Button2 is the default, so pressing Enter answers No; only an explicit Yes generates
            ' the file and marks the month.
            Select Case MessageBox.Show("Você está preste a gerar o arquivo XML." & vbNewLine & vbNewLine & _
                                        "Uma vez feito isso, não será mais possível processar." & vbNewLine & vbNewLine & _
                                        "Será permitido apenas pesquisar para consulta." & vbNewLine & vbNewLine & _
                                        "Deseja realmente gerar o arquivo agora?", strTituloMensagem, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                Case Windows.Forms.DialogResult.Yes
                    z_Gera_Xml()
            End Select
        Else
            z_Gera_Xml()
        End If
    End Sub

    Private Sub tsbImprimir_Click(sender As Object, e As EventArgs) Handles tsbImprimir.Click
        z_Imprimir()
    End Sub

    Private Sub dwgResultado_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dwgResultado.CellDoubleClick
        Dim frmDetalhes As frmRelatorioAnexo1OS
        Dim plngAno_mes As Long
        Dim pstrId_Class_Reclamante As String
        ' The details form opens only when exactly one row is selected. The code is read from the
        ' current row's id_classificacao_comercial cell, which in anexoi_total holds the grouped
        ' code that z_Totaliza copied from id_classificacao_aneel.
        If (dwgResultado.SelectedRows.Count = 1) Then
            ' Format returns text such as "202403" for March 2024, and the implicit conversion
            ' turns it into the Long 202403 that the details form receives.
            plngAno_mes = Format(dtpMesAno.Value, "yyyyMM")
            pstrId_Class_Reclamante = dwgResultado("id_classificacao_comercial", dwgResultado.CurrentRow.Index).Value
            frmDetalhes = New frmRelatorioAnexo1OS(plngAno_mes, pstrId_Class_Reclamante)
            frmDetalhes.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Creates the five tables this form works with plus three BEFORE INSERT triggers, then seeds
    ''' anexoi_xml with 18 rows pairing an XML tag name with a classification code. Each statement
    ''' is sent separately through classMySQL.Executar with the same two True flags used everywhere
    ''' else in the form.
    ''' </summary>
    Private Sub z_Cria_Tabela_Anexo1_os()
        '// Declara variaveis locais
        Dim strSQL As String = ""
        '// Cria a estrutura da tabela
        strSQL = "CREATE TABLE " & strBD_MelreLia & ".`anexoi_os` ( " & _
                 " `id` int(11) NOT NULL AUTO_INCREMENT," & _
                 " `ano_mes` int(11) NOT NULL DEFAULT '0'," & _
                 " `id_classificacao_comercial` varchar(10) NOT NULL DEFAULT ''," & _
                 " `ds_classificacao_comercial` varchar(255) NOT NULL DEFAULT ''," & _
                 " `id_classificacao_aneel` varchar(10) NOT NULL DEFAULT ''," & _
                 " `ds_classificacao_aneel` varchar(255) NOT NULL DEFAULT ''," & _
                 " `sequencia_os` bigint(1) NOT NULL DEFAULT '0'," & _
                 " `protocolo` bigint(1) NOT NULL DEFAULT '0'," & _
                 " `protocolo_sub` int(11) NOT NULL DEFAULT '0'," & _
                 " `data_inicial` datetime NOT NULL DEFAULT '1900-01-01 00:00:00'," & _
                 " `data_termino` datetime NOT NULL DEFAULT '1900-01-01 00:00:00'," & _
                 " `nome` varchar(255) NOT NULL DEFAULT ''," & _
                 " `ti` char(1) NOT NULL DEFAULT ''," & _
                 " `id_uc` int(11) NOT NULL DEFAULT '0'," & _
                 " `id_consumidor` int(11) NOT NULL DEFAULT '0'," & _
                 " `zona` char(3) NOT NULL DEFAULT ''," & _
                 " `livro` char(2) NOT NULL DEFAULT ''," & _
                 " `conta` char(6) NOT NULL DEFAULT ''," & _
                 " `grupo` char(1) NOT NULL DEFAULT ''," & _
                 " `recebida` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " `procedente` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " `improcedente` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " `prazo_procedente` double(14,2) NOT NULL DEFAULT '0.00'," & _
                 " `quantidade_uc` int(11) NOT NULL DEFAULT '1'," & _
                 " `calc_der_fer` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " `xml_gerado` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " PRIMARY KEY (`id`, `ano_mes`)," & _
                 " KEY `idx_id_classificacao_comercial` (`id_classificacao_comercial`)," & _
                 " KEY `idx_id_classificacao_aneel` (`id_classificacao_aneel`)," & _
                 " KEY `idx_sequencia_os` (`sequencia_os`)," & _
                 " KEY `idx_protocolo` (`protocolo`)," & _
                 " KEY `idx_protocolo_sub` (`protocolo_sub`)," & _
                 " KEY `idx_data_inicial` (`data_inicial`)," & _
                 " KEY `idx_data_termino` (`data_termino`)," & _
                 " KEY `idx_calc_der_fer` (`calc_der_fer`)," & _
                 " KEY `idx_xml_gerado` (`xml_gerado`)" & _
                 ") ENGINE=InnoDB DEFAULT CHARSET=latin1 ROW_FORMAT=COMPACT"
        ' anexoi_os holds one row per service order per month. Its primary key is the pair (id,
        ' ano_mes), which lets the trigger below restart id at 1 for each month while the
        ' AUTO_INCREMENT column still leads an index, as InnoDB requires.
        Call classMySQL.Executar(strSQL, True, True)
        '// Trigger para auto incremento por ano_mes
        strSQL = "CREATE DEFINER=`nss_user`@`%` TRIGGER " & strBD_MelreLia & ".`tbi_anexoi_os` BEFORE INSERT ON `anexoi_os`" & vbNewLine & _
                 "  FOR EACH ROW BEGIN   " & vbNewLine & _
                 "           DECLARE binId1 BIGINT;" & vbNewLine & _
                 "           DECLARE binId2 BIGINT;" & vbNewLine & _
                 "           SELECT AUTO_INCREMENT INTO binId1 FROM `information_schema`.`TABLES` WHERE `table_schema` = DATABASE() AND `table_name` = 'anexoi_os';" & vbNewLine & _
                 "           SELECT IFNULL(MAX(`id`),0) + 1 INTO binId2 FROM `anexoi_os` WHERE `ano_mes` = NEW.ano_mes;" & vbNewLine & _
                 "           IF (binId1 > binId2) THEN" & vbNewLine & _
                 "              SET NEW.id = binId2;" & vbNewLine & _
                 "           END IF;" & vbNewLine & _
                 "       END;"
        ' The trigger numbers rows per month. binId2 is one more than the highest id already
        ' stored for NEW.ano_mes, or 1 for a month with no rows, and it replaces the table-wide
        ' AUTO_INCREMENT value only when that counter is larger. Example: month 202403 holds ids 1
        ' to 5 and the counter stands at 40, so the next 202403 row gets id 6; a first row for
        ' 202404 gets id 1.
        Call classMySQL.Executar(strSQL, True, True)
        strSQL = "CREATE TABLE " & strBD_MelreLia & ".`anexoi_total` ( " & _
                 " `id` int(11) NOT NULL AUTO_INCREMENT," & _
                 " `ano_mes` int(11) NOT NULL DEFAULT '0'," & _
                 " `id_classificacao_comercial` varchar(10) NOT NULL DEFAULT ''," & _
                 " `ds_classificacao_comercial` varchar(255) NOT NULL DEFAULT ''," & _
                 " `recebida` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " `procedente` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " `improcedente` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " `prazo_medio` double(14,2) NOT NULL DEFAULT '0.00'," & _
                 " `valor_der` double(14,2) NOT NULL DEFAULT '0.00'," & _
                 " `valor_fer` double(14,2) NOT NULL DEFAULT '0.00'," & _
                 " `quantidade_uc` int(11) NOT NULL DEFAULT '1'," & _
                 " PRIMARY KEY (`id`, `ano_mes`)," & _
                 " KEY `idx_id_classificacao_comercial` (`id_classificacao_comercial`)" & _
                 ") ENGINE=InnoDB DEFAULT CHARSET=latin1 ROW_FORMAT=COMPACT"
        ' anexoi_total receives one row per grouped classification per month from z_Totaliza,
        ' including the DER and FER values and the consumer count; z_Carrega, z_Imprimir,
        ' z_Gera_Xml and the IASC export read it.
        Call classMySQL.Executar(strSQL, True, True)
        '// Trigger para auto incremento por ano_mes
        strSQL = "CREATE DEFINER=`nss_user`@`%` TRIGGER " & strBD_MelreLia & ".`tbi_anexoi_total` BEFORE INSERT ON `anexoi_total`" & vbNewLine & _
                 "  FOR EACH ROW BEGIN   " & vbNewLine & _
                 "           DECLARE binId1 BIGINT;" & vbNewLine & _
                 "           DECLARE binId2 BIGINT;" & vbNewLine & _
                 "           SELECT AUTO_INCREMENT INTO binId1 FROM `information_schema`.`TABLES` WHERE `table_schema` = DATABASE() AND `table_name` = 'anexoi_total';" & vbNewLine & _
                 "           SELECT IFNULL(MAX(`id`),0) + 1 INTO binId2 FROM `anexoi_total` WHERE `ano_mes` = NEW.ano_mes;" & vbNewLine & _
                 "           IF (binId1 > binId2) THEN" & vbNewLine & _
                 "              SET NEW.id = binId2;" & vbNewLine & _
                 "           END IF;" & vbNewLine & _
                 "       END;"
        ' Same per-month numbering as the anexoi_os trigger; only the table name inside the body
        ' differs.
        Call classMySQL.Executar(strSQL, True, True)
        '// Manifestações - consolidado
        strSQL = "CREATE TABLE " & strBD_MelreLia & ".`anexoi_manifestacoes_total` ( " & _
                 " `id` int(11) NOT NULL AUTO_INCREMENT," & _
                 " `ano_mes` int(11) NOT NULL DEFAULT '0'," & _
                 " `id_classificacao_comercial` varchar(10) NOT NULL DEFAULT ''," & _
                 " `ds_classificacao_comercial` varchar(255) NOT NULL DEFAULT ''," & _
                 " `recebida` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " `encerrada` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " `prazo_medio` double(14,2) NOT NULL DEFAULT '0.00'," & _
                 " PRIMARY KEY (`id`, `ano_mes`)," & _
                 " KEY `idx_id_classificacao_comercial` (`id_classificacao_comercial`)" & _
                 ") ENGINE=InnoDB DEFAULT CHARSET=latin1 ROW_FORMAT=COMPACT"
        ' z_Processa_Manifestacoes writes two rows per month into this table, one with code '10'
        ' and one with code '40'.
        Call classMySQL.Executar(strSQL, True, True)
        '// Trigger para auto incremento por ano_mes
        strSQL = "CREATE DEFINER=`nss_user`@`%` TRIGGER " & strBD_MelreLia & ".`tbi_anexoi_manifestacoes_total` BEFORE INSERT ON `anexoi_manifestacoes_total`" & vbNewLine & _
                 "  FOR EACH ROW BEGIN   " & vbNewLine & _
                 "           DECLARE binId1 BIGINT;" & vbNewLine & _
                 "           DECLARE binId2 BIGINT;" & vbNewLine & _
                 "           SELECT AUTO_INCREMENT INTO binId1 FROM `information_schema`.`TABLES` WHERE `table_schema` = DATABASE() AND `table_name` = 'anexoi_manifestacoes_total';" & vbNewLine & _
                 "           SELECT IFNULL(MAX(`id`),0) + 1 INTO binId2 FROM `anexoi_manifestacoes_total` WHERE `ano_mes` = NEW.ano_mes;" & vbNewLine & _
                 "           IF (binId1 > binId2) THEN" & vbNewLine & _
                 "              SET NEW.id = binId2;" & vbNewLine & _
                 "           END IF;" & vbNewLine & _
                 "       END;"
        ' Third copy of the per-month numbering trigger, bound to anexoi_manifestacoes_total.
        Call classMySQL.Executar(strSQL, True, True)
        strSQL = "CREATE TABLE " & strBD_MelreLia & ".`anexoi_manifestacoes` ( " & _
                 " `ano_mes` int(11) NOT NULL DEFAULT '0'," & _
                 " `id_classificacao_comercial` varchar(10) NOT NULL DEFAULT ''," & _
                 " `ds_classificacao_comercial`  varchar(255) NOT NULL DEFAULT ''," & _
                 " `registrada` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " `encerrada` tinyint(1) NOT NULL DEFAULT '0'," & _
                 " `prazo_medio` double(14,2) NOT NULL DEFAULT '0.00'," & _
                 " PRIMARY KEY (`ano_mes`)," & _
                 " KEY `idx_id_classificacao_comercial` (`id_classificacao_comercial`)" & _
                 ") ENGINE=InnoDB DEFAULT CHARSET=latin1 ROW_FORMAT=COMPACT"
        ' anexoi_manifestacoes is keyed by ano_mes alone, so it can hold at most one row per
        ' month.
        Call classMySQL.Executar(strSQL, True, True)
        strSQL = "CREATE TABLE " & strBD_MelreLia & ".`anexoi_xml` ( " & _
                 " `id` int(11) NOT NULL AUTO_INCREMENT," & _
                 " `id_sigla` varchar(50) NOT NULL DEFAULT ''," & _
                 " `id_classificacao_comercial` varchar(10) NOT NULL DEFAULT ''," & _
                 " PRIMARY KEY (`id`)," & _
                 " KEY `idx_id_sigla` (`id_sigla`)," & _
                 " KEY `idx_id_classificacao_comercial` (`id_classificacao_comercial`)" & _
                 ") ENGINE=InnoDB DEFAULT CHARSET=latin1 ROW_FORMAT=COMPACT"
        ' anexoi_xml has an ordinary AUTO_INCREMENT key and no trigger; the seed rows below give
        ' their ids explicitly.
        Call classMySQL.Executar(strSQL, True, True)
        strSQL = "INSERT INTO " & strBD_MelreLia & ".`anexoi_xml` (`id`, `id_sigla`, `id_classificacao_comercial`) VALUES " & _
                 " ( 1,'Tarifas'                    , '20.01'), ( 2,'Faturas'                    , '20.02'), ( 3,'Suspensao_indevida'         , '20.03'), ( 4,'Atendimento'                , '20.04'), ( 5,'Prazos'                     , '20.05'), ( 6,'Tensao_de_fornecimento'     , '20.06')," & _
                 " ( 7,'Problemas_instalacao'       , '20.07'), ( 8,'Danos_eletricos'            , '20.08'), ( 9,'Indisponibilidade_agencia'  , '20.09'), (10,'Alteracao_Cadastral'        , '20.10'), (11,'Variacao_de_consumo'        , '20.11'), (12,'Erro_de_leitura'            , '20.12')," & _
                 " (13,'Entrega_de_contas'          , '20.13'), (14,'Custo_de_disponibilidade'   , '20.14'), (15,'Cobranca_por_irregularidade', '20.15'), (16,'Cobranca_indevida'          , '20.16'), (17,'Outros'                     , '20.17'), (18,'Reclamacao_de_interrupcao'  ,'200.01')"
        ' z_Gera_Xml emits one element per row of this table, named after id_sigla, and looks up
        ' its value in anexoi_total by id_classificacao_comercial. Adding, removing or renaming a
        ' row here therefore changes the element list of every XML generated afterwards.
        Call classMySQL.Executar(strSQL, True, True)
    End Sub

    ''' <summary>
    ''' Rebuilds the month's anexoi_os rows from the service orders and then calls z_Totaliza to
    ''' regroup them into anexoi_total. Each order opened or concluded within the month becomes one
    ''' row. It is flagged recebida when opened in the month, and procedente or improcedente when
    ''' concluded in the month, with the hours to conclusion stored for procedente orders. An error
    ''' ends the run with a message box and leaves any rows already inserted.
    ''' </summary>
    Private Sub z_Processa()
        '// Declara variaveis locais
        Dim strSQL As String = ""
        Dim r As ADODB.Recordset = New ADODB.Recordset
        '// Declara variaveis de datas iniciais e finais
        Dim dteAnexoi_Ini As DateTime = New DateTime(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1, 0, 0, 0)
        ' Day 0 of the following month is the last day of the selected month: February 2024 gives
        ' DateSerial(2024, 3, 0) = 2024-02-29, and December 2023 gives DateSerial(2023, 13, 0) =
        ' 2023-12-31. The time 23:59:59 is appended before conversion.
        Dim dteAnexoi_Fim As DateTime = Convert.ToDateTime(Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month + 1, 0), "yyyy-MM-dd") & " 23:59:59")
        Dim dblId As Double = 0
        Dim dblSequenciaXml As Double = 0
        Dim lngSubProtocolo As Long = 0
        Dim strCodigoClassificacaoComercial As String = ""
        Dim strDescriçãoClassificacaoComercial As String = ""
        Dim strCodigoClassificacaoAneel As String = ""
        Dim strDescriçãoClassificacaoAneel As String = ""
        Dim strNome As String = ""
        Dim intProcedente As Integer = 0
        Dim dteSolicitacao As DateTime
        Dim dteConclusao As DateTime
        Dim dteReprovacao As DateTime
        Dim dteCancelamento As DateTime
        Dim dblIdUc As Double = 0
        Dim dblIdConsumidor As Double = 0
        Dim strZLC As String = ""
        Dim strGrupo As String = ""
        Dim strRegiao As String = ""
        Dim intRecebida As Integer = 0
        Dim intProcedenteReclamacao As Integer = 0
        Dim intImprocedente As Integer = 0
        Dim dblPrazo_Procedente As Double = 0
        ' Queried once per run, so every row written in this run carries the same consumer count.
        ' BuscaQtdeUc falls back to 1, which keeps the FER division in z_Totaliza away from zero.
        Dim lngQuantidadeUc As Long = BuscaQtdeUc()         '// Obtem a quantidade de consumidores/unidades consumidoras no mes
        Dim intCalcDerFer As Integer = 0
        Try
            ' Deleting the month first makes the run repeatable, because reprocessing replaces the
            ' month's rows in both tables instead of adding to them. Setting AUTO_INCREMENT to 1
            ' makes MySQL move the counter down to one past the highest id still stored, and the
            ' per-month triggers then compare against that value.
            Call classMySQL.Executar("DELETE FROM " & strBD_MelreLia & ".`anexoi_os` WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM"), True, True)
            Call classMySQL.Executar("ALTER TABLE " & strBD_MelreLia & ".`anexoi_os` AUTO_INCREMENT = 1", True, True)
            Call classMySQL.Executar("DELETE FROM " & strBD_MelreLia & ".`anexoi_total` WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM"), True, True)
            Call classMySQL.Executar("ALTER TABLE " & strBD_MelreLia & ".`anexoi_total` AUTO_INCREMENT = 1", True, True)

            ' Selects orders whose classification has anexoi = 1 and whose opening or conclusion
            ' date falls in the month, sorted by classification. The comma join with
            ' classificacao_comercial acts as an inner join through the WHERE clause. The LEFT
            ' JOINs keep orders without a conclusion row or consumer unit; their columns arrive as
            ' NULL and get defaults below. The region is os.ti when present, otherwise uc.regiao.
            strSQL = "SELECT " & _
                     "       `os`.`id`" & _
                     "     , `os`.`sequencia_os`" & _
                     "     , `os`.`id_sub`" & _
                     "     , `os`.`id_class_comercial`" & _
                     "     , `os`.`descr_class_comercial`" & _
                     "     , `os`.`nome`" & _
                     "     , `oc`.`procedente`" & _
                     "     , `os`.`data`" & _
                     "     , `os`.`data_conclusao`" & _
                     "     , `os`.`data_reprovacao`" & _
                     "     , `os`.`data_cancelamento`" & _
                     "     , `os`.`id_uc`" & _
                     "     , `uc`.`id_consumidor`" & _
                     "     , `uc`.`zlc`" & _
                     "     , `uc`.`grupo`" & _
                     "     , IFNULL(`os`.`ti`, `uc`.`regiao`) `regiao` " & _
                     "     , `cc`.`calc_der_fer` " & _
                     " FROM " & strBD_MelreLia & ".`classificacao_comercial` `cc`, " & _
                     strBD_MelreLia & ".`os`   LEFT JOIN " & strBD_MelreLia & ".`os_conclusao` `oc` ON (`os`.`id` = `oc`.`id` AND `os`.`id_sub` = `oc`.`id_sub`) " & _
                     "  LEFT JOIN " & strBD_MelreLia & ".`uc` ON (`os`.`id_uc` = `uc`.`id`) " & _
                     " WHERE `cc`.`id` = `os`.`id_class_comercial` AND `cc`.`anexoi` = 1 " & _
                     "  AND ( " & _
                     "       (`os`.`data` BETWEEN '" & Format(dteAnexoi_Ini, "yyyy-MM-dd 00:00:00") & "' AND '" & Format(dteAnexoi_Fim, "yyyy-MM-dd 23:59:59") & "') OR  " & _
                     "       (`os`.`data_conclusao` BETWEEN '" & Format(dteAnexoi_Ini, "yyyy-MM-dd 00:00:00") & "' AND '" & Format(dteAnexoi_Fim, "yyyy-MM-dd 23:59:59") & "') " & _
                     "      ) " & _
                     "ORDER BY `os`.`id_class_comercial` "
            ' The three nested checks skip the loop when Consultar returns False, when the
            ' recordset is not open or when it has no rows; each query in this form follows the
            ' same pattern.
            If (classMySQL.Consultar(strSQL, r, True, True)) Then
                If (r.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (r.RecordCount > 0) Then
                        '// Inicializa barra de progresso
                        modPrincipal.BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, r.RecordCount)
                        ' z_Totaliza runs after this loop only when the query returned rows. An
                        ' empty month keeps no anexoi_total rows after the delete above, so the
                        ' grid, report and XML totals for it come out empty or zero.
                        Do While (Not r.EOF)
                            ' The flags below only ever set these to 1 or a positive value.
                            ' Without the reset at each order, an order would inherit the previous
                            ' order's flags and prazo.
                            intRecebida = 0
                            intProcedenteReclamacao = 0
                            intImprocedente = 0
                            dblPrazo_Procedente = 0
                            ' IIf evaluates both branches, so every Value is read even for NULL
                            ' fields; the NULL test only chooses which result is kept.
                            dblId = IIf(IsDBNull(r.Fields("id").Value), 0, r.Fields("id").Value)
                            dblSequenciaXml = IIf(IsDBNull(r.Fields("sequencia_os").Value), 0, r.Fields("sequencia_os").Value)
                            lngSubProtocolo = IIf(IsDBNull(r.Fields("id_sub").Value), 0, r.Fields("id_sub").Value)
                            strCodigoClassificacaoComercial = IIf(IsDBNull(r.Fields("id_class_comercial").Value), "", r.Fields("id_class_comercial").Value)
                            strDescriçãoClassificacaoComercial = IIf(IsDBNull(r.Fields("descr_class_comercial").Value), "", r.Fields("descr_class_comercial").Value)
                            ' Mid is 1-based. A code like "20.08.01" has dots at positions 3 and 6
                            ' and is cut to its first five characters, "20.08". A code like
                            ' "200.01.03" has dots at 4 and 7 and is cut to "200.01". Any other
                            ' shape, including a code that already is "20.08", keeps its own code
                            ' and description. The shortened code's description is read from
                            ' classificacao_comercial.
                            If (Mid(strCodigoClassificacaoComercial, 3, 1) = "." And Mid(strCodigoClassificacaoComercial, 6, 1) = ".") Then
                                strCodigoClassificacaoAneel = Strings.Left(strCodigoClassificacaoComercial, 5)
                                strDescriçãoClassificacaoAneel = GetValorCampoTabela("`descricao`", strBD_MelreLia & ".`classificacao_comercial`", "`id` = '" & strCodigoClassificacaoAneel & "'", strDescriçãoClassificacaoComercial, True)
                            ElseIf (Mid(strCodigoClassificacaoComercial, 4, 1) = "." And Mid(strCodigoClassificacaoComercial, 7, 1) = ".") Then
                                strCodigoClassificacaoAneel = Strings.Left(strCodigoClassificacaoComercial, 6)
                                strDescriçãoClassificacaoAneel = GetValorCampoTabela("`descricao`", strBD_MelreLia & ".`classificacao_comercial`", "`id` = '" & strCodigoClassificacaoAneel & "'", strDescriçãoClassificacaoComercial, True)
                            Else
                                strCodigoClassificacaoAneel = strCodigoClassificacaoComercial
                                strDescriçãoClassificacaoAneel = strDescriçãoClassificacaoComercial
                            End If
                            strNome = IIf(IsDBNull(r.Fields("nome").Value), "", r.Fields("nome").Value)
                            intProcedente = IIf(IsDBNull(r.Fields("procedente").Value), 0, r.Fields("procedente").Value)
                            ' NULL dates become 1900-01-01, which lies outside any processed
                            ' month, so such an order is never counted as received or concluded by
                            ' the tests below.
                            dteSolicitacao = IIf(IsDBNull(r.Fields("data").Value), "1900-01-01", r.Fields("data").Value)
                            ' dteConclusao (os.data_conclusao) is the end date used for procedente,
                            ' the prazo and data_termino.
                            dteConclusao = IIf(IsDBNull(r.Fields("data_conclusao").Value), "1900-01-01", r.Fields("data_conclusao").Value)
                            dteReprovacao = IIf(IsDBNull(r.Fields("data_reprovacao").Value), "1900-01-01", r.Fields("data_reprovacao").Value)
                            dteCancelamento = IIf(IsDBNull(r.Fields("data_cancelamento").Value), "1900-01-01", r.Fields("data_cancelamento").Value)
                            dblIdUc = IIf(IsDBNull(r.Fields("id_uc").Value), 0, r.Fields("id_uc").Value)
                            dblIdConsumidor = IIf(IsDBNull(r.Fields("id_consumidor").Value), 0, r.Fields("id_consumidor").Value)
                            strZLC = IIf(IsDBNull(r.Fields("zlc").Value), "", r.Fields("zlc").Value)
                            ' A missing group defaults to "B" and a missing region to "U". Both
                            ' are written as they are into the one-character grupo and ti columns.
                            strGrupo = IIf(IsDBNull(r.Fields("grupo").Value), "B", r.Fields("grupo").Value)
                            strRegiao = IIf(IsDBNull(r.Fields("regiao").Value), "U", r.Fields("regiao").Value)
                            intCalcDerFer = IIf(IsDBNull(r.Fields("calc_der_fer").Value), 0, r.Fields("calc_der_fer").Value)
                            ' recebida and the conclusion flags are independent. An order opened
                            ' in February and concluded in March is procedente or improcedente in
                            ' March without being recebida there, while one opened and concluded
                            ' in March counts in both.
                            If (dteSolicitacao >= dteAnexoi_Ini And dteSolicitacao <= dteAnexoi_Fim) Then intRecebida = 1
                            If (dteConclusao >= dteAnexoi_Ini And dteConclusao <= dteAnexoi_Fim) Then
                                ' Only a conclusion with procedente exactly 1 counts as
                                ' procedente. Any other value, including 0 from a missing
                                ' os_conclusao row, makes the order improcedente once its
                                ' conclusion date falls in the month.
                                If (intProcedente = 1) Then
                                    '// Para o cod. 20.08 verifica se existe data de atendimento e calcula
                                    If (strCodigoClassificacaoComercial = "20.08") Then dteSolicitacao = z_Get_Data_Solicitacao_Dano_Eletrico_Registro_Equipamento(dblId, dteSolicitacao, dteConclusao, intProcedente)
                                    ' Hours with two decimals from the difference in seconds:
                                    ' opened 2024-03-01 08:00:00 and concluded 2024-03-02 10:30:00
                                    ' gives 95400 s / 3600 = 26.5.
                                    dblPrazo_Procedente = Math.Round(DateDiff(DateInterval.Second, dteSolicitacao, dteConclusao) / 3600, 2)
                                    intProcedenteReclamacao = 1
                                Else
                                    intImprocedente = 1
                                End If
                            End If
                            ' The name and the descriptions go through SetStringMySql, while
                            ' codes, region, group and the zlc pieces are concatenated directly.
                            ' zlc is split by position: "00101000123" gives zona "001", livro "01"
                            ' (characters 4 and 5) and conta "000123" (last six). xml_gerado
                            ' starts at 0 on every row, so the month stays processable until
                            ' z_Gera_Xml marks it.
                            strSQL = "INSERT INTO " & strBD_MelreLia & ".`anexoi_os` SET " & _
                                     "  `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                                     ", `id_classificacao_comercial` = '" & strCodigoClassificacaoComercial & "'" & _
                                     ", `ds_classificacao_comercial` = '" & SetStringMySql(strDescriçãoClassificacaoComercial, False) & "'" & _
                                     ", `id_classificacao_aneel` = '" & strCodigoClassificacaoAneel & "'" & _
                                     ", `ds_classificacao_aneel` = '" & SetStringMySql(strDescriçãoClassificacaoAneel, False) & "'" & _
                                     ", `sequencia_os` = " & dblSequenciaXml & _
                                     ", `protocolo` = " & dblId & _
                                     ", `protocolo_sub` = " & lngSubProtocolo & _
                                     ", `data_inicial` = '" & Format(dteSolicitacao, "yyyy/MM/dd HH:mm:ss") & "'" & _
                                     ", `data_termino` = '" & Format(dteConclusao, "yyyy/MM/dd HH:mm:ss") & "'" & _
                                     ", `nome` = '" & SetStringMySql(strNome, False) & "'" & _
                                     ", `ti` = '" & strRegiao & "'" & _
                                     ", `id_uc` = " & dblIdUc & _
                                     ", `id_consumidor` = " & dblIdConsumidor & _
                                     ", `zona` = '" & Strings.Left(strZLC, 3) & "'" & _
                                     ", `livro` = '" & Mid(strZLC, 4, 2) & "'" & _
                                     ", `conta` = '" & Strings.Right(strZLC, 6) & "'" & _
                                     ", `grupo` = '" & strGrupo & "'" & _
                                     ", `recebida` = " & intRecebida & _
                                     ", `procedente` = " & intProcedenteReclamacao & _
                                     ", `improcedente` = " & intImprocedente & _
                                     ", `prazo_procedente` = " & SetDoubleMySql(dblPrazo_Procedente) & _
                                     ", `quantidade_uc` = " & lngQuantidadeUc & _
                                     ", `calc_der_fer` = " & intCalcDerFer & _
                                     ", `xml_gerado` = 0"
                            Call classMySQL.Executar(strSQL, True, True)
                            r.MoveNext()
                            '// Processa a barra de progresso
                            modPrincipal.BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                        Loop
                        '// Totaliza
                        Call z_Totaliza()
                    End If
                    r.Close()
                End If
                r = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            r = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Finds a later start date for electrical-damage orders in their reclamacao_equipamento rows,
    ''' using only PROCEDENTE rows when pProcedente is 1. A forwarding date becomes the result when
    ''' it is after the request and not after the conclusion. A delivery date then replaces the
    ''' result when it is later still and inside the same window. Example: request 03-01 08:00,
    ''' forwarding 03-05 09:00, delivery 03-10 14:00, conclusion 03-12 gives 03-10 14:00. With no
    ''' matching row or on an error, pSolicitacao is returned.
    ''' </summary>
    Private Function z_Get_Data_Solicitacao_Dano_Eletrico_Registro_Equipamento(ByVal pProtocolo As Double, ByVal pSolicitacao As DateTime, ByVal pConclusao As DateTime, Optional ByVal pProcedente As Integer = 1) As DateTime
        '// Declara variaveis locais
        Dim strSQL As String = "SELECT `data_encaminhamento`, `data_entrega` " & _
                               "  FROM " & strBD_MelreLia & ".`reclamacao_equipamento` " & _
                               " WHERE `protocolo` = " & pProtocolo & _
                               IIf(pProcedente = 1, " AND `tipo_procedencia` = 'PROCEDENTE'", "")
        Dim r As ADODB.Recordset = New ADODB.Recordset
        Dim dteSaidaEncaminhamento As DateTime = Nothing
        Dim dteEntrega As DateTime = Nothing
        Dim dteRetorno As DateTime = pSolicitacao
        Try
            If (classMySQL.Consultar(strSQL, r, True, True)) Then
                If (r.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (r.RecordCount > 0) Then
                        Do While (Not r.EOF)
                            ' NULL dates are replaced by pSolicitacao, which fails the
                            ' strictly-after tests, so a missing date never moves the result.
                            dteSaidaEncaminhamento = IIf(IsDBNull(r.Fields("data_encaminhamento").Value), pSolicitacao, r.Fields("data_encaminhamento").Value)
                            dteEntrega = IIf(IsDBNull(r.Fields("data_entrega").Value), pSolicitacao, r.Fields("data_entrega").Value)
                            ' Rows are taken in the order the query returns them. A later row's
                            ' forwarding date inside the window overwrites the result even when it
                            ' is earlier than a date picked from a previous row.
                            If (dteSaidaEncaminhamento > pSolicitacao And dteSaidaEncaminhamento <= pConclusao) Then
                                dteRetorno = dteSaidaEncaminhamento
                            End If
                            If (dteRetorno < dteEntrega) Then
                                If (dteEntrega > pSolicitacao And dteEntrega <= pConclusao) Then
                                    dteRetorno = dteEntrega
                                End If
                            End If
                            r.MoveNext()
                        Loop
                    End If
                    r.Close()
                End If
                r = Nothing
            End If
            '// Guarda retorno
            Return dteRetorno
        Catch ex As Exception
            Return pSolicitacao
        Finally
            r = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Groups the month's anexoi_os rows by id_classificacao_aneel and writes one anexoi_total row
    ''' per group, storing the grouped code in the id_classificacao_comercial column. For groups
    ''' whose calc_der_fer is 1 it also computes DER and FER. It finally copies the month's largest
    ''' DER and FER onto the rows that got a zero in either.
    ''' </summary>
    Private Sub z_Totaliza()
        '// Declara variaveis locais
        Dim strSQL As String = ""
        Dim strCodigoClassificacaoComercial As String = ""
        Dim strDescriçãoClassificacaoComercial As String = ""
        Dim dblQuantidadeUc As Double = 0
        Dim lngCalcDerFer As Integer = 0
        Dim dblRecebidas As Double = 0
        Dim dblImprocedente As Double = 0
        Dim dblProcedente As Double = 0
        Dim dblPrazoProcedente As Double = 0
        Dim dblPrazoMedio As Double = 0
        Dim dblPrazoMaxDer As Double = 0
        Dim dblValorDer As Double = 0
        Dim dblPrazoMaxFer As Double = 0
        Dim dblValorFer As Double = 0
        Dim r As ADODB.Recordset = New ADODB.Recordset
        Try
            ' quantidade_uc and calc_der_fer are selected without an aggregate. quantidade_uc is
            ' the same on every row written by one z_Processa run, so any row of a group gives the
            ' same count.
            strSQL = "SELECT   `id_classificacao_aneel`, `ds_classificacao_aneel`, `quantidade_uc`, `calc_der_fer`, SUM(`recebida`) `recebida` , SUM(`procedente`) `procedente`, SUM(`improcedente`) `improcedente`, SUM(`prazo_procedente`) `prazo_procedente` " & _
                     " FROM " & strBD_MelreLia & ".`anexoi_os` WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                     " GROUP BY `id_classificacao_aneel` "
            If (classMySQL.Consultar(strSQL, r, True, True)) Then
                If (r.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (r.RecordCount > 0) Then
                        '// Limpa DER e FER
                        dblPrazoMaxDer = 0
                        dblPrazoMaxFer = 0
                        '// Inicializa barra de progresso
                        modPrincipal.BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, r.RecordCount)
                        Do While (Not r.EOF)
                            strCodigoClassificacaoComercial = IIf(IsDBNull(r.Fields("id_classificacao_aneel").Value), "", r.Fields("id_classificacao_aneel").Value)
                            strDescriçãoClassificacaoComercial = IIf(IsDBNull(r.Fields("ds_classificacao_aneel").Value), "", r.Fields("ds_classificacao_aneel").Value)
                            dblQuantidadeUc = IIf(IsDBNull(r.Fields("quantidade_uc").Value), 1, r.Fields("quantidade_uc").Value)
                            lngCalcDerFer = IIf(IsDBNull(r.Fields("calc_der_fer").Value), 0, r.Fields("calc_der_fer").Value)
                            dblRecebidas = IIf(IsDBNull(r.Fields("recebida").Value), 0, r.Fields("recebida").Value)
                            dblProcedente = IIf(IsDBNull(r.Fields("procedente").Value), 0, r.Fields("procedente").Value)
                            dblImprocedente = IIf(IsDBNull(r.Fields("improcedente").Value), 0, r.Fields("improcedente").Value)
                            dblPrazoProcedente = IIf(IsDBNull(r.Fields("prazo_procedente").Value), 0, r.Fields("prazo_procedente").Value)
                            ' Average hours per procedente order. The divisor is 1 when there were
                            ' none, so a group with only received or improcedente orders gets 0.
                            ' Example: 4 procedentes totalling 120.5 hours give 30.125.
                            dblPrazoMedio = dblPrazoProcedente / IIf(dblProcedente > 0, dblProcedente, 1)
                            If (lngCalcDerFer = 1) Then
                                ' DER multiplies the count back by the average, which equals the
                                ' summed hours rounded to two places (120.5 in the example). FER
                                ' is procedentes per thousand consumers: 4 / 20000 * 1000 = 0.2.
                                ' Groups with calc_der_fer other than 1 store 0 for both.
                                dblValorDer = Math.Round(dblProcedente * dblPrazoMedio, 2)
                                dblValorFer = Math.Round((dblProcedente / dblQuantidadeUc) * 1000, 2)
                            Else
                                dblValorDer = 0
                                dblValorFer = 0
                            End If
                            If (dblPrazoMaxDer < dblValorDer) Then dblPrazoMaxDer = dblValorDer
                            If (dblPrazoMaxFer < dblValorFer) Then dblPrazoMaxFer = dblValorFer
                            strSQL = "INSERT INTO " & strBD_MelreLia & ".`anexoi_total` SET " & _
                                     " `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                                     ", `id_classificacao_comercial` = '" & strCodigoClassificacaoComercial & "'" & _
                                     ", `ds_classificacao_comercial` = '" & SetStringMySql(strDescriçãoClassificacaoComercial, False) & "'" & _
                                     ", `recebida` =" & SetDoubleMySql(dblRecebidas) & _
                                     ", `procedente` =" & SetDoubleMySql(dblProcedente) & _
                                     ", `improcedente` =" & SetDoubleMySql(dblImprocedente) & _
                                     ", `prazo_medio` =" & SetDoubleMySql(dblPrazoMedio) & _
                                     ", `valor_der` =" & SetDoubleMySql(dblValorDer) & _
                                     ", `valor_fer` =" & SetDoubleMySql(dblValorFer) & _
                                     ", `quantidade_uc` = " & SetDoubleMySql(dblQuantidadeUc)
                            Call classMySQL.Executar(strSQL, True, True)
                            r.MoveNext()
                            '// Processa a barra de progresso
                            modPrincipal.BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                        Loop
                        ' Every row of the month where valor_der or valor_fer is 0 receives both
                        ' maxima. Groups without calc_der_fer therefore show the month's largest
                        ' DER and FER, and a group with only one zero value has both of its values
                        ' replaced.
                        strSQL = "UPDATE " & strBD_MelreLia & ".`anexoi_total` SET " & _
                                 " `valor_der` = " & SetDoubleMySql(dblPrazoMaxDer) & _
                                 ", `valor_fer` = " & SetDoubleMySql(dblPrazoMaxFer) & _
                                 " WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                                 "   AND (`valor_der` = 0  OR `valor_fer` = 0)"
                        Call classMySQL.Executar(strSQL, True, True)
                    End If
                    r.Close()
                End If
                r = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            r = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the month's two manifestation totals from atendimento_comercial. Each opening event
    ''' ('I') in the month whose classification starts with 10 or 40 is counted for its group. Its
    ''' response time runs from that event to the latest closing event ('F') of the same protocol
    ''' and classification in the month. Both group rows are inserted even with zero counts, so the
    ''' XML and IASC lookups for codes '10' and '40' find a row.
    ''' </summary>
    Private Sub z_Processa_Manifestacoes()
        '// Declara variaveis locais
        Dim strSQL As String = ""
        Dim r As ADODB.Recordset = New ADODB.Recordset
        '// Declara variaveis de datas iniciais e finais
        Dim dteDataInicial As DateTime = New DateTime(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1, 0, 0, 0)
        Dim dteDataFinal As DateTime = Convert.ToDateTime(Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month + 1, 0), "yyyy-MM-dd") & " 23:59:59")
        Dim dblProtocolo As Double = 0
        Dim strCodigoClassificacaoComercial As String = ""
        Dim dtePadrao As DateTime
        Dim dteConclusao As DateTime
        Dim dblPrazoMedio As Double = 0
        ' Index 0 collects classifications starting with 10, and index 1 everything else the query
        ' lets through, that is the ones starting with 40.
        Dim lngRecebidas(1) As Long
        Dim lngEncerradas(1) As Long
        Dim dblPrazoMedioTotal(1) As Double
        Try
            '// Exclui a tabela total de anexoi manifestacoes
            Call classMySQL.Executar("DELETE FROM " & strBD_MelreLia & ".`anexoi_manifestacoes_total` WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM"), True, True)
            Call classMySQL.Executar("ALTER TABLE " & strBD_MelreLia & ".`anexoi_manifestacoes_total` AUTO_INCREMENT = 1", True, True)
            strSQL = "SELECT " & _
                     "       `ac`.`protocolo`" & _
                     "     , `ac`.`sub_protocolo`" & _
                     "     , `ac`.`codigo_classificacao_comercial`" & _
                     "     , `cc`.`descricao` `descricao_classificacao_comercial`" & _
                     "     , `ac`.`data_hora` " & _
                     " FROM " & strBD_MelreLia & ".`atendimento_comercial` `ac`, " & _
                     strBD_MelreLia & ".`classificacao_comercial`  `cc`" & _
                     " WHERE LEFT(`cc`.`id`,2) IN('10','40') " & _
                     "  AND `ac`.`codigo_classificacao_comercial` = `cc`.`id` " & _
                     "   AND (`ac`.`data_hora` BETWEEN '" & Format(dteDataInicial, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(dteDataFinal, "yyyy-MM-dd HH:mm:ss") & "') " & _
                     "  AND `ac`.`evento` = 'I' " & _
                     "ORDER BY `ac`.`codigo_classificacao_comercial` ASC, `ac`.`data_hora` ASC"
            If (classMySQL.Consultar(strSQL, r, True, True)) Then
                If (r.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (r.RecordCount > 0) Then
                        modPrincipal.BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, r.RecordCount)
                        lngRecebidas(0) = 0 : lngRecebidas(1) = 0
                        lngEncerradas(0) = 0 : lngEncerradas(1) = 0                 '// Informações, Iluminação Pública
                        dblPrazoMedioTotal(0) = 0 : dblPrazoMedioTotal(1) = 0       '// Informações, Iluminação Pública
                        Do While (Not r.EOF)
                            dblProtocolo = IIf(IsDBNull(r.Fields("protocolo").Value), 0, r.Fields("protocolo").Value)
                            strCodigoClassificacaoComercial = IIf(IsDBNull(r.Fields("codigo_classificacao_comercial").Value), "", r.Fields("codigo_classificacao_comercial").Value)
                            dtePadrao = Convert.ToDateTime(IIf(IsDBNull(r.Fields("data_hora").Value), "1951-01-01 00:00:01", r.Fields("data_hora").Value))
                            ' When no closing event exists in the month, the lookup returns the
                            ' opening time itself. That manifestation then adds 0 hours but still
                            ' counts as closed. Example: opening at 09:00 and closing at 15:30 on
                            ' the same day add 6.5 hours.
                            dteConclusao = z_GetDataConclusaoAtendimentoComercialManifestacoes(dblProtocolo, strCodigoClassificacaoComercial, dteDataInicial, dteDataFinal, dtePadrao)
                            dblPrazoMedio = DateDiff(DateInterval.Second, dtePadrao, dteConclusao) / 3600
                            ' Each row increments both recebidas and encerradas of its group, so
                            ' the two counts stored per group are equal.
                            If (Strings.Left(strCodigoClassificacaoComercial, 2) = "10") Then
                                lngRecebidas(0) += 1            '// Informações
                                lngEncerradas(0) += 1           '// Informações
                                dblPrazoMedioTotal(0) += dblPrazoMedio        '// Informações
                            Else
                                lngRecebidas(1) += 1            '// Iluminação Pública
                                lngEncerradas(1) += 1           '// Iluminação Pública
                                dblPrazoMedioTotal(1) += dblPrazoMedio        '// Iluminação Pública
                            End If
                            r.MoveNext()
                            '// Processa a barra de progresso
                            modPrincipal.BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                        Loop
                    End If
                    r.Close()
                End If
                r = Nothing
            End If
            '// Informações
            If (lngRecebidas(0) > 0) Then
                '// Define o prazo medio total em horas
                dblPrazoMedioTotal(0) = dblPrazoMedioTotal(0) / lngEncerradas(0)
                ' An average of exactly 0 is stored as 0.01; this happens when every manifestation
                ' had no closing event or closed at its opening time. An empty group skips this
                ' block and stores 0. Example: 2, 0 and 4 hours average 6 / 3 = 2.00.
                If (dblPrazoMedioTotal(0) = 0) Then dblPrazoMedioTotal(0) = 0.01
            End If
            ' The code '10' and the fixed description are written literally; z_Gera_Xml and the
            ' IASC export filter on this exact code.
            strSQL = "INSERT INTO " & strBD_MelreLia & ".`anexoi_manifestacoes_total` SET " & _
                     " `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                     ", `id_classificacao_comercial` = '10', `ds_classificacao_comercial` = 'Informação', `recebida` =" & SetDoubleMySql(lngRecebidas(0)) & _
                     ", `encerrada` =" & SetDoubleMySql(lngEncerradas(0)) & ", `prazo_medio` =" & SetDoubleMySql(dblPrazoMedioTotal(0))
            Call classMySQL.Executar(strSQL, True, True)
            '// Manifestações - iluminação pública
            If (lngRecebidas(1) > 0) Then
                '// Define o prazo medio total em horas
                dblPrazoMedioTotal(1) = dblPrazoMedioTotal(1) / lngEncerradas(1)
                If (dblPrazoMedioTotal(1) = 0) Then dblPrazoMedioTotal(1) = 0.01
            End If
            strSQL = "INSERT INTO " & strBD_MelreLia & ".`anexoi_manifestacoes_total` SET " & _
                     " `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                     ", `id_classificacao_comercial` = '40', `ds_classificacao_comercial` = 'Iluminação Pública', `recebida` =" & SetDoubleMySql(lngRecebidas(1)) & _
                     ", `encerrada` =" & SetDoubleMySql(lngEncerradas(1)) & ", `prazo_medio` =" & SetDoubleMySql(dblPrazoMedioTotal(1))
            Call classMySQL.Executar(strSQL, True, True)
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            r = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns the time of the latest closing event ('F') for the protocol and classification
    ''' inside the given window, newest first and limited to one row. When there is no such event,
    ''' its time is NULL or the query throws, the opening time adtePadrao comes back, which gives
    ''' the caller a response time of zero.
    ''' </summary>
    Private Function z_GetDataConclusaoAtendimentoComercialManifestacoes(ByVal adblProtocolo As Double, ByVal astrClassificacao_Comercial As String, ByVal adteInicio As DateTime, ByVal adteTermino As DateTime, ByVal adtePadrao As DateTime) As DateTime
        '// Declara variaveis locais
        Dim r As ADODB.Recordset = New ADODB.Recordset
        Dim strSQL As String = ""
        Dim d As DateTime

        Try
            '// Preenche padrão
            d = adtePadrao
            strSQL = "SELECT  `ac`.`data_hora` " & _
                     " FROM " & strBD_MelreLia & ".`atendimento_comercial` `ac`" & _
                     " WHERE `ac`.`protocolo` = " & adblProtocolo & _
                     "   AND `ac`.`codigo_classificacao_comercial` = '" & astrClassificacao_Comercial & "'" & _
                     "   AND (`ac`.`data_hora` BETWEEN '" & Format(adteInicio, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(adteTermino, "yyyy-MM-dd HH:mm:ss") & "')" & _
                     "   AND `ac`.`evento` = 'F'" & _
                     " ORDER BY `ac`.`data_hora` DESC LIMIT 0, 1"
            If (classMySQL.Consultar(strSQL, r, True, True)) Then
                If (r.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (r.RecordCount > 0) Then
                        d = Convert.ToDateTime(IIf(IsDBNull(r.Fields("data_hora").Value), adtePadrao, r.Fields("data_hora").Value))
                    End If
                    r.Close()
                End If
                r = Nothing
            End If
            Return d
        Catch ex As Exception
            Return adtePadrao
        Finally
            r = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads the month's anexoi_total rows into the grid through dtsDados and fills the DER, FER
    ''' and consumer-count textboxes. The textboxes take the values of the last row read, and they
    ''' show zero when the month has no rows.
    ''' </summary>
    Private Sub z_Carrega()
        '// Declara variaveis locais
        Dim strSQL As String = ""
        Dim r As ADODB.Recordset = New ADODB.Recordset
        Dim strValor As String = ""
        '// Declara variaveis locais
        Dim dblDer As Double = 0
        Dim dblFer As Double = 0
        Dim lngQuantidadeUnidadeConsumidora As Long = 0
        Try
            '// Prepara grid
            z_PreparaDataGridView()
            '// Preenche grid
            strSQL = "SELECT " & _
                     "       `id_classificacao_comercial`" & _
                     "     , `ds_classificacao_comercial`" & _
                     "     , `recebida`" & _
                     "     , `procedente`" & _
                     "     , `prazo_medio`" & _
                     "     , `improcedente`" & _
                     "     , `valor_der`" & _
                     "     , `valor_fer`" & _
                     "     , `quantidade_uc` " & _
                     " FROM " & strBD_MelreLia & ".`anexoi_total`" & _
                     " WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM")
            If (classMySQL.Consultar(strSQL, r, True, True)) Then
                If (r.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    Dim intIndice As Integer
                    If (r.RecordCount > 0) Then
                        ' NewRow only creates a detached row, but its Table property points at the
                        ' bound DataTable, so Rows.Clear through it empties the grid's data before
                        ' the new rows are added.
                        dtwRegistros = dtsDados.Tables(0).NewRow
                        dtwRegistros.Table.Rows.Clear()
                        Do While (Not r.EOF)
                            dtwRegistros = dtsDados.Tables(0).NewRow
                            dblDer = IIf(IsDBNull(r.Fields("valor_der").Value), 0, r.Fields("valor_der").Value)
                            dblFer = IIf(IsDBNull(r.Fields("valor_fer").Value), 0, r.Fields("valor_fer").Value)
                            lngQuantidadeUnidadeConsumidora = IIf(IsDBNull(r.Fields("quantidade_uc").Value), 0, r.Fields("quantidade_uc").Value)
                            ' Each field is copied into the DataTable column of the same name, so
                            ' the SELECT list must match the columns created in
                            ' z_PreparaDataGridView. Counts are formatted "#0" and decimals
                            ' "#,##0.00", and the typed column converts the text on assignment. A
                            ' NULL turns into "" and then, in numeric columns, into 0.
                            For intIndice = 0 To r.Fields.Count - 1
                                strValor = IIf(IsDBNull(r.Fields(r.Fields(intIndice).Name).Value), "", r.Fields(r.Fields(intIndice).Name).Value)
                                Select Case r.Fields(intIndice).Name
                                    Case "valor_der", "valor_fer", "prazo_medio"
                                        strValor = Format(CDbl(IIf(IsNumeric(strValor), strValor, 0)), "#,##0.00")
                                    Case "recebida", "procedente", "improcedente", "quantidade_uc"
                                        strValor = Format(CDbl(IIf(IsNumeric(strValor), strValor, 0)), "#0")
                                End Select
                                dtwRegistros(r.Fields(intIndice).Name) = strValor
                            Next
                            dtsDados.Tables(0).Rows.Add(dtwRegistros)
                            ' AcceptChanges after each add marks the rows as unchanged. The grid
                            ' only displays them, and nothing is written back to MySQL.
                            dtsDados.AcceptChanges()
                            r.MoveNext()
                        Loop
                    End If
                    r.Close()
                End If
                r = Nothing
            End If
            '// Atribui os valores obtidos da fer e der
            Txt_valor_der.Text = Format(dblDer, "#,##0.00")
            Txt_valor_fer.Text = Format(dblFer, "#,##0.00")
            Txt_quantidade_unidade_consumidora.Text = Format(lngQuantidadeUnidadeConsumidora, "#,0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, strTituloMensagem)
        Finally
            r = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid's data source from scratch. The grid is unbound before its columns and
    ''' rows are cleared, because Rows.Clear is not allowed on a data-bound DataGridView. dtbTabela
    ''' is removed from dtsDados and added again, since a DataTable can belong to only one DataSet.
    ''' </summary>
    Private Sub z_PreparaDataGridView()
        '// Esvazia datasource
        dwgResultado.DataSource = Nothing
        dwgResultado.Columns.Clear()
        dwgResultado.Rows.Clear()
        '// Recria estrutura e dados
        With dtsDados
            .Tables.Clear()
            .Tables.Add(dtbTabela)
            If (.Tables(0).Columns.Count > 0) Then Call .Tables(0).Columns.Clear()
            If (.Tables(0).Rows.Count > 0) Then Call .Tables(0).Rows.Clear()
            ' The typed columns let the DefaultCellStyle formats below apply and make sorting
            ' numeric. The names must equal the fields z_Carrega selects.
            .Tables(0).Columns.Add("id_classificacao_comercial", GetType(String))
            .Tables(0).Columns.Add("ds_classificacao_comercial", GetType(String))
            .Tables(0).Columns.Add("recebida", GetType(Long))
            .Tables(0).Columns.Add("procedente", GetType(Long))
            .Tables(0).Columns.Add("prazo_medio", GetType(Double))
            .Tables(0).Columns.Add("improcedente", GetType(Long))
            .Tables(0).Columns.Add("valor_der", GetType(Double))
            .Tables(0).Columns.Add("valor_fer", GetType(Double))
            .Tables(0).Columns.Add("quantidade_uc", GetType(Double))
            dwgResultado.DataSource = .Tables(0)
        End With

        With dwgResultado
            '// Ajeita colunas
            .Columns("id_classificacao_comercial").HeaderText = "Cód."
            .Columns("id_classificacao_comercial").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("id_classificacao_comercial").Width = 50
            .Columns("ds_classificacao_comercial").HeaderText = "Descrição"
            .Columns("ds_classificacao_comercial").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            .Columns("ds_classificacao_comercial").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns("ds_classificacao_comercial").Width = 430
            .Columns("recebida").HeaderText = "Recebidas"
            .Columns("recebida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("recebida").Width = 100
            .Columns("recebida").DefaultCellStyle.Format = "#0"
            .Columns("procedente").HeaderText = "Procedente"
            .Columns("procedente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("procedente").Width = 100
            .Columns("procedente").DefaultCellStyle.Format = "#0"
            .Columns("prazo_medio").HeaderText = "Prazo Médio"
            .Columns("prazo_medio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("prazo_medio").DefaultCellStyle.Format = "#,##0.00"
            .Columns("prazo_medio").Width = 100
            .Columns("improcedente").HeaderText = "Improcedente"
            .Columns("improcedente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("improcedente").Width = 100
            .Columns("improcedente").DefaultCellStyle.Format = "#0"
            .Columns("valor_der").HeaderText = "DER"
            .Columns("valor_der").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("valor_der").Width = 100
            .Columns("valor_der").DefaultCellStyle.Format = "C2"
            ' DER, FER and the count stay hidden in the grid because z_Carrega shows them in their
            ' own textboxes.
            .Columns("valor_der").Visible = False
            .Columns("valor_fer").HeaderText = "FER"
            .Columns("valor_fer").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("valor_fer").Width = 100
            .Columns("valor_fer").DefaultCellStyle.Format = "C2"
            .Columns("valor_fer").Visible = False
            .Columns("quantidade_uc").HeaderText = "Qtde"
            .Columns("quantidade_uc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("quantidade_uc").DefaultCellStyle.Format = "#0"
            .Columns("quantidade_uc").Width = 50
            .Columns("quantidade_uc").Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Prints the month's anexoi_total rows with relatorio_reclamacao.rpt from the rel folder next
    ''' to the executable. The SELECT renames the columns to the report's field names, the recordset
    ''' becomes the main data source, and the cab_retrato.rpt subreport gets a header from
    ''' GetCabecalhoRelatorio. The viewer form is modeless and keeps the ReportDocument, so the
    ''' document is closed and disposed here only when it was not shown.
    ''' </summary>
    Private Sub z_Imprimir()
        '// Declara variaveis locais 
        Dim frmRel As New Apoio.UI.frmRelatorio
        Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument  '// Cria objeto do relatório
        Dim strSQL As String = ""
        Dim r As New ADODB.Recordset
        Dim blnExibido As Boolean = False
        Try
            '// Carrega relatorio
            rpt.Load(My.Application.Info.DirectoryPath & "\rel\relatorio_reclamacao.rpt")
            '// Prepara SQL
            strSQL = "SELECT   `ds_classificacao_comercial` `descr_class_comercial`, `recebida` `qtd_reclamacao_recebidas`, `procedente` `qtd_reclamacao_procedente`, `prazo_medio` `prazo_med_proced`, `improcedente` `qtd_reclamacao_improcedente`, `valor_fer` `valor_fer`, `valor_der` `valor_der` " & _
                     "  FROM " & strBD_MelreLia & ".`anexoi_total` " & _
                     " WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM")
            If (classMySQL.Consultar(strSQL, r, True, True)) Then
                If (r.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (r.RecordCount > 0) Then
                        With rpt
                            '// Define sub report
                            .SetDataSource(r)
                            .Subreports("cab_retrato.rpt").SetDataSource(GetCabecalhoRelatorio("Relatório de Reclamações", "Mês/Ano: " & Format(dtpMesAno.Value, "MM/yyyy"), ""))      '// Define o cabeçalho
                        End With   '// finaliza inserção dos parametros
                        With frmRel
                            .Text = "Relatório de Reclamações - MES/ANO: " & dtpMesAno.Text
                            .cryRpt = rpt
                            frmRel.Show(Me)
                            blnExibido = True
                        End With
                    End If
                    r.Close()
                End If
                r = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("Errro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If (Not blnExibido) Then rpt.Close() : rpt.Dispose()
            r = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Exports every anexoi_os row of the month to a semicolon-separated file named Reclamacao_
    ''' plus the server time as yyyyMMddHHmmss. Row 0 holds the consumer count taken from the
    ''' textbox z_Carrega fills and the first day of the month. Row 1 holds the headers, and data
    ''' starts at row 2, so three orders occupy rows 2 to 4.
    ''' </summary>
    Private Sub z_Gera_Csv()
        Dim strSQL As String = ""
        Dim r As ADODB.Recordset = New ADODB.Recordset
        Dim strZona As String = ""
        Dim strLivro As String = ""
        Dim strConta As String = ""
        Dim strCodigoClassificacaoComercial As String = ""
        Dim strDescriçãoClassificacaoComercial As String = ""
        Dim strGrupo As String = ""
        Dim strNome As String = ""
        Dim dblProtocolo As Double = 0
        Dim dblSequenciaOS As Double = 0
        Dim dteDataInicial As DateTime = Nothing
        Dim dteDataFinal As DateTime = Nothing
        Dim lngRecebida As Integer = 0
        Dim intProcedente As Integer = 0
        Dim intImprocedente As Integer = 0
        Dim dblPrazoMedio As Double = 0
        Dim exc_arq As New GemBox.Spreadsheet.ExcelFile             '// Objeto ExcelFile
        ' The folder comes from the CaminhoCsv value under the application's
        ' HKEY_CURRENT_USER\Software key. An empty result leaves the dialog's SelectedPath as it
        ' was.
        Dim caminho_salvar As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsv", "")
        Dim strNomeArquivo As String = "Reclamacao_" & Format(classPrincipal.GetDataHoraMySQL(), "yyyyMMddHHmmss") & ".csv"  '// Monta o nome do arquivo
        Dim strCaminhoCsv As String = ""                            '// Pega o caminho do diretório de exportação para arquivos CSV
        Dim x As Integer = 0
        Try
            '// Abre caixa para informar o diretório
            If (caminho_salvar <> "") Then sfd.SelectedPath = caminho_salvar
            ' The chosen path is saved to the registry and used; on Cancel or with no path nothing
            ' is exported.
            If (sfd.ShowDialog(Me) <> Windows.Forms.DialogResult.OK) Then Exit Sub
            strCaminhoCsv = sfd.SelectedPath
            If (strCaminhoCsv = "") Then Exit Sub
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsv", strCaminhoCsv)
            With exc_arq
                .Worksheets.Add("Plan1")
                .Worksheets("Plan1").Cells(0, 0).Value = "Número de Consumidores"
                .Worksheets("Plan1").Cells(0, 1).Value = Txt_quantidade_unidade_consumidora.Text
                .Worksheets("Plan1").Cells(0, 2).Value = Format(New DateTime(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1, 0, 0, 0), "dd/MM/yyyy")
                .Worksheets("Plan1").Cells(1, 0).Value = "Código"
                .Worksheets("Plan1").Cells(1, 1).Value = "Descrição"
                .Worksheets("Plan1").Cells(1, 2).Value = "Nome"
                .Worksheets("Plan1").Cells(1, 3).Value = "Sequência"
                .Worksheets("Plan1").Cells(1, 4).Value = "Protocolo"
                .Worksheets("Plan1").Cells(1, 5).Value = "Zona"
                .Worksheets("Plan1").Cells(1, 6).Value = "Livro"
                .Worksheets("Plan1").Cells(1, 7).Value = "Conta"
                .Worksheets("Plan1").Cells(1, 8).Value = "Grupo"
                .Worksheets("Plan1").Cells(1, 9).Value = "Solicitação"
                .Worksheets("Plan1").Cells(1, 10).Value = "Conclusão"
                .Worksheets("Plan1").Cells(1, 11).Value = "Recebida"
                .Worksheets("Plan1").Cells(1, 12).Value = "Procedente"
                .Worksheets("Plan1").Cells(1, 13).Value = "Improcedente"
                .Worksheets("Plan1").Cells(1, 14).Value = "Prazo"
            End With   '// finaliza inserção dos parametros
            '// Prepara SQL
            strSQL = "SELECT * FROM " & strBD_MelreLia & ".`anexoi_os` WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM")
            If (classMySQL.Consultar(strSQL, r, True, True)) Then
                If (r.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (r.RecordCount > 0) Then
                        x = 2
                        Do While (Not r.EOF)
                            strCodigoClassificacaoComercial = IIf(IsDBNull(r.Fields("id_classificacao_comercial").Value), "", r.Fields("id_classificacao_comercial").Value)
                            strDescriçãoClassificacaoComercial = IIf(IsDBNull(r.Fields("ds_classificacao_comercial").Value), "", r.Fields("ds_classificacao_comercial").Value)
                            strNome = IIf(IsDBNull(r.Fields("nome").Value), "", r.Fields("nome").Value)
                            dblSequenciaOS = IIf(IsDBNull(r.Fields("sequencia_os").Value), 0, r.Fields("sequencia_os").Value)
                            dblProtocolo = IIf(IsDBNull(r.Fields("protocolo").Value), 0, r.Fields("protocolo").Value)
                            strZona = IIf(IsDBNull(r.Fields("zona").Value), "", r.Fields("zona").Value)
                            strLivro = IIf(IsDBNull(r.Fields("livro").Value), "", r.Fields("livro").Value)
                            strConta = IIf(IsDBNull(r.Fields("conta").Value), "", r.Fields("conta").Value)
                            strGrupo = IIf(IsDBNull(r.Fields("grupo").Value), "", r.Fields("grupo").Value)
                            ' These fallbacks match nothing z_Processa writes, because
                            ' data_inicial and data_termino are always set on insert.
                            dteDataInicial = IIf(IsDBNull(r.Fields("data_inicial").Value), "1900-01-01 00:00:01", r.Fields("data_inicial").Value)
                            dteDataFinal = IIf(IsDBNull(r.Fields("data_termino").Value), "1900-01-01 00:00:01", r.Fields("data_termino").Value)
                            lngRecebida = IIf(IsDBNull(r.Fields("recebida").Value), 0, r.Fields("recebida").Value)
                            intProcedente = IIf(IsDBNull(r.Fields("procedente").Value), 0, r.Fields("procedente").Value)
                            intImprocedente = IIf(IsDBNull(r.Fields("improcedente").Value), 0, r.Fields("improcedente").Value)
                            dblPrazoMedio = IIf(IsDBNull(r.Fields("prazo_procedente").Value), 0, r.Fields("prazo_procedente").Value)
                            '// Prepara valores para o excel
                            With exc_arq
                                .Worksheets("Plan1").Cells(x, 0).Value = strCodigoClassificacaoComercial
                                .Worksheets("Plan1").Cells(x, 1).Value = strDescriçãoClassificacaoComercial
                                .Worksheets("Plan1").Cells(x, 2).Value = strNome
                                .Worksheets("Plan1").Cells(x, 3).Value = dblSequenciaOS
                                .Worksheets("Plan1").Cells(x, 4).Value = dblProtocolo
                                .Worksheets("Plan1").Cells(x, 5).Value = strZona
                                .Worksheets("Plan1").Cells(x, 6).Value = strLivro
                                .Worksheets("Plan1").Cells(x, 7).Value = strConta
                                .Worksheets("Plan1").Cells(x, 8).Value = strGrupo
                                .Worksheets("Plan1").Cells(x, 9).Value = Format(dteDataInicial, "dd/MM/yyyy HH:mm:ss")
                                .Worksheets("Plan1").Cells(x, 10).Value = Format(dteDataFinal, "dd/MM/yyyy HH:mm:ss")
                                .Worksheets("Plan1").Cells(x, 11).Value = Format(lngRecebida, "#0")
                                .Worksheets("Plan1").Cells(x, 12).Value = Format(intProcedente, "#0")
                                .Worksheets("Plan1").Cells(x, 13).Value = Format(intImprocedente, "#0")
                                .Worksheets("Plan1").Cells(x, 14).Value = Format(dblPrazoMedio, "#,##0.00")
                            End With   '// finaliza inserção dos parametros
                            r.MoveNext()
                            '// Processa a posicao do arquivo
                            x += 1
                        Loop
                    End If
                    r.Close()
                End If
                r = Nothing
            End If
            exc_arq.SaveCsv((strCaminhoCsv & "\" & strNomeArquivo), CsvType.SemicolonDelimited)
            ' GemBox writes the CSV first. The whole file is then read back and written again with
            ' Encoding.Unicode, so only its encoding changes, to UTF-16.
            System.IO.File.WriteAllText((strCaminhoCsv & "\" & strNomeArquivo), System.IO.File.ReadAllText((strCaminhoCsv & "\" & strNomeArquivo)), Encoding.Unicode)
        Catch ex As Exception
            MessageBox.Show("Errro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            exc_arq = Nothing
            r = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds the month's XML in memory, asks for the output folder, writes the file as UTF-8 and
    ''' then sets xml_gerado = 1 on the month's anexoi_os rows. The complaints block walks
    ''' anexoi_xml once per metric, reading recebida, procedente, improcedente or prazo_medio from
    ''' anexoi_total by classification code. The manifestations block reads recebida, encerrada and
    ''' prazo_medio for codes '10' and '40' from anexoi_manifestacoes_total. Indentation uses one
    ''' tab per level.
    ''' </summary>
    Private Sub z_Gera_Xml()
        Dim strSQL As String = ""
        Dim r As ADODB.Recordset = New ADODB.Recordset
        Dim strIdSigla As String = ""
        Dim strIdClassificacaoComercial As String = ""
        Dim dblValor As Double = 0
        Dim strConteudo As String = ""
        Dim strClassificacaoComercial_Separador As String = ""
        Dim strArquivo As String = ""
        Dim strCodigoDistribuidora As String
        Dim strCaminhoCsv_Qualidade As String
        Dim i As Integer = 0
        Dim arrReclamacoes() As String = {"Quantidade_recebidas", "Quantidade_procedentes", "Quantidade_improcedentes", "Prazo_tratamento"}
        Dim arrManifestacoes() As String = {"Quantidade_registrada_mes", "Quantidade_encerrada_mes", "Prazo_de_resposta"}
        '// Prepara informacoes
        strConteudo = ""
        strClassificacaoComercial_Separador = vbTab
        ' The distributor code is left-padded with zeros and cut to five characters: a configured
        ' "123" becomes "00123", and a longer code keeps only its last five characters.
        strCodigoDistribuidora = Strings.Right("00000" & GetConfig("aneel.codigo_distribuidora", "00000", strBD_MelreLia, ""), 5)
        strCaminhoCsv_Qualidade = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", "")
        ' Example name for code 00123, March 2024 and sequence 2 in TxtSequencia:
        ' APLSCR00123_RCACTA_032024_S002.XML. The sequence is padded the same way to three
        ' characters, so a longer entry keeps only its last three.
        strArquivo = "APLSCR" & strCodigoDistribuidora & "_RCACTA_" & Format(dtpMesAno.Value, "MMyyyy") & "_S" & Strings.Right("000" & TxtSequencia.Text, 3) & ".XML"
        Try
            strConteudo = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & " standalone=" & Chr(34) & "yes" & Chr(34) & "?>" & vbNewLine
            strConteudo &= "<servicoSCR>" & vbNewLine
            strConteudo &= strClassificacaoComercial_Separador & "<referencia>" & vbNewLine
            strConteudo &= StrDup(2, strClassificacaoComercial_Separador) & "<agente>" & strCodigoDistribuidora & "</agente>" & vbNewLine
            strConteudo &= StrDup(2, strClassificacaoComercial_Separador) & "<mes_referencia>" & Format(dtpMesAno.Value.Month, "00") & "</mes_referencia>" & vbNewLine
            strConteudo &= StrDup(2, strClassificacaoComercial_Separador) & "<ano_referencia>" & Format(dtpMesAno.Value.Year, "0000") & "</ano_referencia>" & vbNewLine
            strConteudo &= strClassificacaoComercial_Separador & "</referencia>" & vbNewLine
            strConteudo &= strClassificacaoComercial_Separador & "<CTA>" & vbNewLine
            strConteudo &= StrDup(2, strClassificacaoComercial_Separador) & "<CTA_Lista>" & vbNewLine
            strConteudo &= StrDup(3, strClassificacaoComercial_Separador) & "<Tipologia_Reclamacoes>" & vbNewLine
            strSQL = "SELECT * FROM " & strBD_MelreLia & ".`anexoi_xml` "
            If (classMySQL.Consultar(strSQL, r, True, True)) Then
                If (r.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (r.RecordCount > 0) Then
                        ' Each of the four passes walks the whole recordset, and r.MoveFirst
                        ' rewinds it for the next metric. Every tag therefore appears once under
                        ' each metric element, in the order the table returns its rows.
                        For i = LBound(arrReclamacoes) To UBound(arrReclamacoes)
                            '// Monta cabeçalho
                            strConteudo &= StrDup(4, strClassificacaoComercial_Separador) & "<" & arrReclamacoes(i) & ">" & vbNewLine
                            Do While (Not r.EOF)
                                strIdSigla = IIf(IsDBNull(r.Fields("id_sigla").Value), "", r.Fields("id_sigla").Value)
                                strIdClassificacaoComercial = IIf(IsDBNull(r.Fields("id_classificacao_comercial").Value), "", r.Fields("id_classificacao_comercial").Value)
                                ' The nested IIf picks the column by metric index: 0 recebida, 1
                                ' procedente, 2 improcedente, 3 prazo_medio. The classification
                                ' code and the month form the WHERE clause.
                                dblValor = GetValorCampoTabela(IIf(i = 0, "`recebida`", IIf(i = 1, "`procedente`", IIf(i = 2, "`improcedente`", "`prazo_medio`"))), strBD_MelreLia & ".`anexoi_total`", "`id_classificacao_comercial` = '" & strIdClassificacaoComercial & "' AND `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM"), 0, True)
                                strConteudo &= StrDup(5, strClassificacaoComercial_Separador) & "<" & strIdSigla & ">"
                                ' The first three metrics are counts and pass through CLng, so 4.0
                                ' is written as 4. The fourth is an average written with
                                ' "#,##0.00", whose separators follow the current culture.
                                If (i < 3) Then
                                    strConteudo &= CLng(dblValor)
                                Else
                                    strConteudo &= Format(dblValor, "#,##0.00")
                                End If
                                strConteudo &= "</" & strIdSigla & ">" & vbNewLine
                                r.MoveNext()
                            Loop
                            strConteudo &= StrDup(4, strClassificacaoComercial_Separador) & "</" & arrReclamacoes(i) & ">" & vbNewLine
                            '// Retorna o recordset
                            r.MoveFirst()
                        Next
                    End If
                    r.Close()
                End If
                r = Nothing
            End If
            strConteudo &= StrDup(3, strClassificacaoComercial_Separador) & "</Tipologia_Reclamacoes>" & vbNewLine
            strConteudo &= StrDup(3, strClassificacaoComercial_Separador) & "<Tipologia_Manifestacoes>" & vbNewLine
            '// Prepara informações
            For i = LBound(arrManifestacoes) To UBound(arrManifestacoes)
                '// Monta cabeçalho
                strConteudo &= StrDup(4, strClassificacaoComercial_Separador) & "<" & arrManifestacoes(i) & ">" & vbNewLine
                '// Recebidas
                dblValor = GetValorCampoTabela(IIf(i = 0, "`recebida`", IIf(i = 1, "`encerrada`", "`prazo_medio`")), strBD_MelreLia & ".`anexoi_manifestacoes_total`", "`id_classificacao_comercial` = '10' AND `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM"), 0, True)
                ' Each manifestation metric gets exactly two children: Informacao from code '10'
                ' and Iluminacao_publica from code '40'. Counts are written whole (i below 2), and
                ' prazo_medio with two decimals.
                strConteudo &= StrDup(5, strClassificacaoComercial_Separador) & "<Informacao>"
                If (i < 2) Then
                    strConteudo &= CLng(dblValor)
                Else
                    strConteudo &= Format(dblValor, "#,##0.00")
                End If
                strConteudo &= "</Informacao>" & vbNewLine
                '// Iluminação pública
                dblValor = GetValorCampoTabela(IIf(i = 0, "`recebida`", IIf(i = 1, "`encerrada`", "`prazo_medio`")), strBD_MelreLia & ".`anexoi_manifestacoes_total`", "`id_classificacao_comercial` = '40' AND `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM"), 0, True)
                strConteudo &= StrDup(5, strClassificacaoComercial_Separador) & "<Iluminacao_publica>"
                If (i < 2) Then
                    strConteudo &= CLng(dblValor)
                Else
                    strConteudo &= Format(dblValor, "#,##0.00")
                End If
                strConteudo &= "</Iluminacao_publica>" & vbNewLine
                '// Finaliza tag
                strConteudo &= StrDup(4, strClassificacaoComercial_Separador) & "</" & arrManifestacoes(i) & ">" & vbNewLine
            Next
            strConteudo &= StrDup(3, strClassificacaoComercial_Separador) & "</Tipologia_Manifestacoes>" & vbNewLine
            strConteudo &= StrDup(2, strClassificacaoComercial_Separador) & "</CTA_Lista>" & vbNewLine
            strConteudo &= strClassificacaoComercial_Separador & "</CTA>" & vbNewLine
            strConteudo &= "</servicoSCR>" & vbNewLine
            '// Mostra a caixa de diálogo para o usuário informar o caminho onde o arquivo será salvo
            If (strCaminhoCsv_Qualidade <> "") Then
                sfd.SelectedPath = strCaminhoCsv_Qualidade
            End If
            ' On Cancel nothing is written and the month is not marked as generated.
            If (sfd.ShowDialog() <> Windows.Forms.DialogResult.OK) Then Exit Sub
            strCaminhoCsv_Qualidade = sfd.SelectedPath
            ' The chosen folder is saved in the CaminhoCsvQualidade registry value before the file
            ' is written, so it is offered again next time even if the write then fails.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", strCaminhoCsv_Qualidade)
            ' Any earlier file with the same name is deleted first; File.Delete raises no error
            ' when the file does not exist. Encoding.UTF8 puts a byte-order mark before the text.
            If (strConteudo.Trim <> "") Then
                '// Apaga o arquivo anterior
                System.IO.File.Delete(strCaminhoCsv_Qualidade & IIf(Strings.Right(strCaminhoCsv_Qualidade, 1) <> "\", "\", "") & strArquivo)
                '// Grava o arquivo XML com codificação em UTF-8
                System.IO.File.WriteAllText(strCaminhoCsv_Qualidade & "\" & strArquivo, strConteudo, Encoding.UTF8)
            End If
            '// Atualiza como arquivo gerado os dados do XML
            Call classMySQL.dbConnection.Execute("UPDATE `anexoi_os` SET `xml_gerado` = 1 WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM"))
            ' The month has just been marked as generated through dbConnection.Execute. Its table
            ' name has no schema prefix, so it acts on the connection's current database. From
            ' here on, tsbProcessar only reloads this month and tsbExportarXml asks no
            ' confirmation.
            MsgBox("Gerado arquivo " & strArquivo & " com sucesso em " & vbNewLine & strCaminhoCsv_Qualidade, MsgBoxStyle.Information, strTituloMensagem)
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            r = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Counts the rows of the nf table in the strBD_FatWin schema whose mesano_ref equals the month
    ''' as yyyyMM text, such as '202403'. The result stays 1 when there are no rows, the count is
    ''' NULL or the query throws, so callers never receive 0.
    ''' </summary>
    Private Function BuscaQtdeUc() As Long
        '// Declara variaveis locais 
        Dim strSQL As String = ""
        Dim lngResultado As Long = 1
        Dim r As New ADODB.Recordset
        '// Efetua consulta com esquema FatWin... no sistema novo será assim sempre
        Try
            strSQL = "SELECT `mesano_ref`, COUNT(*) `qtd`  " & _
                     " FROM `" & strBD_FatWin & "`.`nf` " & _
                     " WHERE `mesano_ref` = '" & Format(dtpMesAno.Value, "yyyyMM") & "' " & _
                     " GROUP BY `mesano_ref`"
            If (classMySQL.Consultar(strSQL, r, True, True)) Then
                If (r.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (r.RecordCount > 0) Then
                        lngResultado = IIf(IsDBNull(r.Fields("qtd").Value), 1, r.Fields("qtd").Value)
                    End If
                    r.Close()
                End If
                r = Nothing
            End If
            Return lngResultado
        Catch ex As Exception
            Return 1
        Finally
            r = Nothing
        End Try
    End Function

    '/////////////////////////
    '// I A S C  ///////////
    '///////////////////////
    ' Returns False when the folder dialog is cancelled.
    Private Function CriaCabecalhoCsvIASC() As Boolean
        '// Objeto ExcelFile
        exc_arq = New GemBox.Spreadsheet.ExcelFile
        ' A new workbook replaces the field on each call, so rows from an earlier export never
        ' carry over. Row 0 gets the ten column headers, and IASCResumidoToolStripMenuItem_Click
        ' writes data from row 1.
        exc_arq.Worksheets.Add("Plan1")
        exc_arq.Worksheets("Plan1").Cells(0, 0).Value = "Código Empresa"
        exc_arq.Worksheets("Plan1").Cells(0, 1).Value = "Ano"
        exc_arq.Worksheets("Plan1").Cells(0, 2).Value = "Mes"
        exc_arq.Worksheets("Plan1").Cells(0, 3).Value = "Municipio"
        exc_arq.Worksheets("Plan1").Cells(0, 4).Value = "IBGE"
        exc_arq.Worksheets("Plan1").Cells(0, 5).Value = "Tipologia"
        exc_arq.Worksheets("Plan1").Cells(0, 6).Value = "QtdRcaRec"
        exc_arq.Worksheets("Plan1").Cells(0, 7).Value = "QtdRcaPcd"
        exc_arq.Worksheets("Plan1").Cells(0, 8).Value = "QtdRcaIpc"
        exc_arq.Worksheets("Plan1").Cells(0, 9).Value = "PzMedSolRcaPcd"
        '// Pega o caminho do diretório de exportação para arquivos .CSV
        Dim caminho_salvar As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvIASC", "")
        '// Abre caixa para informar o diretório
        If (caminho_salvar <> "") Then sfd.SelectedPath = caminho_salvar
        '// Monta o nome do arquivo para o CSV de IASC
        If (chk_IASC.Checked) Then
            ' With chk_IASC checked, the name carries the start and end months, such as
            ' IASC-ANEXOI_202401_202403.csv, and chk_Ouvidoria adds the OV_ prefix. Unchecked, the
            ' name carries the server time as yyyyMMddHHmmss.
            If (Not chk_Ouvidoria.Checked) Then
                pNomeArquivo = "IASC-ANEXOI_" & Format(dtp_IASC_MesAno_Ini.Value.Date, "yyyyMM") & "_" & Format(dtp_IASC_MesAno_Fim.Value.Date, "yyyyMM") & ".csv"
            Else
                pNomeArquivo = "OV_IASC-ANEXOI_" & Format(dtp_IASC_MesAno_Ini.Value.Date, "yyyyMM") & "_" & Format(dtp_IASC_MesAno_Fim.Value.Date, "yyyyMM") & ".csv"
            End If
        Else
            pNomeArquivo = "IASC-ANEXOI_" & Format(GetDataHoraMySQL(), "yyyyMMddHHmmss") & ".csv"
        End If
        '// Abre diálogo para selecionar o diretório
        If (sfd.ShowDialog() <> Windows.Forms.DialogResult.OK) Then Return False
        ' pCaminhoCsv changes only after OK; after a cancel it keeps the previous export's folder,
        ' but the caller exits on False anyway.
        pCaminhoCsv = sfd.SelectedPath
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvIASC", pCaminhoCsv)
        Return True
    End Function

    ''' <summary>
    ''' Writes one CSV row per row of iasc_tabela_1 for every month from dtp_IASC_MesAno_Ini to
    ''' dtp_IASC_MesAno_Fim, whatever the state of chk_IASC. Rows with the anexo1 flag take their
    ''' values from anexoi_total for codes starting with 20. For other codes they come from
    ''' anexoi_manifestacoes_total, with encerrada reported as procedente and 0 improcedentes.
    ''' Unflagged rows, and every row while chk_Ouvidoria is checked, are written with zeros.
    ''' </summary>
    Private Sub IASCResumidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IASCResumidoToolStripMenuItem.Click
        '// Declara variaveis locais
        Dim strCodigoEmpresa As String = ""
        Dim intAno As Integer = 0
        Dim intMes As Integer = 0
        Dim strMunicipio As String = ""
        Dim strIbge As String = ""
        Dim intTipologia As Integer = 0
        Dim strCodigoClassificacaoComercial As String = ""
        Dim blnTemConfig As Boolean = False
        Dim lngQtdRecebida As Long = 0
        Dim lngQtdProcedente As Long = 0
        Dim lngQtdImprocedente As Long = 0
        Dim dblPrazoMedio As Double = 0
        Dim strSQL As String = ""
        Dim r1 As New ADODB.Recordset
        Dim r2 As New ADODB.Recordset
        Dim Col As Integer = 1
        '// Cria estrutura do Excel
        If (Not CriaCabecalhoCsvIASC()) Then Exit Sub
        '// Prepara barra de progresso
        BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, DateDiff(DateInterval.Month, dtp_IASC_MesAno_Ini.Value.Date, dtp_IASC_MesAno_Fim.Value.Date) + 1)
        '// Formata competencias de inicial e final
        Dim intCompetencia_IASC_Inicial As Integer = CInt(Convert.ToInt64(Format(dtp_IASC_MesAno_Ini.Value, "yyyyMM")))
        Dim intCompetencia_IASC_Final As Integer = CInt(Convert.ToInt64(Format(dtp_IASC_MesAno_Fim.Value, "yyyyMM")))
        '// Repete tudo conforme o periodo
        For intAno_Mes As Integer = intCompetencia_IASC_Inicial To intCompetencia_IASC_Final
            '// Prepara SQL
            strSQL = "SELECT * FROM `iasc_tabela_1` ORDER BY `id` ASC "
            ' iasc_tabela_1 is read again for every month. Its id becomes the Tipologia column,
            ' and Col keeps counting across months, so each month appends a full block of rows.
            If (classMySQL.Consultar(strSQL, r1, True, True)) Then
                If (r1.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (r1.RecordCount > 0) Then
                        strCodigoEmpresa = CStr(GetConfig("aneel.codigo_distribuidora", "0000", "", ""))
                        ' A numeric company code loses its leading zeros through Int64: "00123"
                        ' becomes "123". Non-numeric text is kept as it is.
                        If (IsNumeric(strCodigoEmpresa)) Then strCodigoEmpresa = Convert.ToInt64(strCodigoEmpresa).ToString
                        ' The municipality, upper-cased, and the IBGE code both come from the
                        ' empresa row selected by intIdEmpresa.
                        strMunicipio = GetValorCampoTabela("cidade", "empresa", "id_empresa = " & intIdEmpresa, "", True).ToString.ToUpper
                        strIbge = CStr(GetValorCampoTabela("cod_cidade", "empresa", "id_empresa = " & intIdEmpresa, "", True))
                        '// Preenche informações
                        Do While (Not r1.EOF)
                            intTipologia = IIf(IsDBNull(r1.Fields("id").Value), 0, r1.Fields("id").Value)
                            strCodigoClassificacaoComercial = IIf(IsDBNull(r1.Fields("id_classificacao_comercial").Value), "", r1.Fields("id_classificacao_comercial").Value)
                            blnTemConfig = IIf(IsDBNull(r1.Fields("anexo1").Value), False, r1.Fields("anexo1").Value)
                            lngQtdRecebida = 0
                            lngQtdProcedente = 0
                            lngQtdImprocedente = 0
                            dblPrazoMedio = 0
                            If (blnTemConfig) Then
                                '// Prepara SQL para buscar a partir da tabela acumulada de diário para mensal
                                If (Strings.Left(strCodigoClassificacaoComercial, 2) = "20") Then
                                    '// Reclamacoes
                                    strSQL = "SELECT `id`, `ano_mes`, `id_classificacao_comercial`, `recebida`, `procedente`, `improcedente`, `prazo_medio` " & _
                                             "  FROM `anexoi_total` " & _
                                             " WHERE `ano_mes` = " & intAno_Mes & _
                                             "   AND `id_classificacao_comercial` = '" & strCodigoClassificacaoComercial & "'"
                                Else
                                    '// Manifestações
                                    strSQL = "SELECT `id`, `ano_mes`, `id_classificacao_comercial`, `recebida`, `encerrada` `procedente`, 0 `improcedente`, `prazo_medio` " & _
                                             "  FROM `anexoi_manifestacoes_total` " & _
                                             " WHERE `ano_mes` = " & intAno_Mes & _
                                             "   AND `id_classificacao_comercial` = '" & strCodigoClassificacaoComercial & "'"
                                End If
                                ' The SQL text is built even when chk_Ouvidoria is checked, but it
                                ' is executed only otherwise. r2 is closed only when it was
                                ' opened.
                                If (Not chk_Ouvidoria.Checked()) Then
                                    If (classMySQL.Consultar(strSQL, r2, True, True)) Then
                                        If (r2.State = ADODB.ObjectStateEnum.adStateOpen) Then
                                            If (r2.RecordCount > 0) Then
                                                lngQtdRecebida = IIf(IsDBNull(r2.Fields("recebida").Value), 0, r2.Fields("recebida").Value)
                                                lngQtdProcedente = IIf(IsDBNull(r2.Fields("procedente").Value), 0, r2.Fields("procedente").Value)
                                                lngQtdImprocedente = IIf(IsDBNull(r2.Fields("improcedente").Value), 0, r2.Fields("improcedente").Value)
                                                dblPrazoMedio = IIf(IsDBNull(r2.Fields("prazo_medio").Value), 0, r2.Fields("prazo_medio").Value)
                                            End If
                                            r2.Close()
                                        End If
                                    End If
                                End If
                            End If
                            exc_arq.Worksheets("Plan1").Cells(Col, 0).Value = strCodigoEmpresa
                            ' Year and month come from the digits of the competence: 202403 gives
                            ' 2024 and 3.
                            exc_arq.Worksheets("Plan1").Cells(Col, 1).Value = Convert.ToInt64(Strings.Left(CStr(intAno_Mes), 4))
                            exc_arq.Worksheets("Plan1").Cells(Col, 2).Value = Convert.ToInt64(Strings.Right(CStr(intAno_Mes), 2))
                            exc_arq.Worksheets("Plan1").Cells(Col, 3).Value = strMunicipio
                            exc_arq.Worksheets("Plan1").Cells(Col, 4).Value = strIbge
                            exc_arq.Worksheets("Plan1").Cells(Col, 5).Value = intTipologia
                            exc_arq.Worksheets("Plan1").Cells(Col, 6).Value = lngQtdRecebida
                            exc_arq.Worksheets("Plan1").Cells(Col, 7).Value = lngQtdProcedente
                            exc_arq.Worksheets("Plan1").Cells(Col, 8).Value = lngQtdImprocedente
                            exc_arq.Worksheets("Plan1").Cells(Col, 9).Value = Format(dblPrazoMedio, "#,##0.00")
                            Col += 1
                            r1.MoveNext()
                        Loop
                    End If
                    r1.Close()
                End If
            End If
            ' Competences are plain integers, so after month 12 the loop variable is set to the
            ' next year's 00, and the For step then lands on 01: 202312 becomes 202400 and then
            ' 202401. Without this jump the loop would pass through 202313 to 202399.
            If (CDbl(Strings.Right(CStr(intAno_Mes), 2)) = 12) Then
                intAno_Mes = CInt(Convert.ToInt64(CDbl(Strings.Left(CStr(intAno_Mes), 4)) + 1 & "00"))
            End If
            BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
        Next
        '// Salva o arquivo
        exc_arq.SaveCsv((pCaminhoCsv & "\" & pNomeArquivo), CsvType.SemicolonDelimited)
        ' The file is read back and rewritten as UTF-8 with a byte-order mark, whereas z_Gera_Csv
        ' rewrites its file as UTF-16.
        System.IO.File.WriteAllText((pCaminhoCsv & "\" & pNomeArquivo), System.IO.File.ReadAllText((pCaminhoCsv & "\" & pNomeArquivo)), Encoding.UTF8)
        MsgBox("Arquivo CSV gerado com sucesso!", MsgBoxStyle.Information, pstrSistema)
    End Sub

    Private Sub IASCCompletoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IASCCompletoToolStripMenuItem.Click

    End Sub

    Private Function SqlIASC() As String
        '// Declara variaveis locais
        Dim pstrSQL As String = ""

        Return pstrSQL
    End Function

    ''' <summary>
    ''' Both IASC pickers follow the checkbox through the late-bound sender.Checked, so they can be
    ''' edited only while chk_IASC is checked.
    ''' </summary>
    Private Sub chk_IASC_CheckedChanged(sender As Object, e As EventArgs) Handles chk_IASC.CheckedChanged
        dtp_IASC_MesAno_Ini.Enabled = sender.Checked
        dtp_IASC_MesAno_Fim.Enabled = sender.Checked
    End Sub
End Class
