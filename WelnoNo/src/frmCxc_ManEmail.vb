Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Namespace WelnoNo
''' <summary>
''' Mantenimiento > Alta de Servidor Smtp, Emisor y Mensaje. Edita las columnas SMTP de CxcPrm
''' (clave "0001") que crea el actualizador y que leen los estados de cuenta: servidor, puerto,
''' seguridad (CxcPrm_SegSmtp: "0" con SSL, "1" sin SSL), emisor, contraseña, asunto, mensaje y
''' cuenta de copia.
''' </summary>
Public Class frmCxc_ManEmail
    Private cnnBDCxc As New SqlConnection
    Private cmdPrm As New SqlCommand
    Private darPrm As SqlDataReader
    Private strPrm As String
    Private intReg As Integer
    Private Const strClavePrm As String = "0001"

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub frmCxc_ManEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The parameters are read before the form is centered and the logo is applied, so the text
        ' boxes are already filled when the form is first shown.
        Leer_Parametros()
        CenterToScreen()
        Dim cls_Logo As New claseLogoSierra
        cls_Logo.clase_ExhibeLogo()
        ' If the logo class has no usable icon, the error is swallowed and the form keeps its
        ' default icon.
        Try
            Icon = cls_Logo.clase_icon
        Catch ex As Exception
        End Try
        txtSvr.Focus()
    End Sub

    ''' <summary>
    ''' This returns the column's trimmed text, or "" for NULL. It only works while darPrm is open
    ''' and positioned on a row. The column indexes follow the SELECT order, from 0 (server) to 7
    ''' (copy account).
    ''' </summary>
    Private Function Leer_Texto(ByVal intCol As Integer) As String
        If darPrm.IsDBNull(intCol) Then
            Return ""
        End If
        Return darPrm.GetValue(intCol).ToString.Trim
    End Function

    Private Sub Leer_Parametros()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strPrm = "SELECT CxcPrm_SvrSmtp, CxcPrm_PtoSmtp, CxcPrm_SegSmtp, CxcPrm_DeEmi, CxcPrm_PswEmi, " & _
            "CxcPrm_AsuEmi, CxcPrm_MsgEmi, CxcPrm_Copia FROM CxcPrm WHERE CxcPrm_Cve = @Cve"
            cmdPrm = New SqlCommand(strPrm, cnnBDCxc)
            cmdPrm.Parameters.AddWithValue("@Cve", strClavePrm)
            darPrm = cmdPrm.ExecuteReader()
            ' If no row has key "0001", every field stays empty. A later save then updates zero
            ' rows and shows the warning.
            If darPrm.Read() Then
                txtSvr.Text = Leer_Texto(0)
                txtPto.Text = Leer_Texto(1)
                ' Como en los estados de cuenta: sólo "1" apaga SSL.
                chkSsl.Checked = (Leer_Texto(2) <> "1")
                txtDe.Text = Leer_Texto(3)
                txtPsw.Text = Leer_Texto(4)
                txtAsu.Text = Leer_Texto(5)
                txtMsg.Text = Leer_Texto(6)
                txtCopia.Text = Leer_Texto(7)
            End If
            ' The reader is closed here, before the Finally block closes and disposes the
            ' connection.
            darPrm.Close()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs after both success and failure, so the command and connection are released
            ' even when the query throws.
            cmdPrm.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' This only updates the existing "0001" row and never inserts one. A checked SSL box is
    ''' written as "0" and an unchecked box as "1". Reading back "0" gives ("0" &lt;&gt; "1") =
    ''' True, so the box is checked again.
    ''' </summary>
    Private Sub Grabar_Parametros()
        Dim strSeg As String
        If chkSsl.Checked Then
            strSeg = "0"
        Else
            strSeg = "1"
        End If
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strPrm = "UPDATE CxcPrm SET CxcPrm_SvrSmtp = @Svr, CxcPrm_PtoSmtp = @Pto, CxcPrm_SegSmtp = @Seg, " & _
            "CxcPrm_DeEmi = @De, CxcPrm_PswEmi = @Psw, CxcPrm_AsuEmi = @Asu, CxcPrm_MsgEmi = @Msg, " & _
            "CxcPrm_Copia = @Copia WHERE CxcPrm_Cve = @Cve"
            cmdPrm = New SqlCommand(strPrm, cnnBDCxc)
            cmdPrm.Parameters.AddWithValue("@Svr", txtSvr.Text.Trim)
            cmdPrm.Parameters.AddWithValue("@Pto", txtPto.Text.Trim)
            cmdPrm.Parameters.AddWithValue("@Seg", strSeg)
            cmdPrm.Parameters.AddWithValue("@De", txtDe.Text.Trim)
            cmdPrm.Parameters.AddWithValue("@Psw", txtPsw.Text.Trim)
            cmdPrm.Parameters.AddWithValue("@Asu", txtAsu.Text.Trim)
            ' The message is the only value that is not trimmed, so its leading spaces, trailing
            ' spaces and line breaks are stored as typed.
            cmdPrm.Parameters.AddWithValue("@Msg", txtMsg.Text)
            cmdPrm.Parameters.AddWithValue("@Copia", txtCopia.Text.Trim)
            cmdPrm.Parameters.AddWithValue("@Cve", strClavePrm)
            ' This is the number of rows matched by the key, normally 1 when the parameter row
            ' exists.
            intReg = cmdPrm.ExecuteNonQuery()
            If intReg = 0 Then
                Microsoft.VisualBasic.Beep()
                MessageBox.Show("No existen los parámetros del sistema." & vbCr & "Dé de alta los parámetros primero.", "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Exit Try skips the in-memory copy and the audit entry, but the Finally block
                ' still closes the connection.
                Exit Try
            End If
            ' Los valores quedan también en memoria para esta sesión.
            mSvrSmtp = txtSvr.Text.Trim
            mPtoSmtp = txtPto.Text.Trim
            mSegSmtp = strSeg
            mDeEmi = txtDe.Text.Trim
            mPswEmi = txtPsw.Text.Trim
            mAsuEmi = txtAsu.Text.Trim
            ' As in the UPDATE, the message is kept untrimmed.
            mMsgEmi = txtMsg.Text
            mEmaGrl = txtCopia.Text.Trim
            ' The type "M" and the activity text are set immediately before Registra_seguridad,
            ' which is reached only after an update that changed a row.
            strTipo = "M"
            strActividad = "Modificación: Servidor Smtp, emisor y mensaje."
            Registra_seguridad()
            Microsoft.VisualBasic.Beep()
            MessageBox.Show("Datos grabados.", "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdPrm.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace get through; every other key is discarded by
    ''' setting Handled. An empty port can still be saved.
    ''' </summary>
    Private Sub txtPto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPto.KeyPress
        ' El puerto es numérico: los estados de cuenta lo asignan a SmtpClient.Port.
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        ' The wait cursor covers the synchronous save. Grabar_Parametros handles its own
        ' exceptions, so the default cursor is always restored.
        Cursor.Current = Cursors.WaitCursor
        Grabar_Parametros()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        ' The form closes without saving; edits that were not saved are lost.
        Me.Close()
    End Sub
End Class
End Namespace
