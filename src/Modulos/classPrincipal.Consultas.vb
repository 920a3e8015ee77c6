Imports System.IO

Namespace Global.Modulos

    Partial Public Module classPrincipal

#Region "CONSULTAS GENÉRICAS"

        ''' <summary>
        ''' Primeiro valor de "SELECT pCampo FROM pTabela [WHERE pCriterio]"; pPadrao quando não há linha ou o valor é
        ''' nulo. pMostrarErro exibe a mensagem quando a consulta falha.
        ''' </summary>
        Public Function GetValorCampoTabela(ByVal pCampo As String, ByVal pTabela As String, ByVal pCriterio As String, Optional ByVal pPadrao As Object = "", Optional ByVal pMostrarErro As Boolean = True) As Object
            Dim rs As New ADODB.Recordset
            Dim strSQL As String = "SELECT " & pCampo & " FROM " & pTabela
            Dim retorno As Object = pPadrao

            If pCriterio.Trim <> "" Then strSQL &= " WHERE " & pCriterio

            If classMySQL.Consultar(strSQL, rs, pMostrarErro, True) Then
                If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                    If rs.RecordCount > 0 Then
                        If Not IsDBNull(rs.Fields(0).Value) Then retorno = rs.Fields(0).Value
                    End If
                    rs.Close()
                End If
            End If
            Return retorno
        End Function

        ''' <summary>
        ''' True quando "SELECT pCampo FROM pTabela WHERE pCriterio" traz alguma linha (mesma lógica da cópia em
        ''' frmConsumidorDePara); qualquer falha conta como "sem linhas".
        ''' </summary>
        Public Function VerificaRegistroTabela(ByVal pCampo As String, ByVal pTabela As String, ByVal pCriterio As String) As Boolean
            Dim rs As New ADODB.Recordset
            Dim strSQL As String = "SELECT " & pCampo & " FROM " & pTabela & " "
            Dim blnRetorno As Boolean = False

            Try
                If pCriterio.Length > 0 Then strSQL &= "WHERE " & pCriterio & " "
                If classMySQL.Consultar(strSQL, rs, True, True) Then
                    If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                        blnRetorno = rs.RecordCount > 0
                        rs.Close()
                    End If
                End If
                Return blnRetorno
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' A tabela existe no banco pBanco (vazio = banco em uso).
        ''' </summary>
        Public Function VerificaSeExisteTabela(ByVal pTabela As String, ByVal pBanco As String) As Boolean
            Dim strSQL As String = "SELECT COUNT(*) FROM `information_schema`.`TABLES` WHERE `TABLE_SCHEMA` = IFNULL(NULLIF(?, ''), DATABASE()) AND `TABLE_NAME` = ?"
            Return CDbl(LerValor("VerificaSeExisteTabela", strSQL, 0, pBanco, pTabela)) > 0
        End Function

        ''' <summary>
        ''' Id gerado pelo último INSERT desta sessão (LAST_INSERT_ID), lido da tabela que recebeu o registro.
        ''' </summary>
        Public Function GetLastInsertID(ByVal pTabela As String) As Long
            Return CLng(GetValorCampoTabela("LAST_INSERT_ID()", pTabela, "1 LIMIT 1", 0, True))
        End Function

#End Region

#Region "DATA E HORA DO SERVIDOR"

        ''' <summary>
        ''' Data e hora do servidor MySQL (o relógio do servidor vale para todos os usuários).
        ''' </summary>
        Public Function GetDataHoraMySQL() As Date
            Dim agora As Object = GetValorCampoTabela("NOW()", "DUAL", "", Nothing, True)
            If agora Is Nothing Then Return Now
            Return CDate(agora)
        End Function

        ''' <summary>
        ''' Data do servidor como texto: 2 = "yyyy-MM-dd" (para o SQL), outros = "dd/MM/yyyy".
        ''' </summary>
        Public Function BuscarDataAtual(ByVal pFormato As Integer) As String
            Return Format(GetDataHoraMySQL(), IIf(pFormato = 2, "yyyy-MM-dd", "dd/MM/yyyy"))
        End Function

        Public Function BuscarHoraAtual() As String
            Return Format(GetDataHoraMySQL(), "HH:mm")
        End Function

        ''' <summary>
        ''' O dia está cadastrado na tabela de feriados.
        ''' </summary>
        Public Function VerificaFeriado(ByVal pData As Date) As Boolean
            Return CDbl(LerValor("VerificaFeriado", "SELECT COUNT(*) FROM `feriado` WHERE `data` = ?", 0, pData.Date)) > 0
        End Function

        ''' <summary>
        ''' Tempo entre as datas: "HS" em horas, "DU" em dias úteis (sem sábados, domingos e feriados), outros em dias
        ''' corridos.
        ''' </summary>
        Public Function GetQuantidadeHorasOuDias(ByVal pInicio As Date, ByVal pFim As Date, ByVal pTipo As String) As Double
            If pFim < pInicio Then Return -GetQuantidadeHorasOuDias(pFim, pInicio, pTipo)

            Select Case pTipo
                Case "HS"
                    Return Math.Round((pFim - pInicio).TotalHours, 2)
                Case "DU"
                    Dim feriados As New HashSet(Of Date)
                    Dim rs As ADODB.Recordset
                    Dim dias As Integer = 0
                    Try
                        rs = classMySQL.ExecutarComParametros("SELECT `data` FROM `feriado` WHERE `data` BETWEEN ? AND ?", pInicio.Date, pFim.Date)
                        Do While Not rs.EOF
                            feriados.Add(CDate(rs.Fields("data").Value).Date)
                            rs.MoveNext()
                        Loop
                        rs.Close()
                    Catch ex As Exception
                        classMySQL.TratarErro("GetQuantidadeHorasOuDias", "feriado", ex, True, True)
                    End Try
                    Dim dia As Date = pInicio.Date.AddDays(1)
                    Do While dia <= pFim.Date
                        If dia.DayOfWeek <> DayOfWeek.Saturday AndAlso dia.DayOfWeek <> DayOfWeek.Sunday AndAlso Not feriados.Contains(dia) Then dias += 1
                        dia = dia.AddDays(1)
                    Loop
                    Return dias
                Case Else
                    Return (pFim.Date - pInicio.Date).TotalDays
            End Select
        End Function

#End Region

#Region "CONFIGURAÇÕES"

        ''' <summary>
        ''' Valor de `configuracoes` (do banco pBanco, vazio = banco em uso); pPadrao quando não existe. Com padrão
        ''' Boolean o valor volta Boolean ("S", "True", "1"... = True); com padrão numérico, o texto guardado só
        ''' quando é número; nos outros casos o texto guardado. pTabela vazio = `configuracoes`.
        ''' </summary>
        Public Function GetConfig(ByVal pNome As String, Optional ByVal pPadrao As Object = Nothing, Optional ByVal pBanco As String = "", Optional ByVal pTabela As String = "") As Object
            Dim strSQL As String = "SELECT `valor` FROM " & NomeTabela(pBanco, IIf(pTabela = "", "configuracoes", pTabela)) & " WHERE `nome` = ?"
            Dim valor As Object = LerValor("GetConfig", strSQL, DBNull.Value, pNome)

            If IsDBNull(valor) Then Return pPadrao
            If TypeOf pPadrao Is Boolean Then Return ValorBooleano(CStr(valor))
            If pPadrao IsNot Nothing AndAlso IsNumeric(pPadrao) AndAlso Not TypeOf pPadrao Is String AndAlso Not IsNumeric(valor) Then Return pPadrao
            Return CStr(valor)
        End Function

        ''' <summary>
        ''' Grava a configuração com seu tipo e descrição. Com pManterValor, um valor já gravado fica como está (a
        ''' linha só é criada com pValor quando falta). pNivel não tem coluna; pTabela vazio = `configuracoes`.
        ''' </summary>
        Public Sub SetConfig(ByVal pNome As String, ByVal pTipo As String, ByVal pValor As Object, ByVal pManterValor As Boolean, ByVal pDescricao As String, ByVal pNivel As Integer, ByVal pBanco As String, ByVal pTabela As String)
            Dim strSQL As String
            strSQL = "INSERT INTO " & NomeTabela(pBanco, IIf(pTabela = "", "configuracoes", pTabela)) & " (`nome`, `tipo`, `valor`, `descricao`) VALUES (?, ?, ?, ?) "
            strSQL &= "ON DUPLICATE KEY UPDATE `tipo` = VALUES(`tipo`), `descricao` = VALUES(`descricao`)"
            If Not pManterValor Then strSQL &= ", `valor` = VALUES(`valor`)"
            ExecutarParametros("SetConfig", strSQL, pNome, pTipo, IIf(pValor Is Nothing, Nothing, CStr(pValor)), pDescricao)
        End Sub

        Private Function ValorBooleano(ByVal pValor As String) As Boolean
            Select Case pValor.Trim.ToUpper
                Case "S", "SIM", "T", "TRUE", "V", "VERDADEIRO"
                    Return True
                Case Else
                    Return IsNumeric(pValor) AndAlso CDbl(pValor) <> 0
            End Select
        End Function

        ''' <summary>
        ''' Id do sistema em `selteza`.`sistemas` pelo prefixo dos bancos (0 quando não cadastrado).
        ''' </summary>
        Public Function GetIdSistema(ByVal pPrefixo As String) As Integer
            Return CInt(LerValor("GetIdSistema", "SELECT `id` FROM `selteza`.`sistemas` WHERE `prefixo` = ?", 0, pPrefixo))
        End Function

        ''' <summary>
        ''' False quando o repositório de atualização da rede local (autoUpdate.caminhoRepositorio) publica, em
        ''' version.dat, uma versão mais nova que a do executável; True quando está em dia ou não há como comparar.
        ''' </summary>
        Public Function validaVersaoExecutavel() As Boolean
            Try
                Dim strCaminho As String = GetConfig("autoUpdate.caminhoRepositorio", "", "", "")
                If Not GetConfig("autoUpdate.redeLocal", False, "", "") OrElse strCaminho.Trim = "" Then Return True

                Dim strArquivo As String = Path.Combine(strCaminho, "version.dat")
                Dim publicada As Version = Nothing
                Dim atual As Version = Nothing
                If File.Exists(strArquivo) AndAlso Version.TryParse(File.ReadAllText(strArquivo).Trim, publicada) AndAlso Version.TryParse(Application.ProductVersion.Split("+"c)(0), atual) Then
                    Return atual >= publicada
                End If
            Catch ex As Exception
            End Try
            Return True
        End Function

        ''' <summary>
        ''' Rotina de atualização, chamada ao escolher a empresa: cria no banco da empresa e nos bancos de integração
        ''' as tabelas e colunas que estes módulos usam, quando ainda faltam.
        ''' </summary>
        Public Sub AtualizaBancoDeDados()
            Dim comandos As New List(Of String)

            comandos.Add("CREATE TABLE IF NOT EXISTS `log_erro` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY, `data_hora` DATETIME NULL, `id_usuario` INT NULL, `nome_usuario` VARCHAR(255) NULL, `mensagem` TEXT NULL, `comando_sql` TEXT NULL) ENGINE=InnoDB DEFAULT CHARSET=latin1")
            comandos.Add("CREATE TABLE IF NOT EXISTS `log_rastreamento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY, `data_hora` DATETIME NULL, `id_usuario` INT NULL, `nome_usuario` VARCHAR(255) NULL, `descricao` TEXT NULL) ENGINE=InnoDB DEFAULT CHARSET=latin1")
            comandos.Add("CREATE TABLE IF NOT EXISTS `feriado` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY, `data` DATE NOT NULL, `descricao` VARCHAR(255) NULL, KEY `data` (`data`)) ENGINE=InnoDB DEFAULT CHARSET=latin1")
            comandos.Add("CREATE TABLE IF NOT EXISTS `tarifa_classe` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY, `codigo_sub_classe` VARCHAR(20) NULL, `descricao_sub_classe` VARCHAR(255) NULL) ENGINE=InnoDB DEFAULT CHARSET=latin1")
            comandos.Add("ALTER TABLE `tarifa_classe` ADD COLUMN IF NOT EXISTS `id_classe` INT NULL")
            comandos.Add("ALTER TABLE `configuracoes` ADD COLUMN IF NOT EXISTS `tipo` VARCHAR(50) NULL, ADD COLUMN IF NOT EXISTS `descricao` TEXT NULL")
            comandos.Add("ALTER TABLE `os` ADD COLUMN IF NOT EXISTS `kw` DECIMAL(15,4) NULL")
            comandos.AddRange(ComandosAuditoria("", "uc"))
            If strBD_Medicao <> "" Then
                comandos.AddRange(ComandosAuditoria(strBD_Medicao, "medidor"))
                comandos.AddRange(ComandosAuditoria(strBD_Medicao, "ramal"))
                comandos.Add("CREATE TABLE IF NOT EXISTS " & NomeTabela(strBD_Medicao, "ramal_historico") & " (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY, `data` DATETIME NULL, `id_ramal` BIGINT NULL, `id_uc` BIGINT NULL, `protocolo` BIGINT NULL, `sub_protocolo` INT NULL, `id_class_comercial` VARCHAR(20) NULL, `historico` TEXT NULL, `id_usuario` INT NULL, `nome_usuario` VARCHAR(255) NULL, KEY `id_ramal` (`id_ramal`)) ENGINE=InnoDB DEFAULT CHARSET=latin1")
            End If
            If strBD_Almox <> "" Then
                comandos.Add("CREATE TABLE IF NOT EXISTS " & NomeTabela(strBD_Almox, "regional") & " (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY, `descricao` VARCHAR(255) NULL) ENGINE=InnoDB DEFAULT CHARSET=latin1")
            End If

            For Each strSQL As String In comandos
                classMySQL.Executar(strSQL, False, True, 0)
            Next
        End Sub

        '// cópia da tabela sem linhas + colunas da auditoria (SalvarAuditoria copia as colunas que as duas têm)
        Private Function ComandosAuditoria(ByVal pBanco As String, ByVal pTabela As String) As String()
            Dim strAuditoria As String = NomeTabela(pBanco, pTabela & "_auditoria")
            Return New String() {
                "CREATE TABLE IF NOT EXISTS " & strAuditoria & " ENGINE=InnoDB AS SELECT * FROM " & NomeTabela(pBanco, pTabela) & " LIMIT 0",
                "ALTER TABLE " & strAuditoria & " ADD COLUMN IF NOT EXISTS `id_auditoria` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY, " &
                "ADD COLUMN IF NOT EXISTS `data_auditoria` DATETIME NULL, ADD COLUMN IF NOT EXISTS `evento_auditoria` VARCHAR(1) NULL, " &
                "ADD COLUMN IF NOT EXISTS `protocolo` BIGINT NULL, ADD COLUMN IF NOT EXISTS `sub_protocolo` INT NULL, " &
                "ADD COLUMN IF NOT EXISTS `id_class_comercial` VARCHAR(20) NULL, ADD COLUMN IF NOT EXISTS `id_usuario_auditoria` INT NULL, " &
                "ADD COLUMN IF NOT EXISTS `nome_usuario_auditoria` VARCHAR(255) NULL"}
        End Function

#End Region

#Region "AUDITORIA, ERROS E RASTREAMENTO"

        ''' <summary>
        ''' Copia a linha `id` = pId de pTabela ("uc", "`medicao`.medidor", ...) para pTabela_auditoria, com o evento
        ''' ("O" antes da alteração, "U" depois, "I" inclusão), a OS, o usuário e a hora do servidor.
        ''' </summary>
        Public Sub SalvarAuditoria(ByVal pTabela As String, ByVal pId As Object, ByVal pEvento As String, ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, ByVal pIdClassComercial As String)
            Dim partes() As String = pTabela.Replace("`", "").Split("."c)
            Dim strBanco As String = IIf(partes.Length > 1, partes(0), "")
            Dim strTabela As String = partes(partes.Length - 1).Trim.ToLower
            Dim colunas As New List(Of String)
            Dim strSQL As String = ""
            Dim rs As ADODB.Recordset

            Try
                strSQL = "SELECT `o`.`COLUMN_NAME` FROM `information_schema`.`COLUMNS` `o` " &
                         "JOIN `information_schema`.`COLUMNS` `a` ON `a`.`TABLE_SCHEMA` = `o`.`TABLE_SCHEMA` AND `a`.`TABLE_NAME` = ? AND `a`.`COLUMN_NAME` = `o`.`COLUMN_NAME` " &
                         "WHERE `o`.`TABLE_SCHEMA` = IFNULL(NULLIF(?, ''), DATABASE()) AND `o`.`TABLE_NAME` = ? " &
                         "AND `o`.`COLUMN_NAME` NOT IN ('id_auditoria', 'data_auditoria', 'evento_auditoria', 'protocolo', 'sub_protocolo', 'id_class_comercial', 'id_usuario_auditoria', 'nome_usuario_auditoria') " &
                         "ORDER BY `o`.`ORDINAL_POSITION`"
                rs = classMySQL.ExecutarComParametros(strSQL, strTabela & "_auditoria", strBanco, strTabela)
                Do While Not rs.EOF
                    colunas.Add("`" & rs.Fields(0).Value.ToString & "`")
                    rs.MoveNext()
                Loop
                rs.Close()

                Dim strColunas As String = String.Join(", ", colunas)
                If strColunas <> "" Then strColunas &= ", "
                strSQL = "INSERT INTO " & NomeTabela(strBanco, strTabela & "_auditoria") & " (" & strColunas &
                         "`data_auditoria`, `evento_auditoria`, `protocolo`, `sub_protocolo`, `id_class_comercial`, `id_usuario_auditoria`, `nome_usuario_auditoria`) " &
                         "SELECT " & strColunas & "NOW(), ?, ?, ?, ?, ?, ? FROM " & NomeTabela(strBanco, strTabela) & " WHERE `id` = ?"
                classMySQL.ExecutarComParametros(strSQL, pEvento, Numero(pProtocolo), Numero(pSubProtocolo), pIdClassComercial, usuario.id, usuario.nome, Numero(pId))
            Catch ex As Exception
                classMySQL.TratarErro("SalvarAuditoria", strSQL, ex, True, True)
            End Try
        End Sub

        ''' <summary>
        ''' Grava no log de erros do banco do sistema (`log_erro`) a mensagem e o SQL que falhou.
        ''' </summary>
        Public Sub GravaErro(ByVal pMensagem As String, ByVal pSql As String)
            GravarLog("log_erro", "`mensagem`, `comando_sql`", pMensagem, pSql)
        End Sub

        ''' <summary>
        ''' Erro que não veio de um comando SQL.
        ''' </summary>
        Public Sub GravaErroGeral(ByVal pMensagem As String)
            GravarLog("log_erro", "`mensagem`, `comando_sql`", pMensagem, Nothing)
        End Sub

        ''' <summary>
        ''' Registra uma ação do usuário que precisa ficar rastreada (`log_rastreamento`).
        ''' </summary>
        Public Sub GravaRastreamento(ByVal pDescricao As String)
            GravarLog("log_rastreamento", "`descricao`", pDescricao)
        End Sub

        '// o log nunca mostra mensagem nem grava outro erro: uma falha aqui só é descartada
        Private Sub GravarLog(ByVal pTabela As String, ByVal pColunas As String, ByVal ParamArray pValores() As Object)
            Dim strBanco As String = IIf(strBD_MelreLia <> "", strBD_MelreLia, mySqlDataBase)
            Dim valores As New List(Of Object) From {usuario.id, usuario.nome}
            Dim marcadores As String = "NOW(), ?, ?"

            If strBanco = "" Then Exit Sub
            For Each valor As Object In pValores
                valores.Add(valor)
                marcadores &= ", ?"
            Next
            Try
                classMySQL.ExecutarComParametros("INSERT INTO " & NomeTabela(strBanco, pTabela) & " (`data_hora`, `id_usuario`, `nome_usuario`, " & pColunas & ") VALUES (" & marcadores & ")", valores.ToArray)
            Catch ex As Exception
            End Try
        End Sub

#End Region

#Region "ATENDIMENTO E ORDENS DE SERVIÇO"

        ''' <summary>
        ''' Registra em `atendimento_comercial` o início ("I") ou o fim ("F") de um atendimento do protocolo, com o
        ''' próximo sub-protocolo do protocolo (o "F" segue o "I" do mesmo serviço), que volta em pSubProtocolo. A tabela
        ''' guarda só o consumidor, o nome da unidade e a observação (os demais argumentos não têm coluna nela).
        ''' </summary>
        Public Sub InserirRegistro(ByVal pProtocolo As Object, ByVal pCodigoClassificacao As String, ByVal pEvento As String, Optional ByRef pSubProtocolo As Object = 0, Optional ByVal pIdConsumidor As Object = 0, Optional ByVal pNomeConsumidor As String = "", Optional ByVal pIdUc As Object = 0, Optional ByVal pNomeUc As String = "", Optional ByVal pIdReclamante As Object = 0, Optional ByVal pNomeReclamante As String = "", Optional ByVal pObservacao As String = "")
            Dim strSQL As String
            Dim protocolo As Decimal = Numero(pProtocolo)

            strSQL = "INSERT INTO `atendimento_comercial` (`protocolo`, `sub_protocolo`, `codigo_classificacao_comercial`, `data_hora`, `evento`, `id_consumidor`, `nome_uc`, `observacao`) "
            strSQL &= "SELECT ?, IFNULL(MAX(`sub_protocolo`), 0) + 1, ?, NOW(), ?, ?, ?, ? FROM `atendimento_comercial` WHERE `protocolo` = ?"
            If ExecutarParametros("InserirRegistro", strSQL, protocolo, pCodigoClassificacao, pEvento, Numero(pIdConsumidor), pNomeUc, pObservacao, protocolo) Then
                pSubProtocolo = LerValor("InserirRegistro", "SELECT `sub_protocolo` FROM `atendimento_comercial` WHERE `id` = LAST_INSERT_ID()", 0)
            End If
        End Sub

        ''' <summary>O sub-protocolo seguinte do protocolo: depois do maior dos seus atendimentos e das suas OS (0 quando a consulta falha).</summary>
        Public Function ProximoSubProtocolo(ByVal pProtocolo As Object) As Integer
            Dim protocolo As Decimal = Numero(pProtocolo)
            Return CInt(LerValor("ProximoSubProtocolo", "SELECT GREATEST(IFNULL((SELECT MAX(`sub_protocolo`) FROM `atendimento_comercial` WHERE `protocolo` = ?), 0), IFNULL((SELECT MAX(`id_sub`) FROM `os` WHERE `id` = ?), 0)) + 1", 0, protocolo, protocolo))
        End Function

        ''' <summary>
        ''' Abre uma ordem de serviço no protocolo (`os`.`id`) com o próximo sub-protocolo e devolve esse número
        ''' (0 quando não abriu). O INSERT em `os` é o último desta rotina, para GetLastInsertID("os") dar a sequência.
        ''' pKw em texto vem de SetDoubleMySql (ponto decimal).
        ''' </summary>
        Public Function AbrirOS(ByVal pProtocolo As Object, ByVal pIdConsumidor As Object, ByVal pCodigoClassificacao As String, ByVal pSolicitante As String, ByVal pHistorico As String, Optional ByVal pIdUc As Object = 0, Optional ByVal pTi As String = "", Optional ByVal pKw As Object = 0, Optional ByVal pTipoFase As String = "", Optional ByVal pIdMotivo As Object = 0, Optional ByVal pDescricaoMotivo As String = "", Optional ByVal pIdSubParent As Object = 0, Optional ByVal pUcNovaLigacao As Object = 0) As Integer
            Dim protocolo As Decimal = Numero(pProtocolo)
            Dim idUc As Decimal = Numero(pIdUc)
            Dim idConsumidor As Decimal = Numero(pIdConsumidor)
            Dim idSubParent As Decimal = Numero(pIdSubParent)
            Dim subProtocolo As Integer
            Dim strSQL As String

            subProtocolo = ProximoSubProtocolo(protocolo)
            If subProtocolo <= 0 Then Return 0

            strSQL = "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_consumidor`, `id_reclamante`, `id_uc`, `id_class_comercial`, `descr_class_comercial`, `nome`, `solicitante`, `historico`, "
            strSQL &= "`ti`, `kw`, `tipo_fase`, `id_motivo`, `descricao_motivo`, `id_sub_parent`, `uc_nova_ligacao`, `prazo`, `status`, `id_usuario`, `data_hora_usuario`) "
            strSQL &= "VALUES (?, ?, NOW(), ?, 0, ?, ?, (SELECT `descricao` FROM `classificacao_comercial` WHERE `id` = ?), "
            strSQL &= "IF(? > 0, (SELECT `nome` FROM `uc` WHERE `id` = ?), (SELECT `nome` FROM `consumidor` WHERE `id` = ?)), ?, ?, "
            strSQL &= "?, ?, ?, ?, ?, ?, ?, ?, 'Incluída', ?, NOW())"
            If ExecutarParametros("AbrirOS", strSQL, protocolo, subProtocolo, idConsumidor, IIf(idUc > 0, idUc, Nothing), pCodigoClassificacao, pCodigoClassificacao,
                                  idUc, idUc, idConsumidor, pSolicitante, pHistorico,
                                  IIf(pTi = "", Nothing, pTi), If(TypeOf pKw Is String, Decimal.Parse(CStr(pKw), Globalization.CultureInfo.InvariantCulture), Numero(pKw)), pTipoFase, Numero(pIdMotivo), pDescricaoMotivo, IIf(idSubParent > 0, idSubParent, Nothing), Numero(pUcNovaLigacao),
                                  Global.MelreLia.modPrincipal.Prazo_Atendimento(pCodigoClassificacao, pTi), usuario.id) Then
                Return subProtocolo
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Marca a OS (protocolo/sub-protocolo) com a situação e o resultado informados e a data de conclusão.
        ''' </summary>
        Public Sub ConcluirOS(ByVal pProtocolo As Object, ByVal pStatus As String, ByVal pStatusSub As String, ByVal pSubProtocolo As Object)
            ExecutarParametros("ConcluirOS", "UPDATE `os` SET `status` = ?, `status_sub` = ?, `data_conclusao` = NOW() WHERE `id` = ? AND `id_sub` = ?", pStatus, pStatusSub, Numero(pProtocolo), Numero(pSubProtocolo))
        End Sub

        ''' <summary>
        ''' Acrescenta uma linha ao histórico das ordens de serviço do protocolo. pUcNovaLigacao só diz se pIdUc é de
        ''' `uc_nova_ligacao` (a própria OS guarda essa marca).
        ''' </summary>
        Public Sub GravarHistoricoOs(ByVal pHistorico As String, ByVal pIdUc As Object, ByVal pIdConsumidor As Object, ByVal pIdReclamante As Object, ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, Optional ByVal pUcNovaLigacao As String = "0")
            Dim strSQL As String = "INSERT INTO `os_historico` (`data`, `historico`, `id_uc`, `id_consumidor`, `id_reclamante`, `id_atendimento`, `id_sub`, `id_usuario`, `data_hora_usuario`) VALUES (NOW(), ?, ?, ?, ?, ?, ?, ?, NOW())"
            ExecutarParametros("GravarHistoricoOs", strSQL, pHistorico, Numero(pIdUc), Numero(pIdConsumidor), Numero(pIdReclamante), Numero(pProtocolo), Numero(pSubProtocolo), usuario.id)
        End Sub

        ''' <summary>
        ''' Histórico do ramal, no banco da medição (`ramal_historico`).
        ''' </summary>
        Public Sub GravarHistoricoRamal(ByVal pProtocolo As Double, ByVal pSubProtocolo As Object, ByVal pIdClassComercial As String, ByVal pIdRamal As Double, ByVal pHistorico As String, ByVal pIdUc As Object)
            Dim strSQL As String = "INSERT INTO " & NomeTabela(strBD_Medicao, "ramal_historico") & " (`data`, `id_ramal`, `id_uc`, `protocolo`, `sub_protocolo`, `id_class_comercial`, `historico`, `id_usuario`, `nome_usuario`) VALUES (NOW(), ?, ?, ?, ?, ?, ?, ?, ?)"
            ExecutarParametros("GravarHistoricoRamal", strSQL, pIdRamal, Numero(pIdUc), pProtocolo, Numero(pSubProtocolo), pIdClassComercial, pHistorico, usuario.id, usuario.nome)
        End Sub

        ''' <summary>
        ''' Data de conclusão da vistoria (30.01.01) aprovada, ligada ao sub-protocolo da ligação nova (id_sub_parent);
        ''' Nothing quando não há.
        ''' </summary>
        Public Function GetDataConclusaoVistoria(ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, ByVal pIdUc As Object) As Date
            Dim strSQL As String
            Dim idUc As Decimal = Numero(pIdUc)
            strSQL = "SELECT MAX(`data_conclusao`) FROM `os` WHERE `id` = ? AND `id_sub_parent` = ? AND `id_class_comercial` = '30.01.01' "
            strSQL &= "AND `data_conclusao` IS NOT NULL AND `data_reprovacao` IS NULL AND `data_cancelamento` IS NULL AND (? = 0 OR `id_uc` = ?)"
            Dim data As Object = LerValor("GetDataConclusaoVistoria", strSQL, DBNull.Value, Numero(pProtocolo), Numero(pSubProtocolo), idUc, idUc)
            If IsDBNull(data) Then Return Nothing
            Return CDate(data)
        End Function

#End Region

#Region "CADASTROS"

        ''' <summary>
        ''' Nome do usuário (`selteza`.`usuarios`); vazio quando não existe.
        ''' </summary>
        Public Function GetNomeCompletoUsuario(ByVal pIdUsuario As Object) As String
            Return CStr(LerValor("GetNomeCompletoUsuario", "SELECT `nome` FROM `selteza`.`usuarios` WHERE `id` = ?", "", Numero(pIdUsuario)))
        End Function

        ''' <summary>
        ''' Próxima matrícula de associado: reserva um número em `matricula` (id automático).
        ''' </summary>
        Public Function GetMatricula() As Long
            If ExecutarParametros("GetMatricula", "INSERT INTO `matricula` (`id_consumidor`, `ativo`) VALUES (0, 1)") Then
                Return CLng(LerValor("GetMatricula", "SELECT LAST_INSERT_ID()", 0))
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Classe tarifária da classe de consumo, como "00003 / B1 - RESIDENCIAL" (vazio quando não há).
        ''' </summary>
        Public Function GetClasseTarifaria(ByVal pIdClasse As Object) As String
            Dim strSQL As String = "SELECT CONCAT(LPAD(`id`, 5, '0'), ' / ', IFNULL(`codigo_sub_classe`, ''), ' - ', IFNULL(`descricao_sub_classe`, '')) FROM `tarifa_classe` WHERE `id_classe` = ? ORDER BY `id` LIMIT 1"
            Return CStr(LerValor("GetClasseTarifaria", strSQL, "", Numero(pIdClasse)))
        End Function

        ''' <summary>
        ''' Banco padrão (conta_padrao) do grupo informado ("C" = consumidores).
        ''' </summary>
        Public Sub GetInfoBancoPadrao(ByRef pIdBanco As Integer, ByRef pDescricao As String, ByVal pGrupo As String)
            Dim rs As ADODB.Recordset
            pIdBanco = 0
            pDescricao = ""
            Try
                rs = classMySQL.ExecutarComParametros("SELECT `id`, `descricao` FROM `banco` WHERE `grupo` = ? AND `conta_padrao` = 1 ORDER BY `id` LIMIT 1", pGrupo)
                If Not rs.EOF Then
                    pIdBanco = CInt(rs.Fields("id").Value)
                    pDescricao = rs.Fields("descricao").Value.ToString
                End If
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro("GetInfoBancoPadrao", "banco", ex, True, True)
            End Try
        End Sub

        ''' <summary>
        ''' Contatos do reclamante (quando informado), senão do consumidor, senão da unidade consumidora.
        ''' </summary>
        Public Sub GetContatosConsumidorReclamante(ByVal pIdConsumidor As Object, ByVal pIdReclamante As Object, ByVal pIdUc As Object, ByRef pEmail As String, ByRef pTelefone As String, ByRef pCelular As String, ByRef pFax As String)
            Dim strSQL As String
            Dim id As Decimal
            Dim rs As ADODB.Recordset

            pEmail = ""
            pTelefone = ""
            pCelular = ""
            pFax = ""
            If Numero(pIdReclamante) > 0 Then
                strSQL = "SELECT `email`, `telefone`, `celular`, `fax` FROM `reclamante` WHERE `id` = ?"
                id = Numero(pIdReclamante)
            ElseIf Numero(pIdConsumidor) > 0 Then
                strSQL = "SELECT `email`, `telefone`, `celular`, `fax` FROM `consumidor` WHERE `id` = ?"
                id = Numero(pIdConsumidor)
            Else
                strSQL = "SELECT '' `email`, `telefone`, `celular`, `fax` FROM `uc` WHERE `id` = ?"
                id = Numero(pIdUc)
            End If
            Try
                rs = classMySQL.ExecutarComParametros(strSQL, id)
                If Not rs.EOF Then
                    pEmail = rs.Fields("email").Value.ToString
                    pTelefone = rs.Fields("telefone").Value.ToString
                    pCelular = rs.Fields("celular").Value.ToString
                    pFax = rs.Fields("fax").Value.ToString
                End If
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro("GetContatosConsumidorReclamante", strSQL, ex, True, True)
            End Try
        End Sub

        ''' <summary>
        ''' Nome da regional no banco do almoxarifado; pExibirCodigo põe o código na frente ("001 - NOME").
        ''' </summary>
        Public Function GetRegional(ByVal pIdRegional As Integer, ByVal pExibirCodigo As Boolean, ByVal pBanco As String) As String
            Dim strNome As String = CStr(LerValor("GetRegional", "SELECT `descricao` FROM " & NomeTabela(pBanco, "regional") & " WHERE `id` = ?", "", pIdRegional))
            If pExibirCodigo Then Return Format(pIdRegional, "000") & " - " & strNome
            Return strNome
        End Function

#End Region

#Region "RELATÓRIOS"

        ''' <summary>
        ''' Dados do cabeçalho dos relatórios (cab_retrato.rpt / cab_paisagem.rpt): logotipo e razão social da
        ''' empresa, título, subtítulo e complemento, numa tabela de uma linha.
        ''' </summary>
        Public Function GetCabecalhoRelatorio(ByVal pTitulo As String, ByVal pSubtitulo As String, ByVal pComplemento As String) As DataTable
            Dim tabela As New DataTable("cabecalho")
            Dim rs As New ADODB.Recordset
            Dim logotipo As Object = DBNull.Value
            Dim razaoSocial As Object = strRazaoSocial

            tabela.Columns.Add("logotipo", GetType(Byte()))
            tabela.Columns.Add("razao_social", GetType(String))
            tabela.Columns.Add("titulo", GetType(String))
            tabela.Columns.Add("subtitulo", GetType(String))
            tabela.Columns.Add("complemento", GetType(String))

            If classMySQL.Consultar("SELECT `logotipo`, `razao_social` FROM `empresa` LIMIT 1", rs, True, True) Then
                If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                    If rs.RecordCount > 0 Then
                        logotipo = rs.Fields("logotipo").Value
                        razaoSocial = rs.Fields("razao_social").Value
                    End If
                    rs.Close()
                End If
            End If
            tabela.Rows.Add(logotipo, razaoSocial, pTitulo, pSubtitulo, pComplemento)
            Return tabela
        End Function

#End Region

#Region "APOIO AO SQL NOVO"

        '// `banco`.`tabela`, ou só `tabela` quando o banco é o que está em uso
        Friend Function NomeTabela(ByVal pBanco As String, ByVal pTabela As String) As String
            If pBanco Is Nothing OrElse pBanco.Trim = "" Then Return "`" & pTabela.Replace("`", "") & "`"
            Return "`" & pBanco.Replace("`", "") & "`.`" & pTabela.Replace("`", "") & "`"
        End Function

        '// ids e protocolos chegam como número, texto de caixa ou Nothing: número (0 quando vazio)
        Private Function Numero(ByVal pValor As Object) As Decimal
            If pValor Is Nothing OrElse IsDBNull(pValor) OrElse Not IsNumeric(pValor) Then Return 0
            Return CDec(pValor)
        End Function

        '// primeiro valor do comando, ou pPadrao quando não há linha, o valor é nulo ou o comando falha
        Friend Function LerValor(ByVal pFuncao As String, ByVal pSql As String, ByVal pPadrao As Object, ByVal ParamArray pValores() As Object) As Object
            Dim rs As ADODB.Recordset
            Dim retorno As Object = pPadrao
            Try
                rs = classMySQL.ExecutarComParametros(pSql, pValores)
                If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                    If Not rs.EOF AndAlso Not IsDBNull(rs.Fields(0).Value) Then retorno = rs.Fields(0).Value
                    rs.Close()
                End If
            Catch ex As Exception
                classMySQL.TratarErro(pFuncao, pSql, ex, True, True)
            End Try
            Return retorno
        End Function

        '// executa o comando; na falha mostra e grava o erro e devolve False
        Friend Function ExecutarParametros(ByVal pFuncao As String, ByVal pSql As String, ByVal ParamArray pValores() As Object) As Boolean
            Try
                classMySQL.ExecutarComParametros(pSql, pValores)
                Return True
            Catch ex As Exception
                classMySQL.TratarErro(pFuncao, pSql, ex, True, True)
                Return False
            End Try
        End Function

#End Region

    End Module

End Namespace
