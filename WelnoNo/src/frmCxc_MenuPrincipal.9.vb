Imports System.Data.SqlClient
Namespace WelnoNo
Partial Public Class frmCxc_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Crea los objetos que usan las rutinas del menú y fija sus constantes antes de
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        cnnBDSEG = New SqlConnection()
        cnnBDOpe = New SqlConnection()
        cnnBDPdv = New SqlConnection()
        cnnBDRfc = New SqlConnection()
        cnnBDCxc = New SqlConnection()
        cnnBDCnt = New SqlConnection()
        cnnBDAut = New SqlConnection()
        cnnBDCli = New SqlConnection()
        cnnBDTip = New SqlConnection()
        cnnBDDoc = New SqlConnection()
        cnnBDCdx = New SqlConnection()
        dapVersion = New SqlDataAdapter()
        dapOpe = New SqlDataAdapter()
        dapPdv = New SqlDataAdapter()
        dapCnt = New SqlDataAdapter()
        dapCxc = New SqlDataAdapter()
        dapDoc = New SqlDataAdapter()
        dapCdx = New SqlDataAdapter()
        dapParametros = New SqlDataAdapter()
        dapLic = New SqlDataAdapter()
        dasDoc = New DataSet()
        dasCdx = New DataSet()
        FuncCls = New EncDecMD5()
        claLic = New claseLicenciamiento()
        claLicMacAdr = New claseMacAdr()
        claLicMacAdrVista = New claseMacAdrVista()
        claManUsu = New claseManualUsuario()
        ActualizaBDCxc = New dllActualizaBDCxc.claActBDCxc()
        frmfin = New frmCxc_Fin()
        ' Clave del registro de parámetros de Cxc (CxcPrm) y de Contabilidad (CntPrm), y del
        ' vector de años (SegAnos).
        strClave = "0001"
        strClaveCnt = "0001"
        strClaveAnos = "0001"
        ' Opciones del menú que controla el vector de opciones del usuario.
        intMaxOpc = 26
        strSis = modSistema
        ' ss.dat está en strPF & strDirUti, por eso la carpeta termina en "\".
        strDirUti = "\Utilerias Norte\Utilerias de Base de Datos SQL\"
        strDirZalvirio = "\Sistemas SIERRA"
        ' ******************************************************************
        'verificar si es una pc de 32 o 64 BITS
        strPF = System.Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = System.Environment.GetEnvironmentVariable("programfiles")
        End If
        ' ******************************************************************
        ' Versión mayor del sistema operativo; Leer_mLicPc la compara con "6" (Vista).
        strVerSO = Environment.OSVersion.Version.Major.ToString
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Arranque: contraseñas (ss.dat), servidor autorizado, prueba de BDSeg, licencia del sistema
    ''' y licencia de la Pc. Sólo si todo está autorizado sigue Iniciar_Sistema; si no, el
    ''' programa termina.
    ''' </summary>
    Private Sub frmCxc_MenuPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Carga_ParametrosImagenes()
        frmSplash = New frmCxc_Splash
        frmSplash.Show()
        frmSplash.Refresh()

        ' Contraseñas (ss.dat) antes del servidor: Leer_servidor toma modPswSql de mPswSql.
        Leer_SsDat()
        Define_conexion()

        frmMsgConecSql = New frmCxc_MsgConecSql
        frmMsgConecSql.Show()
        frmMsgConecSql.Refresh()
        strCnx = PruebaConexion_BDSeg()
        frmMsgConecSql.Close()

        ' Licencia del sistema: la licencia temporal da la clave; la licencia SS<clave>.key da
        ' los datos que claseLicenciamiento compara con los de la licencia temporal.
        Leer_LicenciaTemporal()
        Leer_Licencia_SSkey()
        claLic.ClaveLicencia = strLicenciaSS
        claLic.NombreFiscal = strNombreFiscalSS
        claLic.Codigo = strCodigoSS
        claLic.Sistema = modSistema
        claLic.Autoriza_Licencia()
        bolAutorizaLicencia = claLic.bolAutorizaLicencia
        If bolAutorizaLicencia = False Or mExisteLicSs = False Then
            Terminar_Sistema()
            Exit Sub
        End If

        ' Licencia de la Pc
        claLic.Leer_LicenciaPc()
        bolErrLicPc = claLic.bolLicPc
        Leer_mLicPc()
        sbaPrincipal.Panels(6).Text = mLicPc
        If bolErrLicPc = True Or bolExisteLicPc = False Or mErrorLeerSvr = True Or strCnx <> "" Then
            Terminar_Sistema()
            Exit Sub
        End If

        Iniciar_Sistema()
    End Sub

    ''' <summary>
    ''' Todo lo que sigue a la verificación de la licencia: acceso del usuario, opciones, año de
    ''' operación, bases de datos, parámetros, carpetas y barra de estado. Lee lo que dejan el
    ''' arranque y la licencia: modSvrSql, modPswSql, modAccBD, modClaveLicencia y modNombreEmpresa.
    ''' Si algo falla, el programa termina.
    ''' </summary>
    Friend Sub Iniciar_Sistema()
        Dim strActVer As String

        ' Pdv, Ope, Cxc, Cnt y Rfc: "1" = con conexión.
        mVecCnx = "00000"
        modstrBDSEG = "BDSeg"
        modstrCnnBDSEG = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDSEG & ";POOLING=FALSE"
        Asigna_modCnx()
        sbaPrincipal.Panels(4).Text = strNomSvr
        sbaPrincipal.Panels(5).Text = modSvrSql

        ' Acceso del usuario (User.dat de hoy, o la ventana de acceso)
        Verifica_Usr()
        If intUsr = 0 Then
            modAccesoAutorizado = False
            frmAcceso = New frmCxc_Acceso
            frmAcceso.ShowDialog()
            frmAcceso.Dispose()
            If modAccesoAutorizado = False Then
                Terminar_Sistema()
                Exit Sub
            End If
        End If
        strUsuarioSistema = modClaveUsuarioAcceso & modSistema
        Leer_Opciones()
        Autoriza_Opciones()

        ' Año de operación
        Leer_VectorAnos()
        modAno = ""
        frmAnoOperacion = New frmCxc_AnoOperacion
        frmAnoOperacion.ShowDialog()
        frmAnoOperacion.Dispose()
        If modAno = "" Then
            Terminar_Sistema()
            Exit Sub
        End If

        ' Cuentas por cobrar y contabilidad
        modstrBDCxc = "BDCxc_" & modClaveLicencia & "_" & modAno
        modstrcnnBDCxc = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCxc & ";POOLING=FALSE"
        modstrBDCnt = "BDCnt_" & modClaveLicencia & "_" & modAno
        modstrcnnBDCnt = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCnt & ";POOLING=FALSE"
        Conexion_a_Cxc()
        If mintCnxCxc = 0 Then
            MessageBox.Show("No puede abrir la Base de Datos " & ControlChars.Cr & _
            modstrBDCxc & ControlChars.Cr & _
            "Verifique que esté adjuntada.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Terminar_Sistema()
            Exit Sub
        End If

        ' Actualización de la base de datos Cxc ("True" = versión no compatible)
        Try
            strActVer = ActualizaBDCxc.AutVerCxc(modstrcnnBDCxc)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            strActVer = "True"
        End Try
        If strActVer = "True" Then
            MessageBox.Show("La versión instalada de su software no puede operar con esta Base de Datos." & Chr(13) & "Instale la versión mas actualizada de software.", _
                            "Versión de software no compatible", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Terminar_Sistema()
            Exit Sub
        End If
        Verifica_VersionCxc()
        Leer_Parametros()

        ' Operación (con la licencia alterna de parámetros, si la hay)
        If modClaveLicenciaAlt = "" Then _
            modstrBDOpe = "BDOpe_" & modClaveLicencia & "_" & modAno _
        Else modstrBDOpe = "BDOpe_" & modClaveLicenciaAlt & "_" & modAno
        modstrcnnBDOpe = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDOpe & ";POOLING=FALSE"
        Conexion_a_Operacion()
        If staCnxOpe = "1" Then Leer_ParametrosOpe()

        Conexion_a_Contabilidad()

        ' Punto de venta y facturación
        modstrBDPdv = "BDPdv_" & modClaveLicencia & "_" & modAno
        modstrcnnBDPdv = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDPdv & ";POOLING=FALSE"
        Conexion_a_Pdv()
        If mintCnxPdv = 1 Then Leer_Instancias()
        ' Instancia de RFC: la de parámetros (RFC en CEDIS), la del punto de venta o la de Cxc.
        If mInstRfc <> "" Then strSvrRfc = mInstRfc
        If strSvrRfc = "" Then strSvrRfc = modSvrSql
        modstrBDRfc = "BDRfc_" & modClaveLicencia & "_" & modAno
        modstrcnnBDRfc = "Data Source=" & strSvrRfc & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDRfc & ";POOLING=FALSE"
        Conexion_a_Rfc()

        ' Mes de operación
        Nombre_Mes()
        Calcular_UltDia()
        lblNomMes.Text = modNomMes

        Validar_CarpetaCxc()
        Actualiza_Usr()

        ' Barra de estado
        sbaPrincipal.Panels(0).Text = modClaveLicencia
        sbaPrincipal.Panels(1).Text = modNombreEmpresa
        sbaPrincipal.Panels(2).Text = modClaveUsuarioAcceso
        sbaPrincipal.Panels(3).Text = modNombreUsuarioAcceso
        sbaPrincipal.Visible = True
        lblMsgBD.Visible = True
        If frmSplash IsNot Nothing Then frmSplash.Close()
        PicLogo.Visible = True
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Fin del programa: pantalla final y cierre del menú principal. Desde Load el cierre se
    ''' encola (BeginInvoke), porque la forma aún se está creando y Mono no admite Close ahí.
    ''' </summary>
    Private Sub Terminar_Sistema()
        If frmSplash IsNot Nothing Then frmSplash.Close()
        frmfin.ShowDialog()
        If Me.IsHandleCreated Then
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        Else
            Me.Close()
        End If
    End Sub

End Class
End Namespace
