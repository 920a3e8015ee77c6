' Holds two MySQL helpers for the indicators form. One counts rows in the billing database's nf
' table flagged micro_geracao = 1 for a given group, unit and billing month. The other creates the
' indger_tom_sub table when it is absent. Neither calls the other. The query helper opens its own
' recordset through Consultar and closes it in a Finally block. The table helper sends its
' statement straight through dbConnection, so that connection must be usable when it runs.
Imports System.Data.OleDb
Imports Relatorio.UI
Imports Modulos
Imports Apoio.UI.tsNumericTextBox
Imports Modulos.classMySQL
Imports Modulos.classPrincipal
Imports System.Text.StringBuilder
Imports GemBox.Spreadsheet
Imports Modulos.classWorkbook


Partial Public Class frmGeraIndicadoresGerenciais
    Inherits System.Windows.Forms.Form

#Region "Variaveis globais"
#End Region

    ''' <summary>
    ''' Returns True only when the count of matching nf rows is above zero. A failed query, an
    ''' unopened recordset, an empty result, a NULL count or any exception all give False, so a
    ''' caller cannot tell an error from a real absence of rows.
    ''' </summary>
    Private Function Valid_Micro_Gerador(ByVal AnoMes As Integer, ByVal UnidId As Long, ByVal Grupo As String) As Boolean
        Dim qtde As Double = 0
        Dim ret As Boolean = False
        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset
        Try
            ' Grupo goes in as a quoted literal, with backslashes doubled and then single quotes
            ' doubled so the value stays inside the MySQL string. For example, A'B\C becomes
            ' A''B\\C. UnidId and AnoMes are numeric and go in unquoted, and strBD_FatWin supplies
            ' the schema name that qualifies the nf table.
            strSQL = _
            "SELECT COUNT(*) `qtde` " & _
            "FROM " & strBD_FatWin & ".`nf` " & _
            "WHERE `grupo` = '" & Strings.Replace(Strings.Replace(Grupo, "\", "\\"), "'", "''") & "' AND " & _
            "      `unid_id` = " & UnidId & " AND " & _
            "      `anomes_fat` = " & AnoMes & " AND " & _
            "      `micro_geracao` = 1"
            ' Consultar fills rs, and the state check below still guards against a recordset that
            ' was never opened.
            If Consultar(strSQL, rs, True, True) Then
                With rs
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' COUNT(*) without GROUP BY returns one row even when nothing matches, so
                        ' this test normally passes and the count itself decides the result.
                        If .RecordCount > 0 Then
                            ' A NULL count is read as 0. A count of 3 gives qtde = 3 and ret =
                            ' True.
                            qtde = CDbl(IIf(IsDBNull(.Fields("qtde").Value), 0, .Fields("qtde").Value))
                            If qtde > 0 Then ret = True
                        End If
                    End If
                End With
            End If
            Return ret
        Catch ex As Exception
            ' Any exception is swallowed here and reported the same way as a zero count.
            Return False
        Finally
            ' Runs on every path, including after the Return statements. It closes the recordset
            ' only if it is open, so a recordset that never opened is left alone.
            If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        End Try
    End Function
    ''' <summary>
    ''' Builds a single CREATE TABLE statement by appending one column clause at a time, then runs
    ''' it once. Because of IF NOT EXISTS, a second call does nothing, and an existing table with
    ''' different columns is left unchanged. There is no error handling here, so a failed Execute
    ''' reaches the caller.
    ''' </summary>
    Private Sub Create_Table_Indger_Tom_Sub()

        'Cria tabela "indger_tom_sub"	
        Dim stmSQL As String = ""
        stmSQL = stmSQL & "CREATE TABLE IF NOT EXISTS `indger_tom_sub` ("
        ' recl_001 to recl_004 are NOT NULL with defaults of 0 or an empty string, because
        ' together they form the primary key declared at the end.
        stmSQL = stmSQL & "`recl_001` int(11) NOT NULL DEFAULT '0' COMMENT 'Código da Distribuidora',"
        stmSQL = stmSQL & "`recl_002` char(7) NOT NULL DEFAULT '' COMMENT 'Código do Município',"
        stmSQL = stmSQL & "`recl_003` int(11) NOT NULL DEFAULT '0' COMMENT 'Mês',"
        stmSQL = stmSQL & "`recl_004` int(11) NOT NULL DEFAULT '0' COMMENT 'Ano',"
        ' From here on, each count column is nullable with a default of NULL, so a row inserted
        ' with only its key columns holds NULL rather than 0 in these counts. They come in groups
        ' of three per code in the column comment text (received, closed, upheld). recl_005 to
        ' recl_052 make 16 such groups, recl_053 stands alone, and with the four key columns that
        ' gives 53 columns.
        stmSQL = stmSQL & "`recl_005` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.01)',"
        stmSQL = stmSQL & "`recl_006` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.01)',"
        stmSQL = stmSQL & "`recl_007` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.01)',"
        stmSQL = stmSQL & "`recl_008` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.02)',"
        stmSQL = stmSQL & "`recl_009` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.02)',"
        stmSQL = stmSQL & "`recl_010` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.02)',"
        stmSQL = stmSQL & "`recl_011` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.11)',"
        stmSQL = stmSQL & "`recl_012` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.11)',"
        stmSQL = stmSQL & "`recl_013` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.11)',"
        stmSQL = stmSQL & "`recl_014` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.12)',"
        stmSQL = stmSQL & "`recl_015` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.12)',"
        stmSQL = stmSQL & "`recl_016` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.12)',"
        stmSQL = stmSQL & "`recl_017` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.14)',"
        stmSQL = stmSQL & "`recl_018` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.14)',"
        stmSQL = stmSQL & "`recl_019` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.14)',"
        stmSQL = stmSQL & "`recl_020` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.16)',"
        stmSQL = stmSQL & "`recl_021` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.16)',"
        stmSQL = stmSQL & "`recl_022` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.16)',"
        ' Code 20.05 appears in several triples, each told apart only by the request type named in
        ' its column comment.
        stmSQL = stmSQL & "`recl_023` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.05), relacionadas aos pedidos de ligação com necessidade de obras',"
        stmSQL = stmSQL & "`recl_024` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.05), relacionadas aos pedidos de ligação com necessidade de obras',"
        stmSQL = stmSQL & "`recl_025` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.05), relacionadas aos pedidos de ligação com necessidade de obras',"
        stmSQL = stmSQL & "`recl_026` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.05), relacionadas aos pedidos de ligação sem necessidade de obras',"
        stmSQL = stmSQL & "`recl_027` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.05), relacionadas aos pedidos de ligação sem necessidade de obras',"
        stmSQL = stmSQL & "`recl_028` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.05), relacionadas aos pedidos de ligação sem necessidade de obras',"
        stmSQL = stmSQL & "`recl_029` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.05), relacionadas aos pedidos de religação',"
        stmSQL = stmSQL & "`recl_030` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.05), relacionadas aos pedidos de religação',"
        stmSQL = stmSQL & "`recl_031` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.05), relacionadas aos pedidos de religação',"
        stmSQL = stmSQL & "`recl_032` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 2º nível (20.08)',"
        stmSQL = stmSQL & "`recl_033` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 2º nível (20.08)',"
        stmSQL = stmSQL & "`recl_034` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 2º nível (20.08)',"
        stmSQL = stmSQL & "`recl_035` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.04)',"
        stmSQL = stmSQL & "`recl_036` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.04)',"
        stmSQL = stmSQL & "`recl_037` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.04)',"
        stmSQL = stmSQL & "`recl_038` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.09)',"
        stmSQL = stmSQL & "`recl_039` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.09)',"
        stmSQL = stmSQL & "`recl_040` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.09)',"
        stmSQL = stmSQL & "`recl_041` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.15)',"
        stmSQL = stmSQL & "`recl_042` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.15)',"
        stmSQL = stmSQL & "`recl_043` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.15)',"
        stmSQL = stmSQL & "`recl_044` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.05), relacionadas aos pedidos de conexão de geração distribuída',"
        stmSQL = stmSQL & "`recl_045` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.05), relacionadas aos pedidos de conexão de geração distribuída',"
        stmSQL = stmSQL & "`recl_046` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.05), relacionadas aos pedidos de conexão de geração distribuída',"
        ' This triple combines three codes into one set of counts instead of one set per code.
        stmSQL = stmSQL & "`recl_047` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.02, 20.11 e 20.13), relacionadas a geração distribuída',"
        stmSQL = stmSQL & "`recl_048` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.02, 20.11 e 20.13), relacionadas a geração distribuída',"
        stmSQL = stmSQL & "`recl_049` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.02, 20.11 e 20.13), relacionadas a geração distribuída',"
        stmSQL = stmSQL & "`recl_050` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.17), relacionadas a geração distribuída',"
        stmSQL = stmSQL & "`recl_051` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.17), relacionadas a geração distribuída',"
        stmSQL = stmSQL & "`recl_052` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.17), relacionadas a geração distribuída',"
        stmSQL = stmSQL & "`recl_053` int(11) NULL DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível atendimento da Distribuidora para 200.01',"
        ' The composite key allows one row per distributor, municipality, month and year. A plain
        ' INSERT that repeats all four values is rejected as a duplicate. Every column clause
        ' above ends with a comma, so the key clause must come last with none after it.
        stmSQL = stmSQL & "PRIMARY KEY (`recl_001`, `recl_002`, `recl_003`, `recl_004`)"
        ' InnoDB enforces the primary key, and latin1 becomes the default character set for text
        ' columns such as recl_002.
        stmSQL = stmSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
        ' Runs the finished statement on the shared dbConnection rather than through Consultar,
        ' because no recordset is expected back.
        dbConnection.Execute(stmSQL)

    End Sub

End Class
