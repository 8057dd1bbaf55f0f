-- The company database that Empresa.BancoDeDados names: its naturezas de operação (E entrada, S saída).
CREATE TABLE Natureza (descrição TEXT, EntrSaída TEXT);
INSERT INTO Natureza VALUES
    ('Compra para Comercialização', 'E'),
    ('Devolução de Venda', 'E'),
    ('Venda de Mercadoria', 'S'),
    ('Devolução de Compra', 'S');
