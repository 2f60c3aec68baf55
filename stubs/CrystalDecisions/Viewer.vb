' Stands in for Crystal Reports: CrystalDecisions.Windows.Forms. The viewer shows the report it is given
' as plain text: its name and parameters on top, its rows in a grid below (values as in the text rendering);
' its toolbar's Imprimir (PrintReport) prints the report as PrintToPrinter does.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private mReportSource As Object
        Private ReadOnly mPagina As New PageView
        Private ReadOnly tlsBarra As New ToolStrip

        Public Sub New()
            mPagina.Dock = DockStyle.Fill
            Me.Controls.Add(mPagina)
            tlsBarra.Dock = DockStyle.Top
            tlsBarra.Items.Add("Imprimir", Nothing, AddressOf Imprimir_Click)
            Me.Controls.Add(tlsBarra)
        End Sub

        ''' <summary>Prints the shown report: one copy of every page, as PrintToPrinter(1, False, 0, 0).</summary>
        Public Sub PrintReport()
            Dim rpt = TryCast(mReportSource, ReportDocument)
            If rpt IsNot Nothing Then rpt.PrintToPrinter(1, False, 0, 0)
        End Sub

        Private Sub Imprimir_Click(ByVal sender As Object, ByVal e As EventArgs)
            PrintReport()
        End Sub

        ''' <summary>A ReportDocument (or a report class); the viewer shows it at once.</summary>
        Public Property ReportSource As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                mPagina.Mostrar(TryCast(value, ReportDocument))
            End Set
        End Property

        Public Property ActiveViewIndex As Integer
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String
        Public Property DisplayGroupTree As Boolean
        Public Property ShowCloseButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Private mZoom As Integer = 100

        Public Sub Zoom(ByVal ZoomLevel As Integer)
            mZoom = ZoomLevel
        End Sub
    End Class

    ''' <summary>The page: a TabControl (its first child) with one page holding the header text and the grid.</summary>
    Public Class PageView
        Inherits Control

        Private ReadOnly tabPaginas As New TabControl
        Private ReadOnly tabPagina As New TabPage
        Private ReadOnly txtEncabezado As New TextBox
        Private ReadOnly grdRenglones As New DataGridView

        Public Sub New()
            txtEncabezado.Multiline = True
            txtEncabezado.ReadOnly = True
            txtEncabezado.Dock = DockStyle.Top
            grdRenglones.Dock = DockStyle.Fill
            grdRenglones.ReadOnly = True
            grdRenglones.AllowUserToAddRows = False
            grdRenglones.AllowUserToDeleteRows = False
            grdRenglones.RowHeadersVisible = False
            tabPagina.Controls.Add(grdRenglones)
            tabPagina.Controls.Add(txtEncabezado)
            tabPaginas.Dock = DockStyle.Fill
            tabPaginas.TabPages.Add(tabPagina)
            Me.Controls.Add(tabPaginas)
        End Sub

        ''' <summary>The report name and "name = value" lines shown on top.</summary>
        Public ReadOnly Property HeaderText As String
            Get
                Return txtEncabezado.Text
            End Get
        End Property

        ''' <summary>The grid holding the report's rows.</summary>
        Public ReadOnly Property Grid As DataGridView
            Get
                Return grdRenglones
            End Get
        End Property

        Friend Sub Mostrar(ByVal rpt As ReportDocument)
            grdRenglones.Rows.Clear()
            grdRenglones.Columns.Clear()
            If rpt Is Nothing Then
                tabPagina.Text = ""
                txtEncabezado.Text = ""
                Return
            End If
            Dim lstLineas = rpt.HeaderLines()
            tabPagina.Text = rpt.Name
            txtEncabezado.Lines = lstLineas.ToArray()
            txtEncabezado.Height = (lstLineas.Count + 1) * txtEncabezado.Font.Height
            Dim tabla As DataTable = rpt.DataSource
            If tabla Is Nothing Then Return
            For Each col As DataColumn In tabla.Columns
                grdRenglones.Columns.Add(col.ColumnName, col.ColumnName)
            Next
            If grdRenglones.Columns.Count = 0 Then Return
            For Each row As DataRow In tabla.Rows
                If row.RowState <> DataRowState.Deleted Then grdRenglones.Rows.Add(ReportDocument.RowValues(row))
            Next
        End Sub
    End Class

End Namespace
