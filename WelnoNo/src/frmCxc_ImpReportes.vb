' Shows receivables reports in one Crystal Reports viewer form, choosing the report by the shared
' code modRep and, for some codes, by a second selector (mRep, mTipRep or mintRep). On load the
' form works out a program-files root folder, then ExhibeReporte copies the shared DataView
' modDataView into a private DataTable through Convierte_DataView_en_Tabla, binds that table to
' the chosen report, fills the report's named parameters from other shared values and hands the
' report to CrystalReportViewer1. Two branches load .rpt files from disk under that root instead
' of using compiled report classes, and three branches can print directly, with code 22 also
' exporting a PDF through Crear_Pdf, before closing the form. All selector and parameter values
' must be set before the form is shown, because ExhibeReporte is called only once, from the Load
' handler.
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Namespace WelnoNo
Partial Public Class frmCxc_ImpReportes

    ''' <summary>
    ''' Field initializers below run after MyBase.New and before the rest of this constructor, so
    ''' every pre-built report object already exists by the time InitializeComponent creates the
    ''' designer controls, including CrystalReportViewer1.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' One report object for each fixed report code, all built when the form is constructed whether
    ''' or not that code is requested; the number in each field name matches the modRep case that
    ''' uses it. Codes with several variants (2, 5, 6, 12, 15, 24 and 25) instead create a local
    ''' report inside the branch that is taken, so only that one is built.
    ''' </summary>
    Private cyrReporte1 As New cyrGrupos
    Private cyrReporte3 As New cyrTipos
    Private cyrReporte4 As New cyrDocs
    Private cyrReporte7 As New cyrEdosCta
    Private cyrReporte8 As New cyrEdosCta2
    Private cyrReporte9 As New cyrDocs0
    Private cyrReporte10 As New cyrClientes
    Private cyrReporte11 As New cyrClientes2
    Private cyrReporte13 As New cyrDocs2
    Private cyrReporte14 As New cyrCdx0
    Private cyrReporte16 As New cyrCdx2
    Private cyrReporte17 As New cyrCdx0b
    Private cyrReporte18 As New cyrCdx1b
    Private cyrReporte19 As New cyrCdx2b
    Private cyrReporte20 As New cyrCdxb
    Private cyrReporte21 As New cyrSaldos
    ''' <summary>
    ''' Starts as an empty ReportDocument with no layout of its own; case 22 gives it a definition
    ''' with Load from an .rpt path worked out at run time, and Crear_Pdf exports from this same
    ''' object.
    ''' </summary>
    Private cyrReporte22 As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Private cyrReporte23 As New cyrBancos
    Private cyrReporte26 As New cyrIvas
    Private cyrReporte27 As New cyrAudCnt
    Private cyrReporte28 As New cyrLoc
    Private cyrReporte29 As New cyrGpoIng
    Private cyrReporte30 As New cyrGpoCom
    Private cyrReporte31 As New cyrClientes3
    Private cyrReporte33 As New cyrDocsMul
    Private cyrReporte36 As New cyrTipPol
    Private cyrReporte41 As New cyrCuentas3
    Private cyrReporte47 As New cyrPoliza2
    Private cyrReporte50 As New cyrZonas
    Private cyrReporte51 As New cyrInfAnu
    Private cyrReporte52 As New cyrAudFac2
    Private cyrReporte60 As New cyrBancosSat
    Private cyrReporte90 As New cyrRepSeguridad
    Private cyrReporte91 As New cyrRepUsuarios

    ''' <summary>
    ''' View the current branch reads from; each branch points it at modDataView just before
    ''' Convierte_DataView_en_Tabla copies the rows it exposes.
    ''' </summary>
    Dim davCdx As New DataView
    ''' <summary>
    ''' Table actually bound to the report. Each conversion assigns a new table instead of clearing
    ''' this one, so a report sees only rows from the latest copy.
    ''' </summary>
    Dim datTabla As New DataTable
    Dim datTabla2 As New DataTable
    Dim datTabla3 As New DataTable
    Dim intI As Integer
    Dim strMon As String
    ''' <summary>
    ''' Full path of the PDF that Crear_Pdf deletes and then rewrites.
    ''' </summary>
    Dim strPdf As String
    ''' <summary>
    ''' Full path of the .rpt file loaded from disk; cases 22 and 25 build it from strPF followed by
    ''' the two folder fragments below and a file name.
    ''' </summary>
    Dim strEdoCta As String
    Dim strPF As String
    ''' <summary>
    ''' These two fragments are joined in this order after strPF. Each begins with a backslash and
    ''' neither ends with one, so every file name appended after them supplies its own leading
    ''' backslash.
    ''' </summary>
    Dim strDirZalvirio As String = "\Sistemas SIERRA"
    Dim strDirCxc As String = "\Cuentas Por Cobrar\Reps"
    ''' <summary>
    ''' Runs the whole pipeline once: root folder, report display, then layout and icon. The resize,
    ''' centering and icon steps run only after ExhibeReporte returns, so they follow any print or
    ''' export that it performs.
    ''' </summary>
    Private Sub frmCnt_ImpReportes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The folder chosen here is the root of every .rpt path built in cases 22 and 25. It must
        ' be set before ExhibeReporte runs. strDirZalvirio and strDirCxc start with a backslash, so
        ' this value must not end with one.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        ' The variable reflects the bitness of the running process: a process that sees AMD64 is
        ' sent to the 32-bit program folder, while any other value, such as x86, falls through to
        ' programfiles.
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        ' The wait cursor covers report loading; ExhibeReporte also sets it itself and restores
        ' the default cursor when it finishes.
        Cursor.Current = Cursors.WaitCursor
        Call ExhibeReporte()
        Cursor.Current = Cursors.Default
        ''PARA EL BUEN FUNCIONAMIENTO DE LOS DIFERENTES COMPUTADORAS Y ADAPTAR EL SISTEMA 
        ''LA FORMA DEL FORMULARIO
        Dim oRes As New claseResizeForm
        ' Layout happens after the report is attached, and CenterToScreen comes next so that
        ' centering uses the size ResizeForm leaves behind.
        oRes.ResizeForm(Me, mWidht, mHeight)
        Call CenterToScreen()
        ''PARA EL ICONO DEL FORMULARIO
        Dim Icono As New claseLogoSierra
        Icono.clase_ExhibeLogo()
        ' A failure while assigning the icon is swallowed, so the form simply keeps the icon it
        ' already had.
        Try
            Me.Icon = Icono.clase_icon
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmCnt_ImpReportes_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub
    ''' <summary>
    ''' Dispatches on modRep. Most branches follow the same four steps: point davCdx at modDataView,
    ''' copy it into datTabla, bind datTabla and set parameters by name, then give the report to
    ''' CrystalReportViewer1. A modRep value with no Case, such as 32, falls through and leaves the
    ''' viewer without a report. Each branch wraps its own work in a Try, so a failure shows a
    ''' message box and the form stays open with whatever the viewer held before.
    ''' </summary>
    Private Sub ExhibeReporte()
        Cursor.Current = Cursors.WaitCursor
        Select Case modRep
            Case 1
                Try
                    ' Only the reference to the shared view is assigned here; the actual copy of
                    ' its rows is made by the next call.
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    ' SetDataSource receives the detached copy, so changes made to modDataView
                    ' after this point do not reach the report.
                    cyrReporte1.SetDataSource(datTabla)
                    ' NombreEmpresa is set in every branch. Each name passed to SetParameterValue
                    ' must match a parameter defined in that report, and a failed call lands in
                    ' the branch's Catch.
                    cyrReporte1.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte1
                    ' Zoom(1) asks the viewer for a page-width fit; every branch that displays a
                    ' report makes the same call right after assigning ReportSource.
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    ' In a Catch block the Err object is filled from the caught exception, so this
                    ' message carries that exception's code and description.
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' Code 2 has two layouts, and the shared mRep decides between them.
            Case 2
                ' Both variants take only the company name; an mRep other than 0 or 1 matches
                ' neither case and shows nothing.
                Select Case mRep
                    Case 0
                        ' Declared locally, so this report object is built only when the branch is
                        ' taken; the next case reuses the same local name for a different report
                        ' class.
                        Dim cyrReporte2 As New cyrSelecciones
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte2.SetDataSource(datTabla)
                            cyrReporte2.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CrystalReportViewer1.ReportSource = cyrReporte2
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case 1
                        Dim cyrReporte2 As New cyrCec
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte2.SetDataSource(datTabla)
                            cyrReporte2.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CrystalReportViewer1.ReportSource = cyrReporte2
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select

            ' Single-layout catalog that receives only the company name.
            Case 3 'Tipos de Gastos
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte3.SetDataSource(datTabla)
                    cyrReporte3.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte3
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 4 'Catalogo de Documentos
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    ' Besides the shared filter text, this report takes the message modMsg and two
                    ' more values, mPagNoApl and mNumPna, which are passed through unchanged.
                    cyrReporte4.SetDataSource(datTabla)
                    cyrReporte4.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte4.SetParameterValue("Filtros", modFiltros)
                    cyrReporte4.SetParameterValue("Msg", modMsg)
                    cyrReporte4.SetParameterValue("PagNoApl", mPagNoApl)
                    cyrReporte4.SetParameterValue("NumPna", mNumPna)
                    CrystalReportViewer1.ReportSource = cyrReporte4
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    ' This branch shows only ex.Message, without the numeric code used in the
                    ' catalog branches.
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 5
                ' Code 5 reuses mRep to choose among three catalog layouts; values other than 0, 1
                ' and 2 display nothing.
                Select Case mRep
                    Case 0 'Catalogo de Ciudades
                        Dim cyrReporte5 As New cyrCiudades
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte5.SetDataSource(datTabla)
                            cyrReporte5.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CrystalReportViewer1.ReportSource = cyrReporte5
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case 1 'Catálogo de CLAVES SAT
                        Dim cyrReporte5 As New cyrCatSat
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte5.SetDataSource(datTabla)
                            cyrReporte5.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CrystalReportViewer1.ReportSource = cyrReporte5
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case 2 'Catalogo Monedas
                        Dim cyrReporte5 As New cyrCatMon
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte5.SetDataSource(datTabla)
                            cyrReporte5.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CrystalReportViewer1.ReportSource = cyrReporte5
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select

            Case 6
                ' Code 6 chooses its layout with mTipRep rather than mRep; both layouts receive
                ' the filter text under Filtros.
                Select Case mTipRep
                    Case 0
                        Dim cyrReporte6 As New cyrCdx
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte6.SetDataSource(datTabla)
                            cyrReporte6.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            cyrReporte6.SetParameterValue("Filtros", modFiltros)
                            CrystalReportViewer1.ReportSource = cyrReporte6
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case 1
                        Dim cyrReporte6 As New cyrCdxD
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte6.SetDataSource(datTabla)
                            cyrReporte6.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            cyrReporte6.SetParameterValue("Filtros", modFiltros)
                            CrystalReportViewer1.ReportSource = cyrReporte6
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select

            ' Codes 7 and 8 set the same two parameters and differ only in the report class they
            ' bind.
            Case 7 ' Estado de Cuenta a Clientes
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte7.SetDataSource(datTabla)
                    cyrReporte7.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte7.SetParameterValue("Filtros", modFiltros)
                    CrystalReportViewer1.ReportSource = cyrReporte7
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 8 ' Estado de Cuenta a Clientes 2
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte8.SetDataSource(datTabla)
                    cyrReporte8.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte8.SetParameterValue("Filtros", modFiltros)
                    CrystalReportViewer1.ReportSource = cyrReporte8
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' Same as code 7, plus the message modMsg passed as Msg.
            Case 9 ' Estado de Cuenta a Clientes
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte9.SetDataSource(datTabla)
                    cyrReporte9.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte9.SetParameterValue("Filtros", modFiltros)
                    cyrReporte9.SetParameterValue("Msg", modMsg)
                    CrystalReportViewer1.ReportSource = cyrReporte9
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' Code 10 and code 11 take the same inputs and differ only in layout.
            Case 10 'Catalogo de Clientes
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte10.SetDataSource(datTabla)
                    cyrReporte10.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' Titulo is fed from modFiltro, the single filter value, not from modFiltros,
                    ' which the movement and statement reports use.
                    cyrReporte10.SetParameterValue("Titulo", modFiltro)
                    CrystalReportViewer1.ReportSource = cyrReporte10
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 11 'Catalogo de Clientes
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte11.SetDataSource(datTabla)
                    cyrReporte11.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte11.SetParameterValue("Titulo", modFiltro)
                    CrystalReportViewer1.ReportSource = cyrReporte11
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 12 'Estado de Cuenta a Clientes
                ' mTipRep values 0 to 2 pick among three document layouts, each taking filters and
                ' a message; any other value shows nothing.
                Select Case mTipRep
                    Case 0
                        Dim cyrReporte12 As New cyrDocs1
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte12.SetDataSource(datTabla)
                            cyrReporte12.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            cyrReporte12.SetParameterValue("Filtros", modFiltros)
                            cyrReporte12.SetParameterValue("Msg", modMsg)
                            CrystalReportViewer1.ReportSource = cyrReporte12
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case 1
                        Dim cyrReporte12 As New cyrDocs3
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte12.SetDataSource(datTabla)
                            cyrReporte12.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            cyrReporte12.SetParameterValue("Filtros", modFiltros)
                            cyrReporte12.SetParameterValue("Msg", modMsg)
                            CrystalReportViewer1.ReportSource = cyrReporte12
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case 2
                        Dim cyrReporte12 As New cyrDocs4
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte12.SetDataSource(datTabla)
                            cyrReporte12.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            cyrReporte12.SetParameterValue("Filtros", modFiltros)
                            cyrReporte12.SetParameterValue("Msg", modMsg)
                            CrystalReportViewer1.ReportSource = cyrReporte12
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select
            ' Takes the same three parameters as the code 12 layouts, but with a report object
            ' built at construction time.
            Case 13 'Estado de Cuenta a Clientes
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte13.SetDataSource(datTabla)
                    cyrReporte13.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte13.SetParameterValue("Filtros", modFiltros)
                    cyrReporte13.SetParameterValue("Msg", modMsg)
                    CrystalReportViewer1.ReportSource = cyrReporte13
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' Movement report bound to the copied table, with the filter text as its only extra
            ' parameter.
            Case 14 'Movimientos Cxc Detallado
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte14.SetDataSource(datTabla)
                    cyrReporte14.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte14.SetParameterValue("Filtros", modFiltros)
                    CrystalReportViewer1.ReportSource = cyrReporte14
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 15
                ' mTipRep 0 and 1 pick between two detailed movement layouts with identical
                ' parameters.
                Select Case mTipRep
                    Case 0 'Auxiliar de Movimientos Cxc Detallado
                        Dim cyrReporte15 As New cyrCdx1
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte15.SetDataSource(datTabla)
                            cyrReporte15.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            cyrReporte15.SetParameterValue("Filtros", modFiltros)
                            CrystalReportViewer1.ReportSource = cyrReporte15
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case 1
                        Dim cyrReporte15 As New cyrCdx1e
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte15.SetDataSource(datTabla)
                            cyrReporte15.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            cyrReporte15.SetParameterValue("Filtros", modFiltros)
                            CrystalReportViewer1.ReportSource = cyrReporte15
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select


            Case 16 'Auxiliar de Movimientos Cxc Detallado
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte16.SetDataSource(datTabla)
                    cyrReporte16.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte16.SetParameterValue("Filtros", modFiltros)
                    CrystalReportViewer1.ReportSource = cyrReporte16
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' Codes 16 to 20 are parallel movement layouts; each binds the copied table and the
            ' same two parameters to its own pre-built report object.
            Case 17 'Auxiliar de Movimientos Cxc Detallado B
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte17.SetDataSource(datTabla)
                    cyrReporte17.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte17.SetParameterValue("Filtros", modFiltros)
                    CrystalReportViewer1.ReportSource = cyrReporte17
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 18 'Auxiliar de Movimientos Cxc Detallado B
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte18.SetDataSource(datTabla)
                    cyrReporte18.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte18.SetParameterValue("Filtros", modFiltros)
                    CrystalReportViewer1.ReportSource = cyrReporte18
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 19 'Auxiliar de Movimientos Cxc Detallado B
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte19.SetDataSource(datTabla)
                    cyrReporte19.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte19.SetParameterValue("Filtros", modFiltros)
                    CrystalReportViewer1.ReportSource = cyrReporte19
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 20 'Auxiliar de Movimientos Cxc Detallado B
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte20.SetDataSource(datTabla)
                    cyrReporte20.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte20.SetParameterValue("Filtros", modFiltros)
                    CrystalReportViewer1.ReportSource = cyrReporte20
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' The balance report also gets the client name modNomCli as Cliente and mPorcTot as
            ' PorcTot; code 24 passes the same four values.
            Case 21 'Saldos de Cuentas por Cobrar
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte21.SetDataSource(datTabla)
                    cyrReporte21.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte21.SetParameterValue("Filtros", modFiltros)
                    cyrReporte21.SetParameterValue("Cliente", modNomCli)
                    cyrReporte21.SetParameterValue("PorcTot", mPorcTot)
                    CrystalReportViewer1.ReportSource = cyrReporte21
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' This is the only branch whose .rpt file is chosen at run time and whose output can
            ' be printed and exported as well as shown. The loaded file must define every
            ' parameter name set below, or the first missing one ends the branch in the Catch.
            Case 22 'Estado de Cuenta de Bancos
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    ' Character 27 of the shared flag string modVecCxc (Mid counts from 1) picks
                    ' the layout family. With modForEdoCta = "2", the file is strPF &
                    ' strDirZalvirio & strDirCxc & "\EdoCtaM2.rpt" when that character is "1", and
                    ' the same path ending in "\EdoCta2.rpt" otherwise.
                    If Mid(modVecCxc, 27, 1) = "1" Then
                        strEdoCta = strPF & strDirZalvirio & strDirCxc & "\EdoCtaM" & modForEdoCta & ".rpt"
                    Else
                        strEdoCta = strPF & strDirZalvirio & strDirCxc & "\EdoCta" & modForEdoCta & ".rpt"
                    End If
                    ' Load must come before SetDataSource and the parameters, because it supplies
                    ' the report definition those calls act on. A missing or unreadable file
                    ' throws here, so nothing is shown, printed or exported.
                    cyrReporte22.Load(strEdoCta)
                    cyrReporte22.SetDataSource(datTabla)
                    cyrReporte22.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte22.SetParameterValue("Periodo", modPeriodo)
                    cyrReporte22.SetParameterValue("NumCli", modClaveCli)
                    cyrReporte22.SetParameterValue("NomCli", modClaveNom)
                    cyrReporte22.SetParameterValue("Domicilio", modDom)
                    cyrReporte22.SetParameterValue("Colonia", modCol)
                    cyrReporte22.SetParameterValue("Ciudad", modCiu)
                    cyrReporte22.SetParameterValue("Cp", modCp)
                    cyrReporte22.SetParameterValue("Folio", modFol)
                    cyrReporte22.SetParameterValue("Curp", modCur)
                    cyrReporte22.SetParameterValue("Cargos", modDecCar)
                    cyrReporte22.SetParameterValue("Abonos", modDecAbo)
                    cyrReporte22.SetParameterValue("Saldo", modDecSal)
                    cyrReporte22.SetParameterValue("Vencido", modDecVenc)
                    cyrReporte22.SetParameterValue("SaldoInicial", modDecSalIni)
                    cyrReporte22.SetParameterValue("Credito", modDecCred)
                    cyrReporte22.SetParameterValue("Dias", modDias)
                    cyrReporte22.SetParameterValue("Moneda", modMoneda)
                    cyrReporte22.SetParameterValue("Localizacion", modLoc)
                    ' The cut-off date, the message and the e-mail are the last three of the
                    ' twenty-two parameters this layout receives.
                    cyrReporte22.SetParameterValue("FecCorte", mFecCorte)
                    cyrReporte22.SetParameterValue("Mensaje", modMsg)
                    cyrReporte22.SetParameterValue("eMail", mMail)
                    ' mPdf is compared as text. "0" keeps a copy on screen or on paper and also
                    ' writes a PDF, "1" only writes the PDF and closes, and any other value leaves
                    ' the loaded report neither shown, printed nor exported.
                    Select Case mPdf
                        Case "0"
                            ' Character 2 of modVecCxc decides between preview and paper: "1"
                            ' shows the report and keeps the form open after exporting, and any
                            ' other character prints and closes.
                            If Mid(modVecCxc, 2, 1) = "1" Then
                                CrystalReportViewer1.ReportSource = cyrReporte22
                                CrystalReportViewer1.Zoom(1)
                                ' The PDF is written from the same loaded report that the viewer
                                ' is showing.
                                Call Crear_Pdf()
                            Else
                                ' One copy, not collated, with a page range of 0 to 0, which the
                                ' engine treats as all pages; the PDF is then exported from the
                                ' same report.
                                cyrReporte22.PrintToPrinter(1, False, 0, 0)
                                Call Crear_Pdf()
                                ' Closing here ends the form without ever showing the viewer to
                                ' the user.
                                Me.Close()
                            End If
                        Case "1"
                            Call Crear_Pdf()
                            Me.Close()
                    End Select

                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 23 'Catalogo de Bancos
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte23.SetDataSource(datTabla)
                    cyrReporte23.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte23
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 24
                ' Both aging layouts take the same parameters as code 21, so they share its
                ' filter, client and mPorcTot values.
                Select Case mTipRep
                    Case 0 'Analisis de Antiguedad de Saldos
                        Dim cyrReporte24 As New cyrAntiguedad
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte24.SetDataSource(datTabla)
                            cyrReporte24.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            cyrReporte24.SetParameterValue("Filtros", modFiltros)
                            cyrReporte24.SetParameterValue("Cliente", modNomCli)
                            cyrReporte24.SetParameterValue("PorcTot", mPorcTot)
                            CrystalReportViewer1.ReportSource = cyrReporte24
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case 1
                        Dim cyrReporte24 As New cyrAntiguedad2
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte24.SetDataSource(datTabla)
                            cyrReporte24.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            cyrReporte24.SetParameterValue("Filtros", modFiltros)
                            cyrReporte24.SetParameterValue("Cliente", modNomCli)
                            cyrReporte24.SetParameterValue("PorcTot", mPorcTot)
                            CrystalReportViewer1.ReportSource = cyrReporte24
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select

            Case 25 'Imprime recibos de ingreso del dia    
                ' Code 25 reads yet another selector, mintRep; values other than 0 and 1 show
                ' nothing.
                Select Case mintRep
                    Case 0 'Cobranza por dia
                        ' The receipt needs no table: it is loaded from an .rpt file and receives
                        ' only parameter values, so neither davCdx nor datTabla is touched.
                        Dim cyrReporte25 As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                        Try
                            ' With modForRec = "A", the path is strPF & strDirZalvirio & strDirCxc
                            ' & "\ReciboA.rpt". The suffix comes from modForRec, which is separate
                            ' from the modForEdoCta value that code 22 uses.
                            strEdoCta = strPF & strDirZalvirio & strDirCxc & "\Recibo" & modForRec & ".rpt"
                            cyrReporte25.Load(strEdoCta)
                            cyrReporte25.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            cyrReporte25.SetParameterValue("Doc", modClaveDoc)
                            cyrReporte25.SetParameterValue("Num", modClaveNum)
                            cyrReporte25.SetParameterValue("Cliente", modClaveCli)
                            cyrReporte25.SetParameterValue("Nombre", modClaveNom)
                            cyrReporte25.SetParameterValue("Abono", modClaveAbo)
                            cyrReporte25.SetParameterValue("ImpTexto", modImpTexto)
                            CrystalReportViewer1.ReportSource = cyrReporte25
                            CrystalReportViewer1.Zoom(1)
                            ' Character 4 of modVecCxc chooses a preview when it is "1", and
                            ' otherwise a direct print of one copy followed by closing the form.
                            If Mid(modVecCxc, 4, 1) = "1" Then
                                CrystalReportViewer1.ReportSource = cyrReporte25
                                CrystalReportViewer1.Zoom(1)
                            Else
                                cyrReporte25.PrintToPrinter(1, False, 0, 0)
                                Me.Close()
                            End If
                        Catch ex As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case 1 'Cobranza por Ejecutivo
                        ' The per-agent variant goes back to the usual path, with a compiled
                        ' report bound to the copied table.
                        Dim cyrReporte25 As New cyrAgentes
                        Try
                            davCdx = modDataView
                            Call Convierte_DataView_en_Tabla()
                            cyrReporte25.SetDataSource(datTabla)
                            cyrReporte25.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CrystalReportViewer1.ReportSource = cyrReporte25
                            CrystalReportViewer1.Zoom(1)
                        Catch ex As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select

            Case 26 'Catalogo de Ivas
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    ' Catalog codes 23, 26, 28, 29, 30, 36, 41, 50, 51, 60 and 91 all bind the
                    ' copied table and pass only the company name.
                    cyrReporte26.SetDataSource(datTabla)
                    cyrReporte26.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte26
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 27 'Auditoria de Cxc
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte27.SetDataSource(datTabla)
                    cyrReporte27.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte27.SetParameterValue("Filtros", modFiltros)
                    ' The Aud parameter is fed from modAudCxp.
                    cyrReporte27.SetParameterValue("Aud", modAudCxp)
                    CrystalReportViewer1.ReportSource = cyrReporte27
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 28 'Catalogo de Localizaciones
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte28.SetDataSource(datTabla)
                    cyrReporte28.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte28
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 29 'Catalogo de Grupos de Ingresos
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte29.SetDataSource(datTabla)
                    cyrReporte29.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte29
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 30 'Catalogo de Grupos de Compras
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte30.SetDataSource(datTabla)
                    cyrReporte30.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte30
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' Uses modFiltro for Titulo, like codes 10 and 11.
            Case 31    'Catalogo de CLientes2
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte31.SetDataSource(datTabla)
                    cyrReporte31.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte31.SetParameterValue("Titulo", modFiltro)
                    CrystalReportViewer1.ReportSource = cyrReporte31
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' Takes the same filter and message parameters as code 13, against a layout for
            ' several documents.
            Case 33 'Estado de Cuenta a Clientes con varios documentos
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte33.SetDataSource(datTabla)
                    cyrReporte33.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte33.SetParameterValue("Filtros", modFiltros)
                    cyrReporte33.SetParameterValue("Msg", modMsg)
                    CrystalReportViewer1.ReportSource = cyrReporte33
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 36   'Catalogo Tipos de Polizas
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte36.SetDataSource(datTabla)
                    cyrReporte36.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte36
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 41    'Catalogo de Cuentas3
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte41.SetDataSource(datTabla)
                    cyrReporte41.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte41
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' For the payment voucher, the address fields, Rfc, print date, status, operating
            ' month and voucher folio and date all come from shared values. The month is passed
            ' twice: once as modMesOpe, and once as modNomMes and modAno joined with a single
            ' space.
            Case 47 'Impresion de la Poliza del pago
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte47.SetDataSource(datTabla)
                    cyrReporte47.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte47.SetParameterValue("Domicilio", modDom)
                    cyrReporte47.SetParameterValue("Colonia", modCol)
                    cyrReporte47.SetParameterValue("Ciudad", modCiu)
                    cyrReporte47.SetParameterValue("Rfc", modRfc)
                    cyrReporte47.SetParameterValue("FechaImpresion", modFecImp)
                    cyrReporte47.SetParameterValue("Status", modFecSta)
                    cyrReporte47.SetParameterValue("MesOpeNum", modMesOpe)
                    cyrReporte47.SetParameterValue("MesOpeNom", modNomMes & " " & modAno)
                    cyrReporte47.SetParameterValue("FolioPol", modClavePol)
                    cyrReporte47.SetParameterValue("FechaPol", modFecPol)

                    ' This reads the same position-4 flag as the receipt in code 25: a preview
                    ' when it is "1", and otherwise one printed copy before the form closes.
                    If Mid(modVecCxc, 4, 1) = "1" Then
                        CrystalReportViewer1.ReportSource = cyrReporte47
                        CrystalReportViewer1.Zoom(1)
                    Else
                        cyrReporte47.PrintToPrinter(1, False, 0, 0)
                        Me.Close()
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 50    'Catalogo de Zonas
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte50.SetDataSource(datTabla)
                    cyrReporte50.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte50
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 51    'Informe de Docuemntos Pendientes Comparativo Anual
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte51.SetDataSource(datTabla)
                    cyrReporte51.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte51
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 52 'Auditoria de Vta
                Try
                    ' ToTable builds a new table from the rows the view exposes, in view order, so
                    ' this branch gets the same kind of copy as Convierte_DataView_en_Tabla
                    ' without going through davCdx.
                    datTabla = modDataView.ToTable
                    cyrReporte52.SetDataSource(datTabla)
                    cyrReporte52.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' Titulo comes from mTit here, unlike the client catalogs, which use
                    ' modFiltro.
                    cyrReporte52.SetParameterValue("Titulo", mTit)
                    CrystalReportViewer1.ReportSource = cyrReporte52
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 60 'Catalogo de Bancos SAT
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte60.SetDataSource(datTabla)
                    cyrReporte60.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte60
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 90 'Confirmacion de Expediente de Usuario
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte90.SetDataSource(datTabla)
                    cyrReporte90.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' RangoFechas receives modFechas unchanged, as text prepared before the form
                    ' opened.
                    cyrReporte90.SetParameterValue("RangoFechas", modFechas)
                    CrystalReportViewer1.ReportSource = cyrReporte90
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 91 'Confirmacion de Expediente de Usuario
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte91.SetDataSource(datTabla)
                    cyrReporte91.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte91
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
        End Select
        ' Restores the default cursor after any branch that returns normally, including those that
        ' caught an error and showed a message.
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Exports cyrReporte22 to a PDF named from the shared values mPathPdf, mCli, mFec and mEmp.
    ''' Only modRep 22 configures and runs an export, so under any other code the method just cleans
    ''' mEmp, deletes any file with the same name and refreshes the viewer.
    ''' </summary>
    Private Sub Crear_Pdf()
        ' mEmp is cleaned in place and stays changed after the call. Periods, hyphens, commas and
        ' apostrophes become spaces, then each pair of spaces collapses once: "A.B, C" becomes "A
        ' B  C" and then "A B C". Three spaces in a row shrink to two, not one.
        mEmp = Replace(mEmp, ".", " ")
        mEmp = Replace(mEmp, "-", " ")
        mEmp = Replace(mEmp, ",", " ")
        mEmp = Replace(mEmp, "'", " ")
        mEmp = Replace(mEmp, "  ", " ")
        Try
            ' mPathPdf is used exactly as given, so it must end with a folder separator. With mCli
            ' "100", mFec "X" and mEmp "A B C", the file name ends in "100 X A B C.pdf".
            strPdf = mPathPdf & mCli & " " & mFec & " " & mEmp & ".pdf"
            ' Any earlier export with the same name is deleted first; a missing file or any other
            ' failure here is ignored, and the export below still runs.
            Kill(strPdf)
        Catch ex As Exception

        End Try
        CrystalReportViewer1.Refresh()
        Try
            Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions
            Dim formatOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions
            Dim exportOpts As CrystalDecisions.Shared.ExportOptions
            ' The name is rebuilt here instead of reusing strPdf, so both expressions must stay in
            ' step if the naming pattern changes.
            DiskOpts.DiskFileName = mPathPdf & mCli & " " & mFec & " " & mEmp & ".pdf"
            Select Case modRep
                Case 22
                    ' ExportOptions returns the report's own options object, so setting its
                    ' members through exportOpts configures cyrReporte22 directly.
                    exportOpts = cyrReporte22.ExportOptions
                    With exportOpts
                        .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                        .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat
                        .DestinationOptions = DiskOpts
                        .FormatOptions = formatOpts
                    End With
            End Select
            Select Case modRep
                Case 22
                    ' Export uses the options set above; any failure is shown in a plain message
                    ' box, and the rest of the caller's branch still runs.
                    cyrReporte22.Export()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Copies the rows davCdx currently exposes, after its filter and sort, into a new table with
    ''' the source table's schema. Clone copies the columns and constraints but no rows, and
    ''' ImportRow copies each row's values and state, so the result is detached from modDataView. If
    ''' anything throws, the error is swallowed and datTabla keeps whatever it held at that point,
    ''' which the caller then binds.
    ''' </summary>
    Private Sub Convierte_DataView_en_Tabla()
        Try
            datTabla = davCdx.Table.Clone
            ' Count and Item follow the view's order, so rows arrive sorted as the view shows
            ' them. An empty view yields an empty table that still has the full set of columns.
            For intI = 0 To davCdx.Count - 1
                datTabla.ImportRow(davCdx.Item(intI).Row)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Trims the viewer's built-in chrome. It scans the viewer's direct child controls by type
    ''' name, hides the status bar, and shrinks the tab strip inside the page view.
    ''' </summary>
    Private Sub ConfiguraReporte()
        Dim cyrPg As PageView
        Dim obj As Object
        Dim cyrTab As New TabControl
        For Each obj In CrystalReportViewer1.Controls
            ' Only the simple class name is compared, in upper case, so the namespace and the
            ' letter case of the name do not matter.
            Select Case UCase(obj.GetType.Name)
                Case "PAGEVIEW"
                    cyrPg = obj
                    ' The first child of the page view is taken as its TabControl; the conversion
                    ' is implicit, so any other control type in that position raises an exception.
                    cyrTab = cyrPg.Controls(0)
                Case "STATUSBAR"
                    CType(obj, StatusBar).Visible = False
            End Select
        Next
        ' An item size of 0 by 1 pixel, with fixed sizing and button appearance, leaves the tab
        ' strip almost invisible. If no PageView was found, these settings go to the unattached
        ' TabControl created above, and the viewer is unchanged.
        With cyrTab
            .ItemSize = New System.Drawing.Size(0, 1)
            .SizeMode = TabSizeMode.Fixed
            .Appearance = TabAppearance.Buttons
        End With
    End Sub

End Class
End Namespace
