' A Windows Forms screen where the player asks for a loan paid in installments (cuotas). Typing in
' the amount or count field recomputes a preview installment through calcula. The request button
' parses both fields, blocks users with overdue installments, caps the amount at 30% of the
' Patrimonio balance and limits the count to the remaining campaign hours divided by TimerA. It
' then writes the loan, reads back its id, writes one installment row per cuota, and posts a debit
' plus one credit per cuota under a new folio in Transacciones_det. All queries go through the
' shared sql_command string and respuesta reader, one after another, each read loop finishing
' before the next sqlquery call.
Imports MySql.Data.MySqlClient

Public Class Préstamos

    Private Sub Préstamos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Location = New Point(0, 0)

        Btnes()

        txtMonto.Focus()
        ' tasa is held as a fraction and shown as a percent, so 0.05 appears as " 5 %"; Str adds
        ' the leading space for positive numbers.
        txtTasa.Text = Str(tasa * 100) & " %"

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closing the form by any route brings Principal back as a child of MDIPrincipal.
    ''' </summary>
    Private Sub Préstamos_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Principal.MdiParent = MDIPrincipal
        Principal.Show()
    End Sub

    Private Sub txtMonto_TextChanged(sender As Object, e As EventArgs) Handles txtMonto.TextChanged

        calcula()

    End Sub

    ''' <summary>
    ''' Backspace passes and digits 48 to 57 pass unchanged. Enter is blanked and moves focus to the
    ''' count field, and any other character below 48 or above 57 is blanked.
    ''' </summary>
    Private Sub txtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMonto.KeyPress
        Dim key As Integer

        key = Asc(e.KeyChar)

        'solo numeros
        Select Case key
            Case 8
                Exit Sub
            Case 13
                e.KeyChar = ""
                txtNumCuotas.Focus()
            Case Is < 48, Is > 57
                e.KeyChar = ""
            Case 48 To 57

        End Select
    End Sub

    Private Sub btnSolicitar_Click(sender As Object, e As EventArgs) Handles btnSolicitar.Click

        ' Shows the pressed "_B" image and plays the click sound before any validation runs.
        Dim MyImage As Image = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Solicitar_Prestamo_B.png")
        btnSolicitar.BackgroundImage.Dispose()
        btnSolicitar.BackgroundImage = MyImage
        My.Computer.Audio.Play(My.Resources.Button_1, AudioPlayMode.Background)

        Dim monto, patrimonio As Double
        Dim cuotas As Integer
        Dim segundosrestantes As TimeSpan
        Dim horasrestantes As Integer

        Try
            monto = CDbl(txtMonto.Text)
            ' Val never throws, so an empty or non-numeric count gives 0 here and is only caught
            ' by the CInt parse further down.
            cuotas = Val(txtNumCuotas.Text)
        Catch
            MsgBox("Debes completar los datos solicitados para solicitar el préstamo.", MsgBoxStyle.Information)
            Exit Sub
        End Try


        ' i is the installment counter for the schedule loop; it is reset to 1 before the credit
        ' loop.
        Dim i = 1
        If MsgBox("Estás seguro/a que quieres solicitar un préstamo de $" & monto & " en " & cuotas & " cuotas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then

            'Chequea que no existan cuotas vencidas
            Dim cuvencidas As Integer = 0
            ' Counts this user's rows for the campaign whose state is "vencida"; a single one is
            ' enough to refuse the loan.
            sql_command = "SELECT * FROM PtmosInteg WHERE Usuario=" & UserKy & " and Campana=" & campana
            sqlquery(sql_command)
            If respuesta.HasRows Then
                Do While respuesta.Read
                    Dim estado As String = respuesta.Item(PtmosIntegEstado)
                    If estado = "vencida" Then cuvencidas = cuvencidas + 1
                Loop
            End If
            If cuvencidas > 0 Then
                MsgBox("No puedes solicitar préstamos porque tienes " & cuvencidas & " cuotas vencidas.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            'Busca el patrimonio actual
            sql_command = "SELECT * FROM Patrimonio WHERE Usuario=" & UserKy & " and Campana=" & campana
            sqlquery(sql_command)
            If respuesta.HasRows Then
                Do While respuesta.Read
                    ' If several rows match, the last one read wins; with no row, patrimonio stays
                    ' 0, so the cap is 0 and any positive amount is refused.
                    patrimonio = Val(respuesta.Item(PatrimonioSaldo))
                Loop
            End If

            'Calcula el 30% del patrimonio actual
            Dim pat30 = 0.3 * patrimonio
            ' With a balance of 10000 the cap is 3000, so 3000 passes and 3001 is refused.
            If monto > pat30 Then
                MsgBox("No puedes solicitar más que el 30% de su patrimonio. El 30% de tu patrimonio es " & formatear(pat30), MsgBoxStyle.Information, "Alerta")
                Exit Sub
            End If


            'Calcula el tiempo restante para el final de la campaña
            segundosrestantes = finCampana - Now
            ' CInt rounds the hour count, so 10.6 hours become 11; the value is negative once
            ' finCampana has passed, which makes every count fail the check below.
            horasrestantes = CInt(segundosrestantes.TotalHours)


            'Obtener datos del préstamo
            Try
                cuotas = CInt(txtNumCuotas.Text)
            Catch
                MsgBox("Debes completar los datos solicitados para solicitar el préstamo.", MsgBoxStyle.Information)
                Exit Sub
            End Try

            If cuotas < 1 Then
                MsgBox("La cantidad de cuotas debe ser mayor que 1.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            'Chequea que el número de cuotas sea inferior al tiempo que quede en la campaña 
            If cuotas > horasrestantes \ TimerA Then
                MsgBox("No queda tanto tiempo en la campaña para alcanzar a pagar este número de cuotas.  " & vbCrLf &
                    vbCrLf & "Debes ingresar un número menor de cuotas.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The loan name repeats the formatted amount and the count, for example "Ptmo
            ' <amount>/ 3 cuotas".
            Dim nombre As String = "Ptmo " & formatear(CDbl(txtMonto.Text)) & "/ " & cuotas & " cuotas"


            'Inserta el préstamo en la base de datos
            sql_command = "INSERT INTO Prestamos(Usuario, Nombre, Monto, Cuotas, Tasa," _
                        & " Estado, Fecha, Penaliz, UserName, Campana)" _
                        & " VALUES(" & UserKy & ",'" & MySqlHelper.EscapeString(nombre) & "', " & monto & ", " & cuotas & ", '" & Replace(tasa, ",", ".") & "', 'pendiente' ,now()," & 0 & ",'" & MySqlHelper.EscapeString(UserName) & "','" & campana & "')"
            ' tasa goes through Replace so a comma decimal separator is stored as a dot; the loan
            ' starts as 'pendiente' with penalty 0.
            sqlnoquery(sql_command)


            'Obtiene el código asignado al préstamo
            Dim codigo As Integer = 0
            ' Takes this user's row with the highest id as the loan just inserted; codigo stays 0
            ' if nothing is found.
            sql_command = "SELECT * FROM Prestamos WHERE Usuario='" & UserKy & "' order by `id` DESC LIMIT 1"
            sqlquery(sql_command)
            If respuesta.HasRows Then
                Do While respuesta.Read
                    codigo = respuesta.Item(Prestamosid)
                Loop
            End If


            'Genera y graba en la base de datos las distintas cuotas del préstamo 
            Dim Min As Integer
            Do Until i > cuotas
                ' Installment i falls due Ciclomin*i minutes from now, so with Ciclomin 60 and 3
                ' cuotas they fall due at 60, 120 and 180 minutes. For 1000 at tasa 0.1 in 3, each
                ' row stores capital 333, interest 33 and total 366, because each value is
                ' truncated separately (333.33*1.1 = 366.67 becomes 366).
                Min = Ciclomin * i
                sql_command = "INSERT INTO Prestamos_Cuotas(Prestamo, NumCuota, Capital, Interes, MontoCuota, Vencimiento, FechaPago, Estado, Rev, User, Campana)" _
                & " VALUES (" & codigo & "," & i & "," & Int(monto / cuotas) & "," & Int(monto / cuotas * tasa) & "," & Int(monto / cuotas * (1 + tasa)) & ",  (NOW() + INTERVAL " & Min & " minute)" _
                & ", 0" & "," & "'pendiente'," & 0 & "," & UserKy & "," & campana & ")"
                sqlnoquery(sql_command)

                i = i + 1
            Loop


            'Obtiene el siguiente folio de la tabla Transacciones_det
            codigo = 0
            ' The next folio is the highest FolioTrans in the whole table plus one, or 1 when the
            ' table is empty; the debit and every credit of this loan share it.
            sql_command = "SELECT * FROM Transacciones_det WHERE 1 order by `FolioTrans` DESC LIMIT 1"
            sqlquery(sql_command)
            If respuesta.HasRows Then
                Do While respuesta.Read
                    codigo = respuesta.Item(Transacciones_detFolioTrans)
                Loop
            End If
            codigo = codigo + 1


            'Inserta la transacción "debe" de la tabla Transacciones (Débito "Otorga préstamo")
            ' The debit carries the full amount, while the credits below add up truncated capital
            ' shares (999 for 1000 in 3), so the totals can differ by the remainder.
            sql_command = "INSERT INTO Transacciones_det(FolioTrans, TrDetCuenta, TrDetStock, TrDetTipoMov, TrDetDescripcion, Fecha, Licitacion, Campana, Usuario, D, H)" _
                & " VALUES (" & codigo & "," & 1 & "," & 0 & ",'d','Otorga préstamo " & Now() & "',now()," & 0 & "," & campana & "," & UserKy & "," & monto & "," & 0 & ")"
            ' The debit goes to account 1 with D set to the full amount and H set to 0.
            sqlnoquery(sql_command)


            'Inserta las transacciones "haber" de la tabla Transacciones (Crédito "Cancela Cuota")
            i = 1
            Do Until i > cuotas
                ' Each credit goes to account 7, is described as "Cuota i/n" and carries the
                ' truncated capital share in H.
                sql_command = "INSERT INTO Transacciones_det(FolioTrans, TrDetCuenta, TrDetStock, TrDetTipoMov, TrDetDescripcion, Fecha, Licitacion, Campana, Usuario, D, H)" _
                                & " VALUES (" & codigo & "," & 7 & "," & 0 & ",'h','Cuota " & i & "/" & cuotas & "',now()," & 0 & "," & campana & "," & UserKy & "," & 0 & "," & Int(monto / cuotas) & ")"
                sqlnoquery(sql_command)

                i = i + 1
            Loop

            sql_command = "Select * from Patrimonio where Usuario = '" & UserKy & "' and Campana = '" & campana & "'"
            sqlquery(sql_command)

            If respuesta.HasRows Then
                Do While respuesta.Read
                    patrimonio = CDbl(respuesta.Item(PatrimonioSaldo))

                Loop
            End If



            ' The confirmation appears only once every insert has been issued; answering No to the
            ' first question skips all checks and writes.
            MsgBox("Tu préstamo ha sido otorgado con éxito!", MsgBoxStyle.Information, Me.Text)

        End If
    End Sub

    Private Sub BtnVolver_Click(sender As Object, e As EventArgs) Handles BtnVolver.Click

        ' Shows the pressed image and plays the sound before closing, then shows Principal in the
        ' MDI parent.
        Dim MyImage As Image = Image.FromFile(Application.StartupPath & "/Img/Varios/Btn_Volver_B.png")
        BtnVolver.BackgroundImage.Dispose()
        BtnVolver.BackgroundImage = MyImage
        My.Computer.Audio.Play(My.Resources.Button_1, AudioPlayMode.Background)

        Me.Close()

        Principal.MdiParent = MDIPrincipal
        Principal.Show()
    End Sub


    ''' <summary>
    ''' Preview installment equals amount divided by count, times one plus tasa, without the
    ''' truncation used for the stored rows. For example, 1000 in 3 at 0.1 shows 366.67, while 366
    ''' is saved. A count of 0 or an empty count returns early and leaves the previous preview in
    ''' txtCuota.
    ''' </summary>
    Private Sub calcula()
        Dim valormon, valorcuo As Double

        valormon = Val(txtMonto.Text)
        valorcuo = Val(txtNumCuotas.Text)

        If valorcuo = 0 Then
            Exit Sub
        End If

        Dim cuota As Double = (valormon / valorcuo) * (1 + tasa)

        txtCuota.Text = formatear(cuota)


    End Sub

    Private Sub txtNumCuotas_TextChanged(sender As Object, e As EventArgs) Handles txtNumCuotas.TextChanged
        calcula()

    End Sub

    ''' <summary>
    ''' Same digit filter as the amount field, except that Enter passes through without moving
    ''' focus.
    ''' </summary>
    Private Sub txtCuota_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuota.KeyPress
        Dim key As Integer

        key = Asc(e.KeyChar)

        'solo numeros
        Select Case key
            Case 8
                Exit Sub
            Case 13
                Exit Sub
            Case Is < 48, Is > 57
                e.KeyChar = ""
            Case 48 To 57

        End Select
    End Sub

    ''' <summary>
    ''' Every mouse move over the form reloads both normal images from disk, which undoes a hover
    ''' image once the pointer leaves a button.
    ''' </summary>
    Private Sub Préstamos_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove

        Btnes()

    End Sub

    Private Sub btnSolicitar_MouseHover(sender As Object, e As EventArgs) Handles btnSolicitar.MouseHover

        ' Hover sets the tooltip and swaps in the "_B" image, disposing the previous image first.
        ToolMensaje.SetToolTip(btnSolicitar, "Envía la solicitud del préstamo.")

        Dim MyImage As Image = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Solicitar_Prestamo_B.png")
        btnSolicitar.BackgroundImage.Dispose()
        btnSolicitar.BackgroundImage = MyImage

    End Sub

    Private Sub BtnVolver_MouseHover(sender As Object, e As EventArgs) Handles BtnVolver.MouseHover
        ToolMensaje.SetToolTip(BtnVolver, "Volver al Menú Principal ")

        Dim MyImage As Image = Image.FromFile(Application.StartupPath & "/Img/Varios/Btn_Volver_B.png")
        BtnVolver.BackgroundImage.Dispose()
        BtnVolver.BackgroundImage = MyImage
    End Sub

    ''' <summary>
    ''' Loads the normal images for both buttons. Each button must already have a BackgroundImage,
    ''' since the old one is disposed before being replaced.
    ''' </summary>
    Private Sub Btnes()
        Dim MyImage As Image = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Solicitar_Prestamo.png")
        btnSolicitar.BackgroundImage.Dispose()
        btnSolicitar.BackgroundImage = MyImage

        MyImage = Image.FromFile(Application.StartupPath & "/Img/Varios/Btn_Volver.png")
        BtnVolver.BackgroundImage.Dispose()
        BtnVolver.BackgroundImage = MyImage
    End Sub

    Private Sub txtNumCuotas_GotFocus(sender As Object, e As EventArgs) Handles txtNumCuotas.GotFocus

        ' Clearing the count fires TextChanged, and calcula then exits on a count of 0, so
        ' txtCuota keeps its last value.
        txtNumCuotas.Text = ""

    End Sub

    Private Sub txtNumCuotas_Click(sender As Object, e As EventArgs) Handles txtNumCuotas.Click

        txtNumCuotas.Text = ""

    End Sub

    Private Sub txtMonto_Click(sender As Object, e As EventArgs) Handles txtMonto.Click
        ' Clearing the amount makes calcula show a 0 preview when a count is already entered.
        txtMonto.Text = ""
    End Sub

    Private Sub Label4_MouseHover(sender As Object, e As EventArgs) Handles Label4.MouseHover
        ToolMensaje.SetToolTip(Label4, "Permite solicitar préstamos si no tiene cuotas sin pagar de préstamos anteriores.  " & vbCrLf _
                                       & "El detalle de los préstamos anteriores se puede ver en Mis Préstamos.")

    End Sub

    Private Sub Label3_MouseHover(sender As Object, e As EventArgs) Handles Label3.MouseHover

        ToolMensaje.SetToolTip(Label3, "Ingresa el monto del préstamo a solicitar.")

    End Sub

    Private Sub Label6_MouseHover(sender As Object, e As EventArgs) Handles Label6.MouseHover
        ' These label tooltips explain the fields; one installment corresponds to one game time
        ' cycle.
        ToolMensaje.SetToolTip(Label6, "Ingresa la cantidad de cuotas.  Una cuota corresponde a un ciclo de tiempo en el juego.")
    End Sub
End Class
