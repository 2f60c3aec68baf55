-- BDCnt_<lic>_<year>: the accounting system's database that the receivables program reads and
-- writes (connection modstrcnnBDCnt): chart of accounts, journals, cost centres, banks.
-- Applied to an existing database (no CREATE DATABASE / USE).
-- A column named <Table>_cNNN has a position the code fills or skips but a name the code never
-- uses.

-- Chart of accounts: keys "nnnn", "nnnn nnnn", "nnnn nnnn nnnn", "nnnn nnnn nnnn nnnn";
-- SELECT * ordinal 1 GetString = account name; LEFT(CntCat_Clave,9) and LEN(CntCat_Clave)
-- select one level (FrmCxc_AltaTipos.vb).
CREATE TABLE CntCat (
    CntCat_Clave char(19),
    CntCat_Nombre char(100)
)
GO

-- Journal headers: WHERE CntPol_Clave = journal key (CxcDoc_Pol / CxcCdx_Pol);
-- UPDATE CntPol SET CntPol_Fec = 'yyyyMMdd' (frmCxc_ManModCdx.5.vb).
CREATE TABLE CntPol (
    CntPol_Clave char(10),
    CntPol_Fec datetime
)
GO

-- Journal lines: Insert CntCdx (Clave, Cta, Nom, Des, Ref, Deb, Hab) with parameters Char 19,
-- 100, 150, 8 and Decimal; Update/Delete ... WHERE CntCdx_Con = @aCon (Int)
-- (frmCxc_ManModCdx.5.vb). CntCdx_Con is the identity.
CREATE TABLE CntCdx (
    CntCdx_Con int IDENTITY(1,1) NOT NULL,
    CntCdx_Clave char(10),
    CntCdx_Cta char(19),
    CntCdx_Nom char(100),
    CntCdx_Des char(150),
    CntCdx_Ref char(8),
    CntCdx_Deb decimal(18,2),
    CntCdx_Hab decimal(18,2)
)
GO

-- Cost centres: INSERT INTO CntCec VALUES (@Clave, @Nombre); ordinal 1 GetString
-- (frmCxc_AltaCenCosto.vb).
CREATE TABLE CntCec (
    CntCec_Clave char(3),
    CntCec_Nombre char(80)
)
GO

-- Accounting parameters: SELECT * ... WHERE CntPrm_Cve = '0001', ordinal 2 GetString = the
-- audited-month vector (frmCxc_MenuPrincipal.6.vb Leer_ParametrosCnt). Ordinal 1 is never read.
CREATE TABLE CntPrm (
    CntPrm_Cve char(4),
    CntPrm_c001 char(1),
    CntPrm_VecAud char(100)
)
GO

-- No month audited.
INSERT INTO CntPrm VALUES ('0001', NULL, '0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000')
GO

-- Accounting version vector: SELECT * ordinal 0 GetString; the start counts its "1"s
-- (frmCxc_MenuPrincipal.6.vb Leer_TablaVersionCnt).
CREATE TABLE CntVersion (
    CntVersion_Vector char(100)
)
GO

INSERT INTO CntVersion VALUES ('0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000')
GO

-- Banks: INSERT INTO ChpBan VALUES (14 values) (frmCxc_AltaBancos.3.vb); SELECT * ordinals 1-13
-- (frmCxc_AltaBancos.2.vb): folio, folio digits and the maximum of movements are GetInt32.
CREATE TABLE ChpBan (
    ChpBan_Num char(2),
    ChpBan_Nom char(80),
    ChpBan_Suc char(40),
    ChpBan_CtaBco char(20),
    ChpBan_CtaCnt char(19),
    ChpBan_Fol int,
    ChpBan_Mon char(1),
    ChpBan_CtaCom char(19),
    ChpBan_DigFol int,
    ChpBan_Logo char(80),
    ChpBan_Che char(3),
    ChpBan_MaxMov int,
    ChpBan_SatCveBan char(3),
    ChpBan_NalExt char(1)
)
GO

-- SAT bank catalogue of the accounting system: WHERE ChpSatBan_Cve, ordinal 1 GetString = name
-- (frmCxc_AltaBancos.5.vb); vwChpSatBan also shows a description.
CREATE TABLE ChpSatBan (
    ChpSatBan_Cve char(3),
    ChpSatBan_Nom char(80),
    ChpSatBan_Des char(150)
)
GO

-- Journal types: the table behind vwTipPol (the code names only the view).
CREATE TABLE CntTipPol (
    CntTipPol_Cve char(2),
    CntTipPol_Nom char(80)
)
GO

-- Journal lines by journal: WHERE aCve = key; the grid and the DataAdapter commands use
-- aCon, aCta, aNom, aDes, aRef, aDeb, aHab (frmCxc_ManModCdx.5.vb, frmCxc_ManBorCdx.6.vb).
CREATE VIEW vwPolCdx AS SELECT CntCdx.CntCdx_Con AS aCon, CntCdx.CntCdx_Clave AS aCve, CntCdx.CntCdx_Cta AS aCta, CntCdx.CntCdx_Nom AS aNom, CntCdx.CntCdx_Des AS aDes, CntCdx.CntCdx_Ref AS aRef, CntCdx.CntCdx_Deb AS aDeb, CntCdx.CntCdx_Hab AS aHab FROM CntCdx
GO

-- Banks with the SAT bank name: grid of frmCxc_ConsultarBancos.
CREATE VIEW vwBancos AS SELECT ChpBan.ChpBan_Num AS aNum, ChpBan.ChpBan_Nom AS aNom, ChpBan.ChpBan_Suc AS aSuc, ChpBan.ChpBan_CtaBco AS aCtb, ChpBan.ChpBan_CtaCnt AS aCtc, ChpBan.ChpBan_Fol AS aFol, ChpBan.ChpBan_Mon AS aMon, ChpBan.ChpBan_CtaCom AS aCtd, ChpBan.ChpBan_DigFol AS aDig, ChpBan.ChpBan_SatCveBan AS aSatCveBan, ChpSatBan.ChpSatBan_Nom AS aSatNomBan, ChpBan.ChpBan_NalExt AS aNalExt FROM ChpBan LEFT OUTER JOIN ChpSatBan ON ChpBan.ChpBan_SatCveBan = ChpSatBan.ChpSatBan_Cve
GO

-- SAT banks: grid aCve/aNom/aDes (frmCxc_ConsultarBcoSat).
CREATE VIEW vwChpSatBan AS SELECT ChpSatBan.ChpSatBan_Cve AS aCve, ChpSatBan.ChpSatBan_Nom AS aNom, ChpSatBan.ChpSatBan_Des AS aDes FROM ChpSatBan
GO

-- Journal types: grid aCve/aNom (frmCxc_ConsultarTipPol).
CREATE VIEW vwTipPol AS SELECT CntTipPol.CntTipPol_Cve AS aCve, CntTipPol.CntTipPol_Nom AS aNom FROM CntTipPol
GO

-- Account names by level: EXEC sp_NomMayor 'nnnn', sp_NomSub 'nnnn nnnn', sp_NomSubSub
-- 'nnnn nnnn nnnn', sp_NomSubSubSub 'nnnn nnnn nnnn nnnn'; the caller keeps the first column of
-- the first row (ExecuteScalar), Nothing when there is none (FrmCxc_AltaTipos.vb Leer_NomCta).
CREATE PROCEDURE sp_NomMayor @Cta char(4) AS SELECT CntCat_Nombre FROM CntCat WHERE CntCat_Clave = @Cta
GO

CREATE PROCEDURE sp_NomSub @Cta char(9) AS SELECT CntCat_Nombre FROM CntCat WHERE CntCat_Clave = @Cta
GO

CREATE PROCEDURE sp_NomSubSub @Cta char(14) AS SELECT CntCat_Nombre FROM CntCat WHERE CntCat_Clave = @Cta
GO

CREATE PROCEDURE sp_NomSubSubSub @Cta char(19) AS SELECT CntCat_Nombre FROM CntCat WHERE CntCat_Clave = @Cta
GO
