Imports System.Reflection

Public Class FormasTests
    ''' <summary>
    ''' Cada forma del programa arma sus controles: su InitializeComponent encuentra en sus recursos cada
    ''' imagen que pide.
    ''' </summary>
    <Fact>
    Public Sub Cada_forma_arma_sus_controles_con_sus_recursos()
        Dim fallas As New List(Of String)
        Dim intFormas As Integer
        For Each t As Type In GetType(WelnoNo.frmCxc_MenuPrincipal).Assembly.GetTypes()
            If GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract Then
                intFormas += 1
                Try
                    Using f As Form = CType(Activator.CreateInstance(t), Form)
                    End Using
                Catch ex As TargetInvocationException
                    fallas.Add(t.Name & ": " & ex.InnerException.ToString())
                End Try
            End If
        Next
        Assert.Empty(fallas)
        Assert.True(intFormas > 50, intFormas & " formas")
    End Sub
End Class
