Imports GYM

Public Class VentanasTests
    Inherits Prueba

    <Fact>
    Public Sub BajaListaFiltraYReactivaYAlCerrarRecargaLaListaPrincipal()
        ingresarsocio(2, "ANA")
        ingresarsocio(3, "JUAN")
        eliminarsocio(1, "DESACTIVO")
        eliminarsocio(2, "DESACTIVO")
        eliminarsocio(3, "DESACTIVO")
        Dim s = Forms.Socios
        s.Show()
        Assert.Equal(0, s.DATASOCIOS.Rows.Count)
        ' With every member inactive the main list is empty, and BAJAS opens the window that lists
        ' all three.
        s.BAJAS.PerformClick()
        Dim b = Forms.Baja
        Assert.Equal(3, b.DATASELECCION.Rows.Count)
        b.FILTRAR.Text = "ana"
        Assert.Equal({"ANA"}, b.DATASELECCION.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value))
        DobleClick(b.DATASELECCION, 0)
        ' The double-click picks ANA and Enter on the window reactivates her; she then drops out
        ' of the inactive list, which still filters by "ana".
        Disparar(b, "KeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal(0, b.DATASELECCION.Rows.Count)
        b.FILTRAR.Text = "juan"
        DobleClick(b.DATASELECCION, 0)
        b.BOTSUPR.PerformClick()
        ' Closing this window is expected to reload the main list, which now shows the two
        ' reactivated members.
        b.Close()
        Assert.Equal({"ANA", "JUAN"}, s.DATASOCIOS.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(13).Value))
    End Sub

    <Fact>
    Public Sub FichaAgregaModificaYEliminaTests()
        ingresarsocio(2, "ANA")
        Dim s = SocioElegido()
        s.FICHAPERS.PerformClick()
        Dim f = Forms.Ficha
        Assert.Equal("SOCIO DE PRUEBA", f.TextBox2.Text)
        f.TEST.Text = "t1" : f.D.Text = "d1" : f.IZQ.Text = "i1"
        Disparar(f, "KeyDown", New KeyEventArgs(Keys.Enter))
        f.TEST.Text = "t2" : f.D.Text = "d2" : f.IZQ.Text = "i2" : f.OBSRV.Text = "nota"
        f.Button1.PerformClick()
        ' Enter and Button1 both save a test; text is stored in capitals except the note, and an
        ' empty note becomes "-".
        Assert.Equal({"T1|D1|I1|-", "T2|D2|I2|nota"}, Fichas())

        ' Answering Yes loads the row for editing, so the next save changes that test instead of
        ' adding one; afterwards no test stays chosen, which is why Button2 gives its message.
        Assert.Equal({"Desea modificar el campo?"}, Mensajes(Sub() DobleClick(f.DATAFICHA, 0), DialogResult.Yes))
        f.TEST.Text = "t9" : f.OBSRV.Text = ""
        f.Button1.PerformClick()
        Assert.Equal({"T9|D1|I1|-", "T2|D2|I2|nota"}, Fichas())
        Assert.Equal({"Seleccione un test para eliminarlo"}, Mensajes(Sub() f.Button2.PerformClick()))

        ' Answering No keeps the adding mode but still picks row 1, which Button2 then deletes.
        Mensajes(Sub() DobleClick(f.DATAFICHA, 1), DialogResult.No)
        Assert.Equal("AGREGAR TEST", f.Button1.Text)
        f.Button2.PerformClick()
        Assert.Equal({"T9|D1|I1|-"}, Fichas())

        ' Choosing ANA and reopening the card shows her name, so the card reloads for the new
        ' choice.
        DobleClick(s.DATASOCIOS, 1)
        s.FICHAPERS.PerformClick()
        Assert.Equal("ANA", Forms.Ficha.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub FichaSinTestNoGuarda()
        Dim f = Forms.Ficha
        ' Label2 gets "1", the same number that buscarficha checks below.
        f.Label2.Text = "1"
        f.Show()
        f.D.Text = "d" : f.IZQ.Text = "i"
        Assert.Equal({"Ingrese los datos en los campos requeridos"}, Mensajes(Sub() f.Button1.PerformClick()))
        Assert.Equal(0, buscarficha(1).Rows.Count)
    End Sub

    ''' <summary>
    ''' Joins each of member 1's test rows with "|" after dropping their first two columns, in the
    ''' order buscarficha returns them.
    ''' </summary>
    Private Shared Function Fichas() As IEnumerable(Of String)
        Return buscarficha(1).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Skip(2)))
    End Function

    <Fact>
    Public Sub CrearUsuarioGuardaLaClaveEncriptada()
        Dim s = Forms.Socios
        s.Show()
        s.Button2.PerformClick()
        Dim u = Forms.inputboxpers
        u.USUARIO.Text = "ana" : u.CLAVE.Text = "secreta"
        ' Saving closes and disposes the window; the stored password differs from the typed one,
        ' yet Desencriptar gives it back.
        u.Button1.PerformClick()
        Assert.True(u.IsDisposed)
        Assert.NotEqual("secreta", obtenerContrasena("ana"))
        Assert.Equal("secreta", Desencriptar(obtenerContrasena("ana")))
    End Sub

    <Fact>
    Public Sub CrearUsuarioRechazaCamposVaciosYUsuariosExistentes()
        insertarUSUARIOS("ana", Encriptar("vieja"))
        Dim u = Forms.inputboxpers
        u.Show()
        u.USUARIO.Text = "ana" : u.CLAVE.Text = "nueva"
        Assert.Equal({"El usuario ya existe"}, Mensajes(Sub() u.Button1.PerformClick()))
        u.CLAVE.Text = ""
        Assert.Equal({"Ingrese los datos en los campos requeridos"}, Mensajes(Sub() u.Button1.PerformClick()))
        ' Neither refusal changes the existing password.
        Assert.Equal("vieja", Desencriptar(obtenerContrasena("ana")))
    End Sub

    <Fact>
    Public Sub GeneraCodigosDeBarrasUnoYTodos()
        ingresarsocio(3, "JUAN")
        Dim carpeta = Application.StartupPath
        For Each nombre In {"codigos", "Codigos unicos"}
            ' Creating each folder first lets Delete succeed even when the folder is absent, so no
            ' images are left from an earlier run.
            Directory.CreateDirectory(Path.Combine(carpeta, nombre))
            Directory.Delete(Path.Combine(carpeta, nombre), True)
        Next
        Dim s = Forms.Socios
        s.Show()
        s.Button17.PerformClick()
        Dim b = Forms.barras
        ' Button17 opens the barcode window, which lists the active members by number and name;
        ' the grid's new row is skipped.
        Assert.Equal({"1 SOCIO DE PRUEBA", "3 JUAN"}, b.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("ID").Value & " " & r.Cells("Socio").Value))
        b.IDS.Text = "42" : b.SOC.Text = "PEDRO"
        b.Button1.PerformClick()
        b.SOC.Text = "VACIO"
        ' This second click shows a message, answered by the timer, and is expected to write no
        ' VACIO image.
        Mensajes(Sub() b.Button1.PerformClick())
        Assert.False(File.Exists(Path.Combine(carpeta, "Codigos unicos", "VACIO.jpeg")))
        ' Button2 is expected to write one image per listed member into codigos, each named after
        ' the member, and decoding an image returns that member's number.
        b.Button2.PerformClick()
        Dim lector As New ZXing.BarcodeReader
        Using imagen As New Bitmap(Path.Combine(carpeta, "Codigos unicos", "PEDRO.jpeg"))
            Assert.Equal("42", lector.Decode(imagen).Text)
        End Using
        Assert.Equal({"JUAN.jpeg", "SOCIO DE PRUEBA.jpeg"}, Directory.GetFiles(Path.Combine(carpeta, "codigos")).Select(Function(a) Path.GetFileName(a)).OrderBy(Function(a) a))
        Using imagen As New Bitmap(Path.Combine(carpeta, "codigos", "JUAN.jpeg"))
            Assert.Equal("3", lector.Decode(imagen).Text)
        End Using
    End Sub
End Class
