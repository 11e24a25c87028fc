' Manages a gym's active members on one form: listing and filtering them, adding, renaming and
' deactivating them, and recording or deleting their payments. Most changes rebind DATASOCIOS with
' buscar(FILTRAR1.Text, "ACTIVO") and then call pintar, which colours each member's Mes1..Mes12
' cells for months paid in the year held in Label11. Double-clicking a member copies its ID and
' name into the entry, edit and payment text boxes. The change to ID_SOCIO loads that member's
' payments into DATAPAGOS and lets pintarcalendario colour the M1..M12 controls in Panel2.
Namespace GYM
Public Class Socios

    Public Sub limpiarcamposingreso()
        IDSOC1.Clear()
        NOMSOC1.Clear()
    End Sub

    Public Sub limpiarcamposborrar()
        IDSOCMOD1.Clear()
        NOMSUPRIM1.Clear()
        NOMSUPRIM1.Enabled = False
    End Sub

    ''' <summary>
    ''' Only ever turns cells green and never back, so every caller rebinds DATASOCIOS first to
    ''' start from uncoloured rows. It does nothing when the active filter query returns no rows.
    ''' </summary>
    Public Sub pintar()
        If buscar(FILTRAR1.Text, "ACTIVO").Rows.Count > 0 Then
            Dim idsociosVisibles As New List(Of Integer)
            Dim mesesVisibles As New List(Of Integer)
            ' Collects the IDs actually shown in the grid, skipping the placeholder new row and
            ' any ID that does not parse, so payments are fetched only for visible members.
            For Each row As DataGridViewRow In DATASOCIOS.Rows
                If row.IsNewRow Then Continue For
                Dim idSocio As Integer
                If Integer.TryParse(row.Cells("ID").Value.ToString(), idSocio) Then
                    idsociosVisibles.Add(idSocio)
                End If
            Next
            For i As Integer = 1 To 12
                mesesVisibles.Add(i)
            Next
            ' One query fetches every payment for those members across all twelve months of the
            ' year shown in Label11, rather than one query per cell.
            Dim resultado As DataTable = buscarPagosParaSociosYMeses(idsociosVisibles, mesesVisibles, Label11.Text)
            For Each filaPago As DataRow In resultado.Rows
                Dim idSocio As Integer = filaPago.Item("ID_Socio")
                Dim fechaPago As String = filaPago.Item("Fecha").ToString()
                ' Example: a payment by member 7 whose date yields month 3 turns member 7's Mes3
                ' cell green; months outside 1..12 are ignored.
                Dim mes As Integer = ObtenerMesDesdeFecha(fechaPago)
                If mes >= 1 AndAlso mes <= 12 Then
                    ' The row is matched through the column named "ID", while the highlight below
                    ' uses fixed indexes 12 and 13, which the double-click handler reads as the
                    ' member's ID and name.
                    Dim filaDataGrid As DataGridViewRow = DATASOCIOS.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(fila) CInt(fila.Cells("ID").Value) = idSocio)
                    If filaDataGrid IsNot Nothing Then
                        ' Must match the Mes1..Mes12 column names added in Socios_Load.
                        Dim columnName As String = "Mes" & mes
                        Dim celda As DataGridViewCell = filaDataGrid.Cells(columnName)
                        celda.Style.BackColor = Color.Green

                        ' A payment in the current month also marks the member's ID and name
                        ' cells, in green with white text.
                        If mes = Today.Month Then
                            filaDataGrid.Cells(12).Style.BackColor = Color.Green
                            filaDataGrid.Cells(12).Style.ForeColor = Color.White
                            filaDataGrid.Cells(13).Style.BackColor = Color.Green
                            filaDataGrid.Cells(13).Style.ForeColor = Color.White
                        End If
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Colours the twelve M1..M12 controls in Panel2 for the member in ID_SOCIO: green with white
    ''' text if a payment matches that month, white with black text otherwise.
    ''' </summary>
    Public Sub pintarcalendario()
        If ID_SOCIO.Text <> "" Then
            For i As Integer = 1 To 12
                ' For month 3 the pattern is "/3/" followed by the year in Label11, and
                ' buscarfecha is queried once per month with it.
                Dim fechaBuscada As String = "/" + CStr(i) + "/" + Label11.Text
                For Each control In Panel2.Controls
                    Dim nombre As String = "M" + CStr(i)
                    ' Controls are reached late-bound through their Name, so any Panel2 control
                    ' named M1..M12 is coloured, whatever its type.
                    If control.Name = nombre Then
                        If buscarfecha(ID_SOCIO.Text, fechaBuscada).Rows.Count > 0 Then
                            control.BackColor = Color.Green
                            control.ForeColor = Color.White
                        Else
                            control.BackColor = Color.White
                            control.ForeColor = Color.Black
                        End If
                    End If
                Next
            Next
        Else
            ' With no member chosen, all twelve month controls are reset to white with black text.
            For i As Integer = 1 To 12
                For Each control In Panel2.Controls
                    Dim nombre As String = "M" + CStr(i)
                    If control.Name = nombre Then
                        control.BackColor = Color.White
                        control.ForeColor = Color.Black
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub Socios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        conexion.Close()
        DATASOCIOS.DataSource = buscar(FILTRAR1.Text, "ACTIVO")
        ' At this point columns 0 to 2 are the bound query columns, and column 2 is hidden.
        DATASOCIOS.Columns(0).Width = 80
        DATASOCIOS.Columns(1).Width = 210
        DATASOCIOS.Columns(2).Visible = False
        DATASOCIOS.Columns(0).HeaderText = "N° Socio"
        DATASOCIOS.Columns(1).HeaderText = "Nombre y Apellido"
        DATASOCIOS.Columns.Add("Mes1", "1")
        DATASOCIOS.Columns.Add("Mes2", "2")
        DATASOCIOS.Columns.Add("Mes3", "3")
        DATASOCIOS.Columns.Add("Mes4", "4")
        DATASOCIOS.Columns.Add("Mes5", "5")
        DATASOCIOS.Columns.Add("Mes6", "6")
        DATASOCIOS.Columns.Add("Mes7", "7")
        DATASOCIOS.Columns.Add("Mes8", "8")
        DATASOCIOS.Columns.Add("Mes9", "9")
        DATASOCIOS.Columns.Add("Mes10", "10")
        DATASOCIOS.Columns.Add("Mes11", "11")
        DATASOCIOS.Columns.Add("Mes12", "12")
        ' Indexes 3 to 14 are the twelve Mes columns just added, each narrowed to a 25-pixel cell.
        DATASOCIOS.Columns(3).Width = 25
        DATASOCIOS.Columns(4).Width = 25
        DATASOCIOS.Columns(5).Width = 25
        DATASOCIOS.Columns(6).Width = 25
        DATASOCIOS.Columns(7).Width = 25
        DATASOCIOS.Columns(8).Width = 25
        DATASOCIOS.Columns(9).Width = 25
        DATASOCIOS.Columns(10).Width = 25
        DATASOCIOS.Columns(11).Width = 25
        DATASOCIOS.Columns(12).Width = 25
        DATASOCIOS.Columns(13).Width = 25
        DATASOCIOS.Columns(14).Width = 25
        DATASOCIOS.RowHeadersWidth = 24
        DATASOCIOS.AllowUserToAddRows = False
        DATASOCIOS.ReadOnly = True
        DATAPAGOS.ReadOnly = True
        ' Label11 holds the year that pintar, pintarcalendario and the year arrows all read; it
        ' starts at the current year.
        Label11.Text = Date.Today.Year
        limpiarcamposborrar()
        limpiarcamposingreso()
        pintar()
        ' The grid is bound again now that the month columns exist. From here on the class reads
        ' cells 12 and 13 as a member's ID and name.
        DATASOCIOS.DataSource = buscar(FILTRAR1.Text, "ACTIVO")
        pintar()
        DATASOCIOS.ClearSelection()
        If DATASOCIOS.Rows.Count > 0 Then
            ' Selecting cells 12 and 13 highlights the first member's ID and name, the same pair
            ' the click handlers select.
            DATASOCIOS.Rows(0).Cells(12).Selected = True
            DATASOCIOS.Rows(0).Cells(13).Selected = True
        End If
    End Sub

    Private Sub FILTRAR1_TextChanged(sender As Object, e As EventArgs) Handles FILTRAR1.TextChanged
        Try
            ' When the filter matches nobody, a message is shown and the filter is cleared.
            ' Clearing raises this handler again with empty text, which lists all active members.
            If buscar(FILTRAR1.Text, "ACTIVO").Rows.Count > 0 Then
                DATASOCIOS.DataSource = buscar(FILTRAR1.Text, "ACTIVO")
                pintar()
            Else
                MsgBox("Socio no encontrado", MsgBoxStyle.Exclamation)
                FILTRAR1.Clear()
            End If

            DATASOCIOS.ClearSelection()
            ' If the grid is empty, Rows(0) throws, and the catch shows the same message and
            ' clears the filter.
            DATASOCIOS.Rows(0).Cells(12).Selected = True
            DATASOCIOS.Rows(0).Cells(13).Selected = True

        Catch ex As Exception
            MsgBox("Socio no encontrado", MsgBoxStyle.Exclamation)
            FILTRAR1.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the member's ID into IDSOC1, ID_SOCIO and IDSOCMOD1, and the name into NOMSOC1, SOCIO
    ''' and NOMSUPRIM1. Setting ID_SOCIO also reloads that member's payments and calendar. A
    ''' double-click on the header gives row -1, and the exception is swallowed.
    ''' </summary>
    Private Sub DATASOCIOS_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DATASOCIOS.CellMouseDoubleClick
        Try
            Dim indice As Integer = e.RowIndex
            IDSOC1.Text = DATASOCIOS.Rows(indice).Cells(12).Value.ToString()
            ID_SOCIO.Text = DATASOCIOS.Rows(indice).Cells(12).Value.ToString()
            IDSOCMOD1.Text = DATASOCIOS.Rows(indice).Cells(12).Value.ToString()
            NOMSOC1.Text = DATASOCIOS.Rows(indice).Cells(13).Value.ToString()
            SOCIO.Text = DATASOCIOS.Rows(indice).Cells(13).Value.ToString()
            NOMSUPRIM1.Text = DATASOCIOS.Rows(indice).Cells(13).Value.ToString()
            DATASOCIOS.ClearSelection()
            DATASOCIOS.Rows(e.RowIndex).Cells(12).Selected = True
            DATASOCIOS.Rows(e.RowIndex).Cells(13).Selected = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BOTINGRE1_Click(sender As Object, e As EventArgs) Handles BOTINGRE1.Click
        ' The new ID is the largest existing one plus one, for example 41 gives 42, or 1 when
        ' there are no members at all.
        If buscartodos().Rows.Count > 0 Then
            IDSOC1.Text = MAxID_socios() + 1
        Else
            IDSOC1.Text = 1
        End If
        If NOMSOC1.Text = "" Then
            MsgBox("Ingrese los datos en los campos requeridos", MsgBoxStyle.Critical)
            limpiarcamposingreso()
        Else
            ' A name already on file is refused, and the grid is narrowed to the matching members
            ' so the existing entry can be seen.
            If buscarcomprobarnom(NOMSOC1.Text).Rows.Count > 0 Then
                DATASOCIOS.DataSource = buscarcomprobarnom(NOMSOC1.Text)
                MsgBox("El socio ya esta cargado", MsgBoxStyle.Critical)
            Else
                ' The ID and the name are both stored in upper case.
                ingresarsocio(IDSOC1.Text.ToUpper, NOMSOC1.Text.ToUpper)
                limpiarcamposingreso()
            End If
        End If
        DATASOCIOS.DataSource = buscar(FILTRAR1.Text, "ACTIVO")
        pintar()
    End Sub

    Private Sub BOTBAJA1_Click(sender As Object, e As EventArgs) Handles BOTBAJA1.Click
        If IDSOCMOD1.Text <> "" Then
            ' The member is passed with the status "DESACTIVO", and the grid shows only "ACTIVO"
            ' members, so the member drops out of the list.
            eliminarsocio(IDSOCMOD1.Text, "DESACTIVO")
        Else
            MsgBox("Seleccione un socio", MsgBoxStyle.Critical)
        End If
        limpiarcamposborrar()
        limpiarcamposingreso()
        DATASOCIOS.DataSource = buscar(FILTRAR1.Text, "ACTIVO")
        pintar()
    End Sub


    Private Sub BOTMOD1_Click(sender As Object, e As EventArgs) Handles BOTMOD1.Click
        ' Renaming needs a member chosen by double-click (IDSOCMOD1) and the new name typed into
        ' NOMSOC1.
        If IDSOCMOD1.Text <> "" And NOMSOC1.Text <> "" Then
            actualizarsocio(CInt(IDSOCMOD1.Text), NOMSOC1.Text.ToUpper)
            DATASOCIOS.DataSource = buscar(FILTRAR1.Text, "ACTIVO")
        ElseIf IDSOCMOD1.Text <> "" Then
            MsgBox("Ingrese los datos en los campos requeridos", MsgBoxStyle.Critical)
        Else
            MsgBox("Seleccione un socio", MsgBoxStyle.Critical)
        End If
        limpiarcamposingreso()
        pintar()
    End Sub

    Private Sub BAJAS_Click(sender As Object, e As EventArgs) Handles BAJAS.Click
        Baja.Show()
        Baja.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        barras.Show()
        barras.WindowState = FormWindowState.Normal
    End Sub

    Private Sub FICHAPERS_Click(sender As Object, e As EventArgs) Handles FICHAPERS.Click
        If IDSOCMOD1.Text <> "" Then
            ' A sheet still open shows the member it was loaded with, so it is closed and loaded anew.
            If Ficha.Visible Then Ficha.Close()
            ' The sheet receives the member's ID through its Label2 before it is shown.
            Ficha.Label2.Text = IDSOCMOD1.Text
            Ficha.Show()
            Ficha.WindowState = FormWindowState.Normal
        Else
            MsgBox("Seleccione un socio", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub Socios_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F1

            Case Else
        End Select
    End Sub

    Private Sub BOTAGREPRODUC_Click(sender As Object, e As EventArgs) Handles BOTAGREPRODUC.Click
        Dim fech As String
        ' The chosen date is written as day/month/year text and turned back into a date with CDate
        ' before ingresarpago receives it.
        fech = FECHAPAGO.Value.ToString("dd/MM/yyyy")
        Dim nro As Integer

        If ID_PAGOS.Text <> "" And ID_SOCIO.Text <> "" And MONTO.Text <> "" Then
            ' The instalment number is the member's highest instalment plus one, or 1 when
            ' MAxID_Cuota returns 0.
            If MAxID_Cuota(ID_SOCIO.Text) <> 0 Then
                nro = MAxID_Cuota(ID_SOCIO.Text) + 1
            Else
                nro = 1
            End If
            ingresarpago(ID_PAGOS.Text, ID_SOCIO.Text, nro, MONTO.Text, CDate(fech))
            DATAPAGOS.DataSource = buscarpagos(ID_SOCIO.Text)
            DATASOCIOS.DataSource = buscar(FILTRAR1.Text, "ACTIVO")
            MONTO.Text = ""
            If MAxID_Cuota(ID_SOCIO.Text) <> 0 Then
                nro = MAxID_Cuota(ID_SOCIO.Text) + 1
            Else
                nro = 1
            End If
            ' Prepares the ID for the next payment: the largest payment ID plus one, or 1 when
            ' there are no payments.
            If buscarpag().Rows.Count = 0 Then
                ID_PAGOS.Text = 1
            Else
                ID_PAGOS.Text = MAxID_Pagos() + 1
            End If
            pintar()
            pintarcalendario()
        Else
            MsgBox("Ingrese los datos en los campos requeridos", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub SUPRIMPRODUC_Click(sender As Object, e As EventArgs) Handles SUPRIMPRODUC.Click
        ' ID_PAGOSUPR is filled by double-clicking a payment row and holds that row's hidden first
        ' column.
        If ID_PAGOSUPR.Text = "" Then
            MsgBox("seleccione un pago haciendo doble click")
        Else
            eliminarpago(ID_PAGOSUPR.Text)
            DATAPAGOS.DataSource = buscarpagos(ID_SOCIO.Text)
            ' After the payment list changes, the member grid is rebound and both colourings are
            ' redrawn so that removed months turn back.
            DATASOCIOS.DataSource = buscar(FILTRAR1.Text, "ACTIVO")
            ID_PAGOSUPR.Text = ""
            If buscarpag().Rows.Count = 0 Then
                ID_PAGOS.Text = 1
            Else
                ID_PAGOS.Text = MAxID_Pagos() + 1
            End If
            pintar()
            pintarcalendario()
        End If
    End Sub

    Private Sub DATAPAGOS_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DATAPAGOS.CellMouseDoubleClick
        Try
            Dim indice As Integer = e.RowIndex
            ID_PAGOSUPR.Text = DATAPAGOS.Rows(indice).Cells(0).Value.ToString()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ID_SOCIO_TextChanged(sender As Object, e As EventArgs) Handles ID_SOCIO.TextChanged
        Try
            ' Runs whenever ID_SOCIO changes, including from a member double-click. It rebinds the
            ' payment grid, hides its first two columns, resets the payment date to today and
            ' computes the next payment ID. Any error, such as a result with fewer than five
            ' columns, is swallowed.
            DATAPAGOS.ReadOnly = True

            DATAPAGOS.DataSource = buscarpagos(ID_SOCIO.Text)
            DATAPAGOS.Columns(0).Visible = False
            DATAPAGOS.Columns(1).Visible = False
            DATAPAGOS.Columns(2).Width = 90
            DATAPAGOS.Columns(3).Width = 100
            DATAPAGOS.Columns(4).Width = 100
            DATAPAGOS.RowHeadersWidth = 24


            DATAPAGOS.AllowUserToAddRows = False
            FECHAPAGO.Value = Date.Today
            If buscarpag().Rows.Count = 0 Then
                ID_PAGOS.Text = 1
            Else
                ID_PAGOS.Text = MAxID_Pagos() + 1
            End If
            pintarcalendario()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click
        ' Steps the shown year back by one. The month controls and the member grid are then
        ' redrawn for the new year.
        Label11.Text = CInt(Label11.Text) - 1
        pintarcalendario()
        DATASOCIOS.DataSource = buscar(FILTRAR1.Text, "ACTIVO")
        pintar()
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        ' Steps the shown year forward by one, with the same redraw as the year-back label.
        Label11.Text = CInt(Label11.Text) + 1
        pintarcalendario()
        DATASOCIOS.DataSource = buscar(FILTRAR1.Text, "ACTIVO")
        pintar()
    End Sub

    Private Sub MONTO_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MONTO.KeyPress
        ' Accepts only digits and control keys such as Backspace, so amounts are typed as whole
        ' numbers.
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub DEUDA1_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)

        pintar()
    End Sub

    Private Sub DATASOCIOS_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DATASOCIOS.CellClick
        ' A header click gives row -1 and is ignored; otherwise the selection is kept on the
        ' clicked member's ID and name cells.
        If e.RowIndex >= 0 Then
            DATASOCIOS.ClearSelection()
            DATASOCIOS.Rows(e.RowIndex).Cells(12).Selected = True
            DATASOCIOS.Rows(e.RowIndex).Cells(13).Selected = True
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        inputboxpers.Show()
    End Sub
End Class
End Namespace
