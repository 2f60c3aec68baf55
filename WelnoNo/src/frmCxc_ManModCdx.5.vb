' Reads customers and documents from the receivables database, shows documents and their totals in
' a grid, and rewrites accounting voucher detail in the accounting database. Each database helper
' sets a form-level connection's string from a module-level setting, opens it, runs its query, and
' closes and disposes it in Finally. Errors go to a message box and are not passed to the caller.
' Results come back through form fields such as bolExisteCli, strNomCli, bolExisteDoc, davDoc and
' dasCdx2, not through return values. The voucher path loads detail with Leer_Pol, then
' Grabar_poliza updates the header date, deletes the stored detail and writes dasCdx2 back through
' Grabar_CdxCnt.
Option explicit On
Imports System.Data.Sql
Imports System.Data.SqlClient
Namespace WelnoNo
Partial Public Class frmCxc_ManModCdx
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Looks up the customer key typed in txtCli in OpeCli and reports the result through
    ''' bolExisteCli and strNomCli; only the first row read counts.
    ''' </summary>
    Private Sub Leer_Cli()
        ' Se tiene que leer aqui para saber ver si el registro existe y est&aacute; activo
        Try
            bolExisteCli = False
            intDias = 0
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            ' PreparaStr quotes the key, and a blank box becomes the bare word NULL, so the
            ' comparison matches no row under standard null rules and bolExisteCli stays False.
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " + PreparaStr(txtCli.Text)
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
            darCli = cmdCli.ExecuteReader
            If darCli.HasRows Then
                If darCli.Read() Then
                    Try
                        ' Ordinal 2 is zero-based; a NULL or non-string value throws, which gives
                        ' an empty name while the customer still counts as existing.
                        strNomCli = darCli.GetString(2).Trim
                    Catch ex As Exception
                        strNomCli = ""
                    End Try
                    bolExisteCli = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' Finally runs whether or not the open or the query failed, so the shared connection
            ' is closed again for the next helper that reuses it.
            If cmdCli IsNot Nothing Then cmdCli.Dispose()
            dapCli.Dispose()
            If darCli IsNot Nothing Then darCli.Close()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same lookup as Leer_Cli, but keyed by strNumCli instead of the text box, and it also returns
    ''' column 16 in strCtaCli.
    ''' </summary>
    Private Sub Leer_Cliente()
        'Se tiene que leer aqui para saber ver si el registro existe y esta activo
        Try
            bolExisteCli = False
            intDias = 0
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " + PreparaStr(strNumCli)
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
            darCli = cmdCli.ExecuteReader
            If darCli.HasRows Then
                If darCli.Read() Then
                    Try
                        strNomCli = darCli.GetString(2).Trim
                    Catch ex As Exception
                        strNomCli = ""
                    End Try
                    Try
                        ' A NULL in column 16 throws on GetString and leaves strCtaCli empty
                        ' without affecting bolExisteCli.
                        strCtaCli = darCli.GetString(16).Trim
                    Catch ex As Exception
                        strCtaCli = ""
                    End Try
                    bolExisteCli = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            If darCli IsNot Nothing Then darCli.Close()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs whatever SELECT the caller has already placed in strDoc and sets bolExisteDoc when it
    ''' returns at least one row; strDoc must be built before the call.
    ''' </summary>
    Private Sub Leer_Doc()
        'Se tiene que leer aqui para saber ver si el registro existe y esta activo
        Try
            bolExisteDoc = False
            cnnBDCxcDoc.ConnectionString = modstrcnnBDCxc
            cnnBDCxcDoc.Open()
            cmdDoc = New SqlCommand(strDoc, cnnBDCxcDoc)
            dapDoc.SelectCommand = New SqlClient.SqlCommand(strDoc, cnnBDCxcDoc)
            darDoc = cmdDoc.ExecuteReader
            If darDoc.HasRows Then
                If darDoc.Read() Then
                    bolExisteDoc = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdDoc.Dispose()
            dapDoc.Dispose()
            If darDoc IsNot Nothing Then darDoc.Close()
            cnnBDCxcDoc.Close()
            cnnBDCxcDoc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills a new DataSet from the same strDoc query and binds its table's DefaultView to grdDoc
    ''' through davDoc, which Exhibe_Totales later walks.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            dapDoc.SelectCommand = New SqlClient.SqlCommand(strDoc, cnnBDCxc)
            dasDoc = New DataSet
            dapDoc.Fill(dasDoc, "tabDoc")
            datDoc = dasDoc.Tables("tabDoc")
            If Not dasDoc Is Nothing Then
                davDoc = New DataView
                davDoc = dasDoc.Tables("tabDoc").DefaultView
                grdDoc.DataSource = davDoc
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc.Dispose()
            dasDoc.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sums aDeb and aHab by moving the grid cursor over every row, reading the row at
    ''' CurrentRowIndex each time; Exhibe_grid must have bound davDoc to grdDoc first. Example: rows
    ''' (aDeb 100, aHab 0) and (aDeb 0, aHab 40) give 2 documents, charges 100.00, credits 40.00 and
    ''' balance 60.00.
    ''' </summary>
    Private Sub Exhibe_Totales()
        decTotDeb = 0
        decTotHab = 0
        decTotSal = 0
        If davDoc.Count > 0 Then
            grdDoc.CurrentRowIndex = 0
        End If
        For intI = 0 To davDoc.Count - 1
            ' DBNull amounts are skipped, so they count as zero.
            If Not IsDBNull(davDoc.Item(grdDoc.CurrentRowIndex)("aDeb")) Then decTotDeb = decTotDeb + davDoc.Item(grdDoc.CurrentRowIndex)("aDeb")
            If Not IsDBNull(davDoc.Item(grdDoc.CurrentRowIndex)("aHab")) Then decTotHab = decTotHab + davDoc.Item(grdDoc.CurrentRowIndex)("aHab")
            grdDoc.UnSelect(grdDoc.CurrentRowIndex)
            grdDoc.CurrentRowIndex = intI + 1
        Next intI
        If davDoc.Count > 0 Then
            ' The balance is charges minus credits. An empty result shows zero figures.
            decTotSal = decTotDeb - decTotHab
            ' Counts show without separators, and amounts use thousands separators and two
            ' decimals: 1234.5 shows as 1,234.50.
            lblDocs.Text = Format(davDoc.Count, "##0")
            lblCar.Text = Format(decTotDeb, "#,##0.00")
            lblAbo.Text = Format(decTotHab, "#,##0.00")
            lblSal.Text = Format(decTotSal, "#,##0.00")
        Else
            lblDocs.Text = Format(0, "##0")
            lblCar.Text = Format(0, "#,##0.00")
            lblAbo.Text = Format(0, "#,##0.00")
            lblSal.Text = Format(0, "#,##0.00")
        End If
        ' Puts the cursor back on the first row after the loop has moved it past the end.
        If davDoc.Count > 0 Then
            grdDoc.CurrentRowIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Resets the filter controls, selecting the fourth entry of cmbRep and taking the sign and
    ''' amount from module defaults, then clears the edit panel and recomputes the date limits.
    ''' </summary>
    Private Sub Inicializar_filtros()
        txtNombre.Text = ""
        txtCli.Text = ""
        txtDoc.Text = ""
        cmbRep.SelectedIndex = 3
        cmbSigno.SelectedIndex = modintSigno
        ' moddecImp is converted to text implicitly when assigned to the box.
        txtImp.Text = moddecImp
        Inicializa_Registro()
        Limite_Fechas()
    End Sub
    ''' <summary>
    ''' Blanks and disables the record edit fields and the Save button; the voucher detail grid is
    ''' refilled only when modStaCnx is "1", as set by Conexion_a_Contabilidad.
    ''' </summary>
    Private Sub Inicializa_Registro()
        lblDocX.Text = ""
        lblNumX.Text = ""
        txtCarX.Text = ""
        txtAboX.Text = ""
        dtpFecX.Text = Nothing
        dtpVenX.Text = Nothing
        lblDiasX.Text = ""
        txtDesX.Text = ""
        txtTip.Text = ""
        lblPoliza.BorderStyle = BorderStyle.None
        lblPoliza.Text = ""
        If modStaCnx = "1" Then
            ' Replaces any voucher detail on screen with the rows for the fixed key used by
            ' Carga_FormatoGrid2.
            Carga_FormatoGrid2()
        End If
        lblReg2.Text = ""
        lblDebe.Text = ""
        lblHaber.Text = ""
        GuardarToolStripButton.Enabled = False
        ActivarInactivar_Campos(False)
    End Sub
    ''' <summary>
    ''' Enables or disables all editable record controls at once; the Save button is handled
    ''' separately by the callers.
    ''' </summary>
    Private Sub ActivarInactivar_Campos(ByVal bolValor As Boolean)
        txtCarX.Enabled = bolValor
        txtAboX.Enabled = bolValor
        dtpFecX.Enabled = bolValor
        dtpVenX.Enabled = bolValor
        lblDiasX.Enabled = bolValor
        txtDesX.Enabled = bolValor
        txtTip.Enabled = bolValor
        lblDocX.Enabled = bolValor
    End Sub
    ''' <summary>
    ''' Builds a SQL literal. Blank or whitespace-only input gives NULL; otherwise single quotes are
    ''' doubled and the trimmed value is wrapped in quotes. Example: " AB'C " becomes " AB''C ",
    ''' then 'AB''C'. A Nothing argument throws on Trim.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" + strValor.Trim + "'"
        End If
    End Function
    ''' <summary>
    ''' Refills the existing dasCdx2 in place, whereas Leer_Pol creates a new DataSet. dasCdx2 must
    ''' already exist, because Clear on Nothing throws and the error only reaches the message box.
    ''' </summary>
    Private Sub Carga_FormatoGrid2()
        Try
            dasCdx2.Clear()
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strCdx2 = "SELECT * FROM vwPolCdx WHERE aCve='0000000000'"
            dapCdx2.SelectCommand = New SqlClient.SqlCommand(strCdx2, cnnBDCnt)
            dapCdx2.Fill(dasCdx2, "tblCdx2")
            davCdx2 = New DataView
            davCdx2 = dasCdx2.Tables("tblCdx2").DefaultView
            grdCdx2.DataSource = davCdx2
        Catch Mierror As Exception
            MessageBox.Show(Mierror.Message.ToString)
        Finally
            dapCdx2.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
        ' The caption colour is set after Finally, so it applies even when the load failed.
        grdCdx2.CaptionBackColor = Color.Orange
    End Sub
    ''' <summary>
    ''' Walks the detail grid with the cursor, as Exhibe_Totales does, to total aDeb and aHab.
    ''' Example: (50, 0) and (0, 50) give 2 rows, debe 50.00 and haber 50.00. There is no DBNull
    ''' check here, so a null amount raises an exception that is not caught.
    ''' </summary>
    Private Sub Calcula_total2()
        decDebe = 0 : decHaber = 0
        intReg = davCdx2.Count
        grdCdx2.CurrentRowIndex = 0
        For intI = 1 To intReg
            decDebe = decDebe + davCdx2.Item(grdCdx2.CurrentRowIndex)("aDeb")
            decHaber = decHaber + davCdx2.Item(grdCdx2.CurrentRowIndex)("aHab")
            grdCdx2.CurrentRowIndex = intI
        Next
        lblReg2.Text = davCdx2.Count.ToString
        lblDebe.Text = Format(decDebe, "#,##0.00").ToString
        lblHaber.Text = Format(decHaber, "#,##0.00").ToString
        ' Leaves the cursor on the last row.
        grdCdx2.CurrentRowIndex = intReg - 1
    End Sub
    ''' <summary>
    ''' Saves an edited voucher in four steps: derive the folio, update the header date, delete the
    ''' stored detail, then write dasCdx2.
    ''' </summary>
    Private Sub Grabar_poliza()
        Try
            Try
                ' Mid is 1-based, so the folio is taken from the fifth character of the key onward
                ' and converted to an integer; a non-numeric tail falls to the Catch and leaves
                ' strFolio empty.
                intFolio = Mid(strClavePol, 5)
                ' Left-pads to six digits: key AB01000045 gives "000045", then 45, then "0000" +
                ' "45". A folio longer than six digits makes the StrDup count negative, which
                ' throws and also leaves strFolio empty.
                strFolio = StrDup(6 - Len(intFolio.ToString.Trim), "0") + intFolio.ToString.Trim
            Catch ex As Exception
                strFolio = ""
            End Try
            ' The picker text is parsed with CDate and stored as yyyyMMdd, so 5 March becomes the
            ' year followed by 0305.
            strFechaG = Format(CDate(dtpFecX.Text), "yyyyMMdd").ToString
            strPol = "UPDATE CntPol SET CntPol_Fec = " + PreparaStr(strFechaG) + " WHERE CntPol_Clave = " + PreparaStr(strClavePol)
            dapPol.UpdateCommand = New SqlClient.SqlCommand(strPol, cnnBDCnt)
            ' The statement is passed to Actualiza_datosCnt through strDatos; Borrar_Cdx uses the
            ' same hand-off.
            strDatos = strPol : Actualiza_datosCnt()
            ' strClave also keys Leer_ModErp's CxcDoc lookup.
            strClave = strClavePol
            ' The stored detail is deleted before Grabar_CdxCnt writes the pending changes of
            ' dasCdx2; reversing the two would delete the rows just written.
            Borrar_Cdx()
            Grabar_CdxCnt()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapPol.Dispose()
        End Try
    End Sub
    Private Sub Borrar_Cdx()
        Try
            strCdx = "DELETE CntCdx WHERE CntCdx_Clave = " + PreparaStr(strClavePol)
            dapCdx.DeleteCommand = New SqlClient.SqlCommand(strCdx, cnnBDCnt)
            strDatos = strCdx : Actualiza_datosCnt()
            dapCdx.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds insert, update and delete commands that map the aCta to aHab parameters to DataRow
    ''' columns by source name. The DataAdapter Update then sends each added, modified or deleted
    ''' row through the matching command. The voucher key is embedded as a literal, so inserted rows
    ''' belong to strClavePol; updates and deletes find rows by aCon.
    ''' </summary>
    Private Sub Grabar_CdxCnt()
        Try
            cnnBDCntCdx.ConnectionString = modstrcnnBDCnt
            cnnBDCntCdx.Open()
            'Inserta detalle
            Dim dacs_Insert As New SqlClient.SqlCommand("Insert CntCdx (CntCdx_Clave,CntCdx_Cta,CntCdx_Nom,CntCdx_Des,CntCdx_Ref,CntCdx_Deb,CntCdx_Hab) values (" + PreparaStr(strClavePol) + ",@aCta,@aNom,@aDes,@aRef,@aDeb,@aHab)")
            dacs_Insert.Parameters.Add("@aCta", SqlDbType.Char, 19, "aCta")
            dacs_Insert.Parameters.Add("@aNom", SqlDbType.Char, 100, "aNom")
            dacs_Insert.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            dacs_Insert.Parameters.Add("@aRef", SqlDbType.Char, 8, "aRef")
            dacs_Insert.Parameters.Add("@aDeb", SqlDbType.Decimal, 9, "aDeb")
            dacs_Insert.Parameters.Add("@aHab", SqlDbType.Decimal, 9, "aHab")
            dacs_Insert.Connection = cnnBDCntCdx
            dapCdx2.InsertCommand = dacs_Insert
            'Actualiza detalle
            Dim dacs_Update As New SqlClient.SqlCommand("Update CntCdx Set CntCdx_Clave = " + PreparaStr(strClavePol) + ", CntCdx_Cta = @aCta, CntCdx_Nom = @aNom, CntCdx_Des = @aDes, CntCdx_Ref = @aRef, CntCdx_Deb = @aDeb, CntCdx_Hab = @aHab Where CntCdx_Con=@aCon")
            dacs_Update.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            dacs_Update.Parameters.Add("@aCta", SqlDbType.Char, 19, "aCta")
            dacs_Update.Parameters.Add("@aNom", SqlDbType.Char, 100, "aNom")
            dacs_Update.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            dacs_Update.Parameters.Add("@aRef", SqlDbType.Char, 8, "aRef")
            dacs_Update.Parameters.Add("@aDeb", SqlDbType.Decimal, 9, "aDeb")
            dacs_Update.Parameters.Add("@aHab", SqlDbType.Decimal, 9, "aHab")
            dacs_Update.Connection = cnnBDCntCdx
            dapCdx2.UpdateCommand = dacs_Update
            'Borra detalle
            Dim dacs_Delete As New SqlClient.SqlCommand("Delete CntCdx Where CntCdx_Con=@aCon")
            dacs_Delete.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            dacs_Delete.Connection = cnnBDCntCdx
            dapCdx2.DeleteCommand = dacs_Delete
            'Actualiza Grid
            dapCdx2.Update(dasCdx2, "TblCdx2")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx2.Dispose()
            cnnBDCntCdx.Close()
            cnnBDCntCdx.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the voucher detail for strClavePol from vwPolCdx into a new dasCdx2 and binds its view
    ''' to grdCdx2; Grabar_CdxCnt later saves from this DataSet.
    ''' </summary>
    Private Sub Leer_Pol()
        Try
            'Abre la base de datos de contabilidad: Poliza
            cnnBDCntPol.ConnectionString = modstrcnnBDCnt
            cnnBDCntPol.Open()
            'Lee los documentos asociados a la poliza
            strCdx2 = "SELECT * FROM vwPolCdx WHERE aCve = " + PreparaStr(strClavePol)
            dapCdx2.SelectCommand = New SqlClient.SqlCommand(strCdx2, cnnBDCntPol)
            dasCdx2 = New DataSet
            dapCdx2.Fill(dasCdx2, "tblCdx2")
            If Not dasCdx2 Is Nothing Then
                davCdx2 = New DataView
                davCdx2 = dasCdx2.Tables("tblCdx2").DefaultView
                grdCdx2.DataSource = davCdx2
            End If
        Catch Mierror As Exception
            MessageBox.Show(Mierror.Message.ToString)
        Finally
            dapCdx2.Dispose()
            dasCdx2.Dispose()
            cnnBDCntPol.Close()
            cnnBDCntPol.Dispose()
        End Try
        grdCdx2.CaptionBackColor = Color.Orange
    End Sub
    ''' <summary>
    ''' Returns an empty string when the accounting database opens, or when the shared connection is
    ''' already open, and the exception message otherwise.
    ''' </summary>
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", _
                                    Optional ByVal Password As String = "", _
                                    Optional ByVal DataSource As String = "") _
                                        As String
        If cnnBDCnt.State <> ConnectionState.Open Then
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                PruebaConexion_BDCnt = ""
            Catch ex As Exception
                PruebaConexion_BDCnt = ex.Message
            Finally
                ' A successful test also closes the connection, so later helpers open it again
                ' themselves.
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
        Else
            PruebaConexion_BDCnt = ""
        End If
    End Function
    ''' <summary>
    ''' Applies three checks in order, and a later one can override an earlier one: the connection
    ''' test, the audited-month flag and the manual switch in modVecCxc. The final staCnx is copied
    ''' to modStaCnx, which Inicializa_Registro reads.
    ''' </summary>
    Private Sub Conexion_a_Contabilidad()
        'Verifica si hay conexion a la BD de Contabilidad
        If PruebaConexion_BDCnt("", "", "") <> "" Then
            'Sin conexion
            lblMsgBD.ForeColor = System.Drawing.Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " + modstrBDCnt + " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." + Chr(13) + "Sin conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada.  " + Chr(13) + modstrBDCnt)
            staCnx = "0"
            modIntCnx = 0 : mIntCnt = 0
            lblBDCnt.ForeColor = System.Drawing.Color.Red
        Else
            'Con conexion
            lblMsgBD.ForeColor = System.Drawing.Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " + modstrBDCnt + " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." + Chr(13) + "Con conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Activada.  " + Chr(13) + modstrBDCnt)
            staCnx = "1"
            modIntCnx = 1 : mIntCnt = 1
            lblBDCnt.ForeColor = System.Drawing.Color.Green
            ' This runs only on a successful connection; otherwise modVecAud keeps whatever value
            ' it already had.
            Leer_ParametrosCnt()
            ' modVecAud holds one character per position, and the character at position modMesOpe
            ' decides. With modMesOpe 3 and modVecAud starting "001", the third character is "1",
            ' so the interface is switched off.
            If Mid(modVecAud, modMesOpe, 1) = "1" Then
                'Material auditado, se bloquea acceso a contabilidad
                lblMsgBD.ForeColor = System.Drawing.Color.Red
                lblMsgBD.Text = "Interfase a Contabilidad Inactivada. a " + modstrBDCnt + " sin conexión."
                ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." + Chr(13) + "Si hay conexión a la Base de Datos, " + Chr(13) + "pero no se permiten movimientos porque" + Chr(13) + "el mes contable está auditado.")
                ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada. Mes auditadol. " + Chr(13) + modstrBDCnt)
                staCnx = "0"
                modIntCnx = 0 : mIntCnt = 0
                lblBDCnt.ForeColor = System.Drawing.Color.Red
            End If
        End If
        'VecCxc(1) = 0 ==> El cliente tiene la opcion de no afectar la conta
        If Mid(modVecCxc, 1, 1) = "0" Then
            lblMsgBD.ForeColor = System.Drawing.Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " + modstrBDCnt + " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." + Chr(13) + "La conexión a la Base de Datos está " + Chr(13) + "inactivada en forma manual." + Chr(13) + "Opción en parámetros.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada. Manual. " + Chr(13) + modstrBDCnt)
            staCnx = "0"
            modIntCnx = 0 : mIntCnt = 0
            lblBDCnt.ForeColor = System.Drawing.Color.Red
        End If
        modStaCnx = staCnx
    End Sub
    ''' <summary>
    ''' Reads the CntPrm row for strClaveCnt and copies column 2 into modVecAud. bolExisteRegistro
    ''' becomes True only when that read succeeds; with no row, modVecAud is left as it was.
    ''' </summary>
    Private Sub Leer_ParametrosCnt()
        Try
            bolExisteRegistro = False
            'Abre la base de datos de contabilidad: Parametros
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            'Lee el registro de parametros
            strPrm = "SELECT * FROM CntPrm WHERE CntPrm_Cve = " + PreparaStr(strClaveCnt)
            cmdCnt = New SqlCommand(strPrm, cnnBDCnt)
            dapCnt.SelectCommand = New SqlClient.SqlCommand(strPrm, cnnBDCnt)
            darCnt = cmdCnt.ExecuteReader
            If darCnt.HasRows Then
                If darCnt.Read Then
                    Try
                        modVecAud = darCnt.GetString(2)
                        bolExisteRegistro = True
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCnt.Dispose()
            dapCnt.Dispose()
            If darCnt IsNot Nothing Then darCnt.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sets UltDia from intMes and modAno; a month outside 1 to 12 leaves UltDia unchanged.
    ''' </summary>
    Private Sub Calcular_UltDia()
        '*** Calcula el 1o de mes y el ultimo del mes
        Select Case intMes
            Case 1, 3, 5, 7, 8, 10, 12
                UltDia = 31
            Case 4, 6, 9, 11
                UltDia = 30
            Case 2
                ' Testing the year minus 1900 by 4 is the same as testing the year, because 1900
                ' is a multiple of 4. A non-numeric modAno gives Val 0, and -1900 Mod 4 is 0, so
                ' February gets 29.
                If (Val(modAno) - 1900) Mod 4 = 0 Then
                    'Para los bisiestos
                    UltDia = 29
                Else
                    UltDia = 28
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Looks up the CxcDoc row whose document equals strClave and returns column 12 in modErp,
    ''' which is empty when there is no row or the value is null.
    ''' </summary>
    Private Sub Leer_ModErp()
        modErp = ""
        Try
            cnnBDCxcPol.ConnectionString = modstrcnnBDCxc
            cnnBDCxcPol.Open()
            strPol = "SELECT * FROM CxcDoc WHERE CxcDoc_Doc = @Doc"
            cmdPol = New SqlCommand(strPol, cnnBDCxcPol)
            ' Appending "" turns a Nothing strClave into an empty string before it is bound as the
            ' parameter.
            cmdPol.Parameters.AddWithValue("@Doc", strClave & "")
            dapPol.SelectCommand = New SqlClient.SqlCommand(strPol, cnnBDCxcPol)
            dapPol.SelectCommand.Parameters.AddWithValue("@Doc", strClave & "")
            darPol = cmdPol.ExecuteReader
            If darPol.HasRows Then
                If darPol.Read() Then
                    Try
                        modErp = darPol.GetString(12)
                    Catch ex As Exception
                        modErp = ""
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdPol.Dispose()
            dapPol.Dispose()
            If darPol IsNot Nothing Then darPol.Close()
            cnnBDCxcPol.Close()
            cnnBDCxcPol.Dispose()
        End Try
    End Sub
    '** Aqui es donde se fija el rango de fechas a
    '** mostrar y resalta en el grid el ultimo mes
    Private Sub Limite_Fechas()
        ' Sets both pickers to the earliest CxcCdx_Fec and latest CxcCdx_Ven, keeps them in
        ' datFecha1 and datFecha2, and limits both pickers to that span.
        Try
            cnnBDCxcFec.ConnectionString = modstrcnnBDCxc
            cnnBDCxcFec.Open()
            strFec = "SELECT MIN(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                ' On an empty table MIN returns DBNull, the assignment throws, and today's date is
                ' used instead.
                dtpFechaIni.Value = cmdFec.ExecuteScalar
                datFecha1 = dtpFechaIni.Value
            Catch ex As Exception
                dtpFechaIni.Value = Today.Date
                datFecha1 = Today.Date
            End Try
            strFec = "SELECT MAX(CxcCdx_Ven) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                dtpFechaFin.Value = cmdFec.ExecuteScalar
                datFecha2 = dtpFechaFin.Value
            Catch ex As Exception
                dtpFechaFin.Value = Today.Date
                datFecha2 = Today.Date
            End Try
            ' Any exception while setting these bounds is discarded by the empty outer Catch,
            ' leaving the remaining bounds unset.
            dtpFechaIni.MinDate = dtpFechaIni.Value
            dtpFechaIni.MaxDate = dtpFechaFin.Value
            dtpFechaFin.MinDate = dtpFechaIni.Value
            dtpFechaFin.MaxDate = dtpFechaFin.Value
        Catch ex As Exception
        Finally
            cnnBDCxcFec.Close()
            cnnBDCxcFec.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Rejects the edit when the movement type in txtTip is unknown to Leer_Tip, or when strCveGpoX
    ''' differs from strCveGpo. The error is shown on txtTip through ErrorProv and is cleared once
    ''' each check passes.
    ''' </summary>
    Private Function ValidaCampos() As Boolean
        strTipMov = txtTip.Text
        Leer_Tip()
        If Not bolExisteTip Then
            Beep()
            ErrorProv.SetError(txtTip, "No existe el tipo de cargo o abono")
            txtTip.Focus()
            Return False
        Else
            ErrorProv.SetError(txtTip, "")
        End If
        If strCveGpoX <> strCveGpo Then
            Beep()
            ErrorProv.SetError(txtTip, "La modificación, debe ser del mismo grupo")
            txtTip.Focus()
            Return False
        Else
            ErrorProv.SetError(txtTip, "")
        End If
        Return True
    End Function
End Class
End Namespace
