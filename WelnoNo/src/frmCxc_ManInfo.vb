Namespace WelnoNo
''' <summary>
''' Ayuda (Información) del cierre anual: texto fijo que explica el proceso de frmCxc_ManCieAnu.
''' </summary>
Public Class frmCxc_ManInfo

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub frmCxc_ManInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The help text is fixed and rebuilt on each load. Consecutive vbCrLf pairs leave a blank
        ' line between sections, and the indented "  - " and "  1." lines keep the lists aligned
        ' under their headings.
        txtInfo.Text = "CIERRE ANUAL" & vbCrLf & vbCrLf & _
        "El cierre anual crea la base de datos de cuentas por cobrar del año siguiente a partir de la del año actual." & vbCrLf & vbCrLf & _
        "Antes de iniciar:" & vbCrLf & _
        "  - Haga un respaldo de la base de datos." & vbCrLf & _
        "  - Ningún otro usuario debe estar conectado al sistema." & vbCrLf & _
        "  - El proceso sólo se permite en conexión LOCAL o RED, no en INTERNET." & vbCrLf & vbCrLf & _
        "El proceso (botón Iniciar):" & vbCrLf & _
        "  1. Calcula el saldo de cada documento." & vbCrLf & _
        "  2. Separa la base de datos del año actual, la copia con el nombre del año siguiente y adjunta las dos." & vbCrLf & _
        "  3. Agrega el año nuevo a los años de operación." & vbCrLf & _
        "  4. En la base del año nuevo borra la bitácora de seguridad y, salvo que los parámetros indiquen conservarlos, los documentos pagados con sus movimientos." & vbCrLf & vbCrLf & _
        "Si la base de datos del año siguiente ya existe, el cierre ya fue realizado y no se repite." & vbCrLf & vbCrLf & _
        "Al terminar, el sistema se cierra; al volver a entrar se trabaja con el año nuevo."
        ' Moves the caret to the start with no text selected, so the help opens at its first line
        ' rather than highlighted.
        txtInfo.SelectionStart = 0
        txtInfo.SelectionLength = 0
        ' Centering runs last, after the text is in place, so the form appears centered on screen.
        CenterToScreen()
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        ' Closing simply dismisses the help window and changes no state.
        Me.Close()
    End Sub
End Class
End Namespace
