Namespace WelnoNo
''' <summary>
''' Elección del año de operación entre los años de modVectorAnos (posiciones de 4 caracteres, una
''' por sistema); propone el de Cuentas por Cobrar (sistema modSistema). Aceptar fija modAno;
''' Cancelar no lo toca.
''' </summary>
Public Class frmCxc_AnoOperacion

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub frmCxc_AnoOperacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intI As Integer
        Dim strAno As String

        cmbAno.Items.Clear()
        For intI = 1 To Len(modVectorAnos) Step 4
            strAno = Mid(modVectorAnos, intI, 4).Trim
            If Len(strAno) = 4 And IsNumeric(strAno) Then
                If Val(strAno) > 0 And Not cmbAno.Items.Contains(strAno) Then cmbAno.Items.Add(strAno)
            End If
        Next intI
        strAno = Mid(modVectorAnos & "", (4 * (Val(modSistema) - 1)) + 1, 4).Trim
        If cmbAno.Items.Contains(strAno) Then
            cmbAno.SelectedItem = strAno
        ElseIf cmbAno.Items.Count > 0 Then
            cmbAno.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If cmbAno.Text = "" Then
            MessageBox.Show("Seleccione el año de operación.", "Año de operación", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        modAno = cmbAno.Text
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
End Namespace
