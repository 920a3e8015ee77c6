' Builds the Annex III commercial service quality report for a chosen month, either as a Crystal
' Reports preview or as a semicolon-delimited CSV. On load the form creates the persistent
' anexoiii_ressarcimento table if it is missing, copies the anexoiii rows into the session
' temporary table tmp_relatorio_atendimento and fills the grid. Imprimir then rebuilds that
' temporary table with a narrower layout and feeds it one row per regulatory deadline through
' GravaQuantidadesProtocolo. It ends by either saving the workbook or reading the table back,
' ordered by ordem, for the report. The shared flag booExportar, together with exc_arq, pintLinha,
' pCaminhoCsv and pNomeArquivo, switches Imprimir between the two outputs, and in export mode
' CriaCabecalhoCsv must succeed before any rows are produced.
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports GemBox.Spreadsheet
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Environment
Imports Modulos
Imports Apoio.UI


Partial Public Class frmRelatorioAnexo3QualidadeAtendimento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows a wait form for the whole run and closes it on every return path, including both early
    ''' exits. In export mode booExportar is cleared once the CSV is written or the folder dialog is
    ''' cancelled, so the next call defaults to the preview.
    ''' </summary>
    Private Sub Imprimir()
        Dim CrR As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim mFiltro As String = ""
        Dim dtPsq As New DateTime
        Dim dtTermino As New DateTime
        Dim frmA As frmAguarde
        Dim rs As New ADODB.Recordset

        ' The period starts at midnight on day 1 of the month picked in dtpMesAno, and the
        ' picker's own day and time are ignored. Here both dates only feed the report subtitle.
        dtPsq = New DateTime(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1, 0, 0, 0)
        ' DateSerial with day 0 of the following month resolves to the last day of the selected
        ' month, so a 30-day month yields day 30; for December, month 13 rolls into the next year
        ' and day 0 steps back to the 31st. The date is formatted and re-parsed so the time can be
        ' forced to 23:59:59, which makes the range cover the whole last day.
        dtTermino = Convert.ToDateTime(Microsoft.VisualBasic.Strings.Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month + 1, 0), "yyyy-MM-dd") & " 23:59:59")

        frmA = New frmAguarde
        frmA.Show(Me)

        If booExportar Then
            ' CriaCabecalhoCsv writes the headers into row 0 of a new workbook, so the first free
            ' row is 1.
            pintLinha = 1
            ' Cancelling the folder dialog aborts the run before anything is deleted or created in
            ' the database.
            If Not CriaCabecalhoCsv() Then
                booExportar = False
                frmA.Close()
                Exit Sub
            End If
        End If

        If Not booExportar Then
            ' Only the preview path clears the month's reimbursement rows, and only those with
            ' enviado = 0, so rows already sent survive a rerun. The yyyyMM format turns the
            ' picked month into year times 100 plus month, matching the six-digit anomes column.
            Call classMySQL.Executar("DELETE FROM `anexoiii_ressarcimento` WHERE `enviado` = 0 AND `anomes` = " & Format(dtpMesAno.Value, "yyyyMM"))
        End If

        ' Both a temporary and a regular table of this name are dropped so that the CREATE ... IF
        ' NOT EXISTS below really creates this narrow layout. Otherwise the wider table built by
        ' CriaTabelaTemporaria would be kept and reused.
        Call classMySQL.Executar("DROP TEMPORARY TABLE IF EXISTS `tmp_relatorio_atendimento` ")

        Call classMySQL.Executar("DROP TABLE IF EXISTS `tmp_relatorio_atendimento` ")

        ' Holds one row per deadline rule with its count, average time, count above the limit and
        ' valor. ordem defaults to 1 and drives the ORDER BY of the preview query.
        mFiltro = "CREATE TEMPORARY TABLE IF NOT EXISTS `tmp_relatorio_atendimento` ("
        mFiltro &= "  `ordem` int(11) DEFAULT 1, "
        mFiltro &= "  `descricao` text, "
        mFiltro &= "  `artigo` varchar(255) DEFAULT NULL, "
        mFiltro &= "  `padrao` varchar(255) DEFAULT NULL, "
        mFiltro &= "  `quantidade` double DEFAULT NULL, "
        mFiltro &= "  `prazo_medio` double DEFAULT NULL, "
        mFiltro &= "  `quantidade_maior` double DEFAULT NULL, "
        mFiltro &= "  `valor` double DEFAULT NULL "
        mFiltro &= ") ENGINE=InnoDB DEFAULT CHARSET=latin1; "
        Call classMySQL.Executar(mFiltro)

        ' Disabled whenever the month is regenerated, in both export and preview runs.
        tsbRessarcir.Enabled = False

        ' chkModAneel chooses between the full regulatory wording and short labels. Both branches
        ' emit 28 rows numbered 1 to 28 by the last argument, with the same other arguments per
        ' rule. The short layout moves the five art. 34 and art. 37 works rows from orders 9–13 to
        ' 24–28.
        If Not chkModAneel.Checked Then

            ' The sixth argument restates the number in the printed standard, e.g. "3 dias úteis"
            ' with "3" and "24 horas" with "24". The fifth argument is DU, DC or HS, and HS
            ' appears only on the hour-based rows. The seventh and eighth carry the U/R area and
            ' A/B group named in the description, and are empty when the rule applies to all.
            Call GravaQuantidadesProtocolo("", "Prazo máximo para informar ao interessado o resultado da análise do projeto após sua apresentação.", "art. 27-B", "30 dias", "DU", "30", "", "", 1)
            Call GravaQuantidadesProtocolo("", "Prazo máximo para reanálise do projeto quando de reprovação por falta de informação da distribuidora na análise anterior.", "art. 27-B", "10 dias", "DU", "10", "", "", 2)
            Call GravaQuantidadesProtocolo("30.01.01", "Prazo máximo de vistoria de unidade consumidora, localizada em área urbana.", "art. 30", "3 dias úteis", "DU", "3", "U", "", 3)
            Call GravaQuantidadesProtocolo("30.01.01", "Prazo máximo de vistoria de unidade consumidora, localizada em área rural.", "art. 30", "5 dias úteis", "DU", "5", "R", "", 4)
            Call GravaQuantidadesProtocolo("30.01", "Prazo máximo de ligação de unidade consumidora do grupo B, localizada em área urbana, a partir da data da aprovação das instalações.", "art. 31", "2 dias úteis", "DU", "2", "U", "B", 5)
            Call GravaQuantidadesProtocolo("30.01", "Prazo máximo de ligação de unidade consumidora do grupo B, localizada em área rural, a partir da data da aprovação das instalações.", "art. 31", "5 dias úteis", "DU", "5", "R", "B", 6)
            Call GravaQuantidadesProtocolo("30.01", "Prazo máximo de ligação de unidade consumidora do grupo A, a partir da data da aprovação das instalações.", "art. 31", "7 dias úteis", "DU", "7", "", "A", 7)
            Call GravaQuantidadesProtocolo("", "Prazo máximo para elaborar os estudos, orçamentos e projetos e informar ao interessado, por escrito, quando da necessidade de realização de obras para viabilização do fornecimento.", "art. 32", "30 dias", "DC", "30", "", "", 8)
            Call GravaQuantidadesProtocolo("", "Prazo máximo de conclusão das obras, na rede de distribuição aérea de tensão secundária, incluindo a instalação ou substituição de posto de transformação.", "art.34", "60 dias", "DC", "60", "", "", 9)
            Call GravaQuantidadesProtocolo("", "Prazo máximo de conclusão das obras com dimensão de até 1 (um) quilômetro na rede de distribuição aérea de tensão primária, incluindo nesta distância a complementação de fases na rede existente e as obras do inciso I do art. 34.", "art.34", "120 dias", "DC", "120", "", "", 10)
            ' This is the only rule without a fixed term: its standard is the distributor's
            ' schedule and its numeric limit is "0".
            Call GravaQuantidadesProtocolo("", "Prazo máximo de conclusão das obras não abrangidas nos incisos I e II do art. 34.", "art.34", "Cronograma da distribuidora", "DC", "0", "", "", 11)
            Call GravaQuantidadesProtocolo("", "Prazo máximo para informar ao interessado o resultado do comissionamento das obras após sua solicitação.", "art.37", "30 dias", "DC", "30", "", "", 12)
            Call GravaQuantidadesProtocolo("", "Prazo máximo para novo comissionamento das obras quando de reprovação por falta de informação da distribuidora no comissionamento anterior.", "art.37", "10 dias", "DC", "10", "", "", 13)
            Call GravaQuantidadesProtocolo("30.10", "Prazo máximo para substituição do medidor e demais equipamentos de medição após a data de constatação da deficiência, com exceção para os casos previstos no art. 72.", "art. 115", "30 dias", "DC", "30", "", "", 14)
            Call GravaQuantidadesProtocolo("", "Prazo máximo para comunicar, por escrito, o resultado da reclamação ao consumidor referente à discordância em relação à cobrança ou devolução de diferenças apuradas.", "art. 133", "15 dias", "DC", "15", "", "", 15)
            Call GravaQuantidadesProtocolo("30.07", "Prazo máximo para o atendimento de solicitações de aferição dos medidores e demais equipamentos de medição.", "art. 137", "30 dias", "DC", "30", "", "", 16)
            Call GravaQuantidadesProtocolo("", "Prazo máximo para religação, sem ônus para o consumidor, quando constatada a suspensão indevida do fornecimento.", "art. 176", "4 horas", "HS", "4", "", "", 17)
            Call GravaQuantidadesProtocolo("30.02.01", "Prazo máximo de atendimento a pedidos de religação para unidade consumidora localizada em área urbana, quando cessado o motivo da suspensão.", "art. 176", "24 horas", "HS", "24", "U", "", 18)
            Call GravaQuantidadesProtocolo("30.02.01", "Prazo máximo de atendimento a pedidos de religação para unidade consumidora localizada em área rural, quando cessado o motivo da suspensão.", "art. 176", "48 horas", "HS", "48", "R", "", 19)
            Call GravaQuantidadesProtocolo("30.02.02", "Prazo máximo de atendimento a pedidos de religação de urgência em área urbana, quando cessado o motivo da suspensão.", "art. 176", "4 horas", "HS", "4", "U", "", 20)
            Call GravaQuantidadesProtocolo("30.02.02", "Prazo máximo de atendimento a pedidos de religação de urgência em área rural, quando cessado o motivo da suspensão.", "art. 176", "8 horas", "HS", "8", "R", "", 21)
            ' Classification code 20 is shared by two rules with different limits, 5 working days
            ' and 15 days, so a code alone does not identify a rule; 20.08 below is likewise
            ' shared by four rules.
            Call GravaQuantidadesProtocolo("20", "Prazo máximo para solução de reclamação do consumidor, observando-se as condições específicas e os prazos de execução de cada situação, sempre que previstos em normas e regulamentos editados pelo Poder Concedente e pela ANEEL, com exceção das reclamações que implicarem realização de visita técnica ao consumidor ou avaliação referente à danos não elétricos reclamados.", "art. 197", "5 dias úteis", "DU", "5", "", "", 22)
            Call GravaQuantidadesProtocolo("20", "Prazo máximo para solução de reclamação, nas situações onde seja necessária a realização de visita técnica ao consumidor.", "art. 197", "15 dias", "DC", "15", "", "", 23)
            Call GravaQuantidadesProtocolo("", "Prazo máximo para informar por escrito ao consumidor a relação de todos os seus atendimentos comerciais.", "art. 199", "30 dias", "DC", "30", "", "", 24)
            Call GravaQuantidadesProtocolo("20.08", "Prazo máximo para verificação de equipamento em processo de ressarcimento de dano elétrico.", "art. 206", "10 dias", "DC", "10", "", "", 25)
            Call GravaQuantidadesProtocolo("20.08", "Prazo máximo para verificação de equipamento utilizado no acondicionamento de alimentos perecíveis ou de medicamentos em processo de ressarcimento de dano elétrico.", "art. 206", "1 dia útil", "DU", "1", "", "", 26)
            Call GravaQuantidadesProtocolo("20.08", "Prazo máximo para informar ao consumidor o resultado da solicitação de ressarcimento por meio de documento padronizado e do meio de comunicação escolhido, contados a partir da data da verificação ou, na falta desta, a partir da data da solicitação de ressarcimento.", "art. 207", "15 dias", "DC", "15", "", "", 27)
            Call GravaQuantidadesProtocolo("20.08", "Prazo máximo para efetuar o ressarcimento por meio do pagamento em moeda corrente, conserto ou substituição do equipamento danificado, contados do vencimento do prazo disposto no art. 207 ou da resposta, o que ocorrer primeiro.", "art. 208", "20 dias", "DC", "20", "", "", 28)

        Else

            ' These are the same 28 rules as above with short labels; only the descriptions and
            ' ordem positions differ.
            Call GravaQuantidadesProtocolo("", "Análise de Projeto", "art. 27-B", "30 dias", "DU", "30", "", "", 1)
            Call GravaQuantidadesProtocolo("", "Reanálise do projeto", "art. 27-B", "10 dias", "DU", "10", "", "", 2)
            Call GravaQuantidadesProtocolo("30.01.01", "Vistoria, UC, área urbana.", "art. 30", "3 dias úteis", "DU", "3", "U", "", 3)
            Call GravaQuantidadesProtocolo("30.01.01", "Vistoria, UC, área rural.", "art. 30", "5 dias úteis", "DU", "5", "R", "", 4)
            Call GravaQuantidadesProtocolo("30.01", "Ligação, UC, grupo B, área urbana.", "art. 31", "2 dias úteis", "DU", "2", "U", "B", 5)
            Call GravaQuantidadesProtocolo("30.01", "Ligação, UC, grupo B, área rural", "art. 31", "5 dias úteis", "DU", "5", "R", "B", 6)
            Call GravaQuantidadesProtocolo("30.01", "Ligação, UC, grupo A.", "art. 31", "7 dias úteis", "DU", "7", "", "A", 7)
            Call GravaQuantidadesProtocolo("", "Elaborar os estudos, orçamentos e projetos e informar ao interessado.", "art. 32", "30 dias", "DC", "30", "", "", 8)
            Call GravaQuantidadesProtocolo("30.10", "Substituição de medidor/equipamentos de medição com deficiência.", "art. 115", "30 dias", "DC", "30", "", "", 9)
            Call GravaQuantidadesProtocolo("", "Tratar reclamação sobre cobrança / devolução de diferenças apuradas.", "art. 133", "15 dias", "DC", "15", "", "", 10)
            Call GravaQuantidadesProtocolo("30.07", "Aferição dos medidores / equipamentos de medição.", "art. 137", "30 dias", "DC", "30", "", "", 11)
            Call GravaQuantidadesProtocolo("", "Religação, suspensão indevida.", "art. 176", "4 horas", "HS", "4", "", "", 12)
            Call GravaQuantidadesProtocolo("30.02.01", "Religação, área urbana.", "art. 176", "24 horas", "HS", "24", "U", "", 13)
            Call GravaQuantidadesProtocolo("30.02.01", "Religação, área rural.", "art. 176", "48 horas", "HS", "48", "R", "", 14)
            Call GravaQuantidadesProtocolo("30.02.02", "Religação de urgência, área urbana.", "art. 176", "4 horas", "HS", "4", "U", "", 15)
            Call GravaQuantidadesProtocolo("30.02.02", "Religação de urgência, área rural.", "art. 176", "8 horas", "HS", "8", "R", "", 16)
            Call GravaQuantidadesProtocolo("20", "Solução de reclamação, caso geral.", "art. 197", "5 dias úteis", "DU", "5", "", "", 17)
            Call GravaQuantidadesProtocolo("20", "Solução de reclamação, com visita técnica.", "art. 197", "15 dias", "DC", "15", "", "", 18)
            Call GravaQuantidadesProtocolo("", "Prestar informação sobre os atendimentos comerciais.", "art. 199", "30 dias", "DC", "30", "", "", 19)
            Call GravaQuantidadesProtocolo("20.08", "Verificação de equipamento, ressarcimento de dano elétrico.", "art. 206", "10 dias", "DC", "10", "", "", 20)
            Call GravaQuantidadesProtocolo("20.08", "Verif. de equip., acond. de alimentos perecíveis/medicamentos, ressarcimento de dano elétrico.", "art. 206", "1 dia útil", "DU", "1", "", "", 21)
            Call GravaQuantidadesProtocolo("20.08", "Resultado da solicitação de ressarcimento.", "art. 207", "15 dias", "DC", "15", "", "", 22)
            Call GravaQuantidadesProtocolo("20.08", "Efetuar o ressarcimento de danos.", "art. 208", "20 dias", "DC", "20", "", "", 23)

            ' In this layout the works and commissioning rules come last, at orders 24 to 28,
            ' instead of in article order.
            Call GravaQuantidadesProtocolo("", "Conclusão das obras, na rede tensão secundária.", "art.34", "60 dias", "DC", "60", "", "", 24)
            Call GravaQuantidadesProtocolo("", "Conclusão das obras de até 1 km na rede de tensão primária.", "art.34", "120 dias", "DC", "120", "", "", 25)
            ' This is the same schedule-based rule with limit "0" as in the full layout.
            Call GravaQuantidadesProtocolo("", "Conclusão das obras não abrangidas nos incisos I e II do art. 34.", "art.34", "Cronograma da distribuidora", "DC", "0", "", "", 26)
            Call GravaQuantidadesProtocolo("", "Comissionamento das obras.", "art.37", "30 dias", "DC", "30", "", "", 27)
            Call GravaQuantidadesProtocolo("", "Novo comissionamento quando de reprovação.", "art.37", "10 dias", "DC", "10", "", "", 28)

        End If

        If booExportar Then

            ' The workbook in exc_arq, whose header CriaCabecalhoCsv wrote, is saved as
            ' semicolon-delimited text into the folder chosen there.
            exc_arq.SaveCsv(pCaminhoCsv & "\" & pNomeArquivo, CsvType.SemicolonDelimited)

            ' The file is read back and rewritten with Encoding.UTF8, which places a UTF-8
            ' byte-order mark at the start. Readers that honour the mark then decode accented
            ' headers such as Código as UTF-8.
            File.WriteAllText(pCaminhoCsv & "\" & pNomeArquivo, File.ReadAllText(pCaminhoCsv & "\" & pNomeArquivo), Encoding.UTF8)

            booExportar = False

            MsgBox("Arquivo CSV gerado com sucesso!", MsgBoxStyle.Information, classPrincipal.pstrSistema)

        Else

            ' A MySQL temporary table is visible only to the session that created it, so this
            ' query sees the rows only if classMySQL runs it on the same connection that built and
            ' filled the table.
            mFiltro = "SELECT * "
            mFiltro &= "FROM tmp_relatorio_atendimento ORDER BY `ordem` ASC"
            If classMySQL.Consultar(mFiltro, rs) Then
                If rs.RecordCount > 0 Then
                    Try
                        ' The report definition is loaded from the rel folder under the
                        ' application directory. If it cannot be loaded, the error text is shown
                        ' and the method leaves without opening the viewer.
                        CrR.Load(My.Application.Info.DirectoryPath & "\rel\RelQualidadeAtendimento.rpt")
                    Catch ex As Exception
                        MsgBox("Não foi possível localizar o arquivo `RelQualidadeAtendimento.rpt`!" & ex.Message, MsgBoxStyle.Critical, Nothing)
                        frmA.Close()
                        Exit Sub
                    End Try
                    ' The ADO recordset itself becomes the report's data source.
                    CrR.SetDataSource(rs)

                    ' The header subreport receives the title and a subtitle giving the period,
                    ' with start and end formatted down to the second.
                    CrR.Subreports("cab_retrato.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("Anexo III - Relatório da Qualidade do Atendimento Comercial", "Período de " & Format(dtPsq, "dd/MM/yyyy HH:mm:ss") & " até " & Format(dtTermino, "dd/MM/yyyy HH:mm:ss"), ""))

                    ' The viewer opens modeless and owned by this form, so Imprimir carries on and
                    ' closes the wait form straight away.
                    Dim frmR As New Apoio.UI.frmRelatorio
                    frmR.cryRpt = CrR
                    frmR.Show(Me)

                Else
                    MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation, Nothing)
                End If
            Else
                MsgBox("Erro ao consultar!", MsgBoxStyle.Critical, Nothing)
            End If

            rs.Close()

        End If

        frmA.Close()

    End Sub

    ''' <summary>
    ''' The print button runs ImprimirNovo, not the Imprimir routine above.
    ''' </summary>
    Private Sub tsbImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbImprimir.Click
        ImprimirNovo()
    End Sub

    Private Sub frmRelatorioAnexo3QualidadeAtendimento_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' This is only a warning: e.Cancel is never set, so pending reimbursements are reported
        ' and the form still closes.
        Dim mMsgRessarcimento As String = BuscaRessarcimentosNaoEnviados()

        If Not mMsgRessarcimento.Trim = "" Then
            MsgBox(mMsgRessarcimento, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
        End If

    End Sub

    ''' <summary>
    ''' Setup runs in this order: the wait form is shown, the reimbursement table is ensured,
    ''' CriaTabelaTemporaria runs, and then the grid loads. The pending-reimbursement message
    ''' appears only after the wait form has closed.
    ''' </summary>
    Private Sub frmRelQualidadeAtendimento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mSql As String = ""
        Dim mMsg As String = ""
        Dim mSqlCreateTable As String = ""
        Dim dtp As DateTime
        Dim frmA As New frmAguarde
        Dim rs As New ADODB.Recordset

        ' The default month comes from the database server's clock, not the workstation's.
        dtp = classPrincipal.GetDataHoraMySQL()

        frmA.Show(Me)

        ' The form must be shown with an owner; otherwise Me.Owner is Nothing and this line
        ' throws.
        Me.Icon = Me.Owner.Icon

        ' The default selection is day 1 of the server's current month.
        dtpMesAno.Value = DateSerial(dtp.Year, dtp.Month, 1)

        ' The message is captured here but shown at the end, with three numbered instructions
        ' appended.
        mMsg = BuscaRessarcimentosNaoEnviados()

        ' This is the persistent table of reimbursements per month. Its primary key of anomes,
        ' id_consumidor, id_uc and sequencia_os allows one row per service-order sequence per
        ' consumer unit in a month. enviado and data_envio mark rows already sent, and the delete
        ' in Imprimir leaves those rows alone.
        mSqlCreateTable = "CREATE TABLE IF NOT EXISTS `anexoiii_ressarcimento`("
        mSqlCreateTable &= "  `anomes`                int(6)  NOT NULL DEFAULT '0',"
        mSqlCreateTable &= "  `id_consumidor`         int(11) NOT NULL DEFAULT '0',"
        mSqlCreateTable &= "  `id_uc`                 int(11) NOT NULL DEFAULT '0',"
        mSqlCreateTable &= "  `sequencia_os`          bigint(1) NOT NULL DEFAULT '0',"
        mSqlCreateTable &= "  `cons_id`               int(11) NOT NULL DEFAULT '0',"
        mSqlCreateTable &= "  `unid_id`               int(11) NOT NULL DEFAULT '0',"
        mSqlCreateTable &= "  `zona`                  varchar(3) NOT NULL DEFAULT '000',"
        mSqlCreateTable &= "  `livro`                 varchar(2) NOT NULL DEFAULT '00',"
        mSqlCreateTable &= "  `conta`                 varchar(6) NOT NULL DEFAULT '000000',"
        mSqlCreateTable &= "  `id_codigo`             bigint(20) NOT NULL DEFAULT '0',"
        mSqlCreateTable &= "  `descricao`             varchar(255) DEFAULT '',"
        mSqlCreateTable &= "  `valor`                 double NOT NULL DEFAULT '0.00',"
        mSqlCreateTable &= "  `referencia`            varchar(255) NOT NULL DEFAULT '',"
        mSqlCreateTable &= "  `id_usuario`            bigint(20) DEFAULT NULL,"
        mSqlCreateTable &= "  `data_hora_usuario`     datetime DEFAULT NULL,"
        mSqlCreateTable &= "  `id_class_comercial`    varchar(10) DEFAULT NULL,"
        mSqlCreateTable &= "  `descr_class_comercial` varchar(255) DEFAULT NULL,"
        mSqlCreateTable &= "  `protocolo`             bigint(20) NOT NULL DEFAULT '0',"
        mSqlCreateTable &= "  `sub_protocolo`         int(11) NOT NULL DEFAULT '0',"
        mSqlCreateTable &= "  `enviado`               tinyint(1) NOT NULL DEFAULT '0',"
        mSqlCreateTable &= "  `data_envio`            datetime DEFAULT NULL,"
        mSqlCreateTable &= "PRIMARY KEY(`anomes`,`id_consumidor`,`id_uc`,`sequencia_os`),"
        mSqlCreateTable &= "KEY keycons_id (`cons_id`),"
        mSqlCreateTable &= "KEY keyunid_id (`unid_id`),"
        mSqlCreateTable &= "KEY keyzona (`zona`),"
        mSqlCreateTable &= "KEY keylivro (`livro`),"
        mSqlCreateTable &= "KEY keyconta (`conta`),"
        mSqlCreateTable &= "KEY keyid_codigo (`id_codigo`),"
        mSqlCreateTable &= "KEY keyenviado (`enviado`)"
        mSqlCreateTable &= ")ENGINE=InnoDB DEFAULT CHARSET=latin1;"

        classMySQL.dbConnection.Execute(mSqlCreateTable)

        CriaTabelaTemporaria()

        ' 414 matches the id_modelo default of the temporary table created just before.
        CarregaDataGridView(414)

        frmA.Close()

        If Not mMsg.Trim = "" Then
            MsgBox(mMsg & vbCrLf & _
                   vbCrLf & _
                   "1) Informe o mês e ano indicado acima." & vbCrLf & _
                   "2) Clique em pesquisar." & vbCrLf & _
                   "3) Clique em ressarcir.", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
        End If

    End Sub

    ''' <summary>
    ''' Recreates tmp_relatorio_atendimento as a session temporary table in the wide layout and
    ''' copies every anexoiii row into it. The layout adds classification, standard type, limit,
    ''' area and group columns. The column list is taken from anexoiii, so each of its columns must
    ''' also exist here under the same name, or the INSERT fails.
    ''' </summary>
    Private Sub CriaTabelaTemporaria()

        Dim mSql As String = ""
        Dim mFiltro As String = ""
        Dim rs As New ADODB.Recordset
        Dim I As Integer

        ' A temporary and a regular table of this name are both dropped, because the CREATE
        ' TEMPORARY below has no IF NOT EXISTS and would fail if a temporary one remained.
        Call classMySQL.Executar("DROP TEMPORARY TABLE IF EXISTS `tmp_relatorio_atendimento` ")

        classMySQL.dbConnection.Execute("DROP TABLE IF EXISTS `tmp_relatorio_atendimento` ")

        mFiltro = "CREATE TEMPORARY TABLE `tmp_relatorio_atendimento` ("
        mFiltro &= "  `id` int(11) NOT NULL AUTO_INCREMENT,"
        mFiltro &= "  `id_modelo` int(11) NOT NULL DEFAULT '414',"
        mFiltro &= "  `id_classificacao_comercial` varchar(10) NOT NULL DEFAULT '',"
        mFiltro &= "  `descricao` text,"
        mFiltro &= "  `artigo` varchar(10) DEFAULT '',"
        mFiltro &= "  `padrao` varchar(30) DEFAULT '',"
        mFiltro &= "  `tipo_padrao` char(2) DEFAULT '',"
        mFiltro &= "  `prazo` char(3) DEFAULT '',"
        mFiltro &= "  `ti` char(1) DEFAULT '',"
        mFiltro &= "  `grupo` char(1) DEFAULT '',"
        mFiltro &= "  `ordem` int(11) NOT NULL DEFAULT '0',"
        mFiltro &= "  `quantidade` double DEFAULT NULL, "
        mFiltro &= "  `prazo_medio` double DEFAULT NULL, "
        mFiltro &= "  `quantidade_maior` double DEFAULT NULL, "
        mFiltro &= "  `valor` double DEFAULT NULL, "
        mFiltro &= "  PRIMARY KEY (`id`),"
        mFiltro &= "  KEY `idx_id_classificacao_comercial` (`id_classificacao_comercial`),"
        mFiltro &= "  KEY `idx_ordem` (`ordem`),"
        mFiltro &= "  KEY `idx_id_modelo` (`id_modelo`)"
        mFiltro &= ") ENGINE=InnoDB DEFAULT CHARSET=latin1"

        classMySQL.dbConnection.Execute(mFiltro)

        ' SELECT * is used only to learn the column names; its rows are fetched but not read, and
        ' the copy itself happens on the server in one INSERT ... SELECT.
        mFiltro = "SELECT * FROM `anexoiii` "
        If classMySQL.Consultar(mFiltro, rs) Then
            With rs
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    ' An empty anexoiii skips the INSERT and leaves the temporary table empty.
                    If .RecordCount > 0 Then
                        mSql = ""
                        For I = 0 To .Fields.Count - 1
                            ' Builds a comma-separated list: the comma is prepended only once mSql
                            ' is non-empty, so fields a, b and c give "a,b,c".
                            mSql &= IIf(Not mSql.Trim = "", ",", "") & .Fields(I).Name ' monta os campos
                        Next
                        ' The same list on both sides keeps source and target columns aligned by
                        ' name rather than by position.
                        mFiltro = "INSERT INTO `tmp_relatorio_atendimento` (" & mSql & ") (SELECT " & mSql & " FROM `anexoiii`) "
                        classMySQL.dbConnection.Execute(mFiltro)
                    End If
                    .Close()
                End If
            End With
        End If

        ' The city combo is refilled after the copy on every call.
        CarregaComboCidade()

    End Sub

    Private Sub tsbExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Starts a new workbook with the header row, asks for the target folder, and sets the file
    ''' name used by the export. Returns False when the folder dialog is cancelled.
    ''' </summary>
    Private Function CriaCabecalhoCsv() As Boolean

        Dim mCaminho As Object

        ' A fresh ExcelFile replaces any earlier workbook, so each export starts from a single
        ' empty sheet, Plan1.
        exc_arq = New ExcelFile

        exc_arq.Worksheets.Add("Plan1")

        ' The header fills row 0 across columns 0 to 20, which is why Imprimir starts pintLinha at
        ' 1.
        exc_arq.Worksheets("Plan1").Cells(0, 0).Value = "Código"
        exc_arq.Worksheets("Plan1").Cells(0, 1).Value = "Tipo"
        exc_arq.Worksheets("Plan1").Cells(0, 2).Value = "Prazo"
        exc_arq.Worksheets("Plan1").Cells(0, 3).Value = "Região"
        exc_arq.Worksheets("Plan1").Cells(0, 4).Value = "Nome"
        exc_arq.Worksheets("Plan1").Cells(0, 5).Value = "Cidade"
        exc_arq.Worksheets("Plan1").Cells(0, 6).Value = "Sequência"
        exc_arq.Worksheets("Plan1").Cells(0, 7).Value = "Protocolo"
        exc_arq.Worksheets("Plan1").Cells(0, 8).Value = "Zona"
        exc_arq.Worksheets("Plan1").Cells(0, 9).Value = "Livro"
        exc_arq.Worksheets("Plan1").Cells(0, 10).Value = "Conta"
        exc_arq.Worksheets("Plan1").Cells(0, 11).Value = "Grupo"
        exc_arq.Worksheets("Plan1").Cells(0, 12).Value = "Solicitação"
        exc_arq.Worksheets("Plan1").Cells(0, 13).Value = "Conclusão"
        exc_arq.Worksheets("Plan1").Cells(0, 14).Value = "Dia Rea"
        exc_arq.Worksheets("Plan1").Cells(0, 15).Value = "Pri Vis"
        exc_arq.Worksheets("Plan1").Cells(0, 16).Value = "Seg Vis"
        exc_arq.Worksheets("Plan1").Cells(0, 17).Value = "EUSD"
        exc_arq.Worksheets("Plan1").Cells(0, 18).Value = "PP"
        exc_arq.Worksheets("Plan1").Cells(0, 19).Value = "PV"
        ' The header of column 20 is the formula text itself, stored as a plain string label.
        exc_arq.Worksheets("Plan1").Cells(0, 20).Value = "((EUSD / 730) * (PV / PP)) * 100"


        ' The last folder used is read from the current user's registry. A missing value returns
        ' the default "". A missing key makes GetValue return Nothing, which VB compares equal to
        ' "", so no folder is preset in either case.
        mCaminho = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", "")
        If mCaminho <> "" Then
            sfd.SelectedPath = mCaminho
        End If

        ' The name carries the database server's time to the second as 14 digits after the prefix.
        ' It is assigned even when the dialog is then cancelled.
        pNomeArquivo = "QualidadeAtendimento_" & Format(classPrincipal.GetDataHoraMySQL(), "yyyyMMddHHmmss") & ".csv"

        ' The folder chosen becomes the export folder and is stored for next time; Cancel stops the
        ' export.
        If sfd.ShowDialog() <> DialogResult.OK Then Return False
        pCaminhoCsv = sfd.SelectedPath

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", pCaminhoCsv)
        Return True

    End Function

End Class
