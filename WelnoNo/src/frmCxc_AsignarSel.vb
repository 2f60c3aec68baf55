Imports System.Data.SqlClient

Namespace WelnoNo
''' <summary>
''' Assigns selections to the client open in frmCxc_AltaClientes. The client keeps them in
''' modVecSel (OpeCli_Sel): position n is "1" when selection n (OpeSel key "00n") is assigned.
''' This form only edits modVecSel; the client form shows it again when this closes and writes it
''' to OpeCli_Sel when the client is saved.
''' </summary>
Public Class frmCxc_AsignarSel

    Private cnnBDOpe As New SqlConnection
    Private dapSel As New SqlDataAdapter
    Private dasSel As New DataSet
    Private strSel As String
    Private davSel As New DataView

    Private Sub frmCxc_AsignarSel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As claseResizeForm
        Dim objLogo As claseLogoSierra

        ' A client with no vector yet gets one with nothing assigned.
        If modVecSel Is Nothing Then
            modVecSel = ""
        End If
        modVecSel = modVecSel.PadRight(100, "0"c)

        Exhibe_grid()
        Tool_tips()

        obj = New claseResizeForm
        obj.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdSel
        obj.ResizeGrid()

        Me.CenterToScreen()

        objLogo = New claseLogoSierra
        objLogo.clase_ExhibeLogo()
        Try
            PicLogo.Image = objLogo.clase_picLogo1c
        Catch de As Exception
        End Try
        Try
            Me.Icon = objLogo.clase_icon
        Catch dw As Exception
        End Try
    End Sub

    Private Sub grdSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSel.Click, grdSel.CurrentCellChanged
        If grdSel.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        grdSel.Select(grdSel.CurrentRowIndex)
    End Sub

    Private Sub grdSel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSel.DoubleClick
        ' A double click marks or unmarks the selection of the row.
        If grdSel.CurrentRowIndex < 0 Or grdSel.CurrentRowIndex >= davSel.Count Then
            Exit Sub
        End If

        If davSel.Item(grdSel.CurrentRowIndex).Item("aAsg").ToString = "Sí" Then
            davSel.Item(grdSel.CurrentRowIndex).Item("aAsg") = ""
        Else
            davSel.Item(grdSel.CurrentRowIndex).Item("aAsg") = "Sí"
        End If
    End Sub

    Private Sub Asigna_campos()
        Dim intPos As Integer

        ' Only keys 001 to 100 have a place in the vector.
        For Each drvSel As DataRowView In davSel
            intPos = CInt(Val(drvSel.Item("aCve").ToString))
            If intPos >= 1 And intPos <= Len(modVecSel) Then
                If drvSel.Item("aAsg").ToString = "Sí" Then
                    Mid(modVecSel, intPos, 1) = "1"
                Else
                    Mid(modVecSel, intPos, 1) = "0"
                End If
            End If
        Next
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(Me.grdSel, "Doble click en registro para asignar o quitar la selección")
    End Sub

    Private Sub Exhibe_grid()
        Dim intPos As Integer

        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strSel = "SELECT * FROM vwSel ORDER BY aCve"
            dapSel.SelectCommand = New SqlCommand(strSel, cnnBDOpe)
            dasSel = New DataSet
            dapSel.Fill(dasSel, "grdSel")

            ' aAsg shows "Sí" for each selection the client already has.
            dasSel.Tables("grdSel").Columns.Add("aAsg", GetType(String))
            For Each drSel As DataRow In dasSel.Tables("grdSel").Rows
                intPos = CInt(Val(drSel.Item("aCve").ToString))
                If intPos >= 1 And intPos <= Len(modVecSel) AndAlso Mid(modVecSel, intPos, 1) = "1" Then
                    drSel.Item("aAsg") = "Sí"
                Else
                    drSel.Item("aAsg") = ""
                End If
            Next

            davSel = dasSel.Tables("grdSel").DefaultView
            grdSel.DataSource = davSel

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            dapSel.Dispose()
            dasSel.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Asigna_campos()
        Me.Close()
    End Sub

End Class
End Namespace
