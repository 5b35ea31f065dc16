Imports System.Reflection
Imports JALMETRA

''' <summary>
''' Covers the loan screen's live preview, a granted loan with its installments and journal entry,
''' and every refusal.
''' </summary>
Public Class PrestamosTests
    Inherits PruebaJuego

    Private Function Abrir() As Préstamos
        Formas.Principal.btnPrestamos.PerformClick()
        Return Formas.Préstamos
    End Function

    ''' <summary>
    ''' Both boxes are filled before the click. A valid request raises the Yes/No confirmation,
    ''' whose text comes first in the list.
    ''' </summary>
    Private Function Solicitar(pantalla As Préstamos, monto As String, cuotas As String) As List(Of String)
        pantalla.txtMonto.Text = monto
        pantalla.txtNumCuotas.Text = cuotas
        Return Dialogos(AddressOf pantalla.btnSolicitar.PerformClick, "Yes")
    End Function

    ''' <summary>
    ''' Types into a text box as the keyboard does, through the window message of each character.
    ''' </summary>
    Private Sub Teclear(caja As TextBox, texto As String)
        ' Each character goes through the box's WndProc as a keyboard message, so its key handling
        ' runs. Setting Text would skip that handling.
        Dim procesar = GetType(TextBox).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each letra In texto
            procesar.Invoke(caja, {Message.Create(caja.Handle, &H102, New IntPtr(AscW(letra)), IntPtr.Zero)})
        Next
    End Sub

    ''' <summary>
    ''' The rate 0.1 shows as " 10 %", and the typed letters are dropped. The installment preview
    ''' for 1000 in 3 is 1000 × 1.1 / 3 = 366.666…, shown as 366.67.
    ''' </summary>
    <Fact>
    Public Sub LaVistaPreviaMuestraLaTasaYLaCuotaConInteresYElMontoSoloTomaDigitos()
        EnPantalla(Sub()
                       Dim pantalla = Abrir()
                       Assert.Equal(" 10 %", pantalla.txtTasa.Text)
                       pantalla.txtMonto.Text = ""
                       Teclear(pantalla.txtMonto, "1a0x00")
                       Assert.Equal("1000", pantalla.txtMonto.Text)
                       pantalla.txtNumCuotas.Text = "3"
                       Assert.Equal("366.67", pantalla.txtCuota.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub UnaSolicitudValidaGrabaElPrestamoSusCuotasYElAsiento()
        EnPantalla(Sub()
                       Dim pantalla = Abrir()
                       Dim textos = Solicitar(pantalla, "1000", "3")
                       Assert.Equal({"Estás seguro/a que quieres solicitar un préstamo de $1000 en 3 cuotas?", "Tu préstamo ha sido otorgado con éxito!"}, textos)
                       Assert.Equal("Ptmo 1,000.00/ 3 cuotas 1000 3 0.1 pendiente Jugador Uno", Valor("SELECT CONCAT_WS(' ', Nombre, Monto, Cuotas, Tasa, Estado, UserName) FROM Prestamos"))
                       ' Each installment is 333 capital plus 33 interest (366 in all).
                       ' Installment n falls due n × 60 minutes from now, matching the cycle of 60
                       ' loaded at start.
                       Assert.Equal("1 333 33 366 60|2 333 33 366 120|3 333 33 366 180", Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', NumCuota, Capital, Interes, MontoCuota, ROUND(TIMESTAMPDIFF(SECOND, NOW(), Vencimiento) / 60)) ORDER BY NumCuota SEPARATOR '|') FROM Prestamos_Cuotas WHERE Prestamo = 1 AND Estado = 'pendiente'"))
                       ' Folio 2 debits account 1 with the full 1000. It credits account 7 once
                       ' per installment.
                       Assert.Equal("1 d 1000 0|7 h 0 333|7 h 0 333|7 h 0 333", Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', TrDetCuenta, TrDetTipoMov, D, H) ORDER BY Id SEPARATOR '|') FROM Transacciones_det WHERE FolioTrans = 2"))
                   End Sub)
    End Sub

    ''' <summary>
    ''' The placeholders count as missing data. 300001 is over 30% of a 1,000,000 patrimony. 721
    ''' installments outrun the campaign, and 0 installments is refused. Afterwards no loan exists
    ''' and the journal keeps only its 2 seeded rows.
    ''' </summary>
    <Fact>
    Public Sub SeRechazaSinDatosSobreElTreintaPorCientoConMasCuotasQueCiclosConCeroCuotasOConCuotasVencidas()
        EnPantalla(Sub()
                       Dim pantalla = Abrir()
                       Assert.Equal({"Debes completar los datos solicitados para solicitar el préstamo."}, Solicitar(pantalla, "Ingresa monto", "Ingresa número cuotas"))
                       Assert.Equal("No puedes solicitar más que el 30% de su patrimonio. El 30% de tu patrimonio es 300,000.00", Solicitar(pantalla, "300001", "3")(1))
                       ' Only the text before the first carriage return is compared, because the
                       ' message continues on further lines.
                       Assert.Equal("No queda tanto tiempo en la campaña para alcanzar a pagar este número de cuotas.  ", Solicitar(pantalla, "1000", "721")(1).Split(ChrW(13))(0))
                       Assert.Equal("La cantidad de cuotas debe ser mayor que 1.", Solicitar(pantalla, "1000", "0")(1))
                       ' One pending installment, due a minute ago, for this player in campaign 1
                       ' is enough to block any new loan.
                       Ejecutar("INSERT INTO Prestamos_Cuotas (Prestamo, NumCuota, Capital, Interes, MontoCuota, Vencimiento, Estado, User, Campana) VALUES (9, 1, 100, 10, 110, NOW() - INTERVAL 1 MINUTE, 'pendiente', 1, 1)")
                       Assert.Equal("No puedes solicitar préstamos porque tienes 1 cuotas vencidas.", Solicitar(pantalla, "1000", "3")(1))
                       Assert.Equal(0L, Valor("SELECT COUNT(*) FROM Prestamos"))
                       Assert.Equal(2L, Valor("SELECT COUNT(*) FROM Transacciones_det"))
                   End Sub)
    End Sub
End Class
