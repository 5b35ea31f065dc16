' Runs a challenge screen for the current campaign: the player types a clue code to find an open
' challenge, then answers its question. btnConsulta_Click loads the matched challenge into the
' public fields and reveals the answer controls. btnResponder_Click reads those fields, so a
' lookup must come first. A correct answer awards points, marks the challenge resolved and logs
' the attempt. For a challenge of type "Fin" it also turns the player's whole coin balance into
' money through ledger rows, names the player as winner and reopens the main form. Hover and
' mouse-move handlers swap the button images between normal and pressed.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Public Class Desafios
    ''' <summary>
    ''' respuestaDesafio, puntos, Iddesafio, descripcionDesafio, JustificacionDesafio and
    ''' TipoDesafio are copied from the matched Desafios row by btnConsulta_Click and read later by
    ''' btnResponder_Click.
    ''' </summary>
    Public respuestaDesafio As String
    Public puntos As Integer
    Public Iddesafio As Integer
    Public descripcionDesafio As String
    Public JustificacionDesafio As String
    ''' <summary>
    ''' Attempt number for the answer being sent, one past the highest attempt already stored in
    ''' Desafios_Historial for this user and challenge.
    ''' </summary>
    Public NumIntento As Integer
    Public TipoDesafio As String
    Private Sub btnResponder_Click(sender As Object, e As EventArgs) Handles btnResponder.Click
        ' The old background image is disposed before the new one is assigned so its file and
        ' graphics resources are released; Image.FromFile keeps the file open until disposal.
        Dim ImgIco As Image = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Responder_B.png")
        btnResponder.BackgroundImage.Dispose()
        btnResponder.BackgroundImage = ImgIco
        My.Computer.Audio.Play(My.Resources.Button_1, AudioPlayMode.Background)

        Dim Saldo As Double
        Dim idTransac As Integer

        ' The placeholder text counts as an empty answer.
        If txtRespuesta.Text = "Ingresa el desafío" Or txtRespuesta.Text = "" Then
            MsgBox("Debe ingresar una respuesta a la pregunta.", MsgBoxStyle.Information + vbOKOnly)
        Else
            If MsgBox("Estás seguro/a de enviar la respuesta? Tienes 3 intentnos (las respuestas incorrectas descuentan intentos)", MsgBoxStyle.Question + vbYesNo, "Desafio") = vbYes Then

                ' Only the newest history row is fetched, so the loop runs at most once. Both
                ' wrong and solved rows count. Example: a last stored attempt of 2 gives
                ' NumIntento 3 and is allowed; a last attempt of 3 gives 4 and the method exits.
                sql_command = "SELECT * FROM Desafios_Historial WHERE Desafio=" & Iddesafio & " and usuario=" & UserKy & " order by `NumIntento` DESC LIMIT 1"
                sqlquery(sql_command)
                If (respuesta.HasRows) Then
                    While (respuesta.Read)

                        NumIntento = Val(respuesta(Desafios_HistorialNumIntento)) + 1
                        If NumIntento > 3 Then
                            MsgBox("Has alcanzado el número máximo de intentos para este desafío", MsgBoxStyle.Critical + vbOKOnly, Me.Text)
                            Exit Sub
                        End If
                    End While
                Else
                    ' No history row means this is the first attempt.
                    NumIntento = 1
                End If


                ' The challenge is checked again, because its state may have changed since the
                ' lookup; a challenge that is not 'abierto' in this campaign ends the method
                ' before anything is written.
                sql_command = "select * from Desafios where id = " & Iddesafio & " and Estado='abierto' and Campana=" & campana
                sqlquery(sql_command)
                If (respuesta.HasRows) Then

                Else
                    MsgBox("El desafio no existe o ya está resuelto.", MsgBoxStyle.Critical + vbOKOnly, )
                    Exit Sub
                End If

                ' The comparison ignores case because both sides go through UCase, so "paris"
                ' matches "PARIS"; spaces are compared as typed.
                If UCase(txtRespuesta.Text) <> UCase(respuestaDesafio) Then
                    ' A wrong answer is stored upper-cased and marked 'Error'. The remaining count
                    ' shown is 3 - NumIntento, so a first miss reports 2 left.
                    sql_command = "INSERT INTO `Desafios_Historial`(`Desafio`, `Usuario`, `NumIntento`, `Respuesta`, `Resultado`, `Fecha`) VALUES ('" & Iddesafio & "','" & UserKy & "','" & NumIntento & "','" & MySqlHelper.EscapeString(UCase(txtRespuesta.Text)) & "','Error',now())"
                    sqlnoquery(sql_command)
                    MsgBox("Respuesta Incorrecta.  Te quedan " & 3 - NumIntento & " intentos", MsgBoxStyle.Critical + vbOKOnly, Me.Text)

                Else
                    MsgBox("Felicitaciones!. Has ganado " & puntos & " Eklocoins.", MsgBoxStyle.Information + vbOKOnly, )

                    ' The award row carries Transaccion 0 and links to the challenge and campaign.
                    sql_command = "INSERT INTO Puntos(Usuario, Cantidad, Tipo, Descripción, Transaccion, Desafio, Campana, Fecha) VALUES ('" & UserKy & "'," & puntos & ",'Desafio','" & MySqlHelper.EscapeString(descripcionDesafio) & "',0, " & Iddesafio & ", " & campana & ",now())"
                    sqlnoquery(sql_command)

                    ' Once the challenge is marked resolved, both lookups filter it out
                    ' because they only match Estado='abierto'. No player can open it again.
                    sql_command = "UPDATE Desafios Set Estado='Resuelto' WHERE id = " & Iddesafio
                    sqlnoquery(sql_command)

                    ' The solved attempt is logged with the answer as typed, unlike the
                    ' upper-cased wrong answers.
                    sql_command = "INSERT INTO `Desafios_Historial`(`Desafio`, `Usuario`, `NumIntento`, `Respuesta`, `Resultado`, `Fecha`) VALUES ('" & Iddesafio & "','" & UserKy & "','" & NumIntento & "','" & MySqlHelper.EscapeString(txtRespuesta.Text) & "','Resuelto',now())"
                    sqlnoquery(sql_command)

                    ' Only type "Fin" triggers the full exchange; other types stop after the
                    ' award.
                    If TipoDesafio = "Fin" Then

                        MsgBox("Felicitaciones! Has activado el TERMINO ABRUPTO de esta partida." &
                               "  " & vbNewLine &
                               "Ahora el juego ha terminado. " & vbNewLine &
                               "Los Eklocoins ganados ahora y los existentes en tu saldo han sido cambiados por dinero y depositados en tu cuenta de Banco." & vbNewLine &
                               "Puedes consultar los resultados en el Tablero de Control.", MsgBoxStyle.Information + vbOKOnly)

                        '--------- canje total de eklocoins por dinero -----------

                        '-------- buscar los puntos del ursuario ------
                        sql_command = "Select * from RankingPuntos where Usuario = '" & UserKy & "' and Campana= '" & campana & "'"
                        ' The balance comes from the user's RankingPuntos row in this campaign;
                        ' with no row Saldo stays 0 and every exchange amount below is 0.
                        sqlquery(sql_command)
                        If (respuesta.HasRows) Then
                            While (respuesta.Read)

                                Saldo = Val(respuesta(RankingPuntosTotalPuntos))

                            End While
                        End If

                        ' Money credited equals the coin balance times the coin value. Example:
                        ' 120 coins at ValJalmetra 2.5 give 300.
                        Dim Cantidad As Double = Saldo * ValJalmetra
                        ' idTransac is reset so that an empty ledger yields folio 1 after the
                        ' increment.
                        idTransac = 0

                        ' The next folio is the highest FolioTrans in the whole table plus one,
                        ' whatever the user. Example: a top folio of 41 gives 42.
                        sql_command = "SELECT * FROM Transacciones_det WHERE 1 order by `FolioTrans` DESC LIMIT 1"
                        sqlquery(sql_command)
                        If (respuesta.HasRows) Then
                            While (respuesta.Read)

                                idTransac = respuesta(Transacciones_detFolioTrans)

                            End While
                        End If

                        idTransac = idTransac + 1

                        '-------- uso y haberes de la cuenta banco(1) y de la cuenta patrimonio(31) -----
                        sql_command = "INSERT INTO Transacciones_det(FolioTrans, TrDetCuenta, TrDetStock, TrDetMonto, TrDetTipoMov, TrDetDescripcion, Fecha, Licitacion, Campana, Usuario, D, H) VALUES (" & idTransac & "," & 1 & "," & 0 & "," & 0 & ",'d','Canje de Eklocoins de Término Abrupto del juego',now()," & 0 & "," & campana & "," & UserKy & "," & Replace(Cantidad, ",", ".") & "," & 0 & ")"
                        ' This row and the next share the folio and the same amount: account 1 on
                        ' the 'd' side and account 31 on the 'h' side. Replace turns a locale
                        ' decimal comma into a point so the SQL number parses, e.g. 300,5 becomes
                        ' 300.5.
                        sqlnoquery(sql_command)

                        sql_command = "INSERT INTO Transacciones_det(FolioTrans, TrDetCuenta, TrDetStock, TrDetMonto, TrDetTipoMov, TrDetDescripcion, Fecha, Licitacion, Campana, Usuario, D, H) VALUES (" & idTransac & "," & 31 & "," & 0 & "," & 0 & ",'h','Canje de Eklocoins de Término Abrupto del juego',now()," & 0 & "," & campana & "," & UserKy & "," & 0 & "," & Replace(Cantidad, ",", ".") & ")"
                        sqlnoquery(sql_command)

                        sql_command = "INSERT INTO Puntos(Usuario, Cantidad, Tipo, Descripción, Transaccion, Desafio, Campana, Fecha) VALUES (" & UserKy & ", " & Saldo * -1 & ", 'Canje', 'Canje de saldo de JalmetraCoins', " & idTransac & ", " & 0 & ", " & campana & ",now())"
                        ' A negative entry of the full balance removes the exchanged coins and
                        ' points to the ledger folio through Transaccion.
                        sqlnoquery(sql_command)

                        MsgBox("Se han canjeado con éxito " & Saldo & " Eklocoins.", MsgBoxStyle.Information + vbOKOnly)

                        ' The current user is stored as the campaign winner.
                        sql_command = "Update `Parametros` Set `Ganador`=" & UserKy & " WHERE `Campana`= " & campana
                        sqlnoquery(sql_command)

                        ' EstadoCampana is set between closing and showing Principal, so the
                        ' reopened main form runs with the value "terminada".
                        Principal.Close()
                        EstadoCampana = "terminada"
                        Principal.MdiParent = MDIPrincipal
                        Principal.Show()

                    Else
                        '---------- No es Desafio de Fin ------

                    End If

                End If


            End If

        End If


    End Sub

    Public Sub btnConsulta_Click(sender As Object, e As EventArgs) Handles btnConsulta.Click
        Dim ImgIco As Image = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Preguntar_B.png")
        btnConsulta.BackgroundImage.Dispose()
        btnConsulta.BackgroundImage = ImgIco
        My.Computer.Audio.Play(My.Resources.Button_1, AudioPlayMode.Background)

        ' Only the placeholder is rejected here; an empty code still goes to the query and simply
        ' finds nothing.
        If txtcodigo.Text = "Ingresa la pista encontrada" Then
            MsgBox("Debes ingresar el código de la pista", MsgBoxStyle.Information + vbOKOnly)
            txtcodigo.Focus()
            Exit Sub
        End If


        ' The code is upper-cased and escaped, and only open challenges of the current campaign
        ' match. If several rows match, the loop leaves the last row's values in the fields.
        sql_command = "select * from Desafios where codigo = '" & MySqlHelper.EscapeString(UCase(txtcodigo.Text)) & "' and Estado='abierto' and Campana=" & campana
        sqlquery(sql_command)
        If (respuesta.HasRows) Then

            Do While (respuesta.Read)
                Label1.Visible = True
                txtDescripDesafio.Visible = True
                Label2.Visible = True
                txtPreguntaDesafio.Visible = True
                Label3.Visible = True
                txtRespuesta.Visible = True
                btnResponder.Visible = True

                Iddesafio = respuesta(Desafiosid)

                txtDescripDesafio.Text = respuesta(DesafiosDescripcion).ToString
                descripcionDesafio = txtDescripDesafio.Text
                txtPreguntaDesafio.Text = respuesta(DesafiosPregunta).ToString
                respuestaDesafio = respuesta(DesafiosRespuesta).ToString
                JustificacionDesafio = respuesta(DesafiosJustificacion).ToString
                puntos = respuesta(DesafiosPuntos)
                TipoDesafio = respuesta(DesafiosTipo)
            Loop
        Else
            MsgBox("El desafio no existe o ya está resuelto.", MsgBoxStyle.Critical + vbOKOnly)
            Exit Sub
        End If

        ' A "Fin" challenge asks for confirmation first; declining hides the answer controls
        ' again, the same set that Desafios_Load hides.
        If TipoDesafio = "Fin" Then
            If MsgBox("Sorpresa!!! Has encontrado un Desafio Especial, que provoca el término abrupto del juego.  " &
                      "Si lo resuelves ganarás " & puntos & " Eklocoins, que se canjearán por dinero inmediatamente y el juego terminará.  " &
                      "Estás seguro/a que quieres resolverlo?", MsgBoxStyle.Question + vbYesNo, "DESAFIO ESPECIAL") <> vbYes Then

                Label1.Visible = False
                txtDescripDesafio.Visible = False
                Label2.Visible = False
                txtPreguntaDesafio.Visible = False
                Label3.Visible = False
                txtRespuesta.Visible = False
                btnResponder.Visible = False

            End If
        Else
            '---------- No es Desafio de Fin ------

        End If
    End Sub
    ''' <summary>
    ''' Places the form at (50, 80), loads the normal button images and keeps the answer controls
    ''' hidden until a lookup succeeds.
    ''' </summary>
    Private Sub Desafios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.Location = New Point(50, 80)

        Btnes()

        Label1.Visible = False
        txtDescripDesafio.Visible = False
        Label2.Visible = False
        txtPreguntaDesafio.Visible = False
        Label3.Visible = False
        txtRespuesta.Visible = False
        btnResponder.Visible = False

    End Sub
    Private Sub BtnVolver_Click(sender As Object, e As EventArgs) Handles BtnVolver.Click

        Dim ImgIco As Image = Image.FromFile(Application.StartupPath & "/Img/Varios/Btn_Volver_B.png")
        BtnVolver.BackgroundImage.Dispose()
        BtnVolver.BackgroundImage = ImgIco
        My.Computer.Audio.Play(My.Resources.Button_1, AudioPlayMode.Background)
        ' Closing also raises Desafios_Closed, which shows Principal under MDIPrincipal as well.
        Me.Close()
        Principal.MdiParent = MDIPrincipal
        Principal.Show()
    End Sub

    ''' <summary>
    ''' Any way of closing the form, not only BtnVolver, brings the main form back inside the MDI
    ''' parent.
    ''' </summary>
    Private Sub Desafios_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        Principal.MdiParent = MDIPrincipal
        Principal.Show()

    End Sub

    ''' <summary>
    ''' Hovering shows the tooltip and the pressed image; Btnes, called on mouse moves over the form
    ''' or Panel1, puts the normal images back.
    ''' </summary>
    Private Sub btnConsulta_MouseHover(sender As Object, e As EventArgs) Handles btnConsulta.MouseHover
        ToolMensaje.SetToolTip(btnConsulta, "Preguntar ")
        Dim ImgIco As Image = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Preguntar_B.png")
        btnConsulta.BackgroundImage.Dispose()
        btnConsulta.BackgroundImage = ImgIco
    End Sub

    Private Sub btnResponder_MouseHover(sender As Object, e As EventArgs) Handles btnResponder.MouseHover
        ToolMensaje.SetToolTip(btnResponder, "Responder ")
        Dim ImgIco As Image = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Responder_B.png")
        btnResponder.BackgroundImage.Dispose()
        btnResponder.BackgroundImage = ImgIco

    End Sub

    Private Sub BtnVolver_MouseHover(sender As Object, e As EventArgs) Handles BtnVolver.MouseHover
        ToolMensaje.SetToolTip(BtnVolver, "Volver al Menú Principal ")
        Dim ImgIco As Image = Image.FromFile(Application.StartupPath & "/Img/Varios/Btn_Volver_B.png")
        BtnVolver.BackgroundImage.Dispose()
        BtnVolver.BackgroundImage = ImgIco
    End Sub

    Private Sub Desafios_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        Btnes()
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel1.MouseMove
        Btnes()
    End Sub

    ''' <summary>
    ''' Resets all three buttons to their normal images, disposing each old image first so repeated
    ''' mouse moves do not keep earlier bitmaps open.
    ''' </summary>
    Private Sub Btnes()

        Dim ImgIco As Image = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Preguntar.png")
        btnConsulta.BackgroundImage.Dispose()
        btnConsulta.BackgroundImage = ImgIco


        ImgIco = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Responder.png")
        btnResponder.BackgroundImage.Dispose()
        btnResponder.BackgroundImage = ImgIco

        ImgIco = Image.FromFile(Application.StartupPath & "/Img/Varios/Btn_Volver.png")
        BtnVolver.BackgroundImage.Dispose()
        BtnVolver.BackgroundImage = ImgIco

    End Sub
    ''' <summary>
    ''' The tooltip explains that mined coins count toward the winner only after they are exchanged
    ''' for money.
    ''' </summary>
    Private Sub Label4_MouseHover(sender As Object, e As EventArgs) Handles Label4.MouseHover
        ToolMensaje.SetToolTip(Label4, " Minar JalmetraCoins es buscar la recompensa por realizar el trabajo de resolver desafíos, que se pagan en JalmetraCoins, " & vbNewLine &
                               "los cuales pueden ser cambiados posteriormente por dinero para sumar al Patrimonio.  " & vbNewLine &
                               "Los JalmetraCoins no pueden ser usados para pagar y no determinan al ganador del juego.  " & vbNewLine &
                               "Por este motivo deben ser canjeados por dinero, que sí se considera para determinar al ganador.  " & vbNewLine &
                               "Sin embargo, el valor del JalmetraCoin varía y puede ser conveniente en algunos casos esperar " & vbNewLine &
                               "a que tenga un valor alto para ser canjeado.")

    End Sub

    Private Sub Label6_MouseHover(sender As Object, e As EventArgs) Handles Label6.MouseHover
        ToolMensaje.SetToolTip(Label6, "Ingresa el texto que crees que puede ser una pista o código de un Desafío y haz click en Preguntar.")
    End Sub

    Private Sub Label3_MouseHover(sender As Object, e As EventArgs) Handles Label3.MouseHover
        ToolMensaje.SetToolTip(Label3, "Has encontrado un desafío abierto.  Ingresa la respuesta y haz click en Responder.")

    End Sub
    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

End Class
