' Records which license key, PC and system last used the program, loads document and movement
' views into DataSets, reads client, type and document rows into shared form fields, inserts a
' document row into CxcDoc, keeps a one-line user file tied to today's date, and opens the child
' form behind each menu item. Grabar_Doc reads strNom, decLimCre and strCveTip, which Leer_Cli and
' Leer_Tip fill, so those readers must run first for the insert to carry current values.
' Leer_vwCdx, Leer_vwDoc and Leer_Tip open and close their own connections; Verificar_Uso,
' Grabar_Doc, Actualiza_datosCxc, Verificar_Doc and Leer_Cli never call Open, so their connections
' must already be open. Report-style handlers hold modStaRep at 1 only while their modal dialog is
' showing.
Imports System.Data.SqlClient
Namespace WelnoNo
Partial Public Class frmCxc_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks for an AutUso row matching modClaveLicencia, modLicPc and strSis, then either
    ''' refreshes that row's timestamp or inserts a new row. Every exception is swallowed, so a
    ''' usage record that cannot be written never stops the caller.
    ''' </summary>
    Private Sub Verificar_Uso()
        Dim ex As Exception
        ' Reset first, so a failed or empty lookup falls through to the insert branch.
        bolExisteUso = False
        Try
            strLic = "SELECT * FROM AutUso WHERE AutUso_LicZalvirio = @LicZalvirio" + _
                     " AND AutUso_LicPc = @LicPc AND AutUso_Sis = @Sis"
            cmdLic = New SqlCommand(strLic, cnnBDAut)
            cmdLic.Parameters.AddWithValue("@LicZalvirio", modClaveLicencia)
            cmdLic.Parameters.AddWithValue("@LicPc", modLicPc)
            cmdLic.Parameters.AddWithValue("@Sis", strSis)
            dapLic.SelectCommand = New SqlDataAdapter().SelectCommand
            dapLic.SelectCommand = New SqlCommand(strLic, cnnBDAut)
            darLic = cmdLic.ExecuteReader
            ' Only the first matching row matters; any match counts as existing usage.
            If darLic.HasRows Then
                If darLic.Read Then
                    bolExisteUso = True
                End If
            End If

        Catch ex
        Finally
            ' The reader must be closed before the insert or update runs, because an open
            ' SqlDataReader blocks other commands on the same connection.
            cmdLic.Dispose()
            dapLic.Dispose()
            darLic.Close()
        End Try

        If bolExisteUso = False Then
            Try
                ' There is no column list, so the four values must follow AutUso's column order:
                ' license key, PC, system, timestamp.
                strLic = "INSERT INTO AutUso VALUES (@LicZalvirio,@LicPc,@Sis,@Fec)"
                dapLic.InsertCommand = New SqlCommand(strLic, cnnBDAut)
                cmdLic = New SqlCommand(strLic, cnnBDAut)
                cmdLic.Parameters.AddWithValue("@LicZalvirio", modClaveLicencia)
                cmdLic.Parameters.AddWithValue("@LicPc", modLicPc)
                cmdLic.Parameters.AddWithValue("@Sis", strSis)
                ' The timestamp is sent as 17-character text, eight date digits, a space, then
                ' 24-hour time. Because it runs year-month-day, the text sorts in time order.
                cmdLic.Parameters.AddWithValue("@Fec", Format(Now(), "yyyyMMdd HH:mm:ss").ToString)
                cmdLic.ExecuteNonQuery()
            Catch ex
            Finally
                dapLic.Dispose()
            End Try
        Else
            Try
                ' Only AutUso_Fec changes; the three key columns stay as they are and pick out the
                ' row.
                strLic = "UPDATE AutUso SET AutUso_Fec = @Fec" + _
                         " WHERE AutUso_LicZalvirio = @LicZalvirio AND AutUso_LicPc = " + _
                         "@LicPc AND AutUso_Sis = @Sis"
                dapLic.UpdateCommand = New SqlCommand(strLic, cnnBDAut)
                cmdLic = New SqlCommand(strLic, cnnBDAut)
                ' SqlClient binds parameters by name, so they can be added in a different order
                ' from the placeholders.
                cmdLic.Parameters.AddWithValue("@Fec", Format(Now(), "yyyyMMdd HH:mm:ss").ToString)
                cmdLic.Parameters.AddWithValue("@LicZalvirio", modClaveLicencia)
                cmdLic.Parameters.AddWithValue("@LicPc", modLicPc)
                cmdLic.Parameters.AddWithValue("@Sis", strSis)
                cmdLic.ExecuteNonQuery()
            Catch ex
                dapLic.Dispose()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Fills table tabCdx of dasCdx from vwCdx, keeping rows whose aNat equals the text PreparaStr
    ''' returns for "0", ordered by aDoc. It then points datCdx and davCdx at that table. The
    ''' connection is opened here from modstrcnnBDCxc and closed in Finally.
    ''' </summary>
    Private Sub Leer_vwCdx()
        Dim ex As Exception

        Try
            ' Fill appends to an existing table, so clearing first keeps repeated calls from
            ' stacking duplicate rows.
            dasCdx.Clear()
            'realizamos la conexion hacia la base de datos
            cnnBDCdx.ConnectionString = modstrcnnBDCxc
            cnnBDCdx.Open()
            'Realizamos la consulta de los datos
            strCdx = "SELECT * FROM vwCdx " + "WHERE aNat = " + PreparaStr("0") + "ORDER BY aDoc"

            'definimos dataadapter
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
            'enlazamos dataadapter con dataset
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
            'Establecemos el objeto dataview predeterminado para la tabla creada(tabCdx)
            davCdx = New DataView()
            ' This replaces the view built on the line above, so davCdx is the table's own default
            ' view, and any filter or sort set on it is shared with everything bound to that view.
            davCdx = dasCdx.Tables("tabCdx").DefaultView

        Catch ex
        Finally
            ' Closing and disposing here means every call reconnects; the next call sets
            ' ConnectionString again before Open.
            dapCdx.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as Leer_vwCdx but unfiltered and unordered: the whole of vwDoc goes into tabDoc
    ''' of dasDoc, exposed through datDoc and davDoc.
    ''' </summary>
    Private Sub Leer_vwDoc()
        Dim ex As Exception

        Try
            ' Cleared so a reload replaces the rows instead of adding to them.
            dasDoc.Clear()
            'realizamos la conexion hacia la base de datos
            cnnBDDoc.ConnectionString = modstrcnnBDCxc
            cnnBDDoc.Open()
            'realizamos la consulta de los datos
            strDoc = "SELECT * FROM vwDoc "
            'definimos dataadapter
            dapDoc.SelectCommand = New SqlClient.SqlCommand(strDoc, cnnBDDoc)
            'enlazamos dataadapter con dataset
            dapDoc.Fill(dasDoc, "tabDoc")
            datDoc = dasDoc.Tables("tabDoc")


            'Establecemos el objeto dataview predeterminado para la tabla creada(tabDoc)
            davDoc = New DataView()
            davDoc = dasDoc.Tables("tabDoc").DefaultView

        Catch ex
        Finally
            dapDoc.Dispose()
            cnnBDDoc.Close()
            cnnBDDoc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Appends strMsgLog as one line to a log file in a fixed folder on the drive of the current
    ''' directory. Any failure is ignored, so logging never interrupts the caller.
    ''' </summary>
    Private Sub Grabar_SvrLog()
        Dim ex As Exception
        Try

            Dim archivo As IO.StreamWriter
            ' Mid(CurDir, 1, 2) keeps the drive part: a current directory of "D:\Apps\Cxc" gives
            ' "D:". True opens in append mode.
            archivo = My.Computer.FileSystem.OpenTextFileWriter(Mid(CurDir, 1, 2) + "\SierraDocs\Bitacoras\Bitacora_Cxc.log", True)
            archivo.WriteLine(strMsgLog, False)
            archivo.Close()

        Catch ex
        End Try

    End Sub
    ''' <summary>
    ''' Inserts one CxcDoc row built from the shared fields, on cnnBDCxc. Execution errors show
    ''' Err.Number and Err.Description. Errors while the command is being built show the exception
    ''' message.
    ''' </summary>
    Private Sub Grabar_Doc()
        Dim ex As Exception
        Try
            'para insertar un nuevo registro
            strDoc = "INSERT INTO CxcDoc VALUES (@Doc,@Cdx,@Par,@Cli,@Nom," + _
                     "@Deb,@LimCre,@FecG," + _
                     "@FecG2,@Val1,@Tip," + _
                     "@Ref,@Ori,@Val0)"
            'utilizamos el comando dataadapter
            dapDoc.InsertCommand = New SqlClient.SqlCommand(strDoc, cnnBDCxc)
            ' The document key is the movement key plus a fixed "01": strCveCdx "A120" gives
            ' "A12001", and @Par carries the same "01".
            dapDoc.InsertCommand.Parameters.AddWithValue("@Doc", strCveCdx + "01")
            dapDoc.InsertCommand.Parameters.AddWithValue("@Cdx", strCveCdx)
            dapDoc.InsertCommand.Parameters.AddWithValue("@Par", "01")
            dapDoc.InsertCommand.Parameters.AddWithValue("@Cli", strCveCli)
            dapDoc.InsertCommand.Parameters.AddWithValue("@Nom", strNom)
            dapDoc.InsertCommand.Parameters.AddWithValue("@Deb", decDeb)
            dapDoc.InsertCommand.Parameters.AddWithValue("@LimCre", decLimCre)
            ' strfechaG and strFechaG2 are passed as strings, so their text format must be one the
            ' database column accepts.
            dapDoc.InsertCommand.Parameters.AddWithValue("@FecG", strfechaG)
            dapDoc.InsertCommand.Parameters.AddWithValue("@FecG2", strFechaG2)
            ' Fixed values: 1, an empty reference, origin "PDV" and 0 in the last column.
            dapDoc.InsertCommand.Parameters.AddWithValue("@Val1", 1)
            dapDoc.InsertCommand.Parameters.AddWithValue("@Tip", strCveTip)
            dapDoc.InsertCommand.Parameters.AddWithValue("@Ref", "")
            dapDoc.InsertCommand.Parameters.AddWithValue("@Ori", "PDV")
            dapDoc.InsertCommand.Parameters.AddWithValue("@Val0", 0)
            ' strDatos receives the statement text; Actualiza_datosCxc executes whatever text
            ' strDatos holds.
            strDatos = strDoc
            Try
                ' The inner Try separates execution failures, reported with error number and
                ' description, from failures while preparing the command, which the outer Catch
                ' reports.
                dapDoc.InsertCommand.ExecuteNonQuery()
            Catch ex
                MessageBox.Show("Error al actualizar datos:" + (Err.Number).ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapDoc.InsertCommand.Dispose()
            End Try
        Catch ex
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the SQL text in strDatos on cnnBDCxc as a plain command with no parameters. The caller
    ''' must set strDatos and have cnnBDCxc open; a failure shows the error number and description.
    ''' </summary>
    Private Sub Actualiza_datosCxc()
        Dim ex As Exception

        Try
            'Creamos el comando
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCxc)
            'Ejecutamos la sentencia SQL para actualizar datos
            cmdDatos.ExecuteNonQuery()


        Catch ex
            MessageBox.Show("Error al actualizar datos:" + (Err.Number).ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sets bolExiste when CxcDoc already holds a row whose CxcDoc_Doc equals strCveCdx. The query
    ''' runs on cnnBDDoc, which must be open when this is called.
    ''' </summary>
    Private Sub Verificar_Doc()
        Dim ex As Exception

        Try
            ' Cleared before the query, so an error or missing row leaves it False.
            bolExiste = False
            strDoc = "SELECT * FROM CxcDoc" + " WHERE CxcDoc_Doc = @Doc"
            cmdDatos = New SqlClient.SqlCommand(strDoc, cnnBDDoc)
            cmdDatos.Parameters.AddWithValue("@Doc", strCveCdx)
            darDoc = cmdDatos.ExecuteReader()
            If darDoc.HasRows Then
                If darDoc.Read Then
                    bolExiste = True
                End If
            End If
        Catch ex
            'en caso de haber error, se desplegara el mensaje de error generado por el sistema.
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            darDoc.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the OpeCli row whose key is strCveCli and copies its name, days and credit limit into
    ''' strNom, intDias and decLimCre. bolExiste becomes True whenever the row is found, even if
    ''' some of those columns fall back to defaults.
    ''' </summary>
    Private Sub Leer_Cli()
        Dim ex As Exception

        Try
            bolExiste = False
            ' Defaults first, so an unknown client leaves zero days, zero limit and an empty name.
            decLimCre = 0
            intDias = 0
            strNom = ""
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = @Cve"
            cmdDatos = New SqlClient.SqlCommand(strCli, cnnBDCli)
            cmdDatos.Parameters.AddWithValue("@Cve", strCveCli)
            darCli = cmdDatos.ExecuteReader
            If darCli.HasRows Then
                If darCli.Read() Then
                    Try
                        ' Columns are read by ordinal (2, 22 and 23), so these reads depend on
                        ' OpeCli's column order. Each read has its own Try, so a NULL or a value
                        ' of the wrong type resets only that one field.
                        strNom = darCli.GetString(2).Trim
                    Catch ex
                        strNom = ""
                    End Try
                    Try
                        intDias = darCli.GetInt32(22)
                    Catch ex
                        intDias = 0
                    End Try
                    Try
                        decLimCre = darCli.GetDecimal(23)
                    Catch ex
                        decLimCre = "0"
                    End Try

                    bolExiste = True
                End If
            End If
        Catch ex
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            darCli.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets strCveTip to the first column of a CxcTip row whose CxcTip_Nat equals PreparaStr("0"),
    ''' using its own connection from modstrcnnBDCxc. The query has no ORDER BY, so when several
    ''' rows match, the one used is whichever the server returns first.
    ''' </summary>
    Private Sub Leer_Tip()
        Dim ex As Exception
        Try

            ' The default stays in place when no row matches or the query fails.
            strCveTip = "001"

            cnnBDTip.ConnectionString = modstrcnnBDCxc
            cnnBDTip.Open()
            strTip = "SELECT * FROM CxcTip WHERE CxcTip_Nat = " + PreparaStr("0")
            cmdDatos = New SqlClient.SqlCommand(strTip, cnnBDTip)
            darTip = cmdDatos.ExecuteReader
            If darTip.HasRows Then
                If darTip.Read Then
                    Try
                        strCveTip = darTip.GetString(0)
                    Catch ex
                        strCveTip = "001"
                    End Try
                End If
            End If
        Catch ex
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            darTip.Close()
            cnnBDTip.Close()
            cnnBDTip.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Lists the three database names, each followed by the server in modSvrSql. Chr(13) twice puts
    ''' a blank line between entries.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MessageBox.Show(modstrBDCxc + "  -  " + modSvrSql + Chr(13) + Chr(13) _
                        + modstrBDOpe + "  -  " + modSvrSql + Chr(13) + Chr(13) _
                        + modstrBDCnt + "  -  " + modSvrSql, "Conexiones. BD e Instancia")
    End Sub
    ''' <summary>
    ''' Reads the first line of the user file. Characters 1–4 are the user key, 5–14 a date and 15
    ''' onward the name. intUsr ends at 1 only when the file was read and that date is today.
    ''' </summary>
    Private Sub Verifica_Usr()
        intUsr = 0
        Dim ex As Exception
        Try
            strLinea = Mid(CurDir, 1, 2) + "\SierraDocs\User.dat"
            objStreamReader = New System.IO.StreamReader(strLinea)
            strLinea2 = objStreamReader.ReadLine
            objStreamReader.Close()
            Try
                ' For a line of "0007", a 10-character date and "ANA", the key is "0007" and the
                ' name is "ANA"; the name is copied into modNombreUsuario below.
                modClaveUsuarioAcceso = Mid(strLinea2, 1, 4)
            Catch ex
                modClaveUsuarioAcceso = ""
            End Try
            modClaveUsuario = modClaveUsuarioAcceso
            Try
                datFecUsr = CDate(Mid(strLinea2, 5, 10))
            Catch ex
                ' A date that will not parse becomes yesterday, which makes the check after the
                ' Try clear intUsr.
                datFecUsr = Today.AddDays(-1)
            End Try
            Try
                modNombreUsuarioAcceso = Mid(strLinea2, 15)
            Catch ex
                modNombreUsuarioAcceso = ""
            End Try
            modNombreUsuario = modNombreUsuarioAcceso
            intUsr = 1
        Catch ex
            If objStreamReader IsNot Nothing Then
                objStreamReader.Close()
            End If
        End Try
        ' This runs after the Try, using whatever datFecUsr holds, so a stale date forces intUsr
        ' to 0 even when the file was read.
        If datFecUsr <> Now.Date Then
            intUsr = 0
        End If
    End Sub
    ''' <summary>
    ''' Overwrites the user file (False means no append) with key, today's short date and name, the
    ''' layout Verifica_Usr parses. The round-trip holds only if the key is 4 characters and the
    ''' culture's short date is 10 characters, as in dd/MM/yyyy.
    ''' </summary>
    Private Sub Actualiza_Usr()
        Dim ex As Exception
        Try
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Mid(CurDir, 1, 2) + "\SierraDocs\User.dat", False)
            strLinea = modClaveUsuario + Now.ToShortDateString + modNombreUsuarioAcceso
            objStreamWriter.WriteLine(strLinea)
            objStreamWriter.Close()
        Catch ex
            If objStreamWriter IsNot Nothing Then objStreamWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' ShowDialog blocks, so the default cursor comes back only after the child form closes.
    ''' </summary>
    Private Sub RegistrarDocumentosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrarDocumentosToolStripMenuItem1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_Movimientos As New frmCxc_Movimientos
        objfrmCxc_Movimientos.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub CalculadoraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculadoraToolStripMenuItem.Click
        Dim ex As Exception

        ' The calculator path is built from strPF and strDirZalvirio. A failed start is shown to the
        ' user.
        strPathCalc = (strPF + strDirZalvirio + "\Compras\Calc.exe")
        Try
            Process.Start(strPathCalc)
        Catch ex
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' modManualSis and modPathMan are set before Proc_ManualUsuario runs; any exception from it is
    ''' ignored and the cursor is still restored.
    ''' </summary>
    Private Sub ManualDeoperaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualDeoperaciónToolStripMenuItem.Click
        Dim ex As Exception

        Cursor.Current = Cursors.WaitCursor
        modManualSis = "Man_CuentasPorCobrar.pdf"
        modPathMan = "/SierraDocumentacion/Sierra/Manuales/Software/Administracion/"
        Try
            claManUsu.Proc_ManualUsuario()
        Catch ex
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same as the operations manual handler but with the updates file name and folder.
    ''' </summary>
    Private Sub ManualDeactualizacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualDeactualizacionesToolStripMenuItem.Click
        Dim ex As Exception

        Cursor.Current = Cursors.WaitCursor
        modManualSis = "Act_CuentasPorCobrar.pdf"
        modPathMan = "/SierraDocumentacion/Sierra/Actualizaciones/Administracion/"
        Try
            claManUsu.Proc_ManualUsuario()
        Catch ex
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Exceptions while creating or showing the about form are ignored, so the cursor is always
    ''' reset.
    ''' </summary>
    Private Sub ACercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ACercaDeToolStripMenuItem.Click
        Dim objfrmCxc_AcercaDe As frmCxc_AcercaDe
        Dim ex As Exception

        Cursor.Current = Cursors.WaitCursor
        Try
            objfrmCxc_AcercaDe = New frmCxc_AcercaDe
            objfrmCxc_AcercaDe.ShowDialog()
        Catch ex
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the same movements form as the register-documents menu item.
    ''' </summary>
    Private Sub MovimientosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_Movimientos As New frmCxc_Movimientos
        objfrmCxc_Movimientos.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub CargosMúltiplesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CargosMúltiplesToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_MovimientosMult As New frmCxc_MovimientosMult
        objfrmCxc_MovimientosMult.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub ClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientesToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_AltaClientes As New frmCxc_AltaClientes
        objfrmCxc_AltaClientes.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub TipoDeMovimientoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoDeMovimientoToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_AltaTipos As New frmCxc_AltaTipos
        objfrmCxc_AltaTipos.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub CiudadesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CiudadesToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objAltaCiudades As New frmCxc_AltaCiudades
        objAltaCiudades.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub GruposToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GruposToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_AltaGrupos As New frmCxc_AltaGrupos
        objfrmCxc_AltaGrupos.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub SeleccionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionesToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_AltaSel As New frmCxc_AltaSel2
        objfrmCxc_AltaSel.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' ShowDialog blocks, so modStaRep is 1 exactly while the dialog is open and back to 0 once it
    ''' closes.
    ''' </summary>
    Private Sub ClientesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientesToolStripMenuItem1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ConsultaClientes As New frmCxc_ConsultaClientes
        modStaRep = 1
        objfrmCxc_ConsultaClientes.ShowDialog()
        modStaRep = 0
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub TiposDeMovimiento2ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TiposDeMovimiento2ToolStripMenuItem1.Click
        Cursor.Current = Cursors.WaitCursor
        ' modNat is set to 0 before the types dialog opens.
        modNat = 0
        Dim objfrmCxc_ConsultarTipos As New frmCxc_ConsultarTipos
        modStaRep = 1
        objfrmCxc_ConsultarTipos.ShowDialog()
        modStaRep = 0
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub CiudadesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CiudadesToolStripMenuItem1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objConsultaCiudades As New frmCxc_ConsultaCiudades
        modStaRep = 1
        objConsultaCiudades.ShowDialog()
        modStaRep = 0
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub GruposToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GruposToolStripMenuItem1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ConsultaGrupos As New frmCxc_ConsultaGrupos
        modStaRep = 1
        objfrmCxc_ConsultaGrupos.ShowDialog()
        modStaRep = 0
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub SeleccionesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionesToolStripMenuItem1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ConsultarSelecciones As New frmCxc_ConsultarSelecciones
        modStaRep = 1
        ' modAc is zeroed both before and after the dialog, so no value set inside it outlives the
        ' form.
        modAc = 0
        objfrmCxc_ConsultarSelecciones.ShowDialog()
        modAc = 0
        modStaRep = 0
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub DocumentosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentosToolStripMenuItem1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ConsultarDocs As New frmCxc_ConsultarDocs
        ' The group key and client key are reset to "" and 0 before the dialog opens, so no
        ' earlier selection carries over.
        modClaveGpo = ""
        modClaveCli = 0
        modStaRep = 1
        objfrmCxc_ConsultarDocs.ShowDialog()
        modStaRep = 0
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Movimientos3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Movimientos3ToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ConsultarCdx As New frmCxc_ConsultarCdx
        modClaveGpo = ""
        modClaveCli = 0
        modStaRep = 1
        objfrmCxc_ConsultarCdx.ShowDialog()
        modStaRep = 0
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub SaldoDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaldoDeClientesToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ConsultarSaldos As New frmCxc_ConsultarSaldos
        modClaveGpo = ""
        modClaveCli = 0
        modStaRep = 1
        objfrmCxc_ConsultarSaldos.ShowDialog()
        modStaRep = 0
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub AntiguedadDeSaldosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AntiguedadDeSaldosToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ConsultarAntiguedad As New frmCxc_ConsultarAntiguedad
        modClaveGpo = ""
        modClaveCli = 0
        modStaRep = 1
        objfrmCxc_ConsultarAntiguedad.ShowDialog()
        modStaRep = 0
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub EstadosDeCuentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstadosDeCuentaToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ConsultarEdosDeCta As New frmCxc_ConsultarEdosDeCta
        modClaveGpo = ""
        modClaveCli = 0
        modStaRep = 1
        objfrmCxc_ConsultarEdosDeCta.ShowDialog()
        modStaRep = 0
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' After the parameters dialog closes, both connection procedures run again, whatever was
    ''' changed in the dialog.
    ''' </summary>
    Private Sub ParámetrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParámetrosToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ManParametros As New frmCxc_ManParametros
        modStaRep = 1
        objfrmCxc_ManParametros.ShowDialog()
        modStaRep = 0
        'llamada al procedimiento
        Call Conexion_a_Contabilidad()
        'llamada al procedimiento
        Call Conexion_a_Cxc()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the movement modify form modally.
    ''' </summary>
    Private Sub ModificarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ManModCdx As New frmCxc_ManModCdx
        objfrmCxc_ManModCdx.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Opens the movement delete form modally.
    ''' </summary>
    Private Sub BorrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ManBorCdx As New frmCxc_ManBorCdx
        objfrmCxc_ManBorCdx.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the form for deleting paid documents modally.
    ''' </summary>
    Private Sub BorrarDocumentosPagadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarDocumentosPagadosToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim objfrmCxc_ManBorDocPag As New frmCxc_ManBorDocPag
        objfrmCxc_ManBorDocPag.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

End Class
End Namespace
