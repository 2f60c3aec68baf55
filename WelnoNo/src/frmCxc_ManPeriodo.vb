Namespace WelnoNo
''' <summary>
''' Cambia el mes de operación de la sesión: modMesOpe ("01".."12"), modNomMes (nombre del mes, que
''' el menú principal exhibe al volver) y modDia (último día del mes, que usan las capturas). Sólo
''' lo abre mnuManPer_Click, que ningún menú dispara.
''' </summary>
Public Class frmCxc_ManPeriodo

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub frmCxc_ManPeriodo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbMes.Items.Clear()
        cmbMes.Items.AddRange(New Object() {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", _
        "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"})
        If Val(modMesOpe) >= 1 And Val(modMesOpe) <= 12 Then
            cmbMes.SelectedIndex = CInt(Val(modMesOpe)) - 1
        Else
            cmbMes.SelectedIndex = Today.Month - 1
        End If
        CenterToScreen()
        Dim cls_Logo As New claseLogoSierra
        cls_Logo.clase_ExhibeLogo()
        Try
            Icon = cls_Logo.clase_icon
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim intAno As Integer
        modMesOpe = Format(cmbMes.SelectedIndex + 1, "00")
        modNomMes = cmbMes.Text
        intAno = CInt(Val(modAno))
        If intAno < 1 Or intAno > 9999 Then
            intAno = Today.Year
        End If
        modDia = Date.DaysInMonth(intAno, cmbMes.SelectedIndex + 1).ToString
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
End Namespace
