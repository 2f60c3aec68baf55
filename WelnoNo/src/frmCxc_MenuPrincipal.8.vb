' Handles several main-menu commands, each showing its dialog modally behind a wait cursor, and
' reads license and server settings from a parameter table. The year-end closing handler depends
' on shared state. It resets mCieAnu, runs its dialog, normalizes the operating month and
' refreshes the month label, then shuts the menu down when mCieAnu comes back as 1.
' Leer_Instancias opens its own connection, reads the PdvPrm row keyed "0001", and fills shared
' license and server fields.
Imports System.Data.SqlClient
Namespace WelnoNo
Partial Public Class frmCxc_MenuPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub ConsultarSeguridadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConsultarSeguridadToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmSeguridad As New frmCxc_ConsultarSeguridad
        frmSeguridad.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BorrarSeguridadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BorrarSeguridadToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmBorrarSeguridad As New frmCxc_BorrarSeguridad
        frmBorrarSeguridad.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub CierreAnualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CierreAnualToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmCApertura As New frmCxc_ManCieAnu
        ' Reset before the dialog runs so the shutdown check below reacts only to a value set
        ' during this closing, not one left from an earlier run.
        mCieAnu = 0
        frmCApertura.ShowDialog()
        lblNomMes.Text = modNomMes
        ' Left-pads the month to two digits before the name and last-day routines use it, so "3"
        ' becomes "03" and "12" is unchanged; a value longer than two characters gives StrDup a
        ' negative count, which throws.
        modMesOpe = StrDup(2 - Len(modMesOpe.Trim), "0") & modMesOpe.Trim
        Call Nombre_Mes()
        Call Calcular_UltDia()
        lblNomMes.Text = modNomMes
        Cursor.Current = Cursors.Default
        ' After a completed year-end closing, the menu hides, the final dialog is shown modally and
        ' then the menu closes, which ends the program.
        If mCieAnu = 1 Then
            Me.Visible = False
            frmfin.ShowDialog()
            Me.Close()
        End If
    End Sub

    Private Sub AuditoriaErpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuditoriaErpToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmAudCnt As New frmCxc_ConsultarAudCnt
        frmAudCnt.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmMaiSvr As New frmCxc_ManEmail
        frmMaiSvr.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Leer_Instancias()
        Try
            ' Only these four fields are cleared, so if no row is found they end empty while
            ' strLicOpe, strLicRfc, strSvrRfc and strSvrOpe keep their earlier values.
            strLicCnt = ""
            strLicCxc = ""
            strSvrCxc = ""
            strSvrCnt = ""
            cnnBDPdv.ConnectionString = modstrcnnBDPdv
            cnnBDPdv.Open()
            strPdv = "SELECT * FROM PdvPrm" _
                   & " WHERE PdvPrm_Cve = " & PreparaStr("0001")
            cmdPdv = New SqlCommand(strPdv, cnnBDPdv)
            dapPdv.SelectCommand = New SqlCommand(strPdv, cnnBDPdv)
            darPdv = cmdPdv.ExecuteReader
            If darPdv.HasRows Then
                If darPdv.Read Then
                    Try
                        ' Column 75 holds a fixed-position string; if reading it fails, for
                        ' example on a null, 90 spaces are used so every slice below trims to an
                        ' empty code.
                        mVecLic = darPdv.GetString(75)
                    Catch ex As Exception
                        mVecLic = StrDup(90, " ")
                    End Try
                    Try
                        ' Each code is a six-character slice at a fixed position (31, 61, 19, 13),
                        ' and Mid returns an empty string when the text is shorter than the start,
                        ' so a short value yields empty codes rather than an error.
                        strLicCxc = Mid(mVecLic, 31, 6).Trim
                    Catch ex As Exception
                        strLicCxc = ""
                    End Try
                    Try
                        strLicCnt = Mid(mVecLic, 61, 6).Trim
                    Catch ex As Exception
                        strLicCnt = ""
                    End Try
                    Try
                        strLicOpe = Mid(mVecLic, 19, 6).Trim
                    Catch ex As Exception
                        strLicOpe = ""
                    End Try
                    Try
                        strLicRfc = Mid(mVecLic, 13, 6).Trim
                    Catch ex As Exception
                        strLicRfc = ""
                    End Try
                    Try
                        ' Server names come from fixed column ordinals, so the column order of
                        ' PdvPrm must stay as it is; a failed read leaves only its own field empty
                        ' and the rest continue.
                        strSvrRfc = darPdv.GetString(42).Trim
                    Catch ex As Exception
                        strSvrRfc = ""
                    End Try
                    Try
                        strSvrOpe = darPdv.GetString(49).Trim
                    Catch ex As Exception
                        strSvrOpe = ""
                    End Try
                    Try
                        strSvrCxc = darPdv.GetString(69).Trim
                    Catch ex As Exception
                        strSvrCxc = ""
                    End Try
                    Try
                        strSvrCnt = darPdv.GetString(92).Trim
                    Catch ex As Exception
                        strSvrCnt = ""
                    End Try
                End If
            End If
        Catch ex As Exception
            ' A connection or query failure is shown and swallowed, so callers go on with whatever
            ' fields were already set.
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' Cleanup runs on success or failure, and the reader is closed before the connection
            ' it reads from.
            If cmdPdv IsNot Nothing Then cmdPdv.Dispose()
            dapPdv.Dispose()
            If darPdv IsNot Nothing Then darPdv.Close()
            cnnBDPdv.Close()
            cnnBDPdv.Dispose()
        End Try
    End Sub

End Class
End Namespace
