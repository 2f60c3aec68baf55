-- BDRfc_<lic>_<year>: the invoicing system's database that the receivables program reads and
-- writes (connection modstrcnnBDRfc): invoices, its copy of the clients, events, concepts.
-- Applied to an existing database (no CREATE DATABASE / USE).
-- A column named <Table>_cNNN has a position the code fills or skips but a name the code never
-- uses.

-- Clients of the invoicing system. Both positional INSERTs give 27 values
-- (frmCxc_AltaClientes.12.vb Alta_CliRfc, .14.vb Alta_ClienteRfc2), so the table has 27
-- columns; SELECT * ordinals 1-17 and 26 (RegFis) are read (frmCxc_AltaClientes.12.vb
-- Leer_CliBdRfc). The UPDATE of Actualizar_Rfc also names Ciudad, Pais, Banco, Cuenta and
-- PaisSat, which take positions 18-22. The reads of ordinals 34 and 35 (bank, account) find no
-- such column and fall back to "".
CREATE TABLE RfcClientes (
    RfcClientes_Cli char(5),
    RfcClientes_ClaveRfc char(15),
    RfcClientes_Curp char(20),
    RfcClientes_Nombre char(150),
    RfcClientes_Domicilio char(80),
    RfcClientes_Colonia char(80),
    RfcClientes_Cp char(5),
    RfcClientes_Telefono char(24),
    RfcClientes_Fax char(24),
    RfcClientes_ClaveCiudad char(3),
    RfcClientes_Folio char(10),
    RfcClientes_Tipo char(1),
    RfcClientes_ClaveIva char(1),
    RfcClientes_Grupo char(3),
    RfcClientes_Email char(80),
    RfcClientes_Num char(10),
    RfcClientes_Mun char(80),
    RfcClientes_CC char(80),
    RfcClientes_Ciudad char(80),
    RfcClientes_Pais char(40),
    RfcClientes_PaisSat char(3),
    RfcClientes_Banco char(3),
    RfcClientes_Cuenta char(20),
    RfcClientes_c023 char(1),
    RfcClientes_c024 char(1),
    RfcClientes_c025 char(1),
    RfcClientes_RegFis char(4)
)
GO

-- Credit terms: INSERT INTO RfcClientesCredRango VALUES (client, RFC, days, weekday index,
-- frequency index, 'yyyyMMdd HH:mm:ss', 0) (frmCxc_AltaClientes.13.vb); SELECT * ordinal 2
-- GetString, 3 and 4 GetInt32 (frmCxc_AltaClientes.12.vb).
CREATE TABLE RfcClientesCredRango (
    RfcClientesCredRango_Cli char(5),
    RfcClientesCredRango_ClaveRfc char(15),
    RfcClientesCredRango_Dias varchar(3),
    RfcClientesCredRango_DoW int,
    RfcClientesCredRango_Frecuencia int,
    RfcClientesCredRango_c005 datetime,
    RfcClientesCredRango_c006 int
)
GO

-- Invoices: the columns the audit queries name (frmCxc_AudFac.vb), plus the ones behind the
-- invoice view's data columns (aIepNet, aMulTkt, aFeAdu, aMetPag, aCreCon, aLocPdv,
-- aFeAnoApr, aTca: frmCxc_FacturasDetalle.vb filters and frmCxc_ManParametros.9.vb Registrar).
CREATE TABLE RfcFacturas (
    RfcFacturas_Factura int,
    RfcFacturas_FeSer char(10),
    RfcFacturas_Fecha datetime,
    RfcFacturas_Rfc char(15),
    RfcFacturas_Cli char(5),
    RfcFacturas_Subtotal decimal(18,2),
    RfcFacturas_IepNet decimal(18,2),
    RfcFacturas_Iva decimal(18,2),
    RfcFacturas_Propina decimal(18,2),
    RfcFacturas_FolioNota int,
    RfcFacturas_Tip char(1),
    RfcFacturas_Sfg char(1),
    RfcFacturas_StatusFac char(1),
    RfcFacturas_FeSta char(10),
    RfcFacturas_Uuid char(36),
    RfcFacturas_Cc char(1),
    RfcFacturas_FecTkt datetime,
    RfcFacturas_MulTkt char(1),
    RfcFacturas_FeAdu char(10),
    RfcFacturas_MetPag char(2),
    RfcFacturas_CreCon char(1),
    RfcFacturas_LocPdv char(8),
    RfcFacturas_FeAnoApr char(3),
    RfcFacturas_Tca decimal(18,4)
)
GO

-- Events: SELECT * ... WHERE RfcEve_Loc AND RfcEve_Fec, or WHERE RfcEve_Cve; ordinal 0
-- GetString, 1 GetDateTime, 2 and 3 GetString (frmCxc_FacturasDetalle.vb Leer_Evento).
CREATE TABLE RfcEve (
    RfcEve_Cve char(8),
    RfcEve_Fec datetime,
    RfcEve_Loc char(3),
    RfcEve_Nom char(80)
)
GO

-- Concepts: WHERE RfcConceptos_ClaveConcepto, ordinal 1 GetString (frmCxc_FacturasDetalle.vb).
CREATE TABLE RfcConceptos (
    RfcConceptos_ClaveConcepto char(4),
    RfcConceptos_Des char(80)
)
GO

-- SELECT MIN/MAX(RfcCardex_Fecha) FROM RfcCardex gives the date limits
-- (frmCxc_FacturasDetalle.vb Limite_Fechas).
CREATE TABLE RfcCardex (
    RfcCardex_Fecha datetime
)
GO

-- Invoices with the client's name and city (frmCxc_FacturasDetalle.vb grid, filters and
-- totals; frmCxc_ManParametros.6.vb/.9.vb Registrar: WHERE aCreCon = '1' AND aFolioNota > '0'
-- AND aSubTotal > '0'). aFecTkt2, aLoc and aEve only give the rows their shape: the form writes
-- them from RfcEve.
CREATE VIEW vwRfcFacturas AS SELECT RfcFacturas.RfcFacturas_Factura AS aFactura, RfcFacturas.RfcFacturas_FeSer AS aFeSer, RfcFacturas.RfcFacturas_Fecha AS aFecha, RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcFacturas.RfcFacturas_Cli AS aCli, RfcClientes.RfcClientes_Nombre AS aNombre, RfcClientes.RfcClientes_Ciudad AS aCiudad, RfcFacturas.RfcFacturas_Subtotal AS aSubtotal, RfcFacturas.RfcFacturas_IepNet AS aIepNet, RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + RfcFacturas.RfcFacturas_Iva AS aTotal, RfcFacturas.RfcFacturas_Propina AS aPropina, RfcFacturas.RfcFacturas_FolioNota AS aFolioNota, RfcFacturas.RfcFacturas_Tip AS aTipo, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, '-' AS aFecTkt2, RfcFacturas.RfcFacturas_MulTkt AS aMulTkt, RfcFacturas.RfcFacturas_FeAdu AS aFeAdu, '-' AS aLoc, '-' AS aEve, RfcFacturas.RfcFacturas_MetPag AS aMetPag, RfcFacturas.RfcFacturas_CreCon AS aCreCon, RfcFacturas.RfcFacturas_LocPdv AS aLocPdv, RfcFacturas.RfcFacturas_FeAnoApr AS aFeAnoApr, RfcFacturas.RfcFacturas_Tca AS aTca FROM RfcFacturas LEFT OUTER JOIN RfcClientes ON RfcFacturas.RfcFacturas_Cli = RfcClientes.RfcClientes_Cli
GO

-- EXEC dbo.sp_Min_Facturas / dbo.sp_Max_Facturas: CType(ExecuteScalar(), Integer) gives the
-- first and last invoice number (frmCxc_FacturasDetalle.vb Localizar_Factura).
CREATE PROCEDURE sp_Min_Facturas AS SELECT MIN(RfcFacturas_Factura) FROM RfcFacturas
GO

CREATE PROCEDURE sp_Max_Facturas AS SELECT MAX(RfcFacturas_Factura) FROM RfcFacturas
GO
