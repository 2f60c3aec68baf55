' Fetches daily backup files for a range of past dates and stores them in a yearly zip archive.
' For each date, the loop first tries to extract the day's BK file from the yearly zip for this
' location. Only when that leaves no file does it download the file over HTTP by running
' TrfHtp.exe, which is handed its parameters through five temp files. It then copies the download
' to the BDrive folders and adds it to the yearly zip. The helpers pass state through shared
' fields such as strBKmmddaaaa, strLoc, bolErrTransf, strCarp and strTem, so they only work in the
' order Acumula_Fechas calls them.
Option Explicit On

Imports ComponentAce.Compression.ZipForge
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Management
Imports System.IO


Namespace WelnoNo
Public Class frmCxc_TraerVtaPorFecha
    Inherits System.Windows.Forms.Form

    Dim proLoc As Process = New Process
    Dim proProc As Process = New Process
    ''' <summary>
    ''' Descompacta_Bkmmddaaaa and Crear_back share this one instance; each opens an archive on it
    ''' and closes it in a Finally, so it is free again for the next date.
    ''' </summary>
    Dim ZipForge1 As New ZipForge
    Dim strZip As String
    ''' <summary>
    ''' Counts only the dates that were both downloaded and added to the yearly zip; the final
    ''' summary message shows it.
    ''' </summary>
    Dim intDiasAcum As Integer
    Dim intMax As Integer
    Dim strLoc As String
    Dim strFecha As String
    Dim strFechaBk As String
    Dim strCarp As String
    Dim strArch As String
    Dim datFecha As Date
    Dim intFecha As Long
    Dim intMaxFecha As Long
    Dim strPosb As String = "pos-b"
    Dim strPPosb As String = "ppos-b"
    Dim strPosbxxx As String = "pos-b.xxx"
    Dim strAscb As String = "Asc-b"
    Dim strOrder1 As String = "order1.que"
    ''' <summary>
    ''' Rebuilt for each date as "BK" plus the two-digit month, the two-digit day and the four-digit
    ''' year, so characters 7 to 10 hold the year that picks the yearly zip.
    ''' </summary>
    Dim strBKmmddaaaa As String = "BKmmddaaaa.zip"
    Dim strOrder As String = "order.que"
    Dim strRpt As String = "Rpt.txt"
    Dim strPath4 As String = "/bdrive/zback/"
    Dim strPath5 As String = "/bdrive/zback"
    Dim strDirZalvirio As String = "\Utilerias SIERRA"
    ''' <summary>
    ''' Its meaning depends on the step: after extraction True means the day's file is absent and
    ''' must be downloaded, after the download True means it failed, and after Crear_back True means
    ''' archiving failed.
    ''' </summary>
    Dim bolErrTransf As Boolean
    Dim ExisteCarpeta As Boolean
    Dim ExisteArchivo As Boolean
    Dim strPF As String

    Dim strPathWget As String
    Dim str1, str2 As String
    Dim strArchFtp As String = "Ftp.dat"
    ''' <summary>
    ''' Uses the first two characters of the current directory (the drive, e.g. "C:"), taken once
    ''' when the form is created.
    ''' </summary>
    Dim strPathDocs As String = Mid(CurDir(), 1, 2) & "\SierraDocs"
    Dim strPath As String
    Dim strTem As String
    Dim strActSft As String
    Dim strBk As String
    Dim strRegTem As New RegistroTem
    Dim strCarpFtp As String = "\Utilerias Sierra\Utilerias de Base de Datos SQL\"
    Dim strPathFtp As String
    Dim strArchivo As String
    Dim strSistema As String
    Dim strMensaje As String
    Dim strZBack As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmCnr_TraerVtaPorFecha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On AMD64 the x86 Program Files folder is used, so TrfHtp.exe and the helper copies come
        ' from there.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        ' Both pickers stop at yesterday, so a range can't reach today; the click handler checks
        ' this again.
        dtpFecha1.MaxDate = DateAdd(DateInterval.Day, -1, Today)
        dtpFecha1.Text = DateAdd(DateInterval.Day, -1, Today)
        dtpFecha2.MaxDate = DateAdd(DateInterval.Day, -1, Today)
        dtpFecha2.Text = DateAdd(DateInterval.Day, -1, Today)
        lblLoc.Text = modClaveLoc
        lblNombre.Text = modNombreLoc
        ' Must run before any transfer, because it creates the TrfCnr folders that later ChDir
        ' calls depend on.
        Call Validar_CarpetaTrf()

        Dim objResize As New claseResizeForm
        objResize.ResizeForm(Me, mWidht, mHeight)
        Me.CenterToScreen()

        Dim ObjLogo As New claseLogoSierra
        ObjLogo.clase_ExhibeLogo()
        ' Logo and icon failures are ignored so the form still opens.
        Try
            PicLogo.Image = ObjLogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = ObjLogo.clase_icon
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Needs datFecha and intMaxFecha set by the click handler, and moves datFecha forward one day
    ''' per pass.
    ''' </summary>
    Private Sub Acumula_Fechas()
        intDiasAcum = 0
        intMax = CInt(intMaxFecha)
        Call Parametros_ProgressBar()
        Cursor.Current = Cursors.WaitCursor
        For Me.intFecha = 1 To intMaxFecha
            strFecha = datFecha.ToString
            PBar1.PerformStep()
            ' Shows the first ten characters of the date's text, which is the date part when the
            ' short date format is ten characters long.
            lblFecMsg.Text = Mid(strFecha, 1, 10)
            ' For example, pass 3 of 4 shows "75.0%".
            lblAvance.Text = Format(intFecha / intMaxFecha, "##0.0%").ToString
            ' Pads the location code to three digits, e.g. "7" becomes "007"; CInt throws if
            ' modClaveLoc isn't numeric.
            strLoc = Format(CInt(modClaveLoc), "000")
            strFechaBk = Format(datFecha.Month, "00") & Format(datFecha.Day, "00") & datFecha.Year
            strBKmmddaaaa = "BK" & strFechaBk & ".zip"
            ' Removes any leftover copy, so the Dir check after extraction reflects only this
            ' date.
            Call Borrar_archivos()
            Call Descompacta_Bkmmddaaaa()
            ' The file is downloaded only when the yearly zip didn't already hold it; dates
            ' already archived are skipped and not counted.
            If bolErrTransf Then
                Call Traer_archivos()
                If Not bolErrTransf Then
                    Call Crear_back()
                    If Not bolErrTransf Then intDiasAcum = intDiasAcum + 1
                End If
            End If
            datFecha = datFecha.AddDays(1)
        Next
        Cursor.Current = Cursors.Default
        PBar1.Visible = False
        lblAcuDia.Visible = False
        lblFecMsg.Visible = False
        lblAvance.Visible = False
        ' The summary appears only when the two picker values differ.
        If dtpFecha1.Value <> dtpFecha2.Value Then
            MessageBox.Show("Fueron transferidos " & intDiasAcum.ToString & " días, de " & intMaxFecha.ToString & " solicitados", "Fin de proceso", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub Borrar_archivos()
        ChDir(mstrPathTrf)
        Try
            Kill(strBKmmddaaaa)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Descompacta_Bkmmddaaaa()
        ChDir(mstrPathTrf)
        bolErrTransf = False
        Try
            ' For strLoc "007" the archive is "007-" plus the year characters of the BK name,
            ' inside mstrPathBak; an error from a missing archive is swallowed and the Dir check
            ' below decides the result.
            strZip = mstrPathBak & "\" & strLoc & "-" & Mid(strBKmmddaaaa, 7, 4) & ".zip"
            ZipForge1.FileName = strZip
            ZipForge1.OpenArchive(IO.FileMode.Open)
            ZipForge1.BaseDir = mstrPathTrf
            ZipForge1.ExtractFiles(strBKmmddaaaa)
        Catch ex As Exception

        Finally
            ZipForge1.CloseArchive()
        End Try
        If Dir(strBKmmddaaaa) = "" Then
            bolErrTransf = True
        End If
    End Sub

    Private Sub Traer_archivos()
        ' These module fields are what Crear_Temps writes into the temp files; the remote folder
        ' is strPath4.
        modPathSvrZalvirioSqlHtp = modUrl.Trim
        modPathCarpPcHtp = mstrPathTrf
        modPathCarpSvrZalvirioHtp = strPath4
        modArchHtp = strBKmmddaaaa
        modTitHtp = "Administrador Sierra  -  Transferir archivos  -  HTTP"
        Call Traer_Archivo_Http()
        strArchivo = modArchHtp
        ChDir(modPathCarpPcHtp)
    End Sub

    Private Sub Traer_Archivo_Http()
        ' The temp files are written in strPathDocs, so the directory has to be switched back to
        ' the local transfer folder before the file is checked.
        Call Crear_Temps()
        ChDir(modPathCarpPcHtp)

        strSistema = strPF & "\Utilerias SIERRA\Utilerias de Base de Datos SQL\TrfHtp.exe"

        Try
            proProc = New Process()
            proProc.StartInfo.FileName = strSistema
            proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proProc.Start()
            ' Blocks the form's thread until TrfHtp.exe exits; success is judged only by the day's
            ' file now existing in the current folder.
            proProc.WaitForExit()
            proProc.Close()
            ChDir(modPathCarpPcHtp)
            If Dir(strBKmmddaaaa) = "" Then
                bolErrTransf = True
                Exit Try
            Else
                bolErrTransf = False
            End If

        Catch ex As Exception
            ' If the process can't start, bolErrTransf keeps the True it already had, so the date
            ' is not archived.
            MessageBox.Show(ex.Message.ToString & vbCr & strMensaje, "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Call Validar_CarpetaBdrive()
        Try
            ' The download is copied even when it failed, with errors ignored; the folder name is
            ' "ZBack" followed directly by the label text, with no separator.
            strBk = Mid(CurDir(), 1, 2) & "\BDrive\ZBack" & lblLoc.Text & "\" & strBKmmddaaaa
            FileCopy(strBKmmddaaaa, strBk)
        Catch ex As Exception
        End Try

        ' When checked, a second copy goes into the shared ZBack folder.
        If chkLoc.Checked = True Then
            Try
                strZBack = Mid(CurDir(), 1, 2) & "\BDrive\ZBack\" & strBKmmddaaaa
                FileCopy(strBKmmddaaaa, strZBack)
            Catch ex As Exception
            End Try
        End If
        Call Borrar_Temp()
    End Sub

    ''' <summary>
    ''' Adds the day's file to the yearly zip, creating the zip if it doesn't exist yet.
    ''' </summary>
    Private Sub Crear_back()
        ChDir(mstrPathTrf)
        Try
            strZip = mstrPathBak & "\" & strLoc & "-" & Mid(strBKmmddaaaa, 7, 4) & ".zip"
            ZipForge1.FileName = strZip
            If Dir(strZip) = "" Then
                ZipForge1.OpenArchive(IO.FileMode.Create)
                ZipForge1.BaseDir = mstrPathTrf
                ZipForge1.AddFiles(strBKmmddaaaa)
            Else
                ZipForge1.OpenArchive(IO.FileMode.Open)
                ZipForge1.BaseDir = mstrPathTrf
                ZipForge1.AddFiles(strBKmmddaaaa)
            End If
        Catch ex As Exception
            ' Exit Sub skips the delete below, so the day's file stays in mstrPathTrf; the Finally
            ' still closes the archive.
            bolErrTransf = True
            Exit Sub

        Finally
            ZipForge1.CloseArchive()
        End Try
        Try
            ' The local copy is removed only after it was added successfully.
            Kill(strBKmmddaaaa)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Parametros_ProgressBar()
        PBar1.Visible = True
        PBar1.Minimum = 0
        ' With a step of 1 and a maximum equal to the day count, one PerformStep per date fills
        ' the bar.
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub

    Private Sub Validar_CarpetaBdrive()
        strCarp = Mid(CurDir(), 1, 2) & "\BDrive"
        ExisteCarpeta = System.IO.Directory.Exists(strCarp)
        ' Graba_Carp reads strCarp and ExisteCarpeta, so each is set just before its call; the
        ' levels are handled from the outermost folder inward.
        Call Graba_Carp()
        strCarp = Mid(CurDir(), 1, 2) & "\BDrive\ZBack"
        ExisteCarpeta = System.IO.Directory.Exists(strCarp)
        Call Graba_Carp()
        strCarp = Mid(CurDir(), 1, 2) & "\BDrive\ZBack" & lblLoc.Text
        ExisteCarpeta = System.IO.Directory.Exists(strCarp)
        Call Graba_Carp()
    End Sub
    Private Sub Validar_CarpetaTrf()
        strCarp = Mid(CurDir(), 1, 2) & "\TrfCnr"
        ExisteCarpeta = System.IO.Directory.Exists(strCarp)
        Call Graba_Carp()
        strCarp = Mid(CurDir(), 1, 2) & "\TrfCnr\Baks"
        ExisteCarpeta = System.IO.Directory.Exists(strCarp)
        Call Graba_Carp()
        strCarp = Mid(CurDir(), 1, 2) & "\TrfCnr\Transf"
        ExisteCarpeta = System.IO.Directory.Exists(strCarp)
        Call Graba_Carp()
        ' Helper files missing from Transf are copied from the utilities folder under Program
        ' Files; these FileCopy calls are not wrapped, so a missing source throws out of Load.
        strArch = Mid(CurDir(), 1, 2) & "\TrfCnr\Transf\Pos2Asc.exe"
        ExisteArchivo = System.IO.File.Exists(strArch)
        If ExisteArchivo = False Then
            str1 = strPF & strDirZalvirio & "\Utilerias de Base de Datos SQL\Pos2Asc.exe"
            str2 = strArch
            FileCopy(str1, str2)
        End If
        strArch = Mid(CurDir(), 1, 2) & "\TrfCnr\Transf\posb"
        ExisteArchivo = System.IO.File.Exists(strArch)
        If ExisteArchivo = False Then
            str1 = strPF & strDirZalvirio & "\Utilerias de Base de Datos SQL\posb"
            str2 = strArch
            FileCopy(str1, str2)
        End If
        strArch = Mid(CurDir(), 1, 2) & "\TrfCnr\Transf\SumPos2.exe"
        ExisteArchivo = System.IO.File.Exists(strArch)
        If ExisteArchivo = False Then
            str1 = strPF & strDirZalvirio & "\Utilerias de Base de Datos SQL\SumPos2.exe"
            str2 = strArch
            FileCopy(str1, str2)
        End If
        strArch = Mid(CurDir(), 1, 2) & "\TrfCnr\Transf\notepad.exe"
        ExisteArchivo = System.IO.File.Exists(strArch)
        If ExisteArchivo = False Then
            str1 = strPF & strDirZalvirio & "\Utilerias de Base de Datos SQL\notepad.exe"
            str2 = strArch
            FileCopy(str1, str2)
        End If
        strArch = Mid(CurDir(), 1, 2) & "\TrfCnr\Transf\wget.exe"
        ExisteArchivo = System.IO.File.Exists(strArch)
        If ExisteArchivo = False Then
            str1 = strPF & strDirZalvirio & "\Utilerias de Base de Datos SQL\wget.exe"
            str2 = strArch
            FileCopy(str1, str2)
        End If

    End Sub

    Private Sub Graba_Carp()
        If ExisteCarpeta = False Then
            Try
                ' Errors from MkDir are ignored.
                MkDir(strCarp)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the URL, local folder, remote folder, file name and window title to Temp1 through
    ''' Temp5 in strPathDocs, for TrfHtp.exe, which Traer_Archivo_Http starts next.
    ''' </summary>
    Private Sub Crear_Temps()
        ChDir(strPathDocs)
        strTem = "Temp1.dat"
        strArch = modPathSvrZalvirioSqlHtp
        Call Grabar_Temp()
        strTem = "Temp2.dat"
        strArch = modPathCarpPcHtp
        Call Grabar_Temp()
        strTem = "Temp3.dat"
        strArch = modPathCarpSvrZalvirioHtp
        Call Grabar_Temp()
        strTem = "Temp4.dat"
        strArch = modArchHtp
        Call Grabar_Temp()
        strTem = "Temp5.dat"
        strArch = modTitHtp
        Call Grabar_Temp()
    End Sub

    Private Sub Grabar_Temp()
        Try
            ' Any previous file is deleted first so the new record replaces it.
            Kill(strTem)
        Catch ex As Exception
        End Try
        strRegTem.RegTem = strArch
        Try
            ' Writes strRegTem as the first record of a random-access file with 128-byte records
            ' using file number 1; errors are ignored.
            FileOpen(1, strTem, OpenMode.Random, , , 128)
            FilePut(1, strRegTem)
            FileClose(1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the same five temp files Crear_Temps wrote, so the next date starts clean.
    ''' </summary>
    Private Sub Borrar_Temp()
        ChDir(strPathDocs)
        strTem = "Temp1.dat"
        Call Borra()
        strTem = "Temp2.dat"
        Call Borra()
        strTem = "Temp3.dat"
        Call Borra()
        strTem = "Temp4.dat"
        Call Borra()
        strTem = "Temp5.dat"
        Call Borra()
    End Sub

    Private Sub Borra()
        Try
            Kill(strTem)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub IniciarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IniciarToolStripButton.Click
        If dtpFecha1.Value > dtpFecha2.Value Then
            MessageBox.Show("Rango de fecha inválido", "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The picker text is compared with Today through implicit conversion.
        If dtpFecha1.Text = Today Then
            MessageBox.Show("Este procedimiento solamente trae ventas anteriores", "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If dtpFecha2.Text = Today Then
            MessageBox.Show("Este procedimiento solamente trae ventas anteriores", "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Counts both ends of the range: equal dates give 1, dates two days apart give 3.
        intMaxFecha = DateDiff(DateInterval.Day, dtpFecha1.Value.Date, dtpFecha2.Value.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
        strFecha = intMaxFecha.ToString
        datFecha = dtpFecha1.Value.Date
        intDiasAcum = 0
        lblAcuDia.Visible = True
        lblFecMsg.Visible = True
        lblAvance.Visible = True
        ' Acumula_Fechas runs on the form's own thread, so it can update the controls directly.
        Call Acumula_Fechas()
    End Sub

End Class
End Namespace
