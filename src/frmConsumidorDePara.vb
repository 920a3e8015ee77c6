' Merges one consumer into another across two MySQL schemas: it lists consumers sharing a name,
' shows which tables hold rows for a chosen source and target, and on confirmation repoints or
' deletes the source's rows inside one transaction. Leaving either id box loads that consumer's
' details and fills two grids per side through CarregaTabelas. One grid covers the main schema by
' consumer id, and the other covers the schema in strBD_FatWin by the consumer's consreg_fatwin
' value. The transfer button walks only the source-side grids, so it touches only tables that had
' rows when the id was loaded. A separate path exports the duplicate-name grid to a spreadsheet
' through GemBox.
Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal
Imports GemBox.Spreadsheet


Public Class frmConsumidorDePara
    ''' <summary>
    ''' Tables in the main schema that reference a consumer, parallel to istrChavesLC: the same
    ''' index gives a table and its key column, so both arrays must keep the same length and order.
    ''' The last entry is the one the transfer deletes from instead of repointing.
    ''' </summary>
    Private istrTabelasLC() As String = { _
                                        "anexoiii_ressarcimento", _
                                        "atendimento_comercial", _
                                        "carga", _
                                        "consumidor_nis", _
                                        "convenios_taxas_diversos", _
                                        "eleicao_local", _
                                        "matricula", _
                                        "os", _
                                        "os_historico", _
                                        "tarifa_social", _
                                        "temp_convenio", _
                                        "uc", _
                                        "uc_auditoria", _
                                        "uc_interface_auditoria", _
                                        "uc_nova_ligacao", _
                                        "consumidor", _
                                        "consumidor_auditoria" _
                                        }
    ''' <summary>
    ''' Key column for each table in istrTabelasLC at the same index; the consumer tables themselves
    ''' use `id`.
    ''' </summary>
    Private istrChavesLC() As String = { _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id_consumidor", _
                                        "id", _
                                        "id" _
                                        }
    ''' <summary>
    ''' Tables in the strBD_FatWin schema, parallel to istrChavesFW. unida_alt and unidb_alt appear
    ''' twice so that both their old and new key columns are counted and repointed. The last entry
    ''' is deleted from rather than repointed.
    ''' </summary>
    Private istrTabelasFW() As String = { _
                                        "autoleitura", _
                                        "bonusitaipu", _
                                        "concorte", _
                                        "consumipalm", _
                                        "consumos", _
                                        "convenio115_cadastro", _
                                        "convenios", _
                                        "declaracao_debito", _
                                        "declaracao_debito_faturas", _
                                        "descontoprovisorio", _
                                        "devolucao_manual", _
                                        "duplicidade_pagamento", _
                                        "eleicao_unidade", _
                                        "eleicao", _
                                        "hist_cons", _
                                        "medidores_historico", _
                                        "multajuros", _
                                        "nf", _
                                        "nftransicao", _
                                        "precomediolivre", _
                                        "reclamacao", _
                                        "ressarcimento_nivel_tensao", _
                                        "sobretaxa", _
                                        "taxas", _
                                        "unida", _
                                        "unida_lc_auditoria", _
                                        "unidade_consumidora", _
                                        "unidb", _
                                        "unidb_lc_auditoria", _
                                        "leitmensal", _
                                        "unida_alt", _
                                        "unida_alt", _
                                        "unidb_alt", _
                                        "unidb_alt", _
                                        "leitura", _
                                        "eleicao_local", _
                                        "consum_lc_auditoria", _
                                        "consum" _
                                        }
    ''' <summary>
    ''' Key column for each table in istrTabelasFW at the same index.
    ''' </summary>
    Private istrChavesFW() As String = { _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id", _
                                        "cons_id_old", _
                                        "cons_id_new", _
                                        "cons_id_old", _
                                        "cons_id_new", _
                                        "id_consumidor", _
                                        "consreg", _
                                        "consreg", _
                                        "consreg" _
                                        }
    ''' <summary>
    ''' Replaced by a fresh ExcelFile on every export in DefineCabecalhoExcel, so earlier exports do
    ''' not leak into the next file.
    ''' </summary>
    Private iexfArquivo As New ExcelFile
    ''' <summary>
    ''' Folder chosen for the export; an empty value means the dialog was cancelled and no file is
    ''' written.
    ''' </summary>
    Private istrCaminho As String = ""
    Private istrAquivo As String = ""

    Private Sub frmConsumidorDePara_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reads the owner's icon, so the form expects to be shown with an owner form set.
        Me.Icon = Me.Owner.Icon
        CarregaGrade()
    End Sub

    ''' <summary>
    ''' Fills dgvHomonimos in two queries. The first finds names that repeat within a name and
    ''' CPF/CNPJ group, and the second lists every consumer carrying one of those names.
    ''' </summary>
    Private Sub CarregaGrade()
        Dim rsAux As New ADODB.Recordset()
        Dim strHomonimos As String = ""
        Dim strSql As String = ""

        ' Clearing the columns first leaves the grid empty when no repeated names are found,
        ' instead of showing the previous result.
        dgvHomonimos.Columns.Clear()

        strHomonimos = ""
        ' Groups consumers with a positive matricula by name and CPF/CNPJ and keeps groups of two
        ' or more. For example, two rows with the same name and the same CPF give qtde 2 and that
        ' name is kept.
        strSql = "SELECT `nome`, `cpf_cnpj`, COUNT(*) `qtde` FROM `consumidor` WHERE `matricula`> 0 GROUP BY 1,2 HAVING `qtde` > 1 "
        If Consultar(strSql, rsAux, True, True) Then
            With rsAux
                If .State = ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        Do While Not .EOF
                            ' Builds a quoted, comma-separated IN list. Backslashes are doubled
                            ' and quotes are doubled, so O'Brien becomes 'O''Brien'. A NULL name
                            ' becomes ''.
                            strHomonimos = strHomonimos & IIf(strHomonimos <> "", ",", "") & "'" & Replace(Replace(CStr(IIf(IsDBNull(rsAux.Fields("nome").Value), "", rsAux.Fields("nome").Value)), "\", "\\"), "'", "''") & "'"
                            .MoveNext()
                        Loop
                    End If
                    .Close()
                End If
            End With
        End If

        ' Skipping the query when the list is empty avoids sending an empty IN() clause.
        If strHomonimos <> "" Then
            strSql = "SELECT `matricula`, `id`, `consreg_fatwin`, `nome`, `cpf_cnpj`, `rg`, `ie`, `data_nascimento`, `data_cadastro` "
            strSql = strSql + "  FROM `consumidor` "
            ' This filters on name only, so the grid also shows consumers with that name whose
            ' CPF/CNPJ or matricula differ from the duplicated group.
            strSql = strSql + " WHERE `nome` IN(" + strHomonimos + ") "
            strSql = strSql + " ORDER BY `nome` ASC, `cpf_cnpj` ASC, `id` ASC"
            FillDataGrid(strSql, dgvHomonimos)
        End If
        rsAux = Nothing
    End Sub

    ''' <summary>
    ''' Runs the transfer from the id in txtConsumidorDe to the id in txtConsumidorPara. It goes
    ''' first through the main schema, then through the strBD_FatWin schema using the consreg codes,
    ''' and ends with one COMMIT or ROLLBACK.
    ''' </summary>
    Private Sub btnConsumidorDePara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsumidorDePara.Click
        Dim i As Integer
        Dim blnTransfere As Boolean = False
        Dim blnSegue As Boolean = False
        Dim strTabela As String = ""
        Dim strColuna As String = ""
        Dim lngConsDe As Long = 0
        Dim lngConsPara As Long = 0
        Dim strConsReg As String = ""
        Dim rsAux As New ADODB.Recordset

        ' Both ids must be numeric and different; otherwise nothing is started and no transaction
        ' is opened.
        If Not IsNumeric(txtConsumidorDe.Text) Or Not IsNumeric(txtConsumidorPara.Text) OrElse CLng(txtConsumidorDe.Text) = CLng(txtConsumidorPara.Text) Then
            Exit Sub
        End If

        ' BEGIN
        dbConnection.Execute("START TRANSACTION")

        With dgvTabelasDe
            ' Each grid row carries the `tabela` and `campo` aliases produced by CarregaTabelas,
            ' so only tables that held rows for the source id when it was loaded are processed, in
            ' `seq` order.
            For i = 0 To .Rows.Count - 1
                strTabela = .Item("tabela", i).Value
                strColuna = .Item("campo", i).Value
                ' Only the last table of istrTabelasLC gets ablnAux False, so that table's rows
                ' are deleted instead of repointed. Every other table is updated or cleaned by
                ' UpdateConsumidor.
                blnSegue = UpdateConsumidor(mySqlDataBase, strTabela, strColuna, CLng(txtConsumidorDe.Text), CLng(txtConsumidorPara.Text), strTabela <> istrTabelasLC(UBound(istrTabelasLC)), False)
                If Not blnSegue Then
                    ' Setting the counter to the last index makes Next end the loop, so no further
                    ' tables are changed after a failure.
                    i = .Rows.Count - 1
                End If
            Next
        End With

        ' If dgvTabelasDe has no rows, blnSegue keeps its initial False and the whole transfer is
        ' rolled back.
        If blnSegue Then
            ' When both consumers share the same FatWin code, or the source has none, only the
            ' first database is changed before the commit. A missing code cancels the transfer.
            If Not IsNumeric(txtConsRegDe.Text) Or Not IsNumeric(txtConsRegPara.Text) Then
                blnSegue = False
            ElseIf txtConsRegDe.Text <> txtConsRegPara.Text And CLng(txtConsRegDe.Text) <> 0 Then
                With dgvFatWinDe
                    For i = 0 To .Rows.Count - 1
                        strTabela = .Item("tabela", i).Value
                        strColuna = .Item("campo", i).Value
                        If strTabela = "eleicao" Or strTabela = "hist_cons" Or strTabela = "eleicao_local" _
                            Or strTabela = "consum_lc_auditoria" Or strTabela = "consum" Then
                            blnTransfere = False
                        Else
                            blnTransfere = True
                        End If

                        ' Here only the last table in istrTabelasFW is sent with ablnAux False, so
                        ' its source rows are deleted while the others are repointed or cleaned.
                        blnSegue = UpdateConsumidor(strBD_FatWin, strTabela, strColuna, CLng(txtConsRegDe.Text), CLng(txtConsRegPara.Text), strTabela <> istrTabelasFW(UBound(istrTabelasFW)), blnTransfere)
                        If Not blnSegue Then
                            i = .Rows.Count - 1
                        End If
                    Next
                End With

            End If
            If blnSegue Then
                ' Statements for both schemas ran on dbConnection with schema-qualified names, so
                ' this single COMMIT is issued for the work on both.
                dbConnection.Execute("COMMIT")
                MsgBox("Transferido com sucesso.", MsgBoxStyle.Information, strTituloMensagem)
            Else
                dbConnection.Execute("ROLLBACK")
            End If
        Else
            ' ROLLBACK GERAL
            dbConnection.Execute("ROLLBACK")
        End If
    End Sub

    ''' <summary>
    ''' Moves rows of one table from alngConsDe to alngConsPara and returns False on any error so
    ''' the caller rolls back. With ablnAux True, a table that lacks a unit column is first checked
    ''' for existing rows of the target. If the target already has rows, the source rows are deleted
    ''' instead of repointed. Tables with a unit column are always repointed. With ablnAux False,
    ''' the source rows are simply deleted.
    ''' </summary>
    Private Function UpdateConsumidor(ByVal astrDatabase As String, _
                                      ByVal astrTabela As String, _
                                      ByVal astrColuna As String, _
                                      ByVal alngConsDe As Long, _
                                      ByVal alngConsPara As Long, _
                                      ByVal ablnAux As Boolean, _
                                      ByVal ablnFatura As Boolean) As Boolean
        Dim blnRet As Boolean = False
        Dim blnExiste As Boolean = False
        Dim strSQL As String = ""

        Try
            If ablnAux Then
                If Not VerificaExisteColunaUnidade(astrTabela, astrDatabase) Then
                    ' The criterion becomes, for example, "cons_id = 77". blnExiste stays False
                    ' when the table has a unit column, which forces the UPDATE branch.
                    blnExiste = VerificaRegistroTabela(astrColuna, astrTabela, astrDatabase, astrColuna & " = " & alngConsPara)
                End If
                If Not blnExiste Then
                    strSQL = "UPDATE " & astrDatabase & "." & astrTabela & " SET "
                    strSQL = strSQL & astrColuna & " = " & alngConsPara & " "
                    strSQL = strSQL & " WHERE " & astrColuna & " = " & alngConsDe & " "
                    dbConnection.Execute(strSQL)
                Else
                    ' The target already owns rows in this table, so the source's rows are dropped
                    ' rather than moved.
                    strSQL = "DELETE FROM " & astrDatabase & "." & astrTabela & " WHERE " & astrColuna & " = " & alngConsDe & " "
                    dbConnection.Execute(strSQL)
                End If
            Else
                ' Used for the consumer table that closes each list, after its dependent rows were
                ' handled in the earlier iterations.
                strSQL = "DELETE FROM " & astrDatabase & "." & astrTabela & " WHERE " & astrColuna & " = " & alngConsDe & " "
                dbConnection.Execute(strSQL)
            End If

            blnRet = True
        Catch ex As Exception
            blnRet = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, strTituloMensagem)
        End Try
        Return blnRet
    End Function

    Private Sub txtConsumidorDe_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConsumidorDe.GotFocus
        'Selecionar todo o texto quando receber o foco
        With txtConsumidorDe
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    ''' <summary>
    ''' Only a numeric id triggers loading; other text leaves the label and grids showing the
    ''' previous consumer.
    ''' </summary>
    Private Sub txtConsumidorDe_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConsumidorDe.LostFocus
        If IsNumeric(txtConsumidorDe.Text) Then
            CarregaDadosConsumidor(CLng(txtConsumidorDe.Text), lblConsumidorDe, dgvTabelasDe, dgvFatWinDe, txtConsRegDe)
        End If
    End Sub

    Private Sub txtConsumidorPara_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConsumidorPara.GotFocus
        'Selecionar todo o texto quando receber o foco
        With txtConsumidorPara
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtConsumidorPara_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConsumidorPara.LostFocus
        If IsNumeric(txtConsumidorPara.Text) Then
            CarregaDadosConsumidor(CLng(txtConsumidorPara.Text), lblConsumidorPara, dgvTabelasPara, dgvFatWinPara, txtConsRegPara)
        End If
    End Sub

    ''' <summary>
    ''' Looks up the consumer by id, shows its details in the label, and copies consreg_fatwin into
    ''' the code text box. It then fills the two grids, the main schema by id and the strBD_FatWin
    ''' schema by that code.
    ''' </summary>
    Private Sub CarregaDadosConsumidor(ByVal alngIdConsumidorLc As Long, ByRef alblConsumidor As Label, ByRef adgvAuxLc As DataGridView, ByRef adgvAuxFw As DataGridView, ByRef atxtConsReg As TextBox)
        Dim lngIdConsumidorFw As Long = 0
        Dim rsAux As New ADODB.Recordset
        Dim strSql As String = ""

        strSql = "SELECT * "
        strSql = strSql + "  FROM `consumidor` "
        strSql = strSql & " WHERE `id` = " & alngIdConsumidorLc & " "
        If Consultar(strSql, rsAux, True, True) Then
            With rsAux
                If .State = ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' A NULL consreg_fatwin becomes 0, and that 0 is both shown and used as
                        ' the key for the second grid.
                        lngIdConsumidorFw = CLng(IIf(IsDBNull(rsAux.Fields("consreg_fatwin").Value), 0, rsAux.Fields("consreg_fatwin").Value))
                        atxtConsReg.Text = CStr(lngIdConsumidorFw)
                        alblConsumidor.Text = IIf(IsDBNull(rsAux.Fields("nome").Value), "", rsAux.Fields("nome").Value) & vbCrLf & _
                        "CPF/CNPJ: " & IIf(IsDBNull(rsAux.Fields("cpf_cnpj").Value), "", rsAux.Fields("cpf_cnpj").Value) & vbCrLf & _
                        "RG: " & IIf(IsDBNull(rsAux.Fields("rg").Value), "", rsAux.Fields("rg").Value) & vbCrLf & _
                        "IE: " & IIf(IsDBNull(rsAux.Fields("ie").Value), "", rsAux.Fields("ie").Value) & vbCrLf & _
                        "Nascto: " & IIf(IsDBNull(rsAux.Fields("data_nascimento").Value), "", rsAux.Fields("data_nascimento").Value) & vbCrLf & _
                        "Matr.: " & IIf(IsDBNull(rsAux.Fields("matricula").Value), "", rsAux.Fields("matricula").Value) & vbCrLf & _
                        "FatWin: " & IIf(IsDBNull(rsAux.Fields("consreg_fatwin").Value), "", rsAux.Fields("consreg_fatwin").Value) & vbCrLf
                    Else
                        ' When no consumer has this id, the fields are cleared, but both grids are
                        ' still loaded below, the second one with code 0.
                        atxtConsReg.Text = ""
                        alblConsumidor.Text = ""
                    End If
                    .Close()
                End If
            End With

            ' The grids load only when the lookup query itself succeeded; a failed Consultar
            ' leaves them as they were.
            CarregaTabelas(adgvAuxLc, mySqlDataBase, alngIdConsumidorLc, istrTabelasLC, istrChavesLC)
            CarregaTabelas(adgvAuxFw, strBD_FatWin, lngIdConsumidorFw, istrTabelasFW, istrChavesFW)
        End If
        rsAux = Nothing
    End Sub

    ''' <summary>
    ''' Builds one UNION query with one branch per table, counting rows where the table's key column
    ''' equals the given id. Each row is tagged with its array index as `seq`, and the result goes
    ''' to FillDataGrid.
    ''' </summary>
    Private Sub CarregaTabelas(ByRef adgvAux As DataGridView, ByVal astrDataBase As String, ByVal alngIdConsumidor As Long, ByVal astrTabelas() As String, ByVal astrChaves() As String)
        Dim i As Integer
        Dim strSql As String = ""
        Dim str_select As String = ""

        adgvAux.Columns.Clear()

        strSql = "SELECT `seq`, `tabela`, `campo`, SUM(`qtde`) `qtde` FROM (" & vbCrLf

        For i = LBound(astrTabelas) To UBound(astrTabelas)
            str_select = str_select & IIf(str_select <> "", " UNION " & vbCrLf, "")
            ' For index 0 and id 42 the branch reads: SELECT 0 `seq`, 'anexoiii_ressarcimento'
            ' `tabela`, 'id_consumidor' `campo`, COUNT(*) `qtde` FROM <db>.anexoiii_ressarcimento
            ' WHERE id_consumidor = 42 GROUP BY 1,2,3. With GROUP BY, a table with no matching
            ' rows yields no row at all rather than a count of 0.
            str_select = str_select & "SELECT " & CStr(i) & " `seq`, " & "'" & astrTabelas(i) & "' `tabela`, '" & astrChaves(i) & "' `campo`, COUNT(*) `qtde` " & vbCrLf
            str_select = str_select & "  FROM " & astrDataBase & "." & astrTabelas(i) & " " & vbCrLf
            str_select = str_select & " WHERE " & astrChaves(i) & " = " & alngIdConsumidor & " " & vbCrLf
            str_select = str_select & " GROUP BY 1,2,3 " & vbCrLf
        Next i
        ' The outer query regroups the union by seq, table and key and sums the counts. The
        ' resulting rows, ordered by seq in practice, are what the transfer loop iterates.
        str_select = str_select + ") `tabelas` GROUP BY 1,2,3"
        strSql = strSql + str_select
        FillDataGrid(strSql, adgvAux)
    End Sub

    Private Sub btnRecarregaHomonimos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecarregaHomonimos.Click
        CarregaGrade()
    End Sub

    Private Sub txtConsumidorDe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConsumidorDe.TextChanged

    End Sub

    ''' <summary>
    ''' Returns True when the table has any of the unit-related columns listed for its schema, by
    ''' querying information_schema.
    ''' </summary>
    Private Function VerificaExisteColunaUnidade(ByVal astrTabela As String, ByVal astrDataBase As String) As Boolean
        Dim strSql As String = ""
        Dim blnRetorno As Boolean = False
        Dim strColuna As String = ""
        Dim rsAux As New ADODB.Recordset

        ' Schemas whose name starts with "fatwin" are checked for six possible unit columns; any
        ' other schema is checked for `id_uc` only.
        If Microsoft.VisualBasic.Left(astrDataBase, 6) = "fatwin" Then
            strColuna = "'unid_id','id_unid','unid_id_new','unid_id_old','zlc','zona'"
        Else
            strColuna = "'id_uc'"
        End If

        ' Any one matching column is enough; RecordCount above zero sets the result.
        strSql = "SELECT * FROM `information_schema`.`COLUMNS` WHERE `table_schema` = '" + astrDataBase + "' AND `table_name` = '" + astrTabela + "' AND column_name IN(" + strColuna + ")"
        If Consultar(strSql, rsAux, True, True) Then
            With rsAux
                If .State = ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        blnRetorno = True
                    Else
                        blnRetorno = False
                    End If
                    .Close()
                End If
            End With
        End If
        rsAux = Nothing

        Return blnRetorno
    End Function

    ''' <summary>
    ''' Returns True when the optional criterion matches at least one row in the table, qualified by
    ''' the database when one is given.
    ''' </summary>
    Private Function VerificaRegistroTabela(ByVal pCampo As String, ByVal pTabela As String, Optional ByVal pDatabase As String = "", Optional ByVal pCriterio As String = "") As Boolean
        Dim sRetorno As Boolean = False
        Dim rsAux As New ADODB.Recordset
        Dim strSql As String = ""

        Try
            strSql = "SELECT " + pCampo + " FROM "
            If pDatabase <> "" Then
                strSql += pDatabase + "."
            End If
            strSql += pTabela + " "
            If pCriterio.Length > 0 Then
                strSql += "WHERE " + pCriterio + " "
            End If
            If Consultar(strSql, rsAux, True, True) Then
                With rsAux
                    If .State = ObjectStateEnum.adStateOpen Then
                        sRetorno = .RecordCount > 0
                        .Close()
                    End If
                End With
            End If
            Return sRetorno
        Catch ex As Exception
            ' A query error counts as "no rows", which in UpdateConsumidor leads to the UPDATE
            ' branch.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes each row of dgvHomonimos below the header written by DefineCabecalhoExcel, in the
    ''' same nine-column order, then saves the file in the chosen folder.
    ''' </summary>
    Private Sub ExportaExcel()
        Dim iLinha As Integer
        Dim lngMatricula As Long = 0
        Dim lngId As Long = 0
        Dim lngConsreg As Long = 0
        Dim strNome As String = ""
        Dim strCpfCnpj As String = ""
        Dim strRg As String = ""
        Dim strIE As String = ""
        Dim dataNascto As Date = DateValue("01/01/1900")
        Dim dataCadastro As Date = DateValue("01/01/1900")

        With dgvHomonimos
            For iLinha = 0 To .RowCount - 1
                lngMatricula = CLng(.Item("matricula", iLinha).Value)
                lngId = CLng(.Item("id", iLinha).Value)
                lngConsreg = CLng(IIf(IsDBNull(.Item("consreg_fatwin", iLinha).Value), 0, .Item("consreg_fatwin", iLinha).Value))
                strNome = .Item("nome", iLinha).Value
                strCpfCnpj = IIf(IsDBNull(.Item("cpf_cnpj", iLinha).Value), "", .Item("cpf_cnpj", iLinha).Value)
                strRg = IIf(IsDBNull(.Item("rg", iLinha).Value), "", .Item("rg", iLinha).Value)
                strIE = IIf(IsDBNull(.Item("ie", iLinha).Value), "", .Item("ie", iLinha).Value)
                ' A NULL date becomes the string "01/01/1900", which is converted to a Date on
                ' assignment.
                dataNascto = IIf(IsDBNull(.Item("data_nascimento", iLinha).Value), "01/01/1900", .Item("data_nascimento", iLinha).Value)
                dataCadastro = IIf(IsDBNull(.Item("data_cadastro", iLinha).Value), "01/01/1900", .Item("data_cadastro", iLinha).Value)

                With iexfArquivo.Worksheets("Plan1")
                    ' Row 0 holds the headers, so grid row 0 is written to sheet row 1.
                    .Cells(iLinha + 1, 0).Value = lngMatricula
                    .Cells(iLinha + 1, 1).Value = lngId
                    .Cells(iLinha + 1, 2).Value = lngConsreg
                    .Cells(iLinha + 1, 3).Value = strNome
                    .Cells(iLinha + 1, 4).Value = strCpfCnpj
                    .Cells(iLinha + 1, 5).Value = strRg
                    .Cells(iLinha + 1, 6).Value = strIE
                    .Cells(iLinha + 1, 7).Value = dataNascto
                    .Cells(iLinha + 1, 8).Value = dataCadastro
                End With
            Next iLinha
        End With

        ' The file name is fixed, so each export to the same folder targets the same file.
        iexfArquivo.SaveXls(istrCaminho + "\Socios_Matricula_diferente.xls")
    End Sub

    ''' <summary>
    ''' Starts a new workbook with sheet "Plan1" and the header row, then asks for the destination
    ''' folder and stores it in istrCaminho.
    ''' </summary>
    Private Sub DefineCabecalhoExcel()
        iexfArquivo = New ExcelFile
        With iexfArquivo
            .Worksheets.Add("Plan1")

            .Worksheets("Plan1").Cells(0, 0).Value = "Matrícula"
            .Worksheets("Plan1").Cells(0, 1).Value = "Código"
            .Worksheets("Plan1").Cells(0, 2).Value = "Cd.Fatwin"
            .Worksheets("Plan1").Cells(0, 3).Value = "Nome"
            .Worksheets("Plan1").Cells(0, 4).Value = "Cpf/Cnpj"
            .Worksheets("Plan1").Cells(0, 5).Value = "R.G."
            .Worksheets("Plan1").Cells(0, 6).Value = "I.E."
            .Worksheets("Plan1").Cells(0, 7).Value = "Nascto"
            .Worksheets("Plan1").Cells(0, 8).Value = "Cadastro"
        End With

        ' Cancelling stores an empty path, which btnExporta_Click reads as "do not export".
        If fbdAux.ShowDialog() = DialogResult.OK Then
            istrCaminho = fbdAux.SelectedPath
        Else
            istrCaminho = ""
        End If
    End Sub

    ''' <summary>
    ''' The header must be prepared first, because ExportaExcel writes into iexfArquivo and uses
    ''' istrCaminho.
    ''' </summary>
    Private Sub btnExporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExporta.Click
        DefineCabecalhoExcel()
        If istrCaminho <> "" Then
            ExportaExcel()
        End If
    End Sub
End Class
