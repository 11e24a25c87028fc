Namespace GYM
Public Class inputboxpers
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' An empty field is caught before existeUsuario is asked, and Close follows only a
        ' successful insert, so after either message the window stays open for another try.
        If USUARIO.Text = "" Or CLAVE.Text = "" Then
            MsgBox("Ingrese los datos en los campos requeridos", MsgBoxStyle.Critical)
        ElseIf existeUsuario(USUARIO.Text) Then
            MsgBox("El usuario ya existe", MsgBoxStyle.Critical)
        Else
            ' The password is stored encrypted; obtenerContrasena and Desencriptar read it back.
            insertarUSUARIOS(USUARIO.Text, Encriptar(CLAVE.Text))
            Close()
        End If
    End Sub
End Class
End Namespace
