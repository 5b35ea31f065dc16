Imports System.Reflection
Imports JALMETRA

''' <summary>
''' Covers startup, navigation between the menu and its screens, the buttons' mouse images, and
''' campaigns that have ended.
''' </summary>
Public Class InicioTests
    Inherits PruebaJuego

    <Fact>
    Public Sub ElInicioMuestraElMenuEnLaVentanaPrincipalConElJugadorYLaCampana()
        EnPantalla(Sub()
                       Dim menu = Formas.Principal
                       Assert.True(menu.Visible)
                       Assert.Same(Formas.MDIPrincipal, menu.MdiParent)
                       Assert.Equal("JALMETRA - Jugador Uno - Campaña 1", Formas.MDIPrincipal.Text)
                       ' These are the four values of the campaign 1 Parametros row in Datos.sql.
                       ' Because the campaign is active there, the menu's panel is visible.
                       Assert.Equal({0.1, 2.5, 60, 1}, {tasa, ValJalmetra, Ciclomin, TimerA})
                       Assert.Equal("activa", EstadoCampana)
                       Assert.True(menu.PanelPantallas.Visible)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Every menu button hides the menu. Volver on Desafios and Producir brings it back, and so
    ''' does closing Préstamos. Proceso, opened from Producir, also becomes a child of the main
    ''' window.
    ''' </summary>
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

    ''' <summary>
    ''' Raises a mouse event on destino as the mouse does, and tells whether the image that boton
    ''' showed before it changed was released.
    ''' </summary>
    Private Function LiberaLaImagen(boton As Control, evento As String, destino As Control) As Boolean
        ' The image shown before the event is kept so that it can be probed after the swap.
        Dim anterior = boton.BackgroundImage
        ' OnMouseMove and OnMouseHover are protected, so reflection raises them directly on
        ' destino with a MouseEventArgs at (1, 1).
        GetType(Control).GetMethod("On" & evento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(destino, {New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0)})
        Assert.NotSame(anterior, boton.BackgroundImage)
        Try
            ' A live image never has a negative Width, so this returns True only through the
            ' Catch. Reading Width of a disposed GDI+ Image throws ArgumentException.
            Return anterior.Width < 0
        Catch ex As ArgumentException
            Return True
        End Try
    End Function

    ''' <summary>
    ''' On each screen, moving over the form (or over Producir's Panel1) swaps the button's image,
    ''' and hovering the button swaps it again. Both times the old image must be disposed.
    ''' </summary>
    <Fact>
    Public Sub MoverElMouseOPosarloEnUnBotonCambiaSuImagenYLiberaLaAnterior()
        EnPantalla(Sub()
                       Dim menu = Formas.Principal
                       menu.btnDesafios.PerformClick()
                       Assert.True(LiberaLaImagen(Formas.Desafios.btnConsulta, "MouseMove", Formas.Desafios))
                       Assert.True(LiberaLaImagen(Formas.Desafios.btnConsulta, "MouseHover", Formas.Desafios.btnConsulta))
                       Formas.Desafios.Close()

                       menu.btnPrestamos.PerformClick()
                       Assert.True(LiberaLaImagen(Formas.Préstamos.btnSolicitar, "MouseMove", Formas.Préstamos))
                       Assert.True(LiberaLaImagen(Formas.Préstamos.btnSolicitar, "MouseHover", Formas.Préstamos.btnSolicitar))
                       Formas.Préstamos.Close()

                       menu.btnProducir.PerformClick()
                       Assert.True(LiberaLaImagen(Formas.Producir.BtnProducir, "MouseMove", Formas.Producir.Panel1))
                       Assert.True(LiberaLaImagen(Formas.Producir.BtnProducir, "MouseHover", Formas.Producir.BtnProducir))
                   End Sub)
    End Sub

    <Fact>
    Public Sub UnaCampanaConGanadorOVencidaNoOfreceLasPantallas()
        ' A campaign ends in two ways: a winner is set, or FinCampana lies an hour in the past.
        ' Both must hide the screens.
        For Each cambio In {"Ganador = 1", "FinCampana = NOW() - INTERVAL 1 HOUR"}
            EnPantalla(Sub()
                           Ejecutar("UPDATE Parametros SET " & cambio)
                           ' Cerrar drops every form, so Show builds a new MDIPrincipal whose Load
                           ' rereads the changed Parametros row.
                           Cerrar()
                           Formas.MDIPrincipal.Show()
                           Assert.Equal("terminada", EstadoCampana)
                           Assert.Contains("terminada", Formas.Principal.lblEstado.Text)
                           Assert.False(Formas.Principal.PanelPantallas.Visible)
                           ' Restarting on a fresh database gives the next loop pass an active
                           ' campaign again.
                           Cerrar()
                           Iniciar()
                       End Sub)
        Next
    End Sub
End Class
