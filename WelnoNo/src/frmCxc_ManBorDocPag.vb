' Deletes fully paid receivable documents dated within a user-chosen range, as long as none of
' their movements fall in the working year held in modAno. On load, Limite_Fechas bounds both date
' pickers by the oldest and newest document dates. The start button builds a date filter, loads
' the matching documents into grdDoc and asks for confirmation, then hands the loop to the Bw1
' background worker. The worker computes each document's balance, checks for working-year
' movements, and deletes the header and then its movements. The completion handler logs the run
' and reduces the count in lblDocs. Much state is shared through form fields: strFilFecha holds
' the filter, strClave the current key, strDatos the statement to run and bolError the failure
' flag.
Imports System.Data.SqlClient
Namespace WelnoNo
Public Class frmCxc_ManBorDocPag
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' The worker opens three connections with the same connection string, so that balance sums,
    ''' movement lookups and deletes each run on their own connection.
    ''' </summary>
    Dim cnnBDOpe, cnnBDOpe2 As New SqlConnection
    Dim cnnBDCxc, cnnBDCxcCdx, cnnBDCxcSal As New SqlConnection
    Dim cnnBDCxcFec As New SqlConnection
    Dim dapSeguridad As New SqlDataAdapter
    Dim cmdSeguridad As New SqlCommand
    Dim darSeguridad As SqlDataReader
    Dim cnnBDOpeFec As New SqlConnection
    Dim cmdOpe As New SqlCommand
    Dim strOpe As String
    Dim datFecha1, datFecha2 As Date
    Dim cmdSum As New SqlCommand
    Dim strSum As String
    Dim cmdCxc As New SqlCommand
    Dim dapCxc As New SqlDataAdapter
    Dim strCxc As String
    Dim dapDoc As New SqlDataAdapter
    Dim dasDoc As New DataSet
    Dim cmdDoc As New SqlCommand
    Dim strDoc As String
    Dim davDoc As New DataView
    Dim datDoc As New DataTable
    Dim davCdx As New DataView
    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String
    Dim dapTabla As New SqlDataAdapter
    Dim strTabla As String
    Dim datTabla As DataTable
    Dim bolExisteInfo As Boolean
    Dim strFiltro, strFecha, strFecha1, strFecha2 As String
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    Dim strSeguridad As String
    Dim strLicencia As String
    Dim strLicenciaSS As String
    Dim bolError As Boolean
    Dim bolExisteLicencia As Boolean
    Dim strDir As String
    Dim strLic As String
    Dim strEmp As String
    Dim strCod As String
    Dim strEmpresa As String
    Dim strCodigo As String
    Dim strClave As String
    Dim intMax, intI, intDias, intDoc, intBor, intDocs As Integer
    Dim intMensaje As Integer
    Dim decCar, decAbo, decSal As Decimal
    Dim datFecVen, datToday As Date
    Dim dr1, dr2 As DataRow
    Dim Respuesta
    Dim strFechag1, strFechag2, strFilFecha As String

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub frmCxc_ManBorDocPag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds the logo paths before any logo is loaded.
        Carga_ParametrosImagenes()
        ' With a maximum of one, the bar stays valid until the start button sets the real document
        ' count.
        intMax = 1
        Parametros_ProgressBar()
        lblFinProceso.Text = ""
        Dim objResize As New claseResizeForm
        objResize.ResizeForm(Me, mWidht, mHeight)
        Me.CenterToScreen()
        Dim objLogo As New claseLogoSierra
        objLogo.clase_ExhibeLogo()
        ' A missing logo or icon is ignored, so the form still opens without them.
        Try
            PicLogo.Image = objLogo.clase_picLogo1c
        Catch Ex As Exception

        End Try
        Try
            Me.Icon = objLogo.clase_icon
        Catch Ex As Exception

        End Try
        Limite_Fechas()
    End Sub

    ''' <summary>
    ''' Runs the text in strTabla through Actualiza_datos, which opens and closes its own
    ''' connection.
    ''' </summary>
    Private Sub Inicializar_consecutivo()

        Try


            dapTabla.DeleteCommand = New SqlCommand(strTabla, cnnBDOpe)
            strDatos = strTabla
            Actualiza_datos()
        Catch Ex As Exception
            MessageBox.Show(Ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapTabla.Dispose()
        End Try

    End Sub

    Private Sub Bw1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Bw1.DoWork

        ' These connections are opened before the loop and closed after it, including when the run
        ' is cancelled. An exception from Open ends the worker and arrives in RunWorkerCompleted
        ' as e.Error.
        cnnBDCxc.ConnectionString = modstrcnnBDCxc
        cnnBDCxc.Open()
        cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
        cnnBDCxcCdx.Open()
        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()

        intBor = 0
        ' davDoc is the view that Cargar_Docs filled, so the loop walks the same rows the user
        ' confirmed.
        For intDoc = 0 To davDoc.Count - 1

            ' Verifica si se canceló el proceso de reporte
            If Bw1.CancellationPending = True Then
                e.Cancel = True
                Exit For
            Else
                ' The index is passed as the progress value and goes straight into pBar1.Value.
                ' This stays in range because the button set the bar maximum to davDoc.Count.
                Bw1.ReportProgress(intDoc)
                Try
                    ' A missing or null key becomes blank, and PreparaStr then turns it into NULL
                    ' in the SQL.
                    strClave = davDoc(intDoc).Item("aCve")
                Catch Ex As Exception
                    strClave = ""
                End Try
                Try
                    decCar = davDoc(intDoc).Item("aImp")
                Catch Ex As Exception
                    decCar = 0
                End Try

                ' Obtiene abonos
                strSum = "SELECT SUM(aHab) FROM vwCdx WHERE aCve = " + PreparaStr(strClave)
                ' SUM returns NULL when the document has no credits, which is treated as zero
                ' paid.
                cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
                Try
                    Dim varImp As Object
                    varImp = cmdSum.ExecuteScalar()
                    If IsDBNull(varImp) Then
                        decAbo = 0
                    Else
                        decAbo = varImp
                    End If
                Catch Ex As Exception
                    decAbo = 0
                End Try

                ' Obtiene saldo
                decSal = decCar - decAbo

                ' Tomando en cuenta la fecha de los movimientos del documento

                If decSal = 0 Then
                    ' This replaces the date-range filter the button built. The button rebuilds
                    ' that filter before every run.
                    strFilFecha = "(YEAR(aFec) = " + PreparaStr(modAno) + ")"
                    ' Reset for each document so an earlier failure does not block this one;
                    ' Cargar_Cdx sets it on error.
                    bolError = False
                    Cargar_Cdx()
                    ' A document is deleted only when it is fully paid and has no current-year
                    ' movement, which matches the confirmation note shown before starting. A failed
                    ' lookup keeps it.
                    If davCdx.Count = 0 AndAlso Not bolError Then
                        ' Borra encabezado del documento
                        strCxc = "DELETE FROM CxcDoc WHERE CxcDoc_Cve = " + PreparaStr(strClave)
                        ' Assigning DeleteCommand runs nothing; the statement is executed through
                        ' strDatos by Actualiza_datos2 on the already open cnnBDCxc.
                        dapCxc.DeleteCommand = New SqlCommand(strCxc, cnnBDCxc)
                        strDatos = strCxc
                        Actualiza_datos2()
                        ' A header that could not be deleted keeps its movements too.
                        If bolError Then Continue For
                        ' Borra movimientos del documento
                        strCxc = "DELETE FROM CxcCdx WHERE CxcCdx_Cve = " + PreparaStr(strClave)
                        dapCxc.DeleteCommand = New SqlCommand(strCxc, cnnBDCxc)
                        strDatos = strCxc
                        Actualiza_datos2()
                        ' Counts documents whose two deletes succeeded; this count is later
                        ' subtracted from the total shown in lblDocs.
                        If Not bolError Then intBor = intBor + 1
                    End If
                End If

            End If

        Next intDoc

        dapCxc.Dispose()
        cnnBDCxc.Close()
        cnnBDCxc.Dispose()
        cnnBDCxcCdx.Close()
        cnnBDCxcCdx.Dispose()
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()

    End Sub

    ''' <summary>
    ''' ProgressChanged is raised on the thread that started the worker, which lets the bar be
    ''' updated here.
    ''' </summary>
    Private Sub Bw1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Bw1.ProgressChanged

        pBar1.Value = e.ProgressPercentage

    End Sub

    Private Sub Bw1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Bw1.RunWorkerCompleted

        ' Checked first because a cancelled run leaves intBor partly counted and must not be
        ' logged as a completed deletion.
        If e.Cancelled Then
            Beep()
            MessageBox.Show("Proceso Cancelado...", "Status...")
        ElseIf e.Error IsNot Nothing Then
            Beep()
            MessageBox.Show("Ocurrió un error...", "Status...")
        Else
            Beep()
            ' strTipo and strActividad feed Registra_seguridad, which records this run with the
            ' chosen date range.
            strTipo = "P"
            strActividad = "Proceso automático: Fueron borrados los documentos pagados " + dtpFecha1.Value.ToShortDateString _
            + " al " + dtpFecha2.Value.ToShortDateString
            Registra_seguridad()
            lblFinProceso.Text = "Fin de proceso..."
            Beep()
            If intBor = 0 Then
                MessageBox.Show("No se localizó ningún decumento pagado," + Chr(13) + "del " + dtpFecha1.Value.ToShortDateString _
                            + " al " + dtpFecha2.Value.ToShortDateString, "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Fueron borrados " + CStr(intBor) + " documentos.", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' lblDocs holds the count set before the run. Example: 40 loaded and 12 deleted
                ' shows 28.
                intDocs = CInt(lblDocs.Text) - intBor
                lblDocs.Text = intDocs.ToString
            End If

        End If
        ' Re-enables in every branch, undoing what the start button disabled.
        IniciarToolStripButton.Enabled = True
        GroupBox2.Enabled = True
        pBar1.Visible = False
        ControlBox = True
        pBar1.Value = 0

    End Sub

    Private Sub Cargar_Docs()

        Try

            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            ' strFilFecha must already hold the date-range condition built by
            ' IniciarToolStripButton_Click.
            strDoc = "SELECT * FROM vwDoc WHERE " + strFilFecha
            dapDoc.SelectCommand = New SqlCommand(strDoc, cnnBDCxc)
            dasDoc = New DataSet
            dapDoc.Fill(dasDoc, "tabDoc")
            datDoc = dasDoc.Tables("tabDoc")
            ' The grid and the worker both read this DefaultView, so later sorting in the grid
            ' changes the order the worker processes documents in.
            If Not dasDoc Is Nothing Then
                davDoc = New DataView
                davDoc = dasDoc.Tables("tabDoc").DefaultView
                grdDoc.DataSource = davDoc
            End If

        Catch Ex As Exception
            ' On failure the earlier davDoc is left in place, so the count and the loop use the
            ' last successful load.
            MessageBox.Show(Ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc.Dispose()
            dasDoc.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try

    End Sub

    Private Sub Cargar_Cdx()

        Try

            ' Combines the document key with the working-year filter. Any row returned means the
            ' document has movement in that year.
            strCdx = "SELECT * FROM vwCdx WHERE aCve = " + _
                PreparaStr(strClave) + " AND " + strFilFecha
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCxcCdx)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
            If Not dasCdx Is Nothing Then
                davCdx = New DataView
                davCdx = dasCdx.Tables("tabCdx").DefaultView
                grdCdx.DataSource = davCdx
            End If

        Catch Ex As Exception
            ' Flags the failure so the caller keeps the document instead of deleting it.
            bolError = True
            MessageBox.Show(Ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
        End Try

    End Sub

    Private Sub Actualiza_datos()

        Try

            ' Opens and closes its own connection, unlike Actualiza_datos2, so it must not be used
            ' while the worker holds cnnBDCxc open.
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCxc)
            cmdDatos.ExecuteNonQuery()

        Catch Ex As Exception
            ' Err.Number and Err.Description report the same exception that was caught.
            MessageBox.Show("Error al actualizar datos:" + CStr(Err.Number) + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Expects cnnBDCxc to be already open, which makes it suitable inside the loop;
    ''' Actualiza_datos opens and closes its own connection. A failed statement sets bolError.
    ''' </summary>
    Private Sub Actualiza_datos2()

        Try

            ' Reuses the caller's open cnnBDCxc and runs whatever SQL is in strDatos, so strDatos
            ' must be set first.
            cmdDatos = New SqlCommand(strDatos, cnnBDCxc)
            cmdDatos.ExecuteNonQuery()

        Catch Ex As Exception
            bolError = True
            MessageBox.Show("Error al actualizar datos:" + CStr(Err.Number) + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try

    End Sub

    Private Sub Limite_Fechas()

        Try

            cnnBDCxcFec.ConnectionString = modstrcnnBDCxc
            cnnBDCxcFec.Open()
            ' Assigning a null MIN or MAX, as an empty table gives, to a Date throws. The inner
            ' catch then falls back to today.
            strCxc = "SELECT MIN(CxcDoc_Fec) FROM CxcDoc"
            cmdCxc = New SqlCommand(strCxc, cnnBDCxcFec)
            Try
                datFecha1 = cmdCxc.ExecuteScalar()
            Catch Ex As Exception
                datFecha1 = Today.Date
            End Try
            strCxc = "SELECT MAX(CxcDoc_Fec) FROM CxcDoc"
            cmdCxc = New SqlCommand(strCxc, cnnBDCxcFec)
            Try
                datFecha2 = cmdCxc.ExecuteScalar()
            Catch Ex As Exception
                datFecha2 = Today.Date
            End Try
            ' Keeps the range out of the working year. If modAno is N and the newest document is
            ' from year N, the upper limit becomes December 31 of year N-1.
            If datFecha2.Year = modAno Then
                datFecha2 = DateSerial(modAno - 1, 12, 31)
            End If
            ' If the limits cannot be applied, for example when every document is from the working
            ' year, the outer catch swallows the error and the pickers keep their earlier limits.
            dtpFecha1.MinDate = datFecha1
            dtpFecha1.MaxDate = datFecha2
            dtpFecha2.MinDate = datFecha1
            dtpFecha2.MaxDate = datFecha2
            dtpFecha1.Text = datFecha1.ToShortDateString
            dtpFecha2.Text = datFecha2.ToShortDateString
        Catch Ex As Exception

        Finally
            cmdCxc.Dispose()
            cnnBDCxcFec.Close()
            cnnBDCxcFec.Dispose()
        End Try

    End Sub

    Private Sub Carga_ParametrosImagenes()

        ' Fills module-level image paths from modPathImag; the logo classes used in Load read
        ' them.
        modLogoChico = modPathImag + "\Sierra1x.png"
        modLogoGrande = modPathImag + "\Sierra1.png"
        modLogoSolo = modPathImag + "\Sierra6.jpg"
        modLogoSierra = modPathImag + "\Sierra4.jpg"

    End Sub

    Private Sub Parametros_ProgressBar()

        pBar1.Visible = True
        pBar1.Minimum = 0
        ' intMax must be at least the largest value later passed to ReportProgress.
        pBar1.Maximum = intMax
        pBar1.Value = 0
        pBar1.Step = 1

    End Sub

    Private Sub Exhibe_mensaje()

        ' Only case 3 asks anything; every other value leaves Respuesta unchanged.
        Select Case intMensaje
            Case 3
                Respuesta = MessageBox.Show("Desea borrar todos los registros?", "Cuidado!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            Case Else
        End Select

    End Sub

    Private Function PreparaStr(ByVal strValor As String) As String

        ' A blank value becomes the unquoted word NULL, not an empty string literal.
        If strValor.Trim = "" Then
            Return ("NULL")
        End If
        ' Doubling quotes keeps the value inside its literal. Example: " O'Neil " becomes
        ' 'O''Neil', trimmed and quoted.
        strValor = Replace(strValor, "'", "''")
        Return ("'" & strValor.Trim & "'")

    End Function

    Private Sub IniciarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IniciarToolStripButton.Click

        lblFinProceso.Text = ""

        strFechag1 = Format(dtpFecha1.Value.Date, "yyyyMMdd").ToString
        ' One day is added and the upper bound is exclusive, so a range ending on the 31st takes
        ' the whole 31st and nothing of the 1st of the next month.
        strFechag2 = Format(dtpFecha2.Value.Date.AddDays(1), "yyyyMMdd").ToString
        ' Example: a range from the 1st to the 31st of a month gives (aFec >= 'yyyyMM01' AND aFec
        ' < first day of the next month, as yyyyMMdd).
        strFilFecha = "(aFec >= " + PreparaStr(strFechag1) + " AND aFec < " + PreparaStr(strFechag2) + ")"
        Cargar_Docs()
        ' This count is the one the completion handler later reduces by intBor.
        lblDocs.Text = davDoc.Count.ToString

        Respuesta = MessageBox.Show("Desea borrar todos los documentos pagados," + Chr(13) + _
        "del " + dtpFecha1.Value.ToShortDateString + " al " + dtpFecha2.Value.ToShortDateString + " ?." + _
        Chr(13) + "En total son " + davDoc.Count.ToString + " Documentos" + _
        Chr(13) + Chr(13) + "NOTA:  Este proceso borrará sólo documentos que estén " + Chr(13) + _
        "pagados totalmente, y que la fecha de todos sus " + Chr(13) + _
        "movimientos sean menor al año " + modAno + ".", "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        ' DialogResult.Yes and MsgBoxResult.Yes share the same value, so the comparison holds.
        If Respuesta = MsgBoxResult.Yes Then

            ' Makes the bar maximum match the highest progress value, davDoc.Count - 1, plus one.
            intMax = davDoc.Count
            Parametros_ProgressBar()

            ' Locks the dates, the button and the close box while the worker runs, so strFilFecha
            ' and davDoc cannot change mid-loop.
            IniciarToolStripButton.Enabled = False
            GroupBox2.Enabled = False
            ControlBox = False

            ' hace que el bw reporte progreso y que puede ser cancelado
            Bw1.WorkerReportsProgress = True
            Bw1.WorkerSupportsCancellation = True

            ' corre el proceso en segundo plano
            Bw1.RunWorkerAsync()

        End If

    End Sub

End Class
End Namespace
