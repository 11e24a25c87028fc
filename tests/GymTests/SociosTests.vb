Imports GYM

''' <summary>
''' Each test here relies on the base that Prueba builds, which already holds one active member,
''' number 1, SOCIO DE PRUEBA, and no payments.
''' </summary>
Public Class SociosTests
    Inherits Prueba

    <Fact>
    Public Sub AlAbrirListaLosSociosActivosYPintaLosMesesPagos()
        ' Member 2 is added and then deactivated, so the list on opening must show only member 1.
        ingresarsocio(2, "DADO DE BAJA")
        eliminarsocio(2, "DESACTIVO")
        ingresarpago(1, 1, 1, 500, Today)
        Dim s = Forms.Socios
        s.Show()
        Assert.Equal(1, s.DATASOCIOS.Rows.Count)
        Assert.Equal("SOCIO DE PRUEBA", s.DATASOCIOS.Rows(0).Cells(13).Value)
        ' A payment dated today turns this month's cell green; the next month, found as
        ' Today.Month Mod 12 + 1 so that December (12) wraps to 1, must not be green.
        Assert.Equal(Color.Green, s.DATASOCIOS.Rows(0).Cells("Mes" & Today.Month).Style.BackColor)
        Assert.NotEqual(Color.Green, s.DATASOCIOS.Rows(0).Cells("Mes" & (Today.Month Mod 12 + 1)).Style.BackColor)
        ' With an empty month list the search is expected to find nothing, even though member 1
        ' paid this year.
        Assert.Equal(0, buscarPagosParaSociosYMeses(New List(Of Integer) From {1}, New List(Of Integer), CStr(Today.Year)).Rows.Count)
    End Sub

    <Fact>
    Public Sub FiltraPorNombreSinMayusculasOPorLasCifrasDelNumero()
        ingresarsocio(2, "JUAN PEREZ")
        ingresarsocio(14, "ANA")
        Dim s = Forms.Socios
        s.Show()
        s.FILTRAR1.Text = "juan"
        Assert.Equal({"JUAN PEREZ"}, s.DATASOCIOS.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(13).Value))
        ' The filter matches a number by its digits: "4" finds member 14, not members 1 or 2.
        s.FILTRAR1.Text = "4"
        Assert.Equal({"ANA"}, s.DATASOCIOS.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(13).Value))
        ' A filter that matches no one shows the message, and the list then holds every active
        ' member again, three here.
        Assert.Equal({"Socio no encontrado"}, Mensajes(Sub() s.FILTRAR1.Text = "zzz"))
        Assert.Equal(3, s.DATASOCIOS.Rows.Count)
    End Sub

    <Fact>
    Public Sub IngresaUnSocioConElNumeroMasAltoMasUno()
        ' With 41 the highest number, the new member is expected to get 42 and have its name
        ' stored in capitals.
        ingresarsocio(41, "ANA")
        Dim s = Forms.Socios
        s.Show()
        s.NOMSOC1.Text = "juan perez"
        s.BOTINGRE1.PerformClick()
        Assert.Equal("JUAN PEREZ", buscarnombres(42))
        Assert.Equal(3, s.DATASOCIOS.Rows.Count)
    End Sub

    <Fact>
    Public Sub UnNombreVacioOYaCargadoNoIngresaANadie()
        ingresarsocio(2, "MUÑOZ")
        Dim s = Forms.Socios
        s.Show()
        ' Case is ignored beyond A to Z: "Muñoz" counts as the loaded "MUÑOZ", so nothing is added
        ' and only two members remain.
        s.NOMSOC1.Text = "Muñoz"
        Assert.Equal({"El socio ya esta cargado"}, Mensajes(Sub() s.BOTINGRE1.PerformClick()))
        s.NOMSOC1.Text = ""
        Assert.Equal({"Ingrese los datos en los campos requeridos"}, Mensajes(Sub() s.BOTINGRE1.PerformClick()))
        Assert.Equal(2, buscartodos().Rows.Count)
    End Sub

    <Fact>
    Public Sub ElegirUnSocioCargaSusPagosYSuCalendario()
        ingresarpago(1, 1, 1, 500, #3/5/2024#)
        ingresarpago(2, 1, 2, 600, #1/20/2025#)
        Dim s = Forms.Socios
        s.Show()
        ' Label11 holds the year shown; in 2025 only January is paid, because the March payment is
        ' from 2024, so M1 is green and M3 white.
        s.Label11.Text = "2025"
        DobleClick(s.DATASOCIOS, 0)
        Assert.Equal("SOCIO DE PRUEBA", s.SOCIO.Text)
        ' Payments are expected newest first, and ID_PAGOS offers 3, one above the highest payment
        ' number.
        Assert.Equal({#1/20/2025#, #3/5/2024#}, s.DATAPAGOS.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(3).Value))
        Assert.Equal("3", s.ID_PAGOS.Text)
        Assert.Equal(Color.Green, s.M1.BackColor)
        Assert.Equal(Color.White, s.M3.BackColor)
    End Sub

    <Fact>
    Public Sub LasFlechasDelAnioPintanLosMesesDeEseAnio()
        ingresarpago(1, 1, 1, 500, #3/5/2024#)
        Dim s = SocioElegido()
        s.Label11.Text = "2025"
        ' Label12 steps the year back, 2025 to 2024 to 2023, and Label8 steps it forward; both the
        ' calendar and the list's Mes3 cell follow the year shown.
        Disparar(s.Label12, "Click", EventArgs.Empty)
        Assert.Equal(Color.Green, s.M3.BackColor)
        Assert.Equal(Color.Green, s.DATASOCIOS.Rows(0).Cells("Mes3").Style.BackColor)
        Disparar(s.Label12, "Click", EventArgs.Empty)
        Assert.Equal("2023", s.Label11.Text)
        Assert.Equal(Color.White, s.M3.BackColor)
        Assert.NotEqual(Color.Green, s.DATASOCIOS.Rows(0).Cells("Mes3").Style.BackColor)
        Disparar(s.Label8, "Click", EventArgs.Empty)
        Assert.Equal(Color.Green, s.M3.BackColor)
    End Sub

    <Fact>
    Public Sub ModificaElNombreDelSocioElegido()
        Dim s = SocioElegido()
        s.NOMSOC1.Text = "nuevo nombre"
        ' Saving is expected to empty the name box, so the second click finds it empty and the
        ' stored name stays as it was.
        s.BOTMOD1.PerformClick()
        Assert.Equal("NUEVO NOMBRE", buscarnombres(1))
        Assert.Equal("NUEVO NOMBRE", s.DATASOCIOS.Rows(0).Cells(13).Value)
        Assert.Equal({"Ingrese los datos en los campos requeridos"}, Mensajes(Sub() s.BOTMOD1.PerformClick()))
        Assert.Equal("NUEVO NOMBRE", buscarnombres(1))
    End Sub

    <Fact>
    Public Sub DarDeBajaSacaAlSocioDeLaLista()
        ingresarsocio(2, "ANA")
        Dim s = SocioElegido()
        ' Deactivating the chosen member marks it DESACTIVO and reloads the list, which leaves
        ' only ANA.
        s.BOTBAJA1.PerformClick()
        Assert.Equal({"ANA"}, s.DATASOCIOS.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(13).Value))
        Assert.Equal("DESACTIVO", buscar("1", "DESACTIVO").Rows(0)("Estado"))
    End Sub

    <Fact>
    Public Sub IngresaUnPagoConSuCuotaImporteYFecha()
        Dim s = SocioElegido()
        s.MONTO.Text = "1500"
        s.FECHAPAGO.Value = #3/5/2024#
        ' Each click adds one payment for the chosen member; the second gets number 2 and cuota 2,
        ' and ID_PAGOS then offers 3.
        s.BOTAGREPRODUC.PerformClick()
        s.MONTO.Text = "1700"
        s.BOTAGREPRODUC.PerformClick()
        Dim pagos = buscarpagos(1)
        Assert.Equal({1, 2}, pagos.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("ID_Pagos"))).OrderBy(Function(v) v))
        Dim segundo = pagos.Select("ID_Pagos = 2")(0)
        Assert.Equal({2, 1700}, {CInt(segundo("Cuota")), CInt(segundo("Importe"))})
        Assert.Equal(#3/5/2024#, segundo("Fecha"))
        Assert.Equal("3", s.ID_PAGOS.Text)
    End Sub

    <Fact>
    Public Sub UnPagoSinImporteNoSeIngresa()
        Dim s = SocioElegido()
        Assert.Equal({"Ingrese los datos en los campos requeridos"}, Mensajes(Sub() s.BOTAGREPRODUC.PerformClick()))
        Assert.Equal(0, buscarpag().Rows.Count)
    End Sub

    <Fact>
    Public Sub EliminaElPagoElegidoYRecalculaElProximoNumero()
        ingresarpago(1, 1, 1, 500, #3/5/2024#)
        ingresarpago(2, 1, 2, 600, #4/5/2024#)
        Dim s = SocioElegido()
        ' Row 0 holds the newest payment, number 2, so deleting it leaves payment 1, and ID_PAGOS
        ' falls back to 2.
        DobleClick(s.DATAPAGOS, 0)
        s.SUPRIMPRODUC.PerformClick()
        Assert.Equal({1}, buscarpag().Rows.Cast(Of DataRow).Select(Function(r) CInt(r("ID_Pagos"))))
        Assert.Equal("2", s.ID_PAGOS.Text)
        Assert.Equal(1, obtenerPagosParaMes().Rows.Count)
    End Sub
End Class
