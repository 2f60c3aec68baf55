' Audits invoices joined to their customers over a chosen date range and shows one filtered list
' with its money totals. The date pickers are bounded by the earliest and latest RfcCardex dates.
' A change of filter or date runs Ejecuta_Proceso, which builds strCdx, lets Exhibe_grid fill
' grdCdx through davCdx, and has Exhibir_Totales write the sums to the labels. The audit button
' instead runs Calcular_Auditoria, which reuses strCdx2, davCdx2 and the dec* accumulators once
' per invoice category and stores the counts, sums and percentages in module-level variables
' before opening the report form. The bLoad flag keeps the event handlers from querying until Load
' has set the pickers.
Imports System.Data.Sql
Imports System.Data.SqlClient

Namespace WelnoNo
''' <summary>
''' All query state lives in form-level fields, so each routine depends on the one before it having
''' set the query string, the date filter or the view it reads.
''' </summary>
Public Class frmCxc_AudFac

    ''' <summary>
    ''' Each data path has its own connection: cnnBDCdx for the visible grid, cnnBDCdx2 for the
    ''' audit summaries, cnnBDCli for vwCli and cnnBDRfcFec for the date limits; each is opened and
    ''' closed inside one routine.
    ''' </summary>
    Dim cnnBDCdx As New SqlConnection
    Dim cnnBDCli As New SqlConnection
    Dim cnnBDCdx2 As New SqlConnection
    Dim cnnBDRfcFec As New SqlConnection
    Dim cmdRfc As SqlCommand
    Dim strRfc As String
    Dim datFecha1 As Date
    Dim datFecha2 As Date
    Dim cmdCli As New SqlCommand
    Dim dapCli As New SqlDataAdapter
    Dim dasCli As New DataSet
    Dim DarCli As SqlDataReader
    Dim davCli As New DataView
    Dim datCli As New DataTable
    Dim strCli As String
    Dim cmdCdx As New SqlCommand
    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim DarCdx As SqlDataReader
    Dim davCdx As New DataView
    Dim datCdx As New DataTable
    Dim strCdx As String
    Dim cmdCdx2 As New SqlCommand
    Dim dapCdx2 As New SqlDataAdapter
    Dim dasCdx2 As New DataSet
    Dim DarCdx2 As SqlDataReader
    Dim davCdx2 As New DataView
    Dim datCdx2 As New DataTable
    Dim strCdx2 As String
    ''' <summary>
    ''' Holds the Program Files folder chosen in Load from the process architecture.
    ''' </summary>
    Dim strPF As String
    Dim strFiltro, strFil As String
    ''' <summary>
    ''' strFilFecha is the shared WHERE fragment for the date range; Calcular_Auditoria and
    ''' Ejecuta_Proceso each rebuild it from the pickers before building their queries.
    ''' </summary>
    Dim strFechaIni, strFechaFIn, strFilFecha As String
    Dim strCveCliRfc, strCveCliOpe As String
    ''' <summary>
    ''' intT and intP are the denominators for the audit percentages; intI and intJ are loop
    ''' counters reused by several routines, so no two of those loops may nest through a call.
    ''' </summary>
    Dim intI, intT, intP, intJ As Integer
    ''' <summary>
    ''' Shared accumulators: Calcular_Totales and Exhibir_Totales both reset and overwrite them, so
    ''' a caller must copy the values out before the next summary runs.
    ''' </summary>
    Dim decSub, decIva, decTot, decPro As Decimal
    ''' <summary>
    ''' bLoad is False until Load has finished setting the date pickers; bolCliOk tells the customer
    ''' check in Ejecuta_Proceso whether vwCli was read.
    ''' </summary>
    Dim bLoad, bolExiste, bolCliOk As Boolean

    ''' <summary>
    ''' Sets up the form in a fixed order: date limits first with bLoad False, so the ValueChanged
    ''' handlers skip querying while the pickers move; then bLoad True, after which selecting the
    ''' first filter loads the grid.
    ''' </summary>
    Private Sub frmRfc_AudFac_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '*** Para checar si se ejectua en 32 o 64 bits
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        ' When the process reports AMD64, the x86 Program Files folder is used; otherwise the
        ' plain Program Files folder.
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        '** termina chequeo

        bLoad = False

        ' Sets the pickers' ranges and values; with bLoad still False this raises ValueChanged
        ' without running a query.
        Limite_Fechas()

        bLoad = True
        ' When the combo starts with no selection, moving it to index 0 raises
        ' SelectedIndexChanged, which now passes the bLoad check and loads the first list.
        cmbFil.SelectedIndex = 0

        '*** Redimensiona el formulario de acuerdo a la resolucion de pantalla
        Dim res1 As New claseResizeForm
        ' Scales the form to the screen using the module-level mWidht and mHeight values.
        res1.ResizeForm(Me, mWidht, mHeight)

        ' ResizeGrid takes no argument, so the grid to resize is handed over through mGrd before
        ' the call.
        mGrd = grdCdx
        Call res1.ResizeGrid()
        '*** Termina el redimensionamiento

        Me.CenterToScreen()

        'Logo de la empresa en el toolbars de la parte inferior derecha
        Dim logo As New claseLogoSierra
        Call logo.clase_ExhibeLogo()
        ' A logo that cannot be assigned is ignored and the form keeps its default image; the icon
        ' below is handled the same way.
        Try
            Me.PicLogo.Image = logo.clase_picLogo1c
        Catch ex As Exception

        End Try

        'Icono de la barra de titulo de la parte superior izquierda.
        Try
            Me.Icon = logo.clase_icon
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs nine category queries one after another, each loaded by Carga_grid into davCdx2 and,
    ''' except the cancelled one, summed by Calcular_Totales; count and sums go to the module
    ''' variables of that category. intT adds invoices with ticket, without ticket, credit notes,
    ''' global invoices and global credit notes; intP adds the three day-gap buckets. Example: with
    ''' ticket 10, without 5, notes 2, global 3, global notes 0 gives intT = 20 and a with-ticket
    ''' share of 50.
    ''' </summary>
    Private Sub Calcular_Auditoria()

        '*** Facturadas a crédito

        intT = 0
        intP = 0

        ' The start date has no time part, so it means midnight; the end date carries 23:59:59 so
        ' invoices issued during the last day are still inside the range.
        strFechaIni = Format(dtpFechaIni.Value.Date, "yyyyMMdd").ToString
        strFechaFIn = Format(dtpFechaFin.Value.Date, "yyyyMMdd 23:59:59").ToString
        ' PreparaStr wraps each date string in single quotes, giving a condition of the form Fecha
        ' >= 'yyyyMMdd' AND Fecha <= 'yyyyMMdd 23:59:59'.
        strFilFecha = "(RfcFacturas.RfcFacturas_Fecha >= " & PreparaStr(strFechaIni) & _
                              " AND RfcFacturas.RfcFacturas_Fecha <= " & PreparaStr(strFechaFIn) & _
                              ")"

        '*** Facturas con tkt
        strCdx2 = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                      "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                      "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                      "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                      "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                      "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                      "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                      "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                      "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                      "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer " & _
                      "FROM    RfcClientes INNER JOIN " & _
                      "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                      "WHERE  (RfcFacturas.RfcFacturas_Sfg = '0') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                      "AND (RfcFacturas.RfcFacturas_FolioNota > 0) " & _
                      "AND (RfcFacturas.RfcFacturas_Tip = 'F') AND " & strFilFecha & " " & _
                      "ORDER BY aDia DESC"
        ' Carga_grid must run before Calcular_Totales, because the totals read whatever davCdx2
        ' holds at that moment.
        Call Carga_grid()
        Call Calcular_Totales()
        ' The view's row count is the number of invoices in the category.
        mFactConTkt_Num = davCdx2.Count
        mFactConTkt_Sub = decSub
        mFactConTkt_Iva = decIva
        mFactConTkt_Tot = decTot
        mFactConTkt_Pro = decPro
        ' Invoices with a ticket number count toward intT; the day-gap buckets below are subsets
        ' of these and go to intP instead.
        intT = intT + mFactConTkt_Num

        '*** Facturadas y emitidas el mismo día
        strCdx2 = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                      "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                      "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                      "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                      "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                      "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                      "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                      "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                      "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                      "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer  " & _
                      "FROM    RfcClientes INNER JOIN " & _
                      "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                      "WHERE  (RfcFacturas.RfcFacturas_Sfg = '0') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                      "AND (RfcFacturas.RfcFacturas_FolioNota > 0) " & _
                      "AND (DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) = 0) " & _
                      "AND (RfcFacturas.RfcFacturas_Tip = 'F') AND " & strFilFecha & " " & _
                      "ORDER BY aDia DESC"

        ' Same-day bucket: the ticket date and invoice date fall on the same calendar day, so
        ' DATEDIFF is 0.
        Call Carga_grid()
        Call Calcular_Totales()
        mFact0_Num = davCdx2.Count
        mFact0_Sub = decSub
        mFact0_Iva = decIva
        mFact0_Tot = decTot
        mFact0_Pro = decPro
        ' The three buckets split the with-ticket rows by DATEDIFF into 0, 1 to 3 and over 3; rows
        ' with a negative or NULL gap fall in none, so intP can be smaller than mFactConTkt_Num.
        intP = intP + mFact0_Num

        '*** Facturadas y emitidas antes de 4 días
        strCdx2 = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                      "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                      "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                      "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                      "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                      "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                      "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                      "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                      "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                      "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer  " & _
                      "FROM    RfcClientes INNER JOIN " & _
                      "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                      "WHERE  (RfcFacturas.RfcFacturas_Sfg = '0') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                      "AND (RfcFacturas.RfcFacturas_FolioNota > 0) " & _
                      "AND (DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) > 0) " & _
                      "AND (DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) < 4) " & _
                      "AND (RfcFacturas.RfcFacturas_Tip = 'F') AND " & strFilFecha & " " & _
                      "ORDER BY aDia DESC"
        ' Covers gaps of 1, 2 or 3 days, since the query asks for DATEDIFF > 0 and < 4.
        Call Carga_grid()
        Call Calcular_Totales()
        mFact4_Num = davCdx2.Count
        mFact4_Sub = decSub
        mFact4_Iva = decIva
        mFact4_Tot = decTot
        mFact4_Pro = decPro
        intP = intP + mFact4_Num

        '*** Facturas emitidas días después de vencido el ticket
        strCdx2 = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                      "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                      "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                      "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                      "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                      "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                      "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                      "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                      "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                      "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer  " & _
                      "FROM    RfcClientes INNER JOIN " & _
                      "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                      "WHERE  (RfcFacturas.RfcFacturas_Sfg = '0') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                      "AND (RfcFacturas.RfcFacturas_FolioNota > 0) " & _
                      "AND (DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) > 3) " & _
                      "AND (RfcFacturas.RfcFacturas_Tip = 'F') AND " & strFilFecha & " " & _
                      "ORDER BY aDia DESC"
        ' Covers gaps of 4 days or more, since the query asks for DATEDIFF > 3; together with the
        ' two buckets above this covers every non-negative gap once.
        Call Carga_grid()
        Call Calcular_Totales()
        mFact3_Num = davCdx2.Count
        mFact3_Sub = decSub
        mFact3_Iva = decIva
        mFact3_Tot = decTot
        mFact3_Pro = decPro
        intP = intP + mFact3_Num


        '*** Facturas sin ticket
        strCdx2 = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                      "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                      "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                      "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                      "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                      "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                      "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                      "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                      "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                      "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer  " & _
                      "FROM    RfcClientes INNER JOIN " & _
                      "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                      "WHERE  (RfcFacturas.RfcFacturas_Sfg = '0') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                      "AND (RfcFacturas.RfcFacturas_FolioNota = 0) " & _
                      "AND (RfcFacturas.RfcFacturas_Tip = 'F') AND " & strFilFecha & " " & _
                      "ORDER BY aDia DESC"


        ' Invoices with a zero ticket number, still limited to Sfg '0', status '1' and type 'F'.
        Call Carga_grid()
        Call Calcular_Totales()
        mFactSinTkt_Num = davCdx2.Count
        mFactSinTkt_Sub = decSub
        mFactSinTkt_Iva = decIva
        mFactSinTkt_Tot = decTot
        mFactSinTkt_Pro = decPro
        intT = intT + mFactSinTkt_Num

        '*** Notas de credito
        strCdx2 = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                      "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                      "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                      "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                      "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                      "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                      "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                      "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                      "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                      "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer  " & _
                      "FROM    RfcClientes INNER JOIN " & _
                      "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                      "WHERE  (RfcFacturas.RfcFacturas_Sfg = '0') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                      "AND (RfcFacturas.RfcFacturas_Tip = 'N') AND " & strFilFecha & " " & _
                      "ORDER BY aDia DESC"
        ' Credit notes are type 'N' with Sfg '0'; their sums are stored like any other category.
        Call Carga_grid()
        Call Calcular_Totales()
        mNotCre_Num = davCdx2.Count
        mNotCre_Sub = decSub
        mNotCre_Iva = decIva
        mNotCre_Tot = decTot
        mNotCre_Pro = decPro
        intT = intT + mNotCre_Num


        '*** Facturas globales
        strCdx2 = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                      "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                      "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                      "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                      "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                      "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                      "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                      "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                      "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                      "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer  " & _
                      "FROM    RfcClientes INNER JOIN " & _
                      "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                      "WHERE  (RfcFacturas.RfcFacturas_Sfg = '1') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                      "AND (RfcFacturas.RfcFacturas_Tip = 'F') AND " & strFilFecha & " " & _
                      "ORDER BY aDia DESC"
        ' Global invoices are the Sfg '1' rows of type 'F'.
        Call Carga_grid()
        Call Calcular_Totales()
        mFactGlo_Num = davCdx2.Count
        mFactGlo_Sub = decSub
        mFactGlo_Iva = decIva
        mFactGlo_Tot = decTot
        mFactGlo_Pro = decPro
        intT = intT + mFactGlo_Num

        '*** Notas de credito globales
        strCdx2 = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                      "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                      "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                      "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                      "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                      "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                      "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                      "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                      "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                      "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer  " & _
                      "FROM    RfcClientes INNER JOIN " & _
                      "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                      "WHERE  (RfcFacturas.RfcFacturas_Sfg = '1') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                      "AND (RfcFacturas.RfcFacturas_Tip = 'N') AND " & strFilFecha & " " & _
                      "ORDER BY aDia DESC"
        ' Global credit notes are the Sfg '1' rows of type 'N'.
        Call Carga_grid()
        Call Calcular_Totales()
        mNotCreGlo_Num = davCdx2.Count
        mNotCreGlo_Sub = decSub
        mNotCreGlo_Iva = decIva
        mNotCreGlo_Tot = decTot
        mNotCreGlo_Pro = decPro
        intT = intT + mNotCreGlo_Num


        '*** Facturas canceladas
        strCdx2 = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                      "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                      "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                      "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                      "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                      "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                      "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                      "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                      "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                      "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer  " & _
                      "FROM    RfcClientes INNER JOIN " & _
                      "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                      "WHERE  (RfcFacturas.RfcFacturas_Tip = 'Z') AND " & strFilFecha & " " & _
                      "ORDER BY aDia DESC"
        ' Cancelled rows are type 'Z' with no status or Sfg condition, and only their count is
        ' kept; Calcular_Totales is not called, so the dec* values still hold the global credit
        ' note sums.
        Call Carga_grid()
        ' This count stays out of intT and is added only in the audit button's check for whether
        ' there is anything to print.
        mFactCanc_Num = davCdx2.Count

        '*** Calcula porcentajes

        '** Para Facturas a Credito
        Try
            ' Each category's share is its count over intT times 100; if the expression throws,
            ' the Catch stores 0.
            mFactConTkt_Por = mFactConTkt_Num / intT * 100
        Catch ex As Exception
            mFactConTkt_Por = 0
        End Try

        Try
            mFactSinTkt_Por = mFactSinTkt_Num / intT * 100
        Catch ex As Exception
            mFactSinTkt_Por = 0
        End Try

        Try
            mFactGlo_Por = mFactGlo_Num / intT * 100
        Catch ex As Exception
            mFactGlo_Por = 0
        End Try

        Try
            mNotCre_Por = mNotCre_Num / intT * 100
        Catch ex As Exception
            mNotCre_Por = 0
        End Try

        Try
            mNotCreGlo_Por = mNotCreGlo_Num / intT * 100
        Catch ex As Exception
            mNotCreGlo_Por = 0
        End Try

        '** Para Facturas Emitidas
        Try
            ' The day-gap shares use intP, so the three add up to 100 whenever intP is above zero.
            ' Example: 4 same-day, 5 within 1 to 3 days and 1 later give intP = 10 and shares of
            ' 40, 50 and 10.
            mFact4_Por = mFact4_Num / intP * 100
        Catch ex As Exception
            mFact4_Por = 0
        End Try

        Try
            mFact3_Por = mFact3_Num / intP * 100
        Catch ex As Exception
            mFact3_Por = 0
        End Try

        Try
            mFact0_Por = mFact0_Num / intP * 100
        Catch ex As Exception
            mFact0_Por = 0
        End Try


    End Sub

    ''' <summary>
    ''' Sums subtotal, VAT, total and tip over every row of davCdx2. Each column has its own Try, so
    ''' a NULL value, which CDec cannot convert from DBNull, is skipped for that column only.
    ''' Example: aSub values 100 and NULL give decSub = 100.
    ''' </summary>
    Private Sub Calcular_Totales()

        decSub = 0
        decIva = 0
        decTot = 0
        decPro = 0

        ' With no rows the loop runs from 0 to -1, does nothing, and all four totals stay 0.
        For intI = 0 To davCdx2.Count - 1
            Try
                decSub = decSub + CDec(davCdx2.Item(intI).Item("aSub"))
            Catch ex As Exception

            End Try

            Try
                decIva = decIva + CDec(davCdx2.Item(intI).Item("aIva"))
            Catch ex As Exception

            End Try

            Try
                decTot = decTot + CDec(davCdx2.Item(intI).Item("aTot"))
            Catch ex As Exception

            End Try

            Try
                decPro = decPro + CDec(davCdx2.Item(intI).Item("aPro"))
            Catch ex As Exception

            End Try

        Next

    End Sub

    ''' <summary>
    ''' Runs the query in strCdx, binds its default view to grdCdx and then shows the totals;
    ''' Ejecuta_Proceso must set strCdx beforehand.
    ''' </summary>
    Private Sub Exhibe_grid()


        '*** Este subrutina exhibe el grid con los totales

        Try
            cnnBDCdx.ConnectionString = modstrcnnBDRfc
            cnnBDCdx.Open()

            ' The adapter opens its command on the connection opened just above.
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCdx)
            dasCdx = New DataSet()
            dapCdx.Fill(dasCdx, "tabCdx")

            ' tabla solo para verificar si existen registros
            datCdx = dasCdx.Tables("tabCdx")

            ' On success davCdx is replaced by the new table's default view, so the grid and later
            ' filters work on the rows just read.
            If Not dasCdx Is Nothing Then
                davCdx = New DataView()
                davCdx = dasCdx.Tables("tabCdx").DefaultView


                grdCdx.DataSource = davCdx

            End If

        Catch ex As Exception
            ' On any failure the message is shown and davCdx keeps the previous view, which the
            ' grid and the totals then continue to use.
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Cleanup runs whether the fill worked or not; the connection is closed and disposed
            ' after every call.
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try

        ' Runs after binding, so the labels describe the view the grid now shows.
        Exhibir_Totales()

    End Sub

    ''' <summary>
    ''' Same load pattern as Exhibe_grid but with strCdx2 into davCdx2 and no grid binding;
    ''' Calcular_Auditoria reads its result through davCdx2.Count and Calcular_Totales.
    ''' </summary>
    Private Sub Carga_grid()


        '*** Este subrutina carga en el dataview davCdx2 los datos para sumarizar

        Try
            cnnBDCdx2.ConnectionString = modstrcnnBDRfc
            cnnBDCdx2.Open()

            dapCdx2.SelectCommand = New SqlCommand(strCdx2, cnnBDCdx2)
            dasCdx2 = New DataSet()
            dapCdx2.Fill(dasCdx2, "tabCdx2")

            ' tabla solo para verificar si existen registros
            datCdx2 = dasCdx2.Tables("tabCdx2")

            ' Replacing davCdx2 only on success means a failed query leaves the previous
            ' category's rows in the view.
            If Not dasCdx2 Is Nothing Then
                davCdx2 = New DataView()
                davCdx2 = dasCdx2.Tables("tabCdx2").DefaultView

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx2.Dispose()
            dasCdx2.Dispose()
            cnnBDCdx2.Close()
            cnnBDCdx2.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Adds up the same four columns as Calcular_Totales but over davCdx, which honours any
    ''' RowFilter, so after the customer check only flagged rows are counted. Each figure is shown
    ''' with thousands separators and two decimals, for example 1234567.5 as 1,234,567.50, and
    ''' lblReg shows the visible row count.
    ''' </summary>
    Private Sub Exhibir_Totales()

        '*** Calcula totales
        decSub = 0
        decIva = 0
        decTot = 0
        decPro = 0

        For intI = 0 To davCdx.Count - 1
            Try
                decSub = decSub + CDec(davCdx.Item(intI).Item("aSub"))
            Catch ex As Exception

            End Try

            Try
                decIva = decIva + CDec(davCdx.Item(intI).Item("aIva"))
            Catch ex As Exception

            End Try

            Try
                decTot = decTot + CDec(davCdx.Item(intI).Item("aTot"))
            Catch ex As Exception

            End Try

            Try
                decPro = decPro + CDec(davCdx.Item(intI).Item("aPro"))
            Catch ex As Exception

            End Try

        Next

        '*** Imprime totales 
        lblSub.Text = Format(decSub, "#,##0.00").ToString
        lblIva.Text = Format((decIva), "#,##0.00").ToString
        lblTot.Text = Format(decTot, "#,##0.00").ToString
        lblPro.Text = Format(decPro, "#,##0.00").ToString
        lblReg.Text = davCdx.Count.ToString
    End Sub

    ''' <summary>
    ''' Changing the filter reloads the grid, but only after Load has set bLoad.
    ''' </summary>
    Private Sub cmbFil_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFil.SelectedIndexChanged
        If bLoad Then
            Procesa_grid()
        End If
    End Sub

    ''' <summary>
    ''' Loads the data for the current filter and dates and binds grdCdx to the resulting davCdx.
    ''' </summary>
    Private Sub Procesa_grid()

        '*** Cargo dataview
        Ejecuta_Proceso()

        '*** Exhibo grid
        grdCdx.DataSource = davCdx


    End Sub

    ''' <summary>
    ''' Rebuilds the date condition, picks one of four queries by the combo index and loads it
    ''' through Exhibe_grid. Every query asks for Sfg '0', status '1', type 'F' and Cc '1'; index 1
    ''' adds a ticket number above zero, index 2 a ticket number of zero. An index outside 0 to 3
    ''' matches no Case, and strCdx keeps its previous text.
    ''' </summary>
    Private Sub Ejecuta_Proceso()

        '*** Formula fechas
        strFechaIni = Format(dtpFechaIni.Value.Date, "yyyyMMdd").ToString
        strFechaFIn = Format(dtpFechaFin.Value.Date, "yyyyMMdd 23:59:59").ToString
        strFilFecha = "(RfcFacturas.RfcFacturas_Fecha >= " & PreparaStr(strFechaIni) & _
                              " AND RfcFacturas.RfcFacturas_Fecha <= " & PreparaStr(strFechaFIn) & _
                              ")"

        '*** Carga grids segun filtro

        Select Case cmbFil.SelectedIndex
            Case 0
                '*** Facturadas a credito
                strCdx = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                              "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                              "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                              "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                              "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                              "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                              "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                              "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                              "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                              "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer, RfcFacturas.RfcFacturas_Cc AS aCc " & _
                              "FROM    RfcClientes INNER JOIN " & _
                              "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                              "WHERE  (RfcFacturas.RfcFacturas_Sfg = '0') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                              "AND (RfcFacturas.RfcFacturas_Cc = '1') " & _
                              "AND (RfcFacturas.RfcFacturas_Tip = 'F') AND " & strFilFecha & " " & _
                              "ORDER BY aDia DESC"

            Case 1
                '*** Tickets facturados
                strCdx = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                              "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                              "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                              "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                              "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                              "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                              "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                              "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                              "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                              "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer, RfcFacturas.RfcFacturas_Cc AS aCc " & _
                              "FROM    RfcClientes INNER JOIN " & _
                              "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                              "WHERE  (RfcFacturas.RfcFacturas_Sfg = '0') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                              "AND (RfcFacturas.RfcFacturas_FolioNota > 0) " & _
                              "AND (RfcFacturas.RfcFacturas_Cc = '1') " & _
                              "AND (RfcFacturas.RfcFacturas_Tip = 'F') AND " & strFilFecha & " " & _
                              "ORDER BY aDia DESC"

            Case 2
                '*** Facturas sin ticket
                strCdx = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                              "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                              "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                              "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                              "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                              "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                              "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                              "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                              "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                              "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer, RfcFacturas.RfcFacturas_Cc AS aCc " & _
                              " FROM    RfcClientes INNER JOIN " & _
                              "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                              "WHERE  (RfcFacturas.RfcFacturas_Sfg = '0') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                              "AND (RfcFacturas.RfcFacturas_FolioNota = 0) " & _
                              "AND (RfcFacturas.RfcFacturas_Tip = 'F') " & _
                              "AND (RfcFacturas.RfcFacturas_Cc = '1') AND " & strFilFecha & " " & _
                              "ORDER BY aDia DESC"

            Case 3
                ' Same rows as index 0 plus a constant aSta column set to 0, which the customer
                ' check below overwrites to mark rows.
                strCdx = "SELECT TOP (100) PERCENT RfcFacturas.RfcFacturas_Factura AS aFac, RfcFacturas.RfcFacturas_Cli AS aCli, " & _
                              "RfcFacturas.RfcFacturas_Rfc AS aRfc, RfcClientes.RfcClientes_Nombre AS aNom, " & _
                              "RfcFacturas.RfcFacturas_FolioNota AS aFol, RfcFacturas.RfcFacturas_Subtotal AS aSub, " & _
                              "RfcFacturas.RfcFacturas_Iva AS aIva, RfcFacturas.RfcFacturas_Subtotal + " & _
                              "RfcFacturas.RfcFacturas_Iva AS aTot, RfcFacturas.RfcFacturas_Propina AS aPro, " & _
                              "RfcFacturas.RfcFacturas_FecTkt AS aFecTkt, RfcFacturas.RfcFacturas_Fecha AS aFecFac, " & _
                              "DATEDIFF(day, RfcFacturas.RfcFacturas_FecTkt, RfcFacturas.RfcFacturas_Fecha) " & _
                              "AS aDia, RfcFacturas.RfcFacturas_Sfg AS aSfg, RfcFacturas.RfcFacturas_StatusFac AS aStaFac, " & _
                              "RfcFacturas.RfcFacturas_FeSta AS aFeSta, RfcFacturas.RfcFacturas_Uuid AS aUuid, " & _
                              "RfcFacturas.RfcFacturas_Tip AS aTip, RfcFacturas.RfcFacturas_FeSer AS aSer, RfcFacturas.RfcFacturas_Cc AS aCc, 0 as aSta " & _
                              "FROM    RfcClientes INNER JOIN " & _
                              "RfcFacturas ON RfcClientes.RfcClientes_Cli = RfcFacturas.RfcFacturas_Cli " & _
                              "WHERE  (RfcFacturas.RfcFacturas_Sfg = '0') AND (RfcFacturas.RfcFacturas_StatusFac = '1') " & _
                              "AND (RfcFacturas.RfcFacturas_Cc = '1') AND (RfcFacturas.RfcFacturas_Tip = 'F') AND " & strFilFecha & " " & _
                              "ORDER BY aDia DESC"
        End Select

        ' Loads the grid and totals before any customer filtering, so for index 3 the labels are
        ' computed a second time below.
        Call Exhibe_grid()

        '*** Filtra segun opcion elegida

        If cmbFil.SelectedIndex = 3 Then
            ' Reads vwCli through the second connection string; bolCliOk tells whether the read
            ' worked.
            Call Leer_vwCli()

            ' Compares each invoice's customer code with every code in vwCli, both trimmed, so the
            ' work grows with the product of the two row counts.
            For intI = 0 To (davCdx.Count - 1)
                Try
                    ' A value that cannot be trimmed, such as a NULL code, becomes an empty
                    ' string, which can only match an empty code in vwCli.
                    strCveCliRfc = davCdx.Item(intI).Item("aCli").Trim
                Catch ex As Exception
                    strCveCliRfc = ""
                End Try
                ' Reset for each invoice, so one match never carries over to the next row.
                bolExiste = False
                For intJ = 0 To (davCli.Count - 1)
                    Try
                        strCveCliOpe = davCli.Item(intJ).Item("aCve").Trim
                    Catch ex As Exception
                        strCveCliOpe = ""
                    End Try
                    If strCveCliRfc = strCveCliOpe Then
                        bolExiste = True
                        Exit For
                    End If
                Next
                ' When vwCli could not be read, bolCliOk is False, no row is flagged and the
                ' filter below leaves the grid empty.
                If Not bolExiste AndAlso bolCliOk Then
                    ' Flags a credit invoice whose trimmed aCli matches no trimmed aCve in vwCli.
                    ' When vwCli is read but has no rows, every invoice gets flagged.
                    davCdx.Item(intI).Item("aSta") = 1
                End If
            Next
            ' PreparaStr turns 1 into '1', so the view keeps only rows whose aSta was set to 1.
            davCdx.RowFilter = "(aSta = " & PreparaStr(1) & ")"
            ' Recomputes the labels over the filtered view, replacing the totals Exhibe_grid wrote
            ' for all rows.
            Call Exhibir_Totales()
        End If

    End Sub

    ''' <summary>
    ''' Fills davCli with every row of vwCli from the database named by modstrcnnBDOpe. bolCliOk is
    ''' cleared first and set only after the view is built, so any failure leaves it False.
    ''' </summary>
    Private Sub Leer_vwCli()


        Try
            bolCliOk = False
            ' Removes rows from a previous call so that Fill does not add a second copy of them
            ' into tabCli.
            dasCli.Clear()

            cnnBDCli.ConnectionString = modstrcnnBDOpe
            cnnBDCli.Open()
            strCli = "SELECT * FROM vwCli "
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDCli)

            dapCli.Fill(dasCli, "tabCli")

            ' tabla solo para verificar si existen registros
            datCli = dasCli.Tables("tabCli")


            davCli = New DataView()
            davCli = dasCli.Tables("tabCli").DefaultView
            bolCliOk = True

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli.Dispose()
            cnnBDCli.Close()
            cnnBDCli.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the earliest and latest RfcCardex_Fecha and uses them as the limits and starting
    ''' values of both pickers. On an empty table MIN and MAX return NULL, assigning that to a Date
    ''' throws, and the Catch falls back to Today.
    ''' </summary>
    Private Sub Limite_Fechas()

        '*** Detecta fechas minimas y maximas para la insercion y consulta

        Try
            cnnBDRfcFec.ConnectionString = modstrcnnBDRfc
            cnnBDRfcFec.Open()

            'Fecha minima y fecha maxima
            strRfc = "SELECT MIN(RfcCardex_Fecha) FROM RfcCardex"
            cmdRfc = New SqlCommand(strRfc, cnnBDRfcFec)
            Try
                datFecha1 = cmdRfc.ExecuteScalar
            Catch ex As Exception
                datFecha1 = Today
            End Try

            strRfc = "SELECT MAX(RfcCardex_Fecha) FROM RfcCardex"
            cmdRfc = New SqlCommand(strRfc, cnnBDRfcFec)
            Try
                datFecha2 = cmdRfc.ExecuteScalar
            Catch ex As Exception
                datFecha2 = Today
            Finally
                ' Runs whether or not the MAX query failed, giving the end picker the date just
                ' read or Today.
                dtpFechaFin.Text = datFecha2.ToShortDateString
            End Try

            ' Both pickers get the same range, so neither can pick a date outside the dates
            ' RfcCardex holds; any failure here is caught by the outer Catch and leaves the
            ' pickers as they were.
            dtpFechaIni.MinDate = datFecha1
            dtpFechaIni.MaxDate = datFecha2
            dtpFechaFin.MinDate = datFecha1
            dtpFechaFin.MaxDate = datFecha2

            ' During Load bLoad is False and these changes do not query; from the New button bLoad
            ' is True and each changed value reloads the grid.
            dtpFechaIni.Value = datFecha1
            dtpFechaFin.Value = datFecha2

        Catch ex As Exception

        Finally
            ' The command may still be Nothing when the connection failed to open, hence the
            ' check.
            If cmdRfc IsNot Nothing Then cmdRfc.Dispose()
            cnnBDRfcFec.Close()
            cnnBDRfcFec.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Turns a value into an SQL literal: an empty or blank value becomes the unquoted word NULL;
    ''' otherwise single quotes are doubled and the trimmed text is wrapped in quotes. Example: ab'c
    ''' with a trailing space becomes 'ab''c'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String

        '*** Esta rutina formatea las cadenas para que puedan ser guardadas en sql

        If strValor.Trim = "" Then
            PreparaStr = "NULL"
            Exit Function
        End If

        'reemplaza comillas sencillas
        strValor = Replace(strValor, "'", "''")

        'quita espacios en blanco al principio y final y encierra entre comillas
        PreparaStr = "'" & strValor.Trim & "'"

    End Function

    ''' <summary>
    ''' Reloads the grid when the start date changes, once loading is done.
    ''' </summary>
    Private Sub dtpFechaIni_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        If bLoad Then
            Procesa_grid()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid when the end date changes, once loading is done.
    ''' </summary>
    Private Sub dtpFechaFin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If bLoad Then
            Procesa_grid()
        End If
    End Sub

    ''' <summary>
    ''' Resets the pickers to the full RfcCardex range and the filter to its first option; with
    ''' bLoad True each changed value triggers its own reload.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        '*** Reset 
        Limite_Fechas()
        ' Raises SelectedIndexChanged only if the index was not already 0; otherwise the reloads
        ' come from the date changes alone.
        cmbFil.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Builds the report title from the selected filter text and the date period, then places the
    ''' report number and the current davCdx, including any row filter, in module-level variables
    ''' before opening the report form modally.
    ''' </summary>
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click

        'Configura variable de impresion
        mMsg = "Del " & dtpFechaIni.Value.Date.ToShortDateString & " al " & dtpFechaFin.Value.Date.ToShortDateString
        mTit = cmbFil.SelectedItem

        mTit = mTit & "  " & mMsg

        modRep = 52  'Modulo - Reporte
        modDataView = davCdx

        Dim formReporte As New frmCxc_ImpReportes
        formReporte.ShowDialog()

    End Sub

    ''' <summary>
    ''' Computes the audit figures for the chosen dates into the module variables, with report
    ''' number 27, and opens the report form only when at least one row was found.
    ''' </summary>
    Private Sub AuditoriaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuditoriaToolStripButton.Click

        modRep = 27  'Modulo - Reporte
        '** Configura variable de impresion

        mMsg = "Del " & dtpFechaIni.Value.Date.ToShortDateString & " al " & dtpFechaFin.Value.Date.ToShortDateString

        ' Must run before the check below, because it sets intT and mFactCanc_Num.
        Call Calcular_Auditoria()

        '*** Impresion de variable.
        If intT + mFactCanc_Num > 0 Then

            Dim formReporte As New frmCxc_ImpReportes
            formReporte.ShowDialog()
        End If

    End Sub
End Class
End Namespace
