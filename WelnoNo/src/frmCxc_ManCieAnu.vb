' Performs the annual close of the receivables database. After confirmation, it loads every
' document from vwDoc and works out each one's balance from its summed movements in CxcCdx. It
' then detaches the current year's database, copies its data and log files under a name ending in
' the next year, and attaches both. The form-level fields carry state between steps:
' Asignar_conexion rebuilds the attach, detach and connection strings from modstrBDCxc, and
' Copiar_BaseDatos switches that name to the new year, so the calls must keep the order
' Proceso_CierreAnual gives them. bolCierreAnual is the one success flag that each step sets or
' clears and that the caller tests after the call. In the new database the security log is
' emptied, and documents marked as paid are deleted with their movements unless the seventh
' character of modVecCxc is "1".
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.VisualBasic

Namespace WelnoNo
Public Class frmCxc_ManCieAnu

    Private claExhibeLogo As New claseExhibeLogo

    'Para conexión con BDSEG
    Dim cnnBDSEG As New SqlConnection
    'Para conexión con BDCxc
    Dim cnnBDCxcAnt As New SqlConnection
    Dim cnnBDCxcAct As New SqlConnection
    ''' <summary>
    ''' Actualiza_Datos sets this connection's string, opens it and disposes it on every call.
    ''' Exhibe_grid, Calcular_Saldo and Borrar_DocumentosPagados open it themselves.
    ''' Actualiza_Datos2 and Calcular_DebHab expect it to be open already.
    ''' </summary>
    Dim cnnBDCxc As New SqlConnection

    Dim dapDoc As New SqlDataAdapter
    ''' <summary>
    ''' Holds table tabDoc, which Exhibe_grid fills. Calcular_Saldo writes aAbo, aSal and aSta into
    ''' its rows, and Borrar_DocumentosPagados later reads aSta from the same rows.
    ''' </summary>
    Dim dasDoc As New DataSet
    Dim cmdDoc As New SqlCommand
    Dim strDoc As String
    ''' <summary>
    ''' Only its Count is used as a loop bound. Rows are read from the table by position, which
    ''' lines up because this default view is never filtered or sorted here.
    ''' </summary>
    Dim davDoc As New DataView
    Dim datDoc As New DataTable

    Dim cmdCxc As New SqlCommand
    Dim dapCxc As New SqlDataAdapter
    Dim strCxc As String

    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String

    Dim dapCxcAnt As New SqlDataAdapter
    Dim dasCxcAnt As New DataSet
    Dim datCxcAnt As New DataTable
    Dim strCxcAnt As String
    Dim davCxcAnt As New DataView

    Dim dapTabla As New SqlDataAdapter
    Dim strTabla As String
    Dim datTabla As DataTable

    ''' <summary>
    ''' Full path of the next year's _Data.MDF file. If that file already exists, the close for that
    ''' year has been done and the process refuses to run.
    ''' </summary>
    Dim strPathBDNueva As String

    Dim dapSeguridad As New SqlDataAdapter
    Dim cmdSeguridad As New SqlCommand
    Dim strSeguridad As String
    Dim strAnos As String
    Dim strVectorAnos As String
    Dim dapAnos As New SqlDataAdapter


    ''Para ejecutar instrucciones
    Dim strBD As String
    Dim strServer As String
    Dim strCnnBD As String
    Dim strCnnBDant As String
    Dim strCnnBDnva As String
    Dim strCnnBDm As String

    Dim strConecBD As String
    Dim strConecBDant As String
    Dim strConecBDnva As String

    Dim strDesconecBD As String
    Dim strDesconecBDant As String
    Dim strDesconecBDnva As String

    Dim strAnoPasado As String
    Dim strBDAnoPasado As String

    Dim strCOnecBDactual As String

    Dim strSistema As String
    Dim strPath As String
    Dim cnnBD As New SqlConnection
    Dim cmdDatos As New SqlCommand
    Dim strDatos As String
    Dim dr1 As DataRow
    Dim dr2 As DataRow
    Dim dr3 As DataRow

    Dim intI As Integer
    Dim intJ As Integer
    Dim strCtaContab As String
    Dim strNom As String
    Dim strDes As String
    Dim strRef As String
    Dim strMay As String
    Dim decDeb As Decimal
    Dim decHab As Decimal
    Dim Respuesta As Object
    Dim strClaveParametros As String = "0001"
    Dim strVector As String
    Dim intMax As Integer
    Dim intRep As Integer
    Dim strRep As Integer
    Dim intLoc As Integer
    Dim intBor As Integer
    Dim intDoc As Integer
    Dim strBDAnt As String
    Dim strBDNva As String
    Dim strNuevoAno As String
    Dim strRepLoc As String
    ''' <summary>
    ''' Success flag for the whole close. Usuarios_conectados and Separar_BD set it to True at their
    ''' start or on success, so a call to either can overwrite an earlier failure.
    ''' </summary>
    Dim bolCierreAnual As Boolean
    Dim strVec As String

    Dim strClave As String
    Dim decSaldo As Decimal
    Dim decCar As Decimal
    Dim decAbo As Decimal
    Dim decSal As Decimal
    Dim datFecVen As Date
    Dim strClavePol As String
    Dim strTip As String
    Dim strMes As String
    Dim strFolio As String
    Dim strFechaG As String
    Dim datFecha As Date

    'Actualizar Movs
    Dim strDocA As String
    Dim strNumA As String
    Dim strCliA As String
    Dim strNomA As String
    Dim strNatA As String
    Dim strFecDoc As String
    Dim strFecVen As String
    Dim strDesA As String
    Dim strTipA As String
    Dim strPolA As String
    Dim strBanA As String
    Dim decDebA As Decimal
    Dim decHabA As Decimal
    Dim decTcaA As Decimal
    Dim datFecA As Date
    Dim datVenA As Date
    Dim intKont As Integer


    ''' <summary>
    ''' Checks for other sessions before anything else and closes the form if the user declines.
    ''' Because Me.Close does not leave the method, the resize and logo lines below still run after
    ''' it.
    ''' </summary>
    Private Sub frmCnt_CierreAnual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Carga_ParametrosImagenes()

        strVectorAnos = modVectorAnos

        lblFinProceso.Text = ""

        bolCierreAnual = False
        'Array de caracteres a ser puesto a cero en el vector de repaso
        strVec = StrDup(372, "0")
        Usuarios_conectados()
        If bolCierreAnual = False Then
            Me.Close()
        End If

        ' Value "2" is rejected here. Proceso_CierreAnual only handles 0 (local path) and 1
        ' (network share of the SQL server).
        If modCnx = "2" Then
            MessageBox.Show("No es válido en conexión INTERNET." & vbCr & "Este proceso sólo se permite en" & vbCr & _
            "tipo de conexión LOCAL o RED.", "Cierre anual no autorizado", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Me.Close()
        End If

        Dim mResizeForm As New claseResizeForm
        mResizeForm.ResizeForm(Me, mWidht, mHeight)
        Me.CenterToScreen()

        Dim imaLogo As New claseLogoSierra
        imaLogo.clase_ExhibeLogo()

        Try
            ' A missing logo or icon is ignored so the form still opens.
            PicLogo.Image = imaLogo.clase_picLogo1c()
        Catch ex As Exception
        End Try

        Try
            Me.Icon = imaLogo.clase_icon()
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Order matters. The database is detached before its files are copied, the copy is attached
    ''' under the new name, and the old year is reattached afterwards. Each failing step up to the
    ''' last attach clears bolCierreAnual and stops; a failed copy or new attach first reattaches
    ''' the current year.
    ''' </summary>
    Private Sub Proceso_CierreAnual()
        strSistema = "Cuentas por Cobrar"
        strBD = "BDCxc"

        strPath = modPathBD & "\Cxc"

        pbar1.PerformStep()

        ' Example: modAno "2023" gives Val 2023 + 1 = 2024, formatted as "2024". The new database
        ' name keeps the first 13 characters of the current name and appends that year, so a name
        ' ending in 2023 becomes the same prefix ending in 2024.
        strNuevoAno = Format(Val(modAno) + 1, "0000").ToString
        strBDNva = Mid(modstrBDCxc, 1, 13) & strNuevoAno
        ' The ChDir matters beyond this method: Copiar_BaseDatos copies the files using names
        ' without a folder, so they resolve against this current directory. Any other modCnx value
        ' leaves strPathBDNueva as it was.
        Select Case modCnx
            Case 0
                ChDir(modPathBD & "\Cxc")
                strPathBDNueva = strPath & "\" & strBDNva & "_Data.MDF"
            Case 1
                ChDir("\\" & modNomSvrSql & "\c\SierraBD\Cxc")
                strPathBDNueva = "\\" & modNomSvrSql & "\c\SierraBD\Cxc\" & strBDNva & "_Data.MDF"
        End Select

        If File.Exists(strPathBDNueva) = True Then
            MessageBox.Show("El cierre ya fué realizado " & vbCr & "La Base de Datos " & strBDNva & ", ya existe", "Proceso no autorizado... ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolCierreAnual = False
            Exit Sub
        End If

        pbar1.PerformStep()

        '#List("01 Conexión actual, antes de separar")
        Asignar_conexion()
        strConecBDant = strConecBD
        strDesconecBDant = strDesconecBD
        strCnnBDant = strCnnBD

        '#Revisión de usuarios conectados a la base de datos
        Usuarios_conectados()

        If bolCierreAnual = False Then
            Exit Sub
        End If

        pbar1.PerformStep()

        '011_Registro de seguridad
        strTipo = "P"
        strActividad = "Proceso automático: Cierre anual. Se creó el " & strNuevoAno & "."
        Registra_seguridad()

        pbar1.PerformStep()

        '#List("01 Separar actual")
        Separar_BD()
        If bolCierreAnual = False Then
            Exit Sub
        End If

        pbar1.PerformStep()

        '#List("02 Copiar")
        Copiar_BaseDatos()
        If bolCierreAnual = False Then
            ' strConecBD still holds the old-year attach statement, so this puts the current year
            ' back before stopping.
            Adjuntar_BD()
            Exit Sub
        End If

        pbar1.PerformStep()

        '#List("04 Conexión nueva")
        Asignar_conexion()

        '#List("05 Adjuntar base de datos nueva")
        Adjuntar_BD()
        If bolCierreAnual = False Then
            ' Restores the old-year attach statement saved earlier, so the database being
            ' reattached is the current year's, not the new copy. The flag is forced False
            ' afterwards because Adjuntar_BD never sets it True.
            strConecBD = strConecBDant
            Adjuntar_BD()
            bolCierreAnual = False
            Exit Sub
        End If

        pbar1.PerformStep()

        ' Writes the new year into this system's 4-character slot of the year vector. For
        ' modSistema 3, the slot starts at character 4 × 2 + 1 = 9. Characters 5 to 8 are
        ' overwritten as well, whatever modSistema is.
        Mid(strVectorAnos, (4 * (modSistema - 1)) + 1, 4) = strNuevoAno.ToString
        Mid(strVectorAnos, 5, 4) = strNuevoAno.ToString
        modAno = strNuevoAno
        modVectorAnos = strVectorAnos
        Grabar_VectorAnos()

        pbar1.PerformStep()

        '#List("06 Borrar información de la base de datos")
        '#List("  A Catálogos")
        Borrar_InfoBD()

        pbar1.PerformStep()

        '#List("07 Conexión nueva (2)")
        strConecBDnva = strConecBD
        strConecBD = strConecBDant
        strCnnBDnva = strCnnBD

        '#List("08 Adjuntar base de datos nueva (2)")
        bolCierreAnual = True
        Adjuntar_BD()
        If bolCierreAnual = False Then
            Exit Sub
        End If

        pbar1.PerformStep()

        ' Shrinks the new database, since modstrcnnBDCxc now names it. A target of 0 percent asks
        ' for as little free space as possible.
        strDatos = "DBCC SHRINKDATABASE (" & strBDNva & ", 0)"
        Actualiza_Datos()

        '#List("06 Borrar información de la base de datos")
        '#List("  B Documentos pagados")
        '$Ojo. No depurar Cdx
        pbar1.PerformStep()

        If Mid(modVecCxc, 7, 1) <> "1" Then
            ' Uses the aSta values Calcular_Saldo computed from the old database before it was
            ' copied. The deletions therefore match the balances as they were at the moment of the
            ' copy.
            Borrar_DocumentosPagados()

            strDatos = "DBCC SHRINKDATABASE (" & strBDNva & ", 0)"
            Actualiza_Datos()
        End If

        '#List("09 Transferir movs al nuevo año")
        Transf_Movs()

        Beep()

        lblFinProceso.Text = "Fin de proceso..."
        MessageBox.Show("Listo para trabajar con el año " & modAno & vbCr & "Se cerrará la aplicación...", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The caller closes the form only when this flag is True.
        bolCierreAnual = True
    End Sub
    Private Sub Transf_Movs()

    End Sub
    ''' <summary>
    ''' Opens a fresh connection from modstrcnnBDCxc for each statement in strDatos and always
    ''' closes it. Errors are only shown; bolCierreAnual is not changed here, so callers cannot
    ''' detect a failed statement.
    ''' </summary>
    Private Sub Actualiza_Datos()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()

            cmdDatos = New SqlCommand(strDatos, cnnBDCxc)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs strDatos on cnnBDCxc as the caller left it, without opening or closing it. Loops use
    ''' this so they avoid reconnecting for every row.
    ''' </summary>
    Private Sub Actualiza_Datos2()
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDCxc)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Executes strTabla by copying it into strDatos for Actualiza_Datos, so it gets its own
    ''' short-lived connection.
    ''' </summary>
    Private Sub Inicializar_consecutivo()
        Try
            dapTabla.DeleteCommand = New SqlCommand(strTabla, cnnBDCxc)
            strDatos = strTabla
            Actualiza_Datos()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapTabla.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Counts sessions in master..sysprocesses whose database is modstrBDCxc. With zero sessions,
    ''' or when the user answers Yes to the warning, the flag stays True. Answering No, or any error
    ''' while querying, sets it False.
    ''' </summary>
    Private Sub Usuarios_conectados()
        Dim cnn As SqlConnection
        Dim dap As New SqlDataAdapter
        Dim das As New DataSet
        Dim strUsrBD As String
        Dim strNumUsr As String
        Dim strCnnMst As String

        strCnnMst = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=master"

        cnn = New SqlConnection
        Try
            bolCierreAnual = True
            cnn.ConnectionString = strCnnMst
            cnn.Open()
            strUsrBD = "select spid, loginame, hostname, cmd from master..sysprocesses where db_name(dbid)=@BD"
            dap = New SqlDataAdapter(strUsrBD, cnn)
            ' Appending "" turns a Nothing database name into an empty string before it is bound
            ' as the parameter.
            dap.SelectCommand.Parameters.AddWithValue("@BD", modstrBDCxc & "")
            das = New DataSet
            dap.Fill(das, "tblUsuario")
            strNumUsr = das.Tables(0).Rows.Count.ToString
            If CInt(strNumUsr) > 0 Then
                Respuesta = MessageBox.Show("No se debe hacer el cierre " & vbCr & "Hay " & strNumUsr & " usuarios conectados" & _
                " Confirmar cierre...", "Status", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If Respuesta = vbYes Then
                    bolCierreAnual = True
                Else
                    bolCierreAnual = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            bolCierreAnual = False
        Finally
            cmdDatos.Dispose()
        End Try
        dap.Dispose()
        das.Dispose()
        cnn.Close()
        cnn.Dispose()
    End Sub
    ''' <summary>
    ''' Everything is derived from the current modstrBDCxc and strPath. Attach expects
    ''' &lt;name&gt;_Data.mdf and &lt;name&gt;_Log.ldf in strPath, and detach passes 'true' to skip
    ''' statistics update. Pooling is off in strCnnBD; strCnnBDm points at master, where attach and
    ''' detach have to run.
    ''' </summary>
    Private Sub Asignar_conexion()
        strConecBD = "EXEC sp_attach_db '" & modstrBDCxc & "', '" & strPath & _
        "\" & modstrBDCxc & "_Data.mdf', '" & strPath & "\" & modstrBDCxc & "_Log.ldf'"

        strDesconecBD = "EXEC sp_detach_db '" & modstrBDCxc & "', 'true'"

        strServer = modSvrSql
        strCnnBD = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCxc & ";POOLING=FALSE"
        strCnnBDm = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=master"

    End Sub
    ''' <summary>
    ''' Runs strConecBD against master. It clears bolCierreAnual on failure but never sets it True,
    ''' so callers set the flag beforehand when they need to test it.
    ''' </summary>
    Private Sub Adjuntar_BD()
        cnnBD.ConnectionString = strCnnBDm
        Try
            cnnBD.Open()
            cmdDatos.Connection = cnnBD
            cmdDatos.CommandText = strConecBD
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al adjuntar la Base de Datos: " & vbCr & ex.Message.ToString, strSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolCierreAnual = False
        Finally
            cmdDatos.Dispose()
        End Try
        cmdDatos.Dispose()
        cnnBD.Close()
        cnnBD.Dispose()
    End Sub
    ''' <summary>
    ''' Runs strDesconecBD against master and sets the flag from the result.
    ''' </summary>
    Private Sub Separar_BD()
        cnnBD.ConnectionString = strCnnBDm
        Try
            cnnBD.Open()
            cmdDatos.Connection = cnnBD
            cmdDatos.CommandText = strDesconecBD
            cmdDatos.ExecuteNonQuery()
            bolCierreAnual = True
        Catch ex As Exception
            MessageBox.Show("Error al separar la Base de Datos" & vbCr & ex.Message.ToString, strSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolCierreAnual = False
        Finally
            cmdDatos.Dispose()
        End Try
        cmdDatos.Dispose()
        cnnBD.Close()
        cnnBD.Dispose()
    End Sub
    ''' <summary>
    ''' Must run while the old database is detached, since SQL Server keeps attached data and log
    ''' files open. The new name and path are worked out again exactly as in Proceso_CierreAnual.
    ''' </summary>
    Private Sub Copiar_BaseDatos()
        '01 ---- Datos ----
        strBDAnt = modstrBDCxc

        strNuevoAno = Format(Val(modAno) + 1, "0000").ToString
        strBDNva = Mid(modstrBDCxc, 1, 13) & strNuevoAno
        Select Case modCnx
            Case 0
                ChDir(modPathBD & "\Cxc")
                strPathBDNueva = strPath & "\" & strBDNva & "_Data.MDF"
            Case 1
                ChDir("\\" & modNomSvrSql & "\c\SierraBD\Cxc")
                strPathBDNueva = "\\" & modNomSvrSql & "\c\SierraBD\Cxc\" & strBDNva & "_Data.MDF"
        End Select

        ' Dir returns an empty string when no file matches, so a non-empty result means the next
        ' year's data file is already there.
        If Dir(strPathBDNueva) <> "" Then
            MessageBox.Show("El cierre ya fué realizado " & vbCr & "La Base de Datos " & strBDNva & ", ya existe", "Proceso no autorizado... ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolCierreAnual = False
            Exit Sub
        End If
        Try
            '02 Copiar archivos (Mdf y ldf) de la BD que se va a actualizar
            FileCopy(strBDAnt & "_Data.MDF", strBDNva & "_Data.MDF")
            FileCopy(strBDAnt & "_Log.LDF", strBDNva & "_Log.LDF")

            ' From here on, modstrBDCxc, modAno and modstrcnnBDCxc name the new year. Every later
            ' Asignar_conexion and Actualiza_Datos call therefore targets the copy.
            modstrBDCxc = strBDNva
            modAno = strNuevoAno
            '04A Conexión en tiempo de ejecución para actualizar el número de año
            modstrcnnBDCxc = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCxc & ";POOLING=FALSE"
            bolCierreAnual = True
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolCierreAnual = False
        End Try
    End Sub
    ''' <summary>
    ''' The UPDATE has no WHERE clause, so every row of SegAnos receives the vector.
    ''' Actualiza_DatosSeg sets bolCierreAnual from the outcome.
    ''' </summary>
    Private Sub Grabar_VectorAnos()
        cnnBDSEG.ConnectionString = modstrCnnBDSEG
        cnnBDSEG.Open()
        Try
            strAnos = "UPDATE SegAnos SET SegAnos_VectorAnos = " & PreparaStr(strVectorAnos.ToString)

            dapAnos.UpdateCommand = New SqlCommand(strAnos, cnnBDSEG)
            strDatos = strAnos
            Actualiza_DatosSeg()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
            dapAnos.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Empties CxcSeguridad in the current modstrcnnBDCxc database and reseeds its identity to 0.
    ''' It then records the close under modAno, which by this point is the new year.
    ''' </summary>
    Private Sub Borrar_InfoBD()
        '01 Borrar Log e inicializar serial
        Try
            strCxc = "TRUNCATE TABLE CxcSeguridad "
            dapCxc.DeleteCommand = New SqlCommand(strCxc, cnnBDCxc)
            strDatos = strCxc
            Actualiza_Datos()

            strTabla = "DBCC CHECKIDENT(CxcSeguridad,RESEED,0)"
            Inicializar_consecutivo()

            'Registrar en bitácora
            strTipo = "P"
            strActividad = "Proceso automático: Cierre anual. Se creó el " & modAno & "."
            Registra_seguridad()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCxc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Opens cnnBDCxc once on the new database and walks every row of tabDoc. For each row with
    ''' aSta 1, it deletes the document from CxcDoc and all CxcCdx movements that have the same key.
    ''' intBor counts the documents deleted.
    ''' </summary>
    Private Sub Borrar_DocumentosPagados()
        cnnBDCxc.ConnectionString = modstrcnnBDCxc
        cnnBDCxc.Open()

        intMax = davDoc.Count
        Parametros_ProgressBar()

        intBor = 0
        For intDoc = 0 To davDoc.Count - 1
            pbar1.PerformStep()

            dr1 = dasDoc.Tables("tabDoc").Rows(intDoc)

            strClave = CStr(dr1.Item("aCve"))
            ' Calcular_Saldo only ever leaves 0 or 1 in aSta, so only fully paid documents match
            ' this case.
            Select Case dr1.Item("aSta")
                Case 1
                    strCxc = "DELETE FROM CxcDoc WHERE CxcDoc_Cve = " & PreparaStr(strClave)

                    dapCxc.DeleteCommand = New SqlCommand(strCxc, cnnBDCxc)
                    strDatos = strCxc
                    Actualiza_Datos2()

                    strCxc = "DELETE FROM CxcCdx WHERE CxcCdx_Cve = " & PreparaStr(strClave)
                    dapCxc.DeleteCommand = New SqlCommand(strCxc, cnnBDCxc)
                    strDatos = strCxc
                    Actualiza_Datos2()
                    intBor += 1
            End Select

        Next intDoc

        dapCxc.Dispose()

        cnnBDCxc.Close()
        cnnBDCxc.Dispose()

        lblFinProceso.Text = "Fin de proceso..."
        AyudaTodToolStripButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs strDatos on cnnBDSEG, which the caller must already have opened, and sets
    ''' bolCierreAnual True or False from the result.
    ''' </summary>
    Private Sub Actualiza_DatosSeg()
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDSEG)
            cmdDatos.ExecuteNonQuery()
            bolCierreAnual = True
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolCierreAnual = False
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' A blank or whitespace-only value becomes an unquoted NULL. Otherwise apostrophes are doubled
    ''' and the trimmed text is quoted, so " O'Hara " becomes 'O''Hara'. Numbers and yyyyMMdd dates
    ''' pass through here too and arrive as quoted literals. A Nothing argument throws at the Trim
    ''' call.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")  'Caracter especial: Apóstrofe en nombre de empresa
            Return "'" & strValor.Trim & "'"
        End If
    End Function
    ''' <summary>
    ''' Sets the image paths held in the mod* variables, all relative to modPathImag.
    ''' </summary>
    Private Sub Carga_ParametrosImagenes()
        modLogoChico = modPathImag & "\Sierra1x.png"
        modLogoGrande = modPathImag & "\Sierra1.png"
        modLogoSolo = modPathImag & "\Sierra6.jpg"
        modLogoSierra = modPathImag & "\Sierra4.jpg"

    End Sub
    ''' <summary>
    ''' Callers set intMax first. The bar then runs from 0 to intMax in steps of 1.
    ''' </summary>
    Private Sub Parametros_ProgressBar()
        pbar1.Visible = True
        pbar1.Minimum = 0
        pbar1.Maximum = intMax
        pbar1.Value = 0
        pbar1.Step = 1
    End Sub
    ''' <summary>
    ''' Fills tabDoc from the query in strDoc and takes its DefaultView, so davDoc.Count equals the
    ''' number of rows loaded.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            dapDoc.SelectCommand = New SqlCommand(strDoc, cnnBDCxc)
            dasDoc = New DataSet
            dapDoc.Fill(dasDoc, "tabDoc")
            datDoc = dasDoc.Tables("tabDoc")

            If Not dasDoc Is Nothing Then
                davDoc = New DataView
                davDoc = dasDoc.Tables("tabDoc").DefaultView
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
    ''' For each document, the balance is aImp minus the summed aHab from the first CxcCdx group for
    ''' that key. If there are no movements, dr2 stays Nothing and the payment counts as 0. Example:
    ''' aImp 1500.00 with aHab 1500.00 gives 0, so aSta becomes 1; with aHab 1000.00 the balance is
    ''' 500.00, so aSta becomes 0.
    ''' </summary>
    Private Sub Calcular_Saldo()
        cnnBDCxc.ConnectionString = modstrcnnBDCxc
        cnnBDCxc.Open()

        intMax = davDoc.Count
        Parametros_ProgressBar()

        '#0102-** Saldo ****
        '$Si se sacan los bancos, se debe cambiar tipo de letra de strClave a Integer
        For intI = 0 To davDoc.Count - 1
            pbar1.PerformStep()
            Try
                dr1 = dasDoc.Tables("tabDoc").Rows(intI)
                strClave = CStr(dr1.Item("aCve"))
                decCar = CDec(dr1.Item("aImp"))
                ' A null or non-date aVen, like a bad aCve or aImp, makes the conversion throw,
                ' and that row is marked unpaid and skipped.
                datFecVen = CDate(dr1.Item("aVen"))
                ' 0102-00 Buscar el abono para este documento (Únicamente los que tienen un solo abono)
                Calcular_DebHab()
                dr2 = Nothing
                Try
                    dr2 = dasCdx.Tables("tabCdx").Rows(0)
                Catch ex As Exception
                End Try
                Try
                    decAbo = CDec(dr2.Item("aHab"))
                Catch ex As Exception
                    decAbo = 0
                End Try
                decSal = decCar - decAbo
            Catch ex As Exception
                dr1.Item("aSta") = 0
                Continue For
            End Try

            ' The unrounded values are stored. Rounding to 2 decimals only affects the paid/unpaid
            ' test, so a balance of 0.004 still counts as paid.
            dr1.Item("aAbo") = decAbo
            dr1.Item("aSal") = decSal

            decSal = Math.Round(decSal, 2)
            If decSal = 0 Then
                dr1.Item("aSta") = 1
            Else
                dr1.Item("aSta") = 0
            End If
        Next


        pbar1.Visible = False

        cnnBDCxc.Close()
        cnnBDCxc.Dispose()
    End Sub
    ''' <summary>
    ''' Sums debits and credits in CxcCdx per key, document and number, and keeps only the groups
    ''' whose key is strClave. It uses cnnBDCxc as Calcular_Saldo left it open and puts the result
    ''' in dasCdx table tabCdx.
    ''' </summary>
    Private Sub Calcular_DebHab()
        'Buscando los abonos
        Try
            strCdx = "SELECT CxcCdx_Cve AS aCve, CxcCdx_Doc AS aDoc, CxcCdx_Num AS aNum, SUM(CxcCdx_Deb) AS aDeb, SUM(CxcCdx_Hab) AS aHab FROM CxcCdx GROUP BY cxcCdx_Cve, CxcCdx_Doc, CxcCdx_Num HAVING CxcCdx_Cve = " & PreparaStr(strClave)
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCxc)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Switches modstrBDCxc to the previous year's name: with modAno 2024, the suffix becomes 2023.
    ''' It then copies every CxcCdx row read through strCnnBDant into the database behind
    ''' strCnnBDnva. Both of those strings are only set by Proceso_CierreAnual, so this needs a
    ''' close to have run in the same form instance.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        strSistema = "Cuentas por Cobrar"
        strBD = "BDCxc"

        strPath = modPathBD & "\Cxc"

        'Primera variable 
        strAnoPasado = Format(Val(modAno) - 1, "0000").ToString
        strBDAnoPasado = Mid(modstrBDCxc, 1, 13) & strAnoPasado

        strCnnBD = strCOnecBDactual

        modstrBDCxc = strBDAnoPasado

        Asignar_conexion2()

        strCxcAnt = "SELECT * FROM CxcCdx"
        Carga_DocsAnt()
        Actualizar_Movs()


    End Sub
    ''' <summary>
    ''' Builds the same strings as Asignar_conexion from whatever modstrBDCxc holds when called,
    ''' which here is the previous year's name.
    ''' </summary>
    Private Sub Asignar_conexion2()
        strConecBD = "EXEC sp_attach_db '" & modstrBDCxc & "', '" & strPath & _
        "\" & modstrBDCxc & "_Data.mdf', '" & strPath & "\" & modstrBDCxc & "_Log.ldf'"

        strDesconecBD = "EXEC sp_detach_db '" & modstrBDCxc & "', 'true'"

        strServer = modSvrSql
        strCnnBD = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCxc & ";POOLING=FALSE"

        strCnnBDm = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=master"

    End Sub
    ''' <summary>
    ''' Loads the rows of the query in strCxcAnt, read through strCnnBDant, into tabMovAnt, and
    ''' exposes them through davCxcAnt.
    ''' </summary>
    Private Sub Carga_DocsAnt()

        Try
            dasCxcAnt.Clear()
            cnnBDCxcAnt.ConnectionString = strCnnBDant
            cnnBDCxcAnt.Open()
            dapCxcAnt.SelectCommand = New SqlCommand(strCxcAnt, cnnBDCxcAnt)
            dasCxcAnt = New DataSet
            dapCxcAnt.Fill(dasCxcAnt, "tabMovAnt")
            datCxcAnt = dasCxcAnt.Tables("tabMovAnt")

            If dasCxcAnt Is Nothing = False Then
                davCxcAnt = New DataView
                davCxcAnt = dasCxcAnt.Tables("tabMovAnt").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCxcAnt.Dispose()
            dasCxcAnt.Dispose()
            cnnBDCxcAnt.Close()
            cnnBDCxcAnt.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts each loaded movement into the database of strCnnBDnva over one connection. Missing
    ''' or null columns fall back to "" for text, "01" for the number, 0 for amounts and today for
    ''' dates. CStr or CDate on a DBNull throws, which is what triggers each fallback.
    ''' </summary>
    Private Sub Actualizar_Movs()
        'Actualiza en linea los movimientos de los clientes

        If davCxcAnt.Count <= 0 Then
            Exit Sub
        End If

        cnnBDCxcAct.ConnectionString = strCnnBDnva
        cnnBDCxcAct.Open()

        intMax = davCxcAnt.Count
        Parametros_ProgressBar()

        For intJ = 0 To davCxcAnt.Count - 1
            pbar1.PerformStep()
            dr3 = dasCxcAnt.Tables("tabMovAnt").Rows(intJ)

            ' The key is read without a fallback, so it must be present in every row.
            strClave = CStr(dr3.Item("CxcCdx_Cve"))
            strClave = strClave.Trim


            'Datos para insertar
            Try
                strDocA = CStr(dr3.Item("CxcCdx_Doc"))
            Catch ex As Exception
                strDocA = ""
            End Try
            Try
                strNumA = CStr(dr3.Item("CxcCdx_Num"))
            Catch ex As Exception
                strNumA = "01"
            End Try
            Try
                strCliA = CStr(dr3.Item("CxcCdx_Cli"))
            Catch ex As Exception
                strCliA = ""
            End Try
            Try
                strNomA = CStr(dr3.Item("CxcCdx_Nom"))
            Catch ex As Exception
                strNomA = ""
            End Try
            Try
                strNatA = CStr(dr3.Item("CxcCdx_Nat"))
            Catch ex As Exception
                strNatA = ""
            End Try
            Try
                decDebA = CDec(dr3.Item("CxcCdx_Deb"))
            Catch ex As Exception
                decDebA = CDec("0")
            End Try
            Try
                decHabA = CDec(dr3.Item("CxcCdx_Hab"))
            Catch ex As Exception
                decHabA = CDec("0")
            End Try
            Try
                datFecA = CDate(dr3.Item("CxcCdx_Fec"))
            Catch ex As Exception
                datFecA = Today
            End Try
            ' Dates are written as yyyyMMdd, so 5 March 2024 becomes "20240305".
            strFecDoc = Format(datFecA.Date, "yyyyMMdd")

            Try
                datVenA = CDate(dr3.Item("CxcCdx_Ven"))
            Catch ex As Exception
                datVenA = Today
            End Try
            strFecVen = Format(datVenA.Date, "yyyyMMdd")

            Try
                strDesA = CStr(dr3.Item("CxcCdx_Des"))
            Catch ex As Exception
                strDesA = ""
            End Try
            Try
                decTcaA = CDec(dr3.Item("CxcCdx_Tca"))
            Catch ex As Exception
                decTcaA = CDec("0")
            End Try

            Try
                strTipA = CStr(dr3.Item("CxcCdx_Tip"))
            Catch ex As Exception
                strTipA = ""
            End Try

            Try
                strPolA = CStr(dr3.Item("CxcCdx_Pol"))
            Catch ex As Exception
                strPolA = ""
            End Try
            Try
                strBanA = CStr(dr3.Item("CxcCdx_Ban"))
            Catch ex As Exception
                strBanA = ""
            End Try

            'Insertando movimiento
            strDoc = "INSERT INTO CxcCdx VALUES (" & PreparaStr(strClave.Trim) & "," & _
            PreparaStr(strDocA.Trim) & "," & PreparaStr(strNumA.Trim) & "," & _
            PreparaStr(strCliA.Trim) & "," & PreparaStr(strNomA.Trim) & "," & _
            PreparaStr(strNatA.Trim) & "," & PreparaStr(CStr(decDebA)) & "," & _
            PreparaStr(CStr(decHabA)) & "," & PreparaStr(strFecDoc) & "," & _
            PreparaStr(strFecVen) & "," & PreparaStr(strDesA.Trim) & "," & _
            PreparaStr(CStr(decTcaA)) & "," & PreparaStr(strTipA.Trim) & "," & _
            PreparaStr(strPolA.Trim) & "," & PreparaStr(strBanA.Trim) & "," & PreparaStr(CStr(0)) & ")"
            dapDoc.InsertCommand = New SqlCommand(strDoc, cnnBDCxcAct)
            strDatos = strDoc
            Actualiza_DatosCxc()
            intKont += 1
        Next

        cnnBDCxcAct.Close()
        cnnBDCxcAct.Dispose()

        pbar1.Visible = False
    End Sub
    ''' <summary>
    ''' Sets bolCierreAnual after each insert, so after the loop the flag reflects only the last row
    ''' inserted.
    ''' </summary>
    Private Sub Actualiza_DatosCxc()
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDCxcAct)
            cmdDatos.ExecuteNonQuery()
            bolCierreAnual = True
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolCierreAnual = False
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Any error while opening the help form is ignored.
    ''' </summary>
    Private Sub AyudaTodToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaTodToolStripButton.Click
        Try
            Dim frmAyuda As New frmCxc_ManInfo
            frmAyuda.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No. Balances are computed on the current year before
    ''' Proceso_CierreAnual copies it, and intMax 11 matches the eleven PerformStep calls in that
    ''' method. The outcome is passed on through mCieAnu: 1 closes the form, while 0 leaves it open
    ''' with the start button disabled.
    ''' </summary>
    Private Sub IniciarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IniciarToolStripButton.Click
        Respuesta = MessageBox.Show("Desea hacer el Cierre Anual?" & vbCr & "Se recomienda tener un respaldo.", "Confirmar proceso!", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If Respuesta = vbYes Then
            strDoc = "SELECT * FROM vwDoc "
            Exhibe_grid()
            Cursor.Current = Cursors.WaitCursor
            Calcular_Saldo()
            Cursor.Current = Cursors.Default

            bolCierreAnual = True
            intMax = 11
            Parametros_ProgressBar()

            Cursor.Current = Cursors.WaitCursor
            'Insertar el proceso de actualización
            Proceso_CierreAnual()
            Cursor.Current = Cursors.Default

            pbar1.Dispose()

            IniciarToolStripButton.Enabled = False
            If bolCierreAnual = False Then
                Beep()
                lblFinProceso.Text = "Proceso abortado."
                mCieAnu = 0
            Else
                mCieAnu = 1
                Me.Close()
            End If
        End If
    End Sub

End Class
End Namespace
