' Keeps the program's shared state in one module: connection and database names, license and
' registry records, directory paths, report filters, tax rates and invoice tallies. It also has
' one routine that forwards the signed-in user and current activity to a shared claRegSeg object.
' Screens share data by writing these fields and letting later code read them, so a value stays
' until someone overwrites it. A caller fills modClaveUsuarioAcceso, modNombreUsuarioAcceso,
' strTipo and strActividad first, then calls Registra_seguridad. Fields with initializers are
' computed once, when the module is first touched, and several paths take the drive of the current
' directory at that moment.
Namespace WelnoNo
''' <summary>
''' As a VB module, every member is implicitly Shared and visible across the project without
''' qualification, so there is one copy per process. All field initializers run together before the
''' first member is used.
''' </summary>
Module Module1

        Public modPswSqlNew As String = "SQL_PASSWORD_PLACEHOLDER" 'Segun va la version saliendo.

    ''' <summary>
    ''' A single instance, created when the module initializes and reused by every call to
    ''' Registra_seguridad; properties set on one call remain on it until the next call overwrites
    ''' them.
    ''' </summary>
    Public claRegSeg As New WelnoNo.claseRegistraSeguridad
    Public intLongReg As Integer = 1024

    ''' <summary>
    ''' Takes no parameters and returns nothing: its only inputs are four module fields, which it
    ''' copies into claRegSeg before calling that object's Registra_Seguridad, so those fields must
    ''' be set beforehand.
    ''' </summary>
    Public Sub Registra_seguridad()

        ' The user key is passed as stored, without trimming, so any padding in
        ' modClaveUsuarioAcceso reaches claRegSeg unchanged.
        claRegSeg.NumeroUsuario = modClaveUsuarioAcceso
        ' Trim is called on the value, so modNombreUsuarioAcceso must not be Nothing here; a
        ' String field with no initializer is Nothing and would raise a NullReferenceException.
        ' Surrounding spaces are dropped, e.g. "  USR01 " becomes "USR01".
        claRegSeg.NombreUsuario = modNombreUsuarioAcceso.Trim
        ' strTipo is also passed untrimmed, unlike the name and the activity, so its spacing is
        ' forwarded as is.
        claRegSeg.Tipo = strTipo
        ' Same rule as the user name: strActividad is trimmed and so must hold a string, not
        ' Nothing, when this runs.
        claRegSeg.Actividad = strActividad.Trim
        ' Called only after all four properties are assigned; calling it earlier would hand over
        ' whatever values were left from the previous call.
        claRegSeg.Registra_Seguridad()

    End Sub

    ''licencia temporal
    Public Structure LicenciaTemporal
        ''' <summary>
        ''' Every member of these structures is a String, and Dim inside a Structure declares a
        ''' Public field, so callers read and write them directly.
        ''' </summary>
        Dim Licencia As String
        Dim NombreFiscal As String
        Dim Codigo As String
    End Structure

    ''' <summary>
    ''' RegEmpresa, RegistroCnt, RegistroLicPc, RegistroServidor and RegistroTem each wrap one
    ''' String, giving a named record type with a single field.
    ''' </summary>
    Public Structure RegEmpresa
        Dim strNombreEmpresa As String
    End Structure

    Public Structure RegistroCnt
        Dim Registro As String
    End Structure
    ''licencia temporal
    Public Structure RegistroLicencia
        ''' <summary>
        ''' RegistroLicencia repeats the three leading fields of LicenciaTemporal and adds ten more,
        ''' all String, so values such as FechaPrueba or NumeroAut are held as text and must be
        ''' converted by whoever needs them as dates or numbers.
        ''' </summary>
        Dim Licencia As String
        Dim NombreFiscal As String
        Dim Codigo As String
        Dim Clave As String
        Dim Autorizaciones As String
        Dim StatusPrueba As String
        Dim FechaPrueba As String
        Dim NumeroAut As String
        Dim NumeroSta As String
        Dim NumRemAut As String
        Dim LicPc As String
        Dim Cnx As String
        Dim ValidBin As String
    End Structure

    Public Structure RegistroLicPc
        Dim RegLicPc As String
    End Structure

    Public Structure RegistroServidor
        Dim RegistroSql As String
    End Structure

    Public Structure RegistroTem
        Dim RegTem As String
    End Structure

    Public modSa As String = "sa"

    Public modSvrSql As String
    Public modNomSvrSql As String
    Public modPswSql As String
    Public modAccBD As String
    Public modAccBD2 As String
    Public modCnx As String
    Public mLicPc As String
    Public mLicAutPc As String

    ''' <summary>
    ''' These four objects are created empty when the module initializes and are not linked:
    ''' modDatDoc is not added to modDasDoc, and a DataView built with the parameterless constructor
    ''' has no Table until one is assigned.
    ''' </summary>
    Public modDasDoc As New System.Data.DataSet
    Public modDatDoc As New System.Data.DataTable
    Public modDavDoc As New System.Data.DataView
    Public modDataView As New System.Data.DataView

    ''' <summary>
    ''' Reference fields without an initializer, such as modImagen, mGrd and mGrdView, start as
    ''' Nothing and must be assigned before use.
    ''' </summary>
    Public modImagen As Image
    Public modstrImagen As String
    Public modConVta As String
    Public mSvr As String = "remotehost.example"
    Public mTimeOut As Integer = 160

    Public mWidht As Integer = 1024
    Public mHeight As Integer = 768

    Public modPathVenta As String = "C:\BDrive\ZBack"
    ''' <summary>
    ''' The paired fields hold the same folder in two forms: a backslash path with a drive and a
    ''' forward-slash path without one. modPathVenta2 has no trailing slash, while modPathVentaStd2
    ''' and modPathVentaRes2 end with one, so code appending a file name must handle the separator
    ''' differently for each.
    ''' </summary>
    Public modPathVenta2 As String = "/BDrive/ZBack"
    Public modPathVentaStd As String = "C:\BDrive\ZBack"
    Public modPathVentaStd2 As String = "/BDrive/ZBack/"

    Public modPathVentaRes As String = "C:\BDrive\ZBack2"
    Public modPathVentaRes2 As String = "/BDrive/ZBack2/"

    Public modPathUrl As String = ""
    ''' <summary>
    ''' These directory fragments start with a backslash and carry no drive, so they are relative to
    ''' a drive root; prefixing a drive such as "D:" gives a rooted path.
    ''' </summary>
    Public modPathDirZalvirio As String = "\Sistemas SIERRA"
    Public modPathDirUti As String = "\Utilerias SIERRA\Utilerias de Base de Datos SQL"
    Public modPathDirIns As String = "\Costos\Insumos"
    Public modPathDirRec As String = "\Costos\Recetas"
    Public modPathSierraDocs As String = "\SierraDocs"
    Public modPathSierraDocsBitMaps As String = "\SierraDocs\BitMaps"
    Public modPathInsumos As String = "\SierraDocs\BitMaps\Insumos"
    Public modPathRecetas As String = "\SierraDocs\BitMaps\Recetas"
    Public modVersionSoftware As String = "Feb-2009"
    Public modSistema As String = "03"
    Public modMaxSistemas As Integer = 50

    Public modTit As String
    Public modTipCom As Integer
    Public modPathDirLog As String = "\Cuentas Por Cobrar\Logos" 'Diretorio logos.

    Public modIntCnt As String
    Public mIntCnt As Integer
    Public modPedImp As String
    Public modNomTipPolPro As String

    Public modTipCxc As String
    Public modLoc As String
    Public modNatX As String
    Public modNumLoc As String
    Public modNomLoc As String

    Public modTitHtp As String

    ''' <summary>
    ''' Mid(CurDir(), 1, 2) keeps the first two characters of the current directory at module
    ''' initialization, which for a lettered drive are the letter and colon. With a current
    ''' directory of "D:\Apps\Bin" this becomes "D:\TrfCxc". Changing the current directory later
    ''' does not update these values.
    ''' </summary>
    Public mstrPathCxc As String = Mid(CurDir(), 1, 2) & "\TrfCxc"
    Public mstrPathTrf As String = Mid(CurDir(), 1, 2) & "\TrfCnr\Transf"
    Public mstrPathBak As String = Mid(CurDir(), 1, 2) & "\TrfCnr\Baks"

    Public modTotRec As Integer
    Public modInsMp As Integer
    Public modInsMo As Integer
    Public modInsEq As Integer
    Public modBas As Integer
    Public modIns As Integer
    Public modAli As Integer
    Public modBeb As Integer
    Public modTotPlus As Integer
    Public modPlus As Integer

    Public modInsTot As String
    Public modDes As String
    Public modClaveIva As String
    Public modTip2 As String

    Public modRep As Integer
    Public modRepBas As Integer
    Public modRepRec As Integer
    Public modStaRep As Integer 'Para el status de filtro de Exhibicion de Reportes.
    Public modTip As Integer
    Public modRecVer As Integer
    Public modRecPv As Integer
    Public modRecMc As Integer

    Public modRepIns As Integer '0=detallado - 1=Resumido
    Public modintDigDoc As Integer
    Public modintSigno As Integer
    Public modNat As Integer

    ''' <summary>
    ''' Until something assigns them, Boolean fields are False, Integer and Decimal fields are 0,
    ''' and Date fields are Date.MinValue.
    ''' </summary>
    Public modAccesoAutorizado As Boolean
    Public modNombreEmpresa As String
    Public modClaveUsuario As String
    Public modNombreUsuario As String
    Public mSup As String 'Clave del Supervisor
    Public mCat As String 'Descripcion del Catalogo en turno
    Public mSub As String 'Subcatologo del Titulo en turno
    Public mPlu As String 'Frase del Sub-Titulo en turno
    Public modLogoSierra As String 'Clave del Logo.
    Public modLogoGrande As String 'Clave del Logo Grande.
    Public modLogoChico As String 'Clave del Logo Chico.
    Public modLogoSolo As String 'Clave del Logo Solo.
    Public modSierraNet As String 'Clave del Sierra .Net.

    Public modClaveLicenciaAlt As String
    Public modClaveLicencia As String
    Public modCodigo As String
    Public modBanco As String

    Public modClaveIns As String

    Public modPolCar As String
    Public modPolAbo As String
    Public modPolCheck As String

    Public modTipo As String
    Public modAutorizaciones As String
    Public modOpciones As String 'Para el filtro de Numero de Polizas, Importadas, Rechazadas, etc.
    Public modFecImp As String 'Para el filtro por Fecha de las Polizas Importadas en Contabilidad.
    Public modFecSta As String 'Para el filtro de Status por Fecha de las Polizas.
    Public modFecPol As String 'Para el filtro de Fecha de Polizas.
    Public modForCve As String 'Para el codigo del Banco Emisor del SAT, Version 3.0.
    Public modForCheque As String
    Public modFtp As String
    Public modClaveNom As String
    Public modClaveUco As String
    Public modClaveBas As String
    Public modClaveRec As String
    Public modGpoSel As String
    Public modALm As String 'Para almacenar la clave de almacen.
    Public modNomAlm As String
    Public modClaveUpc As String
    Public modVectorAnos As String 'Para el filtro de Ano en Polizas.
    Public modVecSel As String
    Public modClaveGpo As String
    Public modClaveSel As String
    Public modStrSort As String
    Public modStrFiltro As String
    Public modClave As String
    Public modNol As String 'Numero de orden ASC, DESC.
    Public modNoc As String
    Public modClaveTip As String
    Public modstrGpo As String
    Public modstrSel As String
    Public modImpTexto As String
    Public modClaveZon As String
    Public modZon As String
    Public modNomZon As String
    Public modFiltro As String

    Public modPathSvrZalvirioSqlHtp As String 'Path del servidor SQL Server.
    Public modPathCarpPcHtp As String
    Public modPathCarpSvrZalvirioHtp As String

    Public modArchHtp As String

    Public modstrBDSEG As String 'Base de Datos del pasword y licencia (BDSeg).
    Public modstrCnnBDSEG As String

    Public modstrBDOpe As String 'para los insumos y recetas

    Public modstrcnnBDOpe As String
    Public modstrBDCnt As String 'Base de Datos de la Contabilidad (BDCnt).

    Public modstrcnnBDCnt As String

    Public modstrBDCxc As String 'Base de Datos de la Contabilidad (BDCxc).

    Public modstrcnnBDCxc As String

    Public modstrBDRfc As String 'Base de Datos de Facturas (Ventas_Rfc).

    Public modstrBDPdv As String 'eve
    Public modstrcnnBDPdv As String


    Public modstrcnnBDRfc As String
    Public modManualSis As String
    Public modPathMan As String
    Public mFecVal As String
    ''' <summary>
    ''' Same drive-from-current-directory rule as the transfer paths above. CurDir without
    ''' parentheses calls the same function, and the result is fixed at initialization.
    ''' </summary>
    Public modPathImag As String = Mid(CurDir, 1, 2) & "\SierraDocs\Imag"

    Public modPathPdf As String = Mid(CurDir, 1, 2) & "\SierraDocs\Pdf"


    Public modPathLics As String = Mid(CurDir, 1, 2) & "\SierraLics"

    Public mCod As String
    Public mCve As String
    Public modPathBD As String = Mid(CurDir, 1, 2) & "\SierraBD"

    Public mRfcPubNa As String = "XAXX010101000"
    Public mRfcPubEx As String = "XEXX010101000"

    Public mExisteLicSs As Boolean
    Public mBolValUtiKeyDoc As Boolean
    Public mSta As String
    Public mCtaBcoEmi As String
    Public mNomBcoEmi As String
    Public mRfcBcoEmi As String
    Public mCveBcoSat As String
    Public mCveBcoSatRec As String
    Public mBco As Integer
    Public mNumPna As Integer
    Public mintCnxCxc As Integer
    Public mintCnxRfc As Integer
    Public mintDiasCred As Integer
    Public mintCnxPdv As Integer
    Public mRfcBcoRec As String
    Public mNomBcoRec As String

    Public modClavePrv As String
    Public modClaveCli As String
    Public modDom As String
    Public modCol As String
    Public modCiu As String
    Public modRfc As String
    Public modFol As String
    Public modFolDg As String
    Public modFolMa As String
    Public modPassword As String 'Constante del Password de SQL SERVER (ZALVIRIO_MA_PASS).

    Public modPasswordAcceso As String 'Variable del Password de Accseo a los Software.
    Public modClaveUsuarioAcceso As String 'Variable del Password de Accseo a los Software.
    Public modNombreUsuarioAcceso As String 'Variable del Password de Accseo a los Software.
    Public modRepPer As String 'Define el tipo de reporte por persona a exhibir.
    Public modNomRepPer As String 'Nombre del reporte .
    Public modGpo As String
    Public modNomGpo As String
    Public modSel As String
    Public modNomSel As String

    Public modAlmCom As String
    Public modAlmVta As String
    Public modAdu As String
    Public modMoneda As String
    Public modImptxt As String 'Para el Filtros de Reportes.
    Public modVecCxc As String
    Public modFiltros As String 'Para el Filtros de Reportes.
    Public modForEdoCta As String 'Definir el formato de Impresion del Estado de Cuenta.
    Public modForRec As String 'Definir el formato de Impresion de Recibos.
    Public modClaveBan As String

    Public modClaveCen As String
    Public modAutIva As String
    Public modAutTca As String
    Public modAutMon As String
    Public modAutPco As String
    Public modExhFac As String
    Public modStaCnx As String
    Public modStaRei As String
    Public modStaExhRep As String 'Para el status de filtro de Exhibicion de Reportes.

    Public modClaveTipPol As String
    Public modCatCta As String

    Public modCp As String
    Public modCur As String
    Public mEma As String
    Public mDeEmi As String
    Public mPswEmi As String
    Public mAsuEmi As String
    Public mMsgEmi As String

    Public modMsg As String   'Para el filtros de Reportes.
    Public modPeriodo As String   'Para el filtros de Reportes.
    Public modClaveLoc As String
    Public modNombreLoc As String

    Public modUrl As String
    ''' <summary>
    ''' Money and rate fields are Decimal, which holds base-10 fractions such as 0.16 exactly, so
    ''' sums avoid the binary rounding a Double would introduce.
    ''' </summary>
    Public modTca As Decimal
    Public modDecTot As Decimal
    Public moddecImp As Decimal
    Public modPiva As Decimal 'Porcentaje del IVA.
    Public mPorcIva As Decimal
    Public modTabIva As Integer

    Public modStaIva As Integer
    Public modImpTod As Integer
    Public mCieAnu As Integer
    Public mintRep As Integer

    Public modVecFac As String
    Public modVecCxp As String
    Public modAudCxp As String
    Public modNomCli As String

    Public modDecCar As Decimal
    Public modDecAbo As Decimal
    Public modDecSal As Decimal
    Public modDecVenc As Decimal

    Public modDecSalIni As Decimal
    Public modDecCred As Decimal
    Public modDecFalta As Decimal

    Public mPorcTot As Decimal

    Public modDias As String

    Public modBanDoc As String
    Public modConcepto As String

    Public modConcContab As String

    Public modStaCnxOpe As String



    Public mIva0 As Decimal
    Public mIva1 As Decimal
    Public mIva2 As Decimal
    Public mIva3 As Decimal

    Public mdecTot As Decimal

    Public mSvrSmtp As String
    Public mCveSmtp As String
    Public mSegSmtp As String
    Public mPtoSmtp As String
    Public mEmaGrl As String
    Public mCodAgr As String

    Public modCta As String
    Public modClaveConc As String

    Public mintMetPag As Integer
    Public mintForPag As Integer
    Public mintRegFis As Integer

    Public mRep As Integer
    Public mNumSuc As String

    Public modClaveCec As String
    Public modNomCec As String

    Public mImpTodo As String
    Public mPdf As String

    Public mFec As String
    Public mEmp As String
    Public mCli As String
    Public mPathPdf As String
    Public mCC As String

    Public mBanOri As String
    Public mCtaBanOri As String

    Public mBanDes As String
    Public mCtaBanDes As String


    Public mNomBenef As String
    Public mRfcBenef As String
    Public mUuid As String

    Public mMail As String

    Public mMsgLic As String

    Public mCliRfc As String

    Public modClaveCat As String
    ' Variables para Mapa Logístico
    Public strTipo As String
    ''' <summary>
    ''' Set these two just before each call to Registra_seguridad. Because the fields are shared, a
    ''' value left from an earlier activity is forwarded again if it is not replaced.
    ''' </summary>
    Public strActividad As String
    ' Variable para guardar el periodo de costos
    Public mZon As String
    Public mZon1 As String
    Public mZon2 As String
    Public mMisReg As String
    Public mZon3 As String
    Public mZon4 As String
    Public mZon5 As String
    Public mZon6 As String
    Public mZon7 As String
    Public mZon8 As String
    Public mCveSat As String
    Public mDes As String
    Public mOfi1 As String
    Public mOfi2 As String
    Public mOfi3 As String
    Public mOfi4 As String
    Public mOfi5 As String
    Public mOfi As String
    Public modLicPc As String
    Public modAutorizacionesDemo As String
    Public modCnr As String
    ' Variable para Utilerias Sierra
    Public mPswUsr As String
    Public mPswDoc As String
    Public mPswSft As String
    ' Variable para Utilerias Sierra
    Public mPswUti As String
    Public mPswSql As String
    Public mPswBd As String
    Public mPswSrv As String
    Public mPswLic As String
    ' Variable para Tipo de Registro
    Public mPathUrl As String

    ' Variable para guardar PAth DIR SQL Server
    Public mstrPathSvrSqlSft As String

    Public mstrUrl As String
    Public modClaveDoc As String
    Public modClaveNum As String
    Public modCtaAnt As String
    Public modNomCtaAnt As String
    Public modClaveAbo As Decimal
    Public modDecPagos As Decimal
    Public modPorc As String
    Public modCtaIva2 As String
    Public modNomCtaIva2 As String

    Public mFac As String
    Public mDoc As String
    Public mRef As String
    Public mImp As String
    Public mInstRfc As String
    Public mNomSvr As String

    Public modVecCnt As String

    Public modClaveAge As String

    Public mPagNoApl As Decimal
    Public decCre As Decimal
    Public decDisp As Decimal
    Public mBolErrorSS As String
    Public mErrorLeerSvr As Boolean
    Public bolFolFis As Boolean

    Public mRecEle As String

    Public modStrFactura As String
    Public mMsg As String
    Public mFiltro As String
    Public mVecRfc As String
    Public mEve As String

    Public modClaveRfc As String
    Public modClaveConcepto As String
    Public mTit As String

    Public mVecCnx As String

    ''' <summary>
    ''' mdatFecFac and mdatFecTkt are value-type Dates, so unlike the String fields they are never
    ''' Nothing; an unassigned one equals Date.MinValue.
    ''' </summary>
    Public mdatFecFac As Date
    Public mdatFecTkt As Date
    Public mdecSubFac As Decimal
    Public mdecIvaFac As Decimal
    Public mdecIepsFac As Decimal
    Public mdecSubNot As Decimal
    Public mdecIvaNot As Decimal
    Public mintFac As Integer
    Public mSoloFac As Integer
    Public mintNot As Integer

    Public mPagSinFac As Integer
    Public mCerSes As Integer

    Public mCnxPdv As String
    Public mCnxOpe As String
    Public mCnxCxc As String
    Public mCnxCnt As String
    Public mCnxDot As String
    Public mCnxCxp As String
    Public mCnxRfc As String
    Public mTipCnx As String

    ''' <summary>
    ''' The invoice tallies form a grid of nine document categories, each with the suffixes _Num,
    ''' _Sub, _Iva, _Tot, _Pro and _Por. The _Num count is an Integer and the other five are
    ''' Decimal, so adding a category means adding one field to each of the six groups.
    ''' </summary>
    Public mFactConTkt_Num As Integer
    Public mFactSinTkt_Num As Integer
    Public mFactGlo_Num As Integer
    Public mNotCre_Num As Integer
    Public mNotCreGlo_Num As Integer
    Public mFactCanc_Num As Integer
    Public mFact4_Num As Integer
    Public mFact3_Num As Integer
    Public mFact0_Num As Integer
    Public mFactConTkt_Sub As Decimal
    Public mFactSinTkt_Sub As Decimal
    Public mFactGlo_Sub As Decimal
    Public mNotCre_Sub As Decimal
    Public mNotCreGlo_Sub As Decimal
    Public mFactCanc_Sub As Decimal
    Public mFact4_Sub As Decimal
    Public mFact3_Sub As Decimal
    Public mFact0_Sub As Decimal
    Public mFactConTkt_Iva As Decimal
    Public mFactSinTkt_Iva As Decimal
    Public mFactGlo_Iva As Decimal
    Public mNotCre_Iva As Decimal
    Public mNotCreGlo_Iva As Decimal
    Public mFactCanc_Iva As Decimal
    Public mFact4_Iva As Decimal
    Public mFact3_Iva As Decimal
    Public mFact0_Iva As Decimal
    Public mFactConTkt_Tot As Decimal
    Public mFactSinTkt_Tot As Decimal
    Public mFactGlo_Tot As Decimal
    Public mNotCre_Tot As Decimal
    Public mNotCreGlo_Tot As Decimal
    Public mFactCanc_Tot As Decimal
    Public mFact4_Tot As Decimal
    Public mFact3_Tot As Decimal
    Public mFact0_Tot As Decimal

    Public mFactConTkt_Pro As Decimal
    Public mFactSinTkt_Pro As Decimal
    Public mFactGlo_Pro As Decimal
    Public mNotCre_Pro As Decimal
    Public mNotCreGlo_Pro As Decimal
    Public mFactCanc_Pro As Decimal
    Public mFact4_Pro As Decimal
    Public mFact3_Pro As Decimal
    Public mFact0_Pro As Decimal

    Public mFactConTkt_Por As Decimal
    Public mFactSinTkt_Por As Decimal
    Public mFactGlo_Por As Decimal
    Public mNotCre_Por As Decimal
    Public mNotCreGlo_Por As Decimal
    Public mFactCanc_Por As Decimal
    Public mFact4_Por As Decimal
    Public mFact3_Por As Decimal
    Public mFact0_Por As Decimal

    Public mResolucion As String

    Public mRes As Integer

    ''' <summary>
    ''' Each holds a reference to a grid control that different screens can reach. The control stays
    ''' referenced for as long as the field points to it.
    ''' </summary>
    Public mGrd As DataGrid
    Public mGrdView As DataGridView

    Public mVecLic As String

    Public modMac As String
    ''' <summary>
    ''' VB array bounds are upper bounds, so this declares eleven slots, indexes 0 through 10, each
    ''' starting as Nothing.
    ''' </summary>
    Public modLicMacAdr(10) As String 'Agregado 27/Oct/2004

    Public modAutorizaLicencia As Boolean
    Public modBalRes As String
    Public modCtaRes As String
    Public modCtaAju As String
    Public modDecIva As Decimal 'Tasa del IVA.
    Public modDecUsoHer As Decimal 'Cargo por uso de Herramienta.
    Public modDecInd As Decimal 'Cargo por uso de Herramienta.

    Public modSalPrm As String

    Public modSalPrmDia As String 'Num de dias que se calcularan los salarios antes de imprimir.

    Public modVecSup As String
    Public modVecPrm As String
    Public modVecRep As String

    Public modIva As String 'Para guardar la ClaveSql de Iva.
    Public modIvaInc As String 'Para guardar la ClaveSql de Iva Incluido en la Factura (facturas_01).

    Public modFechas As String

    Public modTitRep As String
    Public modTitRep2 As String
    Public modTitRep3 As String
    Public modNomMes As String
    Public modDia As String
    Public modMesOpe As String
    Public modVecAud As String
    Public modExhPol As String

    Public modPctoMin As Decimal
    Public modPctoMax As Decimal

    Public modRecMin As Decimal
    Public modRecMax As Decimal


    Public modAno As String

    Public modCanImp As String 'Para la cantidad de Polizas a Imprimir por Default en el Windows Nt.

    Public modMarTip As String

    Public modGrupo As String
    Public modNombreGrupo As String

    Public modClaveCiudad As String
    Public modClavePol As String

    Public modClaveAlm As String
    Public modClaveCnt As String
    Public modNomCta As String

    Public modVecCC As String
    Public modCtaContab As String 'Para guardar la ClaveSql de Insumos.

    Public modCtaIva As String 'Para guardar la ClaveSql de Insumos.

    Public modNomCtaIva As String

    Public modErp As String
    Public modCtaComPrv As String 'Para guardar la ClaveSql de Insumos.

    Public modNomComPrv As String
    Public modCtaComCli As String 'Para guardar la ClaveSql de Insumos.

    Public modNomComCli As String
    Public modVecCom As String

    Public modMon As Integer

    Public mintUsoCfdi As Integer

    Public mTipRep As Integer

    Public modIntCnx As Integer
    Public modAc As Integer

    Public mFecCorte As Date
    Public mdblLic As Decimal

End Module
End Namespace
