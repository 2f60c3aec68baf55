Imports System.IO
Imports System.Reflection

''' <summary>
''' Lo comun de las pruebas: la conexion al sustituto de SQL Server (CXC_SQLSERVER, CXC_SQLPASSWORD), las
''' bases de datos de prueba, y la lectura y escritura directa de tablas para preparar y revisar cada caso.
''' </summary>
Public Module Prueba
    Public Const Licencia As String = "000999"
    Public Const Ano As String = "2026"
    Public Const Empresa As String = "EMPRESA DE PRUEBA"
    Private bolBasesCreadas As Boolean
    Private dtParametros As DataTable

    Public Function Servidor() As String
        Return If(Environment.GetEnvironmentVariable("CXC_SQLSERVER"), "127.0.0.1,1433")
    End Function

    Public Function Password() As String
        Return If(Environment.GetEnvironmentVariable("CXC_SQLPASSWORD"), "Cxc.Prueba1")
    End Function

    Public Function NombreBD(ByVal strPrefijo As String) As String
        If strPrefijo = "BDSeg" Then Return strPrefijo
        Return strPrefijo & "_" & Licencia & "_" & Ano
    End Function

    Public Function Cadena(ByVal strPrefijo As String) As String
        Return CadenaDe(NombreBD(strPrefijo))
    End Function

    Public Function CadenaDe(ByVal strBD As String) As String
        Return "Data Source=" & Servidor() & ";User ID=sa;Password=" & Password() & ";Initial Catalog=" & strBD & ";POOLING=FALSE"
    End Function

    ''' <summary>Crea de nuevo la base strBD con uno de los scripts de WelnoNo/sql.</summary>
    Public Sub CrearBase(ByVal strBD As String, ByVal strScript As String)
        Dim strDll As String = """" & If(Environment.GetEnvironmentVariable("SQLSERVER_DLL"), Path.Combine(Raiz(), "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")) & """"
        Correr("dotnet", strDll & " drop " & strBD)
        Correr("dotnet", strDll & " apply " & strBD & " """ & Path.Combine(Raiz(), "WelnoNo", "sql", strScript) & """")
    End Sub

    Private Sub Correr(ByVal strPrograma As String, ByVal strArgumentos As String)
        Dim psi As New ProcessStartInfo(strPrograma, strArgumentos)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        Dim p As Process = Process.Start(psi)
        Dim strSalida As String = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
        p.WaitForExit()
        If p.ExitCode <> 0 Then Throw New Exception(strPrograma & " " & strArgumentos & ": " & strSalida)
    End Sub

    Public Function EscalarEn(ByVal strNombreBD As String, ByVal strSql As String, ByVal ParamArray valores() As Object) As Object
        Using cnn As New SqlConnection(CadenaDe(strNombreBD))
            cnn.Open()
            Return Comando(cnn, strSql, valores).ExecuteScalar()
        End Using
    End Function


    ''' <summary>
    ''' Crea, una vez por corrida, el juego de bases de la licencia y el ano de prueba (BDCxc ya actualizada) y,
    ''' en cada llamada, deja el renglon de parametros de CxC (CxcPrm) como quedo al crearlas: cada prueba parte
    ''' de el y pone encima los parametros que lee.
    ''' </summary>
    Public Sub CrearBases()
        If Not bolBasesCreadas Then
            Correr("bash", """" & Path.Combine(Raiz(), "WelnoNo", "sql", "crear-bases.sh") & """ " & Licencia & " " & Ano)
            Call New dllActualizaBDCxc.claActBDCxc().AutVerCxc(Cadena("BDCxc"))
            dtParametros = Tabla("BDCxc", "SELECT * FROM CxcPrm")
            bolBasesCreadas = True
        End If
        Dim lstColumnas As New List(Of String)
        Dim lstValores As New List(Of Object)
        For Each col As DataColumn In dtParametros.Columns
            lstColumnas.Add(col.ColumnName & " = @p" & lstValores.Count)
            lstValores.Add(dtParametros.Rows(0)(col))
        Next
        Ejecutar("BDCxc", "UPDATE CxcPrm SET " & String.Join(", ", lstColumnas), lstValores.ToArray())
    End Sub

    Public Function Raiz() As String
        If Environment.GetEnvironmentVariable("CXC_RAIZ") IsNot Nothing Then Return Environment.GetEnvironmentVariable("CXC_RAIZ")
        Dim d As New DirectoryInfo(Path.GetDirectoryName(GetType(Prueba).Assembly.Location))
        Do While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, "Cxc.sln"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function

    Private Function Comando(ByVal cnn As SqlConnection, ByVal strSql As String, ByVal valores() As Object) As SqlCommand
        Dim cmd As New SqlCommand(strSql, cnn)
        For i As Integer = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, If(valores(i), DBNull.Value))
        Next
        Return cmd
    End Function

    Public Function Ejecutar(ByVal strBD As String, ByVal strSql As String, ByVal ParamArray valores() As Object) As Integer
        Using cnn As New SqlConnection(Cadena(strBD))
            cnn.Open()
            Return Comando(cnn, strSql, valores).ExecuteNonQuery()
        End Using
    End Function

    Public Function Escalar(ByVal strBD As String, ByVal strSql As String, ByVal ParamArray valores() As Object) As Object
        Return EscalarEn(NombreBD(strBD), strSql, valores)
    End Function

    Public Function Tabla(ByVal strBD As String, ByVal strSql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim dt As New DataTable
        Using cnn As New SqlConnection(Cadena(strBD))
            cnn.Open()
            Dim dap As New SqlDataAdapter(Comando(cnn, strSql, valores))
            dap.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>Deja vacias las tablas que una prueba llena, para que cada caso empiece igual.</summary>
    Public Sub Vaciar(ByVal strBD As String, ByVal ParamArray tablas() As String)
        For Each t As String In tablas
            Ejecutar(strBD, "DELETE FROM " & t)
        Next
    End Sub

    ''' <summary>Procesa los eventos pendientes de la interfaz.</summary>
    Public Sub Eventos()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub
End Module

''' <summary>
''' Mientras existe, cierra cada MessageBox que el programa muestra (guardando su texto y contestando con
''' Respuesta) y entrega las demas ventanas modales a Manejador, que las llena y las cierra.
''' </summary>
Public Class Vigia
    Implements IDisposable
    Public ReadOnly Mensajes As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.Yes
    Public Manejador As Func(Of Form, Boolean)
    Private WithEvents tmr As New Timer
    Private ReadOnly vistas As New HashSet(Of Form)
    ' Solo contesta la Vigia mas reciente, aunque una prueba anterior haya dejado la suya viva.
    Private Shared ReadOnly pila As New List(Of Vigia)

    Public Sub New(Optional ByVal fnManejador As Func(Of Form, Boolean) = Nothing)
        Manejador = fnManejador
        pila.Add(Me)
        tmr.Interval = 50
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
        If pila(pila.Count - 1) IsNot Me Then Exit Sub
        Dim formas As New List(Of Form)
        For Each f As Form In Application.OpenForms
            formas.Add(f)
        Next
        For Each f As Form In formas
            If f.GetType().Name = "MessageBoxForm" Then
                Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Mensajes.Add(CStr(fi.GetValue(f)))
                f.DialogResult = Respuesta
                f.Close()
            ElseIf Manejador IsNot Nothing AndAlso f.Modal AndAlso Not vistas.Contains(f) Then
                If Manejador(f) Then vistas.Add(f)
            End If
        Next
    End Sub

    Public Function Todo() As String
        Return String.Join(vbLf, Mensajes)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
        pila.Remove(Me)
    End Sub
End Class
