' Imports one consumer unit from the fatwin schema's unidb table into the local uc table when the
' form's button is clicked. For each matching unidb row, the handler looks up the bank, the
' service and delivery addresses and the consumer's documents, then maps the numeric class code to
' a class and subclass name and finds the unidade_consumidora id. It then builds a single INSERT
' INTO uc statement for that row. Every text value spliced into these statements passes through
' EscaparTexto, which backslash-escapes it for MySQL. rsTemp and rsZona are reused by several
' lookups per row, so each is closed before its next query, and rsDados is closed in the Finally
' block.
Imports Modulos
Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Val reads only the leading digits of txtCodigoUC, so "12a" gives 12, and empty or
    ''' non-numeric text gives 0, which queries unid_id=0. Each returned row ends in exactly one
    ''' INSERT into uc; nothing is returned to the caller.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        Dim sSQL As String = ""
        Dim rsDados As ADODB.Recordset
        Dim rsTemp As ADODB.Recordset
        Dim rsZona As ADODB.Recordset
        Dim rsConsumidores As ADODB.Recordset
        Dim id_fatwin As String
        Dim part_fatwin As String
        Dim part_mysql As String

        ' Most values are held as String, including flags and codes that are later given numeric
        ' results; VB converts those numbers to text on assignment, so they reach the SQL as digit
        ' strings.
        Dim id_cons, zlc, rota, sequencia, id_banco, nome_banco As String
        Dim id_banco_integer As Integer
        Dim agencia, conta_corrente, classe, tarifa, data_cadastro, data_ligacao As String
        Dim id_medidor As Integer

        Dim numero_medidor, marca, dt_fabmedidor, dt_instmedidor, consta As String
        Dim cod_endereco, cod_enderecoE, conjunto, ap_saude As String
        Dim tipo_ligacao, tipo_fase, tensao, regiao, diavenc, agrupa As String
        Dim pagto_governo, VIP_comercial, VIP_tecnico, vencimento_prox_mes As String
        Dim auto_declarante, isento, pagto_duvidoso, ilum As String

        Dim num_endereco As String
        Dim complemento As String
        Dim idEndereco As String
        Dim endereco As String
        Dim cidade As String
        Dim cep As String
        Dim bairro As String
        Dim uf As String

        Dim situacao As String
        Dim nome As String
        Dim cpf_cnpj As String
        Dim ie As String
        Dim rg As String
        Dim telefone As String
        Dim idConsumidor As String
        Dim celular As String
        Dim faselig As String
        Dim fax As String

        'endereço entrega
        Dim num_endereco_e As String
        Dim complemento_e As String
        Dim idEndereco_e As String
        Dim endereco_e As String
        Dim cidade_e As String
        Dim cep_e As String
        Dim bairro_e As String
        Dim uf_e As String
        Dim tipo As String
        Dim subclasse As String

        ' rsDados holds the unidb rows being copied; rsTemp and rsZona are shared by the per-row
        ' lookups and must be closed before being passed to the next Consultar call.
        rsDados = New ADODB.Recordset
        rsTemp = New ADODB.Recordset
        rsConsumidores = New ADODB.Recordset
        rsZona = New ADODB.Recordset

        ' part_fatwin is the schema prefixed to the source tables unidb and unidade_consumidora.
        ' part_mysql selects the branches below, and because it is set right here, the Else branch
        ' of the rota test never runs.
        part_fatwin = "fatwin"
        part_mysql = "PRITAVEX"

        ' The source rota is split in the query: characters 1 to 4 become rota and up to 8
        ' characters from position 5 become sequencia. For example, "1234005678" gives rota "1234"
        ' and sequencia "005678". zlc is zona, livro and conta concatenated, and it is the key
        ' later matched in unidade_consumidora.
        sSQL = "SELECT unid_id, nome, CONCAT(zona, livro, conta) AS zlc, MID(rota,1,4) as rota, MID(rota,5,8) as sequencia, banco, agenc, cc, clas, ta,data_entrada,data_ligacao, "
        sSQL &= "num as numero_medidor,marca,dtafabmedidor,dtainstmedidor,const,codend,codend_entrega,circuito as conjunto, "
        sSQL &= "tp_ligacao,faselig,fase as tipo_fase,tensao,regiao,diavenc,agrupa, ap_saude,idmedidor, "
        sSQL &= "res694 as auto_declarante,isento,pagto_duvidoso,ilum, "
        sSQL &= "numero, complement, num_entrega, compl_entrega, situacao, cons_id "
        sSQL &= "FROM " & part_fatwin & ".unidb "
        sSQL &= "WHERE unid_id=" & Val(txtCodigoUC.Text)

        classMySQL.Consultar(sSQL, rsDados, True, True)
        ' The Try covers the whole loop, so rsDados is closed even when a lookup, date parse or
        ' insert throws; the exception then propagates and the final "Fim!" message is not shown.
        Try

        If rsDados.RecordCount > 0 Then
            ' The loop places no limit on matches: every unidb row returned for the id gets its
            ' own INSERT.
            While Not rsDados.EOF
                ' ToString on a DBNull field gives "", so this IIf pattern replaces a null with
                ' the default in its first arm. IIf evaluates both arms, so each field is read
                ' twice.
                id_fatwin = IIf(String.IsNullOrEmpty(rsDados.Fields("unid_id").Value.ToString), "", rsDados.Fields("unid_id").Value.ToString)
                id_cons = IIf(String.IsNullOrEmpty(rsDados.Fields("cons_id").Value.ToString), "", rsDados.Fields("cons_id").Value.ToString)
                zlc = IIf(String.IsNullOrEmpty(rsDados.Fields("zlc").Value.ToString), "", rsDados.Fields("zlc").Value.ToString)

                Dim iRotaLigacao = ""
                If part_mysql = "PRITAVEX" Then
                    ' Under PRITAVEX only the last two characters of the four-character rota are
                    ' kept, and Val drops leading zeros. For example, "1234" gives 34 and "0107"
                    ' gives 7.
                    iRotaLigacao = Val(Microsoft.VisualBasic.Right(rsDados.Fields("rota").Value.ToString, 2))
                Else
                    iRotaLigacao = Val(rsDados.Fields("rota").Value.ToString)
                End If
                ' rota holds the numeric result of Val as text and is written unquoted into the
                ' INSERT, so it is always a number, 0 when the source is blank.
                rota = iRotaLigacao
                ' A blank sequencia becomes 0; otherwise Val at the INSERT strips leading zeros,
                ' so "005678" is stored as 5678.
                sequencia = IIf(String.IsNullOrEmpty(rsDados.Fields("sequencia").Value.ToString), 0, rsDados.Fields("sequencia").Value.ToString)
                id_banco = IIf(String.IsNullOrEmpty(rsDados.Fields("banco").Value.ToString), "", rsDados.Fields("banco").Value.ToString)
                ' The bank name and id are reset on every row so that a failed bank lookup does
                ' not carry over the previous row's bank.
                nome_banco = ""
                id_banco_integer = 0
                agencia = IIf(String.IsNullOrEmpty(rsDados.Fields("agenc").Value.ToString), "", rsDados.Fields("agenc").Value.ToString)
                conta_corrente = IIf(String.IsNullOrEmpty(rsDados.Fields("cc").Value.ToString), "", rsDados.Fields("cc").Value.ToString)
                classe = IIf(String.IsNullOrEmpty(rsDados.Fields("clas").Value.ToString), "", rsDados.Fields("clas").Value.ToString)
                tarifa = IIf(String.IsNullOrEmpty(rsDados.Fields("ta").Value.ToString), "", rsDados.Fields("ta").Value.ToString)
                data_cadastro = IIf(String.IsNullOrEmpty(rsDados.Fields("data_entrada").Value.ToString), "", rsDados.Fields("data_entrada").Value.ToString)
                data_ligacao = IIf(String.IsNullOrEmpty(rsDados.Fields("data_ligacao").Value.ToString), "", rsDados.Fields("data_ligacao").Value.ToString)
                ' id_medidor is an Integer, so the text from the IIf is converted implicitly. A
                ' non-numeric idmedidor throws, and a blank one gives 0, which the INSERT later
                ' writes as NULL.
                id_medidor = IIf(String.IsNullOrEmpty(rsDados.Fields("idmedidor").Value.ToString), 0, rsDados.Fields("idmedidor").Value.ToString)
                numero_medidor = IIf(String.IsNullOrEmpty(rsDados.Fields("numero_medidor").Value.ToString), "", rsDados.Fields("numero_medidor").Value.ToString)
                marca = IIf(String.IsNullOrEmpty(rsDados.Fields("marca").Value.ToString), "", rsDados.Fields("marca").Value.ToString)
                dt_fabmedidor = IIf(String.IsNullOrEmpty(rsDados.Fields("dtafabmedidor").Value.ToString), "", rsDados.Fields("dtafabmedidor").Value.ToString)
                dt_instmedidor = IIf(String.IsNullOrEmpty(rsDados.Fields("dtainstmedidor").Value.ToString), "", rsDados.Fields("dtainstmedidor").Value.ToString)
                consta = IIf(String.IsNullOrEmpty(rsDados.Fields("const").Value.ToString), 0, rsDados.Fields("const").Value.ToString)
                cod_endereco = IIf(String.IsNullOrEmpty(rsDados.Fields("codend").Value.ToString), "", rsDados.Fields("codend").Value.ToString)
                cod_enderecoE = IIf(String.IsNullOrEmpty(rsDados.Fields("codend_entrega").Value.ToString), "", rsDados.Fields("codend_entrega").Value.ToString)
                conjunto = IIf(String.IsNullOrEmpty(rsDados.Fields("conjunto").Value.ToString), "", rsDados.Fields("conjunto").Value.ToString)
                tipo_ligacao = IIf(String.IsNullOrEmpty(rsDados.Fields("tp_ligacao").Value.ToString), "", rsDados.Fields("tp_ligacao").Value.ToString)
                faselig = IIf(String.IsNullOrEmpty(rsDados.Fields("faselig").Value.ToString), "", rsDados.Fields("faselig").Value.ToString)
                tipo_fase = IIf(String.IsNullOrEmpty(rsDados.Fields("tipo_fase").Value.ToString), "", rsDados.Fields("tipo_fase").Value.ToString)
                tensao = IIf(String.IsNullOrEmpty(rsDados.Fields("tensao").Value.ToString), "", rsDados.Fields("tensao").Value.ToString)
                regiao = IIf(String.IsNullOrEmpty(rsDados.Fields("regiao").Value.ToString), "", rsDados.Fields("regiao").Value.ToString)
                diavenc = IIf(String.IsNullOrEmpty(rsDados.Fields("diavenc").Value.ToString), "", rsDados.Fields("diavenc").Value.ToString)
                ' agrupa needs no IIf because a null field already gives "" from ToString; the
                ' same value fills both id_agrupamento and id_uc_agrupamento.
                agrupa = rsDados.Fields("agrupa").Value.ToString
                ap_saude = IIf(String.IsNullOrEmpty(rsDados.Fields("ap_saude").Value.ToString), "", rsDados.Fields("ap_saude").Value.ToString)

                ' These defaults of "N" make the flags become 0 after the 0/1 mapping further
                ' down.
                pagto_governo = "N"
                VIP_comercial = "N"
                VIP_tecnico = "N"
                vencimento_prox_mes = ""
                ' part_mysql is fixed to "PRITAVEX", so this block never runs and these flags keep
                ' "N" and "". The unidb query above does not select pagto_governo, vip_comercial,
                ' vip_tecnico or vectoproxmes, so running this branch needs those columns added.
                If part_mysql <> "PRITAVEX" Then
                    pagto_governo = IIf(String.IsNullOrEmpty(rsDados.Fields("pagto_governo").Value.ToString), "N", rsDados.Fields("pagto_governo").Value.ToString)
                    VIP_comercial = IIf(String.IsNullOrEmpty(rsDados.Fields("vip_comercial").Value.ToString), "N", rsDados.Fields("vip_comercial").Value.ToString)
                    VIP_tecnico = IIf(String.IsNullOrEmpty(rsDados.Fields("vip_tecnico").Value.ToString), "N", rsDados.Fields("vip_tecnico").Value.ToString)
                    vencimento_prox_mes = IIf(String.IsNullOrEmpty(rsDados.Fields("vectoproxmes").Value.ToString), "", rsDados.Fields("vectoproxmes").Value.ToString)
                End If

                auto_declarante = IIf(String.IsNullOrEmpty(rsDados.Fields("auto_declarante").Value.ToString), "", rsDados.Fields("auto_declarante").Value.ToString)
                isento = IIf(String.IsNullOrEmpty(rsDados.Fields("isento").Value.ToString), "", rsDados.Fields("isento").Value.ToString)
                pagto_duvidoso = IIf(String.IsNullOrEmpty(rsDados.Fields("pagto_duvidoso").Value.ToString), "", rsDados.Fields("pagto_duvidoso").Value.ToString)
                ilum = IIf(String.IsNullOrEmpty(rsDados.Fields("ilum").Value.ToString), "", rsDados.Fields("ilum").Value.ToString)

                ' The service and delivery address fields start blank on each row, so when a
                ' logra_rua lookup finds nothing they stay blank instead of holding the previous
                ' row's address.
                idEndereco = ""
                endereco = ""
                cidade = ""
                uf = ""

                num_endereco = IIf(String.IsNullOrEmpty(rsDados.Fields("numero").Value.ToString), "", rsDados.Fields("numero").Value.ToString)
                complemento = IIf(String.IsNullOrEmpty(rsDados.Fields("complement").Value.ToString), "", rsDados.Fields("complement").Value.ToString)
                cep = ""
                bairro = ""
                idEndereco_e = ""
                endereco_e = ""
                cidade_e = ""
                uf_e = ""

                num_endereco_e = IIf(String.IsNullOrEmpty(rsDados.Fields("num_entrega").Value.ToString), "", rsDados.Fields("num_entrega").Value.ToString)
                complemento_e = IIf(String.IsNullOrEmpty(rsDados.Fields("compl_entrega").Value.ToString), "", rsDados.Fields("compl_entrega").Value.ToString)
                cep_e = ""
                bairro_e = ""

                situacao = IIf(String.IsNullOrEmpty(rsDados.Fields("situacao").Value.ToString), "", rsDados.Fields("situacao").Value.ToString)
                nome = rsDados.Fields("nome").Value.ToString
                ' The document and phone fields stay blank unless the consumidor lookup below
                ' finds a row.
                cpf_cnpj = ""
                ie = ""
                rg = ""
                tipo = ""
                idConsumidor = ""
                telefone = ""
                celular = ""
                fax = ""
                subclasse = ""
                ' codigo_classe keeps the original numeric class code, because classe itself is
                ' overwritten with a class name by the mapping below.
                Dim codigo_classe As String = IIf(String.IsNullOrEmpty(rsDados.Fields("clas").Value.ToString), "", rsDados.Fields("clas").Value.ToString)

                ' CDate parses each non-blank date using the current culture, and Format rewrites
                ' it as year-month-day text for MySQL. A value CDate cannot parse throws and ends
                ' the import through the Finally block.
                If data_cadastro.Length > 0 Then data_cadastro = Format(CDate(data_cadastro), "yyyy-MM-dd")
                If data_ligacao.Length > 0 Then data_ligacao = Format(CDate(data_ligacao), "yyyy-MM-dd")
                If dt_fabmedidor.Length > 0 Then dt_fabmedidor = Format(CDate(dt_fabmedidor), "yyyy-MM-dd")
                If dt_instmedidor.Length > 0 Then dt_instmedidor = Format(CDate(dt_instmedidor), "yyyy-MM-dd")

                ' Maps the source bank code to the local banco row through its id_fatwin column. A
                ' blank id_banco gives Val 0, so the lookup runs with id_fatwin = 0.
                sSQL = "SELECT id, descricao "
                sSQL &= "FROM banco "
                sSQL &= "WHERE id_fatwin = " & Val(id_banco) & " "

                ' The result of Consultar is tested here, and rsZona is closed only inside this
                ' If; with no match, id_banco_integer stays 0 and nome_banco stays "".
                If classMySQL.Consultar(sSQL, rsZona, True, True) Then
                    If rsZona.RecordCount > 0 Then
                        id_banco_integer = IIf(String.IsNullOrEmpty(rsZona.Fields("id").Value.ToString), 0, rsZona.Fields("id").Value.ToString)
                        nome_banco = IIf(String.IsNullOrEmpty(rsZona.Fields("descricao").Value.ToString), "", rsZona.Fields("descricao").Value.ToString)
                    End If
                    rsZona.Close()
                End If

                ' The service address is resolved from the unidb address code through
                ' logra_rua.id_fatwin; when several rows match, only the first is read.
                sSQL = "SELECT id, descricao, descricao_municipio, descricao_uf, cep, descricao_bairro "
                sSQL &= "FROM logra_rua "
                sSQL &= "WHERE id_fatwin = """ & EscaparTexto(cod_endereco) & """"

                classMySQL.Consultar(sSQL, rsTemp, True, True)

                If rsTemp.RecordCount > 0 Then
                    idEndereco = IIf(String.IsNullOrEmpty(rsTemp.Fields("id").Value.ToString), "", rsTemp.Fields("id").Value.ToString)
                    endereco = IIf(String.IsNullOrEmpty(rsTemp.Fields("descricao").Value.ToString), "", rsTemp.Fields("descricao").Value.ToString)
                    cidade = IIf(String.IsNullOrEmpty(rsTemp.Fields("descricao_municipio").Value.ToString), "", rsTemp.Fields("descricao_municipio").Value.ToString)
                    uf = IIf(String.IsNullOrEmpty(rsTemp.Fields("descricao_uf").Value.ToString), "", rsTemp.Fields("descricao_uf").Value.ToString)
                    cep = IIf(String.IsNullOrEmpty(rsTemp.Fields("cep").Value.ToString), "", rsTemp.Fields("cep").Value.ToString)
                    bairro = IIf(String.IsNullOrEmpty(rsTemp.Fields("descricao_bairro").Value.ToString), "", rsTemp.Fields("descricao_bairro").Value.ToString)
                End If
                ' rsTemp is reused by the next lookup, so it is closed only when open.
                If rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()

                ' The same lookup is repeated for the delivery address code.
                sSQL = "SELECT id, descricao, descricao_municipio, descricao_uf, cep, descricao_bairro "
                sSQL &= "FROM logra_rua "
                sSQL &= "WHERE id_fatwin = """ & EscaparTexto(cod_enderecoE) & """"

                classMySQL.Consultar(sSQL, rsTemp, True, True)

                If rsTemp.RecordCount > 0 Then
                    idEndereco_e = IIf(String.IsNullOrEmpty(rsTemp.Fields("id").Value.ToString), "", rsTemp.Fields("id").Value.ToString)
                    endereco_e = IIf(String.IsNullOrEmpty(rsTemp.Fields("descricao").Value.ToString), "", rsTemp.Fields("descricao").Value.ToString)
                    cidade_e = IIf(String.IsNullOrEmpty(rsTemp.Fields("descricao_municipio").Value.ToString), "", rsTemp.Fields("descricao_municipio").Value.ToString)
                    uf_e = IIf(String.IsNullOrEmpty(rsTemp.Fields("descricao_uf").Value.ToString), "", rsTemp.Fields("descricao_uf").Value.ToString)
                    cep_e = IIf(String.IsNullOrEmpty(rsTemp.Fields("cep").Value.ToString), "", rsTemp.Fields("cep").Value.ToString)
                    bairro_e = IIf(String.IsNullOrEmpty(rsTemp.Fields("descricao_bairro").Value.ToString), "", rsTemp.Fields("descricao_bairro").Value.ToString)
                Else
                    ' With no logra_rua row for the delivery code, the delivery address copies the
                    ' service address. The delivery number and complement keep their own values
                    ' unless they are blank after trimming; for example, a num_entrega of " " is
                    ' replaced by numero.
                    idEndereco_e = idEndereco
                    endereco_e = endereco
                    cidade_e = cidade
                    uf_e = uf
                    cep_e = cep
                    bairro_e = bairro
                    If num_endereco_e.Trim.Length = 0 Then num_endereco_e = num_endereco
                    If complemento_e.Trim.Length = 0 Then complemento_e = complemento
                End If
                If rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()

                ' The consumer row is found by matching the source cons_id against consreg_fatwin.
                sSQL = "SELECT id, cpf_cnpj, ie, rg, tipo, telefone, fax, celular "
                sSQL &= "FROM consumidor "
                sSQL &= "WHERE consreg_fatwin = """ & EscaparTexto(id_cons) & """"

                classMySQL.Consultar(sSQL, rsTemp, True, True)

                If rsTemp.RecordCount > 0 Then
                    ' idConsumidor becomes "0" only when a row exists with an empty id; with no
                    ' matching row it stays "" and is inserted as an empty string.
                    idConsumidor = IIf(String.IsNullOrEmpty(rsTemp.Fields("id").Value.ToString), 0, rsTemp.Fields("id").Value.ToString)
                    cpf_cnpj = IIf(String.IsNullOrEmpty(rsTemp.Fields("cpf_cnpj").Value.ToString), "", rsTemp.Fields("cpf_cnpj").Value.ToString)
                    ie = IIf(String.IsNullOrEmpty(rsTemp.Fields("ie").Value.ToString), "", rsTemp.Fields("ie").Value.ToString)
                    rg = IIf(String.IsNullOrEmpty(rsTemp.Fields("rg").Value.ToString), "", rsTemp.Fields("rg").Value.ToString)
                    tipo = IIf(String.IsNullOrEmpty(rsTemp.Fields("tipo").Value.ToString), "", rsTemp.Fields("tipo").Value.ToString)
                    telefone = IIf(String.IsNullOrEmpty(rsTemp.Fields("telefone").Value.ToString), "", rsTemp.Fields("telefone").Value.ToString)
                    fax = IIf(String.IsNullOrEmpty(rsTemp.Fields("fax").Value.ToString), "", rsTemp.Fields("fax").Value.ToString)
                    celular = IIf(String.IsNullOrEmpty(rsTemp.Fields("celular").Value.ToString), "", rsTemp.Fields("celular").Value.ToString)
                End If
                If rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()

                ' Only the exact value "N" maps to 0. A blank flag, or any other value, maps to 1.
                ' Under PRITAVEX vencimento_prox_mes is always "", so it is stored as 1.
                ap_saude = IIf(ap_saude = "N", 0, 1)
                pagto_governo = IIf(pagto_governo = "N", 0, 1)
                auto_declarante = IIf(auto_declarante = "N", 0, 1)
                VIP_comercial = IIf(VIP_comercial = "N", 0, 1)
                VIP_tecnico = IIf(VIP_tecnico = "N", 0, 1)
                ' pagto_duvidoso is not part of this mapping, so it keeps its raw source value
                ' when stored.
                isento = IIf(isento = "N", 0, 1)
                vencimento_prox_mes = IIf(vencimento_prox_mes = "N", 0, 1)
                ilum = IIf(ilum = "N", 0, 1)

                ' classe is compared numerically through VB's implicit conversion, so it must hold
                ' digits. The tests run in order: because values up to 3999 are caught first, the
                ' first-digit test for 5 only sees codes of 5000 and above; a code of 5 alone is
                ' classed as INDUSTRIAL. Codes from 6000 to 6099 and from 6500 to 6999 match no
                ' branch, so they keep their numeric text as classe and leave subclasse empty.
                If classe <= 3999 Then
                    classe = "INDUSTRIAL" : subclasse = "B3 - Industrial"
                ElseIf classe >= 4000 And classe <= 4999 Then
                    classe = "COMERCIAL" : subclasse = "B3 - comercial"
                ElseIf Microsoft.VisualBasic.Left(classe, 1) = 5 Then
                    ' Inside the rural range, four codes get their own subclass; for example, 5501
                    ' gives "B2b - Rural residencial", while 5100 falls through to "B2a -
                    ' Agropecuária rural".
                    If classe = 5200 Then
                        subclasse = "B2b - Cooperativa de eletrificação rural"
                    ElseIf classe = 5600 Then
                        subclasse = "B2b - Escola agrotécnica"
                    ElseIf classe = 5501 Then
                        subclasse = "B2b - Rural residencial"
                    ElseIf classe = 5300 Then
                        subclasse = "B2b - Agroindustrial"
                    Else
                        subclasse = "B2a - Agropecuária rural"
                    End If
                    ' classe is replaced only after the numeric subclass tests above, because
                    ' those tests need the original code.
                    classe = "RURAL"
                ElseIf classe >= 6100 And classe <= 6199 Then
                    classe = "PODER PÚBLICO" : subclasse = "B3 - Poder público federal"
                ElseIf classe >= 6200 And classe <= 6299 Then
                    classe = "PODER PÚBLICO" : subclasse = "B3 - Poder público estadual ou distrital"
                ElseIf classe >= 6300 And classe <= 6399 Then
                    classe = "PODER PÚBLICO" : subclasse = "B3 - Poder público municipal"
                ElseIf classe >= 6400 And classe <= 6499 Then
                    classe = "ILUMINAÇÃO PÚBLICA" : subclasse = "B4 - Iluminação publica"
                ElseIf classe >= 7000 And classe <= 7999 Then
                    classe = "SERVIÇO PÚBLICO" : subclasse = "B3 - Tração elétrica"
                ElseIf classe >= 8000 And classe <= 8999 Then
                    classe = "CONSUMO PRÓPRIO" : subclasse = "B3 - Consumo próprio"
                ElseIf classe >= 9000 And classe <= 9999 Then
                    classe = "RESIDENCIAL" : subclasse = "B1a - Residencial"
                End If
                Dim idUnidadeConsumidora As Integer = 0
                ' The unit is matched by zlc and by the group, which is the third character of
                ' tarifa; for example, "ABC" gives "C", and a tarifa shorter than three characters
                ' gives "".
                sSQL = "SELECT id FROM " & part_fatwin & ".unidade_consumidora "
                sSQL &= "WHERE CONCAT(zona, livro, conta) = """ & EscaparTexto(zlc) & """ "
                sSQL &= "  AND grupo = """ & EscaparTexto(Mid(tarifa, 3, 1)) & """ "
                If classMySQL.Consultar(sSQL, rsZona, True, True) Then
                    If rsZona.RecordCount > 0 Then
                        ' When no row matches, a message box stops for user acknowledgement on
                        ' each such row, idUnidadeConsumidora stays 0 and the loop goes on to the
                        ' INSERT.
                        idUnidadeConsumidora = classPrincipal.ValidarCampo(rsZona.Fields("id"), "")
                    Else
                        MsgBox("Não achou o id na tabela unidade_consumidora")
                    End If
                End If
                rsZona.Close()

                ' MySQL's INSERT ... SET form is used. Text values are enclosed in double quotes,
                ' which MySQL reads as string delimiters unless ANSI_QUOTES is on; rota, sequencia
                ' and id_medidor go in unquoted as numbers or NULL.
                sSQL = "INSERT INTO uc SET "
                sSQL &= "id_consumidor = """ & EscaparTexto(idConsumidor) & """, "
                sSQL &= "zlc = """ & EscaparTexto(zlc) & """, "
                sSQL &= "rota = " & rota & ", "
                sSQL &= "sequencia = " & Val(sequencia) & ","
                ' id_banco_integer is 0 when the bank lookup found nothing.
                sSQL &= "id_banco = """ & id_banco_integer & """, "
                sSQL &= "descricao_banco = """ & EscaparTexto(nome_banco) & """, "
                sSQL &= "agencia = """ & EscaparTexto(agencia) & """, "
                sSQL &= "conta_corrente = """ & EscaparTexto(conta_corrente) & """, "
                sSQL &= "grupo = """ & EscaparTexto(Mid(tarifa, 3, 1)) & """, "
                sSQL &= "id_classe=""" & EscaparTexto(codigo_classe) & ""","
                sSQL &= "descricao_classe = """ & EscaparTexto(classe) & """, "
                ' The scalar subquery looks for the tarifa_classe row whose "code - description"
                ' equals subclasse; for example, "B1a - Residencial" needs codigo_sub_classe "B1a"
                ' and descricao_sub_classe "Residencial". When no row matches, including when
                ' subclasse is empty, the subquery yields NULL. This value uses single quotes,
                ' which EscaparTexto also escapes.
                sSQL &= "id_classe_tarifaria=(SELECT id FROM tarifa_classe WHERE CONCAT(codigo_sub_classe, ' - ',descricao_sub_classe)='" & EscaparTexto(subclasse) & "'),"
                sSQL &= "descricao_classe_tar = """ & EscaparTexto(subclasse) & """, "
                ' Blank dates are written as the SQL NULL literal; non-blank ones as quoted
                ' year-month-day text.
                sSQL &= "data_cadastro = " & IIf(data_cadastro.Length = 0, "NULL", """" & data_cadastro & """") & ", "
                sSQL &= "data_ligacao = " & IIf(data_ligacao.Length = 0, "NULL", """" & data_ligacao & """") & ", "
                sSQL &= "id_medidor = " & IIf(id_medidor = 0, "NULL", id_medidor) & ", "
                sSQL &= "nome = """ & EscaparTexto(nome) & """, "
                sSQL &= "cpf_cnpj = """ & EscaparTexto(cpf_cnpj) & """, "
                sSQL &= "ie = """ & EscaparTexto(ie) & """, "
                sSQL &= "rg = """ & EscaparTexto(rg) & """, "
                sSQL &= "situacao = """ & EscaparTexto(situacao) & """, "
                sSQL &= "tipo = """ & EscaparTexto(tipo) & """, "
                ' A blank address id becomes NULL, while the descriptive address fields below are
                ' written as empty strings.
                sSQL &= "id_endereco = " & IIf(idEndereco.Length = 0, "NULL", """" & EscaparTexto(idEndereco) & """") & ", "
                sSQL &= "endereco = """ & EscaparTexto(endereco) & """, "
                sSQL &= "cidade = """ & EscaparTexto(cidade) & """, "
                sSQL &= "cep = """ & EscaparTexto(cep) & """, "
                sSQL &= "numero = """ & EscaparTexto(num_endereco) & """, "
                sSQL &= "bairro = """ & EscaparTexto(bairro) & """, "
                sSQL &= "uf = """ & EscaparTexto(uf) & """, "
                sSQL &= "complemento = """ & EscaparTexto(complemento) & """, "
                sSQL &= "id_endereco_entrega = " & IIf(idEndereco_e.Length = 0, "NULL", """" & EscaparTexto(idEndereco_e) & """") & ", "
                sSQL &= "endereco_entrega = """ & EscaparTexto(endereco_e) & """, "
                sSQL &= "cidade_entrega = """ & EscaparTexto(cidade_e) & """, "
                sSQL &= "cep_entrega = """ & EscaparTexto(cep_e) & """, "
                sSQL &= "numero_entrega = """ & EscaparTexto(num_endereco_e) & """, "
                sSQL &= "bairro_entrega = """ & EscaparTexto(bairro_e) & """, "
                sSQL &= "uf_entrega = """ & EscaparTexto(uf_e) & """, "
                sSQL &= "complemento_entrega = """ & EscaparTexto(complemento_e) & """, "
                sSQL &= "conjunto = """ & EscaparTexto(conjunto) & """, "
                sSQL &= "tipo_ligacao = """ & EscaparTexto(tipo_ligacao) & """, "
                sSQL &= "fase_ligacao = """ & EscaparTexto(faselig) & """, "
                sSQL &= "tipo_fase = """ & EscaparTexto(tipo_fase) & """, "
                sSQL &= "tensao = """ & EscaparTexto(tensao) & """, "
                sSQL &= "regiao = """ & EscaparTexto(regiao) & """, "
                sSQL &= "dia_vencimento = """ & EscaparTexto(diavenc) & """, "
                sSQL &= "id_agrupamento = """ & EscaparTexto(agrupa) & """, "
                sSQL &= "id_uc_agrupamento = """ & EscaparTexto(agrupa) & """, "
                ' The mapped flags go in as the quoted text "0" or "1".
                sSQL &= "aparelho_saude = """ & EscaparTexto(ap_saude) & """, "
                sSQL &= "pagamento_governo = """ & EscaparTexto(pagto_governo) & """, "
                sSQL &= "vip_comercial = """ & EscaparTexto(VIP_comercial) & """, "
                sSQL &= "vip_tecnico = """ & EscaparTexto(VIP_tecnico) & """, "
                sSQL &= "vencimento_prox_mes = """ & EscaparTexto(vencimento_prox_mes) & """, "
                sSQL &= "pagamento_duvidoso = """ & EscaparTexto(pagto_duvidoso) & """, "
                sSQL &= "isento_iluminacao = """ & EscaparTexto(ilum) & """, "
                sSQL &= "telefone = """ & EscaparTexto(telefone) & """, "
                sSQL &= "fax = """ & EscaparTexto(fax) & """, "
                sSQL &= "celular = """ & EscaparTexto(celular) & """, "
                ' unid_id_fatwin, the last assignment and so without a trailing comma, records
                ' which source row this uc row came from.
                sSQL &= "unid_id_fatwin = """ & EscaparTexto(id_fatwin) & """ "

                ' One INSERT runs per source row; running the import twice for the same code
                ' issues the INSERT again.
                classMySQL.Executar(sSQL, True, True, 0)

                ' Moves to the next source row; without this call the While loop would never reach
                ' EOF.
                rsDados.MoveNext()
            End While
        End If
        Finally
            ' rsDados is closed only when it is still open, so this also works when the query
            ' returned no rows.
            If rsDados.State = ADODB.ObjectStateEnum.adStateOpen Then rsDados.Close()
        End Try
        ' The final message appears whether or not any unidb row matched, but not when an
        ' exception escaped the loop.
        MsgBox("Fim!")
    End Sub

    ''' <summary>
    ''' Prepares a value to be placed between quotes in MySQL statements. Nothing becomes "", so a
    ''' missing value is stored as an empty string rather than NULL.
    ''' </summary>
    Private Shared Function EscaparTexto(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        ' Backslashes are doubled first so that the backslashes added by the later replacements
        ' are not doubled again. For example, a\"b becomes a\\\"b, which MySQL reads back as a\"b;
        ' the NUL character becomes \0, and single and double quotes gain a leading backslash.
        Return valor.Replace("\", "\\").Replace(Chr(0), "\0").Replace("""", "\""").Replace("'", "\'")
    End Function

End Class
