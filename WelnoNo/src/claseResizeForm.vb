Namespace WelnoNo
    ''' <summary>
    ''' Ajusta una forma a la resolucion de pantalla y las columnas del grid de mGrd / mGrdView.
    ''' </summary>
    Public Class claseResizeForm

        ''' <summary>
        ''' The form is first clamped to the primary working area. Only when that area is narrower
        ''' than the design width does the form scale on each axis by screen size divided by design
        ''' size, so an 800x570 area with a 1024x768 design gives 0.78 and 0.74. Non-positive design
        ''' sizes skip the scaling.
        ''' </summary>
        Public Sub ResizeForm(ByVal frm As Form, ByVal intAncho As Integer, ByVal intAlto As Integer)
            Dim rctPantalla As Rectangle = Screen.PrimaryScreen.WorkingArea
            If frm.Width > rctPantalla.Width Then frm.Width = rctPantalla.Width
            If frm.Height > rctPantalla.Height Then frm.Height = rctPantalla.Height
            If intAncho > 0 AndAlso intAlto > 0 AndAlso rctPantalla.Width < intAncho Then
                frm.Scale(New SizeF(CSng(rctPantalla.Width / intAncho), CSng(rctPantalla.Height / intAlto)))
            End If
        End Sub

        ''' <summary>
        ''' Both grids shrink by working-area width divided by mWidht, and columns never grow. For
        ''' example, 800/1024 turns a 100-pixel column into 78.
        ''' </summary>
        Public Sub ResizeGrid()
            Dim dblFactor As Double
            If mWidht <= 0 Then Exit Sub
            dblFactor = Screen.PrimaryScreen.WorkingArea.Width / mWidht
            If dblFactor >= 1 Then Exit Sub
            If mGrd IsNot Nothing Then
                For Each tabEstilo As DataGridTableStyle In mGrd.TableStyles
                    For Each colEstilo As DataGridColumnStyle In tabEstilo.GridColumnStyles
                        colEstilo.Width = CInt(colEstilo.Width * dblFactor)
                    Next
                Next
            End If
            If mGrdView IsNot Nothing Then
                For Each colVista As DataGridViewColumn In mGrdView.Columns
                    colVista.Width = CInt(colVista.Width * dblFactor)
                Next
            End If
        End Sub
    End Class
End Namespace
