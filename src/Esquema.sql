-- The rewards database (modstrBDVIP) and the security log (modstrBDSEG), in T-SQL. Run it once in
-- each of the two databases: sqlcmd -S server -d BDVIP -i Esquema.sql, and the same with -d BDSEG.
CREATE TABLE VipGpo (
    VipGpo_Cve char(3) NOT NULL PRIMARY KEY,
    VipGpo_Des varchar(80) NULL
)
GO
CREATE TABLE VipCli (
    VipCli_Cve varchar(16) NOT NULL PRIMARY KEY,
    VipCli_Cat varchar(2) NULL,
    VipCli_Nom varchar(80) NULL,
    VipCli_Dom varchar(80) NULL,
    VipCli_Col varchar(80) NULL,
    VipCli_Cp varchar(5) NULL,
    VipCli_Ciu varchar(80) NULL,
    VipCli_Edo varchar(80) NULL,
    VipCli_Tel varchar(80) NULL,
    VipCli_Cel varchar(80) NULL,
    VipCli_Ema varchar(80) NULL,
    VipCli_Gpo char(3) NULL,
    VipCli_Sex char(1) NULL,
    VipCli_EdoCiv char(1) NULL,
    VipCli_FecNac datetime NULL,
    VipCli_FecAlt datetime NULL,
    VipCli_Vec varchar(100) NULL
)
GO
CREATE TABLE VipCdx (
    VipCdx_Cve varchar(16) NOT NULL,
    VipCdx_Fec datetime NULL,
    VipCdx_Suc varchar(3) NULL,
    VipCdx_Cta varchar(6) NULL,
    VipCdx_Caj varchar(4) NULL,
    VipCdx_Fol varchar(6) NULL,
    VipCdx_Car decimal(18,2) NULL,
    VipCdx_Abo decimal(18,2) NULL,
    VipCdx_StaMan char(1) NULL,
    VipCdx_Con int IDENTITY(1,1) PRIMARY KEY
)
GO
-- The last card folio given by dbo.sp_FolioVip.
CREATE TABLE VipFol (
    VipFol_Num int NOT NULL
)
GO
INSERT INTO VipFol VALUES (0)
GO
CREATE PROCEDURE dbo.sp_FolioVip AS
UPDATE VipFol SET VipFol_Num = VipFol_Num + 1;
SELECT VipFol_Num FROM VipFol
GO
-- The columns that the forms fill in themselves (age, days, counts and sums of points) come as
-- placeholders of the type that the form writes.
CREATE VIEW vwGpo AS
SELECT VipGpo_Cve AS aCve, VipGpo_Des AS aDes, VipGpo_Des AS aOrd
FROM VipGpo
GO
CREATE VIEW vwCli AS
SELECT c.VipCli_Nom AS aOrd, c.VipCli_Cve AS aCve, c.VipCli_Cve AS aVip, c.VipCli_Cat AS aCat,
       c.VipCli_Nom AS aNom, c.VipCli_Dom AS aDom, c.VipCli_Col AS aCol, c.VipCli_Cp AS aCp,
       c.VipCli_Ciu AS aCiu, c.VipCli_Edo AS aEdo, c.VipCli_Tel AS aTel, c.VipCli_Cel AS aCel,
       c.VipCli_Ema AS aEma, c.VipCli_Gpo AS aGpo, g.VipGpo_Des AS aDesGpo, c.VipCli_Sex AS aSex,
       c.VipCli_EdoCiv AS aEdoCiv, c.VipCli_FecNac AS aFecNac, c.VipCli_FecAlt AS aFecAlt,
       0 AS aEdad, 0 AS aDias, 0 AS aDiaNac, 0 AS aMesNac,
       0 AS aNcar, 0.0 AS aCar, 0 AS aNabo, 0.0 AS aAbo, 0.0 AS aSal
FROM VipCli c LEFT JOIN VipGpo g ON g.VipGpo_Cve = c.VipCli_Gpo
GO
CREATE VIEW vwCdx AS
SELECT d.VipCdx_Con AS aOrd, d.VipCdx_Con AS aCon, d.VipCdx_Cve AS aCve, c.VipCli_Cat AS aCat,
       c.VipCli_Nom AS aNom, c.VipCli_FecNac AS aFecNac, c.VipCli_FecAlt AS aFecAlt,
       d.VipCdx_Fec AS aFec, d.VipCdx_Suc AS aSuc, d.VipCdx_Cta AS aCta, d.VipCdx_Caj AS aCaj,
       d.VipCdx_Fol AS aFol, d.VipCdx_Car AS aCar, d.VipCdx_Abo AS aAbo, d.VipCdx_StaMan AS aStaMan,
       0 AS aEdad, 0 AS aDias, 0 AS aDiaNac, 0 AS aMesNac
FROM VipCdx d LEFT JOIN VipCli c ON c.VipCli_Cve = d.VipCdx_Cve
GO
-- The security log that claseRegistraSeguridad writes.
CREATE TABLE SegReg (
    SegReg_Con int IDENTITY(1,1) PRIMARY KEY,
    SegReg_Fec datetime NULL,
    SegReg_Sis varchar(2) NULL,
    SegReg_Usu varchar(10) NULL,
    SegReg_Nom varchar(80) NULL,
    SegReg_Tip char(1) NULL,
    SegReg_Act varchar(1024) NULL
)
GO
