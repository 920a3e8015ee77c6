-- MelreLia: the databases every company shares. Each company's own tables are in empresa.sql.
-- Load with the mariadb client (the routines below use DELIMITER), as db/start-server does:
--   mariadb --default-character-set=utf8mb4 < db/schema.sql
-- Server settings: db/my.cnf (lower_case_table_names=1, non-strict sql_mode, latin1).
-- Each company's configuracoes names its integration databases (integracao.bd.*); the sample
-- company uses the names below.
SET SESSION sql_mode = '';
SET SESSION innodb_strict_mode = OFF;

-- selteza: the users (frmLogin), the companies each user may open (frmSelecionarRegional),
-- the menu permissions (frmPrincipal) and the systems that GetIdSistema reads.
CREATE DATABASE `selteza` DEFAULT CHARACTER SET latin1;
USE `selteza`;

CREATE TABLE `permissao_menu_det` (
  `habilitado` tinyint(1) DEFAULT NULL,
  `id_detalhe` bigint(20) DEFAULT NULL,
  `id_permissao` bigint(20) DEFAULT NULL,
  `id_sistema` bigint(20) DEFAULT NULL,
  `name` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `sistemas` (
  `id` int(11) NOT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `prefixo` varchar(50) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `usuarios` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `administrador` tinyint(1) DEFAULT NULL,
  `login` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `perfil_menu` int(11) DEFAULT NULL,
  `senha` varchar(255) DEFAULT NULL,
  `ultimo_acesso` datetime DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `usuarios_empresas` (
  `empresa` varchar(255) DEFAULT NULL,
  `id_permissao` tinyint(1) DEFAULT NULL,
  `id_sistema` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- GetIdSistema("fatd_") finds this program's id by its table prefix.
INSERT INTO `sistemas` (`id`, `nome`, `prefixo`) VALUES (7, 'CallCenter.NET', 'fatd_');

-- nss: the older name of the users database; history grids still read nss.usuarios and
-- frmControleOuvidoria reads nss.permissao_menu.
CREATE DATABASE `nss` DEFAULT CHARACTER SET latin1;
USE `nss`;

CREATE TABLE `permissao_menu` (
  `descricao` text DEFAULT NULL,
  `id_permissao` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE SQL SECURITY INVOKER VIEW `usuarios` AS SELECT `id`, `nome` FROM `selteza`.`usuarios`;

-- almox (integracao.bd.almox): stock, material requisitions and project budgets.
CREATE DATABASE `almox` DEFAULT CHARACTER SET latin1;
USE `almox`;

CREATE TABLE `almox` (
  `id` varchar(2) NOT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  `regional` int(11) NOT NULL,
  `tipo` int(11) NOT NULL,
  PRIMARY KEY (`id`,`regional`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `centro_custo` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  `id_setor` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fornecedor` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `nome` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `material` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `almox` varchar(255) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `descricao_localizacao` varchar(255) DEFAULT NULL,
  `regional` bigint(20) DEFAULT NULL,
  `saldo_fisico` decimal(15,4) DEFAULT NULL,
  `uc` varchar(255) DEFAULT NULL,
  `unidade` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `material_detalhe` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `natureza` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `almox` varchar(255) DEFAULT NULL,
  `conta_cred` varchar(255) DEFAULT NULL,
  `conta_deb` varchar(255) DEFAULT NULL,
  `regional` bigint(20) DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `orcamento_projeto` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `beneficiado` varchar(255) DEFAULT NULL,
  `data_cancelamento` datetime DEFAULT NULL,
  `data_conclusao` datetime DEFAULT NULL,
  `data_inicio` date DEFAULT NULL,
  `data_limite` datetime DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `descricao_cancelamento` varchar(255) DEFAULT NULL,
  `descricao_modulo` varchar(255) DEFAULT NULL,
  `descricao_motivo` text DEFAULT NULL,
  `descricao_obra` varchar(255) DEFAULT NULL,
  `descricao_rede` varchar(255) DEFAULT NULL,
  `descricao_sistema` varchar(255) DEFAULT NULL,
  `id_modulo` bigint(20) DEFAULT NULL,
  `id_motivo` bigint(20) DEFAULT NULL,
  `id_obra` bigint(20) DEFAULT NULL,
  `id_rede` bigint(20) DEFAULT NULL,
  `id_sistema` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `protocolo_sub` bigint(20) DEFAULT NULL,
  `status` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `orcamento_proj_obs` (
  `data` datetime DEFAULT NULL,
  `descricao_usuario` varchar(255) DEFAULT NULL,
  `id_projeto` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `observacao` text DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ordem` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  `id_vida` bigint(20) DEFAULT NULL,
  `ordem` bigint(20) DEFAULT NULL,
  `subordem` varchar(255) DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL,
  `tipo_instalacao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `regional` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `saida` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `almox` varchar(255) DEFAULT NULL,
  `beneficiado` varchar(255) DEFAULT NULL,
  `chave` varchar(255) DEFAULT NULL,
  `conta_cred` varchar(255) DEFAULT NULL,
  `conta_deb` varchar(255) DEFAULT NULL,
  `data_cancelamento` datetime DEFAULT NULL,
  `data_requisicao` date DEFAULT NULL,
  `data_saida` date DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `endereco` varchar(255) DEFAULT NULL,
  `id_centro_custo` bigint(20) DEFAULT NULL,
  `id_natureza` bigint(20) DEFAULT NULL,
  `id_orcamento` bigint(20) DEFAULT NULL,
  `id_ordem` bigint(20) DEFAULT NULL,
  `id_regional` bigint(20) DEFAULT NULL,
  `id_setor` bigint(20) DEFAULT NULL,
  `id_usuario_rm` bigint(20) DEFAULT NULL,
  `natureza` varchar(255) DEFAULT NULL,
  `numero_circuito` varchar(255) DEFAULT NULL,
  `numero_ligacao` varchar(255) DEFAULT NULL,
  `ordem` bigint(20) DEFAULT NULL,
  `ponto_orcamento` varchar(255) DEFAULT NULL,
  `posto_transformador` varchar(255) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `recebedor` varchar(255) DEFAULT NULL,
  `requisitante` varchar(255) DEFAULT NULL,
  `sequencia_os` bigint(20) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  `subordem` varchar(255) DEFAULT NULL,
  `tipo_ordem` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `saida_det` (
  `descricao` text DEFAULT NULL,
  `id_material` bigint(20) DEFAULT NULL,
  `id_saida` bigint(20) DEFAULT NULL,
  `quantidade_devolvida` decimal(15,4) DEFAULT NULL,
  `quantidade_requisitada` decimal(15,4) DEFAULT NULL,
  `quantidade_saida` decimal(15,4) DEFAULT NULL,
  `uc` varchar(255) DEFAULT NULL,
  `unidade` varchar(255) DEFAULT NULL,
  `valor_total` decimal(15,4) DEFAULT NULL,
  `valor_unitario` decimal(15,4) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `setor` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- arquivamento (integracao.bd.arquivamento_eletronico): scanned documents.
CREATE DATABASE `arquivamento` DEFAULT CHARACTER SET latin1;
USE `arquivamento`;

CREATE TABLE `documento` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora_usuario` datetime DEFAULT NULL,
  `id_registro` bigint(20) DEFAULT NULL,
  `id_sistema` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `imagem` longblob DEFAULT NULL,
  `miniatura` longblob DEFAULT NULL,
  `nome_sistema` varchar(255) DEFAULT NULL,
  `nome_tabela` varchar(255) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  `tipo_documento` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- fatwin (integracao.bd.fatwin, also named literally in the code): the billing system.
CREATE DATABASE `fatwin` DEFAULT CHARACTER SET latin1;
USE `fatwin`;

CREATE TABLE `autoleitura` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `bairro` (
  `cod` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `bancos` (
  `ban_id` bigint(20) DEFAULT NULL,
  `nmbco` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `bandeiras` (
  `idtipo_bandeira` varchar(255) DEFAULT NULL,
  `vigencia` date DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `bonusitaipu` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `classe` (
  `codigo` varchar(255) DEFAULT NULL,
  `descricao` text DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `codigos` (
  `datanova` datetime DEFAULT NULL,
  `descri` varchar(255) DEFAULT NULL,
  `num` varchar(255) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `concorte` (
  `cons_id` bigint(20) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `datacorte` datetime DEFAULT NULL,
  `dataentrega` datetime DEFAULT NULL,
  `datapag` datetime DEFAULT NULL,
  `datareav` datetime DEFAULT NULL,
  `datavenc` datetime DEFAULT NULL,
  `leitura` decimal(15,4) DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `mesano` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `numnf` bigint(20) DEFAULT NULL,
  `prazoreav` datetime DEFAULT NULL,
  `regnum` decimal(18,4) DEFAULT NULL,
  `sit` varchar(255) DEFAULT NULL,
  `unid_id` bigint(20) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `config` (
  `nomepar` varchar(255) DEFAULT NULL,
  `valorpar` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `conjunto` (
  `id_conjunto` bigint(20) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `consum` (
  `bairro` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `cgc` varchar(255) DEFAULT NULL,
  `cidade` varchar(255) DEFAULT NULL,
  `complement` varchar(255) DEFAULT NULL,
  `consreg` bigint(20) DEFAULT NULL,
  `distrito` varchar(255) DEFAULT NULL,
  `end` varchar(255) DEFAULT NULL,
  `insc` varchar(255) DEFAULT NULL,
  `lote` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `nome_conjuge` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `quadra` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `consumipalm` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `consumos` (
  `cons_id` bigint(20) DEFAULT NULL,
  `consumo0` decimal(15,4) DEFAULT NULL,
  `consumo1` decimal(15,4) DEFAULT NULL,
  `consumo10` decimal(15,4) DEFAULT NULL,
  `consumo11` decimal(15,4) DEFAULT NULL,
  `consumo2` decimal(15,4) DEFAULT NULL,
  `consumo3` decimal(15,4) DEFAULT NULL,
  `consumo4` decimal(15,4) DEFAULT NULL,
  `consumo5` decimal(15,4) DEFAULT NULL,
  `consumo6` decimal(15,4) DEFAULT NULL,
  `consumo7` decimal(15,4) DEFAULT NULL,
  `consumo8` decimal(15,4) DEFAULT NULL,
  `consumo9` decimal(15,4) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `datapag0` datetime DEFAULT NULL,
  `datapag1` datetime DEFAULT NULL,
  `datapag10` datetime DEFAULT NULL,
  `datapag11` datetime DEFAULT NULL,
  `datapag2` datetime DEFAULT NULL,
  `datapag3` datetime DEFAULT NULL,
  `datapag4` datetime DEFAULT NULL,
  `datapag5` datetime DEFAULT NULL,
  `datapag6` datetime DEFAULT NULL,
  `datapag7` datetime DEFAULT NULL,
  `datapag8` datetime DEFAULT NULL,
  `datapag9` datetime DEFAULT NULL,
  `dias0` int(11) DEFAULT NULL,
  `dias1` int(11) DEFAULT NULL,
  `dias10` int(11) DEFAULT NULL,
  `dias11` int(11) DEFAULT NULL,
  `dias2` int(11) DEFAULT NULL,
  `dias3` int(11) DEFAULT NULL,
  `dias4` int(11) DEFAULT NULL,
  `dias5` int(11) DEFAULT NULL,
  `dias6` int(11) DEFAULT NULL,
  `dias7` int(11) DEFAULT NULL,
  `dias8` int(11) DEFAULT NULL,
  `dias9` int(11) DEFAULT NULL,
  `leit0` decimal(15,4) DEFAULT NULL,
  `leit1` decimal(15,4) DEFAULT NULL,
  `leit10` decimal(15,4) DEFAULT NULL,
  `leit11` decimal(15,4) DEFAULT NULL,
  `leit2` decimal(15,4) DEFAULT NULL,
  `leit3` decimal(15,4) DEFAULT NULL,
  `leit4` decimal(15,4) DEFAULT NULL,
  `leit5` decimal(15,4) DEFAULT NULL,
  `leit6` decimal(15,4) DEFAULT NULL,
  `leit7` decimal(15,4) DEFAULT NULL,
  `leit8` decimal(15,4) DEFAULT NULL,
  `leit9` decimal(15,4) DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `media0` decimal(15,4) DEFAULT NULL,
  `media1` decimal(15,4) DEFAULT NULL,
  `media10` decimal(15,4) DEFAULT NULL,
  `media11` decimal(15,4) DEFAULT NULL,
  `media2` decimal(15,4) DEFAULT NULL,
  `media3` decimal(15,4) DEFAULT NULL,
  `media4` decimal(15,4) DEFAULT NULL,
  `media5` decimal(15,4) DEFAULT NULL,
  `media6` decimal(15,4) DEFAULT NULL,
  `media7` decimal(15,4) DEFAULT NULL,
  `media8` decimal(15,4) DEFAULT NULL,
  `media9` decimal(15,4) DEFAULT NULL,
  `mesano0` varchar(255) DEFAULT NULL,
  `mesano1` varchar(255) DEFAULT NULL,
  `mesano10` varchar(255) DEFAULT NULL,
  `mesano11` varchar(255) DEFAULT NULL,
  `mesano2` varchar(255) DEFAULT NULL,
  `mesano3` varchar(255) DEFAULT NULL,
  `mesano4` varchar(255) DEFAULT NULL,
  `mesano5` varchar(255) DEFAULT NULL,
  `mesano6` varchar(255) DEFAULT NULL,
  `mesano7` varchar(255) DEFAULT NULL,
  `mesano8` varchar(255) DEFAULT NULL,
  `mesano9` varchar(255) DEFAULT NULL,
  `ocorrencia0` varchar(255) DEFAULT NULL,
  `ocorrencia1` varchar(255) DEFAULT NULL,
  `ocorrencia10` varchar(255) DEFAULT NULL,
  `ocorrencia11` varchar(255) DEFAULT NULL,
  `ocorrencia2` varchar(255) DEFAULT NULL,
  `ocorrencia3` varchar(255) DEFAULT NULL,
  `ocorrencia4` varchar(255) DEFAULT NULL,
  `ocorrencia5` varchar(255) DEFAULT NULL,
  `ocorrencia6` varchar(255) DEFAULT NULL,
  `ocorrencia7` varchar(255) DEFAULT NULL,
  `ocorrencia8` varchar(255) DEFAULT NULL,
  `ocorrencia9` varchar(255) DEFAULT NULL,
  `unid_id` bigint(20) DEFAULT NULL,
  `valor0` decimal(15,4) DEFAULT NULL,
  `valor1` decimal(15,4) DEFAULT NULL,
  `valor10` decimal(15,4) DEFAULT NULL,
  `valor11` decimal(15,4) DEFAULT NULL,
  `valor2` decimal(15,4) DEFAULT NULL,
  `valor3` decimal(15,4) DEFAULT NULL,
  `valor4` decimal(15,4) DEFAULT NULL,
  `valor5` decimal(15,4) DEFAULT NULL,
  `valor6` decimal(15,4) DEFAULT NULL,
  `valor7` decimal(15,4) DEFAULT NULL,
  `valor8` decimal(15,4) DEFAULT NULL,
  `valor9` decimal(15,4) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `consum_lc_auditoria` (
  `consreg` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `convenio115_cadastro` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `convenios` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `cons_id` bigint(20) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `convenio` varchar(255) DEFAULT NULL,
  `dt_alteracao` date DEFAULT NULL,
  `dt_cadastro` date DEFAULT NULL,
  `dt_cancelado` date DEFAULT NULL,
  `dt_fim` date DEFAULT NULL,
  `dt_ini` date DEFAULT NULL,
  `dt_removido` date DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `motivo` text DEFAULT NULL,
  `ref` varchar(255) DEFAULT NULL,
  `sit` varchar(255) DEFAULT NULL,
  `unid_id` bigint(20) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `declaracao_debito` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `declaracao_debito_faturas` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `descontoprovisorio` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `devolucao_manual` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `distrito` (
  `cod` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `duplicidade_pagamento` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `eleicao` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `eleicao_local` (
  `consreg` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `eleicao_unidade` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `hist_cons` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `leitura` (
  `id_consumidor` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `leitmensal` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `logra` (
  `cep` varchar(255) DEFAULT NULL,
  `cod` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `medidores` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `idsituacao` decimal(18,4) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `medidores_historico` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `medidores_unidade_consumidora` (
  `idmedidor` varchar(255) DEFAULT NULL,
  `idsituacao` varchar(255) DEFAULT NULL,
  `idunidade_consumidora` varchar(255) DEFAULT NULL,
  `idusuarios` decimal(18,4) DEFAULT NULL,
  `lancamento` datetime DEFAULT NULL,
  `observacao` text DEFAULT NULL,
  `os_id` bigint(20) DEFAULT NULL,
  `os_protocolo` varchar(255) DEFAULT NULL,
  `situacao` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `multajuros` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `munic` (
  `cod` varchar(255) DEFAULT NULL,
  `ibge` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `zona` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `nf` (
  `agencia` varchar(255) DEFAULT NULL,
  `agrupa_rota` varchar(255) DEFAULT NULL,
  `anomes_fat` bigint(20) DEFAULT NULL,
  `banarrec` varchar(255) DEFAULT NULL,
  `banco_fatur` varchar(255) DEFAULT NULL,
  `banident` varchar(255) DEFAULT NULL,
  `caderno` varchar(255) DEFAULT NULL,
  `caderno_sequencia` varchar(255) DEFAULT NULL,
  `cfop` varchar(255) DEFAULT NULL,
  `codbarra` varchar(255) DEFAULT NULL,
  `codclas` varchar(255) DEFAULT NULL,
  `codhash` varchar(255) DEFAULT NULL,
  `cons_id` bigint(20) DEFAULT NULL,
  `const_med` decimal(15,4) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `cpf_cnpj` varchar(255) DEFAULT NULL,
  `dataapr` datetime DEFAULT NULL,
  `dataem` datetime DEFAULT NULL,
  `dataleit` datetime DEFAULT NULL,
  `dataleitant` datetime DEFAULT NULL,
  `datapag` date DEFAULT NULL,
  `dataprazo` datetime DEFAULT NULL,
  `dataproxleit` datetime DEFAULT NULL,
  `datasegvia` date DEFAULT NULL,
  `datast` datetime DEFAULT NULL,
  `datavenc` datetime DEFAULT NULL,
  `dias` varchar(255) DEFAULT NULL,
  `dvcodbarra` varchar(255) DEFAULT NULL,
  `fase` varchar(255) DEFAULT NULL,
  `fatura_complementar` decimal(18,4) DEFAULT NULL,
  `fatura_final` varchar(255) DEFAULT NULL,
  `flgmedfat` varchar(255) DEFAULT NULL,
  `flgst` varchar(255) DEFAULT NULL,
  `grupo` varchar(255) DEFAULT NULL,
  `idtipo_bandeira` varchar(255) DEFAULT NULL,
  `irrigacao_aquicultura` varchar(255) DEFAULT NULL,
  `itensimp` text DEFAULT NULL,
  `itensserv` text DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `mensagem_bandeira` text DEFAULT NULL,
  `mesano` varchar(255) DEFAULT NULL,
  `mesano_ref` bigint(20) DEFAULT NULL,
  `micro_geracao` decimal(18,4) DEFAULT NULL,
  `micro_geracao_distribuida` varchar(255) DEFAULT NULL,
  `motivosegvia` text DEFAULT NULL,
  `nsu` varchar(255) DEFAULT NULL,
  `num_med` bigint(20) DEFAULT NULL,
  `numnf` bigint(20) DEFAULT NULL,
  `rota` varchar(255) DEFAULT NULL,
  `ta` varchar(255) DEFAULT NULL,
  `tarifa_branca` varchar(255) DEFAULT NULL,
  `tensao` varchar(255) DEFAULT NULL,
  `unid_id` bigint(20) DEFAULT NULL,
  `usuariosegvia` varchar(255) DEFAULT NULL,
  `valorliq` decimal(15,4) DEFAULT NULL,
  `valortot` decimal(15,4) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `nftransicao` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ocorrencias` (
  `cod` varchar(255) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `media` decimal(15,4) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `parcelamento` (
  `anomes_fat` bigint(20) DEFAULT NULL,
  `codigo` varchar(255) DEFAULT NULL,
  `cons_id` bigint(20) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `data_referencia` date DEFAULT NULL,
  `dt_cadastro` date DEFAULT NULL,
  `flg` varchar(255) DEFAULT NULL,
  `id_parcela` bigint(20) DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `numero_parcela` varchar(255) DEFAULT NULL,
  `referencia` varchar(255) DEFAULT NULL,
  `unid_id` bigint(20) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `precomediolivre` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `reclamacao` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `reserva` (
  `banarrec` varchar(255) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `datares` datetime DEFAULT NULL,
  `flgst` varchar(255) DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `mesano` varchar(255) DEFAULT NULL,
  `numnf` bigint(20) DEFAULT NULL,
  `valorliq` decimal(15,4) DEFAULT NULL,
  `valortot` decimal(15,4) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ressarcimento_nivel_tensao` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `sobretaxa` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `solserv` (
  `data_soli` date DEFAULT NULL,
  `datasolu` date DEFAULT NULL,
  `hora_soli` time DEFAULT NULL,
  `horasolu` time DEFAULT NULL,
  `itensserv` text DEFAULT NULL,
  `sit` varchar(255) DEFAULT NULL,
  `unid` varchar(255) DEFAULT NULL,
  `unid_id` bigint(20) DEFAULT NULL,
  `zlc` varchar(255) DEFAULT NULL,
  `zona_solic` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tarifa` (
  `datanova` varchar(255) DEFAULT NULL,
  `descri` varchar(255) DEFAULT NULL,
  `flgcasc` varchar(255) DEFAULT NULL,
  `limitkwh` decimal(15,4) DEFAULT NULL,
  `num` varchar(255) DEFAULT NULL,
  `referencia` date DEFAULT NULL,
  `un` varchar(255) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `taxas` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `codigo` varchar(255) DEFAULT NULL,
  `cons_id` bigint(20) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `dt_alteracao` date DEFAULT NULL,
  `dt_cadastro` date DEFAULT NULL,
  `dt_cancelado` date DEFAULT NULL,
  `dt_fim` date DEFAULT NULL,
  `dt_ini` date DEFAULT NULL,
  `dt_removido` date DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `motivo` text DEFAULT NULL,
  `ref` varchar(255) DEFAULT NULL,
  `sit` varchar(255) DEFAULT NULL,
  `unid_id` bigint(20) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `temp_fatura` (
  `agenc` varchar(255) DEFAULT NULL,
  `aliqcofins` decimal(15,4) DEFAULT NULL,
  `aliqicms` decimal(15,4) DEFAULT NULL,
  `aliqicms1` decimal(15,4) DEFAULT NULL,
  `aliqpis` decimal(15,4) DEFAULT NULL,
  `anomes_fat` bigint(20) DEFAULT NULL,
  `bai_entrega` varchar(255) DEFAULT NULL,
  `Bairro` varchar(255) DEFAULT NULL,
  `banco_fatur` varchar(255) DEFAULT NULL,
  `bandeira` varchar(255) DEFAULT NULL,
  `banident` varchar(255) DEFAULT NULL,
  `basecofins` decimal(15,4) DEFAULT NULL,
  `baseicms` decimal(15,4) DEFAULT NULL,
  `baseicms1` decimal(15,4) DEFAULT NULL,
  `baseicmstotal` decimal(15,4) DEFAULT NULL,
  `basepis` decimal(15,4) DEFAULT NULL,
  `cc` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `cep_entrega` varchar(255) DEFAULT NULL,
  `cfop` varchar(255) DEFAULT NULL,
  `cgc` varchar(255) DEFAULT NULL,
  `cid_entrega` varchar(255) DEFAULT NULL,
  `cidade` varchar(255) DEFAULT NULL,
  `codbarra` varchar(255) DEFAULT NULL,
  `codclas` varchar(255) DEFAULT NULL,
  `codhash` varchar(255) DEFAULT NULL,
  `comp_distribuicao` varchar(255) DEFAULT NULL,
  `comp_encargos_setoriais` varchar(255) DEFAULT NULL,
  `comp_energia` varchar(255) DEFAULT NULL,
  `comp_outros` varchar(255) DEFAULT NULL,
  `comp_perdas` varchar(255) DEFAULT NULL,
  `comp_transmissao` varchar(255) DEFAULT NULL,
  `comp_tributos` varchar(255) DEFAULT NULL,
  `compl_entrega` varchar(255) DEFAULT NULL,
  `complement` varchar(255) DEFAULT NULL,
  `conjunto` varchar(255) DEFAULT NULL,
  `cons_id` bigint(20) DEFAULT NULL,
  `consfaturado` varchar(255) DEFAULT NULL,
  `conslido` varchar(255) DEFAULT NULL,
  `consresiduo` varchar(255) DEFAULT NULL,
  `const_med` decimal(15,4) DEFAULT NULL,
  `consumo_forap` decimal(15,4) DEFAULT NULL,
  `consumo_inter` decimal(15,4) DEFAULT NULL,
  `consumo_kvarh` decimal(15,4) DEFAULT NULL,
  `consumo_ponta` decimal(15,4) DEFAULT NULL,
  `consumoreservado` decimal(15,4) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `cpf_cnpj` varchar(255) DEFAULT NULL,
  `dataapr` datetime DEFAULT NULL,
  `dataemissao` datetime DEFAULT NULL,
  `dataleit` datetime DEFAULT NULL,
  `dataleitant` datetime DEFAULT NULL,
  `dataproxleit` datetime DEFAULT NULL,
  `datavenc` datetime DEFAULT NULL,
  `dec_meta` decimal(15,4) DEFAULT NULL,
  `dec_rea` varchar(255) DEFAULT NULL,
  `descclasse` varchar(255) DEFAULT NULL,
  `diasconsumo` varchar(255) DEFAULT NULL,
  `dic_meta` decimal(15,4) DEFAULT NULL,
  `dic_rea` varchar(255) DEFAULT NULL,
  `dis_entrega` varchar(255) DEFAULT NULL,
  `distrito` varchar(255) DEFAULT NULL,
  `dmic` varchar(255) DEFAULT NULL,
  `dmic_rea` varchar(255) DEFAULT NULL,
  `dmicM` varchar(255) DEFAULT NULL,
  `dvcodbarra` varchar(255) DEFAULT NULL,
  `end_entrega` varchar(255) DEFAULT NULL,
  `entrega` varchar(255) DEFAULT NULL,
  `fase` varchar(255) DEFAULT NULL,
  `fec_meta` decimal(15,4) DEFAULT NULL,
  `fec_rea` varchar(255) DEFAULT NULL,
  `fic_meta` decimal(15,4) DEFAULT NULL,
  `fic_rea` varchar(255) DEFAULT NULL,
  `fp` varchar(255) DEFAULT NULL,
  `grupo` varchar(255) DEFAULT NULL,
  `insc` varchar(255) DEFAULT NULL,
  `irrigacao_aquicultura` varchar(255) DEFAULT NULL,
  `itensImp` text DEFAULT NULL,
  `kwh_irrigante_faturado` varchar(255) DEFAULT NULL,
  `kwh_irrigante_lido` varchar(255) DEFAULT NULL,
  `kwh_irrigante_res` varchar(255) DEFAULT NULL,
  `kwh_reverso_fat` varchar(255) DEFAULT NULL,
  `kwh_reverso_lid` varchar(255) DEFAULT NULL,
  `kwh_reverso_res` varchar(255) DEFAULT NULL,
  `leit` varchar(255) DEFAULT NULL,
  `leit_irrigante_anterior` varchar(255) DEFAULT NULL,
  `leit_irrigante_atual` varchar(255) DEFAULT NULL,
  `leit_reverso_anter` varchar(255) DEFAULT NULL,
  `leit_reverso_atual` varchar(255) DEFAULT NULL,
  `LeitReservadoAnt` varchar(255) DEFAULT NULL,
  `LeitReservadoAtu` varchar(255) DEFAULT NULL,
  `leitura_anter_forap` decimal(15,4) DEFAULT NULL,
  `leitura_anter_inter` decimal(15,4) DEFAULT NULL,
  `leitura_anter_ponta` decimal(15,4) DEFAULT NULL,
  `leitura_atual_forap` decimal(15,4) DEFAULT NULL,
  `leitura_atual_inter` decimal(15,4) DEFAULT NULL,
  `leitura_atual_ponta` decimal(15,4) DEFAULT NULL,
  `leitura_kvarh_anterior` decimal(15,4) DEFAULT NULL,
  `leitura_kvarh_atual` decimal(15,4) DEFAULT NULL,
  `leituraant` decimal(15,4) DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `lot_entrega` varchar(255) DEFAULT NULL,
  `lote` varchar(255) DEFAULT NULL,
  `maiorconsumo` varchar(255) DEFAULT NULL,
  `mediaconsumo3meses` decimal(15,4) DEFAULT NULL,
  `mediaconsumodiario` decimal(15,4) DEFAULT NULL,
  `menorconsumo` varchar(255) DEFAULT NULL,
  `mensagem` text DEFAULT NULL,
  `mensagem_bandeira` text DEFAULT NULL,
  `mesano` varchar(255) DEFAULT NULL,
  `mesanoref` varchar(255) DEFAULT NULL,
  `mesmaiorconsumo` varchar(255) DEFAULT NULL,
  `mesmenorconsumo` varchar(255) DEFAULT NULL,
  `micro_geracao` varchar(255) DEFAULT NULL,
  `nome_conjuge` varchar(255) DEFAULT NULL,
  `nomecons` varchar(255) DEFAULT NULL,
  `nomemaquina` varchar(255) DEFAULT NULL,
  `num_entrega` bigint(20) DEFAULT NULL,
  `num_med` bigint(20) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `numnf` bigint(20) DEFAULT NULL,
  `ocorrencia` varchar(255) DEFAULT NULL,
  `ordimp` varchar(255) DEFAULT NULL,
  `pagto_governo` varchar(255) DEFAULT NULL,
  `perdas` varchar(255) DEFAULT NULL,
  `qua_entrega` varchar(255) DEFAULT NULL,
  `quadra` varchar(255) DEFAULT NULL,
  `reaviso_identificador` varchar(255) DEFAULT NULL,
  `reaviso_mensagem` varchar(255) DEFAULT NULL,
  `reaviso_mesano` varchar(255) DEFAULT NULL,
  `reaviso_numnf` varchar(255) DEFAULT NULL,
  `reaviso_valor` decimal(15,4) DEFAULT NULL,
  `reaviso_vecto` varchar(255) DEFAULT NULL,
  `RefCons` varchar(255) DEFAULT NULL,
  `refindicador` varchar(255) DEFAULT NULL,
  `residuo_forap` varchar(255) DEFAULT NULL,
  `residuo_inter` varchar(255) DEFAULT NULL,
  `residuo_ponta` varchar(255) DEFAULT NULL,
  `ret_cofins` varchar(255) DEFAULT NULL,
  `ret_csll` varchar(255) DEFAULT NULL,
  `ret_irpj` varchar(255) DEFAULT NULL,
  `ret_pis` varchar(255) DEFAULT NULL,
  `rg_ie` varchar(255) DEFAULT NULL,
  `rota` varchar(255) DEFAULT NULL,
  `rua` varchar(255) DEFAULT NULL,
  `saldo_arred` decimal(15,4) DEFAULT NULL,
  `segvia` varchar(255) DEFAULT NULL,
  `ta` varchar(255) DEFAULT NULL,
  `tarifa_branca` varchar(255) DEFAULT NULL,
  `temp_fatura` varchar(255) DEFAULT NULL,
  `tensao` varchar(255) DEFAULT NULL,
  `totalpend` varchar(255) DEFAULT 0,
  `uf` varchar(255) DEFAULT NULL,
  `uf_entrega` varchar(255) DEFAULT NULL,
  `unid_id` bigint(20) DEFAULT NULL,
  `valorconsumo` decimal(15,4) DEFAULT NULL,
  `valorliq` decimal(15,4) DEFAULT NULL,
  `valorpend` decimal(15,4) DEFAULT 0,
  `valortot` decimal(15,4) DEFAULT NULL,
  `vlrcofins` decimal(15,4) DEFAULT NULL,
  `vlrconsumoreservado` decimal(15,4) DEFAULT NULL,
  `vlrconsutrib` decimal(15,4) DEFAULT NULL,
  `vlrdiario` decimal(15,4) DEFAULT NULL,
  `vlricms` decimal(15,4) DEFAULT NULL,
  `vlricms1` decimal(15,4) DEFAULT NULL,
  `vlricmstotal` decimal(15,4) DEFAULT NULL,
  `vlrpis` decimal(15,4) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `temp_fatura_a` (
  `agenc` varchar(255) DEFAULT NULL,
  `aliq_icms` decimal(15,4) DEFAULT NULL,
  `aliqcofins` decimal(15,4) DEFAULT NULL,
  `aliqpis` decimal(15,4) DEFAULT NULL,
  `anomes_fat` bigint(20) DEFAULT NULL,
  `bai_entrega` varchar(255) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `banco_fatur` varchar(255) DEFAULT NULL,
  `base_icms` decimal(15,4) DEFAULT NULL,
  `basecofins` decimal(15,4) DEFAULT NULL,
  `basepis` decimal(15,4) DEFAULT NULL,
  `carga` decimal(15,4) DEFAULT NULL,
  `cc` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `cep_entrega` varchar(255) DEFAULT NULL,
  `cfop` varchar(255) DEFAULT NULL,
  `cgc` varchar(255) DEFAULT NULL,
  `cid_entrega` varchar(255) DEFAULT NULL,
  `cidade` varchar(255) DEFAULT NULL,
  `codbarra` varchar(255) DEFAULT NULL,
  `codclas` varchar(255) DEFAULT NULL,
  `codhash` varchar(255) DEFAULT NULL,
  `comp_distribuicao` varchar(255) DEFAULT NULL,
  `comp_encargos_setoriais` varchar(255) DEFAULT NULL,
  `comp_energia` varchar(255) DEFAULT NULL,
  `comp_transmissao` varchar(255) DEFAULT NULL,
  `complement` varchar(255) DEFAULT NULL,
  `conjunto` varchar(255) DEFAULT NULL,
  `consfaturadofp` varchar(255) DEFAULT NULL,
  `consfaturadop` varchar(255) DEFAULT NULL,
  `consmedidofp` varchar(255) DEFAULT NULL,
  `consmedidop` varchar(255) DEFAULT NULL,
  `consreservado` varchar(255) DEFAULT NULL,
  `const_cons_fp` decimal(15,4) DEFAULT NULL,
  `const_cons_p` decimal(15,4) DEFAULT NULL,
  `const_demanda` decimal(15,4) DEFAULT NULL,
  `const_demanda_fp` decimal(15,4) DEFAULT NULL,
  `const_kvarh` decimal(15,4) DEFAULT NULL,
  `const_kvarh_fp` decimal(15,4) DEFAULT NULL,
  `const_kvarh_p` decimal(15,4) DEFAULT NULL,
  `const_kw` decimal(15,4) DEFAULT NULL,
  `const_kwh` decimal(15,4) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `dataapr` datetime DEFAULT NULL,
  `dataemissao` datetime DEFAULT NULL,
  `dataleit` datetime DEFAULT NULL,
  `dataleitant` datetime DEFAULT NULL,
  `dataproxleit` datetime DEFAULT NULL,
  `datavenc` datetime DEFAULT NULL,
  `dec_meta` decimal(15,4) DEFAULT NULL,
  `dec_rea` varchar(255) DEFAULT NULL,
  `demcontrfp` varchar(255) DEFAULT NULL,
  `demcontrp` varchar(255) DEFAULT NULL,
  `demfaturfp` varchar(255) DEFAULT NULL,
  `demfaturp` varchar(255) DEFAULT NULL,
  `demmedidafp` varchar(255) DEFAULT NULL,
  `demmedidap` varchar(255) DEFAULT NULL,
  `desclasse` varchar(255) DEFAULT NULL,
  `dic_meta` decimal(15,4) DEFAULT NULL,
  `dic_rea` varchar(255) DEFAULT NULL,
  `dis_entrega` varchar(255) DEFAULT NULL,
  `distrito` varchar(255) DEFAULT NULL,
  `dmic` varchar(255) DEFAULT NULL,
  `dmicM` varchar(255) DEFAULT NULL,
  `dvcodbarra` varchar(255) DEFAULT NULL,
  `eletr` varchar(255) DEFAULT NULL,
  `end` varchar(255) DEFAULT NULL,
  `end_entrega` varchar(255) DEFAULT NULL,
  `fase` varchar(255) DEFAULT NULL,
  `fat_pendentes` varchar(255) DEFAULT NULL,
  `fec_meta` decimal(15,4) DEFAULT NULL,
  `fec_rea` varchar(255) DEFAULT NULL,
  `fer_fp` varchar(255) DEFAULT NULL,
  `fer_p` varchar(255) DEFAULT NULL,
  `fic_meta` decimal(15,4) DEFAULT NULL,
  `fic_rea` varchar(255) DEFAULT NULL,
  `grupo` varchar(255) DEFAULT NULL,
  `insc` varchar(255) DEFAULT NULL,
  `kvarh_fpot` varchar(255) DEFAULT NULL,
  `kvarh_med` varchar(255) DEFAULT NULL,
  `kw_cont` varchar(255) DEFAULT NULL,
  `kw_fat` varchar(255) DEFAULT NULL,
  `kw_med` varchar(255) DEFAULT NULL,
  `kw_ultra` varchar(255) DEFAULT NULL,
  `kwh_fat` varchar(255) DEFAULT NULL,
  `kwh_med` varchar(255) DEFAULT NULL,
  `leit_kvar_fp` varchar(255) DEFAULT NULL,
  `leit_kvar_p` varchar(255) DEFAULT NULL,
  `leit_kvarh_ant` varchar(255) DEFAULT NULL,
  `leit_kvarh_atual` varchar(255) DEFAULT NULL,
  `leit_kvarh_fp` varchar(255) DEFAULT NULL,
  `leit_kvarh_p` varchar(255) DEFAULT NULL,
  `leit_kw_ant` varchar(255) DEFAULT NULL,
  `leit_kw_atual` varchar(255) DEFAULT NULL,
  `leit_kw_fp` varchar(255) DEFAULT NULL,
  `leit_kw_p` varchar(255) DEFAULT NULL,
  `leit_kwh_ant` varchar(255) DEFAULT NULL,
  `leit_kwh_atual` varchar(255) DEFAULT NULL,
  `leit_kwh_fp` varchar(255) DEFAULT NULL,
  `leit_kwh_p` varchar(255) DEFAULT NULL,
  `leit_kwh_res` varchar(255) DEFAULT NULL,
  `leitant_kvarh_fp` varchar(255) DEFAULT NULL,
  `leitant_kvarh_p` varchar(255) DEFAULT NULL,
  `leitant_kw_fp` varchar(255) DEFAULT NULL,
  `leitant_kw_p` varchar(255) DEFAULT NULL,
  `leitant_kwh_fp` varchar(255) DEFAULT NULL,
  `leitant_kwh_p` varchar(255) DEFAULT NULL,
  `leitant_kwh_res` varchar(255) DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `lote` varchar(255) DEFAULT NULL,
  `medkvark` varchar(255) DEFAULT NULL,
  `medkw` varchar(255) DEFAULT NULL,
  `mensagem` text DEFAULT NULL,
  `mesano` varchar(255) DEFAULT NULL,
  `nomecons` varchar(255) DEFAULT NULL,
  `nomemaquina` varchar(255) DEFAULT NULL,
  `num_entrega` bigint(20) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `numnf` bigint(20) DEFAULT NULL,
  `perda` varchar(255) DEFAULT NULL,
  `quadra` varchar(255) DEFAULT NULL,
  `refcons` varchar(255) DEFAULT NULL,
  `refindicador` varchar(255) DEFAULT NULL,
  `ret_cofins` varchar(255) DEFAULT NULL,
  `ret_cofinsd` varchar(255) DEFAULT NULL,
  `ret_csll` varchar(255) DEFAULT NULL,
  `ret_cslld` varchar(255) DEFAULT NULL,
  `ret_irpjc` varchar(255) DEFAULT NULL,
  `ret_irpjd` varchar(255) DEFAULT NULL,
  `ret_pis` varchar(255) DEFAULT NULL,
  `ret_pisd` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `rota` varchar(255) DEFAULT NULL,
  `SegVia` varchar(255) DEFAULT NULL,
  `ta` varchar(255) DEFAULT NULL,
  `ta_consfp` varchar(255) DEFAULT NULL,
  `ta_consp` varchar(255) DEFAULT NULL,
  `ta_demfp` varchar(255) DEFAULT NULL,
  `ta_demp` varchar(255) DEFAULT NULL,
  `ta_ultrafp` varchar(255) DEFAULT NULL,
  `ta_ultrap` varchar(255) DEFAULT NULL,
  `tensao` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `uf_entrega` varchar(255) DEFAULT NULL,
  `ultrafp` varchar(255) DEFAULT NULL,
  `ultrap` varchar(255) DEFAULT NULL,
  `valorliq` decimal(15,4) DEFAULT NULL,
  `valortot` decimal(15,4) DEFAULT NULL,
  `vlr_icms` decimal(15,4) DEFAULT NULL,
  `vlrcofins` decimal(15,4) DEFAULT NULL,
  `vlrpis` decimal(15,4) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `temp_hist_fatura_a` (
  `numnf` bigint(20) DEFAULT NULL,
  `mesano` varchar(255) DEFAULT NULL,
  `consumo` decimal(15,4) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  `datavenc` datetime DEFAULT NULL,
  `datapag` date DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `temp_hist_fatura_b` (
  `conta` varchar(255) DEFAULT NULL,
  `datapag1` datetime DEFAULT NULL,
  `datapag10` datetime DEFAULT NULL,
  `datapag11` datetime DEFAULT NULL,
  `datapag12` datetime DEFAULT NULL,
  `datapag13` datetime DEFAULT NULL,
  `datapag2` datetime DEFAULT NULL,
  `datapag3` datetime DEFAULT NULL,
  `datapag4` datetime DEFAULT NULL,
  `datapag5` datetime DEFAULT NULL,
  `datapag6` datetime DEFAULT NULL,
  `datapag7` datetime DEFAULT NULL,
  `datapag8` datetime DEFAULT NULL,
  `datapag9` datetime DEFAULT NULL,
  `datavct1` datetime DEFAULT NULL,
  `datavct10` datetime DEFAULT NULL,
  `datavct11` datetime DEFAULT NULL,
  `datavct12` datetime DEFAULT NULL,
  `datavct13` datetime DEFAULT NULL,
  `datavct2` datetime DEFAULT NULL,
  `datavct3` datetime DEFAULT NULL,
  `datavct4` datetime DEFAULT NULL,
  `datavct5` datetime DEFAULT NULL,
  `datavct6` datetime DEFAULT NULL,
  `datavct7` datetime DEFAULT NULL,
  `datavct8` datetime DEFAULT NULL,
  `datavct9` datetime DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `mesano1` varchar(255) DEFAULT NULL,
  `mesano10` varchar(255) DEFAULT NULL,
  `mesano11` varchar(255) DEFAULT NULL,
  `mesano12` varchar(255) DEFAULT NULL,
  `mesano13` varchar(255) DEFAULT NULL,
  `mesano2` varchar(255) DEFAULT NULL,
  `mesano3` varchar(255) DEFAULT NULL,
  `mesano4` varchar(255) DEFAULT NULL,
  `mesano5` varchar(255) DEFAULT NULL,
  `mesano6` varchar(255) DEFAULT NULL,
  `mesano7` varchar(255) DEFAULT NULL,
  `mesano8` varchar(255) DEFAULT NULL,
  `mesano9` varchar(255) DEFAULT NULL,
  `pconsp10` decimal(15,4) DEFAULT 0,
  `pconsp11` decimal(15,4) DEFAULT 0,
  `pconsp12` decimal(15,4) DEFAULT 0,
  `pconsp13` decimal(15,4) DEFAULT 0,
  `pconsp2` decimal(15,4) DEFAULT 0,
  `pconsp3` decimal(15,4) DEFAULT 0,
  `pconsp4` decimal(15,4) DEFAULT 0,
  `pconsp5` decimal(15,4) DEFAULT 0,
  `pconsp6` decimal(15,4) DEFAULT 0,
  `pconsp7` decimal(15,4) DEFAULT 0,
  `pconsp8` decimal(15,4) DEFAULT 0,
  `pconsp9` decimal(15,4) DEFAULT 0,
  `valor1` decimal(15,4) DEFAULT NULL,
  `valor10` decimal(15,4) DEFAULT NULL,
  `valor11` decimal(15,4) DEFAULT NULL,
  `valor12` decimal(15,4) DEFAULT NULL,
  `valor13` decimal(15,4) DEFAULT NULL,
  `valor2` decimal(15,4) DEFAULT NULL,
  `valor3` decimal(15,4) DEFAULT NULL,
  `valor4` decimal(15,4) DEFAULT NULL,
  `valor5` decimal(15,4) DEFAULT NULL,
  `valor6` decimal(15,4) DEFAULT NULL,
  `valor7` decimal(15,4) DEFAULT NULL,
  `valor8` decimal(15,4) DEFAULT NULL,
  `valor9` decimal(15,4) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `temp_item_fatura` (
  `coditem` varchar(255) DEFAULT NULL,
  `mesano` varchar(255) DEFAULT NULL,
  `numnf` bigint(20) DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  `referencia` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `uf` (
  `coduf` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `unida` (
  `agenc` varchar(255) DEFAULT NULL,
  `bai_entrega` varchar(255) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `banco` varchar(255) DEFAULT NULL,
  `carga` decimal(15,4) DEFAULT NULL,
  `cc` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `cep_entrega` varchar(255) DEFAULT NULL,
  `cid_entrega` varchar(255) DEFAULT NULL,
  `cidade` varchar(255) DEFAULT NULL,
  `circuito` varchar(255) DEFAULT NULL,
  `clas` varchar(255) DEFAULT NULL,
  `complement` varchar(255) DEFAULT NULL,
  `cons_id` bigint(20) DEFAULT NULL,
  `const_cons_fp` decimal(15,4) DEFAULT NULL,
  `const_cons_p` decimal(15,4) DEFAULT NULL,
  `const_consumo` decimal(15,4) DEFAULT NULL,
  `const_demanda` decimal(15,4) DEFAULT NULL,
  `const_demanda_fp` decimal(15,4) DEFAULT NULL,
  `const_kvarh` decimal(15,4) DEFAULT NULL,
  `const_kvarh_fp` decimal(15,4) DEFAULT NULL,
  `const_kvarh_p` decimal(15,4) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `cpf_cnpj` varchar(255) DEFAULT NULL,
  `data_corte` date DEFAULT NULL,
  `data_desligamento` date DEFAULT NULL,
  `data_ligacao` date DEFAULT NULL,
  `data_religacao` date DEFAULT NULL,
  `dem_contr_fp` varchar(255) DEFAULT NULL,
  `dem_contr_ponta` varchar(255) DEFAULT NULL,
  `demanda_contr` varchar(255) DEFAULT NULL,
  `diavenc` varchar(255) DEFAULT NULL,
  `dis_entrega` varchar(255) DEFAULT NULL,
  `distrito` varchar(255) DEFAULT NULL,
  `eletr` varchar(255) DEFAULT NULL,
  `end` varchar(255) DEFAULT NULL,
  `end_entrega` varchar(255) DEFAULT NULL,
  `fase` varchar(255) DEFAULT NULL,
  `final` varchar(255) DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `idmedidor` decimal(18,4) DEFAULT NULL,
  `insc` varchar(255) DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `lote` varchar(255) DEFAULT NULL,
  `medkvarh` decimal(18,4) DEFAULT NULL,
  `medkvark` decimal(18,4) DEFAULT NULL,
  `medkw` decimal(18,4) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `num` varchar(255) DEFAULT NULL,
  `num_entrega` bigint(20) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `quadra` varchar(255) DEFAULT NULL,
  `regiao` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `rota` varchar(255) DEFAULT NULL,
  `situacao` varchar(255) DEFAULT NULL,
  `ta` varchar(255) DEFAULT NULL,
  `tensao` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `uf_entrega` varchar(255) DEFAULT NULL,
  `ult_leit_corte` decimal(18,4) DEFAULT NULL,
  `ultleit_desligamento` decimal(18,4) DEFAULT NULL,
  `unid_id` bigint(20) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `unidade_consumidora` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `cidade` varchar(255) DEFAULT NULL,
  `cons_id` bigint(20) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `grupo` varchar(255) DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `unid_id` bigint(20) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `unida_alt` (
  `cons_id_new` decimal(18,4) DEFAULT NULL,
  `cons_id_old` decimal(18,4) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `unida_lc_auditoria` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `unidb` (
  `agenc` varchar(255) DEFAULT NULL,
  `agrupa` varchar(255) DEFAULT NULL,
  `ap_saude` varchar(255) DEFAULT NULL,
  `arredonda_temp` varchar(255) DEFAULT NULL,
  `bai_entrega` varchar(255) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `banco` varchar(255) DEFAULT NULL,
  `cc` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `cep_entrega` varchar(255) DEFAULT NULL,
  `cid_entrega` varchar(255) DEFAULT NULL,
  `cidade` varchar(255) DEFAULT NULL,
  `circuito` varchar(255) DEFAULT NULL,
  `clas` varchar(255) DEFAULT NULL,
  `codend` varchar(255) DEFAULT NULL,
  `codend_entrega` varchar(255) DEFAULT NULL,
  `compl_entrega` varchar(255) DEFAULT NULL,
  `complement` varchar(255) DEFAULT NULL,
  `conjuge_fatura` varchar(255) DEFAULT NULL,
  `cons_id` bigint(20) DEFAULT NULL,
  `const` decimal(15,4) DEFAULT NULL,
  `const_kwh_fp` decimal(15,4) DEFAULT NULL,
  `const_kwh_i` decimal(15,4) DEFAULT NULL,
  `const_kwh_p` decimal(15,4) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `cpf_cnpj` varchar(255) DEFAULT NULL,
  `data_corte` date DEFAULT NULL,
  `data_desligamento` date DEFAULT NULL,
  `data_entrada` datetime DEFAULT NULL,
  `data_ligacao` date DEFAULT NULL,
  `data_religacao` date DEFAULT NULL,
  `diavenc` varchar(255) DEFAULT NULL,
  `dis_entrega` varchar(255) DEFAULT NULL,
  `distrito` varchar(255) DEFAULT NULL,
  `dtafabmedidor` date DEFAULT NULL,
  `dtainstmedidor` date DEFAULT NULL,
  `eletr` varchar(255) DEFAULT NULL,
  `end` varchar(255) DEFAULT NULL,
  `end_entrega` varchar(255) DEFAULT NULL,
  `entrega` varchar(255) DEFAULT NULL,
  `fase` varchar(255) DEFAULT NULL,
  `faselig` varchar(255) DEFAULT NULL,
  `final` varchar(255) DEFAULT NULL,
  `grupo` varchar(255) DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `idmedidor` decimal(18,4) DEFAULT NULL,
  `ilum` varchar(255) DEFAULT NULL,
  `insc` varchar(255) DEFAULT NULL,
  `irrigacao_aquicultura` varchar(255) DEFAULT NULL,
  `isento` varchar(255) DEFAULT NULL,
  `leit` varchar(255) DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `lot_entrega` varchar(255) DEFAULT NULL,
  `lote` varchar(255) DEFAULT NULL,
  `marca` varchar(255) DEFAULT NULL,
  `medkvarh` decimal(18,4) DEFAULT NULL,
  `medkvark` decimal(18,4) DEFAULT NULL,
  `medkw` decimal(18,4) DEFAULT NULL,
  `micro_geracao` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `num` varchar(255) DEFAULT NULL,
  `num_entrega` bigint(20) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `pagto_duvidoso` varchar(255) DEFAULT NULL,
  `pagto_governo` varchar(255) DEFAULT NULL,
  `qua_entrega` varchar(255) DEFAULT NULL,
  `quadra` varchar(255) DEFAULT NULL,
  `regiao` varchar(255) DEFAULT NULL,
  `res694` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `rg_orgao` varchar(255) DEFAULT NULL,
  `rg_uf` varchar(255) DEFAULT NULL,
  `rota` varchar(255) DEFAULT NULL,
  `situacao` varchar(255) DEFAULT NULL,
  `ta` varchar(255) DEFAULT NULL,
  `tarifa_branca` varchar(255) DEFAULT NULL,
  `tensao` varchar(255) DEFAULT NULL,
  `tp_ligacao` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `uf_entrega` varchar(255) DEFAULT NULL,
  `ult_leit_corte` decimal(18,4) DEFAULT NULL,
  `ult_leit_irrigante_fp` varchar(255) DEFAULT NULL,
  `ult_leit_kwh_fp` varchar(255) DEFAULT NULL,
  `ult_leit_kwh_i` varchar(255) DEFAULT NULL,
  `ult_leit_kwh_p` varchar(255) DEFAULT NULL,
  `ultleit` varchar(255) DEFAULT NULL,
  `ultleit_desligamento` decimal(18,4) DEFAULT NULL,
  `ultleit_reverso_fp` varchar(255) DEFAULT NULL,
  `ultleit_reverso_i` varchar(255) DEFAULT NULL,
  `ultleit_reverso_p` varchar(255) DEFAULT NULL,
  `unid_id` bigint(20) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `unidb_alt` (
  `cons_id_new` decimal(18,4) DEFAULT NULL,
  `cons_id_old` decimal(18,4) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `unidb_lc_auditoria` (
  `cons_id` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Item lists (nf.itensserv and the like) read "code?value$ref;" per item. These functions
-- follow BuscaVlrItem, BuscaValorItem and BuscaRefItem of modImpressaoFatwin.CodBarras and modFatwin:
-- codes match by prefix; the first two sum the values, the last returns the last reference.
DELIMITER //
CREATE FUNCTION `buscavlritem`(p_itens TEXT, p_codigo VARCHAR(20)) RETURNS DECIMAL(18,4) DETERMINISTIC
BEGIN
    DECLARE v_soma DECIMAL(18,4) DEFAULT 0;
    DECLARE v_item TEXT;
    DECLARE v_resto TEXT DEFAULT IFNULL(p_itens, '');
    IF LENGTH(p_codigo) >= 11 THEN
        RETURN 0;
    END IF;
    WHILE LOCATE(';', v_resto) > 0 DO
        SET v_item = TRIM(SUBSTRING_INDEX(v_resto, ';', 1));
        SET v_resto = SUBSTRING(v_resto, LOCATE(';', v_resto) + 1);
        IF LOCATE('?', v_item) > 0 AND LEFT(v_item, LENGTH(p_codigo)) = p_codigo THEN
            SET v_soma = v_soma + SUBSTRING_INDEX(SUBSTRING(v_item, LOCATE('?', v_item) + 1), '$', 1);
        END IF;
    END WHILE;
    RETURN v_soma;
END //
CREATE FUNCTION `buscavaloritem`(p_itens TEXT, p_codigo VARCHAR(20)) RETURNS DECIMAL(18,4) DETERMINISTIC
BEGIN
    DECLARE v_soma DECIMAL(18,4) DEFAULT 0;
    DECLARE v_item TEXT;
    DECLARE v_resto TEXT DEFAULT IFNULL(p_itens, '');
    WHILE LOCATE(';', v_resto) > 0 DO
        SET v_item = TRIM(SUBSTRING_INDEX(v_resto, ';', 1));
        SET v_resto = SUBSTRING(v_resto, LOCATE(';', v_resto) + 1);
        IF LOCATE('?', v_item) > 0 AND LEFT(v_item, LENGTH(p_codigo)) = p_codigo
           AND SUBSTRING_INDEX(v_item, '?', 1) <> '0302080099' THEN
            SET v_soma = v_soma + SUBSTRING_INDEX(SUBSTRING(v_item, LOCATE('?', v_item) + 1), '$', 1);
        END IF;
    END WHILE;
    RETURN v_soma;
END //
CREATE FUNCTION `buscarefitem`(p_itens TEXT, p_codigo VARCHAR(20)) RETURNS VARCHAR(255) DETERMINISTIC
BEGIN
    DECLARE v_ref VARCHAR(255) DEFAULT '';
    DECLARE v_item TEXT;
    DECLARE v_resto TEXT DEFAULT IFNULL(p_itens, '');
    WHILE LOCATE(';', v_resto) > 0 DO
        SET v_item = TRIM(SUBSTRING_INDEX(v_resto, ';', 1));
        SET v_resto = SUBSTRING(v_resto, LOCATE(';', v_resto) + 1);
        IF LOCATE('?', v_item) > 0 AND LEFT(v_item, LENGTH(p_codigo)) = p_codigo THEN
            SET v_ref = IF(LOCATE('$', v_item) > 0, SUBSTRING(v_item, LOCATE('$', v_item) + 1), '');
        END IF;
    END WHILE;
    RETURN v_ref;
END //
-- The month (mesano<n>) of temp_hist_fatura_b whose consumption (pconsp<n>) is p_consumo;
-- mesano1, the invoice's own month, when none of the earlier months matches.
CREATE FUNCTION `getmesconsumo`(p_zona VARCHAR(10), p_livro VARCHAR(10), p_conta VARCHAR(20), p_consumo DECIMAL(18,4)) RETURNS VARCHAR(10) DETERMINISTIC
BEGIN
    RETURN (SELECT CASE p_consumo
                       WHEN `pconsp2` THEN `mesano2` WHEN `pconsp3` THEN `mesano3` WHEN `pconsp4` THEN `mesano4`
                       WHEN `pconsp5` THEN `mesano5` WHEN `pconsp6` THEN `mesano6` WHEN `pconsp7` THEN `mesano7`
                       WHEN `pconsp8` THEN `mesano8` WHEN `pconsp9` THEN `mesano9` WHEN `pconsp10` THEN `mesano10`
                       WHEN `pconsp11` THEN `mesano11` WHEN `pconsp12` THEN `mesano12` WHEN `pconsp13` THEN `mesano13`
                       ELSE `mesano1` END
              FROM `temp_hist_fatura_b`
             WHERE `zona` = p_zona AND `livro` = p_livro AND `conta` = p_conta
             LIMIT 1);
END //
-- Stand-ins for the billing system's procedures that fill its work tables for an invoice print,
-- from the invoices of p_tabela (nf): the unit's invoice of the month and up to 12 before it
-- (month, consumption, value, due and payment dates), and the invoice's items with their
-- descriptions (codigos). temp_hist_fatura_b holds one row per unit: <n> = 1 is the invoice's
-- own month, 2 to 13 the earlier ones; pconsp<n> stays 0 for a month without an invoice.
CREATE PROCEDURE `CriaHistFaturaNF`(p_numnf DOUBLE, p_mesano VARCHAR(10), p_zona VARCHAR(10), p_livro VARCHAR(10), p_conta VARCHAR(20), p_tabela VARCHAR(64))
BEGIN
    EXECUTE IMMEDIATE CONCAT('INSERT INTO `temp_hist_fatura_a` (`numnf`, `mesano`, `consumo`, `valor`, `datavenc`, `datapag`) ',
        'SELECT ?, `mesano`, buscavaloritem(`itensserv`, ''0302010009''), `valortot`, `datavenc`, `datapag` FROM `', p_tabela, '` ',
        'WHERE `zona` = ? AND `livro` = ? AND `conta` = ? AND IFNULL(`flgst`, '''') <> ''C'' ',
        'AND CONCAT(RIGHT(`mesano`, 4), LEFT(`mesano`, 2)) <= CONCAT(RIGHT(?, 4), LEFT(?, 2)) ',
        'ORDER BY CONCAT(RIGHT(`mesano`, 4), LEFT(`mesano`, 2)) DESC LIMIT 13')
        USING p_numnf, p_zona, p_livro, p_conta, p_mesano, p_mesano;
END //
CREATE PROCEDURE `CriaHistFaturaNFgrupoBNovo`(p_numnf VARCHAR(20), p_zona VARCHAR(10), p_livro VARCHAR(10), p_conta VARCHAR(20), p_tabela VARCHAR(64), p_anomes INT, p_cons_id VARCHAR(20), p_unid_id VARCHAR(20))
BEGIN
    DECLARE v_n INT DEFAULT 1;
    DELETE FROM `temp_hist_fatura_b` WHERE `zona` = p_zona AND `livro` = p_livro AND `conta` = p_conta;
    INSERT INTO `temp_hist_fatura_b` (`zona`, `livro`, `conta`) VALUES (p_zona, p_livro, p_conta);
    WHILE v_n <= 13 DO
        EXECUTE IMMEDIATE CONCAT('UPDATE `temp_hist_fatura_b` h, (SELECT `mesano`, `datavenc`, `datapag`, `valortot`, ',
            'buscavaloritem(`itensserv`, ''030201009'') + buscavaloritem(`itensserv`, ''030201019'') + ',
            'buscavaloritem(`itensserv`, ''030201029'') + buscavaloritem(`itensserv`, ''030201039'') AS `consumo` FROM `', p_tabela, '` ',
            'WHERE `zona` = ? AND `livro` = ? AND `conta` = ? AND IFNULL(`flgst`, '''') <> ''C'' ',
            'AND CONCAT(RIGHT(`mesano`, 4), LEFT(`mesano`, 2)) <= ? ',
            'ORDER BY CONCAT(RIGHT(`mesano`, 4), LEFT(`mesano`, 2)) DESC LIMIT ', v_n - 1, ', 1) f ',
            'SET h.`mesano', v_n, '` = f.`mesano`, h.`datavct', v_n, '` = f.`datavenc`, h.`datapag', v_n, '` = f.`datapag`, ',
            'h.`valor', v_n, '` = f.`valortot`', IF(v_n > 1, CONCAT(', h.`pconsp', v_n, '` = f.`consumo`'), ''), ' ',
            'WHERE h.`zona` = ? AND h.`livro` = ? AND h.`conta` = ?')
            USING p_zona, p_livro, p_conta, p_anomes, p_zona, p_livro, p_conta;
        SET v_n = v_n + 1;
    END WHILE;
END //
-- The items read "code?value$ref;", as in the functions above.
CREATE PROCEDURE `criaitensfatura`(p_numnf DOUBLE, p_mesano VARCHAR(10))
BEGIN
    DECLARE v_item TEXT;
    DECLARE v_resto TEXT;
    SET v_resto = IFNULL((SELECT `itensserv` FROM `nf` WHERE `numnf` = p_numnf AND `mesano` = p_mesano LIMIT 1), '');
    WHILE LOCATE(';', v_resto) > 0 DO
        SET v_item = TRIM(SUBSTRING_INDEX(v_resto, ';', 1));
        SET v_resto = SUBSTRING(v_resto, LOCATE(';', v_resto) + 1);
        IF LOCATE('?', v_item) > 0 THEN
            INSERT INTO `temp_item_fatura` (`numnf`, `mesano`, `coditem`, `descricao`, `valor`, `referencia`)
            SELECT p_numnf, p_mesano, SUBSTRING_INDEX(v_item, '?', 1),
                   IFNULL((SELECT `descri` FROM `codigos` WHERE `num` = SUBSTRING_INDEX(v_item, '?', 1) LIMIT 1), SUBSTRING_INDEX(v_item, '?', 1)),
                   REPLACE(SUBSTRING_INDEX(SUBSTRING(v_item, LOCATE('?', v_item) + 1), '$', 1), ',', '.'),
                   IF(LOCATE('$', v_item) > 0, SUBSTRING(v_item, LOCATE('$', v_item) + 1), '');
        END IF;
    END WHILE;
END //
-- The program calls criaitensfaturatrans only for invoice tables other than nf, which it never
-- passes: an empty stand-in.
CREATE PROCEDURE `criaitensfaturatrans`(p_numnf DOUBLE, p_mesano VARCHAR(10)) BEGIN END //
DELIMITER ;

-- medicao (integracao.bd.medicao): meters, service drops and their catalogues.
CREATE DATABASE `medicao` DEFAULT CHARACTER SET latin1;
USE `medicao`;

CREATE TABLE `condutor` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `corrente` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `disjuntor` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fabricante` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `formacao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `grandeza_medida` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `isolacao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `local_instalacao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `material` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `medidor` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `const_kvarh` decimal(15,4) DEFAULT NULL,
  `const_kvarh_fp` decimal(15,4) DEFAULT NULL,
  `const_kvarh_p` decimal(15,4) DEFAULT NULL,
  `const_kw` decimal(15,4) DEFAULT NULL,
  `const_kw_fp` decimal(15,4) DEFAULT NULL,
  `const_kw_p` decimal(15,4) DEFAULT NULL,
  `const_kwh` decimal(15,4) DEFAULT NULL,
  `const_kwh_fp` decimal(15,4) DEFAULT NULL,
  `const_kwh_p` decimal(15,4) DEFAULT NULL,
  `data_aquisicao` datetime DEFAULT NULL,
  `data_desativacao` datetime DEFAULT NULL,
  `data_fabricacao` datetime DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_instalacao` datetime DEFAULT NULL,
  `descricao_corrente` varchar(255) DEFAULT NULL,
  `descricao_disjuntor` varchar(255) DEFAULT NULL,
  `descricao_fabricante` varchar(255) DEFAULT NULL,
  `descricao_tensao` varchar(255) DEFAULT NULL,
  `descricao_tipo_fase` varchar(255) DEFAULT NULL,
  `descricao_tipo_grandeza_medida` varchar(255) DEFAULT NULL,
  `descricao_tipo_medidor` varchar(255) DEFAULT NULL,
  `descricao_tipo_medidor_almox` varchar(255) DEFAULT NULL,
  `descricao_tipo_padrao_medicao` varchar(255) DEFAULT NULL,
  `descricao_transformador` varchar(255) DEFAULT NULL,
  `fase_ligacao` varchar(255) DEFAULT NULL,
  `id_almox` bigint(20) DEFAULT NULL,
  `id_corrente` bigint(20) DEFAULT NULL,
  `id_disjuntor` bigint(20) DEFAULT NULL,
  `id_fabricante` bigint(20) DEFAULT NULL,
  `id_medidor` bigint(20) DEFAULT NULL,
  `id_tensao` bigint(20) DEFAULT NULL,
  `id_tipo_fase` bigint(20) DEFAULT NULL,
  `id_tipo_grandeza_medida` bigint(20) DEFAULT NULL,
  `id_tipo_medidor` bigint(20) DEFAULT NULL,
  `id_tipo_medidor_almox` bigint(20) DEFAULT NULL,
  `id_tipo_padrao_medicao` bigint(20) DEFAULT NULL,
  `id_transformador` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `lacre_caixa` varchar(255) DEFAULT NULL,
  `lacre_medidor` varchar(255) DEFAULT NULL,
  `modelo` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `numero_digitos` bigint(20) DEFAULT NULL,
  `observacoes` text DEFAULT NULL,
  `observacoes_rtf` text DEFAULT NULL,
  `outros_lacres` varchar(255) DEFAULT NULL,
  `situacao` varchar(255) DEFAULT NULL,
  `tipo_medicao` varchar(255) DEFAULT NULL,
  `ultima_leitura_kwh` decimal(18,4) DEFAULT NULL,
  `ultima_leitura_kwh_fora_ponta` varchar(255) DEFAULT NULL,
  `ultima_leitura_kwh_intermediaria` varchar(255) DEFAULT NULL,
  `ultima_leitura_kwh_ponta` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `potencia` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `proprietario` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ramal` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `almox_destino` varchar(255) DEFAULT NULL,
  `ativo` tinyint(1) DEFAULT NULL,
  `data_desativacao` datetime DEFAULT NULL,
  `data_servico` datetime DEFAULT NULL,
  `descricao_almox` varchar(255) DEFAULT NULL,
  `descricao_formacao` varchar(255) DEFAULT NULL,
  `fase_a` tinyint(1) DEFAULT NULL,
  `fase_b` tinyint(1) DEFAULT NULL,
  `fase_c` tinyint(1) DEFAULT NULL,
  `fase_n` tinyint(1) DEFAULT NULL,
  `id_almox` bigint(20) DEFAULT NULL,
  `situacao` varchar(255) DEFAULT NULL,
  `tipo_ligacao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ramal_historico` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `data` datetime DEFAULT NULL,
  `id_ramal` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `sub_protocolo` int(11) DEFAULT NULL,
  `id_class_comercial` varchar(20) DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `id_usuario` int(11) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`),
  KEY `id_ramal` (`id_ramal`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `situacao` (
  `id` varchar(1) NOT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tensao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tipo_fase` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tipo_medidor` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tipo_medidor_almox` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao_corrente` varchar(255) DEFAULT NULL,
  `descricao_tensao` varchar(255) DEFAULT NULL,
  `descricao_tipo_fase` varchar(255) DEFAULT NULL,
  `descricao_tipo_grandeza_medida` varchar(255) DEFAULT NULL,
  `descricao_tipo_medidor` varchar(255) DEFAULT NULL,
  `id_almox` bigint(20) DEFAULT NULL,
  `id_corrente` bigint(20) DEFAULT NULL,
  `id_tensao` bigint(20) DEFAULT NULL,
  `id_tipo_fase` bigint(20) DEFAULT NULL,
  `id_tipo_grandeza_medida` bigint(20) DEFAULT NULL,
  `id_tipo_medidor` bigint(20) DEFAULT NULL,
  `tipo_medicao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tipo_padrao_medicao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `transformador` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao_almox` varchar(255) DEFAULT NULL,
  `id_almox` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- The audit copies of SalvarAuditoria: the columns of their table in the same order, as CREATE
-- TABLE ... SELECT * copies them (no keys; the AUTO_INCREMENT column becomes NOT NULL DEFAULT 0),
-- then the audit columns (as <table>_auditoria in empresa.sql).
SET @auditoria = 'ADD `id_auditoria` bigint(20) NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ADD `data_auditoria` datetime DEFAULT NULL, ADD `evento_auditoria` varchar(1) DEFAULT NULL,
  ADD `protocolo` bigint(20) DEFAULT NULL, ADD `sub_protocolo` int(11) DEFAULT NULL,
  ADD `id_class_comercial` varchar(20) DEFAULT NULL, ADD `id_usuario_auditoria` int(11) DEFAULT NULL,
  ADD `nome_usuario_auditoria` varchar(255) DEFAULT NULL';
CREATE TABLE `medidor_auditoria` SELECT * FROM `medidor` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `medidor_auditoria` ', @auditoria);
CREATE TABLE `ramal_auditoria` SELECT * FROM `ramal` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `ramal_auditoria` ', @auditoria);

-- veiculos (integracao.bd.veiculos): staff, teams and vehicle trips.
CREATE DATABASE `veiculos` DEFAULT CHARACTER SET latin1;
USE `veiculos`;

CREATE TABLE `colaborador` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `cpf` varchar(255) DEFAULT NULL,
  `descricao_setor` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `profissao` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `equipe` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `equipe_det` (
  `id_equipe` bigint(20) DEFAULT NULL,
  `id_colaborador` bigint(20) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `movto_veiculo` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data` date DEFAULT NULL,
  `data_cancelamento` datetime DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `descricao_ordem` varchar(255) DEFAULT NULL,
  `descricao_veiculo` varchar(255) DEFAULT NULL,
  `hora_chegada` datetime DEFAULT NULL,
  `hora_saida` datetime DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `id_veiculo` bigint(20) DEFAULT NULL,
  `indicativo` varchar(255) DEFAULT NULL,
  `km_chegada` decimal(15,4) DEFAULT NULL,
  `km_saida` decimal(15,4) DEFAULT NULL,
  `ordem` bigint(20) DEFAULT NULL,
  `placa` varchar(255) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `subordem` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `movto_veiculo_det` (
  `id_colaborador` bigint(20) DEFAULT NULL,
  `id_movto_veiculo` bigint(20) DEFAULT NULL,
  `nome_colaborador` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `movto_veiculo_os` (
  `id_movto_veiculo` bigint(20) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `veiculo` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ano` bigint(20) DEFAULT NULL,
  `data_aquisicao` datetime DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `descricao_marca` varchar(255) DEFAULT NULL,
  `indicativo` varchar(255) DEFAULT NULL,
  `modelo` varchar(255) DEFAULT NULL,
  `placa` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- vida (integracao.bd.vida): work-order catalogue.
CREATE DATABASE `vida` DEFAULT CHARACTER SET latin1;
USE `vida`;

CREATE TABLE `cad_ordem` (
  `acoc_dt_emissao` varchar(255) DEFAULT NULL,
  `cod_ordem` bigint(20) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `id_ordem` bigint(20) DEFAULT NULL,
  `id_tipo_instalacao` bigint(20) DEFAULT NULL,
  `modelo_ordem` varchar(255) DEFAULT NULL,
  `sub_ordem` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- medicao_pritavex: a metering database that the Testes form names inline ("medidores vs uc" in
-- frmTestes.MedidoresUnidadesConsumidoras); its meters are those of medicao, through a view.
CREATE DATABASE `medicao_pritavex` DEFAULT CHARACTER SET latin1;
USE `medicao_pritavex`;

CREATE SQL SECURITY INVOKER VIEW `medidor` AS SELECT * FROM `medicao`.`medidor`;
