' Builds the work table medidor_marcos, a snapshot pairing each consumer unit with the meter it
' had as of a fixed cutoff date, from unit, audit, service-order and meter data. The form's button
' handler drops and recreates the table, then walks the selected units in one outer recordset. For
' each unit it takes older unit details from the audit table when needed, rewinds the meter
' through later service-order completions, and loads that meter's details. It then inserts one
' flattened row with code letters turned into labels. A single second recordset is reused for
' every lookup and closed after each one, and any exception stops the whole run.
Imports System.Data.OleDb
Imports GemBox.Spreadsheet

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Imports Modulos.Rotinas
Imports Modulos.ConectaBD
Imports Modulos.PrintMatricial
Imports Modulos.classMySQL
Imports MelreLia.TextBoxEx
Imports MelreLia.NetOffice

Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole export in one pass on the UI thread; the progress bar is the only feedback
    ''' until the final message box.
    ''' </summary>
    Private Sub btnMedidoresUnidadesConsumidoras_Click(sender As Object, e As EventArgs) Handles btnMedidoresUnidadesConsumidoras.Click

        ' Per-unit values for the row being built. The outer loop overwrites all of them on every
        ' row, so nothing carries over from the previous unit.
        Dim oc_zlc As String = ""
        Dim oc_id As Long = 0
        Dim oc_nome As String = ""
        Dim oc_endereco As String = ""
        Dim oc_bairro As String = ""
        Dim oc_numero As String = ""
        Dim oc_complemento As String = ""
        Dim oc_tensao As String = ""
        Dim oc_fase_ligacao As String = ""
        Dim oc_tipo_ligacao As String = ""
        Dim oc_tipo_fase As String = ""
        Dim oc_regiao As String = ""
        Dim oc_grupo As String = ""
        ' A date of 01/01/1951 is used throughout as the "no date" marker: null dates are read as
        ' it, and when writing it is turned back into SQL NULL.
        Dim oc_data_ligacao As Date = CDate("01/01/1951")
        Dim oc_situacao As String = ""
        Dim oc_id_medidor As Long = 0
        Dim oc_data_desligamento As Date = CDate("01/01/1951")

        ' Meter fields. They are reset before each meter lookup so a unit whose meter is not found
        ' does not inherit the previous unit's meter.
        Dim m_id As Long = 0
        Dim m_numero As String = ""
        Dim m_data_instalacao As Date = CDate("01/01/1951")
        Dim m_fase_ligacao As String = ""
        Dim m_descricao_tipo_medidor_almox As String = ""
        Dim m_descricao_tipo_medidor As String = ""
        Dim m_descricao_tipo_fase As String = ""
        Dim m_descricao_tipo_grandeza_medida As String = ""
        Dim m_descricao_tipo_padrao_medicao As String = ""
        Dim m_descricao_tensao As String = ""
        Dim m_descricao_corrente As String = ""
        Dim m_tipo_medicao As String = ""
        Dim m_situacao As String = ""
        Dim m_descricao_fabricante As String = ""
        Dim m_data_fabricacao As Date = CDate("01/01/1951")
        Dim m_data_desativacao As Date = CDate("01/01/1951")

        ' Set when the first rewind query finds the meter the current one replaced; when it stays
        ' False the second, fallback query runs.
        Dim Achou_Ultimo_Mov As Boolean = False

        ' The two cutoffs: Data_Ultimo_Mov1 is the later one used for "connected by" and "moved
        ' after" tests, and Data_Ultimo_Mov is the earlier one used for disconnection and audit
        ' tests.
        Dim Data_Ultimo_Mov1 As Date = CDate("28/02/2019")
        Dim Data_Ultimo_Mov As Date = CDate("01/02/2019")

        Dim strSQL As String = ""
        ' rs holds the unit list for the outer loop; rs1 is reused for each per-unit lookup and
        ' must be closed before the next Consultar call reopens it.
        Dim rs As New ADODB.Recordset
        Dim rs1 As New ADODB.Recordset

        Try

            ' The table is rebuilt from scratch on every run, so earlier results are discarded,
            ' and the CREATE that follows always runs against an empty schema slot.
            dbConnection.Execute("DROP TABLE IF EXISTS medidor_marcos")

            strSQL = "CREATE TABLE IF NOT EXISTS medidor_marcos ("

            ' Unit columns carry the u_ prefix and meter columns the m_ prefix, matching the
            ' aliases used in the SELECTs below.
            strSQL = strSQL & "u_zlc varchar(11) DEFAULT NULL,"
            strSQL = strSQL & "u_id int(11) DEFAULT NULL,"
            strSQL = strSQL & "u_nome varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "u_endereco varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "u_bairro varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "u_numero varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "u_complemento varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "u_tensao varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "u_fase_ligacao varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "u_tipo_ligacao varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "u_tipo_fase varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "u_regiao varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "u_grupo varchar(255) DEFAULT NULL,"
            ' Date columns are nullable so the 1951 marker can be stored as NULL instead of a real
            ' date.
            strSQL = strSQL & "u_data_ligacao date DEFAULT NULL,"
            strSQL = strSQL & "u_data_desligamento date DEFAULT NULL,"
            strSQL = strSQL & "u_situacao varchar(255) DEFAULT NULL,"

            ' Meter columns; the code and situation fields are stored as readable labels, not the
            ' single-letter codes read from the source.
            strSQL = strSQL & "m_id int(11) DEFAULT NULL,"
            strSQL = strSQL & "m_numero varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_data_instalacao date DEFAULT NULL,"
            strSQL = strSQL & "m_fase_ligacao varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_descricao_tipo_medidor_almox varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_descricao_tipo_medidor varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_descricao_tipo_fase varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_descricao_tipo_grandeza_medida varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_descricao_tipo_padrao_medicao varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_descricao_tensao varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_descricao_corrente varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_tipo_medicao varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_situacao varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_descricao_fabricante varchar(255) DEFAULT NULL,"
            strSQL = strSQL & "m_data_fabricacao date DEFAULT NULL,"
            strSQL = strSQL & "m_data_desativacao date DEFAULT NULL,"

            ' u_id is the primary key, so a second insert for the same unit would raise an error,
            ' which the Catch block turns into a message and the run stops.
            strSQL = strSQL & "PRIMARY KEY (u_id))"
            dbConnection.Execute(strSQL)

            ' Column aliases use the same u_ prefixed names as the work table, so the field reads
            ' below and the audit query share one naming scheme.
            strSQL = "SELECT "
            strSQL = strSQL & "u.zlc u_zlc,u.id u_id,u.nome u_nome,u.endereco u_endereco,u.bairro u_bairro,u.numero u_numero,u.complemento u_complemento,"
            strSQL = strSQL & "u.tensao u_tensao,u.fase_ligacao u_fase_ligacao,u.tipo_ligacao u_tipo_ligacao,u.tipo_fase u_tipo_fase,u.regiao u_regiao,"
            strSQL = strSQL & "u.grupo u_grupo,u.data_ligacao u_data_ligacao,u.situacao u_situacao,u.id_medidor u_id_medidor, u.data_desligamento u_data_desligamento"
            strSQL = strSQL & "  FROM uc u "

            ' A unit is selected when any of three ORed tests holds: it was connected on or before
            ' the later cutoff; it has no disconnection date, or has a status other than L or C
            ' and was disconnected after the earlier cutoff; or a completion after the later
            ' cutoff with class code '30.03' exists for it.
            strSQL = strSQL & " WHERE u.data_ligacao <='" & Format(Data_Ultimo_Mov1, "yyyy-MM-dd") & "'"
            strSQL = strSQL & "    OR (u.data_desligamento IS NULL OR (u.situacao NOT IN('L','C') AND u.data_desligamento >'" & Format(Data_Ultimo_Mov, "yyyy-MM-dd") & "'))"
            strSQL = strSQL & "    OR EXISTS(SELECT * FROM `os` `os`, `os_conclusao` `oc` WHERE `oc`.`id` = `os`.`id` AND `oc`.`id_sub` = `os`.`id_sub`"
            ' The EXISTS subquery only needs one matching row, hence LIMIT 0, 1.
            strSQL = strSQL & "              AND `os`.`id_uc` = `u`.`id` AND `oc`.`data` > '" & Format(Data_Ultimo_Mov1, "yyyy-MM-dd") & "' AND `oc`.`id_class_comercial` = '30.03' LIMIT 0, 1)"

            ' Reading only happens when Consultar reports success, the recordset is open and has
            ' rows; otherwise the loop is skipped and "OK" is still shown.
            If (Consultar(strSQL, rs, True, True)) Then
                With rs
                    If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                        If (.RecordCount > 0) Then
                            'BARRA PROGRESSO>
                            BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)
                            '<BARRA PROGRESSO

                            While (Not .EOF)

                                ' Nulls become neutral defaults. The letter defaults for
                                ' tipo_ligacao, tipo_fase, regiao and situacao feed the label
                                ' mappings in the INSERT, so a null shows up as Área, Monofásico,
                                ' Urbana and Desligado.
                                oc_zlc = IIf(IsDBNull(.Fields("u_zlc").Value), "", .Fields("u_zlc").Value)
                                oc_id = IIf(IsDBNull(.Fields("u_id").Value), 0, .Fields("u_id").Value)
                                oc_nome = IIf(IsDBNull(.Fields("u_nome").Value), "", .Fields("u_nome").Value)
                                oc_endereco = IIf(IsDBNull(.Fields("u_endereco").Value), "", .Fields("u_endereco").Value)
                                oc_bairro = IIf(IsDBNull(.Fields("u_bairro").Value), "", .Fields("u_bairro").Value)
                                oc_numero = IIf(IsDBNull(.Fields("u_numero").Value), "", .Fields("u_numero").Value)
                                oc_complemento = IIf(IsDBNull(.Fields("u_complemento").Value), "", .Fields("u_complemento").Value)
                                oc_tensao = IIf(IsDBNull(.Fields("u_tensao").Value), "", .Fields("u_tensao").Value)
                                oc_fase_ligacao = IIf(IsDBNull(.Fields("u_fase_ligacao").Value), "", .Fields("u_fase_ligacao").Value)
                                oc_tipo_ligacao = IIf(IsDBNull(.Fields("u_tipo_ligacao").Value), "A", .Fields("u_tipo_ligacao").Value)
                                oc_tipo_fase = IIf(IsDBNull(.Fields("u_tipo_fase").Value), "M", .Fields("u_tipo_fase").Value)
                                oc_regiao = IIf(IsDBNull(.Fields("u_regiao").Value), "U", .Fields("u_regiao").Value)
                                oc_grupo = IIf(IsDBNull(.Fields("u_grupo").Value), "", .Fields("u_grupo").Value)
                                ' Null dates become the 1951 marker string, which VB converts to
                                ' Date on assignment.
                                oc_data_ligacao = IIf(IsDBNull(.Fields("u_data_ligacao").Value), "01/01/1951", .Fields("u_data_ligacao").Value)
                                oc_situacao = IIf(IsDBNull(.Fields("u_situacao").Value), "D", .Fields("u_situacao").Value)
                                oc_id_medidor = IIf(IsDBNull(.Fields("u_id_medidor").Value), 0, .Fields("u_id_medidor").Value)
                                oc_data_desligamento = IIf(IsDBNull(.Fields("u_data_desligamento").Value), "01/01/1951", .Fields("u_data_desligamento").Value)

                                ' A unit connected after the later cutoff is described by its
                                ' oldest audit record instead of its current row. If no such
                                ' record exists, oc_data_ligacao stays past the cutoff and the
                                ' insert test below skips the unit.
                                If (oc_data_ligacao > Data_Ultimo_Mov1) Then

                                    strSQL = "SELECT "
                                    strSQL = strSQL & "u.zlc u_zlc,u.id u_id,u.nome u_nome,u.endereco u_endereco,u.bairro u_bairro,u.numero u_numero,u.complemento u_complemento,"
                                    strSQL = strSQL & "u.tensao u_tensao,u.fase_ligacao u_fase_ligacao,u.tipo_ligacao u_tipo_ligacao,u.tipo_fase u_tipo_fase,u.regiao u_regiao,"
                                    strSQL = strSQL & "u.grupo u_grupo,u.data_ligacao u_data_ligacao,u.situacao u_situacao,u.id_medidor u_id_medidor, u.data_desligamento u_data_desligamento"
                                    strSQL = strSQL & "  FROM uc_auditoria u "

                                    ' Only audit rows whose connection date is before the earlier
                                    ' cutoff and whose evento_auditoria is 'O' count, and the
                                    ' earliest by data_auditoria wins.
                                    strSQL = strSQL & " WHERE u.data_ligacao < '" & Format(Data_Ultimo_Mov, "yyyy-MM-dd") & "' "
                                    strSQL = strSQL & "   AND u.evento_auditoria = 'O' "

                                    strSQL = strSQL & "   AND u.id = " & CStr(oc_id)

                                    strSQL = strSQL & " ORDER BY u.data_auditoria ASC LIMIT 0, 1"

                                    If (Consultar(strSQL, rs1, True, True)) Then
                                        With rs1
                                            If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                                                If (.RecordCount > 0) Then

                                                    ' zlc and id are not replaced, so the row keeps the
                                                    ' unit's current key, while every descriptive field,
                                                    ' dates and meter id included, comes from the audit
                                                    ' record.
                                                    oc_nome = IIf(IsDBNull(.Fields("u_nome").Value), "", .Fields("u_nome").Value)
                                                    oc_endereco = IIf(IsDBNull(.Fields("u_endereco").Value), "", .Fields("u_endereco").Value)
                                                    oc_bairro = IIf(IsDBNull(.Fields("u_bairro").Value), "", .Fields("u_bairro").Value)
                                                    oc_numero = IIf(IsDBNull(.Fields("u_numero").Value), "", .Fields("u_numero").Value)
                                                    oc_complemento = IIf(IsDBNull(.Fields("u_complemento").Value), "", .Fields("u_complemento").Value)
                                                    oc_tensao = IIf(IsDBNull(.Fields("u_tensao").Value), "", .Fields("u_tensao").Value)
                                                    oc_fase_ligacao = IIf(IsDBNull(.Fields("u_fase_ligacao").Value), "", .Fields("u_fase_ligacao").Value)
                                                    oc_tipo_ligacao = IIf(IsDBNull(.Fields("u_tipo_ligacao").Value), "A", .Fields("u_tipo_ligacao").Value)
                                                    oc_tipo_fase = IIf(IsDBNull(.Fields("u_tipo_fase").Value), "M", .Fields("u_tipo_fase").Value)
                                                    oc_regiao = IIf(IsDBNull(.Fields("u_regiao").Value), "U", .Fields("u_regiao").Value)
                                                    oc_grupo = IIf(IsDBNull(.Fields("u_grupo").Value), "", .Fields("u_grupo").Value)
                                                    oc_data_ligacao = IIf(IsDBNull(.Fields("u_data_ligacao").Value), "01/01/1951", .Fields("u_data_ligacao").Value)
                                                    oc_situacao = IIf(IsDBNull(.Fields("u_situacao").Value), "D", .Fields("u_situacao").Value)
                                                    oc_id_medidor = IIf(IsDBNull(.Fields("u_id_medidor").Value), 0, .Fields("u_id_medidor").Value)
                                                    oc_data_desligamento = IIf(IsDBNull(.Fields("u_data_desligamento").Value), "01/01/1951", .Fields("u_data_desligamento").Value)

                                                End If

                                                ' Closed inside the open-state check so rs1 can be
                                                ' reopened by the next lookup.
                                                .Close()

                                            End If

                                        End With
                                    End If

                                End If

                                ' Rewind step one: looks for the first completion after the later
                                ' cutoff where the unit's current meter replaced a different
                                ' meter, and takes that earlier meter.
                                Achou_Ultimo_Mov = False

                                strSQL = "SELECT `oc`.`id_medidor_anterior` `oc_id_medidor_anterior`"
                                strSQL = strSQL & "  FROM `os` `os`, `os_conclusao` `oc` "
                                strSQL = strSQL & " WHERE `oc`.`id` = `os`.`id` AND `oc`.`id_sub` = `os`.`id_sub`"
                                strSQL = strSQL & "   AND `oc`.`data` > '" & Format(Data_Ultimo_Mov1, "yyyy-MM-dd") & "' "
                                strSQL = strSQL & "   AND `oc`.`id_medidor` IS NOT NULL "
                                strSQL = strSQL & "   AND `oc`.`id_medidor_anterior` IS NOT NULL "
                                ' Rows where the meter did not change are excluded, so a
                                ' completion that merely repeats the same meter id does not count
                                ' as a swap.
                                strSQL = strSQL & "   AND `oc`.`id_medidor` <> `oc`.`id_medidor_anterior`"
                                strSQL = strSQL & "   AND `oc`.`id_medidor` = " & CStr(oc_id_medidor)
                                strSQL = strSQL & "   AND `os`.`id_uc` = " & CStr(oc_id)
                                ' Ascending date with LIMIT 1 picks the earliest swap into the
                                ' current meter. Only one step is undone: if meter A was replaced
                                ' by B and B by C, a unit now on C resolves to B, not A.
                                strSQL = strSQL & " ORDER BY `oc`.`data` ASC LIMIT 0, 1"

                                If (Consultar(strSQL, rs1, True, True)) Then
                                    With rs1
                                        If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                                            If (.RecordCount > 0) Then
                                                ' The previous meter id replaces the current one for
                                                ' everything that follows, including the meter
                                                ' details lookup and the insert.
                                                oc_id_medidor = IIf(IsDBNull(.Fields("oc_id_medidor_anterior").Value), 0, .Fields("oc_id_medidor_anterior").Value)
                                                Achou_Ultimo_Mov = True
                                            End If
                                            .Close()
                                        End If
                                    End With
                                End If

                                ' Rewind step two: used only when no swap into the current meter
                                ' was found. It takes the earliest completion after the later
                                ' cutoff with class code '30.03' whose meter differs from the
                                ' current one.
                                If (Not Achou_Ultimo_Mov) Then

                                    strSQL = "SELECT `oc`.`id_medidor` `oc_id_medidor`"
                                    strSQL = strSQL & "  FROM `os` `os`, `os_conclusao` `oc` "
                                    strSQL = strSQL & " WHERE `oc`.`id` = `os`.`id` AND `oc`.`id_sub` = `os`.`id_sub`"
                                    strSQL = strSQL & "   AND `oc`.`data` > '" & Format(Data_Ultimo_Mov1, "yyyy-MM-dd") & "' "
                                    ' When oc_id_medidor is 0 (no meter recorded), this test
                                    ' matches any meter, so a unit with no meter takes the meter
                                    ' from its earliest qualifying completion.
                                    strSQL = strSQL & "   AND `oc`.`id_medidor` <> " & CStr(oc_id_medidor)
                                    strSQL = strSQL & "   AND `os`.`id_uc` = " & CStr(oc_id)
                                    ' This filter reads id_class_comercial from os, while the unit
                                    ' query's EXISTS reads it from os_conclusao.
                                    strSQL = strSQL & "   AND `os`.`id_class_comercial` = '30.03'"
                                    strSQL = strSQL & " ORDER BY `oc`.`data` ASC LIMIT 0, 1"

                                    If (Consultar(strSQL, rs1, True, True)) Then
                                        With rs1
                                            If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                                                If (.RecordCount > 0) Then
                                                    oc_id_medidor = IIf(IsDBNull(.Fields("oc_id_medidor").Value), 0, .Fields("oc_id_medidor").Value)
                                                End If

                                                .Close()
                                            End If
                                        End With
                                    End If

                                End If

                                ' Reset so that a failed or empty meter lookup writes empty values
                                ' rather than the previous unit's meter data; m_tipo_medicao
                                ' starts at "N" so it later maps to "Normal".
                                m_id = 0
                                m_numero = ""
                                m_data_instalacao = CDate("01/01/1951")
                                m_fase_ligacao = ""
                                m_descricao_tipo_medidor_almox = ""
                                m_descricao_tipo_medidor = ""
                                m_descricao_tipo_fase = ""
                                m_descricao_tipo_grandeza_medida = ""
                                m_descricao_tipo_padrao_medicao = ""
                                m_descricao_tensao = ""
                                m_descricao_corrente = ""
                                m_tipo_medicao = "N"
                                m_situacao = ""
                                m_descricao_fabricante = ""
                                m_data_fabricacao = CDate("01/01/1951")
                                m_data_desativacao = CDate("01/01/1951")

                                strSQL = "SELECT "

                                ' Same m_ aliases as the work table columns, read back by name
                                ' below.
                                strSQL = strSQL & "m.id m_id,m.numero m_numero,m.data_instalacao m_data_instalacao,m.fase_ligacao m_fase_ligacao,m.descricao_tipo_medidor_almox m_descricao_tipo_medidor_almox,"
                                strSQL = strSQL & "m.descricao_tipo_medidor m_descricao_tipo_medidor,m.descricao_tipo_fase m_descricao_tipo_fase,m.descricao_tipo_grandeza_medida m_descricao_tipo_grandeza_medida,"
                                strSQL = strSQL & "m.descricao_tipo_padrao_medicao m_descricao_tipo_padrao_medicao,m.descricao_tensao m_descricao_tensao,m.descricao_corrente m_descricao_corrente,"
                                strSQL = strSQL & "m.tipo_medicao m_tipo_medicao,m.situacao m_situacao, m.descricao_fabricante m_descricao_fabricante, m.data_fabricacao m_data_fabricacao, m.data_desativacao m_data_desativacao"

                                ' The meter table is read from the medicao_pritavex schema over the
                                ' same connection.
                                strSQL = strSQL & "  FROM medicao_pritavex.medidor m"
                                ' With a meter id of 0 this lookup normally finds nothing and the
                                ' reset values stay; such a unit is skipped by the insert test
                                ' anyway.
                                strSQL = strSQL & " WHERE m.id = " & CStr(oc_id_medidor)

                                If (Consultar(strSQL, rs1, True, True)) Then
                                    With rs1
                                        If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                                            If (.RecordCount > 0) Then
                                                m_id = IIf(IsDBNull(.Fields("m_id").Value), "", .Fields("m_id").Value)
                                                m_numero = IIf(IsDBNull(.Fields("m_numero").Value), "", .Fields("m_numero").Value)
                                                m_data_instalacao = IIf(IsDBNull(.Fields("m_data_instalacao").Value), "01/01/1951", .Fields("m_data_instalacao").Value)
                                                m_fase_ligacao = IIf(IsDBNull(.Fields("m_fase_ligacao").Value), "", .Fields("m_fase_ligacao").Value)
                                                m_descricao_tipo_medidor_almox = IIf(IsDBNull(.Fields("m_descricao_tipo_medidor_almox").Value), "", .Fields("m_descricao_tipo_medidor_almox").Value)
                                                m_descricao_tipo_medidor = IIf(IsDBNull(.Fields("m_descricao_tipo_medidor").Value), "", .Fields("m_descricao_tipo_medidor").Value)
                                                m_descricao_tipo_fase = IIf(IsDBNull(.Fields("m_descricao_tipo_fase").Value), "", .Fields("m_descricao_tipo_fase").Value)
                                                m_descricao_tipo_grandeza_medida = IIf(IsDBNull(.Fields("m_descricao_tipo_grandeza_medida").Value), "", .Fields("m_descricao_tipo_grandeza_medida").Value)
                                                m_descricao_tipo_padrao_medicao = IIf(IsDBNull(.Fields("m_descricao_tipo_padrao_medicao").Value), "", .Fields("m_descricao_tipo_padrao_medicao").Value)
                                                m_descricao_tensao = IIf(IsDBNull(.Fields("m_descricao_tensao").Value), "", .Fields("m_descricao_tensao").Value)
                                                m_descricao_corrente = IIf(IsDBNull(.Fields("m_descricao_corrente").Value), "", .Fields("m_descricao_corrente").Value)
                                                ' A null measurement type defaults to "N" (written
                                                ' as Normal) and a null situation to "V" (written as
                                                ' Em Curso).
                                                m_tipo_medicao = IIf(IsDBNull(.Fields("m_tipo_medicao").Value), "N", .Fields("m_tipo_medicao").Value)
                                                m_situacao = IIf(IsDBNull(.Fields("m_situacao").Value), "V", .Fields("m_situacao").Value)
                                                m_descricao_fabricante = IIf(IsDBNull(.Fields("m_descricao_fabricante").Value), "", .Fields("m_descricao_fabricante").Value)
                                                m_data_fabricacao = IIf(IsDBNull(.Fields("m_data_fabricacao").Value), "01/01/1951", .Fields("m_data_fabricacao").Value)
                                                m_data_desativacao = IIf(IsDBNull(.Fields("m_data_desativacao").Value), "01/01/1951", .Fields("m_data_desativacao").Value)
                                                ' The installation date is capped at the unit's
                                                ' connection date: if the meter's date is later and
                                                ' the unit has a real connection date, the
                                                ' connection date is stored instead. When the unit
                                                ' date is the 1951 marker the meter's own date is
                                                ' kept.
                                                If (m_data_instalacao > oc_data_ligacao) And (oc_data_ligacao <> CDate("01/01/1951")) Then m_data_instalacao = oc_data_ligacao
                                            End If

                                            ' Closed before the insert so rs1 is free for the next
                                            ' unit's lookups.
                                            .Close()

                                        End If

                                    End With
                                End If

                                ' A row is written only when a meter id was resolved and the unit
                                ' was connected by the later cutoff. The 1951 marker is earlier
                                ' than the cutoff, so units with no connection date still qualify.
                                If (oc_id_medidor > 0) And (oc_data_ligacao <= Data_Ultimo_Mov1) Then

                                    ' Uses MySQL's INSERT ... SET form, pairing each column with
                                    ' its value in one list.
                                    strSQL = "INSERT INTO medidor_marcos SET "

                                    ' Backslashes are doubled before quotes are escaped. In the
                                    ' other order the backslash added to a quote would itself be
                                    ' doubled, leaving the quote unescaped. Example: O'Neil
                                    ' becomes O\'Neil.
                                    strSQL = strSQL & "u_zlc='" & oc_zlc.Replace("\", "\\").Replace("'", "\'") & "'"
                                    ' Numeric ids are written as quoted strings and rely on MySQL
                                    ' converting them to the int column.
                                    strSQL = strSQL & ",u_id='" & CStr(oc_id) & "'"
                                    strSQL = strSQL & ",u_nome='" & oc_nome.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",u_endereco='" & oc_endereco.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",u_bairro='" & oc_bairro.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",u_numero='" & oc_numero.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",u_complemento='" & oc_complemento.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",u_tensao='" & oc_tensao.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",u_fase_ligacao='" & oc_fase_ligacao.Replace("\", "\\").Replace("'", "\'") & "'"
                                    ' Only "S" maps to Subterrânea; every other code, including
                                    ' the "A" default for nulls, is written as Área.
                                    strSQL = strSQL & ",u_tipo_ligacao='" & IIf(oc_tipo_ligacao = "S", "Subterrânea", "Área") & "'"
                                    ' "T" gives Trifásico, "B" gives Bifásico, and anything else,
                                    ' such as the "M" default, gives Monofásico.
                                    strSQL = strSQL & ",u_tipo_fase='" & IIf(oc_tipo_fase = "T", "Trifásico", IIf(oc_tipo_fase = "B", "Bifásico", "Monofásico")) & "'"
                                    ' Only "R" is written as Não Urbana; every other value becomes
                                    ' Urbana.
                                    strSQL = strSQL & ",u_regiao='" & IIf(oc_regiao = "R", "Não Urbana", "Urbana") & "'"
                                    strSQL = strSQL & ",u_grupo='" & oc_grupo.Replace("\", "\\").Replace("'", "\'") & "'"
                                    ' Each date that still holds the 1951 marker is written as SQL
                                    ' NULL, so the marker never reaches the table.
                                    If (oc_data_ligacao = CDate("01/01/1951")) Then
                                        strSQL = strSQL & ",u_data_ligacao=NULL"
                                    Else
                                        strSQL = strSQL & ",u_data_ligacao='" & Format(oc_data_ligacao, "yyyy-MM-dd") & "'"
                                    End If
                                    If (oc_data_desligamento = CDate("01/01/1951")) Then
                                        strSQL = strSQL & ",u_data_desligamento=NULL"
                                    Else
                                        strSQL = strSQL & ",u_data_desligamento='" & Format(oc_data_desligamento, "yyyy-MM-dd") & "'"
                                    End If
                                    strSQL = strSQL & ",u_situacao='" & IIf(oc_situacao = "L", "Ligado", IIf(oc_situacao = "C", "Suspendido", IIf(oc_situacao = "I", "Desativado", "Desligado"))) & "'"

                                    ' These meter values come from the detail lookup; if that
                                    ' lookup found no row, the reset values from before the lookup
                                    ' are written.
                                    strSQL = strSQL & ",m_id='" & CStr(m_id) & "'"
                                    strSQL = strSQL & ",m_numero='" & m_numero.Replace("\", "\\").Replace("'", "\'") & "'"
                                    ' A null or missing installation date remains the 1951 marker
                                    ' after the capping step, because the marker is never later
                                    ' than a connection date, and is stored as NULL here.
                                    If (m_data_instalacao = CDate("01/01/1951")) Then
                                        strSQL = strSQL & ",m_data_instalacao=NULL"
                                    Else
                                        strSQL = strSQL & ",m_data_instalacao='" & Format(m_data_instalacao, "yyyy-MM-dd") & "'"
                                    End If

                                    strSQL = strSQL & ",m_fase_ligacao='" & m_fase_ligacao.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",m_descricao_tipo_medidor_almox='" & m_descricao_tipo_medidor_almox.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",m_descricao_tipo_medidor='" & m_descricao_tipo_medidor.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",m_descricao_tipo_fase='" & m_descricao_tipo_fase.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",m_descricao_tipo_grandeza_medida='" & m_descricao_tipo_grandeza_medida.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",m_descricao_tipo_padrao_medicao='" & m_descricao_tipo_padrao_medicao.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",m_descricao_tensao='" & m_descricao_tensao.Replace("\", "\\").Replace("'", "\'") & "'"
                                    strSQL = strSQL & ",m_descricao_corrente='" & m_descricao_corrente.Replace("\", "\\").Replace("'", "\'") & "'"
                                    ' Only "E" gives Eletrônica; the "N" default and every other
                                    ' code give Normal.
                                    strSQL = strSQL & ",m_tipo_medicao='" & IIf(m_tipo_medicao = "E", "Eletrônica", "Normal") & "'"
                                    ' Situation codes I, V, R, S and A map to their labels. An
                                    ' unlisted code, or the empty reset value when no meter row
                                    ' was found, is written as an empty string.
                                    strSQL = strSQL & ",m_situacao='" & IIf(m_situacao = "I", "Imobilizado", IIf(m_situacao = "V", "Em Curso", IIf(m_situacao = "R", "Reparo", IIf(m_situacao = "S", "Sucata", IIf(m_situacao = "A", "Almoxarifado", ""))))) & "'"
                                    strSQL = strSQL & ",m_descricao_fabricante='" & m_descricao_fabricante.Replace("\", "\\").Replace("'", "\'") & "'"
                                    If (m_data_fabricacao = CDate("01/01/1951")) Then
                                        strSQL = strSQL & ",m_data_fabricacao=NULL"
                                    Else
                                        strSQL = strSQL & ",m_data_fabricacao='" & Format(m_data_fabricacao, "yyyy-MM-dd") & "'"
                                    End If
                                    If (m_data_desativacao = CDate("01/01/1951")) Then
                                        strSQL = strSQL & ",m_data_desativacao=NULL"
                                    Else
                                        strSQL = strSQL & ",m_data_desativacao='" & Format(m_data_desativacao, "yyyy-MM-dd") & "'"
                                    End If
                                    ' Executed directly on the connection. A failure here, such as
                                    ' a duplicate u_id, jumps to the Catch block and abandons all
                                    ' remaining units.
                                    dbConnection.Execute(strSQL)

                                End If

                                ' Advances only after the unit's insert, or its skip, has
                                ' finished, so the progress bar counts processed units.
                                .MoveNext()

                                'BARRA PROGRESSO>
                                BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1, 0)
                                '<BARRA PROGRESSO

                            End While

                        End If

                    End If

                End With
            End If

            ' Reached only when the loop finished without an exception, including when no unit
            ' matched.
            MsgBox("OK")

        Catch ex As Exception
            ' Any error from a query, an insert or a type conversion ends up here. Rows inserted
            ' before it remain in medidor_marcos.
            MsgBox(ex.Message)

        Finally
            ' Closes the recordsets and releases the references.
            If (rs1 IsNot Nothing) AndAlso (rs1.State = ADODB.ObjectStateEnum.adStateOpen) Then rs1.Close()
            ' Both recordsets are checked because an exception can leave either one open, for
            ' example rs1 between Consultar and its Close.
            If (rs IsNot Nothing) AndAlso (rs.State = ADODB.ObjectStateEnum.adStateOpen) Then rs.Close()
            rs1 = Nothing
            rs = Nothing

        End Try

    End Sub

End Class
