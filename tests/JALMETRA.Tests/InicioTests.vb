Imports JALMETRA

Public Class InicioTests
    Inherits PruebaJuego

    <Fact>
    Public Sub ElInicioMuestraElMenuEnLaVentanaPrincipalConElJugadorYLaCampana()
        EnPantalla(Sub()
                       Dim menu = Formas.Principal
                       Assert.True(menu.Visible)
                       Assert.Same(Formas.MDIPrincipal, menu.MdiParent)
                       Assert.Equal("JALMETRA - Jugador Uno - Campaña 1", Formas.MDIPrincipal.Text)
                       Assert.Equal({0.1, 2.5, 60, 1}, {tasa, ValJalmetra, Ciclomin, TimerA})
                       Assert.Equal("activa", EstadoCampana)
                       Assert.True(menu.PanelPantallas.Visible)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ElMenuAbreCadaPantallaYVolverOCerrarloTraeElMenu()
        EnPantalla(Sub()
                       Dim menu = Formas.Principal
                       menu.btnDesafios.PerformClick()
                       Assert.False(menu.Visible)
                       Assert.Same(Formas.MDIPrincipal, Formas.Desafios.MdiParent)
                       Formas.Desafios.BtnVolver.PerformClick()
                       Assert.True(menu.Visible)

                       menu.btnPrestamos.PerformClick()
                       Assert.True(Formas.Préstamos.Visible)
                       Formas.Préstamos.Close()
                       Assert.True(menu.Visible)

                       menu.btnProducir.PerformClick()
                       Formas.Producir.BtnProceso.PerformClick()
                       Assert.Same(Formas.MDIPrincipal, Formas.Proceso.MdiParent)
                       Formas.Producir.BtnVolver.PerformClick()
                       Assert.True(menu.Visible)
                   End Sub)
    End Sub

    <Fact>
    Public Sub UnaCampanaConGanadorOVencidaNoOfreceLasPantallas()
        For Each cambio In {"Ganador = 1", "FinCampana = NOW() - INTERVAL 1 HOUR"}
            EnPantalla(Sub()
                           Ejecutar("UPDATE Parametros SET " & cambio)
                           Cerrar()
                           Formas.MDIPrincipal.Show()
                           Assert.Equal("terminada", EstadoCampana)
                           Assert.Contains("terminada", Formas.Principal.lblEstado.Text)
                           Assert.False(Formas.Principal.PanelPantallas.Visible)
                           Cerrar()
                           Iniciar()
                       End Sub)
        Next
    End Sub
End Class
