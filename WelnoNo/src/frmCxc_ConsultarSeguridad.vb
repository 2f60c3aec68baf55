Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Namespace WelnoNo
''' <summary>
''' Mantenimiento > Consultar Seguridad. Muestra la bitácora CxcSeguridad (que escribe
''' claseRegistraSeguridad) de un rango de fechas y, si se elige, de un usuario. Imprime la
''' bitácora (cyrRepSeguridad, modRep 90, parámetro RangoFechas = modFechas) y los usuarios que
''' aparecen en ella (cyrRepUsuarios, modRep 91).
''' </summary>
Public Class frmCxc_ConsultarSeguridad
    ''' <summary>
    ''' A single connection object is shared by Cargar_Usuarios and Exhibe_grid; each sets the
    ''' connection string, opens it, and closes and disposes it in its Finally block, so neither
    ''' routine may rely on it being open.
    ''' </summary>
    Private cnnBDCxc As New SqlConnection
    Private dapSeg As New SqlDataAdapter
    Private dasSeg As New DataSet
    Private datSeg As New DataTable
    Private davSeg As New DataView
    Private strSeg As String
    Private cmdUsr As New SqlCommand
    Private darUsr As SqlDataReader
    Private strUsr As String
    Private vecUsr As New List(Of String)
    ''' <summary>
    ''' While True, Filtro_Changed ignores the change events that the code itself raises when it
    ''' sets the dates and the combo.
    ''' </summary>
    Private bLoad As Boolean = True

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub frmCxc_ConsultarSeguridad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        ' Setting the pickers and refilling the combo fire ValueChanged and SelectedIndexChanged;
        ' with bLoad True those are skipped, so the grid is queried once, at the explicit
        ' Exhibe_grid call.
        bLoad = True
        dtpFechaIni.Value = Today.Date
        dtpFechaFin.Value = Today.Date
        Cargar_Usuarios()
        bLoad = False
        Exhibe_grid()
        Dim nResize As New claseResizeForm
        nResize.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdSeg
        nResize.ResizeGrid()
        CenterToScreen()
        Dim cls_Logo As New claseLogoSierra
        cls_Logo.clase_ExhibeLogo()
        ' A failure to set the icon is ignored so the form still opens.
        Try
            Icon = cls_Logo.clase_icon
        Catch ex As Exception
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Llena el combo con los usuarios que tienen registros; el primer renglón es "(Todos)".
    ''' </summary>
    Private Sub Cargar_Usuarios()
        cmbUsr.Items.Clear()
        vecUsr.Clear()
        cmbUsr.Items.Add("(Todos)")
        vecUsr.Add("")
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            ' DISTINCT applies to the trimmed user and name together, so one user stored under two
            ' names gives two combo rows that share the same key in vecUsr.
            strUsr = "SELECT DISTINCT RTRIM(CxcSeguridad_Usr) AS aUsr, RTRIM(CxcSeguridad_Nom) AS aNom " & _
            "FROM CxcSeguridad ORDER BY aUsr"
            cmdUsr = New SqlCommand(strUsr, cnnBDCxc)
            darUsr = cmdUsr.ExecuteReader()
            While darUsr.Read()
                cmbUsr.Items.Add(darUsr("aUsr").ToString.Trim & " - " & darUsr("aNom").ToString.Trim)
                vecUsr.Add(darUsr("aUsr").ToString.Trim)
            End While
            darUsr.Close()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdUsr.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
        cmbUsr.SelectedIndex = 0
    End Sub

    Private Sub Exhibe_grid()
        ' On an invalid range the grid keeps its previous rows, but both print buttons are
        ' disabled, and their handlers check Enabled before printing.
        If dtpFechaIni.Value.Date > dtpFechaFin.Value.Date Then
            Microsoft.VisualBasic.Beep()
            ErrorProv.SetError(dtpFechaFin, "Rango de fecha inválido")
            ImprimirToolStripButton.Enabled = False
            UsuariosToolStripButton.Enabled = False
            Exit Sub
        End If
        ErrorProv.SetError(dtpFechaFin, "")
        ImprimirToolStripButton.Enabled = True
        UsuariosToolStripButton.Enabled = True
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strSeg = "SELECT CxcSeguridad_Con AS aCon, CxcSeguridad_Fec AS aFec, RTRIM(CxcSeguridad_Usr) AS aUsr, " & _
            "RTRIM(CxcSeguridad_Nom) AS aNom, CxcSeguridad_Tip AS aTip, RTRIM(CxcSeguridad_Act) AS aAct " & _
            "FROM CxcSeguridad WHERE CxcSeguridad_Fec >= @Fec1 AND CxcSeguridad_Fec < @Fec2"
            ' The user clause is added only when a real user is chosen; the same test at 110 adds
            ' @Usr, so the two checks must stay in step.
            If cmbUsr.SelectedIndex > 0 Then
                strSeg = strSeg & " AND RTRIM(CxcSeguridad_Usr) = @Usr"
            End If
            strSeg = strSeg & " ORDER BY CxcSeguridad_Con"
            dapSeg.SelectCommand = New SqlCommand(strSeg, cnnBDCxc)
            ' Los registros del día final cuentan completos.
            dapSeg.SelectCommand.Parameters.AddWithValue("@Fec1", dtpFechaIni.Value.Date)
            ' For a range ending on day D, @Fec2 is midnight of D+1. A record at 23:59 on D is
            ' included; one at 00:00 on D+1 is not.
            dapSeg.SelectCommand.Parameters.AddWithValue("@Fec2", dtpFechaFin.Value.Date.AddDays(1))
            If cmbUsr.SelectedIndex > 0 Then
                dapSeg.SelectCommand.Parameters.AddWithValue("@Usr", vecUsr(cmbUsr.SelectedIndex))
            End If
            ' A new DataSet on every call keeps Fill from appending this query's rows to those of
            ' the previous one in tabSeg.
            dasSeg = New DataSet
            dapSeg.Fill(dasSeg, "tabSeg")
            datSeg = dasSeg.Tables("tabSeg")
            davSeg = datSeg.DefaultView
            grdSeg.DataSource = davSeg
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapSeg.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
        ' If the query failed, davSeg is still the previous view, or the empty initial one, so the
        ' count shows that view.
        lblReg.Text = Format(davSeg.Count, "##0")
    End Sub

    Private Sub Filtro_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged, dtpFechaFin.ValueChanged, cmbUsr.SelectedIndexChanged
        If bLoad = True Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        Exhibe_grid()
        Cursor.Current = Cursors.Default
    End Sub

    Private Function Texto_Fechas() As String
        ' Short dates follow the current culture. The user part is the combo's display text, "key
        ' - name", not the bare key.
        Texto_Fechas = "Del " & dtpFechaIni.Value.ToShortDateString() & " al " & dtpFechaFin.Value.ToShortDateString()
        If cmbUsr.SelectedIndex > 0 Then
            Texto_Fechas = Texto_Fechas & ",  Usuario: " & cmbUsr.Text
        End If
    End Function

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        bLoad = True
        dtpFechaIni.Value = Today.Date
        dtpFechaFin.Value = Today.Date
        Cargar_Usuarios()
        bLoad = False
        Exhibe_grid()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Dim ImprimiReportes As frmCxc_ImpReportes
        If Not ImprimirToolStripButton.Enabled Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        Try
            ' davSeg is the view from the last successful load. When it has no rows, Exit Try
            ' skips both the report and the log entry.
            If davSeg.Count = 0 Then
                Microsoft.VisualBasic.Beep()
                MessageBox.Show("No hay registros de seguridad en el rango.", "Sin información...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Try
            End If
            ' The report form takes its inputs from modFechas, modRep and modDataView, so these
            ' are set before it is shown modally.
            modFechas = Texto_Fechas()
            modRep = 90
            modDataView = davSeg
            ImprimiReportes = New frmCxc_ImpReportes
            ImprimiReportes.ShowDialog()
            ' The entry is logged after the dialog closes, whether or not anything was printed,
            ' because the ShowDialog result is not checked.
            strTipo = "R"
            strActividad = "Reporte: Seguridad. " & modFechas
            Registra_seguridad()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub UsuariosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuariosToolStripButton.Click
        Dim ImprimiReportes As frmCxc_ImpReportes
        If Not UsuariosToolStripButton.Enabled Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        Try
            If davSeg.Count = 0 Then
                Microsoft.VisualBasic.Beep()
                MessageBox.Show("No hay registros de seguridad en el rango.", "Sin información...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Try
            End If
            ' Un renglón por usuario de los registros mostrados.
            modRep = 91
            ' ToTable with distinct True keeps one row per different (aUsr, aNom) pair among the
            ' rows shown. For example, five log rows from two users who each have one name become
            ' two rows.
            modDataView = New DataView(davSeg.ToTable("tabUsr", True, "aUsr", "aNom"))
            modDataView.Sort = "aUsr"
            ImprimiReportes = New frmCxc_ImpReportes
            ImprimiReportes.ShowDialog()
            strTipo = "R"
            ' The activity text is rebuilt here with Texto_Fechas because this handler never sets
            ' modFechas.
            strActividad = "Reporte: Usuarios de seguridad. " & Texto_Fechas()
            Registra_seguridad()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
End Class
End Namespace
