Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports System.Data.OleDb
Imports System.Net.Mail

Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form

    'recibe la instacia de la conexion con la BD

    'Para la tabla de Clientes

    'Para la tabla de Clientes

    'Para la tabla de Clientes

    'Cliente en Pdv //RFC

    Private Sub Leer_Cli2()
        ' Reports whether the client key in strNumCli already exists in OpeCli through the shared
        ' flag bolExisteCli. Callers read that flag afterward, since the Sub returns nothing.
        Try

            ' The flag is reset first so that a key with no matching row leaves it False.
            bolExisteCli = False

            ' The key is joined into the SQL text after passing through PreparaStr, the same
            ' helper that formats every value in these statements.
            strClientes = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " & PreparaStr(strNumCli)

            'Crear el objeto Command.
            cmdClientes = New SqlCommand(strClientes, cnnBDCli)

            dapClientes.SelectCommand = New SqlCommand(strClientes, cnnBDCli)

            ' The reader runs on the command, not on the adapter. The connection cnnBDCli must
            ' already be open, or ExecuteReader throws and control falls to the Catch.
            darClientes = cmdClientes.ExecuteReader


            ' One successful Read is enough to mark the client as existing; none of the row's
            ' columns are read here.
            If darClientes.HasRows Then
                If darClientes.Read Then
                    bolExisteCli = True

                End If
            End If


        Catch ex As Exception
           ' On any failure the flag is forced True, so a query error is handled as if the client
           ' exists, and callers that branch on the flag take the "exists" path.
           bolExisteCli = True
           MessageBox.Show(ex.Message.ToString)
        Finally
            'Cerrar conexiones.
            cmdClientes.Dispose()
            ' The command and adapter are disposed on every run, so each call builds new ones. The
            ' reader is closed only when the variable holds one.
            dapClientes.Dispose()
            If darClientes IsNot Nothing Then darClientes.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the client to PdvCli, choosing update or insert from bolExiCliPdv, so Leer_CliPdv2
    ''' must run first for the same strNumCli. Both paths leave the SQL in strDatos for
    ''' Actualiza_datosPdv, and any exception is swallowed with no message.
    ''' </summary>
    Private Sub Alta_ClientePdv2()
        If bolExiCliPdv = True Then
            ' An existing row is updated only when character 31 of modVecCxc is "1". For any other
            ' character, or a string shorter than 31 where Mid returns "", nothing is written.
            If Mid(modVecCxc, 31, 1) = "1" Then
                Try
                    ' Only the name column changes; every other PdvCli column keeps its stored
                    ' value.
                    strCliPdv = "UPDATE PdvCli SET PdvCli_Nom = " & PreparaStr(strNomCli) & _
                                " WHERE PdvCli_Cve = " & PreparaStr(strNumCli)
                    dapCliPdv.UpdateCommand = New SqlCommand(strCliPdv, cnnBDCliPdv)
                    strDatos = strCliPdv
                    Actualiza_datosPdv()

                Catch ex As Exception
                Finally
                End Try
            End If

        Else
            Try
                ' The INSERT names no columns, so its 27 values must match PdvCli's column order
                ' and count exactly. The tenth value is a 100-character run of "0", the eleventh
                ' is strFechaG and the twentieth is the RFC from mRfcPubNa; the rest are blanks or
                ' fixed defaults.
                strCliPdv = "INSERT INTO PdvCli VALUES (" & _
                        PreparaStr(strNumCli) & "," & _
                        PreparaStr(strNomCli) & "," & _
                        PreparaStr(".") & "," & _
                        PreparaStr("") & "," & _
                        PreparaStr("MEXICALI BC") & "," & _
                        PreparaStr("") & "," & _
                        PreparaStr("") & "," & _
                        PreparaStr("") & "," & _
                        PreparaStr("") & "," & _
                        PreparaStr(StrDup(100, "0")) & "," & _
                        PreparaStr(strFechaG) & "," & _
                        PreparaStr("") & "," & _
                        PreparaStr("") & "," & _
                        PreparaStr("") & "," & _
                        PreparaStr("") & "," & _
                        PreparaStr("1") & "," & _
                        PreparaStr(0) & "," & _
                        PreparaStr(0) & "," & _
                        PreparaStr(0) & "," & _
                        PreparaStr(mRfcPubNa) & "," & _
                        PreparaStr(2) & "," & _
                        PreparaStr("605") & "," & _
                        PreparaStr(2) & "," & _
                        PreparaStr("G03") & "," & _
                        PreparaStr(1) & "," & _
                        PreparaStr("") & "," & _
                        PreparaStr("MXL") & ")"

                ' Assigning InsertCommand does not execute anything. The SQL reaches
                ' Actualiza_datosPdv through strDatos.
                dapCliPdv.InsertCommand = New SqlCommand(strCliPdv, cnnBDCliPdv)
                strDatos = strCliPdv
                Actualiza_datosPdv()
            Catch ex As Exception
            Finally
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets bolExiCliPdv for strNumCli against PdvCli; Alta_ClientePdv2 branches on that flag.
    ''' </summary>
    Private Sub Leer_CliPdv2()
        ' These defaults are set before the query, so when no row is found strVecCli is 100 "0"
        ' characters and strStaCre is "0".
        strVecCli = StrDup(100, "0")
        strStaCre = "0"
        Try

            bolExiCliPdv = False

            strCliPdv = "SELECT * FROM PdvCli WHERE PdvCli_Cve = " & PreparaStr(strNumCli)

            'Crear el objeto Command.
            cmdCliPdv = New SqlCommand(strCliPdv, cnnBDCliPdv)

            dapCliPdv.SelectCommand = New SqlCommand(strCliPdv, cnnBDCliPdv)

            darCliPdv = cmdCliPdv.ExecuteReader


            If darCliPdv.HasRows Then
                If darCliPdv.Read Then
                    bolExiCliPdv = True

                End If
            End If


        Catch ex As Exception
            ' As in Leer_Cli2, an error counts as found, which sends Alta_ClientePdv2 to the
            ' update branch rather than the insert.
            bolExiCliPdv = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            'Cerrar conexiones.
            cmdCliPdv.Dispose()
            dapCliPdv.Dispose()
            If darCliPdv IsNot Nothing Then darCliPdv.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as Alta_ClientePdv2, but for RfcClientes. It depends on
    ''' Leer_CliRfc2 having set bolExiCliRfc, uses the same character-31 switch on modVecCxc before
    ''' updating, and passes the SQL through strDatos to Actualiza_datosRfc2, swallowing errors.
    ''' </summary>
    Private Sub Alta_ClienteRfc2()
        If bolExiCliRfc = True Then
            If Mid(modVecCxc, 31, 1) = "1" Then
                Try
                    strCliRfc = "UPDATE RfcClientes SET RfcClientes_Nombre = " & PreparaStr(strNomCli) & _
                                " WHERE RfcClientes_Cli = " & PreparaStr(strNumCli)


                    dapCliRfc.UpdateCommand = New SqlCommand(strCliRfc, cnnBDCliRfc)
                    strDatos = strCliRfc
                    Actualiza_datosRfc2()

                Catch ex As Exception
                Finally
                End Try
            End If

        Else
            Try
                ' This is a positional INSERT: key first, RFC from mRfcPubNa second, name fourth,
                ' "MXL" tenth, then "0" and "1" in the twelfth and thirteenth places, with blanks
                ' elsewhere. The table's columns must line up with this order.
                strCliRfc = "INSERT INTO RfcClientes VALUES (" & _
                            PreparaStr(strNumCli) & "," & _
                            PreparaStr(mRfcPubNa) & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr(strNomCli) & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("MXL") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("0") & "," & _
                            PreparaStr("1") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & "," & _
                            PreparaStr("") & ")"


                dapCliRfc.InsertCommand = New SqlCommand(strCliRfc, cnnBDCliRfc)
                strDatos = strCliRfc
                Actualiza_datosRfc2()
            Catch ex As Exception
            Finally
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Sets bolExiCliRfc for strNumCli in RfcClientes. As in the other readers, a failed query also
    ''' sets it True.
    ''' </summary>
    Private Sub Leer_CliRfc2()
        Try
            bolExiCliRfc = False

            strCliRfc = "SELECT * FROM RfcClientes WHERE RfcClientes_Cli = " & PreparaStr(strNumCli)

            'Crear el objeto Command.
            cmdCliRfc = New SqlCommand(strCliRfc, cnnBDCliRfc)

            dapCliRfc.SelectCommand = New SqlCommand(strCliRfc, cnnBDCliRfc)

            darCliRfc = cmdCliRfc.ExecuteReader


            If darCliRfc.HasRows Then
                If darCliRfc.Read Then
                    bolExiCliRfc = True

                End If
            End If


        Catch ex As Exception
            bolExiCliRfc = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            'Cerrar conexiones.
            cmdCliRfc.Dispose()
            dapCliRfc.Dispose()
            If darCliRfc IsNot Nothing Then darCliRfc.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Prepares PBar1 to count from 0 to intKont in steps of 1, so intKont must hold the item count
    ''' before this call. With intKont = 50, each step advances the bar by one fiftieth. It also
    ''' shows the wait cursor and the bar, and nothing here restores them.
    ''' </summary>
    Private Sub Parametros_ProgressBar()
        Cursor.Current = Cursors.WaitCursor
        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intKont
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub

    ''' <summary>
    ''' Exceptions from the query routine are swallowed without a message.
    ''' </summary>
    Private Sub ConsultaToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConsultaToolStripButton.Click
        Try
            'contenidos grid
            Proceso_consultarClientes()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until frmCxc_AsignarSel closes, so the grid and the selection are
    ''' refreshed only after the user finishes there.
    ''' </summary>
    Private Sub SeleccionToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeleccionToolStripButton.Click

        'refresca la vista del grid
        Dim frmAsignarSel As New frmCxc_AsignarSel()
        frmAsignarSel.ShowDialog() ' abre forma y espera respuesta para proceder al cerrarse la forma.

        Exhibe_grid()
        Exhibir_VecSel()
        txtNom.Focus()

    End Sub

    ''' <summary>
    ''' Errors from Proceso_grabar are discarded silently, so any feedback to the user has to come
    ''' from inside it.
    ''' </summary>
    Private Sub GuardarToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        'Toma los datos capturados en el tbxString/ctlForms.vb y realiza validaciones entre los datos
        'y los almacena en la base de datos.
        Try
            'graba los datos.
            Proceso_grabar()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Try
            Proceso_cancelar()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A client is deleted only if bolExisteCli is False when read right after Existe_EnMov, so
    ''' that call must set the flag. A True value shows the warning and blocks the deletion.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        'Borra en la tabla de Clientes y Tbx_Cuentas_Contables aquellos datos que en el campo Codigo de cuenta y Num_Cli sea
        'igual al de la sesion y al de la forma.
        Existe_EnMov()

        If bolExisteCli = True Then
            MessageBox.Show("No se permite la baja de este cliente " & vbCr & txtCli.Text & "  " & txtNom.Text.Trim() & vbCr & "Ya que forma parte de un documento. ", "Baja no permitida...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNom.Focus()
        Else
            Try
                'elimina reg. de la vista del grid, bd y deshabilita el boton.
                Proceso_borrar()
                ' The form is reset only after Proceso_borrar returns. If the delete throws, the
                ' Catch skips the reset and the fields stay filled.
                Proceso_cancelar() 'deja todo en blanco
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Clears both four-segment account codes, txtCc1–txtCc4 and txtCc1x–txtcc4x, then resets their
    ''' descriptions before returning focus to the first segment.
    ''' </summary>
    Private Sub CtaCntToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtaCntToolStripButton.Click
        txtCc1.Text = ""
        txtCc2.Text = ""
        txtCc3.Text = ""
        txtCc4.Text = ""

        txtCc1x.Text = ""
        txtcc2x.Text = ""
        txtcc3x.Text = ""
        txtcc4x.Text = ""

        Inicializa_MensajeCuenta()
        Inicializa_MensajeCuentax()

        txtCc1.Focus()

    End Sub

    Private Sub PortalSatToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PortalSatToolStripButton.Click
        ' The wait cursor covers only the launch call; the page opens in a separate process.
        Cursor.Current = Cursors.WaitCursor
        Process.Start("http://www.sat.gob.mx/")
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub AyudaToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripButton1.Click

        ' The file name is appended with its own leading backslash, so strDirFac is expected to
        ' have no trailing one.
        strPdf = strPF & strDirZalvirio & strDirFac & "\Ins_ConsultarRfcEnSAT.pdf"
        Try

            proProc = New Process
            proProc.StartInfo.FileName = strPdf
            proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            ' Starting a document by file name opens it in the program registered for that file
            ' type. Close then releases only the Process handle, not the viewer.
            proProc.Start()
            proProc.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub ImportarToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarToolStripButton2.Click
        ' Unlike the other toolbar handlers, this one calls its routine with no Try, so exceptions
        ' propagate from the click.
        Importar_Clientes()
    End Sub

End Class
End Namespace
