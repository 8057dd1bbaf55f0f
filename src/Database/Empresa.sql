-- Empresa.mdb: the company, its regime (0 Regime Normal, 1 Simples Nacional: the index of
-- cmbRegime), its state and the company database (a relative name is read beside the program).
CREATE TABLE Empresa (BancoDeDados TEXT, regime INTEGER, estado TEXT);
INSERT INTO Empresa VALUES ('Emp01.mdb', 0, 'SP');
