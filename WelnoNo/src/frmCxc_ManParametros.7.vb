' Loads the accounts-receivable parameter row for the key in strClavePrm from the CxcPrm table
' into module-level variables, shows those values on the form's controls, and can run whatever SQL
' statement strDatos holds. Leer_Parametros must run before Exhibe_parametros, because the display
' routine reads only the module variables that the loader sets or defaults. bolExisteRegistro
' tells the caller whether a row was found. Each column is read inside its own Try, so a null or
' mistyped column falls back to a default value instead of stopping the load. The routines share
' cnnBDCxc and open and dispose it within each call.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Namespace WelnoNo
Partial Public Class frmCxc_ManParametros
    Inherits System.Windows.Forms.Form

#Region " Rutinas "

    ''' <summary>
    ''' Columns are read by ordinal position, not by name, so adding or reordering columns in CxcPrm
    ''' shifts every value after the change. Indexes 16, 18 and 27 to 39 are never read here.
    ''' </summary>
    Private Sub Leer_Parametros()
        Try
            ' Cleared first so that a failed query, or a key with no row, leaves the flag False
            ' for the caller.
            bolExisteRegistro = False
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            ' The key goes through PreparaStr before it is joined into the SQL text. No parameters
            ' are used.
            strPrm = "SELECT * FROM CxcPrm WHERE CxcPrm_Cve = " & PreparaStr(strClavePrm)
            cmdCxc = New SqlCommand(strPrm, cnnBDCxc)
            dapCxc.SelectCommand = New SqlCommand(strPrm, cnnBDCxc)
            darCxc = cmdCxc.ExecuteReader()
            ' Only the first matching row is used. When there is no row, the module variables keep
            ' whatever values they held before.
            If darCxc.HasRows Then
                If darCxc.Read Then
                    Try
                        modMesOpe = darCxc.GetString(1)

                        ' Left-pads the month to two digits: "3 " trims to "3", StrDup(1,"0")
                        ' gives "0", and the result is "03". A value longer than two characters
                        ' gives StrDup a negative count, which throws, so the Catch sets it to
                        ' "01". A null column also ends up as "01".
                        modMesOpe = StrDup(2 - Len(modMesOpe.Trim), "0") & modMesOpe.Trim
                    Catch ex As Exception
                        modMesOpe = "01"
                    End Try
                    Try
                        modVecCxc = darCxc.GetString(2)
                    Catch ex As Exception
                        ' The default is 100 zeros, so every position that Exhibe_parametros tests
                        ' reads "0" and every flag control shows unchecked.
                        modVecCxc = StrDup(100, "0")
                    End Try
                    ' strVecSeg takes its copy after the fallback, so it holds either the stored
                    ' vector or the all-zero default.
                    strVecSeg = modVecCxc

                    Try
                        modintDigDoc = darCxc.GetInt32(3)
                    Catch ex As Exception
                        modintDigDoc = 8
                    End Try

                    Try
                        decTca = darCxc.GetDecimal(4)
                    Catch ex As Exception
                        decTca = 1
                    End Try
                    ' modTca mirrors decTca, including the default of 1 when the column can't be
                    ' read as a decimal.
                    modTca = decTca

                    Try
                        modstrGpo = darCxc.GetString(5)
                    Catch ex As Exception
                        modstrGpo = ""
                    End Try
                    Try
                        modstrSel = darCxc.GetString(6)
                    Catch ex As Exception
                        modstrSel = ""
                    End Try
                    Try
                        modintSigno = darCxc.GetInt32(7)
                    Catch ex As Exception
                        modintSigno = 0
                    End Try
                    Try
                        moddecImp = darCxc.GetDecimal(8)
                    Catch ex As Exception
                        moddecImp = 0
                    End Try
                    Try
                        modForEdoCta = darCxc.GetString(9)
                    Catch ex As Exception
                        modForEdoCta = "000"
                    End Try

                    Try
                        modBanco = darCxc.GetString(10).Trim
                    Catch ex As Exception
                        modBanco = "01"
                    End Try


                    Try
                        modPolCar = darCxc.GetString(11).Trim
                    Catch ex As Exception
                        modPolCar = "CC"
                    End Try
                    Try
                        modPolAbo = darCxc.GetString(12).Trim
                    Catch ex As Exception
                        modPolAbo = "PI"
                    End Try
                    Try
                        modCtaIva = darCxc.GetString(13).Trim
                    Catch ex As Exception
                        modCtaIva = ""
                    End Try
                    Try
                        modNomCtaIva = darCxc.GetString(14).Trim
                    Catch ex As Exception
                        modNomCtaIva = ""
                    End Try
                    Try
                        modPiva = darCxc.GetDecimal(15)
                    Catch ex As Exception
                        modPiva = 0
                    End Try
                    Try
                        ' Index 16 is skipped. modForRec falls back to "000", the same default as
                        ' modForEdoCta.
                        modForRec = darCxc.GetString(17)
                    Catch ex As Exception
                        modForRec = "000"
                    End Try

                    Try
                        modCtaIva2 = darCxc.GetString(19).Trim
                    Catch ex As Exception
                        modCtaIva2 = ""
                    End Try
                    Try
                        modNomCtaIva2 = darCxc.GetString(20).Trim
                    Catch ex As Exception
                        modNomCtaIva2 = ""
                    End Try
                    Try
                        modClaveLicenciaAlt = darCxc.GetString(21).Trim
                    Catch ex As Exception
                        modClaveLicenciaAlt = ""
                    End Try

                    ' The operations database name is "BDOpe_" plus the alternate licence key when
                    ' one is stored, otherwise modClaveLicencia, then "_" and modAno. An empty or
                    ' null column 21 keeps the normal licence.
                    If modClaveLicenciaAlt = "" Then _
                        modstrBDOpe = "BDOpe_" & modClaveLicencia & "_" & modAno _
                    Else modstrBDOpe = "BDOpe_" & modClaveLicenciaAlt & "_" & modAno
                    ' The connection string is rebuilt on every successful load, so it always
                    ' points at the catalog chosen just above. POOLING=FALSE makes each open
                    ' create its own physical connection.
                    modstrcnnBDOpe = "Data Source=" & modSvrSql & ";" & _
                        "User ID=sa;Password=" & modPswSql & ";" & _
                        "Initial Catalog=" & modstrBDOpe & ";POOLING=FALSE"

                    Try
                        modNumLoc = darCxc.GetString(22)
                    Catch ex As Exception
                        modNumLoc = ""
                    End Try
                    Try
                        modNomLoc = darCxc.GetString(23)
                    Catch ex As Exception
                        modNomLoc = ""
                    End Try
                    Try
                        modPathUrl = darCxc.GetString(24)
                    Catch ex As Exception
                        modPathUrl = ""
                    End Try

                    Try
                        modCtaAnt = darCxc.GetString(25).Trim
                    Catch ex As Exception
                        modCtaAnt = ""
                    End Try
                    Try
                        modNomCtaAnt = darCxc.GetString(26).Trim
                    Catch ex As Exception
                        modNomCtaAnt = ""
                    End Try
                    Try
                        ' Jumps straight to index 40. A table with fewer columns raises an
                        ' exception here, which the Catch turns into an empty value.
                        mInstRfc = darCxc.GetString(40).Trim
                    Catch ex As Exception
                        mInstRfc = ""
                    End Try
                    ' Set only after every column has been read or defaulted.
                    bolExisteRegistro = True
                End If
            End If
        Catch ex As Exception
            ' An error in opening, the query or the reader is shown to the user, and
            ' bolExisteRegistro stays False.
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The reader is closed before the connection. Disposing cnnBDCxc clears its connection
            ' string, which is why every routine assigns ConnectionString again before Open.
            cmdCxc.Dispose()
            dapCxc.Dispose()
            If darCxc IsNot Nothing Then darCxc.Close()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Each 1-based position of modVecCxc drives one control, which is checked when that character
    ''' is "1". Mid past the end of a short string returns "", so those controls show unchecked.
    ''' Position 22 is not shown.
    ''' </summary>
    Private Sub Exhibe_parametros()
        txtDig.Text = Format(modintDigDoc, "00")

        If VB.Mid(modVecCxc, 1, 1) = "1" Then
            chkIntCnt.Checked = True
        Else
            chkIntCnt.Checked = False
        End If

        If VB.Mid(modVecCxc, 2, 1) = "1" Then
            chkExhEdoCta.Checked = True
        Else
            chkExhEdoCta.Checked = False
        End If

        ' Position 3 chooses between the two radio buttons. Any character other than "1",
        ' including an empty one, selects rad2.
        If VB.Mid(modVecCxc, 3, 1) = "1" Then
            rad1.Checked = True
            rad2.Checked = False
        Else
            rad1.Checked = False
            rad2.Checked = True
        End If

        If VB.Mid(modVecCxc, 4, 1) = "1" Then
            chkExhRec.Checked = True
        Else
            chkExhRec.Checked = False
        End If

        If VB.Mid(modVecCxc, 5, 1) = "1" Then
            chkBorPol.Checked = True
        Else
            chkBorPol.Checked = False
        End If

        If VB.Mid(modVecCxc, 6, 1) = "1" Then
            chkCancPol.Checked = True
        Else
            chkCancPol.Checked = False
        End If

        If VB.Mid(modVecCxc, 7, 1) = "1" Then
            chkNoBorDocPag.Checked = True
        Else
            chkNoBorDocPag.Checked = False
        End If

        If VB.Mid(modVecCxc, 8, 1) = "1" Then
            chkAplIva.Checked = True
        Else
            chkAplIva.Checked = False
        End If

        If VB.Mid(modVecCxc, 9, 1) = "1" Then
            chkPagCom.Checked = True
        Else
            chkPagCom.Checked = False
        End If

        If VB.Mid(modVecCxc, 10, 1) = "1" Then
            chkImpPol.Checked = True
        Else
            chkImpPol.Checked = False
        End If

        If VB.Mid(modVecCxc, 11, 1) = "1" Then
            chkImpRec.Checked = True
        Else
            chkImpRec.Checked = False
        End If

        If VB.Mid(modVecCxc, 12, 1) = "1" Then
            chkPagMay.Checked = True
        Else
            chkPagMay.Checked = False
        End If

        If VB.Mid(modVecCxc, 13, 1) = "1" Then
            chkPagMul.Checked = True
        Else
            chkPagMul.Checked = False
        End If

        If VB.Mid(modVecCxc, 14, 1) = "1" Then
            chkLey.Checked = True
        Else
            chkLey.Checked = False
        End If

        If VB.Mid(modVecCxc, 15, 1) = "1" Then
            chkNoNom.Checked = True
        Else
            chkNoNom.Checked = False
        End If

        If VB.Mid(modVecCxc, 16, 1) = "1" Then
            chkSolNum.Checked = True
        Else
            chkSolNum.Checked = False
        End If

        If VB.Mid(modVecCxc, 17, 1) = "1" Then
            chkNoCalc.Checked = True
        Else
            chkNoCalc.Checked = False
        End If

        If VB.Mid(modVecCxc, 18, 1) = "1" Then
            chkNoCnt.Checked = True
        Else
            chkNoCnt.Checked = False
        End If

        If VB.Mid(modVecCxc, 19, 1) = "1" Then
            chkUnaPol.Checked = True
        Else
            chkUnaPol.Checked = False
        End If

        If VB.Mid(modVecCxc, 20, 1) = "1" Then
            chkJr.Checked = True
        Else
            chkJr.Checked = False
        End If

        If VB.Mid(modVecCxc, 21, 1) = "1" Then
            chkRegTod.Checked = True
        Else
            chkRegTod.Checked = False
        End If

        ' Position 22 is skipped, so position 23 maps to chkHabAnt.
        If VB.Mid(modVecCxc, 23, 1) = "1" Then
            chkHabAnt.Checked = True
        Else
            chkHabAnt.Checked = False
        End If

        If VB.Mid(modVecCxc, 24, 1) = "1" Then
            chkHabCapIva.Checked = True
        Else
            chkHabCapIva.Checked = False
        End If

        If VB.Mid(modVecCxc, 25, 1) = "1" Then
            chkNoValFolFis.Checked = True
        Else
            chkNoValFolFis.Checked = False
        End If

        If VB.Mid(modVecCxc, 26, 1) = "1" Then
            chkEmaZon.Checked = True
        Else
            chkEmaZon.Checked = False
        End If

        If VB.Mid(modVecCxc, 27, 1) = "1" Then
            chkNoTotEdoCta.Checked = True
        Else
            chkNoTotEdoCta.Checked = False
        End If

        If VB.Mid(modVecCxc, 28, 1) = "1" Then
            chkNoMov.Checked = True
        Else
            chkNoMov.Checked = False
        End If

        If VB.Mid(modVecCxc, 29, 1) = "1" Then
            chkHabRec.Checked = True
        Else
            chkHabRec.Checked = False
        End If

        If VB.Mid(modVecCxc, 30, 1) = "1" Then
            chkEsp.Checked = True
        Else
            chkEsp.Checked = False
        End If

        If VB.Mid(modVecCxc, 31, 1) = "1" Then
            chkActNom.Checked = True
        Else
            chkActNom.Checked = False
        End If

        If VB.Mid(modVecCxc, 32, 1) = "1" Then
            chkFiltro.Checked = True
        Else
            chkFiltro.Checked = False
        End If

        ' This second assignment replaces the "00" text set at the top. With "##0", 8 displays as
        ' "8" and 12 as "12".
        txtDig.Text = Format(modintDigDoc, "##0")
        ' Four decimals with thousands separators, so the default rate of 1 displays as "1.0000".
        txtTca.Text = Format(modTca, "#,##0.0000")
        txtGpo.Text = modstrGpo
        txtSel.Text = modstrSel
        ' The sign value is used directly as a list index. A value outside the combo's item range
        ' throws, and nothing in this routine catches it.
        cmbSigno.SelectedIndex = modintSigno
        txtImp.Text = Format(moddecImp, "#,##0.00")
        txtForFac.Text = modForEdoCta
        txtRec.Text = modForRec
        txtBan.Text = modBanco

        ' Leer_Banco is expected to set bolExisteBan for the code in txtBan. A missing bank gets
        ' an error icon and a beep, and a found bank has its error text cleared.
        Leer_Banco()
        If bolExisteBan = False Then
            ErrorProv.SetError(txtBan, "No existe el Banco")
            Beep()
        Else
            ErrorProv.SetError(txtBan, "")
        End If

        txtPolCar.Text = modPolCar
        txtPolAbo.Text = modPolAbo

        ' An account is split into 4-character groups separated by one character at positions 5,
        ' 10 and 15, so its trimmed length of 4, 9, 14 or 19 gives 1 to 4 groups. For example,
        ' "1105-0001" has length 9, so it fills txtCc1 with "1105" and txtCc2 with "0001". Any
        ' other length, including empty, leaves the boxes and the label as they were.
        Try
            Select Case Len(modCtaIva.Trim)
                Case 4
                    txtCc1.Text = VB.Mid(modCtaIva, 1, 4)
                    lblDesc.Text = modNomCtaIva
                Case 9
                    txtCc1.Text = VB.Mid(modCtaIva, 1, 4)
                    txtCc2.Text = VB.Mid(modCtaIva, 6, 4)
                    lblDesc.Text = modNomCtaIva
                Case 14
                    txtCc1.Text = VB.Mid(modCtaIva, 1, 4)
                    txtCc2.Text = VB.Mid(modCtaIva, 6, 4)
                    txtCc3.Text = VB.Mid(modCtaIva, 11, 4)
                    lblDesc.Text = modNomCtaIva
                Case 19
                    txtCc1.Text = VB.Mid(modCtaIva, 1, 4)
                    txtCc2.Text = VB.Mid(modCtaIva, 6, 4)
                    txtCc3.Text = VB.Mid(modCtaIva, 11, 4)
                    txtCc4.Text = VB.Mid(modCtaIva, 16, 4)
                    lblDesc.Text = modNomCtaIva
            End Select

            ' The second IVA account uses the same 4-character grouping and length cases, with the
            ' x-suffixed controls.
            Select Case Len(modCtaIva2.Trim)
                Case 4
                    txtCc1x.Text = VB.Mid(modCtaIva2, 1, 4)
                    lblDescX.Text = modNomCtaIva2
                Case 9
                    txtCc1x.Text = VB.Mid(modCtaIva2, 1, 4)
                    txtCc2x.Text = VB.Mid(modCtaIva2, 6, 4)
                    lblDescX.Text = modNomCtaIva2
                Case 14
                    txtCc1x.Text = VB.Mid(modCtaIva2, 1, 4)
                    txtCc2x.Text = VB.Mid(modCtaIva2, 6, 4)
                    txtCc3x.Text = VB.Mid(modCtaIva2, 11, 4)
                    lblDescX.Text = modNomCtaIva2
                Case 19
                    txtCc1x.Text = VB.Mid(modCtaIva2, 1, 4)
                    txtCc2x.Text = VB.Mid(modCtaIva2, 6, 4)
                    txtCc3x.Text = VB.Mid(modCtaIva2, 11, 4)
                    txtCc4x.Text = VB.Mid(modCtaIva2, 16, 4)
                    lblDescX.Text = modNomCtaIva2
            End Select

            ' The advance account uses the same layout again, with the y-suffixed controls.
            Select Case Len(modCtaAnt.Trim)
                Case 4
                    txtCc1y.Text = VB.Mid(modCtaAnt, 1, 4)
                    lblDesY.Text = modNomCtaAnt
                Case 9
                    txtCc1y.Text = VB.Mid(modCtaAnt, 1, 4)
                    txtCc2y.Text = VB.Mid(modCtaAnt, 6, 4)
                    lblDesY.Text = modNomCtaAnt
                Case 14
                    txtCc1y.Text = VB.Mid(modCtaAnt, 1, 4)
                    txtCc2y.Text = VB.Mid(modCtaAnt, 6, 4)
                    txtCc3y.Text = VB.Mid(modCtaAnt, 11, 4)
                    lblDesY.Text = modNomCtaAnt
                Case 19
                    txtCc1y.Text = VB.Mid(modCtaAnt, 1, 4)
                    txtCc2y.Text = VB.Mid(modCtaAnt, 6, 4)
                    txtCc3y.Text = VB.Mid(modCtaAnt, 11, 4)
                    txtCc4y.Text = VB.Mid(modCtaAnt, 16, 4)
                    lblDesY.Text = modNomCtaAnt
            End Select
        Catch ex As Exception

        End Try

        ' The IVA rate is shown with four decimals, the same format as the exchange rate.
        txtIva.Text = Format(modPiva, "#,##0.0000")
        txtLicAlt.Text = modClaveLicenciaAlt
        lblNumLoc.Text = modNumLoc
        lblNombreLoc.Text = modNomLoc
        txtInstRfc.Text = mInstRfc
    End Sub
    ''' <summary>
    ''' Runs the statement in strDatos as a non-query and ignores the affected-row count, so
    ''' strDatos must be fully built before this is called. Failures are only shown in a message
    ''' box, and the caller gets no indication of success.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCxc)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' As in Leer_Parametros, the connection is closed and disposed after each run, so the
            ' next routine sets the connection string again before opening.
            cmdDatos.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try

    End Sub

#End Region

End Class
End Namespace
