' Lists members whose status is "DESACTIVO" in a grid, filtered by the text in FILTRAR.
' Double-clicking a row copies its number and name into the text boxes, and BOTSUPR passes that
' number to eliminarsocio with "ACTIVO". The grid is reloaded after each filter change and each
' action, and closing the form refreshes the Socios window's active list.
Namespace GYM
Public Class Baja
    Private Sub Bajas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DATASELECCION.ReadOnly = True
        DATASELECCION.DataSource = buscar(FILTRAR.Text, "DESACTIVO")
        ' Columns are set up by index, so buscar must return member number, name and last fee in
        ' that order, and the fee column stays hidden.
        DATASELECCION.Columns(0).Width = 150
        DATASELECCION.Columns(1).Width = 468
        DATASELECCION.Columns(2).Visible = False

        DATASELECCION.Columns(0).HeaderText = "N° Socio"
        DATASELECCION.Columns(1).HeaderText = "Nombre y Apellido"
        DATASELECCION.Columns(2).HeaderText = "Ultima Cuota"

        DATASELECCION.RowHeadersWidth = 24
        DATASELECCION.AllowUserToAddRows = False
        DATASELECCION.ReadOnly = True
    End Sub
    Private Sub DATASELECCION_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DATASELECCION.CellMouseDoubleClick
        Try
            ' Double-clicking the header gives RowIndex -1, so Rows(POS) throws and the empty
            ' Catch leaves ID and NOMSUPRIM as they were.
            Dim POS As Integer = e.RowIndex
            ID.Text = DATASELECCION.Rows(POS).Cells(0).Value.ToString
            NOMSUPRIM.Text = DATASELECCION.Rows(POS).Cells(1).Value.ToString

        Catch ex As Exception
        End Try
    End Sub
    Private Sub FILTRAR_TextChanged(sender As Object, e As EventArgs) Handles FILTRAR.TextChanged
        DATASELECCION.DataSource = buscar(FILTRAR.Text, "DESACTIVO")
    End Sub

    Private Sub bajas_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Reloads the main list with active members, using the main window's filter text.
        Socios.DATASOCIOS.DataSource = buscar(Socios.FILTRAR1.Text, "ACTIVO")
        Socios.pintar()
    End Sub

    Private Sub BOTSUPR_Click(sender As Object, e As EventArgs) Handles BOTSUPR.Click
        ' ID is filled by the double-click handler, so an empty box means no row has been chosen.
        If ID.Text <> "" Then
            eliminarsocio(CInt(ID.Text), "ACTIVO")
            DATASELECCION.DataSource = buscar(FILTRAR.Text, "DESACTIVO")
        Else
            MsgBox("Seleccione a un socio", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub Baja_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyData

            Case Keys.Enter

                BOTSUPR.PerformClick()
        End Select
    End Sub
End Class
End Namespace
