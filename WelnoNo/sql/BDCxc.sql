-- BDCxc_<lic>_<year>: the receivables database (connection modstrcnnBDCxc). Applied to an
-- existing database (no CREATE DATABASE / USE).
-- The tables stand as they were BEFORE the updater library (dllActualizaBDCxc,
-- claActBDCxc.AutVerCxc) runs: its twelve blocks add CxcDoc_Erp and CxcDoc_Ref, CxcCdx_Fol,
-- CxcPrm columns 18-39, the tables CxcLoc, CxcCre, CxcCob, the views vwDoc, vwCdx, vwLoc,
-- vwCre, vwCob, and widen CxcDoc_Nom, CxcCdx_Nom and CxcCdx_Des. The program's start adds
-- CxcPrm_InstRfc (column 40) and creates CxcDox. None of those are created here.
-- A column named <Table>_cNNN has a position the code fills or skips but a name the code never
-- uses.

-- One row; claActBDCxc reads GetString(0) and sets position n to "1" after block n
-- (UPDATE without WHERE). The row below holds no "1", so every block runs.
CREATE TABLE CxcVersion (
    CxcVersion_Vector char(100)
)
GO

INSERT INTO CxcVersion VALUES ('0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000')
GO

-- SELECT * ... WHERE CxcPrm_Cve = '0001', ordinals 1-17 (frmCxc_MenuPrincipal.5.vb
-- Leer_Parametros, frmCxc_ManParametros.7.vb). The updater appends columns 18-39 with
-- ALTER TABLE ADD, which puts CxcPrm_Alm at ordinal 18, so the table starts with 18 columns.
CREATE TABLE CxcPrm (
    CxcPrm_Cve char(4),
    CxcPrm_MesOpe char(2),
    CxcPrm_Vec char(100),
    CxcPrm_DigDoc int,
    CxcPrm_Tca decimal(18,4),
    CxcPrm_Gpo char(3),
    CxcPrm_Sel char(3),
    CxcPrm_Signo int,
    CxcPrm_Imp decimal(18,2),
    CxcPrm_ForEdoCta char(3),
    CxcPrm_Ban char(2),
    CxcPrm_PolCar char(2),
    CxcPrm_PolAbo char(2),
    CxcPrm_CtaIva char(19),
    CxcPrm_NomCtaIva char(100),
    CxcPrm_Piva decimal(18,4),
    CxcPrm_c016 char(1),
    CxcPrm_ForRec char(3)
)
GO

-- The parameter row with the readers' own defaults: month 01, option vector of "0", 8 document
-- digits, exchange rate 1, journal types PF/PI, statement and receipt formats 000, bank 01.
-- NULL where the readers fall back to "" or 0.
INSERT INTO CxcPrm VALUES ('0001', '01', '0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000', 8, 1, NULL, NULL, 0, 0, '000', '01', 'PF', 'PI', NULL, NULL, 0, NULL, '000')
GO

-- Movement types. INSERT INTO CxcTip VALUES (key, description, nature, group, group name, "0",
-- account, account name, complementary account, its name) (FrmCxc_AltaTipos.vb); SELECT *
-- ordinals 1-3 and 6-9.
CREATE TABLE CxcTip (
    CxcTip_Tip char(3),
    CxcTip_Des char(80),
    CxcTip_Nat char(1),
    CxcTip_Gpo char(3),
    CxcTip_Dgp char(80),
    CxcTip_c005 char(1),
    CxcTip_Cta char(19),
    CxcTip_CtaNom char(100),
    CxcTip_Ct2 char(19),
    CxcTip_Ct2Nom char(100)
)
GO

-- Natures of a movement type: SELECT * ... WHERE CxcNat_Nat = "0"/"1", ordinal 1 GetString
-- (frmCxc_ManModCdx.3.vb, frmCxc_MovimientosMult.4.vb). The program has no writer: the two
-- natures of its nature combos (Cargo, Abono) are the table's rows.
CREATE TABLE CxcNat (
    CxcNat_Nat char(1),
    CxcNat_Des char(20)
)
GO

INSERT INTO CxcNat VALUES ('0', 'Cargo')
GO

INSERT INTO CxcNat VALUES ('1', 'Abono')
GO

-- Documents. The positional INSERTs give 14 values (frmCxc_ManParametros.8.vb,
-- frmCxc_MenuPrincipal.7.vb): these 12 plus CxcDoc_Erp (block 1) and CxcDoc_Ref (block 12).
-- CxcDoc_Nom becomes char(150) in block 11; the amounts are set to decimal(18,2) in block 1.
CREATE TABLE CxcDoc (
    CxcDoc_Cve char(14),
    CxcDoc_Doc char(12),
    CxcDoc_Num char(2),
    CxcDoc_Cli char(5),
    CxcDoc_Nom char(80),
    CxcDoc_Imp decimal(18,2),
    CxcDoc_Lim decimal(18,2),
    CxcDoc_Fec datetime,
    CxcDoc_Ven datetime,
    CxcDoc_Tca decimal(18,4),
    CxcDoc_Tip char(3),
    CxcDoc_Pol char(10)
)
GO

-- Movements. CxcCdx_Con is the identity the positional INSERTs skip (16 values:
-- frmCxc_ManParametros.8.vb, frmCxc_ManCieAnu.vb) and UPDATE/DELETE use as key; SELECT *
-- ordinal 11 = CxcCdx_Des (frmCxc_ConsultarDocs.5.vb). CxcCdx_Fol is added by block 9;
-- CxcCdx_Des becomes char(150) in block 2 and char(250) in block 11, CxcCdx_Nom char(150).
CREATE TABLE CxcCdx (
    CxcCdx_Con int IDENTITY(1,1) NOT NULL,
    CxcCdx_Cve char(14),
    CxcCdx_Doc char(12),
    CxcCdx_Num char(2),
    CxcCdx_Cli char(5),
    CxcCdx_Nom char(80),
    CxcCdx_Nat char(1),
    CxcCdx_Deb decimal(18,2),
    CxcCdx_Hab decimal(18,2),
    CxcCdx_Fec datetime,
    CxcCdx_Ven datetime,
    CxcCdx_Des char(100),
    CxcCdx_Tca decimal(18,4),
    CxcCdx_Tip char(3),
    CxcCdx_Pol char(10),
    CxcCdx_Ban char(2)
)
GO

-- Client balances: only named by the updater's block 1 (ALTER COLUMN ... decimal(18,2)).
CREATE TABLE CxcCli (
    CxcCli_Cve char(5),
    CxcCli_Cre decimal(18,2),
    CxcCli_Ini decimal(18,2),
    CxcCli_Car decimal(18,2),
    CxcCli_Abo decimal(18,2),
    CxcCli_Sal decimal(18,2),
    CxcCli_Ven decimal(18,2)
)
GO

-- Security log: written by claseRegistraSeguridad; emptied by the
-- year-end close with TRUNCATE TABLE and DBCC CHECKIDENT(CxcSeguridad,RESEED,0).
CREATE TABLE CxcSeguridad (
    CxcSeguridad_Con int IDENTITY(1,1) NOT NULL,
    CxcSeguridad_Usr char(10),
    CxcSeguridad_Nom char(80),
    CxcSeguridad_Tip char(1),
    CxcSeguridad_Act char(250),
    CxcSeguridad_Fec datetime
)
GO

-- Movement types with their nature's name: WHERE aNat = "0"/"1", grid aTip/aDes/aDna/aGpo/aDgp
-- (frmCxc_ConsultarTipos).
CREATE VIEW vwTip AS SELECT CxcTip.CxcTip_Tip AS aTip, CxcTip.CxcTip_Des AS aDes, CxcTip.CxcTip_Nat AS aNat, CxcNat.CxcNat_Des AS aDna, CxcTip.CxcTip_Gpo AS aGpo, CxcTip.CxcTip_Dgp AS aDgp FROM CxcTip LEFT OUTER JOIN CxcNat ON CxcTip.CxcTip_Nat = CxcNat.CxcNat_Nat
GO
