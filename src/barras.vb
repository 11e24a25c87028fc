' Builds CODE_128 barcodes of member IDs with ZXing and saves them as JPEG files named after the
' member. Button1 encodes the ID typed in IDS and saves it under "Codigos unicos". Button2 walks
' the IDs from the lowest to the highest, fills IDS and SOC for each registered member, and saves
' under "codigos". Both handlers stretch the code to PictureBox1 and save it from
' PictureBox1.Image.
Imports ZXing
Namespace GYM
Public Class barras
    Private Sub barras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = buscartodos()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim writer As New BarcodeWriter
        writer.Format = BarcodeFormat.CODE_128
        Dim bitmap As Bitmap
        Try
            ' The image is stretched to the picture box size. If encoding fails, nothing is saved.
            bitmap = New Bitmap(writer.Write(IDS.Text), PictureBox1.Width, PictureBox1.Height)
            PictureBox1.Image = bitmap
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        Try
            ' The folder is created on first use, and saving overwrites a file that has the same
            ' member name.
            Dim MyPath As String = IO.Path.Combine(Application.StartupPath, "Codigos unicos")
            If Not IO.Directory.Exists(MyPath) Then
                IO.Directory.CreateDirectory(MyPath)
            End If
            PictureBox1.Image.Save(IO.Path.Combine(MyPath, SOC.Text & ".jpeg"), System.Drawing.Imaging.ImageFormat.Jpeg)
        Catch ED As Exception
            MessageBox.Show(ED.Message)
        End Try
        ' The boxes are cleared even when saving failed, but not when encoding failed, because
        ' that path returns early.
        IDS.Clear()
        SOC.Clear()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim writer As New BarcodeWriter
        writer.Format = BarcodeFormat.CODE_128
        Dim bitmap As Bitmap
        Dim min As Integer = MINID_socios()
        Dim max As Integer = MAxID_socios()

        Try
            ' Both limits are read once, so with min 3 and max 5, IDs 3, 4 and 5 are checked. If
            ' min is greater than max, nothing runs.
            For ind = min To max

                If socioregistrado(ind) = True Then

                    ' The ID and name pass through the text boxes, so the barcode encodes IDS.Text
                    ' and the file is named from SOC.Text, as in Button1.
                    IDS.Text = ind
                    SOC.Text = buscarnombres(ind)


                    Try
                        ' The code's own bitmap and the picture it replaces are freed at once.
                        Using codigo As Bitmap = writer.Write(IDS.Text)
                            bitmap = New Bitmap(codigo, PictureBox1.Width, PictureBox1.Height)
                        End Using
                        Dim anterior As Image = PictureBox1.Image
                        PictureBox1.Image = bitmap
                        If anterior IsNot Nothing Then anterior.Dispose()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    Try
                        Dim MyPath As String = IO.Path.Combine(Application.StartupPath, "codigos")
                        If Not IO.Directory.Exists(MyPath) Then
                            IO.Directory.CreateDirectory(MyPath)
                        End If
                        PictureBox1.Image.Save(IO.Path.Combine(MyPath, SOC.Text & ".jpeg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                    Catch ED As Exception
                        MsgBox(ED.Message)
                    End Try
                    IDS.Clear()
                    SOC.Clear()
                End If
            Next
        Catch ex As Exception
            ' An error outside the inner blocks, such as one from socioregistrado or
            ' buscarnombres, ends the whole run and shows the full exception text.
            MsgBox(ex.ToString)
        End Try

    End Sub
End Class
End Namespace
