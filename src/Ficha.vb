' A form for viewing and editing the test records of the person whose key is in Label2, with that
' person's name shown in TextBox2. The records are listed in DATAFICHA. CheckBox1 is the mode
' flag: unchecked means Button1 adds a record, checked means it updates the record whose id sits
' in IDMOD. Double-clicking a row loads it into the input boxes and sets that id. Every add,
' update or delete ends by resetting to add mode and reloading the grid from buscarficha.
Namespace GYM
Public Class Ficha
    ''' <summary>
    ''' IDMOD is cleared too, so Button2 refuses to delete until another row is double-clicked.
    ''' </summary>
    Public Sub limpiarcamposingreso()
        TEST.Clear()
        D.Clear()
        IZQ.Clear()
        OBSRV.Clear()
        IDMOD.Clear()
    End Sub
    Private Sub Ficha_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            TextBox2.Text = buscarnombres(Label2.Text)
            DATAFICHA.DataSource = buscarficha(Label2.Text)

            ' Column 0 holds the record id read back into IDMOD on double-click, and columns 2 to
            ' 5 map to TEST, D, IZQ and OBSRV.
            DATAFICHA.Columns(0).Visible = False
            DATAFICHA.Columns(1).Visible = False
            DATAFICHA.Columns(2).Width = 100
            DATAFICHA.Columns(3).Width = 100
            DATAFICHA.Columns(4).Width = 100
            DATAFICHA.Columns(5).Width = 190
            DATAFICHA.RowHeadersWidth = 24
            DATAFICHA.AllowUserToAddRows = False
            DATAFICHA.ReadOnly = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If CheckBox1.Checked = False Then
            If Label2.Text <> "" And TEST.Text <> "" And D.Text <> "" And IZQ.Text <> "" Then
                ' An empty observation is stored as "-".
                If OBSRV.Text = "" Then
                    OBSRV.Text = "-"
                End If
                ingresarficha(Label2.Text, TEST.Text.ToUpper, D.Text.ToUpper, IZQ.Text.ToUpper, OBSRV.Text)
                limpiarcamposingreso()
            Else
                MsgBox("Ingrese los datos en los campos requeridos", MsgBoxStyle.Critical)
            End If
        Else
            If Label2.Text <> "" And TEST.Text <> "" And D.Text <> "" And IZQ.Text <> "" Then
                If OBSRV.Text = "" Then
                    OBSRV.Text = "-"
                End If

                ' Each field is updated by its own call, and the observation is kept as typed
                ' while the other fields are uppercased.
                modficha1(IDMOD.Text, TEST.Text.ToUpper)
                modficha2(IDMOD.Text, D.Text.ToUpper)
                modficha3(IDMOD.Text, IZQ.Text.ToUpper)
                modficha4(IDMOD.Text, OBSRV.Text)

                limpiarcamposingreso()
            Else
                MsgBox("Ingrese los datos en los campos requeridos", MsgBoxStyle.Critical)
            End If


        End If
        ' Add mode is restored even when validation failed.
        CheckBox1.Checked = False
        Button1.Text = "AGREGAR TEST"
        DATAFICHA.DataSource = buscarficha(Label2.Text)


    End Sub

    Private Sub DATAFICHA_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DATAFICHA.CellMouseDoubleClick
        Try
            Dim fila As Integer
            fila = e.RowIndex
            ' Double-clicking a header gives RowIndex -1, and the resulting exception is swallowed
            ' by the empty Catch.
            TEST.Text = DATAFICHA.Rows(fila).Cells(2).Value.ToString
            D.Text = DATAFICHA.Rows(fila).Cells(3).Value.ToString
            IZQ.Text = DATAFICHA.Rows(fila).Cells(4).Value.ToString
            OBSRV.Text = DATAFICHA.Rows(fila).Cells(5).Value.ToString
            IDMOD.Text = DATAFICHA.Rows(fila).Cells(0).Value.ToString


            Dim msg As MsgBoxResult = MsgBox("Desea modificar el campo?", vbYesNo)
            ' On No the boxes and IDMOD stay filled, so Button1 adds a copy and Button2 can still
            ' delete this row.
            If msg = vbYes Then
                CheckBox1.Checked = True
                Button1.Text = "MODIFICAR TEST"
            Else
                CheckBox1.Checked = False
                Button1.Text = "AGREGAR TEST"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If IDMOD.Text <> "" Then
            ' IDMOD is only set by a row double-click.
            eliminarficha(IDMOD.Text)
            limpiarcamposingreso()
        Else
            MsgBox("Seleccione un test para eliminarlo", MsgBoxStyle.Critical)
        End If
        CheckBox1.Checked = False
        Button1.Text = "AGREGAR TEST"
        DATAFICHA.DataSource = buscarficha(Label2.Text)
    End Sub
    Private Sub Ficha_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        ' Closing leaves the form empty and in add mode.
        limpiarcamposingreso()
        CheckBox1.Checked = False
        Button1.Text = "AGREGAR TEST"
    End Sub
    Private Sub ficha_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            ' Enter acts as a click on Button1, in whichever mode is current.
            Case Keys.Enter
                Button1.PerformClick()
        End Select
    End Sub
End Class
End Namespace
