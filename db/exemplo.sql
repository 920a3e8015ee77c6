-- MelreLia sample data: enough for the program to start. Load after schema.sql and after
-- empresa.sql has been applied in the schema fatd_exemplo (db/start-server does all three).
-- Sample user: login atendente, password atendente (stored through Crypt, ROT47).

-- Company "exemplo"; its logo is a 96x32 PNG.
INSERT INTO `fatd_exemplo`.`empresa` (`id_empresa`, `razao_social`, `fone`, `cidade`, `logotipo`)
VALUES (1, 'EMPRESA EXEMPLO DE ENERGIA', '(00) 0000-0000', 'EXEMPLO', 0x89504e470d0a1a0a0000000d494844520000006000000020080200000062a2ea030000004f4944415478daedd0b10d00200c03c14cc7748cc64e41f451aa749cf55ee022ad5dbcafad324080000102040810204002340d9427be0a10204080000102044880000102040810204002046806c89a5daf7e69a7f7be9fa10000000049454e44ae426082);

INSERT INTO `fatd_exemplo`.`configuracoes` (`nome`, `valor`) VALUES
    ('integracao.bd.fatwin', 'fatwin'),
    ('integracao.bd.medicao', 'medicao'),
    ('integracao.bd.almox', 'almox'),
    ('integracao.bd.veiculos', 'veiculos'),
    ('integracao.bd.vida', 'vida'),
    ('integracao.bd.arquivamento_eletronico', 'arquivamento'),
    ('integracao.bd.contab', 'contab'),
    ('integracao.bd.imob', 'imob'),
    ('sistema.rpt.TermoDoacao', 'TermoDoacao_PRITAVEX.rpt'),
    ('sistema.rpt.AutorizacaoDebitoCC', 'AutorizacaoDebito.rpt');

INSERT INTO `selteza`.`usuarios` (`id`, `login`, `nome`, `administrador`, `perfil_menu`, `senha`)
VALUES (1, 'atendente', 'ATENDENTE', 1, 0, '2E6?56?E6');

INSERT INTO `selteza`.`usuarios_empresas` (`id_usuario`, `empresa`, `id_permissao`, `id_sistema`)
VALUES (1, 'exemplo', 1, 7);
