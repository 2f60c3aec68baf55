Imports System.Data.SqlClient
Namespace WelnoNo
    ''' <summary>
    ''' Registra cada actividad del usuario en la bitacora de seguridad CxcSeguridad de la base de
    ''' datos de cuentas por cobrar (modstrcnnBDCxc).
    ''' </summary>
    Public Class claseRegistraSeguridad
        ''' <summary>
        ''' Set these four fields through the properties below before calling Registra_Seguridad;
        ''' any field left as Nothing is written as an empty string.
        ''' </summary>
        Dim strNumeroUsuario As String
        Dim strNombreUsuario As String
        Dim strTipo As String
        Dim strActividad As String

        Public Property NumeroUsuario() As String
            Get
                Return strNumeroUsuario
            End Get
            Set(ByVal Value As String)
                strNumeroUsuario = Value
            End Set
        End Property
        Public Property NombreUsuario() As String
            Get
                Return strNombreUsuario
            End Get
            Set(ByVal Value As String)
                strNombreUsuario = Value
            End Set
        End Property
        Public Property Tipo() As String
            Get
                Return strTipo
            End Get
            Set(ByVal Value As String)
                strTipo = Value
            End Set
        End Property
        Public Property Actividad() As String
            Get
                Return strActividad
            End Get
            Set(ByVal Value As String)
                strActividad = Value
            End Set
        End Property

        ''' <summary>
        ''' Each call opens its own connection on modstrcnnBDCxc, inserts one row and closes the
        ''' connection in Finally. The empty Catch swallows any failure, such as a bad connection
        ''' string or a missing table, so the caller gets no sign that no row was written.
        ''' </summary>
        Public Sub Registra_Seguridad()
            Dim cnnBDCxc As New SqlConnection
            Dim cmdSeg As New SqlCommand
            Try
                cnnBDCxc.ConnectionString = modstrcnnBDCxc
                cnnBDCxc.Open()
                cmdSeg.Connection = cnnBDCxc
                ' The values go in as parameters, so quotes in names or activity text are stored
                ' exactly as typed.
                cmdSeg.CommandText = "INSERT INTO CxcSeguridad (CxcSeguridad_Usr, CxcSeguridad_Nom, CxcSeguridad_Tip, CxcSeguridad_Act, CxcSeguridad_Fec) VALUES (@Usr, @Nom, @Tip, @Act, @Fec)"
                cmdSeg.Parameters.AddWithValue("@Usr", If(strNumeroUsuario, ""))
                cmdSeg.Parameters.AddWithValue("@Nom", If(strNombreUsuario, ""))
                cmdSeg.Parameters.AddWithValue("@Tip", If(strTipo, ""))
                cmdSeg.Parameters.AddWithValue("@Act", If(strActividad, ""))
                ' The timestamp comes from the client machine's local clock at insert time.
                cmdSeg.Parameters.AddWithValue("@Fec", Now)
                cmdSeg.ExecuteNonQuery()
            Catch ex As Exception
            Finally
                ' This line also runs when Open failed, and Close on a connection that never
                ' opened does nothing.
                cnnBDCxc.Close()
            End Try
        End Sub
    End Class
End Namespace
