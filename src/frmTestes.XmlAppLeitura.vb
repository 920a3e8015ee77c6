' Builds a reading book as XML by appending text to one string, then asks the user where to save
' it. The single click handler walks the unit recordset row by row and replaces database nulls
' with defaults. From each row it derives zone, book, account, class text, postal code and a
' consumption band. Three billing flags decide which reading codes, previous readings and
' multipliers each unit gets. Occurrence types are appended after the units, and the folder dialog
' appears only after that, so both queries run even when the user cancels.
Imports System.IO
Imports System.Text
Imports Modulos.classPrincipal
Imports System.Runtime.InteropServices
Imports Modulos.classGeral
Imports Modulos.classMySQL
Imports Modulos.classPostgreeSQL
Imports Modulos.classConstante
Imports Modulos.classFuncoes
Imports Modulos.classEmails
Imports Modulos.classFatWin
Imports MelreLia.frmPrincipal
Imports Outros
Imports ADODB

Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds a test reading book as one XML string and writes it to a folder the user picks. It
    ''' covers group B units on route 40 that have a meter, followed by the occurrence types. The
    ''' chosen folder is stored in the registry value that also supplies the starting folder. If the
    ''' query returns no rows, the string stays empty and no file is written, but the closing
    ''' message box is shown either way. A cancelled dialog writes, stores and shows nothing.
    ''' </summary>
    Private Sub btn_xml_app_leitura_Click(sender As Object, e As EventArgs) Handles btn_xml_app_leitura.Click
        ' A single tab used for indentation. StrDup(n, strTAB) yields n tabs, so depth 1 marks
        ' children of the root, depth 2 the unit fields, and depth 3 the fields nested inside the
        ' address, meter, reading, multiplier and average groups.
        Dim strTAB As String = Chr(9)
        ' The last folder the user chose, used to preselect the dialog. A missing value reads as
        ' empty, and the check before the dialog then leaves SelectedPath as it is.
        Dim PathCsv As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", "")
        ' The file name is fixed, so each run replaces the file of the same name in the chosen
        ' folder.
        Dim strArquivoXML As String = "TESTE_LEITURA_10_2020.XML"
        Dim strSQL As String = ""
        Dim rs_uc As New ADODB.Recordset
        Dim rs_ocorrencias As New ADODB.Recordset

        Dim dl_consumidor As Double = 0
        Dim dl_uc As Double = 0
        Dim lng_rota As Long = 0
        Dim lng_rota_seq As Long = 0
        Dim dl_medidor As Double = 0
        Dim strUC_ZLC As String = ""
        Dim strUC_ZONA As String = ""
        Dim strUC_LIVRO As String = ""
        Dim strUC_CONTA As String = ""
        Dim strUC_GRUPO As String = ""
        Dim strUC_SITUACAO As String = ""
        Dim lng_id_classe As Long = 0
        Dim strClasse As String = ""
        Dim strSubClasse As String = ""
        Dim dl_unid_id_fatwin As Double = 0
        Dim dl_consreg_fatwin As Double = 0
        Dim strNOME As String = ""
        Dim strCEP As String = ""
        Dim strUF As String = ""
        Dim strCIDADE As String = ""
        Dim strDISTRITO As String = ""
        Dim strBAIRRO As String = ""
        Dim strENDERECO As String = ""
        Dim strNUMERO As String = ""
        Dim strCOMPLEMENTO As String = ""
        Dim strFASE_LIGACAO As String = ""
        Dim strTIPO_FASE As String = ""
        Dim strTENSAO As String = ""
        Dim strREGIAO As String = ""
        Dim strMEDIDOR_NUMERO As String = ""
        Dim strMEDIDOR_MODELO As String = ""
        Dim strMEDIDOR_TIPO As String = ""
        Dim strMEDIDOR_TRANSFORMADOR_TIPO As String = ""
        Dim strMEDIDOR_TIPO_PADRAO_MEDICAO As String = ""
        Dim strMEDIDOR_FABRICANTE As String = ""
        Dim dl_fm_p As Double = 0
        Dim dl_fm_i As Double = 0
        Dim dl_fm_f As Double = 0
        Dim int_MICRO_GERACAO As Integer = 0
        Dim int_TARIFA_BRANCA As Integer = 0
        Dim int_IRRIGACAO_AQUICULTURA As Integer = 0
        Dim strULTIMA_LEITURA_DATA As String = ""
        Dim strCOD_002_LEITURA_ANTERIOR_KWH_PONTA As String = ""
        Dim strCOD_004_LEITURA_ANTERIOR_KWH_INTERMEDIARIO As String = ""
        Dim strCOD_006_LEITURA_ANTERIOR_KWH_FORA_PONTA As String = ""
        Dim strCOD_008_LEITURA_ANTERIOR_KWH_IRRIGANTE As String = ""
        Dim strCOD_006_LEITURA_ANTERIOR_KWH_IRRIGANTE_FP As String = ""
        Dim strCOD_102_LEITURA_ANTERIOR_KWH_PONTA_REVERSO As String = ""
        Dim strCOD_104_LEITURA_ANTERIOR_KWH_INTERMEDIARIO_REVERSO As String = ""
        Dim strCOD_106_LEITURA_ANTERIOR_KWH_FORA_PONTA_REVERSO As String = ""

        Dim dl_media As Double = 0
        Dim dl_media_maior As Double = 0
        Dim dl_media_menor As Double = 0
        Dim int_perc_media As Double = Convert.ToDouble(FW_GetConfig("PERCENTUALMEDIA")) / 100
        Dim int_calc_media As Integer = 0
        Dim strOCOR_COD As String = ""
        Dim strOCOR_DESC As String = ""
        Dim xmlArquivoTexto As String = ""

        Try
            ' Reads units from three databases whose names come from strBD_MelreLia, strBD_Medicao
            ' and strBD_FatWin. The LEFT JOINs keep a unit even when no consumer, meter or
            ' billing-unit row matches. The columns from those tables then arrive as DBNull and
            ' fall back to the defaults in the loop. Because the WHERE clause fixes group and
            ' route, the ORDER BY effectively sorts by sequence alone.
            strSQL = "SELECT " & _
"       `u`.`id_consumidor`" & _
"     , `u`.`id`" & _
"     , `u`.`rota`" & _
"     , `u`.`sequencia`" & _
"     , `u`.`zlc`" & _
"     , `u`.`grupo`" & _
"     , `u`.`situacao`" & _
"     , `u`.`id_classe`" & _
"     , `u`.`descricao_classe`" & _
"     , `u`.`id_medidor`" & _
"     , `u`.`nome`" & _
"     , `u`.`cep`" & _
"     , `u`.`uf`" & _
"     , `u`.`cidade`" & _
"     , `u`.`distrito`" & _
"     , `u`.`bairro`" & _
"     , `u`.`endereco`" & _
"     , `u`.`numero`" & _
"     , `u`.`complemento`" & _
"     , `u`.`fase_ligacao`" & _
"     , `u`.`tipo_fase`" & _
"     , `u`.`tensao`" & _
"     , `u`.`regiao`" & _
"     , `u`.`unid_id_fatwin`" & _
"     , `c`.`consreg_fatwin`" & _
"     , `m`.`numero` `medidor_numero`" & _
"     , `m`.`modelo` `medidor_modelo`" & _
"     , `m`.`descricao_tipo_medidor` `medidor_descricao_tipo_medidor`" & _
"     , `m`.`descricao_transformador` `medidor_descricao_transformador`" & _
"     , `m`.`descricao_tipo_padrao_medicao` `medidor_descricao_tipo_padrao_medicao`" & _
"     , `m`.`descricao_fabricante` `medidor_descricao_fabricante`" & _
"     , `f`.`const_kwh_p` `f_fm_p`" & _
"     , `f`.`const_kwh_i` `f_fm_i`" & _
"     , `f`.`const_kwh_fp` `f_fm_f`" & _
"     , `f`.`micro_geracao` `f_micro_geracao`" & _
"     , `f`.`tarifa_branca` `f_tarifa_branca`" & _
"     , `f`.`irrigacao_aquicultura` `f_irrigacao_aquicultura`" & _
"     , `f`.`ultleit` `ultleit`" & _
"     , `f`.`ult_leit_kwh_p` `ult_leit_kwh_p`" & _
"     , `f`.`ult_leit_kwh_i` `ult_leit_kwh_i`" & _
"     , `f`.`ult_leit_kwh_fp` `ult_leit_kwh_fp`" & _
"     , `f`.`ult_leit_irrigante_fp` `ult_leit_irrigante_fp`" & _
"     , `f`.`ultleit_reverso_p` `ultleit_reverso_p`" & _
"     , `f`.`ultleit_reverso_i` `ultleit_reverso_i`" & _
"     , `f`.`ultleit_reverso_fp` `ultleit_reverso_fp`" & _
"  FROM " & strBD_MelreLia & ".`uc` `u`" & _
"  LEFT JOIN " & strBD_MelreLia & ".`consumidor` `c`" & _
" ON(`c`.`id` = `u`.`id_consumidor`)" & _
"  LEFT JOIN " & strBD_Medicao & ".`medidor` `m`" & _
" ON(`m`.`id` = `u`.`id_medidor`)" & _
"  LEFT JOIN " & strBD_FatWin & ".`unidb` `f`" & _
" ON(`f`.`unid_id` = `u`.`unid_id_fatwin`)" & _
" WHERE `u`.`situacao` IN('L','C','D')" & _
"   AND `u`.`grupo` = 'B'" & _
"   AND `u`.`id_medidor` > 0" & _
"   AND `u`.`rota` = 40" & _
" ORDER BY `u`.`grupo` ASC, `u`.`rota` ASC, `u`.`sequencia` ASC"

            ' The book is built only when the query succeeds, the recordset is open and
            ' it has rows. Otherwise the string stays empty.
            If Consultar(strSQL, rs_uc, True, True) Then
                If rs_uc.State = ADODB.ObjectStateEnum.adStateOpen Then
                    ' ADO can report RecordCount as -1 when the cursor cannot count its rows. Such
                    ' a recordset is treated like an empty one here, and no book is built.
                    If rs_uc.RecordCount > 0 Then

                        ' The progress helper is called here once with 0 and the row count, and
                        ' then once per row after MoveNext with 1 and 0.
                        BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, rs_uc.RecordCount)

                        ' The declaration says utf-8, which matches the Encoding.UTF8 used when
                        ' the text is written to disk.
                        xmlArquivoTexto = "<?xml version=""1.0"" encoding=""utf-8"" standalone=""yes""?>" & vbNewLine
                        xmlArquivoTexto &= "<caderno_leitura>" & vbNewLine

                        xmlArquivoTexto &= strTAB & "<leiturista>" & vbNewLine
                        ' Reader code, reader name, month and year are fixed values, not read from
                        ' the data; the file name carries the same month and year.
                        xmlArquivoTexto &= StrDup(2, strTAB) & "<codigo_leiturista>01</codigo_leiturista>" & vbNewLine
                        xmlArquivoTexto &= StrDup(2, strTAB) & "<nome_leiturista>TESTE</nome_leiturista>" & vbNewLine
                        xmlArquivoTexto &= strTAB & "</leiturista>" & vbNewLine

                        xmlArquivoTexto &= strTAB & "<referencia>" & vbNewLine
                        xmlArquivoTexto &= StrDup(2, strTAB) & "<mes_referencia>10</mes_referencia>" & vbNewLine
                        xmlArquivoTexto &= StrDup(2, strTAB) & "<ano_referencia>2020</ano_referencia>" & vbNewLine
                        xmlArquivoTexto &= strTAB & "</referencia>" & vbNewLine

                        ' Inside this element each unit's fields follow one another with no
                        ' wrapper element per unit. A consumer of the file can only tell units
                        ' apart by the codigo_consumidor element that starts each one.
                        xmlArquivoTexto &= strTAB & "<dados_unidade_consumidora>" & vbNewLine

                        Do While Not rs_uc.EOF

                            ' Every field uses the same pattern. IIf tests for DBNull and returns
                            ' either the default or the value as an Object, which is converted to
                            ' the variable's type on assignment. IIf evaluates both of its
                            ' arguments, so the field's Value is read in either case.
                            dl_consumidor = IIf(IsDBNull(rs_uc.Fields("id_consumidor").Value), 0, rs_uc.Fields("id_consumidor").Value)
                            dl_uc = IIf(IsDBNull(rs_uc.Fields("id").Value), 0, rs_uc.Fields("id").Value)
                            lng_rota = IIf(IsDBNull(rs_uc.Fields("rota").Value), 0, rs_uc.Fields("rota").Value)
                            lng_rota_seq = IIf(IsDBNull(rs_uc.Fields("sequencia").Value), 0, rs_uc.Fields("sequencia").Value)
                            strUC_ZLC = IIf(IsDBNull(rs_uc.Fields("zlc").Value), "", rs_uc.Fields("zlc").Value)
                            ' The ZLC code is split by position. The first three characters are
                            ' the zone, characters four and five the book, and the last six the
                            ' account, so "00102000123" gives "001", "02" and "000123". Left, Mid
                            ' and Right do not throw on short strings, so a null ZLC yields three
                            ' empty strings.
                            strUC_ZONA = Microsoft.VisualBasic.Left(strUC_ZLC, 3)
                            strUC_LIVRO = Mid(strUC_ZLC, 4, 2)
                            strUC_CONTA = Microsoft.VisualBasic.Right(strUC_ZLC, 6)
                            strUC_GRUPO = IIf(IsDBNull(rs_uc.Fields("grupo").Value), "", rs_uc.Fields("grupo").Value)
                            strUC_SITUACAO = IIf(IsDBNull(rs_uc.Fields("situacao").Value), "", rs_uc.Fields("situacao").Value)
                            ' The query only returns the statuses L, C and D, so every row gets
                            ' one of these three labels.
                            Select Case strUC_SITUACAO
                                Case "L" : strUC_SITUACAO = "Ligado"
                                Case "C" : strUC_SITUACAO = "Suspendido"
                                Case "D" : strUC_SITUACAO = "Desligado"
                            End Select
                            lng_id_classe = IIf(IsDBNull(rs_uc.Fields("id_classe").Value), 0, rs_uc.Fields("id_classe").Value)
                            ' The class is chosen from the first digit of id_classe. That digit is
                            ' taken as text and compared with numbers through late-bound
                            ' conversion. For 6123 the first digit is "6", so the inner Select
                            ' examines "61" and picks "Poder Público Municipal". An id of 0, or
                            ' any id starting with 1, 2 or 3, maps to "Industrial".
                            Select Case Microsoft.VisualBasic.Left(lng_id_classe, 1)
                                Case Is < 4 : strClasse = "Industrial"
                                Case 4 : strClasse = "Comercial"
                                Case 5 : strClasse = "Rural"
                                Case 6
                                    ' Only the prefixes 61 to 64 are mapped here; any other
                                    ' two-digit prefix starting with 6 assigns nothing to
                                    ' strClasse in this row.
                                    Select Case Microsoft.VisualBasic.Left(lng_id_classe, 2)
                                        Case 61 : strClasse = "Poder Público Municipal"
                                        Case 62 : strClasse = "Poder Público Estadual"
                                        Case 63 : strClasse = "Poder Público Federal"
                                        Case 64 : strClasse = "Iluminação Pública"

                                    End Select
                                Case 7 : strClasse = "Serviço Público"
                                Case 8 : strClasse = "Consumo Próprio"
                                Case 9 : strClasse = "Residencial"
                            End Select
                            strSubClasse = IIf(IsDBNull(rs_uc.Fields("descricao_classe").Value), "", rs_uc.Fields("descricao_classe").Value)
                            strNOME = IIf(IsDBNull(rs_uc.Fields("nome").Value), "", rs_uc.Fields("nome").Value)
                            ' A null postal code becomes "00000000". Dots, hyphens and slashes are
                            ' then stripped, leaving digits only, for example "12345-678" becomes
                            ' "12345678".
                            strCEP = IIf(IsDBNull(rs_uc.Fields("cep").Value), "00000000", rs_uc.Fields("cep").Value).ToString().Replace(".", "").Replace("-", "").Replace("/", "")
                            ' Left-pads with zeros to eight characters; Right keeps the last
                            ' eight, so "1234" becomes "00001234".
                            strCEP = Microsoft.VisualBasic.Right("00000000" & strCEP, 8)
                            ' Formats the code as NN.NNN-NNN: "12345678" gives "12.345-678" and
                            ' "00001234" gives "00.001-234".
                            strCEP = Microsoft.VisualBasic.Left(strCEP, 2) & "." & Mid(strCEP, 3, 3) & "-" & Microsoft.VisualBasic.Right(strCEP, 3)
                            strUF = IIf(IsDBNull(rs_uc.Fields("uf").Value), "", rs_uc.Fields("uf").Value)
                            strCIDADE = IIf(IsDBNull(rs_uc.Fields("cidade").Value), "", rs_uc.Fields("cidade").Value)
                            strDISTRITO = IIf(IsDBNull(rs_uc.Fields("distrito").Value), "", rs_uc.Fields("distrito").Value)
                            strBAIRRO = IIf(IsDBNull(rs_uc.Fields("bairro").Value), "", rs_uc.Fields("bairro").Value)
                            strENDERECO = IIf(IsDBNull(rs_uc.Fields("endereco").Value), "", rs_uc.Fields("endereco").Value)
                            strNUMERO = IIf(IsDBNull(rs_uc.Fields("numero").Value), "", rs_uc.Fields("numero").Value)
                            strCOMPLEMENTO = IIf(IsDBNull(rs_uc.Fields("complemento").Value), "", rs_uc.Fields("complemento").Value)
                            strFASE_LIGACAO = IIf(IsDBNull(rs_uc.Fields("fase_ligacao").Value), "", rs_uc.Fields("fase_ligacao").Value)
                            strTIPO_FASE = IIf(IsDBNull(rs_uc.Fields("tipo_fase").Value), "", rs_uc.Fields("tipo_fase").Value)
                            strTENSAO = IIf(IsDBNull(rs_uc.Fields("tensao").Value), "", rs_uc.Fields("tensao").Value)
                            strREGIAO = IIf(IsDBNull(rs_uc.Fields("regiao").Value), "", rs_uc.Fields("regiao").Value)
                            ' The meter id and both billing ids default to 0. The query already
                            ' requires id_medidor above zero. The two billing ids feed the average
                            ' lookup and the first two elements written for each unit.
                            dl_medidor = IIf(IsDBNull(rs_uc.Fields("id_medidor").Value), 0, rs_uc.Fields("id_medidor").Value)
                            dl_unid_id_fatwin = IIf(IsDBNull(rs_uc.Fields("unid_id_fatwin").Value), 0, rs_uc.Fields("unid_id_fatwin").Value)
                            dl_consreg_fatwin = IIf(IsDBNull(rs_uc.Fields("consreg_fatwin").Value), 0, rs_uc.Fields("consreg_fatwin").Value)

                            strMEDIDOR_NUMERO = IIf(IsDBNull(rs_uc.Fields("medidor_numero").Value), "", rs_uc.Fields("medidor_numero").Value)
                            strMEDIDOR_MODELO = IIf(IsDBNull(rs_uc.Fields("medidor_modelo").Value), "", rs_uc.Fields("medidor_modelo").Value)
                            strMEDIDOR_TIPO = IIf(IsDBNull(rs_uc.Fields("medidor_descricao_tipo_medidor").Value), "", rs_uc.Fields("medidor_descricao_tipo_medidor").Value)
                            strMEDIDOR_TRANSFORMADOR_TIPO = IIf(IsDBNull(rs_uc.Fields("medidor_descricao_transformador").Value), "", rs_uc.Fields("medidor_descricao_transformador").Value)
                            strMEDIDOR_TIPO_PADRAO_MEDICAO = IIf(IsDBNull(rs_uc.Fields("medidor_descricao_tipo_padrao_medicao").Value), "", rs_uc.Fields("medidor_descricao_tipo_padrao_medicao").Value)
                            strMEDIDOR_FABRICANTE = IIf(IsDBNull(rs_uc.Fields("medidor_descricao_fabricante").Value), "", rs_uc.Fields("medidor_descricao_fabricante").Value)
                            ' These are the multiplier constants for peak, intermediate and
                            ' off-peak, followed by the three 0/1 flags that drive every branch
                            ' below. The code-selection branches compare each flag with "= 1", but
                            ' the mandatory-photo element sums the flags and tests "> 0". A flag
                            ' value other than 0 or 1 can therefore lead to different results in
                            ' the two places.
                            dl_fm_p = IIf(IsDBNull(rs_uc.Fields("f_fm_p").Value), 0, rs_uc.Fields("f_fm_p").Value)
                            dl_fm_i = IIf(IsDBNull(rs_uc.Fields("f_fm_i").Value), 0, rs_uc.Fields("f_fm_i").Value)
                            dl_fm_f = IIf(IsDBNull(rs_uc.Fields("f_fm_f").Value), 0, rs_uc.Fields("f_fm_f").Value)
                            int_MICRO_GERACAO = IIf(IsDBNull(rs_uc.Fields("f_micro_geracao").Value), 0, rs_uc.Fields("f_micro_geracao").Value)
                            int_TARIFA_BRANCA = IIf(IsDBNull(rs_uc.Fields("f_tarifa_branca").Value), 0, rs_uc.Fields("f_tarifa_branca").Value)
                            int_IRRIGACAO_AQUICULTURA = IIf(IsDBNull(rs_uc.Fields("f_irrigacao_aquicultura").Value), 0, rs_uc.Fields("f_irrigacao_aquicultura").Value)

                            ' Previous readings are kept as strings, with "0" in place of null.
                            ' They can then be written out as they stand and still pass the
                            ' IsNumeric checks where they are summed.
                            strULTIMA_LEITURA_DATA = IIf(IsDBNull(rs_uc.Fields("ultleit").Value), "0", rs_uc.Fields("ultleit").Value)
                            strCOD_002_LEITURA_ANTERIOR_KWH_PONTA = IIf(IsDBNull(rs_uc.Fields("ult_leit_kwh_p").Value), "0", rs_uc.Fields("ult_leit_kwh_p").Value)
                            strCOD_004_LEITURA_ANTERIOR_KWH_INTERMEDIARIO = IIf(IsDBNull(rs_uc.Fields("ult_leit_kwh_i").Value), "0", rs_uc.Fields("ult_leit_kwh_i").Value)
                            strCOD_006_LEITURA_ANTERIOR_KWH_FORA_PONTA = IIf(IsDBNull(rs_uc.Fields("ult_leit_kwh_fp").Value), "0", rs_uc.Fields("ult_leit_kwh_fp").Value)
                            strCOD_008_LEITURA_ANTERIOR_KWH_IRRIGANTE = IIf(IsDBNull(rs_uc.Fields("ult_leit_kwh_fp").Value), "0", rs_uc.Fields("ult_leit_kwh_fp").Value)
                            strCOD_006_LEITURA_ANTERIOR_KWH_IRRIGANTE_FP = IIf(IsDBNull(rs_uc.Fields("ult_leit_irrigante_fp").Value), "0", rs_uc.Fields("ult_leit_irrigante_fp").Value)
                            strCOD_102_LEITURA_ANTERIOR_KWH_PONTA_REVERSO = IIf(IsDBNull(rs_uc.Fields("ultleit_reverso_p").Value), "0", rs_uc.Fields("ultleit_reverso_p").Value)
                            strCOD_104_LEITURA_ANTERIOR_KWH_INTERMEDIARIO_REVERSO = IIf(IsDBNull(rs_uc.Fields("ultleit_reverso_i").Value), "0", rs_uc.Fields("ultleit_reverso_i").Value)
                            strCOD_106_LEITURA_ANTERIOR_KWH_FORA_PONTA_REVERSO = IIf(IsDBNull(rs_uc.Fields("ultleit_reverso_fp").Value), "0", rs_uc.Fields("ultleit_reverso_fp").Value)
                            ' calculo de media do consumidor
                            dl_media = MediaMensal(strUC_ZONA, strUC_LIVRO, strUC_CONTA, 12, dl_consreg_fatwin, dl_unid_id_fatwin)
                            ' The band is the average plus and minus the configured fraction. With
                            ' an average of 200 and a PERCENTUALMEDIA of 30, media_maior is 200 +
                            ' 60 = 260 and media_menor is 200 - 60 = 140.
                            dl_media_maior = dl_media + (dl_media * int_perc_media)
                            dl_media_menor = dl_media - (dl_media * int_perc_media)
                            ' Both ids come from the consumer and billing-unit joins; either one
                            ' prints as 0 when its join found no row.
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<codigo_consumidor>" & dl_consreg_fatwin & "</codigo_consumidor>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<codigo_unidade_consumidora>" & dl_unid_id_fatwin & "</codigo_unidade_consumidora>" & vbNewLine

                            xmlArquivoTexto &= StrDup(2, strTAB) & "<rota>" & lng_rota & "</rota>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<rota_sequencia>" & lng_rota_seq & "</rota_sequencia>" & vbNewLine
                            ' Zone, book, account, group, status and class are written without
                            ' escaping. The free-text columns below go through
                            ' SecurityElement.Escape, which replaces &, <, >, quotes and
                            ' apostrophes with XML entities.
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<zona>" & strUC_ZONA & "</zona>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<livro>" & strUC_LIVRO & "</livro>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<conta>" & strUC_CONTA & "</conta>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<grupo>" & strUC_GRUPO & "</grupo>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<situacao>" & strUC_SITUACAO & "</situacao>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<classe>" & strClasse & "</classe>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<sub_classe>" & System.Security.SecurityElement.Escape(strSubClasse) & "</sub_classe>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<nome>" & System.Security.SecurityElement.Escape(strNOME) & "</nome>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<dados_logradouro>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<cep>" & strCEP & "</cep>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<uf>" & System.Security.SecurityElement.Escape(strUF) & "</uf>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<cidade>" & System.Security.SecurityElement.Escape(strCIDADE) & "</cidade>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<distrito>" & System.Security.SecurityElement.Escape(strDISTRITO) & "</distrito>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<bairro>" & System.Security.SecurityElement.Escape(strBAIRRO) & "</bairro>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<endereco>" & System.Security.SecurityElement.Escape(strENDERECO) & "</endereco>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<numero>" & System.Security.SecurityElement.Escape(strNUMERO) & "</numero>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<complemento>" & System.Security.SecurityElement.Escape(strCOMPLEMENTO) & "</complemento>" & vbNewLine
                            ' A photo is mandatory when any of the three flags is set; flags 0, 0
                            ' and 1 sum to 1 and give "Sim". The element is written inside
                            ' dados_logradouro, before that group is closed on the next line.
                            xmlArquivoTexto &= StrDup(2, strTAB) & "<foto_obrigatoria>" & IIf(int_MICRO_GERACAO + int_IRRIGACAO_AQUICULTURA + int_TARIFA_BRANCA > 0, "Sim", "Não") & "</foto_obrigatoria>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "</dados_logradouro>" & vbNewLine

                            xmlArquivoTexto &= StrDup(2, strTAB) & "<dados_medidor>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<medidor_numero>" & System.Security.SecurityElement.Escape(strMEDIDOR_NUMERO) & "</medidor_numero>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<medidor_modelo>" & System.Security.SecurityElement.Escape(strMEDIDOR_MODELO) & "</medidor_modelo>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<tipo_medidor>" & System.Security.SecurityElement.Escape(strMEDIDOR_TIPO) & "</tipo_medidor>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<transformador>" & System.Security.SecurityElement.Escape(strMEDIDOR_TRANSFORMADOR_TIPO) & "</transformador>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<tipo_padrao_medicao>" & System.Security.SecurityElement.Escape(strMEDIDOR_TIPO_PADRAO_MEDICAO) & "</tipo_padrao_medicao>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<fabricante>" & System.Security.SecurityElement.Escape(strMEDIDOR_FABRICANTE) & "</fabricante>" & vbNewLine

                            ' Code 003 is always enabled. Codes 004, 006 and 008 are enabled
                            ' together whenever int_IRRIGACAO_AQUICULTURA or int_TARIFA_BRANCA
                            ' equals 1.
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_003>Sim</cod_003>" & vbNewLine
                            If int_IRRIGACAO_AQUICULTURA = 1 Or int_TARIFA_BRANCA = 1 Then
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_004>Sim</cod_004>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_006>Sim</cod_006>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_008>Sim</cod_008>" & vbNewLine
                            Else
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_004>Não</cod_004>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_006>Não</cod_006>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_008>Não</cod_008>" & vbNewLine
                            End If
                            ' Codes 103 to 108 are enabled only when int_MICRO_GERACAO is 1. Codes
                            ' 104 to 108 additionally need one of the two other flags, mirroring
                            ' the rule for 004 to 008 above.
                            If int_MICRO_GERACAO = 1 Then
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_103>Sim</cod_103>" & vbNewLine
                                If int_IRRIGACAO_AQUICULTURA = 1 Or int_TARIFA_BRANCA = 1 Then
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_104>Sim</cod_104>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_106>Sim</cod_106>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_108>Sim</cod_108>" & vbNewLine
                                Else
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_104>Não</cod_104>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_106>Não</cod_106>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_108>Não</cod_108>" & vbNewLine
                                End If
                            Else
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_103>Não</cod_103>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_104>Não</cod_104>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_106>Não</cod_106>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<cod_108>Não</cod_108>" & vbNewLine
                            End If
                            xmlArquivoTexto &= StrDup(2, strTAB) & "</dados_medidor>" & vbNewLine

                            xmlArquivoTexto &= StrDup(2, strTAB) & "<dados_leitura_anterior>" & vbNewLine
                            ' int_IRRIGACAO_AQUICULTURA is tested before int_TARIFA_BRANCA, so a
                            ' unit with both flags takes this branch. leitura_003 is the sum of
                            ' the two irrigation readings, with non-numeric text counted as 0:
                            ' 1200 and 300 give 1500. leitura_004 and leitura_006 carry those two
                            ' readings and leitura_008 is 0.
                            If int_IRRIGACAO_AQUICULTURA = 1 Then
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_003>" & (CDbl(IIf(IsNumeric(strCOD_006_LEITURA_ANTERIOR_KWH_IRRIGANTE_FP), strCOD_006_LEITURA_ANTERIOR_KWH_IRRIGANTE_FP, 0)) + CDbl(IIf(IsNumeric(strCOD_008_LEITURA_ANTERIOR_KWH_IRRIGANTE), strCOD_008_LEITURA_ANTERIOR_KWH_IRRIGANTE, 0))) & "</leitura_003>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_004>" & strCOD_008_LEITURA_ANTERIOR_KWH_IRRIGANTE & "</leitura_004>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_006>" & strCOD_006_LEITURA_ANTERIOR_KWH_IRRIGANTE_FP & "</leitura_006>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_008>0</leitura_008>" & vbNewLine
                            ElseIf int_TARIFA_BRANCA = 1 Then
                                ' For int_TARIFA_BRANCA, leitura_003 is the sum of the peak,
                                ' intermediate and off-peak readings, and leitura_004, 006 and 008
                                ' carry those three readings in that order. Readings of 100, 200
                                ' and 300 give a leitura_003 of 600.
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_003>" & (CDbl(IIf(IsNumeric(strCOD_002_LEITURA_ANTERIOR_KWH_PONTA), strCOD_002_LEITURA_ANTERIOR_KWH_PONTA, 0)) + CDbl(IIf(IsNumeric(strCOD_004_LEITURA_ANTERIOR_KWH_INTERMEDIARIO), strCOD_004_LEITURA_ANTERIOR_KWH_INTERMEDIARIO, 0)) + CDbl(IIf(IsNumeric(strCOD_006_LEITURA_ANTERIOR_KWH_FORA_PONTA), strCOD_006_LEITURA_ANTERIOR_KWH_FORA_PONTA, 0))) & "</leitura_003>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_004>" & strCOD_002_LEITURA_ANTERIOR_KWH_PONTA & "</leitura_004>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_006>" & strCOD_004_LEITURA_ANTERIOR_KWH_INTERMEDIARIO & "</leitura_006>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_008>" & strCOD_006_LEITURA_ANTERIOR_KWH_FORA_PONTA & "</leitura_008>" & vbNewLine
                            Else
                                ' With neither flag set, leitura_003 takes the value read from
                                ' ultleit ("0" when null) and the other three elements are 0.
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_003>" & strULTIMA_LEITURA_DATA & "</leitura_003>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_004>0</leitura_004>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_006>0</leitura_006>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_008>0</leitura_008>" & vbNewLine
                            End If
                            ' When int_MICRO_GERACAO is 1, the reverse readings depend on the
                            ' other flags. With int_IRRIGACAO_AQUICULTURA all four are 0. With
                            ' int_TARIFA_BRANCA they follow the same sum-then-split layout as the
                            ' forward readings, using the three reverse columns. Otherwise a
                            ' single leitura_103 element is written. Without micro-generation all
                            ' four reverse readings are 0.
                            If int_MICRO_GERACAO = 1 Then
                                If int_IRRIGACAO_AQUICULTURA = 1 Then
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_103>0</leitura_103>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_104>0</leitura_104>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_106>0</leitura_106>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_108>0</leitura_108>" & vbNewLine
                                ElseIf int_TARIFA_BRANCA = 1 Then
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_103>" & (CDbl(IIf(IsNumeric(strCOD_102_LEITURA_ANTERIOR_KWH_PONTA_REVERSO), strCOD_102_LEITURA_ANTERIOR_KWH_PONTA_REVERSO, 0)) + CDbl(IIf(IsNumeric(strCOD_104_LEITURA_ANTERIOR_KWH_INTERMEDIARIO_REVERSO), strCOD_104_LEITURA_ANTERIOR_KWH_INTERMEDIARIO_REVERSO, 0)) + CDbl(IIf(IsNumeric(strCOD_106_LEITURA_ANTERIOR_KWH_FORA_PONTA_REVERSO), strCOD_106_LEITURA_ANTERIOR_KWH_FORA_PONTA_REVERSO, 0))) & "</leitura_103>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_104>" & strCOD_102_LEITURA_ANTERIOR_KWH_PONTA_REVERSO & "</leitura_104>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_106>" & strCOD_104_LEITURA_ANTERIOR_KWH_INTERMEDIARIO_REVERSO & "</leitura_106>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_108>" & strCOD_106_LEITURA_ANTERIOR_KWH_FORA_PONTA_REVERSO & "</leitura_108>" & vbNewLine
                                Else
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_103>" & strCOD_106_LEITURA_ANTERIOR_KWH_FORA_PONTA_REVERSO & "</leitura_103>" & vbNewLine
                                End If
                            Else
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_103>0</leitura_103>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_104>0</leitura_104>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_106>0</leitura_106>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<leitura_108>0</leitura_108>" & vbNewLine
                            End If
                            xmlArquivoTexto &= StrDup(2, strTAB) & "</dados_leitura_anterior>" & vbNewLine

                            xmlArquivoTexto &= StrDup(2, strTAB) & "<fator_multiplicacao>" & vbNewLine
                            ' Format "#,#####0.00000" gives five decimals, with group and decimal
                            ' separators taken from the current culture; under en-US, 1.5 is
                            ' written as 1.50000 and 1234.5 as 1,234.50000. When either flag is
                            ' set, the three constants go to fm_004, fm_006 and fm_008 and fm_003
                            ' is 0. Otherwise only the off-peak constant goes to fm_003.
                            If int_IRRIGACAO_AQUICULTURA = 1 Or int_TARIFA_BRANCA = 1 Then
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_003>0</fm_003>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_004>" & Format(dl_fm_p, "#,#####0.00000") & "</fm_004>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_006>" & Format(dl_fm_i, "#,#####0.00000") & "</fm_006>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_008>" & Format(dl_fm_f, "#,#####0.00000") & "</fm_008>" & vbNewLine
                            Else
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_003>" & Format(dl_fm_f, "#,#####0.00000") & "</fm_003>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_004>0</fm_004>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_006>0</fm_006>" & vbNewLine
                                xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_008>0</fm_008>" & vbNewLine
                            End If

                            ' Unlike the reverse readings, no fm_1xx elements are written at all
                            ' when int_MICRO_GERACAO is not 1. When it is 1, they follow the same
                            ' split as the forward multipliers above.
                            If int_MICRO_GERACAO = 1 Then
                                If int_IRRIGACAO_AQUICULTURA = 1 Or int_TARIFA_BRANCA = 1 Then
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_103>0</fm_103>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_104>" & Format(dl_fm_p, "#,#####0.00000") & "</fm_104>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_106>" & Format(dl_fm_i, "#,#####0.00000") & "</fm_106>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_108>" & Format(dl_fm_f, "#,#####0.00000") & "</fm_108>" & vbNewLine
                                Else
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_103>" & Format(dl_fm_f, "#,#####0.00000") & "</fm_103>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_104>0</fm_104>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_106>0</fm_106>" & vbNewLine
                                    xmlArquivoTexto &= StrDup(3, strTAB) & "<fm_108>0</fm_108>" & vbNewLine
                                End If
                            End If
                            xmlArquivoTexto &= StrDup(2, strTAB) & "</fator_multiplicacao>" & vbNewLine

                            xmlArquivoTexto &= StrDup(2, strTAB) & "<media_consumo>" & vbNewLine
                            ' The configured PERCENTUALMEDIA, the one media_menor and media_maior
                            ' below are computed with.
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<percentual_media>" & Format(int_perc_media * 100, "#0") & "%</percentual_media>" & vbNewLine
                            ' The "#0" format rounds to a whole number, so a lower bound of 141.6
                            ' is written as 142.
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<media_mensal>" & Format(dl_media, "#0") & "</media_mensal>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<media_menor>" & Format(dl_media_menor, "#0") & "</media_menor>" & vbNewLine
                            xmlArquivoTexto &= StrDup(3, strTAB) & "<media_maior>" & Format(dl_media_maior, "#0") & "</media_maior>" & vbNewLine
                            xmlArquivoTexto &= StrDup(2, strTAB) & "</media_consumo>" & vbNewLine
                            ' The cursor advances before the progress call. After the last row,
                            ' MoveNext sets EOF, which ends the loop.
                            rs_uc.MoveNext()


                            BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1, 0)
                        Loop

                        ' The occurrence block and the closing root tag are appended only inside
                        ' this branch. When no unit rows are found, the string therefore stays
                        ' empty.
                        xmlArquivoTexto &= strTAB & "</dados_unidade_consumidora>" & vbNewLine

                        ' OCORRENCIAS
                        ' -------------------------------------------------------------------------------
                        strSQL = "SELECT * FROM " & strBD_FatWin & ".`ocorrencias` "
                        ' Occurrence types are queried only after at least one unit row was found.
                        ' The columns cod, descricao and media are read by name from the SELECT *
                        ' result.
                        If Consultar(strSQL, rs_ocorrencias, True, True) Then
                            If rs_ocorrencias.State = ADODB.ObjectStateEnum.adStateOpen Then
                                If rs_ocorrencias.RecordCount > 0 Then
                                    ' The list element is written only when rows exist, so an
                                    ' empty occurrence table leaves no tipos_ocorrencias element
                                    ' in the file.
                                    xmlArquivoTexto &= strTAB & "<tipos_ocorrencias>" & vbNewLine
                                    Do While Not rs_ocorrencias.EOF

                                        strOCOR_COD = IIf(IsDBNull(rs_ocorrencias.Fields("cod").Value), "", rs_ocorrencias.Fields("cod").Value)
                                        strOCOR_DESC = IIf(IsDBNull(rs_ocorrencias.Fields("descricao").Value), "", rs_ocorrencias.Fields("descricao").Value)
                                        ' A null media counts as 0. Both calcula_media_ocorrencia
                                        ' and foto_obrigatoria_ocorrencia are "Sim" only when
                                        ' media is 1.
                                        int_calc_media = IIf(IsDBNull(rs_ocorrencias.Fields("media").Value), 0, rs_ocorrencias.Fields("media").Value)
                                        xmlArquivoTexto &= StrDup(2, strTAB) & "<codigo_ocorrencia>" & System.Security.SecurityElement.Escape(strOCOR_COD) & "</codigo_ocorrencia>" & vbNewLine
                                        xmlArquivoTexto &= StrDup(2, strTAB) & "<descricao_ocorrencia>" & System.Security.SecurityElement.Escape(strOCOR_DESC) & "</descricao_ocorrencia>" & vbNewLine
                                        xmlArquivoTexto &= StrDup(2, strTAB) & "<calcula_media_ocorrencia>" & IIf(int_calc_media = 1, "Sim", "Não") & "</calcula_media_ocorrencia>" & vbNewLine
                                        xmlArquivoTexto &= StrDup(2, strTAB) & "<foto_obrigatoria_ocorrencia>" & IIf(int_calc_media = 1, "Sim", "Não") & "</foto_obrigatoria_ocorrencia>" & vbNewLine
                                        rs_ocorrencias.MoveNext()
                                    Loop
                                    xmlArquivoTexto &= strTAB & "</tipos_ocorrencias>" & vbNewLine
                                End If
                                ' Close runs only on an open recordset. The reference is released
                                ' on the next line either way, and again in Finally.
                                rs_ocorrencias.Close()
                            End If
                            rs_ocorrencias = Nothing
                        End If
                        ' -------------------------------------------------------------------------------

                        xmlArquivoTexto &= "</caderno_leitura>" & vbNewLine
                    End If
                    ' The unit recordset is closed only when it opened, and it is closed after the
                    ' whole book, occurrences included, has been appended.
                    rs_uc.Close()
                End If
                rs_uc = Nothing
            End If

            ' The last stored folder is preselected only when one exists; otherwise the dialog
            ' keeps whatever SelectedPath it already has.
            If PathCsv <> "" Then
                sfd.SelectedPath = PathCsv
            End If

            ' Cancelling leaves the handler here: the built string is discarded and the registry
            ' is left untouched. The Finally block still runs, because Exit Sub inside a Try
            ' passes through it.
            If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub

            PathCsv = sfd.SelectedPath

            ' The folder is stored before the file is written, so it is remembered even if the
            ' write below throws.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", PathCsv)
            ' An empty or whitespace-only string means the unit query gave no rows; in that case
            ' nothing is deleted or written.
            If xmlArquivoTexto.Trim <> "" Then

                ' File.Delete does not throw when the file does not exist. A backslash is inserted
                ' only when the chosen path does not already end with one.
                File.Delete(PathCsv & IIf(Microsoft.VisualBasic.Right(PathCsv, 1) = "\", "", "\") & strArquivoXML)

                ' WriteAllText with Encoding.UTF8 writes a byte-order mark before the text and
                ' replaces any existing content.
                File.WriteAllText(PathCsv & "\" & strArquivoXML, xmlArquivoTexto, Encoding.UTF8)
            End If

            ' This message is shown whenever the dialog was confirmed and nothing threw, including
            ' when no file was written.
            MsgBox("Gerado arquivo " & strArquivoXML & " com sucesso em " & vbNewLine & PathCsv, MsgBoxStyle.Information, strTituloMensagem)

        Catch ex As Exception
            ' Any exception from the queries, the field conversions, the registry or file access
            ' ends up here, and the Finally block runs afterwards.
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Both references are released on every path out of the Try, including the early Exit
            ' Sub and the Catch. On the normal path any recordset that opened has already been
            ' closed.
            rs_uc = Nothing
            rs_ocorrencias = Nothing
        End Try
    End Sub


End Class
