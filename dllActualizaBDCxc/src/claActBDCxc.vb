' Brings the schema of a SQL Server database (the Cxc tables and views) up to date in twelve
' numbered blocks. Progress is tracked by a string in CxcVersion whose character n is "1" once
' block n has been applied. AutVerCxc stores the connection string and runs Verifica_Version.
' Before each block, Verifica_Version rereads that string through Leer_TablaVersionCxc, runs the
' block's statements one at a time through Actualiza_BDCxc, and writes the string back with that
' position set. All SQL text passes through the shared field strVersion, and each helper opens and
' closes its own connection from modstrcnnBDCxc, so AutVerCxc must set that string first. The
' result is reported only through bolError, which Validar_Version sets at the end from the count
' of applied blocks.
Imports System.Data.SqlClient
Public Class claActBDCxc
    Dim cnnBDCnt As New SqlConnection
    Dim cnnBDOpe As New SqlConnection
    ''' <summary>
    ''' Used by every read and statement below and opened and closed anew for each one, so no
    ''' transaction spans a block and a block can stop partway through.
    ''' </summary>
    Dim cnnBDCxc As New SqlConnection
    'Variables para Actualizar la Estructura de la Base de Datos
    Dim dapVersion As New SqlClient.SqlDataAdapter
    Dim dasVersion As New DataSet
    Dim cmdVersion As New SqlCommand
    'Variables de Versiones
    Dim darVersion As SqlDataReader
    ''' <summary>
    ''' Holds the SQL text for the next Actualiza_BDCxc call. Leer_TablaVersionCxc overwrites it
    ''' with its own SELECT, so each block assigns its statements only after the read returns.
    ''' </summary>
    Dim strVersion As String
    ''' <summary>
    ''' Block vector as read from CxcVersion, one character per block. Positions 1 to 12 are set in
    ''' place with the Mid statement, which replaces characters without changing the length.
    ''' </summary>
    Dim strVector As String
    Dim strVectorZero As String
    Dim intVer As Integer
    Dim intKont As Integer
    Dim intI As Integer
    'Variables Generales
    Dim bolError As Boolean
    'Variables para Verificar si existe el Tipo de Poliza en la Tabla Tipo de Poliza
    Dim bolExisteTipPol As Boolean
    Dim dapTipPol As New SqlClient.SqlDataAdapter
    Dim cmdTipPol As New SqlCommand
    Dim darTipPol As SqlDataReader
    Dim dasTipPol As New DataSet
    Dim strTipPol As String
    'Variable para los Datos de Configuracion de la Poliza
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    Dim dapDatos As New SqlDataAdapter
    'Variable para guardar la poliza
    Dim dapRes As New SqlDataAdapter
    Dim strRes As String
    Dim strCve As String
    Dim strDes As String
    Dim strCta01 As String
    Dim strCta02 As String
    Dim strCta03 As String
    Dim strCta04 As String
    Dim strCta05 As String
    Dim strCta06 As String
    'Variables para Crear Puntero de CntMod y CntPrm
    Dim strVectorOpe As String
    'Variables para la Carga de Bancos
    Dim strCveX As String
    Dim strDesX As String
    Dim strSta As String
    Dim strTip As String
    Dim strTra As String             'Traslados
    'Variables para la Carga de CntCta 
    Dim strCtaContab As String
    Dim strDescContab As String
    'Variables para Crear Tabla de Modulos y Parametros de Operadora
    Dim strVecMod As String          'Vector que se va armando para tabla de configuracion de modulo
    'Variables para Cancelar Poliza de Comisiones
    Dim strFec As String
    Dim strPol As String
    Dim strM As String

    Dim intMax As Integer = 280
    Dim strCveBS(92) As String
    Dim strDesBS(92) As String
    Dim intMaxBan As Integer = 92
    ''' <summary>
    ''' Connection string passed to AutVerCxc and applied to cnnBDCxc before every open.
    ''' </summary>
    Dim modstrcnnBDCxc As String
    Dim strDllMsg As String
    Dim strPF As String
    Dim strArch As String
    Dim strLinea As String
    Dim strDirUti As String = "\Utilerias Norte\Utilerias de Base de Datos SQL\"
    Dim strRub As String
    Dim strNiv As String
    Dim strCod As String
    Dim strNom As String
    Dim strDir As String

    ''' <summary>
    ''' Returns the text of bolError after validation. "False" means the final vector held exactly
    ''' twelve "1" characters, for example "111111111111"; any other count gives "True".
    ''' </summary>
    Public Function AutVerCxc(ByVal modstrcnnBDCxcIn As String) As String
        modstrcnnBDCxc = modstrcnnBDCxcIn
        strPF = System.Environment.GetEnvironmentVariable("processor_architecture")
        ' When the reported architecture is AMD64, the Program Files (x86) folder is taken. Any
        ' other value, or a missing variable, falls through to the plain Program Files variable.
        If (strPF = "AMD64") Then
            strPF = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = System.Environment.GetEnvironmentVariable("programfiles")
        End If
        Verifica_Version()
        Return CStr(bolError)
    End Function

#Region "Actualiza Base de Datos Cxc"
    Private Sub Verifica_Version()
        'Lee la Version de la Base de Datos Cxc
        Leer_TablaVersionCxc()
        'Actualizaciones de Cxc
        If Mid(strVector, 1, 1) <> "1" Then
            strVersion = "ALTER TABLE CxcDoc ADD CxcDoc_Erp char(3)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcDoc ALTER COLUMN CxcDoc_Imp decimal (18,2)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcDoc ALTER COLUMN CxcDoc_Lim decimal (18,2)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCdx ALTER COLUMN CxcCdx_Deb decimal (18,2)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCdx ALTER COLUMN CxcCdx_Hab decimal (18,2)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCli ALTER COLUMN CxcCli_Cre decimal (18,2)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCli ALTER COLUMN CxcCli_Ini decimal (18,2)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCli ALTER COLUMN CxcCli_Car decimal (18,2)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCli ALTER COLUMN CxcCli_Abo decimal (18,2)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCli ALTER COLUMN CxcCli_Sal decimal (18,2)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCli ALTER COLUMN CxcCli_Ven decimal (18,2)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ALTER COLUMN CxcPrm_Imp decimal (18,2)"
            Actualiza_BDCxc()
            ' Marks block 1 in memory: for example "000000000000" becomes "100000000000" before it
            ' is written back.
            Mid(strVector, 1, 1) = "1"
            ' The UPDATE has no WHERE clause, so every row of CxcVersion receives the new vector.
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        ' Rereading picks up the vector just written. strVector is replaced only when a row is
        ' read, so after a failed read the in-memory copy from the previous block decides what
        ' runs.
        Leer_TablaVersionCxc()
        ' Block 2 widens CxcCdx_Des to char(150).
        If Mid(strVector, 2, 1) <> "1" Then
            strVersion = "ALTER TABLE CxcCdx ALTER COLUMN CxcCdx_Des char(150)"
            Actualiza_BDCxc()
            Mid(strVector, 2, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        Leer_TablaVersionCxc()
        ' Block 3 adds three CxcPrm columns: a char(3) code and an account number and name pair.
        If Mid(strVector, 3, 1) <> "1" Then
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_Alm char(3)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_CtaIva2 char(19)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_NomCtaIva2 char(100)"
            Actualiza_BDCxc()
            Mid(strVector, 3, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        Leer_TablaVersionCxc()
        If Mid(strVector, 4, 1) <> "1" Then
            ' CREATE VIEW fails when the view already exists, so the old vwDoc is dropped first.
            ' If there is none, the DROP error is swallowed and the CREATE still runs.
            strVersion = "DROP VIEW vwDoc"
            Actualiza_BDCxc()
            ' aAbo, aSal, aSta, aDia and aPago are literal zeros in the view rather than stored
            ' values. The INNER JOIN leaves out documents whose type has no CxcTip row.
            strVersion = "CREATE VIEW vwDoc AS SELECT CxcDoc.CxcDoc_Cve AS aCve, CxcDoc.CxcDoc_Doc AS aDoc, CxcDoc.CxcDoc_Num AS aNum, CxcDoc.CxcDoc_Cli AS aCli, CxcDoc.CxcDoc_Nom AS aNom, CxcDoc.CxcDoc_Fec AS aFec, CxcDoc.CxcDoc_Ven AS aVen, CxcDoc.CxcDoc_Imp AS aImp, CxcDoc.CxcDoc_Lim AS aLim, 0.00 AS aAbo, 0.00 AS aSal, CxcDoc.CxcDoc_Tca AS aTca, CxcDoc.CxcDoc_Tip AS aTip, CxcTip.CxcTip_Des AS aDti, CxcDoc.CxcDoc_Pol AS aPol, 0 AS aSta, 0 AS aDia, 0.00 AS aPago FROM CxcDoc INNER JOIN CxcTip ON CxcDoc.CxcDoc_Tip = CxcTip.CxcTip_Tip"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_Alt char(6)"
            Actualiza_BDCxc()
            Mid(strVector, 4, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        Leer_TablaVersionCxc()
        ' Block 5 recreates vwDoc and vwCdx so both expose CxcTip_Gpo as aGpo.
        If Mid(strVector, 5, 1) <> "1" Then
            strVersion = "DROP VIEW vwDoc"
            Actualiza_BDCxc()
            strVersion = "CREATE VIEW vwDoc AS SELECT CxcDoc.CxcDoc_Cve AS aCve, CxcDoc.CxcDoc_Doc AS aDoc, CxcDoc.CxcDoc_Num AS aNum, CxcDoc.CxcDoc_Cli AS aCli, CxcDoc.CxcDoc_Nom AS aNom, CxcDoc.CxcDoc_Fec AS aFec, CxcDoc.CxcDoc_Ven AS aVen, CxcDoc.CxcDoc_Imp AS aImp, CxcDoc.CxcDoc_Lim AS aLim, 0.00 AS aAbo, 0.00 AS aSal, CxcDoc.CxcDoc_Tca AS aTca, CxcDoc.CxcDoc_Tip AS aTip, CxcTip.CxcTip_Des AS aDti, CxcDoc.CxcDoc_Pol AS aPol, 0 AS aSta, 0 AS aDia, 0.00 AS aPago, CxcTip.CxcTip_Gpo AS aGpo FROM CxcDoc INNER JOIN CxcTip ON CxcDoc.CxcDoc_Tip = CxcTip.CxcTip_Tip"
            Actualiza_BDCxc()
            strVersion = "DROP VIEW vwCdx"
            Actualiza_BDCxc()
            strVersion = "CREATE VIEW vwCdx AS SELECT CxcCdx.CxcCdx_Con AS aCon, CxcCdx.CxcCdx_Cve AS aCve, CxcCdx.CxcCdx_Doc AS aDoc, CxcCdx.CxcCdx_Num AS aNum, CxcCdx.CxcCdx_Cli AS aCli, CxcCdx.CxcCdx_Nom AS aNom, CxcCdx.CxcCdx_Nat AS aNat, CxcCdx.CxcCdx_Deb AS aDeb, CxcCdx.CxcCdx_Hab AS aHab, CxcCdx.CxcCdx_Fec AS aFec, CxcCdx.CxcCdx_Ven AS aVen, CxcCdx.CxcCdx_Des AS aDes, CxcCdx.CxcCdx_Tca AS aTca, CxcCdx.CxcCdx_Tip AS aTip, CxcTip.CxcTip_Des AS aDti, 0 AS aSta, CxcCdx.CxcCdx_Pol AS aPol, CxcCdx.CxcCdx_Ban AS aBan, CxcTip.CxcTip_Gpo AS aGpo FROM CxcCdx INNER JOIN CxcTip ON CxcCdx.CxcCdx_Tip = CxcTip.CxcTip_Tip"
            Actualiza_BDCxc()
            Mid(strVector, 5, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        Leer_TablaVersionCxc()
        If Mid(strVector, 6, 1) <> "1" Then
            ' Block 6 creates CxcLoc, CxcCre and CxcCob, each with a view. These objects are
            ' created without a preceding DROP, so if the block runs again the CREATE statements
            ' fail silently on objects that already exist.
            strVersion = "CREATE TABLE CxcLoc (CxcLoc_Cve char(3) NOT NULL, CxcLoc_Des char(80), CxcLoc_Url char(80), PRIMARY KEY (CxcLoc_Cve))"
            Actualiza_BDCxc()
            strVersion = "CREATE VIEW vwLoc AS SELECT CxcLoc.CxcLoc_Cve AS aCve, CxcLoc.CxcLoc_Des AS aDes, CxcLoc.CxcLoc_Url AS aUrl FROM CxcLoc"
            Actualiza_BDCxc()
            ' Location code, name and URL columns are added to CxcPrm, matching the CxcLoc columns
            ' created above.
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_Loc char(3)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_NomLoc char(80)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_Url char(80)"
            Actualiza_BDCxc()
            strVersion = "CREATE TABLE CxcCre (CxcCre_Fol char(8) NOT NULL, CxcCre_Reg char(5), CxcCre_Cli char(5), CxcCre_Cnt char(19), CxcCre_Cta char(6), CxcCre_Loc char(3), CxcCre_Fec datetime, CxcCre_Hor char(4), CxcCre_Cgo decimal (18,2), CxcCre_Iva decimal (18,2), CxcCre_Cre decimal (18,2), CxcCre_Cam decimal (18,2), CxcCre_Pro decimal (18,2), CxcCre_Dsc decimal (18,2), PRIMARY KEY (CxcCre_Fol))"
            Actualiza_BDCxc()
            strVersion = "CREATE VIEW vwCre AS SELECT CxcCre.CxcCre_Fol AS aFol, CxcCre.CxcCre_Reg AS aReg, CxcCre.CxcCre_Cli AS aCli, '-' AS aNom, CxcCre.CxcCre_Cnt AS aCnt, '-' AS aDesCnt, CxcCre.CxcCre_Cta AS aCta, CxcCre.CxcCre_Loc AS aLoc, CxcCre.CxcCre_Fec AS aFec, CxcCre.CxcCre_Hor AS aHor, CxcCre.CxcCre_Cgo AS aCgo, CxcCre.CxcCre_Iva AS aIva, CxcCre.CxcCre_Cre AS aCre, CxcCre.CxcCre_Cam AS aCam, CxcCre.CxcCre_Pro AS aPro, CxcCre.CxcCre_Dsc AS aDsc, 0.00 AS aSbt, 0.00 AS aIvt, 0.00 AS aTot, '-' AS aSta, '-' AS aDes FROM CxcCre"
            Actualiza_BDCxc()
            strVersion = "CREATE TABLE CxcCob (CxcCob_Reg char(5), CxcCob_Ptr char(5), CxcCob_Plu char(5), CxcCob_Des char(8), CxcCob_Pro decimal (18,2), CxcCob_Dsc decimal (18,2))"
            Actualiza_BDCxc()
            strVersion = "CREATE VIEW vwCob AS SELECT CxcCob.CxcCob_Reg AS aReg, CxcCob.CxcCob_Ptr AS aPtr, CxcCob.CxcCob_Plu AS aPlu, CxcCob.CxcCob_Des AS aDes, CxcCob.CxcCob_Pro AS aPro, CxcCob.CxcCob_Dsc AS aDsc FROM CxcCob"
            Actualiza_BDCxc()
            Mid(strVector, 6, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        Leer_TablaVersionCxc()
        If Mid(strVector, 7, 1) <> "1" Then
            ' Block 7 adds account, SMTP and message columns to CxcPrm, plus four Iva columns. The
            ' Iva columns use decimal(18,4) for four decimal places, unlike the (18,2) amounts
            ' elsewhere.
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_CtaAnt char(19)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_NomCtaAnt char(100)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_SvrSmtp char(40)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_CveSmtp char(1)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_SegSmtp char(1)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_PtoSmtp char(5)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_DeEmi char(80)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_PswEmi char(20)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_AsuEmi char(80)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_MsgEmi text"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_Copia char(80)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_Iva0 decimal (18,4)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_Iva1 decimal (18,4)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_Iva2 decimal (18,4)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_Iva3 decimal (18,4)"
            Actualiza_BDCxc()
            Mid(strVector, 7, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        Leer_TablaVersionCxc()
        If Mid(strVector, 8, 1) <> "1" Then
            ' Block 8 extends vwDoc with aGpoCorp, aNomCom and aDes, each fixed at the literal
            ' '-'.
            strVersion = "DROP VIEW vwDoc"
            Actualiza_BDCxc()
            strVersion = "CREATE VIEW vwDoc AS SELECT CxcDoc.CxcDoc_Cve AS aCve, CxcDoc.CxcDoc_Doc AS aDoc, CxcDoc.CxcDoc_Num AS aNum, CxcDoc.CxcDoc_Cli AS aCli, CxcDoc.CxcDoc_Nom AS aNom, CxcDoc.CxcDoc_Fec AS aFec, CxcDoc.CxcDoc_Ven AS aVen, CxcDoc.CxcDoc_Imp AS aImp, CxcDoc.CxcDoc_Lim AS aLim, 0.00 AS aAbo, 0.00 AS aSal, CxcDoc.CxCDoc_Tca AS aTca, CxcDoc.CxcDoc_Tip AS aTip, CxcTip.CxcTip_Des AS aDti, CxcDoc.CxcDoc_Pol AS aPol, 0 AS aSta, 0 AS aDia, 0.00 AS aPago, CxcTip.CxcTip_Gpo AS aGpo, '-' AS aGpoCorp, '-' AS aNomCom, '-' AS aDes FROM CxcDoc INNER JOIN CxcTip ON CxcDoc.CxcDoc_Tip = CxcTip.CxcTip_Tip"
            Actualiza_BDCxc()
            Mid(strVector, 8, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        Leer_TablaVersionCxc()
        If Mid(strVector, 9, 1) <> "1" Then
            ' The column must exist before the view below selects CxcCdx_Fol, otherwise CREATE
            ' VIEW fails and vwCdx is left dropped.
            strVersion = "ALTER TABLE CxcCdx ADD CxcCdx_Fol int"
            Actualiza_BDCxc()
            strVersion = "DROP VIEW vwCdx"
            Actualiza_BDCxc()
            strVersion = "CREATE VIEW vwCdx AS SELECT CxcCdx.CxcCdx_Con AS aCon, CxcCdx.CxcCdx_Cve AS aCve, CxcCdx.CxcCdx_Doc AS aDoc, CxcCdx.CxcCdx_Num AS aNum, CxcCdx.CxcCdx_Cli AS aCli, CxcCdx.CxcCdx_Nom AS aNom, CxcCdx.CxcCdx_Nat AS aNat, CxcCdx.CxcCdx_Deb AS aDeb, CxcCdx.CxcCdx_Hab AS aHab, CxcCdx.CxcCdx_Fec AS aFec, CxcCdx.CxcCdx_Ven AS aVen, CxcCdx.CxcCdx_Des AS aDes, CxcCdx.CxcCdx_Tca AS aTca, CxcCdx.CxcCdx_Tip AS aTip, CxcTip.CxcTip_Des AS aDti, 0 AS aSta, CxcCdx.CxcCdx_Pol AS aPol, CxcCdx.CxcCdx_Ban AS aBan, CxcTip.CxcTip_Gpo AS aGpo, CxcCdx.CxcCdx_Fol AS aFol FROM CxcCdx INNER JOIN CxcTip ON CxcCdx.CxcCdx_Tip = CxcTip.CxcTip_Tip"
            Actualiza_BDCxc()
            Mid(strVector, 9, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        Leer_TablaVersionCxc()
        If Mid(strVector, 10, 1) <> "1" Then
            ' Block 10 switches vwCdx to a LEFT OUTER JOIN. Movements whose CxcCdx_Tip has no
            ' CxcTip row then still appear, with aDti and aGpo NULL.
            strVersion = "DROP VIEW vwCdx"
            Actualiza_BDCxc()
            strVersion = "CREATE VIEW vwCdx AS SELECT CxcCdx.CxcCdx_Con AS aCon, CxcCdx.CxcCdx_Cve AS aCve, CxcCdx.CxcCdx_Doc AS aDoc, CxcCdx.CxcCdx_Num AS aNum, " _
                & "CxcCdx.CxcCdx_Cli AS aCli, CxcCdx.CxcCdx_Nom AS aNom, CxcCdx.CxcCdx_Nat AS aNat, CxcCdx.CxcCdx_Deb AS aDeb, CxcCdx.CxcCdx_Hab AS aHab, " _
                & "CxcCdx.CxcCdx_Fec AS aFec, CxcCdx.CxcCdx_Ven AS aVen, CxcCdx.CxcCdx_Des AS aDes, CxcCdx.CxcCdx_Tca AS aTca, CxcCdx.CxcCdx_Tip AS aTip, " _
                & "CxcTip.CxcTip_Des AS aDti, 0 AS aSta, CxcCdx.CxcCdx_Pol AS aPol, CxcCdx.CxcCdx_Ban AS aBan, CxcTip.CxcTip_Gpo AS aGpo, " _
                & "CxcCdx.CxcCdx_Fol AS aFol FROM    CxcCdx LEFT OUTER JOIN CxcTip ON CxcCdx.CxcCdx_Tip = CxcTip.CxcTip_Tip"
            Actualiza_BDCxc()
            Mid(strVector, 10, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        Leer_TablaVersionCxc()
        If Mid(strVector, 11, 1) <> "1" Then
            ' Block 11 widens the name columns of CxcDoc and CxcCdx to char(150) and CxcCdx_Des to
            ' char(250).
            strVersion = "ALTER TABLE CxcDoc ALTER COLUMN CxcDoc_Nom char(150)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCdx ALTER COLUMN CxcCdx_Nom char(150)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCdx ALTER COLUMN CxcCdx_Des char(250)"
            Actualiza_BDCxc()
            Mid(strVector, 11, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        Leer_TablaVersionCxc()
        ' Position 11 is tested again after a fresh read. These statements run a second time only
        ' when the stored vector still lacks a "1" there, for instance after the previous UPDATE
        ' failed.
        If Mid(strVector, 11, 1) <> "1" Then
            strVersion = "ALTER TABLE CxcDoc ALTER COLUMN CxcDoc_Nom char(150)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCdx ALTER COLUMN CxcCdx_Nom char(150)"
            Actualiza_BDCxc()
            strVersion = "ALTER TABLE CxcCdx ALTER COLUMN CxcCdx_Des char(250)"
            Actualiza_BDCxc()
            Mid(strVector, 11, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        Leer_TablaVersionCxc()
        If Mid(strVector, 12, 1) <> "1" Then
            ' CxcDoc_Ref is added before the view that selects it. The new vwDoc also exposes
            ' CxcDoc_Erp, which block 1 added.
            strVersion = "ALTER TABLE CxcDoc ADD CxcDoc_Ref int"
            Actualiza_BDCxc()
            strVersion = "DROP VIEW vwDoc"
            Actualiza_BDCxc()
            strVersion = "CREATE VIEW vwDoc AS SELECT CxcDoc.CxcDoc_Cve AS aCve, CxcDoc.CxcDoc_Doc AS aDoc, CxcDoc.CxcDoc_Num AS aNum, CxcDoc.CxcDoc_Cli AS aCli, CxcDoc.CxcDoc_Nom AS aNom, CxcDoc.CxcDoc_Fec AS aFec, CxcDoc.CxcDoc_Ven AS aVen, CxcDoc.CxcDoc_Imp AS aImp, CxcDoc.CxcDoc_Lim AS aLim, 0.00 AS aAbo, 0.00 AS aSal, CxcDoc.CxCDoc_Tca AS aTca, CxcDoc.CxcDoc_Tip AS aTip, CxcTip.CxcTip_Des AS aDti, CxcDoc.CxcDoc_Pol AS aPol, 0 AS aSta, 0 AS aDia, 0.00 AS aPago, CxcTip.CxcTip_Gpo AS aGpo, '-' AS aGpoCorp, '-' AS aNomCom, '-' AS aDes, CxcDoc.CxcDoc_Erp AS aErp, CxcDoc.CxcDoc_Ref AS aRef FROM CxcDoc INNER JOIN CxcTip ON CxcDoc.CxcDoc_Tip = CxcTip.CxcTip_Tip"
            Actualiza_BDCxc()
            Mid(strVector, 12, 1) = "1"
            strVersion = "UPDATE CxcVersion SET CxcVersion_Vector = " & PreparaStr(strVector)
            Actualiza_BDCxc()
        End If

        ' Replaces whatever bolError the last statement left with the overall verdict.
        Validar_Version()

    End Sub

    Private Sub Validar_Version()
        intVer = 0
        ' Mid returns an empty string past the end of the vector, so positions beyond its length
        ' count as not set.
        For intI = 1 To 100
            If Mid(strVector, intI, 1) = "1" Then
                intVer = intVer + 1
            End If
        Next
        ' Exactly twelve is required. "111111111110" gives 11 and True, and extra "1" characters
        ' beyond position 12 also give True.
        If intVer <> 12 Then
            bolError = True
        Else
            bolError = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the first column of the first row of CxcVersion into strVector. A NULL, empty or short
    ''' value read is padded with "0" to at least twelve characters, one per block. With no rows, or
    ''' on any exception, strVector keeps its previous value and bolError is True.
    ''' </summary>
    Private Sub Leer_TablaVersionCxc()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strVersion = "SELECT * FROM CxcVersion"
            cmdVersion = New SqlCommand(strVersion, cnnBDCxc)
            ' The reader is not closed on its own. Closing the connection in Finally ends it
            ' before the next open.
            darVersion = cmdVersion.ExecuteReader
            If darVersion.HasRows = True Then
                If darVersion.Read Then
                    bolError = False
                    ' A value longer than twelve characters is kept whole after trimming, so
                    ' positions beyond 12 reach Validar_Version unchanged.
                    strVector = If(darVersion.IsDBNull(0), "", darVersion.GetString(0).Trim).PadRight(12, "0"c)
                End If
            Else
                bolError = True
            End If
        Catch ex As Exception
            bolError = True
        Finally
            cmdVersion.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Executes strVersion as one non-query on a newly opened connection. An exception is caught
    ''' and only recorded in bolError, which the next call resets, so Verifica_Version always
    ''' continues to the following statement.
    ''' </summary>
    Private Sub Actualiza_BDCxc()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            cmdVersion = New SqlCommand(strVersion, cnnBDCxc)
            dapVersion.InsertCommand = New SqlCommand(strVersion, cnnBDCxc)
            cmdVersion.ExecuteNonQuery()
            bolError = False
        Catch ex As Exception
            bolError = True
        Finally
            ' Runs whether or not the statement failed, so cnnBDCxc is closed before the next call
            ' sets its connection string and opens it again.
            dapVersion.Dispose()
            cmdVersion.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Turns a value into a SQL string literal. Blank or whitespace-only input gives the unquoted
    ''' keyword NULL. Otherwise single quotes are doubled and the trimmed text is wrapped in quotes,
    ''' so "10'1 " becomes "'10''1'".
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function
#End Region

End Class
