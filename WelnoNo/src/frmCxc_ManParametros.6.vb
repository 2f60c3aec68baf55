' Windows form for entering receivables parameters. Loading runs a fixed sequence of connection,
' parameter and display routines, then gives focus to the first entry box. Each box limits the
' keys it accepts, uses Enter or Down to move forward and Up or Escape to move back, and checks
' its value once it is full: codes are looked up in database tables, and layout numbers are
' checked against report files under strPF. The lookup routines report through shared flags such
' as bolExisteGpo and bolExisteSel, so each must run before its flag is read. Menu lookups open a
' modal dialog and read the chosen code back from a shared module value.
Imports System.Data.SqlClient
Namespace WelnoNo
Partial Public Class frmCxc_ManParametros
    Inherits System.Windows.Forms.Form

#Region " Declaraciones "
    'Conexiones a bases de datos

    'Declaración para llenar de RFCs al form

    'Declaraciones para documento


#End Region

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

#Region " Eventos "

    ''' <summary>
    ''' Runs the form's startup steps in the order written, then sizes, centres and decorates the
    ''' form.
    ''' </summary>
    Private Sub frmPru_Parametros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' strPF becomes the root folder for the statement and receipt paths built later. On AMD64
        ' the 32-bit Program Files folder is used; a 32-bit process on 64-bit Windows reports x86
        ' here, and its programfiles variable already points to that same folder.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If


        intColor = 0
        Conexion_a_Contabilidad()
        Conexion_a_Cxc()
        Leer_Parametros()
        Exhibe_parametros()

        Consultar_Locs()

        Verifica_botones()

        '\\**********Resize Form***********

        Dim mRF As New claseResizeForm
        ' mWidht and mHeight are passed in unchanged; their values come from outside this method.
        Call mRF.ResizeForm(Me, mWidht, mHeight)

        '\\*********************************

        CenterToScreen()

        Dim Logo As New claseLogoSierra
        Logo.clase_ExhibeLogo()
        ' Logo and icon failures are swallowed separately so that a missing image never stops the
        ' form from opening.
        Try
            PicLogo.Image = Logo.clase_picLogo1c
        Catch ex As Exception

        End Try

        Try
            Me.Icon = Logo.clase_icon
        Catch ex As Exception

        End Try

        ' txtDig is the first box in the entry sequence, so it receives focus once loading is
        ' done.
        txtDig.Focus()

    End Sub

#End Region

#Region " Rutinas "

    ''' <summary>
    ''' Sets bolExiste to True only when a CxcDoc row exists for strCveCdx followed by "01". The
    ''' command runs on cnnBDCxcDoc but nothing here opens that connection, so it must already be
    ''' open. On any error the message is shown and bolExiste stays False.
    ''' </summary>
    Private Sub Leer_Documento()
        bolExiste = False
        Try
            strDoc = "SELECT * FROM CxcDoc WHERE CxCDoc_Cve = " & PreparaStr(strCveCdx + "01")
            cmdDoc = New SqlCommand(strDoc, cnnBDCxcDoc)
            dapDoc.SelectCommand = New SqlCommand(strDoc, cnnBDCxcDoc)
            darDoc = cmdDoc.ExecuteReader

            ' Only the first row matters, because any matching row is enough to mark the document
            ' as existing.
            If darDoc.HasRows Then
                If darDoc.Read Then
                    bolExiste = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' The reader is closed in Finally so the shared connection is free for the next
            ' command, even after an error.
            cmdDoc.Dispose()
            dapDoc.Dispose()
            If darDoc IsNot Nothing Then darDoc.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fills dasRfc from vwRfcFacturas, opening its own connection each time, and exposes the
    ''' result through datRfc and the default view in davRfc.
    ''' </summary>
    Private Sub Exhibe_Facturas()
        Try
            cnnBDRfc.ConnectionString = modstrcnnBDRfc
            cnnBDRfc.Open()


            ' The filter values are quoted, so the server compares them against '1' and '0' as
            ' literals.
            strRfc = "SELECT * FROM vwRfcFacturas WHERE aCreCon = '1' AND aFolioNota > '0' AND aSubTotal > '0' "
            dapRfc.SelectCommand = New SqlCommand(strRfc, cnnBDRfc)
            dasRfc = New DataSet
            dapRfc.Fill(dasRfc, "tblRfc")
            datRfc = dasRfc.Tables("tblRfc")
            If dasRfc Is Nothing Then

            Else
                davRfc = New DataView
                ' davRfc is replaced with the table's DefaultView, so the DataView created on the
                ' line above is not kept.
                davRfc = dasRfc.Tables("tblRfc").DefaultView

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Cleanup runs even after a failure; the connection string is set again on each call,
            ' so the connection object can be opened again later.
            dapRfc.Dispose()
            dasRfc.Dispose()
            cnnBDRfc.Close()
            cnnBDRfc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Shows the progress bar and resets it to run from 0 to intMax in steps of one, so intMax must
    ''' be set before this is called.
    ''' </summary>
    Private Sub Parametros_ProgressBar()
        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1

    End Sub
#End Region


    ''' <summary>
    ''' Converts the exchange-rate text to decTca. Text that cannot be converted becomes 0: for
    ''' example, "1.2.3" passes the key filter but fails conversion. The result is shown with four
    ''' decimals and a thousands separator, so 1234.5 appears as 1,234.5000, and focus returns to
    ''' txtDig.
    ''' </summary>
    Private Sub txtTca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTca.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decTca = txtTca.Text
            Catch ex As Exception
                decTca = 0
            End Try
            txtTca.Text = Format(decTca, "#,##0.0000")
            txtDig.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter, Tab and Escape are swallowed here so they are never inserted into the box. Navigation
    ''' happens in KeyDown and KeyUp, which run before KeyPress.
    ''' </summary>
    Private Sub txtTca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTca.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Return
        End If
        ' Digits, control keys such as Backspace, "." and "-" are allowed anywhere and in any
        ' number. Final validity is decided by the conversion in KeyDown.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            '
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The digit count must be between 1 and 12. Blank, 0 or anything above 12 falls back to 8; for
    ''' example, typing 15 is replaced by 8. Val reads the leading digits of the text.
    ''' </summary>
    Private Sub txtDig_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDig.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Val(txtDig.Text) = 0 Or Val(txtDig.Text) > 12 Then
                txtDig.Text = 8
            End If
            ' The value is stored in modintDigDoc first, then written back with the "00" pattern
            ' before focus moves to txtTca.
            modintDigDoc = txtDig.Text
            txtDig.Text = Format(modintDigDoc, "00")
            txtTca.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Accepts only digits and control keys, so Val in KeyDown always reads a plain whole number.
    ''' </summary>
    Private Sub txtDig_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDig.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Return
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            '
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Up or Escape moves back to txtTca.
    ''' </summary>
    Private Sub txtDig_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDig.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtTca.Focus()
        End If
    End Sub

    Private Sub chkIntCnt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIntCnt.CheckedChanged
    End Sub

    ''' <summary>
    ''' The group is looked up only once the box holds MaxLength characters. Leer_Gpo must run
    ''' before bolExisteGpo is read, because it resets the flag and then sets it. On a miss, focus
    ''' stays here with an error mark; on a hit, focus moves to txtSel.
    ''' </summary>
    Private Sub txtGpo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        If Len(txtGpo.Text) = txtGpo.MaxLength Then
            Leer_Gpo()
            If Not bolExisteGpo Then
                Beep()
                ErrorProv.SetError(txtGpo, "No existe el grupo")
                txtGpo.Focus()
            Else
                ErrorProv.SetError(txtGpo, "")
                txtSel.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Left-pads the group code with zeros to three characters, so "7" becomes "007". That text
    ''' change raises TextChanged, which then runs the lookup if three is the box's MaxLength.
    ''' </summary>
    Private Sub txtGpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtGpo.Text) <> 0 Then
                txtGpo.Text = StrDup(3 - Len(txtGpo.Text), "0") & txtGpo.Text
            End If
        End If
    End Sub

    Private Sub txtGpo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGpo.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Return
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            '
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the group box: the lookup runs at full length, Leer_Sel sets bolExisteSel,
    ''' and on success focus moves to txtTca.
    ''' </summary>
    Private Sub txtSel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSel.TextChanged
        If Len(txtSel.Text) = txtSel.MaxLength Then
            Leer_Sel()
            If Not bolExisteSel Then
                Beep()
                ErrorProv.SetError(txtSel, "No existe la selección")
                txtSel.Focus()
            Else
                ErrorProv.SetError(txtSel, "")
                txtTca.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pads the selection code to three characters, so "12" becomes "012", which in turn raises
    ''' TextChanged.
    ''' </summary>
    Private Sub txtSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSel.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtSel.Text) <> 0 Then
                txtSel.Text = StrDup(3 - Len(txtSel.Text), "0") & txtSel.Text
            End If
        End If
    End Sub

    Private Sub txtSel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSel.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Return
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            '
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks the statement layout on disk rather than in the database.
    ''' </summary>
    Private Sub txtForFac_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtForFac.TextChanged
        If Len(txtForFac.Text) = txtForFac.MaxLength Then
            ' The statement layout file is built from the entry, e.g. "001" gives strPF &
            ' strDirZalvirio & strDirCxc & "\EdoCta001.rpt". A missing file keeps focus here.
            strArchivo = strPF & strDirZalvirio & strDirCxc & "\EdoCta" & txtForFac.Text & ".rpt"

            If System.IO.File.Exists(strArchivo) Then
                ErrorProv.SetError(txtForFac, "")
                txtRec.Focus()

            Else
                Beep()
                ErrorProv.SetError(txtForFac, "No existe estado de cuenta")
                txtForFac.Focus()

            End If

        End If
    End Sub
    ''' <summary>
    ''' Pads to three digits, so "5" becomes "005". An empty box becomes "000", and that text then
    ''' goes through the file check in TextChanged.
    ''' </summary>
    Private Sub txtForFac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtForFac.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtForFac.Text) <> 0 Then
                txtForFac.Text = StrDup(3 - Len(txtForFac.Text), "0") + txtForFac.Text
            Else
                txtForFac.Text = "000"
            End If

        End If
    End Sub

    Private Sub txtForFac_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtForFac.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Return
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            '
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Up or Escape moves back to txtSel.
    ''' </summary>
    Private Sub txtForFac_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtForFac.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtSel.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Builds the receipt layout path the same way, for example "002" gives strPF &amp;
    ''' strDirZalvirio &amp; strDirCxc &amp; "\Recibo002.rpt". The length test uses
    ''' txtForFac.MaxLength, not txtRec's.
    ''' </summary>
    Private Sub txtRec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRec.TextChanged
        If Len(txtRec.Text) = txtForFac.MaxLength Then
            strArchivo = strPF & strDirZalvirio & strDirCxc & "\Recibo" & txtRec.Text & ".rpt"

            ' Whether or not the file exists, focus moves on to txtBan; a missing file only leaves
            ' the error mark and a beep.
            If System.IO.File.Exists(strArchivo) Then
                ErrorProv.SetError(txtRec, "")
                txtBan.Focus()

            Else
                Beep()
                ErrorProv.SetError(txtRec, "No existe recibo")
                txtBan.Focus()

            End If

        End If
    End Sub
    ''' <summary>
    ''' Pads to three digits, or uses "000" when the box is empty, just as txtForFac does.
    ''' </summary>
    Private Sub txtRec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRec.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtRec.Text) <> 0 Then
                txtRec.Text = StrDup(3 - Len(txtRec.Text), "0") + txtRec.Text
            Else
                txtRec.Text = "000"
            End If
        End If
    End Sub

    Private Sub txtRec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRec.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Return
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            '
        Else
            e.Handled = True
        End If
    End Sub


    Private Sub txtRec_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRec.KeyUp
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Up Then
            txtForFac.Focus()
        End If
    End Sub

    ''' <summary>
    ''' At full length, Leer_Banco sets bolExisteBan. A missing bank keeps focus here; a found bank
    ''' moves focus to txtPolAbo.
    ''' </summary>
    Private Sub txtBan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBan.TextChanged

        If Len(txtBan.Text) = txtBan.MaxLength Then
            Leer_Banco()
            If Not bolExisteBan Then
                ErrorProv.SetError(txtBan, "No existe el Banco")
                Beep()
                txtBan.Focus()
            Else
                ErrorProv.SetError(txtBan, "")
                txtPolAbo.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Bank codes pad to two digits, so "3" becomes "03". An empty box just keeps focus.
    ''' </summary>
    Private Sub txtBan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBan.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtBan.Text) <> 0 Then
                txtBan.Text = StrDup(2 - Len(txtBan.Text), "0") + txtBan.Text
            Else
                txtBan.Focus()
            End If
        End If
    End Sub

    Private Sub txtBan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBan.KeyPress

        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Return
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            '
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Up or Escape moves back to txtRec.
    ''' </summary>
    Private Sub txtBan_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBan.KeyUp
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Up Then
            txtRec.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A full box of blanks is rejected at once. Clearing the text raises TextChanged again at
    ''' length 0, which does nothing.
    ''' </summary>
    Private Sub txtPolCar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPolCar.TextChanged

        If Len(txtPolCar.Text) = txtPolCar.MaxLength Then
            If txtPolCar.Text = "  " Then
                Beep()
                ErrorProv.SetError(txtPolCar, "No existe el tipo de póliza")
                txtPolCar.Text = ""
                txtPolCar.Focus()
            Else
                ErrorProv.SetError(txtPolCar, "")
                ' The type is looked up and stored in modPolCar only when staCnx is "1". With any
                ' other value, the code passes with no check and modPolCar is left unchanged.
                If staCnx = "1" Then
                    strTipoPol = txtPolCar.Text
                    Leer_TipPol()
                    ' The label takes whatever Leer_TipPol left in strNomTipoPol, and this happens
                    ' before the existence check.
                    lblPolCar.Text = strNomTipoPol
                    ' Upper-casing changes the text whenever lowercase was typed, so "ab" becomes
                    ' "AB". That raises TextChanged once more, and the lookup runs a second time
                    ' on the upper-case code.
                    txtPolCar.Text = txtPolCar.Text.ToUpper
                    If Not bolExisteTipPol Then
                        Beep()
                        ErrorProv.SetError(txtPolCar, "No existe el tipo de póliza")
                        txtPolCar.Text = ""
                        txtPolCar.Focus()
                    Else
                        modPolCar = txtPolCar.Text
                        ErrorProv.SetError(txtPolCar, "")
                        txtTca.Focus()
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Enter or Down moves to txtPolAbo without any check; the check happens only in TextChanged.
    ''' </summary>
    Private Sub txtPolCar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPolCar.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtPolAbo.Focus()
        End If
    End Sub


    Private Sub txtPolCar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPolCar.KeyUp
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Up Then
            txtBan.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Same rules as txtPolCar, but a valid code is stored in modPolAbo and lblPolAbo shows its
    ''' name.
    ''' </summary>
    Private Sub txtPolAbo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPolAbo.TextChanged
        If Len(txtPolAbo.Text) = txtPolAbo.MaxLength Then
            If txtPolAbo.Text = "  " Then
                Beep()
                ErrorProv.SetError(txtPolAbo, "No existe el tipo de póliza")
                txtPolAbo.Text = ""
                txtPolAbo.Focus()
            Else
                ErrorProv.SetError(txtPolAbo, "")
                If staCnx = "1" Then
                    strTipoPol = txtPolAbo.Text
                    Leer_TipPol()
                    lblPolAbo.Text = strNomTipoPol
                    txtPolAbo.Text = txtPolAbo.Text.ToUpper
                    If Not bolExisteTipPol Then
                        Beep()
                        ErrorProv.SetError(txtPolAbo, "No existe el tipo de póliza")
                        txtPolAbo.Text = ""
                        txtPolAbo.Focus()
                    Else
                        modPolAbo = txtPolAbo.Text
                        ErrorProv.SetError(txtPolAbo, "")
                        txtTca.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter or Down moves on to txtIva.
    ''' </summary>
    Private Sub txtPolAbo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPolAbo.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtIva.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Up or Escape goes back to txtBan.
    ''' </summary>
    Private Sub txtPolAbo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPolAbo.KeyUp
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Up Then
            txtBan.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Converts the text to decIva, using 0 when the text cannot be converted. It is shown with
    ''' four decimals and no thousands separator, so 16 appears as 16.0000, and focus moves to
    ''' txtTca.
    ''' </summary>
    Private Sub txtIva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIva.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decIva = txtIva.Text
            Catch ex As Exception
                decIva = 0
            End Try
            txtIva.Text = Format(decIva, "##0.0000")
            txtTca.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same key filter as txtTca: digits, control keys, "." and "-".
    ''' </summary>
    Private Sub txtIva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIva.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Return
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            '
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtIva_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIva.KeyUp
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Up Then
            txtPolAbo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The bank dialog is modal, and its choice comes back through modClaveBan. An empty value
    ''' means nothing was chosen, and focus returns to the bank box.
    ''' </summary>
    Private Sub cmnuConCatCen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuConCatCen.Click
        Dim F As New frmCxc_ConsultarBancos
        F.ShowDialog()

        If modClaveBan = "" Then
            txtBan.Focus()
            Return
        End If

        ' Setting the text raises txtBan_TextChanged, which validates the bank and may move focus.
        ' The following line then sends focus to txtTca in any case.
        txtBan.Text = modClaveBan
        txtTca.Focus()

    End Sub


    ''' <summary>
    ''' The group dialog returns its choice in modClaveGpo. Filling txtGpo raises its TextChanged
    ''' lookup before focus moves to txtSel.
    ''' </summary>
    Private Sub cmnuGpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuGpo.Click
        Dim F As New frmCxc_ConsultaGrupos

        F.ShowDialog()
        If modClaveGpo = "" Then
            txtGpo.Focus()
            Exit Sub
        End If
        txtGpo.Text = modClaveGpo
        txtSel.Focus()

    End Sub

    Private Sub mnuConSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConSel.Click
        ' modAc is reset to 0 before the selection dialog opens. The chosen code comes back in
        ' modClaveSel.
        modAc = 0
        Dim F As New frmCxc_ConsultarSelecciones

        F.ShowDialog()
        If modClaveSel = "" Then
            txtSel.Focus()
            Exit Sub
        End If
        txtSel.Text = modClaveSel
        txtForFac.Focus()
    End Sub

    ''' <summary>
    ''' Fills the debit policy type from the dialog. modPolCar is set directly here, after the
    ''' TextChanged handler raised by the assignment has already run.
    ''' </summary>
    Private Sub mnuConTipPol2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConTipPol2.Click
        Dim F As New frmCxc_ConsultarTipPol

        F.ShowDialog()
        If modClaveTipPol = "" Then
            txtPolCar.Focus()
            Exit Sub
        End If
        txtPolCar.Text = modClaveTipPol
        modPolCar = txtPolCar.Text
        txtPolAbo.Focus()


    End Sub

    ''' <summary>
    ''' Does the same for the credit policy type, storing the code in modPolAbo and moving to
    ''' txtIva.
    ''' </summary>
    Private Sub cmnuConTipPol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuConTipPol.Click
        Dim F As New frmCxc_ConsultarTipPol

        F.ShowDialog()
        If modClaveTipPol = "" Then
            txtPolAbo.Focus()
            Exit Sub
        End If
        txtPolAbo.Text = modClaveTipPol
        modPolAbo = txtPolAbo.Text
        txtIva.Focus()
    End Sub

    ''' <summary>
    ''' Opens a fresh connection to modstrcnnBDOpe on each call and reads the group whose key
    ''' matches txtGpo. It sets bolExisteGpo and lblGpo only when a row is found; no row or any
    ''' error leaves the flag False.
    ''' </summary>
    Private Sub Leer_Gpo()
        bolExisteGpo = False
        Try
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()

            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(txtGpo.Text)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader

            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        ' Column 1 holds the description. A null or non-text value causes
                        ' GetString to throw, and the description is then left blank while the
                        ' group still counts as found.
                        strGpoDes = darGpo.GetString(1).Trim
                    Catch ex As Exception
                        strGpoDes = ""
                    End Try
                    lblGpo.Text = strGpoDes
                    bolExisteGpo = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' cmdGpo is tested for Nothing because it is a field, and Open or the query text can
            ' fail before it is assigned.
            If cmdGpo IsNot Nothing Then cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Works like Leer_Gpo but against OpeSel, using txtSel. It fills lblSel and sets bolExisteSel
    ''' only when a matching row is read.
    ''' </summary>
    Private Sub Leer_Sel()
        bolExisteSel = False
        Try
            cnnBDOpeSel.ConnectionString = modstrcnnBDOpe
            cnnBDOpeSel.Open()

            strSel = "SELECT * FROM OpeSel WHERE OpeSel_Clave = " & PreparaStr(txtSel.Text)
            cmdSel = New SqlCommand(strSel, cnnBDOpeSel)
            dapSel.SelectCommand = New SqlCommand(strSel, cnnBDOpeSel)
            darSel = cmdSel.ExecuteReader

            If darSel.HasRows Then
                If darSel.Read Then
                    Try
                        ' A null or non-text description falls back to blank without undoing the
                        ' match.
                        strSelDes = darSel.GetString(1).Trim
                    Catch ex As Exception
                        strSelDes = ""
                    End Try
                    lblSel.Text = strSelDes
                    bolExisteSel = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If cmdSel IsNot Nothing Then cmdSel.Dispose()
            dapSel.Dispose()
            If darSel IsNot Nothing Then darSel.Close()
            cnnBDOpeSel.Close()
            cnnBDOpeSel.Dispose()
        End Try

    End Sub

End Class
End Namespace
