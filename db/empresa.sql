-- MelreLia: the tables of one company. Every schema named fatd_<company> is a company
-- (frmSelecionarRegional lists them); names here are unqualified, so create the schema and
-- apply this file inside it, as db/start-server does for fatd_exemplo:
--   CREATE DATABASE fatd_<company>;  USE fatd_<company>;  then this file
--   (mariadb --default-character-set=utf8mb4 fatd_<company> < db/empresa.sql).
SET SESSION sql_mode = '';
SET SESSION innodb_strict_mode = OFF;

CREATE TABLE `afericao_medidor_laudo` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `colaborador_instalacao` varchar(255) DEFAULT NULL,
  `colaborador_retirada` varchar(255) DEFAULT NULL,
  `data_agendamento_instalacao` datetime DEFAULT NULL,
  `data_envio` datetime DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_instalacao` datetime DEFAULT NULL,
  `data_retirada` datetime DEFAULT NULL,
  `data_retorno` datetime DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `descricao_fornecedor` varchar(255) DEFAULT NULL,
  `estado_padrao` varchar(255) DEFAULT NULL,
  `id_colaborador_instalacao` bigint(20) DEFAULT NULL,
  `id_colaborador_retirada` bigint(20) DEFAULT NULL,
  `id_fornecedor` bigint(20) DEFAULT NULL,
  `id_medidor_instalado` bigint(20) DEFAULT NULL,
  `id_medidor_retirado` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `lacre_inserido` varchar(255) DEFAULT NULL,
  `lacre_medidor_instalado` varchar(255) DEFAULT NULL,
  `lacre_medidor_retirado` varchar(255) DEFAULT NULL,
  `lacre_removido` varchar(255) DEFAULT NULL,
  `leitura_medidor_instalado` decimal(15,4) DEFAULT NULL,
  `leitura_medidor_retirado` decimal(15,4) DEFAULT NULL,
  `medidor_defeito` tinyint(1) DEFAULT NULL,
  `medidor_substituido` tinyint(1) DEFAULT NULL,
  `motivo_procedencia` text DEFAULT NULL,
  `motivo_substituicao` text DEFAULT NULL,
  `procedente` tinyint(1) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  `tipo_afericao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `agrupamento` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `agrupamento` varchar(255) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `ligacao_nova` tinyint(1) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `analise_perturbacao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data` datetime DEFAULT NULL,
  `data_fim` datetime DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_inicio` datetime DEFAULT NULL,
  `data_solicitacao` datetime DEFAULT NULL,
  `descricao_causa` varchar(255) DEFAULT NULL,
  `descricao_class_comercial` varchar(255) DEFAULT NULL,
  `descricao_motivo` text DEFAULT NULL,
  `descricao_servico` varchar(255) DEFAULT NULL,
  `documento_externo` varchar(255) DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `id_causa` bigint(20) DEFAULT NULL,
  `id_class_comercial` varchar(10) DEFAULT NULL,
  `id_colaborador` bigint(20) DEFAULT NULL,
  `id_laudo` bigint(20) DEFAULT NULL,
  `id_servico` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `nome_colaborador` varchar(255) DEFAULT NULL,
  `nome_solicitante` varchar(255) DEFAULT NULL,
  `nome_uc` varchar(255) DEFAULT NULL,
  `numero_ocorrencia` varchar(255) DEFAULT NULL,
  `observacao_analise` text DEFAULT NULL,
  `procedente` tinyint(1) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  `ti` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `anexoiii` (
  `artigo` varchar(10) DEFAULT '',
  `descricao` text DEFAULT NULL,
  `grupo` char(1) DEFAULT '',
  `id_classificacao_comercial` varchar(10) DEFAULT NULL,
  `id_modelo` bigint(20) DEFAULT NULL,
  `ordem` bigint(20) DEFAULT NULL,
  `padrao` varchar(30) DEFAULT '',
  `prazo` bigint(20) DEFAULT NULL,
  `ti` char(1) DEFAULT '',
  `tipo_padrao` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `anexoiii_os` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ano_mes` bigint(20) DEFAULT NULL,
  `conta` varchar(255) DEFAULT NULL,
  `data_inicial` datetime DEFAULT NULL,
  `data_termino` datetime DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `eusd` decimal(15,4) DEFAULT NULL,
  `grupo` varchar(255) DEFAULT NULL,
  `id_classificacao_comercial` varchar(10) DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `livro` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `ordem_a` bigint(20) DEFAULT NULL,
  `ordem_b` bigint(20) DEFAULT NULL,
  `pp` decimal(15,4) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `protocolo_sub` bigint(20) DEFAULT NULL,
  `pv` decimal(15,4) DEFAULT NULL,
  `sequencia_os` bigint(20) DEFAULT NULL,
  `ti` varchar(255) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  `xml_gerado` tinyint(1) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `anexoiii_ressarcimento` (
  `anomes` int(6) NOT NULL DEFAULT 0,
  `id_consumidor` int(11) NOT NULL DEFAULT 0,
  `id_uc` int(11) NOT NULL DEFAULT 0,
  `sequencia_os` bigint(1) NOT NULL DEFAULT 0,
  `cons_id` int(11) NOT NULL DEFAULT 0,
  `unid_id` int(11) NOT NULL DEFAULT 0,
  `zona` varchar(3) NOT NULL DEFAULT '000',
  `livro` varchar(2) NOT NULL DEFAULT '00',
  `conta` varchar(6) NOT NULL DEFAULT '000000',
  `id_codigo` bigint(20) NOT NULL DEFAULT 0,
  `descricao` varchar(255) DEFAULT '',
  `valor` double NOT NULL DEFAULT 0,
  `referencia` varchar(255) NOT NULL DEFAULT '',
  `id_usuario` bigint(20) DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `id_class_comercial` varchar(10) DEFAULT NULL,
  `descr_class_comercial` varchar(255) DEFAULT NULL,
  `protocolo` bigint(20) NOT NULL DEFAULT 0,
  `sub_protocolo` int(11) NOT NULL DEFAULT 0,
  `enviado` tinyint(1) NOT NULL DEFAULT 0,
  `data_envio` datetime DEFAULT NULL,
  PRIMARY KEY (`anomes`,`id_consumidor`,`id_uc`,`sequencia_os`),
  KEY `keycons_id` (`cons_id`),
  KEY `keyunid_id` (`unid_id`),
  KEY `keyzona` (`zona`),
  KEY `keylivro` (`livro`),
  KEY `keyconta` (`conta`),
  KEY `keyid_codigo` (`id_codigo`),
  KEY `keyenviado` (`enviado`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `anexoi_manifestacoes_total` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `ano_mes` int(11) NOT NULL DEFAULT 0,
  `id_classificacao_comercial` varchar(10) NOT NULL DEFAULT '',
  `ds_classificacao_comercial` varchar(255) NOT NULL DEFAULT '',
  `recebida` tinyint(1) NOT NULL DEFAULT 0,
  `encerrada` tinyint(1) NOT NULL DEFAULT 0,
  `prazo_medio` double(14,2) NOT NULL DEFAULT 0.00,
  PRIMARY KEY (`id`,`ano_mes`),
  KEY `idx_id_classificacao_comercial` (`id_classificacao_comercial`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1 ROW_FORMAT=COMPACT;

CREATE TABLE `anexoi_os` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `ano_mes` int(11) NOT NULL DEFAULT 0,
  `id_classificacao_comercial` varchar(10) NOT NULL DEFAULT '',
  `ds_classificacao_comercial` varchar(255) NOT NULL DEFAULT '',
  `id_classificacao_aneel` varchar(10) NOT NULL DEFAULT '',
  `ds_classificacao_aneel` varchar(255) NOT NULL DEFAULT '',
  `sequencia_os` bigint(1) NOT NULL DEFAULT 0,
  `protocolo` bigint(1) NOT NULL DEFAULT 0,
  `protocolo_sub` int(11) NOT NULL DEFAULT 0,
  `data_inicial` datetime NOT NULL DEFAULT '1900-01-01 00:00:00',
  `data_termino` datetime NOT NULL DEFAULT '1900-01-01 00:00:00',
  `nome` varchar(255) NOT NULL DEFAULT '',
  `ti` char(1) NOT NULL DEFAULT '',
  `id_uc` int(11) NOT NULL DEFAULT 0,
  `id_consumidor` int(11) NOT NULL DEFAULT 0,
  `zona` char(3) NOT NULL DEFAULT '',
  `livro` char(2) NOT NULL DEFAULT '',
  `conta` char(6) NOT NULL DEFAULT '',
  `grupo` char(1) NOT NULL DEFAULT '',
  `recebida` tinyint(1) NOT NULL DEFAULT 0,
  `procedente` tinyint(1) NOT NULL DEFAULT 0,
  `improcedente` tinyint(1) NOT NULL DEFAULT 0,
  `prazo_procedente` double(14,2) NOT NULL DEFAULT 0.00,
  `quantidade_uc` int(11) NOT NULL DEFAULT 1,
  `calc_der_fer` tinyint(1) NOT NULL DEFAULT 0,
  `xml_gerado` tinyint(1) NOT NULL DEFAULT 0,
  PRIMARY KEY (`id`,`ano_mes`),
  KEY `idx_id_classificacao_comercial` (`id_classificacao_comercial`),
  KEY `idx_id_classificacao_aneel` (`id_classificacao_aneel`),
  KEY `idx_sequencia_os` (`sequencia_os`),
  KEY `idx_protocolo` (`protocolo`),
  KEY `idx_protocolo_sub` (`protocolo_sub`),
  KEY `idx_data_inicial` (`data_inicial`),
  KEY `idx_data_termino` (`data_termino`),
  KEY `idx_calc_der_fer` (`calc_der_fer`),
  KEY `idx_xml_gerado` (`xml_gerado`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1 ROW_FORMAT=COMPACT;

CREATE TABLE `anexoi_total` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `ano_mes` int(11) NOT NULL DEFAULT 0,
  `id_classificacao_comercial` varchar(10) NOT NULL DEFAULT '',
  `ds_classificacao_comercial` varchar(255) NOT NULL DEFAULT '',
  `recebida` tinyint(1) NOT NULL DEFAULT 0,
  `procedente` tinyint(1) NOT NULL DEFAULT 0,
  `improcedente` tinyint(1) NOT NULL DEFAULT 0,
  `prazo_medio` double(14,2) NOT NULL DEFAULT 0.00,
  `valor_der` double(14,2) NOT NULL DEFAULT 0.00,
  `valor_fer` double(14,2) NOT NULL DEFAULT 0.00,
  `quantidade_uc` int(11) NOT NULL DEFAULT 1,
  PRIMARY KEY (`id`,`ano_mes`),
  KEY `idx_id_classificacao_comercial` (`id_classificacao_comercial`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1 ROW_FORMAT=COMPACT;

CREATE TABLE `anexoi_xml` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `id_sigla` varchar(50) NOT NULL DEFAULT '',
  `id_classificacao_comercial` varchar(10) NOT NULL DEFAULT '',
  PRIMARY KEY (`id`),
  KEY `idx_id_sigla` (`id_sigla`),
  KEY `idx_id_classificacao_comercial` (`id_classificacao_comercial`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1 ROW_FORMAT=COMPACT;

-- The XML tags of the Annex I complaint classes (frmRelatorioAnexo1Reclamacao.z_Cria_Tabela_Anexo1_os).
INSERT INTO `anexoi_xml` (`id`, `id_sigla`, `id_classificacao_comercial`) VALUES
 ( 1,'Tarifas'                    , '20.01'), ( 2,'Faturas'                    , '20.02'), ( 3,'Suspensao_indevida'         , '20.03'), ( 4,'Atendimento'                , '20.04'), ( 5,'Prazos'                     , '20.05'), ( 6,'Tensao_de_fornecimento'     , '20.06'),
 ( 7,'Problemas_instalacao'       , '20.07'), ( 8,'Danos_eletricos'            , '20.08'), ( 9,'Indisponibilidade_agencia'  , '20.09'), (10,'Alteracao_Cadastral'        , '20.10'), (11,'Variacao_de_consumo'        , '20.11'), (12,'Erro_de_leitura'            , '20.12'),
 (13,'Entrega_de_contas'          , '20.13'), (14,'Custo_de_disponibilidade'   , '20.14'), (15,'Cobranca_por_irregularidade', '20.15'), (16,'Cobranca_indevida'          , '20.16'), (17,'Outros'                     , '20.17'), (18,'Reclamacao_de_interrupcao'  ,'200.01');

CREATE TABLE `atendimento_comercial` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `codigo_classificacao_comercial` varchar(10) DEFAULT NULL,
  `data_hora` datetime DEFAULT NULL,
  `evento` varchar(255) DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `nome_uc` varchar(255) DEFAULT NULL,
  `observacao` text DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  `tipo_atendimento` tinyint(1) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `banco` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `codigo_febraban` bigint(20) DEFAULT NULL,
  `conta_padrao` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `grupo` varchar(255) DEFAULT NULL,
  `id_fatwin` bigint(20) DEFAULT NULL,
  `tipo` decimal(18,4) DEFAULT NULL,
  `tipo_movimento` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `carga` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data` date DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `id_reclamante` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `responsavel` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `carga_det` (
  `id` bigint(20) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `id_equipamento` bigint(20) DEFAULT NULL,
  `potencia_total` decimal(15,4) DEFAULT NULL,
  `potencia_unitario` decimal(15,4) DEFAULT NULL,
  `quantidade` int(11) DEFAULT NULL,
  KEY `idx_carga` (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `carga_equipamento` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  `id_familia` bigint(20) DEFAULT NULL,
  `potencia` decimal(15,4) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `carga_motivo` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `classificacao_comercial` (
  `id` varchar(10) NOT NULL,
  `abre_os_vinculada` varchar(255) DEFAULT NULL,
  `anexoi` decimal(18,4) DEFAULT NULL,
  `anexoiii` varchar(255) DEFAULT NULL,
  `calc_der_fer` tinyint(1) DEFAULT NULL,
  `caminho_html` varchar(255) DEFAULT NULL,
  `consumidor` tinyint(1) DEFAULT NULL,
  `cortado` tinyint(1) DEFAULT NULL,
  `desativado` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `desligado` tinyint(1) DEFAULT NULL,
  `flg_empresa` tinyint(1) DEFAULT NULL,
  `id_fatwin` varchar(255) DEFAULT NULL,
  `imprimir_croqui` varchar(255) DEFAULT NULL,
  `imprimir_reclamacao` varchar(255) DEFAULT NULL,
  `imprimir_servico` varchar(255) DEFAULT NULL,
  `ligado` tinyint(1) DEFAULT NULL,
  `ouvidoria` decimal(18,4) DEFAULT NULL,
  `prazo_grupo_a` bigint(20) DEFAULT NULL,
  `prazo_iso` bigint(20) DEFAULT NULL,
  `prazo_rural` bigint(20) DEFAULT NULL,
  `prazo_urbano` bigint(20) DEFAULT NULL,
  `prioridade_iso` varchar(255) DEFAULT NULL,
  `reclamante` tinyint(1) DEFAULT NULL,
  `verificar_divida` tinyint(1) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `cnae` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `codigo` varchar(255) DEFAULT NULL,
  `controle` varchar(255) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `codigo` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `alterar_valor` tinyint(1) DEFAULT NULL,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `fase` varchar(255) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `comunicacao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `agendamento` decimal(18,4) DEFAULT NULL,
  `data` datetime DEFAULT NULL,
  `data_solicitacao` datetime DEFAULT NULL,
  `data_variavel` datetime DEFAULT NULL,
  `descricao_class_comercial` varchar(255) DEFAULT NULL,
  `descricao_motivo` text DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `id_class_comercial` varchar(10) DEFAULT NULL,
  `id_colaborador` bigint(20) DEFAULT NULL,
  `id_origem` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `nome_colaborador` varchar(255) DEFAULT NULL,
  `nome_solicitante` varchar(255) DEFAULT NULL,
  `nome_uc` varchar(255) DEFAULT NULL,
  `observacao` text DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `protocolo_sub` bigint(20) DEFAULT NULL,
  `responsavel` varchar(255) DEFAULT NULL,
  `ti` varchar(255) DEFAULT NULL,
  `tipo_origem` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `configuracoes` (
  `nome` varchar(255) NOT NULL,
  `valor` text DEFAULT NULL,
  `tipo` varchar(50) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`nome`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `conjunto` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `codigo` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `consumidor` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `agencia` varchar(255) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `celular` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `conjuge` varchar(255) DEFAULT NULL,
  `consreg_fatwin` bigint(20) DEFAULT NULL,
  `conta_corrente` varchar(255) DEFAULT NULL,
  `cpf_cnpj` varchar(255) DEFAULT NULL,
  `data_cadastro` date DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_nascimento` date DEFAULT NULL,
  `descricao_banco` varchar(255) DEFAULT NULL,
  `descricao_nacionalidade` varchar(255) DEFAULT NULL,
  `distrito` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `endereco` varchar(255) DEFAULT NULL,
  `estado_civil` varchar(255) DEFAULT NULL,
  `fax` varchar(255) DEFAULT NULL,
  `id_banco` bigint(20) DEFAULT NULL,
  `id_endereco` bigint(20) DEFAULT NULL,
  `id_nacionalidade` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `ie` varchar(255) DEFAULT NULL,
  `img_situacao` varchar(255) DEFAULT NULL,
  `img_tipo_c` varchar(255) DEFAULT NULL,
  `lote` varchar(255) DEFAULT NULL,
  `matricula` bigint(20) DEFAULT NULL,
  `municipio` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `nome_mae` varchar(255) DEFAULT NULL,
  `nome_pai` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `observacao` text DEFAULT NULL,
  `orgao_expedicao` varchar(255) DEFAULT NULL,
  `profissao` varchar(255) DEFAULT NULL,
  `quadra` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `sexo` varchar(255) DEFAULT NULL,
  `telefone` varchar(255) DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `uf_nascimento` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `consumidor_nis` (
  `id_consumidor` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `convenios_taxas_diversos` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_inicio` date DEFAULT NULL,
  `data_pagamento` datetime DEFAULT NULL,
  `data_termino` date DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `id_class_comercial` varchar(10) DEFAULT NULL,
  `id_codigo` bigint(20) DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `referencia` varchar(255) DEFAULT NULL,
  `situacao` varchar(255) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `dano_eletrico_motivo_indeferimento` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao_motivo_indeferimento` varchar(255) DEFAULT NULL,
  `id_aneel_motivo_indeferimento` bigint(20) DEFAULT NULL,
  `id_motivo_indeferimento` bigint(20) DEFAULT NULL,
  `id_sub` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `dia_vencimento` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `dia` int(11) NOT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `eleicao_local` (
  `descricao_local_votacao` varchar(255) DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `id_reclamante` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `empresa` (
  `cidade` varchar(255) DEFAULT NULL,
  `cod_cidade` bigint(20) DEFAULT NULL,
  `fone` varchar(255) DEFAULT NULL,
  `id_empresa` bigint(20) DEFAULT NULL,
  `logotipo` longblob DEFAULT NULL,
  `razao_social` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `familia` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  `perecivel` tinyint(1) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `familia_fornecedor` (
  `descricao_fornecedor` varchar(255) DEFAULT NULL,
  `id_familia` bigint(20) DEFAULT NULL,
  `id_fornecedor` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `feriado` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `data` date NOT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`),
  KEY `data` (`data`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fx_dan_ele_ajuda` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `grupo_check` varchar(255) DEFAULT NULL,
  `id_fx_dan_ele_controle` bigint(20) DEFAULT NULL,
  `id_fx_dan_ele_informacao` bigint(20) DEFAULT NULL,
  `item_check` varchar(255) DEFAULT NULL,
  `subitem_check` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fx_dan_ele_checagem` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fx_dan_ele_comunicacao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fx_dan_ele_controle` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao_acao` varchar(255) DEFAULT NULL,
  `descricao_informacao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fx_dan_ele_equipamentos` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `ds_fx_dan_ele_eq_familia` varchar(255) DEFAULT NULL,
  `ds_fx_dan_ele_eq_prazos` varchar(255) DEFAULT NULL,
  `ds_fx_dan_ele_eq_tipos` varchar(255) DEFAULT NULL,
  `id_fx_dan_ele_eq_familia` bigint(20) DEFAULT NULL,
  `id_fx_dan_ele_eq_prazos` bigint(20) DEFAULT NULL,
  `id_fx_dan_ele_eq_tipos` bigint(20) DEFAULT NULL,
  `prazo` bigint(20) DEFAULT NULL,
  `sg_fx_dan_ele_eq_prazos` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fx_dan_ele_eq_familia` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fx_dan_ele_eq_marcas` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fx_dan_ele_informacao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  `grupo` varchar(255) DEFAULT NULL,
  `item` varchar(255) DEFAULT NULL,
  `subitem` varchar(255) DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fx_dan_ele_metodo` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `id_fx_dan_ele_controle` bigint(20) DEFAULT NULL,
  `tipo_metodo` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fx_dan_ele_metodo_det` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `campo_metodo` varchar(255) DEFAULT NULL,
  `id_fluxo_dano_eletrico_meta` decimal(15,4) DEFAULT NULL,
  `nome_metodo` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fx_dan_ele_processo` (
  `ativo` tinyint(1) DEFAULT NULL,
  `id_fx_dan_ele_controle` bigint(20) DEFAULT NULL,
  `id_pai_fx_dan_ele_controle` bigint(20) DEFAULT NULL,
  `question` text DEFAULT NULL,
  `sentido` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `iasc_tabela_1` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `anexo1` varchar(255) DEFAULT NULL,
  `id_classificacao_comercial` varchar(10) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `indger` (
  `ano` bigint(20) DEFAULT NULL,
  `cod_id` bigint(20) DEFAULT NULL,
  `mes` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `indger_outros` (
  `ANO` bigint(20) DEFAULT NULL,
  `COD_ID` bigint(20) DEFAULT NULL,
  `MES` bigint(20) DEFAULT NULL,
  `NACDFPR` varchar(255) DEFAULT NULL,
  `NACDFTR` varchar(255) DEFAULT NULL,
  `NACDPOP` varchar(255) DEFAULT NULL,
  `NMORFPR` varchar(255) DEFAULT NULL,
  `NMORFTR` varchar(255) DEFAULT NULL,
  `NMORPOP` varchar(255) DEFAULT NULL,
  `NPAD` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `indger_tom_sub` (
  `ano_mes` int(11) NOT NULL DEFAULT 0 COMMENT 'Ano/Mês',
  `recl_001` int(11) NOT NULL DEFAULT 0 COMMENT 'Código da Distribuidora',
  `recl_002` char(7) NOT NULL DEFAULT '' COMMENT 'Código do Município',
  `recl_003` int(11) NOT NULL DEFAULT 0 COMMENT 'Mês',
  `recl_004` int(11) NOT NULL DEFAULT 0 COMMENT 'Ano',
  `recl_005` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.01)',
  `recl_006` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.01)',
  `recl_007` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.01)',
  `recl_008` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.02)',
  `recl_009` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.02)',
  `recl_010` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.02)',
  `recl_011` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.11)',
  `recl_012` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.11)',
  `recl_013` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.11)',
  `recl_014` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.12)',
  `recl_015` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.12)',
  `recl_016` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.12)',
  `recl_017` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.14)',
  `recl_018` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.14)',
  `recl_019` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.14)',
  `recl_020` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.16)',
  `recl_021` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.16)',
  `recl_022` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.16)',
  `recl_023` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.05), relacionadas aos pedidos de ligação com necessidade de obras',
  `recl_024` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.05), relacionadas aos pedidos de ligação com necessidade de obras',
  `recl_025` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.05), relacionadas aos pedidos de ligação com necessidade de obras',
  `recl_026` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.05), relacionadas aos pedidos de ligação sem necessidade de obras',
  `recl_027` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.05), relacionadas aos pedidos de ligação sem necessidade de obras',
  `recl_028` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.05), relacionadas aos pedidos de ligação sem necessidade de obras',
  `recl_029` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.05), relacionadas aos pedidos de religação',
  `recl_030` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.05), relacionadas aos pedidos de religação',
  `recl_031` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.05), relacionadas aos pedidos de religação',
  `recl_032` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 2º nível (20.08)',
  `recl_033` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 2º nível (20.08)',
  `recl_034` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 2º nível (20.08)',
  `recl_035` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.04)',
  `recl_036` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.04)',
  `recl_037` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.04)',
  `recl_038` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.09)',
  `recl_039` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.09)',
  `recl_040` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.09)',
  `recl_041` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.15)',
  `recl_042` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.15)',
  `recl_043` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.15)',
  `recl_044` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.05), relacionadas aos pedidos de conexão de geração distribuída',
  `recl_045` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.05), relacionadas aos pedidos de conexão de geração distribuída',
  `recl_046` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.05), relacionadas aos pedidos de conexão de geração distribuída',
  `recl_047` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.02, 20.11 e 20.13), relacionadas a geração distribuída',
  `recl_048` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.02, 20.11 e 20.13), relacionadas a geração distribuída',
  `recl_049` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.02, 20.11 e 20.13), relacionadas a geração distribuída',
  `recl_050` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível (20.17), relacionadas a geração distribuída',
  `recl_051` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais encerradas no 1º nível (20.17), relacionadas a geração distribuída',
  `recl_052` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais procedente no 1º nível (20.17), relacionadas a geração distribuída',
  `recl_053` int(11) DEFAULT NULL COMMENT 'Qtde.Recl.totais recebidas  no 1º nível atendimento da Distribuidora para 200.01',
  PRIMARY KEY (`recl_001`,`recl_002`,`recl_003`,`recl_004`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `laudo_dano_eletrico` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data` datetime DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_laudo_assistencia` date DEFAULT NULL,
  `data_limite_retirada_equipamento` date DEFAULT NULL,
  `data_ressarcimento` date DEFAULT NULL,
  `data_solicitacao` datetime DEFAULT NULL,
  `descricao_class_comercial` varchar(255) DEFAULT NULL,
  `descricao_fornecedor` varchar(255) DEFAULT NULL,
  `descricao_motivo` text DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `id_class_comercial` varchar(10) DEFAULT NULL,
  `id_colaborador` bigint(20) DEFAULT NULL,
  `id_fornecedor` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `nome_colaborador` varchar(255) DEFAULT NULL,
  `nome_solicitante` varchar(255) DEFAULT NULL,
  `nome_uc` varchar(255) DEFAULT NULL,
  `observacao_laudo` text DEFAULT NULL,
  `procedente` tinyint(1) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `responsavel_assistencia` varchar(255) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  `ti` varchar(255) DEFAULT NULL,
  `tipo_ressarcimento` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `laudo_tensao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data` datetime DEFAULT NULL,
  `data_final` date DEFAULT NULL,
  `data_inicial` date DEFAULT NULL,
  `data_solicitacao` datetime DEFAULT NULL,
  `descricao_class_comercial` varchar(255) DEFAULT NULL,
  `descricao_motivo` text DEFAULT NULL,
  `drc` decimal(15,4) DEFAULT NULL,
  `drcm` decimal(15,4) DEFAULT NULL,
  `drp` decimal(15,4) DEFAULT NULL,
  `drpm` decimal(15,4) DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `id_class_comercial` varchar(10) DEFAULT NULL,
  `id_colaborador` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `intervalo` decimal(15,4) DEFAULT NULL,
  `leitura` decimal(15,4) DEFAULT NULL,
  `nome_colaborador` varchar(255) DEFAULT NULL,
  `nome_solicitante` varchar(255) DEFAULT NULL,
  `nome_uc` varchar(255) DEFAULT NULL,
  `observacao` text DEFAULT NULL,
  `procedente` tinyint(1) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `protocolo_sub` bigint(20) DEFAULT NULL,
  `ti` varchar(255) DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `laudo_tensao_det` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  `eficiencia` decimal(15,4) DEFAULT NULL,
  `id_laudo` bigint(20) DEFAULT NULL,
  `id_tipo_tensao` bigint(20) DEFAULT NULL,
  `intervalo` varchar(255) DEFAULT NULL,
  `leitura` decimal(15,4) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `laudo_tensao_padrao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  `eficiencia` decimal(15,4) DEFAULT NULL,
  `leitura` decimal(15,4) DEFAULT NULL,
  `maximo` decimal(15,4) DEFAULT NULL,
  `minimo` decimal(15,4) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `log_erro` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `data_hora` datetime DEFAULT NULL,
  `id_usuario` int(11) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  `mensagem` text DEFAULT NULL,
  `comando_sql` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `log_rastreamento` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `data_hora` datetime DEFAULT NULL,
  `id_usuario` int(11) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `logra_bairro` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora_usuario` datetime DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `descricao_distrito` varchar(255) DEFAULT NULL,
  `descricao_municipio` varchar(255) DEFAULT NULL,
  `descricao_uf` varchar(255) DEFAULT NULL,
  `id_distrito` bigint(20) DEFAULT NULL,
  `id_fatwin` bigint(20) DEFAULT NULL,
  `id_municipio` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `logra_distrito` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora_usuario` datetime DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `descricao_municipio` varchar(255) DEFAULT NULL,
  `descricao_uf` varchar(255) DEFAULT NULL,
  `id_fatwin` bigint(20) DEFAULT NULL,
  `id_municipio` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `logra_municipio` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora_usuario` datetime DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `descricao_uf` varchar(255) DEFAULT NULL,
  `id_fatwin` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `logra_rua` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `cep` varchar(255) DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `descricao_bairro` varchar(255) DEFAULT NULL,
  `descricao_completa` varchar(255) DEFAULT NULL,
  `descricao_distrito` varchar(255) DEFAULT NULL,
  `descricao_municipio` varchar(255) DEFAULT NULL,
  `descricao_uf` varchar(255) DEFAULT NULL,
  `id_bairro` bigint(20) DEFAULT NULL,
  `id_distrito` bigint(20) DEFAULT NULL,
  `id_fatwin` bigint(20) DEFAULT NULL,
  `id_municipio` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `regiao_rural` varchar(255) DEFAULT NULL,
  `regiao_urbana` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `matricula` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `medidor_divergente` (
  `data_hora_usuario` datetime DEFAULT NULL,
  `id_medidor_atual` bigint(20) DEFAULT NULL,
  `id_medidor_encontrado` bigint(20) DEFAULT NULL,
  `id_medidor_novo` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `observacao` text DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `medidor_motivo` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `modelos_cartas` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  `descricao_modelos_cartas_tipos` varchar(255) DEFAULT NULL,
  `modelo_rtf` longtext DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `motivo_estorno_exclusao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `motivo_indeferimento` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  `id_aneel` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `motivo_reprovacao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `nacionalidade` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `nf` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ano_mes` bigint(20) DEFAULT NULL,
  `ano_mes_referencia` bigint(20) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `cfop` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `constante_medidor` decimal(15,4) DEFAULT NULL,
  `cpf_cnpj` varchar(255) DEFAULT NULL,
  `data_apresentacao` datetime DEFAULT NULL,
  `data_leitura_anterior` datetime DEFAULT NULL,
  `data_leitura_atual` datetime DEFAULT NULL,
  `data_leitura_proxima` datetime DEFAULT NULL,
  `data_pagamento` datetime DEFAULT NULL,
  `data_vencimento` datetime DEFAULT NULL,
  `dec_meta` decimal(15,4) DEFAULT NULL,
  `dec_realizado` decimal(15,4) DEFAULT NULL,
  `descricao_bairro` varchar(255) DEFAULT NULL,
  `descricao_banco_faturamento` varchar(255) DEFAULT NULL,
  `descricao_cidade` varchar(255) DEFAULT NULL,
  `descricao_classe` varchar(255) DEFAULT NULL,
  `descricao_logradouro` varchar(255) DEFAULT NULL,
  `dic_meta` decimal(15,4) DEFAULT NULL,
  `dic_realizado` decimal(15,4) DEFAULT NULL,
  `dmic_meta` decimal(15,4) DEFAULT NULL,
  `dmic_realizado` decimal(15,4) DEFAULT NULL,
  `fase` varchar(255) DEFAULT NULL,
  `fec_meta` decimal(15,4) DEFAULT NULL,
  `fec_realizado` decimal(15,4) DEFAULT NULL,
  `fic_meta` decimal(15,4) DEFAULT NULL,
  `fic_realizado` decimal(15,4) DEFAULT NULL,
  `id_classe` bigint(20) DEFAULT NULL,
  `id_ocorrencia` bigint(20) DEFAULT NULL,
  `id_rota` bigint(20) DEFAULT NULL,
  `id_sequencia` bigint(20) DEFAULT NULL,
  `id_tarifa` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `leitura_anterior` decimal(15,4) DEFAULT NULL,
  `leitura_anterior_reativo` decimal(15,4) DEFAULT NULL,
  `leitura_atual` decimal(15,4) DEFAULT NULL,
  `leitura_atual_reativo` decimal(15,4) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `numero_medidor` varchar(255) DEFAULT NULL,
  `numero_nf` bigint(20) DEFAULT NULL,
  `rg_ie` varchar(255) DEFAULT NULL,
  `tensao` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `valor_total` decimal(15,4) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `nf_itens` (
  `consumo_faturado_qtdade` decimal(15,4) DEFAULT NULL,
  `consumo_faturado_valor` decimal(15,4) DEFAULT NULL,
  `consumo_lido_qtdade` decimal(15,4) DEFAULT NULL,
  `consumo_reativo_qtdade` decimal(15,4) DEFAULT NULL,
  `id_nf` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ocorrencia` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ocorrencia_causa` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ocorrencia_servicos` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `ativo` tinyint(1) DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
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

CREATE TABLE `os` (
  `id` bigint(20) NOT NULL,
  `acao` text DEFAULT NULL,
  `consumidor_novo_socio` decimal(18,4) DEFAULT NULL,
  `data` datetime DEFAULT NULL,
  `data_agendamento` datetime DEFAULT NULL,
  `data_atend_alocacao` datetime DEFAULT NULL,
  `data_atend_chegada` date DEFAULT NULL,
  `data_atend_desalocacao` datetime DEFAULT NULL,
  `data_atend_fim` datetime DEFAULT NULL,
  `data_atend_fim_previsto` date DEFAULT NULL,
  `data_atend_liberado_inicio` datetime DEFAULT NULL,
  `data_atend_localizacao` date DEFAULT NULL,
  `data_cancelamento` datetime DEFAULT NULL,
  `data_conclusao` datetime DEFAULT NULL,
  `data_desligamento` datetime DEFAULT NULL,
  `data_encaminhamento` date DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_ocorrencia` datetime DEFAULT NULL,
  `data_prevista_religamento` datetime DEFAULT NULL,
  `data_projeto` datetime DEFAULT NULL,
  `data_reprovacao` datetime DEFAULT NULL,
  `descr_class_comercial` varchar(255) DEFAULT NULL,
  `descricao_motivo` text DEFAULT NULL,
  `ds_tipo_conclusao_os` varchar(255) DEFAULT NULL,
  `forma_abertura` varchar(255) DEFAULT NULL,
  `forma_contato` varchar(255) DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `id_class_comercial` varchar(10) DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `id_medidor` bigint(20) DEFAULT NULL,
  `id_motivo` bigint(20) DEFAULT NULL,
  `id_reclamante` bigint(20) DEFAULT NULL,
  `id_sub` bigint(20) DEFAULT NULL,
  `id_sub_parent` bigint(20) DEFAULT NULL,
  `id_tipo_conclusao_os` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `img_agendamento` varchar(255) DEFAULT NULL,
  `img_atend_liberado` varchar(255) DEFAULT NULL,
  `img_prazo` varchar(255) DEFAULT NULL,
  `img_projeto` varchar(255) DEFAULT NULL,
  `img_reprovacao` varchar(255) DEFAULT NULL,
  `img_veiculo` varchar(255) DEFAULT NULL,
  `mediacao` text DEFAULT NULL,
  `medidor_constante` decimal(18,4) DEFAULT NULL,
  `medidor_corrente` varchar(255) DEFAULT NULL,
  `medidor_lacre` varchar(255) DEFAULT NULL,
  `medidor_lacre_caixa` varchar(255) DEFAULT NULL,
  `medidor_leitura_kwh` decimal(18,4) DEFAULT NULL,
  `medidor_marca` varchar(255) DEFAULT NULL,
  `medidor_modelo` varchar(255) DEFAULT NULL,
  `medidor_num_digitos` varchar(255) DEFAULT NULL,
  `medidor_numero` varchar(255) DEFAULT NULL,
  `medidor_outros_lacres` varchar(255) DEFAULT NULL,
  `medidor_tensao` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `prazo` bigint(20) DEFAULT NULL,
  `sequencia_os` bigint(20) NOT NULL AUTO_INCREMENT,
  `solicitante` varchar(255) DEFAULT NULL,
  `status` varchar(255) DEFAULT NULL,
  `status_sub` varchar(255) DEFAULT NULL,
  `ti` varchar(255) DEFAULT NULL,
  `tipo_fase` varchar(255) DEFAULT NULL,
  `uc` varchar(255) DEFAULT NULL,
  `uc_nova_ligacao` decimal(18,4) DEFAULT 0,
  `unidade` varchar(255) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  `kw` decimal(15,4) DEFAULT NULL,
  PRIMARY KEY (`sequencia_os`),
  KEY `idx_os` (`id`,`id_sub`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_agenda` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora` datetime DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  `tempo` decimal(18,4) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_agenda_equipe` (
  `descricao_equipe` varchar(255) DEFAULT NULL,
  `id_colaborador` bigint(20) DEFAULT NULL,
  `id_equipe` bigint(20) DEFAULT NULL,
  `id_os_agenda` bigint(20) DEFAULT NULL,
  `nome_colaborador` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_agenda_notas` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora` datetime DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `id_os_agenda` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_agenda_veiculo` (
  `descricao` text DEFAULT NULL,
  `id_os_agenda` bigint(20) DEFAULT NULL,
  `id_veiculo` bigint(20) DEFAULT NULL,
  `indicativo` varchar(255) DEFAULT NULL,
  `placa` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_agenda_veiculos` (
  `id_os_agenda` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_cancelamento` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora` datetime DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `motivo` text DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `solicitante` varchar(255) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_conclusao` (
  `id` bigint(20) DEFAULT NULL,
  `data` datetime DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `descr_class_comercial` varchar(255) DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `id_class_comercial` varchar(10) DEFAULT NULL,
  `id_medidor` bigint(20) DEFAULT NULL,
  `id_medidor_anterior` bigint(20) DEFAULT NULL,
  `id_ramal` bigint(20) DEFAULT NULL,
  `id_ramal_anterior` bigint(20) DEFAULT NULL,
  `id_sub` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `justificativa` varchar(255) DEFAULT NULL,
  `medidor_anterior_leitura_kwh` decimal(18,4) DEFAULT NULL,
  `medidor_capacidade` varchar(255) DEFAULT NULL,
  `medidor_constante` decimal(18,4) DEFAULT NULL,
  `medidor_corrente` varchar(255) DEFAULT NULL,
  `medidor_lacre` varchar(255) DEFAULT NULL,
  `medidor_lacre_caixa` varchar(255) DEFAULT NULL,
  `medidor_leitura_kwh` decimal(18,4) DEFAULT NULL,
  `medidor_marca` varchar(255) DEFAULT NULL,
  `medidor_modelo` varchar(255) DEFAULT NULL,
  `medidor_num_digitos` varchar(255) DEFAULT NULL,
  `medidor_numero` varchar(255) DEFAULT NULL,
  `medidor_outros_lacres` varchar(255) DEFAULT NULL,
  `medidor_tensao` varchar(255) DEFAULT NULL,
  `procedente` tinyint(1) DEFAULT NULL,
  KEY `idx_os` (`id`,`id_sub`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_conclusao_colaborador` (
  `id` bigint(20) DEFAULT NULL,
  `id_colaborador` bigint(20) DEFAULT NULL,
  `id_sub` bigint(20) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  KEY `idx_os` (`id`,`id_sub`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_historico` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data` datetime DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `id_atendimento` bigint(20) DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `id_reclamante` bigint(20) DEFAULT NULL,
  `id_sub` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_parcela` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora_usuario` datetime DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `img_ctrl` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `numero_cartao` varchar(255) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `quantidade_parcelas` decimal(15,4) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  `tipo_parcela` varchar(255) DEFAULT NULL,
  `titular_cartao` varchar(255) DEFAULT NULL,
  `valor_entrada` decimal(15,4) DEFAULT NULL,
  `valor_parcelado` decimal(15,4) DEFAULT NULL,
  `valor_total_divida` decimal(15,4) DEFAULT NULL,
  `zlc` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_parcela_det` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_pagamento` date DEFAULT NULL,
  `data_referencia_faturamento` date DEFAULT NULL,
  `descricao_banco` varchar(255) DEFAULT NULL,
  `id_banco` bigint(20) DEFAULT NULL,
  `id_parcela` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `numero_parcela` decimal(18,4) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  `valor_pago` decimal(15,4) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_parcela_nf` (
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_pagamento` date DEFAULT NULL,
  `descricao_banco` varchar(255) DEFAULT NULL,
  `id_banco` bigint(20) DEFAULT NULL,
  `id_parcela` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `mesano` varchar(255) DEFAULT NULL,
  `numero_nf` bigint(20) DEFAULT NULL,
  `origem_nf` varchar(255) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_reprovacao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora` datetime DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `motivo` text DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `os_reprovacao_motivo` (
  `descricao_motivo` text DEFAULT NULL,
  `id_motivo` bigint(20) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ouvidoria` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `acao` text DEFAULT NULL,
  `conclusao` text DEFAULT NULL,
  `data_cancelamento` datetime DEFAULT NULL,
  `data_conclusao` datetime DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_inclusao` datetime DEFAULT NULL,
  `data_prazo` datetime DEFAULT NULL,
  `descricao_classificacao_comercial` text DEFAULT NULL,
  `descricao_ouvidoria_forma` varchar(255) DEFAULT NULL,
  `descricao_ouvidoria_origem` varchar(255) DEFAULT NULL,
  `forma_email` varchar(255) DEFAULT NULL,
  `forma_email_assunto` varchar(255) DEFAULT NULL,
  `forma_email_data` date DEFAULT NULL,
  `forma_nome` varchar(255) DEFAULT NULL,
  `forma_outros` varchar(255) DEFAULT NULL,
  `forma_telefone` varchar(255) DEFAULT NULL,
  `id_classificacao_comercial` varchar(10) DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `id_ouvidora_forma` bigint(20) DEFAULT NULL,
  `id_ouvidoria_origem` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `img_ctrl` varchar(255) DEFAULT NULL,
  `mediacao` text DEFAULT NULL,
  `nome_consumidor` varchar(255) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  `procedente` tinyint(1) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `protocolo_nivel_um` tinyint(1) DEFAULT NULL,
  `protocolo_sub` bigint(20) DEFAULT NULL,
  `quantidade_adiamento` decimal(15,4) DEFAULT 0,
  `relato` varchar(255) DEFAULT NULL,
  `status` varchar(255) DEFAULT NULL,
  `status_enc` varchar(255) DEFAULT NULL,
  `status_sub` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ouvidoria_adiamento` (
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_prazo_anterior` datetime DEFAULT NULL,
  `data_prazo_novo` datetime DEFAULT NULL,
  `id_ouvidoria` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  `observacao` text DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ouvidoria_conclusao` (
  `conclusao` text DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_movimento` datetime DEFAULT NULL,
  `id_ouvidoria` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ouvidoria_controle` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_movimento` datetime DEFAULT NULL,
  `descricao_ouvidoria_controle_tipos` text DEFAULT NULL,
  `id_ouvidoria` bigint(20) DEFAULT NULL,
  `id_ouvidoria_controle_tipos` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `motivo` text DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ouvidoria_controle_tipos` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ouvidoria_encaminhamento` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_inicio` datetime DEFAULT NULL,
  `data_limite` datetime DEFAULT NULL,
  `data_notificacao` datetime DEFAULT NULL,
  `data_termino` datetime DEFAULT NULL,
  `descricao_ouvidoria_setor` varchar(255) DEFAULT NULL,
  `descricao_ouvidoria_usuario` varchar(255) DEFAULT NULL,
  `id_ouvidoria_controle` bigint(20) DEFAULT NULL,
  `id_ouvidoria_controle_ouvidoria` bigint(20) DEFAULT NULL,
  `id_ouvidoria_setor` bigint(20) DEFAULT NULL,
  `id_ouvidoria_usuario` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  `observacao` text DEFAULT NULL,
  `quantidade_notificacao` decimal(15,4) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ouvidoria_origem` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ouvidoria_os` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora_usuario` datetime DEFAULT NULL,
  `id_ouvidoria` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  `os_protocolo` decimal(18,4) DEFAULT NULL,
  `os_protocolo_sub` decimal(18,4) DEFAULT NULL,
  `os_sequencia` decimal(18,4) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ouvidoria_setor` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `ouvidoria_usuario_setor` (
  `descricao_ouvidoria_setor` varchar(255) DEFAULT NULL,
  `id_ouvidoria_setor` bigint(20) DEFAULT NULL,
  `id_ouvidoria_usuario` bigint(20) DEFAULT NULL,
  `nome_ouvidoria_usuario` varchar(255) DEFAULT NULL,
  `setor_padrao` tinyint(1) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `reclamacao_equipamento` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_encaminhamento` datetime DEFAULT NULL,
  `data_entrega` datetime DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `descricao_equipamento` varchar(255) DEFAULT NULL,
  `descricao_fornecedor` varchar(255) DEFAULT NULL,
  `descricao_motivo` text DEFAULT NULL,
  `id_equipamento` bigint(20) DEFAULT NULL,
  `id_fornecedor` bigint(20) DEFAULT 0,
  `id_laudo` bigint(20) DEFAULT NULL,
  `id_usuario_encaminhamento` bigint(20) DEFAULT NULL,
  `id_usuario_entrega` bigint(20) DEFAULT NULL,
  `marca` varchar(255) DEFAULT NULL,
  `modelo` varchar(255) DEFAULT NULL,
  `motivo_indeferimento` text DEFAULT NULL,
  `perecivel` tinyint(1) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `responsavel_entrega` varchar(255) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  `tipo_procedencia` varchar(255) DEFAULT NULL,
  `valor_conserto` decimal(15,4) DEFAULT 0,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `reclamacao_fatwin` (
  `dt_conclusao` date DEFAULT NULL,
  `dt_solicitacao` date DEFAULT NULL,
  `procedente` tinyint(1) DEFAULT NULL,
  `resolvida` decimal(18,4) DEFAULT NULL,
  `tipo_reclamacao` decimal(18,4) DEFAULT NULL,
  `valor` decimal(15,4) DEFAULT NULL,
  `zona` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `reclamante` LIKE `consumidor`;

CREATE TABLE `registro_entrega_documento` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_inclusao` datetime DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `nome_consumidor` varchar(255) DEFAULT NULL,
  `nome_entrega` varchar(255) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `protocolo_sub` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `registro_entrega_documento_detalhe` (
  `descricao_tipo_documento` varchar(255) DEFAULT NULL,
  `id_reg_ent_doc` bigint(20) DEFAULT NULL,
  `id_tipo_documento` bigint(20) DEFAULT NULL,
  `observacao` text DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `rel_medidores` (
  `id` bigint(20) DEFAULT NULL,
  `data` datetime DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `descr_class_comercial` varchar(255) DEFAULT NULL,
  `id_class_comercial` varchar(10) DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `id_medidor` bigint(20) DEFAULT NULL,
  `id_sub` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `quantidade` decimal(15,4) DEFAULT NULL,
  `ti` varchar(255) DEFAULT NULL,
  `tipo_fase` varchar(255) DEFAULT NULL,
  `tipo_medidor` varchar(255) DEFAULT NULL,
  KEY `idx_os` (`id`,`id_sub`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `rota` (
  `id` bigint(20) NOT NULL,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `solicitacao_medidor` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `data_solicitacao_medidor` datetime DEFAULT NULL,
  `descr_class_comercial` varchar(255) DEFAULT NULL,
  `fase_medidor` varchar(255) DEFAULT NULL,
  `id_class_comercial` varchar(10) DEFAULT NULL,
  `numero_medidor` varchar(255) DEFAULT NULL,
  `numero_serie_medidor` varchar(255) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL,
  `sequencia_os` bigint(20) DEFAULT NULL,
  `solicitante` varchar(255) DEFAULT NULL,
  `sub_protocolo` bigint(20) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tarifa` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tarifa_classe` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `codigo_sub_classe` varchar(20) DEFAULT NULL,
  `descricao_sub_classe` varchar(255) DEFAULT NULL,
  `id_classe` int(11) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tarifa_social` (
  `id_consumidor` bigint(20) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tdist` (
  `COD_SIG_R` bigint(20) DEFAULT NULL,
  `SIGLA` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `temp_agrupa` (
  `evento_auditoria` varchar(255) DEFAULT NULL,
  `id_agrupamento` bigint(20) DEFAULT NULL,
  `protocolo` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `temp_convenio` (
  `nome` varchar(255) DEFAULT NULL,
  `matricula` varchar(40) DEFAULT NULL,
  `unid_id` int(11) DEFAULT NULL,
  `dt_ini` date DEFAULT '0000-00-00',
  `dt_fim` date DEFAULT '0000-00-00',
  `dt_removido` date DEFAULT '0000-00-00',
  `zlc` varchar(50) NOT NULL DEFAULT '',
  `valor` double(12,2) DEFAULT 0.00,
  `sit` varchar(10) DEFAULT NULL,
  `convenio` varchar(10) DEFAULT NULL,
  `descri` varchar(255) DEFAULT NULL,
  `codigo_convenio` bigint(20) DEFAULT NULL,
  `consreg_fatwin` bigint(20) DEFAULT NULL,
  `data_adesao_convenio` date DEFAULT NULL,
  `data_cadastro` date DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `nome_computador` varchar(255) DEFAULT NULL,
  `telefone` varchar(255) DEFAULT NULL,
  `unid_id_fatwin` varchar(255) DEFAULT NULL,
  `valor_convenio` decimal(15,4) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tensao` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `tensao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tipo_conclusao_os` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tipo_documento` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `descricao` text DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tmp_impressao_nf` (
  `numero_nf` int(11) DEFAULT NULL,
  `cfop` varchar(10) DEFAULT NULL,
  `id_uc` varchar(30) DEFAULT NULL,
  `agencia` varchar(20) DEFAULT NULL,
  `cc` varchar(20) DEFAULT NULL,
  `valor_total` double DEFAULT NULL,
  `id_classe` int(11) DEFAULT NULL,
  `data_vencimento` date DEFAULT NULL,
  `banco_faturamento` varchar(255) DEFAULT NULL,
  `ano_mes` varchar(10) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `logradouro` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `cep` varchar(10) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `cidade` varchar(255) DEFAULT NULL,
  `uf` varchar(2) DEFAULT NULL,
  `data_apresentacao` date DEFAULT NULL,
  `data_proxima_leitura` date DEFAULT NULL,
  `data_leitura` date DEFAULT NULL,
  `data_leitura_anterior` date DEFAULT NULL,
  `numero_medidor` varchar(30) DEFAULT NULL,
  `constante_medidor` int(11) DEFAULT NULL,
  `fase` varchar(10) DEFAULT NULL,
  `codigo_hash` varchar(255) DEFAULT NULL,
  `leitura_atual` int(11) DEFAULT NULL,
  `descricao_classe` varchar(255) DEFAULT NULL,
  `consumo_faturado` int(11) DEFAULT NULL,
  `consumo_lido` int(11) DEFAULT NULL,
  `leitura_anterior` int(11) DEFAULT NULL,
  `consumo_fora_ponta` int(11) DEFAULT NULL,
  `base_calculo_icms` double DEFAULT NULL,
  `aliquota_icms` double DEFAULT NULL,
  `base_calculo_icms1` double DEFAULT NULL,
  `aliquota_icms1` double DEFAULT NULL,
  `valor_pis` double DEFAULT NULL,
  `valor_cofins` double DEFAULT NULL,
  `dias_consumo` int(11) DEFAULT NULL,
  `valor_diario` double DEFAULT NULL,
  `media_consumo_diario` double DEFAULT NULL,
  `maior_consumo` double DEFAULT NULL,
  `media_consumo_3_meses` double DEFAULT NULL,
  `ocorrencia` varchar(255) DEFAULT NULL,
  `cod_barra` varchar(255) DEFAULT NULL,
  `dv_cod_barra` varchar(1) DEFAULT NULL,
  `mensagem` varchar(255) DEFAULT NULL,
  `valor_pendente` double DEFAULT NULL,
  `total_pendente` double DEFAULT NULL,
  `dec_meta` double DEFAULT NULL,
  `dec_realizado` double DEFAULT NULL,
  `fec_meta` double DEFAULT NULL,
  `fec_realizado` double DEFAULT NULL,
  `dic_meta` double DEFAULT NULL,
  `dic_realizado` double DEFAULT NULL,
  `fic_meta` double DEFAULT NULL,
  `fic_realizado` double DEFAULT NULL,
  `dmic_meta` double DEFAULT NULL,
  `dmic_realizado` double DEFAULT NULL,
  `mes_ano_referencia` varchar(10) DEFAULT NULL,
  `cpf_cnpj` varchar(20) DEFAULT NULL,
  `rg_ie` varchar(30) DEFAULT NULL,
  `tensao` varchar(10) DEFAULT NULL,
  `tarifa` varchar(50) DEFAULT NULL,
  `leitura_kvarh_anterior` int(11) DEFAULT NULL,
  `leitura_kvarh_atual` int(11) DEFAULT NULL,
  `consumo_kvarh` int(11) DEFAULT NULL,
  `retencao_irpj` double DEFAULT NULL,
  `retencao_pis` double DEFAULT NULL,
  `retencao_csll` double DEFAULT NULL,
  `retencao_cofins` double DEFAULT NULL,
  `valor_liquido` double DEFAULT NULL,
  `segunda_via` int(11) DEFAULT NULL,
  `nome_maquina` varchar(255) DEFAULT NULL,
  `composicao_energia` double DEFAULT NULL,
  `composicao_transmissao` double DEFAULT NULL,
  `composicao_distribuicao` double DEFAULT NULL,
  `composicao_encargos_setoriais` double DEFAULT NULL,
  `composicao_outros` double DEFAULT NULL,
  `itens` text DEFAULT NULL,
  `valor_icms1` double DEFAULT NULL,
  `id_sequencia` varchar(20) DEFAULT NULL,
  `id_rota` varchar(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tmp_rel_croqui` (
  `bobina_corrente` varchar(255) DEFAULT NULL,
  `condutor1` varchar(255) DEFAULT NULL,
  `condutor2` varchar(255) DEFAULT NULL,
  `disjuntor` varchar(255) DEFAULT NULL,
  `fabricante1` varchar(255) DEFAULT NULL,
  `fabricante2` varchar(255) DEFAULT NULL,
  `grandeza_medida` varchar(255) DEFAULT NULL,
  `tipo_fases` varchar(255) DEFAULT NULL,
  `tipo_medidor` varchar(255) DEFAULT NULL,
  `tipo_padrao_medicao` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tmp_rel_os_det` (
  `aberta` decimal(18,4) DEFAULT NULL,
  `cancelada` decimal(18,4) DEFAULT NULL,
  `concluida` decimal(18,4) DEFAULT NULL,
  `descr_class_comercial` varchar(255) DEFAULT NULL,
  `id_class_comercial` varchar(10) DEFAULT NULL,
  `perc_aberta` decimal(15,4) DEFAULT NULL,
  `perc_cancelada` decimal(15,4) DEFAULT NULL,
  `perc_concluida` decimal(15,4) DEFAULT NULL,
  `perc_total` decimal(15,4) DEFAULT NULL,
  `total` decimal(18,4) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `uc` (
  `id` bigint(20) NOT NULL AUTO_INCREMENT,
  `agencia` varchar(255) DEFAULT NULL,
  `aliquota_diferente` decimal(15,4) DEFAULT NULL,
  `aparelho_saude` tinyint(1) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `bairro_entrega` varchar(255) DEFAULT NULL,
  `celular` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `cep_entrega` varchar(255) DEFAULT NULL,
  `cidade` varchar(255) DEFAULT NULL,
  `cidade_entrega` varchar(255) DEFAULT NULL,
  `codigo_cnae` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `complemento_entrega` varchar(255) DEFAULT NULL,
  `conjuge_fatura` varchar(255) DEFAULT '0',
  `conjunto` varchar(255) DEFAULT NULL,
  `conta_corrente` varchar(255) DEFAULT NULL,
  `cpf_cnpj` varchar(255) DEFAULT NULL,
  `data_cadastro` datetime DEFAULT NULL,
  `data_contrato_demanda` date DEFAULT NULL,
  `data_corte` date DEFAULT NULL,
  `data_desligamento` date DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  `data_ligacao` datetime DEFAULT NULL,
  `demanda_contratada` varchar(255) DEFAULT NULL,
  `demanda_contratada_fp` varchar(255) DEFAULT NULL,
  `demanda_contratada_ponta` varchar(255) DEFAULT NULL,
  `descricao_banco` varchar(255) DEFAULT NULL,
  `descricao_classe` varchar(255) DEFAULT NULL,
  `descricao_classe_tar` varchar(255) DEFAULT NULL,
  `descricao_cnae` varchar(255) DEFAULT NULL,
  `descricao_nacionalidade` varchar(255) DEFAULT NULL,
  `dia_vencimento` varchar(255) DEFAULT NULL,
  `distrito` varchar(255) DEFAULT NULL,
  `distrito_entrega` varchar(255) DEFAULT NULL,
  `endereco` varchar(255) DEFAULT NULL,
  `endereco_entrega` varchar(255) DEFAULT NULL,
  `estado_civil` varchar(255) DEFAULT NULL,
  `fase_ligacao` varchar(255) DEFAULT NULL,
  `fax` varchar(255) DEFAULT NULL,
  `grupo` varchar(255) DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `id_agrupamento` bigint(20) DEFAULT NULL,
  `id_banco` bigint(20) DEFAULT NULL,
  `id_cidade` bigint(20) DEFAULT NULL,
  `id_classe` bigint(20) DEFAULT NULL,
  `id_classe_tarifaria` bigint(20) DEFAULT NULL,
  `id_cnae` bigint(20) DEFAULT NULL,
  `id_consumidor` bigint(20) DEFAULT NULL,
  `id_endereco` bigint(20) DEFAULT NULL,
  `id_endereco_entrega` bigint(20) DEFAULT NULL,
  `id_medidor` bigint(20) DEFAULT NULL,
  `id_nacionalidade` bigint(20) DEFAULT NULL,
  `id_ramal` bigint(20) DEFAULT NULL,
  `id_uc_agrupamento` bigint(20) DEFAULT NULL,
  `id_usuario` bigint(20) DEFAULT NULL,
  `ie` varchar(255) DEFAULT NULL,
  `isento_iluminacao` varchar(255) DEFAULT NULL,
  `latitude` varchar(255) DEFAULT NULL,
  `longitude` varchar(255) DEFAULT NULL,
  `lote` varchar(255) DEFAULT NULL,
  `lote_entrega` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `numero_entrega` varchar(255) DEFAULT NULL,
  `numero_medidor` varchar(255) DEFAULT NULL,
  `orgao_expedicao` varchar(255) DEFAULT NULL,
  `pagamento_duvidoso` varchar(255) DEFAULT NULL,
  `pagamento_governo` varchar(255) DEFAULT NULL,
  `qh` varchar(255) DEFAULT NULL,
  `quadra` varchar(255) DEFAULT NULL,
  `quadra_entrega` varchar(255) DEFAULT NULL,
  `regiao` varchar(255) DEFAULT NULL,
  `registro_imovel` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `rota` decimal(18,4) DEFAULT NULL,
  `sequencia` bigint(20) DEFAULT NULL,
  `situacao` varchar(255) DEFAULT NULL,
  `telefone` varchar(255) DEFAULT NULL,
  `tensao` varchar(255) DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL,
  `tipo_fase` varchar(255) DEFAULT NULL,
  `tipo_ligacao` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `uf_entrega` varchar(255) DEFAULT NULL,
  `unid_id_fatwin` varchar(255) DEFAULT NULL,
  `vencimento_prox_mes` varchar(255) DEFAULT NULL,
  `vip_comercial` varchar(255) DEFAULT NULL,
  `vip_tecnico` varchar(255) DEFAULT NULL,
  `zlc` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `uc_historico_auditoria` (
  `data_auditoria` datetime DEFAULT NULL,
  `evento_auditoria` varchar(255) DEFAULT NULL,
  `grupo` varchar(255) DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `id_uc` bigint(20) DEFAULT NULL,
  `id_usuario_auditoria` bigint(20) DEFAULT NULL,
  `nome_usuario_auditoria` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `uc_interface_auditoria` (
  `id_consumidor` bigint(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- The units of new connections until their order is concluded, when
-- frmOrdemServicoConclusaoNovaLigacao moves the row to uc column by column: the columns of uc,
-- then those of the new connection.
CREATE TABLE `uc_nova_ligacao` LIKE `uc`;
ALTER TABLE `uc_nova_ligacao`
  ADD `descricao_local_referencia` varchar(255) DEFAULT NULL,
  ADD `doacao_material` varchar(255) DEFAULT NULL,
  ADD `doacao_material_kit` tinyint(1) DEFAULT NULL,
  ADD `doacao_material_padrao` tinyint(1) DEFAULT NULL,
  ADD `doacao_material_ramal` tinyint(1) DEFAULT NULL,
  ADD `id_uc_referencia` bigint(20) DEFAULT NULL;

CREATE TABLE `uc_transf` (
  `id` bigint(20) DEFAULT NULL,
  `cpf_cnpj` varchar(255) DEFAULT NULL,
  `grupo` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `rota` decimal(18,4) DEFAULT NULL,
  `sequencia` bigint(20) DEFAULT NULL,
  `tipo_reg` varchar(255) DEFAULT NULL,
  `zlc` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- The audit copies: the columns of their table in the same order, as CREATE TABLE ... SELECT *
-- copies them (no keys; the AUTO_INCREMENT column becomes NOT NULL DEFAULT 0), then the audit
-- columns: <table>_auditoria those that SalvarAuditoria writes, e_<table> (the reversal/deletion
-- copies of frmOrdensServicosEstorno) those that its INSERT writes after <table>.*.
SET @auditoria = 'ADD `id_auditoria` bigint(20) NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ADD `data_auditoria` datetime DEFAULT NULL, ADD `evento_auditoria` varchar(1) DEFAULT NULL,
  ADD `protocolo` bigint(20) DEFAULT NULL, ADD `sub_protocolo` int(11) DEFAULT NULL,
  ADD `id_class_comercial` varchar(20) DEFAULT NULL, ADD `id_usuario_auditoria` int(11) DEFAULT NULL,
  ADD `nome_usuario_auditoria` varchar(255) DEFAULT NULL';
SET @estorno = 'ADD `id_auditoria` bigint(20) NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ADD `data_auditoria` datetime DEFAULT NULL, ADD `evento_auditoria` varchar(20) DEFAULT NULL,
  ADD `id_motivo_estorno_exclusao` bigint(20) DEFAULT NULL,
  ADD `ds_motivo_estorno_exclusao` varchar(255) DEFAULT NULL,
  ADD `ds_motivo_estorno_exclusao_outros` text DEFAULT NULL,
  ADD `id_usuario_auditoria` bigint(20) DEFAULT NULL, ADD `nome_usuario_auditoria` varchar(255) DEFAULT NULL';
CREATE TABLE `consumidor_auditoria` SELECT * FROM `consumidor` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `consumidor_auditoria` ', @auditoria);
CREATE TABLE `uc_auditoria` SELECT * FROM `uc` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `uc_auditoria` ', @auditoria);
CREATE TABLE `e_afericao_medidor_laudo` SELECT * FROM `afericao_medidor_laudo` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_afericao_medidor_laudo` ', @estorno);
CREATE TABLE `e_analise_perturbacao` SELECT * FROM `analise_perturbacao` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_analise_perturbacao` ', @estorno);
CREATE TABLE `e_comunicacao` SELECT * FROM `comunicacao` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_comunicacao` ', @estorno);
CREATE TABLE `e_laudo_dano_eletrico` SELECT * FROM `laudo_dano_eletrico` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_laudo_dano_eletrico` ', @estorno);
CREATE TABLE `e_laudo_tensao` SELECT * FROM `laudo_tensao` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_laudo_tensao` ', @estorno);
CREATE TABLE `e_laudo_tensao_det` SELECT * FROM `laudo_tensao_det` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_laudo_tensao_det` ', @estorno);
CREATE TABLE `e_os` SELECT * FROM `os` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os` ', @estorno);
CREATE TABLE `e_os_agenda` SELECT * FROM `os_agenda` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_agenda` ', @estorno);
CREATE TABLE `e_os_agenda_equipe` SELECT * FROM `os_agenda_equipe` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_agenda_equipe` ', @estorno);
CREATE TABLE `e_os_agenda_notas` SELECT * FROM `os_agenda_notas` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_agenda_notas` ', @estorno);
CREATE TABLE `e_os_agenda_veiculo` SELECT * FROM `os_agenda_veiculo` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_agenda_veiculo` ', @estorno);
CREATE TABLE `e_os_cancelamento` SELECT * FROM `os_cancelamento` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_cancelamento` ', @estorno);
CREATE TABLE `e_os_conclusao` SELECT * FROM `os_conclusao` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_conclusao` ', @estorno);
CREATE TABLE `e_os_conclusao_colaborador` SELECT * FROM `os_conclusao_colaborador` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_conclusao_colaborador` ', @estorno);
CREATE TABLE `e_os_historico` SELECT * FROM `os_historico` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_historico` ', @estorno);
CREATE TABLE `e_os_parcela` SELECT * FROM `os_parcela` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_parcela` ', @estorno);
CREATE TABLE `e_os_parcela_det` SELECT * FROM `os_parcela_det` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_parcela_det` ', @estorno);
CREATE TABLE `e_os_parcela_nf` SELECT * FROM `os_parcela_nf` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_parcela_nf` ', @estorno);
CREATE TABLE `e_os_reprovacao` SELECT * FROM `os_reprovacao` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_reprovacao` ', @estorno);
CREATE TABLE `e_os_reprovacao_motivo` SELECT * FROM `os_reprovacao_motivo` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_os_reprovacao_motivo` ', @estorno);
CREATE TABLE `e_reclamacao_equipamento` SELECT * FROM `reclamacao_equipamento` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_reclamacao_equipamento` ', @estorno);
CREATE TABLE `e_rel_medidores` SELECT * FROM `rel_medidores` LIMIT 0;
EXECUTE IMMEDIATE CONCAT('ALTER TABLE `e_rel_medidores` ', @estorno);

-- The consumer search of frmAtendimentoComercial: one row per consumer unit (tipo_c 'U'), one
-- per consumer without a unit (tipo_c 'C', id_uc 0) and one per claimant (tipo_c 'R', id_uc 0),
-- laid out as frmReclamacaoOuvidoriaAbreAtendimento builds the same list.
CREATE SQL SECURITY INVOKER VIEW `vwpesquisa_consumidores` AS
SELECT NULL AS `img_situacao`,
       `c`.`id` AS `id_consumidor`,
       `c`.`nome` AS `nome_consumidor`,
       `c`.`cpf_cnpj` AS `cpf_cnpj_consumidor`,
       `c`.`rg` AS `rg_consumidor`,
       `c`.`data_nascimento`,
       IFNULL(`u`.`id`, 0) AS `id_uc`,
       CONCAT(LEFT(`u`.`zlc`, 3), '.', MID(`u`.`zlc`, 4, 2), '.', RIGHT(`u`.`zlc`, 6)) AS `zlc`,
       `u`.`nome` AS `nome_uc`,
       `u`.`numero_medidor`,
       `u`.`cpf_cnpj` AS `cpf_cnpj_uc`,
       `u`.`rg` AS `rg_uc`,
       IF(`u`.`id` IS NULL, `c`.`endereco`, `u`.`endereco`) AS `endereco`,
       IF(`u`.`id` IS NULL, `c`.`numero`, `u`.`numero`) AS `numero`,
       IF(`u`.`id` IS NULL, `c`.`cep`, `u`.`cep`) AS `cep`,
       IF(`u`.`id` IS NULL, `c`.`complemento`, `u`.`complemento`) AS `complemento`,
       IF(`u`.`id` IS NULL, `c`.`bairro`, `u`.`bairro`) AS `bairro`,
       IF(`u`.`id` IS NULL, `c`.`distrito`, `u`.`distrito`) AS `distrito`,
       IF(`u`.`id` IS NULL, `c`.`municipio`, `u`.`cidade`) AS `cidade`,
       IF(`u`.`id` IS NULL, `c`.`uf`, `u`.`uf`) AS `uf`,
       IF(`u`.`id` IS NULL, 'N', `u`.`situacao`) AS `situacao`,
       IF(`u`.`id` IS NULL, 'C', 'U') AS `tipo_c`,
       `u`.`rota`,
       `u`.`sequencia`,
       `c`.`matricula`,
       `u`.`data_ligacao`
  FROM `consumidor` `c`
  LEFT JOIN `uc` `u` ON `u`.`id_consumidor` = `c`.`id`
UNION ALL
SELECT NULL, `id`, `nome`, `cpf_cnpj`, `rg`, `data_nascimento`, 0, NULL, NULL, NULL, NULL, NULL,
       `endereco`, `numero`, `cep`, `complemento`, `bairro`, `distrito`, `municipio`, `uf`, 'N', 'R',
       NULL, NULL, `matricula`, NULL
  FROM `reclamante`;
