Imports JALMETRA

''' <summary>
''' Each test inherits PruebaJuego, so it starts with a freshly built database and a freshly started
''' program. Rows changed with Ejecutar therefore affect only that test.
''' </summary>
Public Class DesafiosTests
    Inherits PruebaJuego

    ''' <summary>
    ''' Reaches the challenge screen through the menu button, as a player does, and returns the
    ''' default instance that the click showed.
    ''' </summary>
    Private Function Abrir() As Desafios
        Formas.Principal.btnDesafios.PerformClick()
        Return Formas.Desafios
    End Function

    ''' <summary>
    ''' The tests use the returned texts to tell outcomes apart. An empty list means the clue was
    ''' accepted silently. A single text means an error message was shown.
    ''' </summary>
    Private Function Consultar(pantalla As Desafios, codigo As String, ParamArray botones() As String) As List(Of String)
        pantalla.txtcodigo.Text = codigo
        Return Dialogos(AddressOf pantalla.btnConsulta.PerformClick, botones)
    End Function

    ''' <summary>
    ''' When a non-empty answer is given, a Yes/No confirmation comes first. That is why the tests
    ''' read the outcome at index 1. An empty answer is refused with no question, leaving a single
    ''' text.
    ''' </summary>
    Private Function Responder(pantalla As Desafios, texto As String) As List(Of String)
        pantalla.txtRespuesta.Text = texto
        Return Dialogos(AddressOf pantalla.btnResponder.PerformClick, "Yes")
    End Function

    ''' <summary>
    ''' The field's own hint text counts as no code. An unknown code (GAMMA) and an already resolved
    ''' one (BETA, marked Resuelto just above) get the same message, and the answer box stays
    ''' hidden. The lowercase "alfa" still finds ALFA.
    ''' </summary>
    <Fact>
    Public Sub ConsultarMuestraElDesafioAbiertoYRechazaLaPistaVaciaDesconocidaOResuelta()
        EnPantalla(Sub()
                       Ejecutar("UPDATE Desafios SET Estado = 'Resuelto' WHERE Codigo = 'BETA'")
                       Dim pantalla = Abrir()
                       Assert.Equal({"Debes ingresar el código de la pista"}, Consultar(pantalla, "Ingresa la pista encontrada"))
                       Assert.Equal({"El desafio no existe o ya está resuelto."}, Consultar(pantalla, "GAMMA"))
                       Assert.Equal({"El desafio no existe o ya está resuelto."}, Consultar(pantalla, "BETA"))
                       Assert.False(pantalla.txtRespuesta.Visible)

                       ' No dialog at all means the challenge was found. Its description and
                       ' question fill the fields, and the answer box appears.
                       Assert.Empty(Consultar(pantalla, "alfa"))
                       Assert.Equal("Capitales", pantalla.txtDescripDesafio.Text)
                       Assert.Equal("Cual es la capital de Francia?", pantalla.txtPreguntaDesafio.Text)
                       Assert.True(pantalla.txtRespuesta.Visible)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Consulting OMEGA asks a Yes/No question starting "Sorpresa!!!" before showing anything.
    ''' Answering No leaves both the answer box and the answer button hidden.
    ''' </summary>
    <Fact>
    Public Sub ElDesafioFinPreguntaAntesYAlDeclinarOcultaLaRespuesta()
        EnPantalla(Sub()
                       Dim pantalla = Abrir()
                       Dim textos = Consultar(pantalla, "OMEGA", "No")
                       Assert.StartsWith("Sorpresa!!!", Assert.Single(textos))
                       Assert.False(pantalla.txtRespuesta.Visible)
                       Assert.False(pantalla.btnResponder.Visible)
                   End Sub)
    End Sub

    <Fact>
    Public Sub UnaRespuestaErradaDescuentaUnIntentoYLaCorrectaPagaYResuelve()
        EnPantalla(Sub()
                       Dim pantalla = Abrir()
                       Consultar(pantalla, "ALFA")
                       Assert.Equal({"Debe ingresar una respuesta a la pregunta."}, Responder(pantalla, ""))
                       ' The refused empty answer leaves no history row, so it does not use up an
                       ' attempt.
                       Assert.Equal(0L, Valor("SELECT COUNT(*) FROM Desafios_Historial"))

                       Assert.Equal("Respuesta Incorrecta.  Te quedan 2 intentos", Responder(pantalla, "Londres")(1))
                       ' The typed "Londres" is stored in upper case, and attempts are numbered
                       ' from 1.
                       Assert.Equal("1 LONDRES Error", Valor("SELECT CONCAT_WS(' ', NumIntento, Respuesta, Resultado) FROM Desafios_Historial"))

                       Assert.Equal("Felicitaciones!. Has ganado 100 Eklocoins.", Responder(pantalla, "paris")(1))
                       ' The lowercase "paris" is accepted. The points row records 100 as a
                       ' Desafio credit, carrying the challenge's description and its id 1.
                       Assert.Equal("100 Desafio Capitales 1", Valor("SELECT CONCAT_WS(' ', Cantidad, Tipo, `Descripción`, Desafio) FROM Puntos WHERE Usuario = 1 AND Campana = 1"))
                       Assert.Equal("Resuelto", Valor("SELECT Estado FROM Desafios WHERE Codigo = 'ALFA'"))
                       Assert.Equal("2 Resuelto", Valor("SELECT CONCAT_WS(' ', NumIntento, Resultado) FROM Desafios_Historial ORDER BY Id DESC LIMIT 1"))
                       ' Once resolved, the code gets the same refusal as an unknown one.
                       Assert.Equal({"El desafio no existe o ya está resuelto."}, Consultar(pantalla, "ALFA"))
                   End Sub)
    End Sub

    ''' <summary>
    ''' A second ALFA row in campaign 2 shows that answering resolves only the campaign 1 row. After
    ''' the code box is edited to BETA without consulting again, a new answer is refused with the
    ''' resolved message. Nothing extra is paid and BETA stays open.
    ''' </summary>
    <Fact>
    Public Sub ResponderCierraSoloElDesafioConsultadoEnSuCampanaAunqueSeCambieLaPista()
        EnPantalla(Sub()
                       Ejecutar("INSERT INTO Desafios (Codigo, Descripcion, Pregunta, Respuesta, Puntos, Campana) VALUES ('ALFA', 'Capitales', 'Cual es la capital de Italia?', 'ROMA', 100, 2)")
                       Dim pantalla = Abrir()
                       Consultar(pantalla, "alfa")
                       Responder(pantalla, "paris")
                       Assert.Equal("Resuelto abierto", Valor("SELECT GROUP_CONCAT(Estado ORDER BY Campana SEPARATOR ' ') FROM Desafios WHERE Codigo = 'ALFA'"))

                       pantalla.txtcodigo.Text = "BETA"
                       Assert.Equal("El desafio no existe o ya está resuelto.", Responder(pantalla, "paris")(1))
                       Assert.Equal(100D, Valor("SELECT TotalPuntos FROM RankingPuntos WHERE Usuario = 1 AND Campana = 1"))
                       Assert.Equal("abierto", Valor("SELECT Estado FROM Desafios WHERE Codigo = 'BETA'"))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Three wrong answers leave 0 attempts. The fourth is refused before anything is recorded, so
    ''' the history holds exactly 3 rows and the challenge stays abierto.
    ''' </summary>
    <Fact>
    Public Sub TrasTresRespuestasErradasSeRechazaUnCuartoIntento()
        EnPantalla(Sub()
                       Dim pantalla = Abrir()
                       Consultar(pantalla, "BETA")
                       Responder(pantalla, "54")
                       Responder(pantalla, "55")
                       Assert.Equal("Respuesta Incorrecta.  Te quedan 0 intentos", Responder(pantalla, "57")(1))
                       Assert.Equal("Has alcanzado el número máximo de intentos para este desafío", Responder(pantalla, "56")(1))
                       Assert.Equal(3L, Valor("SELECT COUNT(*) FROM Desafios_Historial"))
                       Assert.Equal("abierto", Valor("SELECT Estado FROM Desafios WHERE Codigo = 'BETA'"))
                   End Sub)
    End Sub

    ''' <summary>
    ''' The extra 101-point row makes the balance 101 + 200 = 301 once OMEGA pays. Running under
    ''' es-CL checks that the decimal amount still reaches the database as 752.5.
    ''' </summary>
    <Fact>
    Public Sub ResolverElDesafioFinCanjeaTodasLasMonedasYTerminaLaCampana()
        EnPantalla(Sub()
                       Ejecutar("INSERT INTO Puntos (Usuario, Cantidad, Tipo, `Descripción`, Transaccion, Desafio, Campana, Fecha) VALUES (1, 101, 'Desafio', 'Capitales', 0, 1, 1, NOW())")
                       Dim pantalla = Abrir()
                       Consultar(pantalla, "OMEGA", "Yes")
                       Dim textos = Responder(pantalla, "Jupiter")
                       Assert.Equal("Felicitaciones!. Has ganado 200 Eklocoins.", textos(1))
                       Assert.StartsWith("Felicitaciones! Has activado el TERMINO ABRUPTO", textos(2))
                       Assert.Equal("Se han canjeado con éxito 301 Eklocoins.", textos(3))

                       ' 752.5 is 301 coins at 2.5 each, the ValJalmetra loaded at start. It is
                       ' booked as a debit to account 1 and a credit to account 31 on folio 2.
                       Assert.Equal("1 d 752.5 0|31 h 0 752.5", Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', TrDetCuenta, TrDetTipoMov, D, H) ORDER BY TrDetCuenta SEPARATOR '|') FROM Transacciones_det WHERE FolioTrans = 2"))
                       ' The redemption is a negative Canje row tied to transaction 2. This brings
                       ' the ranking total to 0.
                       Assert.Equal("-301 Canje 2", Valor("SELECT CONCAT_WS(' ', Cantidad, Tipo, Transaccion) FROM Puntos WHERE Tipo = 'Canje'"))
                       Assert.Equal(0D, Valor("SELECT TotalPuntos FROM RankingPuntos WHERE Usuario = 1 AND Campana = 1"))
                       Assert.Equal(1, Valor("SELECT Ganador FROM Parametros WHERE Campana = 1"))
                       Assert.Equal("terminada", EstadoCampana)
                       ' After the win, the menu is shown again inside the main window, but its
                       ' panel of screens is hidden.
                       Dim menu = Formas.Principal
                       Assert.True(menu.Visible)
                       Assert.Same(Formas.MDIPrincipal, menu.MdiParent)
                       Assert.False(menu.PanelPantallas.Visible)
                   End Sub, "es-CL")
    End Sub
End Class
