Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Namespace WelnoNo
''' <summary>
''' Mantenimiento > Borrar Seguridad. Borra de CxcSeguridad los registros de un rango de fechas
''' después de confirmarlo. El borrado mismo queda registrado en la bitácora.
''' </summary>
Public Class frmCxc_BorrarSeguridad
    Private cnnBDCxc As New SqlConnection
    Private cmdSeg As New SqlCommand
    Private strSeg As String
    Private intReg As Integer
    Private Respuesta As DialogResult
    ''' <summary>
    ''' While bLoad is True, the ValueChanged handler skips counting. Load can then set both pickers
    ''' and count only once, at its end.
    ''' </summary>
    Private bLoad As Boolean = True

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub frmCxc_BorrarSeguridad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bLoad = True
        dtpFechaIni.Value = Today.Date
        dtpFechaFin.Value = Today.Date
        bLoad = False
        Contar_Registros()
        CenterToScreen()
        Dim cls_Logo As New claseLogoSierra
        cls_Logo.clase_ExhibeLogo()
        Try
            Icon = cls_Logo.clase_icon
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Cuenta los registros del rango; los del día final cuentan completos.
    ''' </summary>
    Private Sub Contar_Registros()
        ' intReg is reset before anything else. An invalid range or a failed query therefore
        ' leaves 0, so the label shows 0 and the delete button reports that there is nothing to
        ' delete.
        intReg = 0
        ' A start date after the end date disables BorrarToolStripButton. The click handler reads
        ' that Enabled flag to decide whether to go on.
        If dtpFechaIni.Value.Date > dtpFechaFin.Value.Date Then
            Microsoft.VisualBasic.Beep()
            ErrorProv.SetError(dtpFechaFin, "Rango de fecha inválido")
            BorrarToolStripButton.Enabled = False
            lblReg.Text = ""
            Exit Sub
        End If
        ErrorProv.SetError(dtpFechaFin, "")
        BorrarToolStripButton.Enabled = True
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strSeg = "SELECT COUNT(*) FROM CxcSeguridad WHERE CxcSeguridad_Fec >= @Fec1 AND CxcSeguridad_Fec < @Fec2"
            cmdSeg = New SqlCommand(strSeg, cnnBDCxc)
            cmdSeg.Parameters.AddWithValue("@Fec1", dtpFechaIni.Value.Date)
            ' The upper bound is exclusive on the day after the end date. For example, an end date
            ' of 5 Mar gives < 6 Mar, so a record at 5 Mar 23:59 is still counted.
            cmdSeg.Parameters.AddWithValue("@Fec2", dtpFechaFin.Value.Date.AddDays(1))
            intReg = CInt(cmdSeg.ExecuteScalar())
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdSeg.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
        ' The format "##0" has no thousands separator, so 1234 shows as "1234".
        lblReg.Text = Format(intReg, "##0")
    End Sub

    Private Sub dtpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged, dtpFechaFin.ValueChanged
        If bLoad = True Then
            Exit Sub
        End If
        Contar_Registros()
    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        Dim strRango As String
        ' Counting again just before deleting checks the range once more. It also puts the current
        ' number in the confirmation text.
        Contar_Registros()
        If Not BorrarToolStripButton.Enabled Then
            Exit Sub
        End If
        strRango = "del " & dtpFechaIni.Value.ToShortDateString() & " al " & dtpFechaFin.Value.ToShortDateString()
        ' intReg is also 0 here when the count query failed, so a failed count never leads to a
        ' delete.
        If intReg = 0 Then
            Microsoft.VisualBasic.Beep()
            MessageBox.Show("No hay registros de seguridad " & strRango & ".", "Sin información...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' No es el botón por omisión, así que Enter no borra.
        Respuesta = MessageBox.Show("Desea borrar los " & intReg.ToString & " registros de seguridad " & strRango & "?", "Confirmar!", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If Respuesta <> DialogResult.Yes Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strSeg = "DELETE FROM CxcSeguridad WHERE CxcSeguridad_Fec >= @Fec1 AND CxcSeguridad_Fec < @Fec2"
            cmdSeg = New SqlCommand(strSeg, cnnBDCxc)
            cmdSeg.Parameters.AddWithValue("@Fec1", dtpFechaIni.Value.Date)
            cmdSeg.Parameters.AddWithValue("@Fec2", dtpFechaFin.Value.Date.AddDays(1))
            ' Here intReg becomes the number of rows the DELETE actually removed. This can differ
            ' from the confirmed count if rows changed in between.
            intReg = cmdSeg.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' -1 marks a failed delete, so the log entry and the success message below are
            ' skipped.
            intReg = -1
        Finally
            cmdSeg.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
        If intReg >= 0 Then
            ' strTipo and strActividad are set before Registra_seguridad is called. The activity
            ' text repeats the deleted count and the date range.
            strTipo = "B"
            strActividad = "Borrado: " & intReg.ToString & " registros de seguridad " & strRango & "."
            Registra_seguridad()
            Cursor.Current = Cursors.Default
            Microsoft.VisualBasic.Beep()
            MessageBox.Show("Se borraron " & intReg.ToString & " registros de seguridad.", "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Counting again refreshes the label with what is left in the range, and that count
        ' includes any log entry written just above.
        Contar_Registros()
        ' On the failure path the cursor reset inside the If is skipped, so it is reset here as
        ' well.
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
End Class
End Namespace
