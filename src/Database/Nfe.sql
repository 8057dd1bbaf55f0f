-- Nfe01.mdb and Nfe02.mdb: the rules (SitTributaria, empty at first) and the lookup tables.
CREATE TABLE SitTributaria (CodigoNFE INTEGER PRIMARY KEY, Estado TEXT, SitTributaria TEXT,
    SitTributariaNfe TEXT, Cfop TEXT, CompoeTotal TEXT, PermiteIcms INTEGER, OperacaoPropria INTEGER,
    Mensagem1 TEXT, Mensagem2 TEXT, Pis TEXT, Cofins TEXT, Opcao1 TEXT, Opcao2 TEXT, CfopEntrada TEXT,
    Natureza TEXT, Pessoa TEXT, TipoPis TEXT, TipoCofins TEXT, SitTribIpi TEXT, ClasseEnqIpi TEXT,
    CodEnqIpi TEXT, Regime TEXT);

CREATE TABLE SitTribCfop (CodigoCfop INTEGER, DescricaoCfop TEXT, TipoCfop TEXT);
INSERT INTO SitTribCfop VALUES
    (1102, 'Compra para comercialização', 'E'),
    (1202, 'Devolução de venda de mercadoria adquirida de terceiros', 'E'),
    (2102, 'Compra para comercialização', 'E'),
    (2202, 'Devolução de venda de mercadoria adquirida de terceiros', 'E'),
    (5102, 'Venda de mercadoria adquirida de terceiros', 'S'),
    (5202, 'Devolução de compra para comercialização', 'S'),
    (6102, 'Venda de mercadoria adquirida de terceiros', 'S'),
    (6202, 'Devolução de compra para comercialização', 'S');

-- RegimeCst: 0 Regime Normal (CST), 1 Simples Nacional (CSOSN).
CREATE TABLE SitTribCst (CodigoCst TEXT, DescricaoCst TEXT, RegimeCst INTEGER);
INSERT INTO SitTribCst VALUES
    ('00', 'Tributada integralmente', 0),
    ('10', 'Tributada e com cobrança do ICMS por substituição tributária', 0),
    ('20', 'Com redução de base de cálculo', 0),
    ('40', 'Isenta', 0),
    ('41', 'Não tributada', 0),
    ('60', 'ICMS cobrado anteriormente por substituição tributária', 0),
    ('101', 'Tributada pelo Simples Nacional com permissão de crédito', 1),
    ('102', 'Tributada pelo Simples Nacional sem permissão de crédito', 1),
    ('500', 'ICMS cobrado anteriormente por substituição tributária', 1),
    ('900', 'Outros', 1);

CREATE TABLE SitTribPis (CodigoPis TEXT, DescricaoPis TEXT, TipoPis TEXT);
INSERT INTO SitTribPis VALUES
    ('01', '01 - Operação Tributável com Alíquota Básica', 'S'),
    ('06', '06 - Operação Tributável a Alíquota Zero', 'S'),
    ('07', '07 - Operação Isenta da Contribuição', 'S'),
    ('49', '49 - Outras Operações de Saída', 'S'),
    ('50', '50 - Operação com Direito a Crédito', 'E'),
    ('98', '98 - Outras Operações de Entrada', 'E');

CREATE TABLE SitTribCofins (CodigoCofins TEXT, DescricaoCofins TEXT, TipoCofins TEXT);
INSERT INTO SitTribCofins VALUES
    ('01', '01 - Operação Tributável com Alíquota Básica', 'S'),
    ('06', '06 - Operação Tributável a Alíquota Zero', 'S'),
    ('07', '07 - Operação Isenta da Contribuição', 'S'),
    ('49', '49 - Outras Operações de Saída', 'S'),
    ('50', '50 - Operação com Direito a Crédito', 'E'),
    ('98', '98 - Outras Operações de Entrada', 'E');

-- DescricaoIpi holds its code at characters 5 and 6.
CREATE TABLE SitTribIpi (CodigoIpi TEXT, DescricaoIpi TEXT, TipoIpi TEXT);
INSERT INTO SitTribIpi VALUES
    ('00', 'IPI 00 - Entrada com Recuperação de Crédito', 'E'),
    ('49', 'IPI 49 - Outras Entradas', 'E'),
    ('50', 'IPI 50 - Saída Tributada', 'S'),
    ('53', 'IPI 53 - Saída Não Tributada', 'S'),
    ('99', 'IPI 99 - Outras Saídas', 'S');
