-- BDSeg: users, their menu options and the operating years (connection modstrCnnBDSEG).
-- Applied to an existing database (no CREATE DATABASE / USE). Tables only: no users or
-- passwords are shipped; tests and tries insert their own rows.

-- SELECT * ... WHERE SegAnos_Clave = '0001'; ordinal 1 GetString (frmCxc_MenuPrincipal.4.vb);
-- UPDATE SegAnos SET SegAnos_VectorAnos without WHERE (frmCxc_ManCieAnu.vb). The vector holds
-- 4-character years, one slot per system (the receivables slot is system 03).
CREATE TABLE SegAnos (
    SegAnos_Clave char(4),
    SegAnos_VectorAnos char(100)
)
GO

-- SELECT * ... WHERE SegOpciones_ClaveUsuarioSistema = user key & system ("000103");
-- ordinal 1 GetString = user name, ordinal 2 GetString = option vector (frmCxc_MenuPrincipal.4.vb).
CREATE TABLE SegOpciones (
    SegOpciones_ClaveUsuarioSistema char(10),
    SegOpciones_Nombre char(80),
    SegOpciones_VectorOpciones char(100)
)
GO

-- Login table: read by the login window (frmCxc_Acceso).
CREATE TABLE SegUsuarios (
    SegUsuarios_Clave char(4),
    SegUsuarios_Nombre char(80),
    SegUsuarios_Password char(20)
)
GO
