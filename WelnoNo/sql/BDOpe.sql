-- BDOpe_<lic>_<year>: the operations system's database that the receivables program reads and
-- writes (connection modstrcnnBDOpe): clients, cities, groups, selections, zones, VAT tables,
-- agents, SAT banks, parameters. Applied to an existing database (no CREATE DATABASE / USE).
-- Column order follows the code's positional INSERTs and its SELECT * reads by ordinal.
-- A column named <Table>_cNNN has a position the code fills or skips but a name the code never
-- uses.

-- INSERT INTO OpeCli VALUES (39 values) (frmCxc_AltaClientes.6.vb, .13.vb); SELECT * ordinals
-- 1-38 (frmCxc_AltaClientes.7.vb). Widths from the client form's MaxLength where it sets one.
CREATE TABLE OpeCli (
    OpeCli_Cve char(5),
    OpeCli_Rfc char(15),
    OpeCli_Nom char(150),
    OpeCli_Dom char(80),
    OpeCli_Col char(80),
    OpeCli_Ciu char(3),
    OpeCli_Cp char(5),
    OpeCli_Tel char(24),
    OpeCli_Fax char(24),
    OpeCli_Ema char(80),
    OpeCli_Fol char(10),
    OpeCli_Cur char(20),
    OpeCli_Gpo char(3),
    OpeCli_Sel char(100),
    OpeCli_Tte char(1),
    OpeCli_Top char(2),
    OpeCli_Cta char(19),
    OpeCli_CtaNom char(100),
    OpeCli_Ct2 char(19),
    OpeCli_Ct2Nom char(100),
    OpeCli_TabPre char(1),
    OpeCli_Dsc decimal(18,4),
    OpeCli_Dia int,
    OpeCli_Cre decimal(18,2),
    OpeCli_Zon char(3),
    OpeCli_NomCom char(80),
    OpeCli_Num char(10),
    OpeCli_Mun char(80),
    OpeCli_CC char(80),
    OpeCli_Fam char(3),
    OpeCli_RegFis int,
    OpeCli_ForPag int,
    OpeCli_MetPag int,
    OpeCli_CtaPag char(15),
    OpeCli_BcoSat char(3),
    OpeCli_CtaBanSat char(20),
    OpeCli_EnvEma char(1),
    OpeCli_Age char(4),
    OpeCli_UsoCfdi int
)
GO

-- INSERT INTO OpeCiu VALUES (key, city, state, country) (frmCxc_AltaCiudades.vb).
CREATE TABLE OpeCiu (
    OpeCiu_Cve char(3),
    OpeCiu_Ciu char(40),
    OpeCiu_Edo char(40),
    OpeCiu_Pai char(40)
)
GO

-- INSERT INTO OpeGpo VALUES (key, description, strClaveIns, decCan, strCtoVta)
-- (frmCxc_AltaGrupos.vb); ordinal 4 GetString = cost-of-sale flag "0"/"1".
CREATE TABLE OpeGpo (
    OpeGpo_Clave char(3),
    OpeGpo_Desc char(80),
    OpeGpo_c002 char(10),
    OpeGpo_c003 decimal(18,4),
    OpeGpo_Scv char(1)
)
GO

-- Selections: keys "001".."010" (txtSel MaxLength 3, frmCxc_AltaClientes strMax "010");
-- ordinal 1 GetString = description (frmCxc_ConsultaClientes.vb Leer_Sel).
CREATE TABLE OpeSel (
    OpeSel_Clave char(3),
    OpeSel_Des char(80)
)
GO

-- INSERT INTO OpeZon VALUES (key, description, account, account name, VAT table, copy e-mail)
-- (frmCxc_AltaZonas.vb).
CREATE TABLE OpeZon (
    OpeZon_Cve char(3),
    OpeZon_Des char(80),
    OpeZon_Cta char(19),
    OpeZon_Nom char(100),
    OpeZon_Iva char(1),
    OpeZon_Ema char(80)
)
GO

-- INSERT INTO OpeIva VALUES (key, percent, DIOT index) (frmCxc_AltIva.vb); ordinal 1
-- GetDecimal shown "#0.0000" (up to 99.9999), ordinal 2 GetString.
CREATE TABLE OpeIva (
    OpeIva_Clave char(1),
    OpeIva_Por decimal(18,4),
    OpeIva_Diot char(1)
)
GO

-- INSERT INTO OpeAge VALUES (key, name, group) (frmCxc_AltaAgente.vb).
CREATE TABLE OpeAge (
    OpeAge_Cve char(4),
    OpeAge_Nom char(20),
    OpeAge_Gpo char(3)
)
GO

-- SAT bank catalogue: ordinal 1 = bank name, ordinal 3 = RFC (frmCxc_AltaClientes.11.vb);
-- vwSatBan also shows a description.
CREATE TABLE OpeSatBan (
    OpeSatBan_Cve char(3),
    OpeSatBan_Nom char(80),
    OpeSatBan_Des char(150),
    OpeSatBan_Rfc char(15)
)
GO
-- The operations system's parameter row: SELECT * ... WHERE OpePrm_Cve = '0001', ordinals 26
-- and 32 GetString (250-character vectors) and 148 GetInt32 (frmCxc_MenuPrincipal.4.vb
-- Leer_ParametrosOpe). Only those positions are read; the others keep the row 149 columns wide.
CREATE TABLE OpePrm (
    OpePrm_Cve char(4),
    OpePrm_c001 char(1),
    OpePrm_c002 char(1),
    OpePrm_c003 char(1),
    OpePrm_c004 char(1),
    OpePrm_c005 char(1),
    OpePrm_c006 char(1),
    OpePrm_c007 char(1),
    OpePrm_c008 char(1),
    OpePrm_c009 char(1),
    OpePrm_c010 char(1),
    OpePrm_c011 char(1),
    OpePrm_c012 char(1),
    OpePrm_c013 char(1),
    OpePrm_c014 char(1),
    OpePrm_c015 char(1),
    OpePrm_c016 char(1),
    OpePrm_c017 char(1),
    OpePrm_c018 char(1),
    OpePrm_c019 char(1),
    OpePrm_c020 char(1),
    OpePrm_c021 char(1),
    OpePrm_c022 char(1),
    OpePrm_c023 char(1),
    OpePrm_c024 char(1),
    OpePrm_c025 char(1),
    OpePrm_VecCom char(250),
    OpePrm_c027 char(1),
    OpePrm_c028 char(1),
    OpePrm_c029 char(1),
    OpePrm_c030 char(1),
    OpePrm_c031 char(1),
    OpePrm_VecFac char(250),
    OpePrm_c033 char(1),
    OpePrm_c034 char(1),
    OpePrm_c035 char(1),
    OpePrm_c036 char(1),
    OpePrm_c037 char(1),
    OpePrm_c038 char(1),
    OpePrm_c039 char(1),
    OpePrm_c040 char(1),
    OpePrm_c041 char(1),
    OpePrm_c042 char(1),
    OpePrm_c043 char(1),
    OpePrm_c044 char(1),
    OpePrm_c045 char(1),
    OpePrm_c046 char(1),
    OpePrm_c047 char(1),
    OpePrm_c048 char(1),
    OpePrm_c049 char(1),
    OpePrm_c050 char(1),
    OpePrm_c051 char(1),
    OpePrm_c052 char(1),
    OpePrm_c053 char(1),
    OpePrm_c054 char(1),
    OpePrm_c055 char(1),
    OpePrm_c056 char(1),
    OpePrm_c057 char(1),
    OpePrm_c058 char(1),
    OpePrm_c059 char(1),
    OpePrm_c060 char(1),
    OpePrm_c061 char(1),
    OpePrm_c062 char(1),
    OpePrm_c063 char(1),
    OpePrm_c064 char(1),
    OpePrm_c065 char(1),
    OpePrm_c066 char(1),
    OpePrm_c067 char(1),
    OpePrm_c068 char(1),
    OpePrm_c069 char(1),
    OpePrm_c070 char(1),
    OpePrm_c071 char(1),
    OpePrm_c072 char(1),
    OpePrm_c073 char(1),
    OpePrm_c074 char(1),
    OpePrm_c075 char(1),
    OpePrm_c076 char(1),
    OpePrm_c077 char(1),
    OpePrm_c078 char(1),
    OpePrm_c079 char(1),
    OpePrm_c080 char(1),
    OpePrm_c081 char(1),
    OpePrm_c082 char(1),
    OpePrm_c083 char(1),
    OpePrm_c084 char(1),
    OpePrm_c085 char(1),
    OpePrm_c086 char(1),
    OpePrm_c087 char(1),
    OpePrm_c088 char(1),
    OpePrm_c089 char(1),
    OpePrm_c090 char(1),
    OpePrm_c091 char(1),
    OpePrm_c092 char(1),
    OpePrm_c093 char(1),
    OpePrm_c094 char(1),
    OpePrm_c095 char(1),
    OpePrm_c096 char(1),
    OpePrm_c097 char(1),
    OpePrm_c098 char(1),
    OpePrm_c099 char(1),
    OpePrm_c100 char(1),
    OpePrm_c101 char(1),
    OpePrm_c102 char(1),
    OpePrm_c103 char(1),
    OpePrm_c104 char(1),
    OpePrm_c105 char(1),
    OpePrm_c106 char(1),
    OpePrm_c107 char(1),
    OpePrm_c108 char(1),
    OpePrm_c109 char(1),
    OpePrm_c110 char(1),
    OpePrm_c111 char(1),
    OpePrm_c112 char(1),
    OpePrm_c113 char(1),
    OpePrm_c114 char(1),
    OpePrm_c115 char(1),
    OpePrm_c116 char(1),
    OpePrm_c117 char(1),
    OpePrm_c118 char(1),
    OpePrm_c119 char(1),
    OpePrm_c120 char(1),
    OpePrm_c121 char(1),
    OpePrm_c122 char(1),
    OpePrm_c123 char(1),
    OpePrm_c124 char(1),
    OpePrm_c125 char(1),
    OpePrm_c126 char(1),
    OpePrm_c127 char(1),
    OpePrm_c128 char(1),
    OpePrm_c129 char(1),
    OpePrm_c130 char(1),
    OpePrm_c131 char(1),
    OpePrm_c132 char(1),
    OpePrm_c133 char(1),
    OpePrm_c134 char(1),
    OpePrm_c135 char(1),
    OpePrm_c136 char(1),
    OpePrm_c137 char(1),
    OpePrm_c138 char(1),
    OpePrm_c139 char(1),
    OpePrm_c140 char(1),
    OpePrm_c141 char(1),
    OpePrm_c142 char(1),
    OpePrm_c143 char(1),
    OpePrm_c144 char(1),
    OpePrm_c145 char(1),
    OpePrm_c146 char(1),
    OpePrm_c147 char(1),
    OpePrm_UsoCfdi int
)
GO

INSERT INTO OpePrm (OpePrm_Cve, OpePrm_VecCom, OpePrm_VecFac, OpePrm_UsoCfdi) VALUES ('0001', '0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000', '0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000', 0)
GO

-- Tables of the operations system that the program only tests for rows.
-- SELECT * FROM OpeFacturas WHERE OpeFacturas_Ope = @Ope (client) (frmCxc_AltaClientes.8.vb).
CREATE TABLE OpeFacturas (
    OpeFacturas_Ope char(5)
)
GO

-- SELECT * FROM OpePrv / OpeTri WHERE ..._Zon = zone (frmCxc_AltaZonas.vb Proceso_borrar);
-- SELECT * FROM OpePrv WHERE OpePrv_Ciu = city (frmCxc_AltaCiudades.vb Leer_Trans).
CREATE TABLE OpePrv (
    OpePrv_Zon char(3),
    OpePrv_Ciu char(3)
)
GO

CREATE TABLE OpeTri (
    OpeTri_Zon char(3)
)
GO

-- DELETE OpeStk WHERE OpeStk_Gpo = group (frmCxc_AltaGrupos.vb).
CREATE TABLE OpeStk (
    OpeStk_Gpo char(3)
)
GO

-- Clients with the city name: aCve, aZon, aGpo, aSel, aFam filters and the grid columns of
-- frmCxc_ConsultaClientes (aNci = city name), COUNT(aCve) (frmCxc_ConsultarCdx.vb).
CREATE VIEW vwCli AS SELECT OpeCli.OpeCli_Cve AS aCve, OpeCli.OpeCli_Rfc AS aRfc, OpeCli.OpeCli_Nom AS aNom, OpeCli.OpeCli_Dom AS aDom, OpeCli.OpeCli_Col AS aCol, OpeCli.OpeCli_Ciu AS aCiu, OpeCiu.OpeCiu_Ciu AS aNci, OpeCiu.OpeCiu_Edo AS aEdo, OpeCiu.OpeCiu_Pai AS aPai, OpeCli.OpeCli_Cp AS aCp, OpeCli.OpeCli_Tel AS aTel, OpeCli.OpeCli_Fax AS aFax, OpeCli.OpeCli_Ema AS aEma, OpeCli.OpeCli_Fol AS aFol, OpeCli.OpeCli_Cur AS aCur, OpeCli.OpeCli_Gpo AS aGpo, OpeCli.OpeCli_Sel AS aSel, OpeCli.OpeCli_Tte AS aTte, OpeCli.OpeCli_Top AS aTop, OpeCli.OpeCli_Cta AS aCta, OpeCli.OpeCli_CtaNom AS aCtaNom, OpeCli.OpeCli_Ct2 AS aCt2, OpeCli.OpeCli_Ct2Nom AS aCt2Nom, OpeCli.OpeCli_TabPre AS aTabPre, OpeCli.OpeCli_Dsc AS aDsc, OpeCli.OpeCli_Dia AS aDia, OpeCli.OpeCli_Cre AS aCre, OpeCli.OpeCli_Zon AS aZon, OpeCli.OpeCli_NomCom AS aNomCom, OpeCli.OpeCli_Num AS aNum, OpeCli.OpeCli_Mun AS aMun, OpeCli.OpeCli_CC AS aCC, OpeCli.OpeCli_Fam AS aFam, OpeCli.OpeCli_RegFis AS aRegFis, OpeCli.OpeCli_ForPag AS aForPag, OpeCli.OpeCli_MetPag AS aMetPag, OpeCli.OpeCli_CtaPag AS aCtaPag, OpeCli.OpeCli_BcoSat AS aBcoSat, OpeCli.OpeCli_CtaBanSat AS aCtaBanSat, OpeCli.OpeCli_EnvEma AS aEnvEma, OpeCli.OpeCli_Age AS aAge, OpeCli.OpeCli_UsoCfdi AS aUsoCfdi FROM OpeCli LEFT OUTER JOIN OpeCiu ON OpeCli.OpeCli_Ciu = OpeCiu.OpeCiu_Cve
GO

-- Selections: GetString(0) = aCve, grid aCve/aDes (frmCxc_AltaClientes.8.vb).
CREATE VIEW vwSel AS SELECT OpeSel.OpeSel_Clave AS aCve, OpeSel.OpeSel_Des AS aDes FROM OpeSel
GO

-- Groups: aCve/aDes (frmCxc_ConsultarTipos.vb Cargar_Grupos).
CREATE VIEW vwGpo AS SELECT OpeGpo.OpeGpo_Clave AS aCve, OpeGpo.OpeGpo_Desc AS aDes FROM OpeGpo
GO

-- Agents: grid aCve/aNom/aGpo (frmCxc_ConsultarAgentes).
CREATE VIEW vwAge AS SELECT OpeAge.OpeAge_Cve AS aCve, OpeAge.OpeAge_Nom AS aNom, OpeAge.OpeAge_Gpo AS aGpo FROM OpeAge
GO

-- VAT tables: grid aCve/aPor/aDiot (frmCxc_ConsultarIvas).
CREATE VIEW vwIva AS SELECT OpeIva.OpeIva_Clave AS aCve, OpeIva.OpeIva_Por AS aPor, OpeIva.OpeIva_Diot AS aDiot FROM OpeIva
GO

-- Cities: grid aCve/aCiu/aEdo (frmCxc_ConsultaCiudades).
CREATE VIEW vwCiu AS SELECT OpeCiu.OpeCiu_Cve AS aCve, OpeCiu.OpeCiu_Ciu AS aCiu, OpeCiu.OpeCiu_Edo AS aEdo, OpeCiu.OpeCiu_Pai AS aPai FROM OpeCiu
GO

-- SAT banks: aCve/aRfc/aNom/aDes (frmCxc_ConsultaBcoSat).
CREATE VIEW vwSatBan AS SELECT OpeSatBan.OpeSatBan_Cve AS aCve, OpeSatBan.OpeSatBan_Rfc AS aRfc, OpeSatBan.OpeSatBan_Nom AS aNom, OpeSatBan.OpeSatBan_Des AS aDes FROM OpeSatBan
GO

-- Views of the operations system whose tables the program never names; it only tests them for
-- rows (or loads their columns), so they carry the columns the code names and no rows.
-- vwMov: WHERE aNum = client (frmCxc_AltaClientes.5.vb), WHERE aCve = 18 zeros
-- (frmCxc_MovimientosMult.4.vb).
CREATE VIEW vwMov AS SELECT CAST(NULL AS char(18)) AS aCve, CAST(NULL AS char(5)) AS aNum WHERE 1 = 0
GO

-- vwIns: WHERE aIva (frmCxc_AltIva.vb), WHERE aGpo (frmCxc_AltaGrupos.vb), aImg read and aJpg
-- given a byte array (frmCxc_ConsultaClientes.vb).
CREATE VIEW vwIns AS SELECT CAST(NULL AS char(3)) AS aGpo, CAST(NULL AS char(1)) AS aIva, CAST(NULL AS char(80)) AS aImg, CAST(NULL AS varbinary(max)) AS aJpg WHERE 1 = 0
GO

-- vwBas, vwRec: WHERE aGpo (frmCxc_AltaGrupos.vb).
CREATE VIEW vwBas AS SELECT CAST(NULL AS char(3)) AS aGpo WHERE 1 = 0
GO

CREATE VIEW vwRec AS SELECT CAST(NULL AS char(3)) AS aGpo WHERE 1 = 0
GO

-- vwDoc of the operations system: SELECT * FROM vwDoc WHERE aAge = agent, on the BDOpe
-- connection (frmCxc_AltaAgente.vb BorrarToolStripButton_Click). Not the receivables vwDoc.
CREATE VIEW vwDoc AS SELECT CAST(NULL AS char(4)) AS aAge WHERE 1 = 0
GO
