' Lets the user pick a producible item, type a whole quantity and see whether the current
' inventory covers its recipe, then records the production as stock and accounting movements.
' Picking an item sets idTransable and calls CargaGrid. CargaGrid loads the recipe rows and the
' user's balances for the campaign, multiplies each recipe quantity by the typed amount, and fills
' GridProducir with an Ok or Insuficiente status while setting flagProducir. BtnProducir_Click
' relies on that grid, the SaldoInventario array and flagProducir from the last CargaGrid, so
' CargaGrid must run after every selection or quantity change before producing. Every query is
' issued through sql_command and read back from respuesta.
Imports MySql.Data.MySqlClient
Public Class Producir
    ''' <summary>
    ''' Producible items loaded by cargaCombos: column 0 is the id, 1 the name and 2 the unit of
    ''' measure. Rows are filled from index 0 and there is room for at most 1001 rows (indices 0 to
    ''' 1000).
    ''' </summary>
    Public transable(1000, 3) As String
    ''' <summary>
    ''' Inventory balances loaded by CargaGrid, filled from row 1 up to CantSaldos, with columns
    ''' addressed by the SaldoInventario* constants. BtnProducir_Click reads the unit values from
    ''' it.
    ''' </summary>
    Dim SaldoInventario(1000, 8)
    ''' <summary>
    ''' Number of balance rows loaded, which is also the last used index because rows start at 1.
    ''' </summary>
    Dim CantSaldos As Integer
    ''' <summary>
    ''' Index of the last filled row of transable, so it is -1 when the query returns nothing and
    ''' the 0 To CantTransables loops do not run.
    ''' </summary>
    Dim CantTransables As Integer
    ''' <summary>
    ''' Id of the selected item. CargaGrid uses it as the recipe key, and the final Stocks inserts
    ''' use it as the produced item.
    ''' </summary>
    Dim idTransable As Integer
    ''' <summary>
    ''' Item name captured when producing, escaped into each Transacciones_det description.
    ''' </summary>
    Dim NomProducto As String
    ''' <summary>
    ''' True only when every recipe row found a balance covering its required quantity in the last
    ''' CargaGrid run; each run resets it to True first.
    ''' </summary>
    Dim flagProducir As Boolean
    ''' <summary>
    ''' Handed to the Comprar form through ItemInterForms by btnComprar_Click.
    ''' </summary>
    Dim itemSeleccionado As String
    Dim flagCargaGridEnabled As Boolean = True

    ''' <summary>
    ''' Restores the normal button images and fills the item list. When flagCargaForm is set, the
    ''' flag is cleared and the item passed in ItemInterForms is put in the combo text. The form
    ''' ends at (100, 100), because cargaCombos moves it after the (0, 0) set here.
    ''' </summary>
    Private Sub Producir_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.Location = New Point(0, 0)
        Btnes()
        cargaCombos()
        If flagCargaForm = True Then
            flagCargaForm = False
            txtTransable.Text = ItemInterForms
        End If
    End Sub
    Public Sub cargaCombos()
        Dim cant As Integer = 0
        Dim TransableNom As String = ""
        ' Only items with Cta_Produccion 4 and Tipo 2 are offered, ordered by name, so the combo
        ' list is alphabetical.
        sql_command = "Select * from Transables where Cta_Produccion=4 and Tipo=2 order by `Nombre`"
        sqlquery(sql_command)
        If respuesta.HasRows Then
            While respuesta.Read
                transable(cant, 0) = respuesta.Item(TransablesIdTransable)
                transable(cant, 1) = respuesta.Item(TransablesNombre)
                transable(cant, 2) = respuesta.Item(TransablesUMed)
                cant = cant + 1
            End While
        End If
        ' cant ends one past the last row, so with 3 rows CantTransables is 2 and the loop below
        ' adds indices 0 to 2.
        CantTransables = cant - 1
        txtTransable.Items.Clear()
        For i As Integer = 0 To CantTransables
            TransableNom = transable(i, 1).ToString
            txtTransable.Items.Add(TransableNom)
        Next
        Me.Location = New Point(100, 100)
    End Sub
    ''' <summary>
    ''' Rebuilds GridProducir for idTransable and the quantity in TxtCant and recomputes
    ''' flagProducir. It also refreshes SaldoInventario and CantSaldos, which BtnProducir_Click
    ''' reads later. It does nothing while no item is chosen.
    ''' </summary>
    Public Sub CargaGrid()
        If txtTransable.Text = "" Then
            Return
        End If
        Dim recetas(1000, 5)
        Dim requeridos(1000, 5)
        Dim valor As String
        ' Recipe rows are stored from index 1, because cant is incremented before storing, with
        ' columns placed by the Recetas_Detx* constants; the loop that builds the grid therefore
        ' runs 1 To cant.
        sql_command = "Select * from Recetas_Detx where transable = '" & idTransable & "' order by `Componente`"
        sqlquery(sql_command)
        Dim cant As Integer = 0
        If respuesta.HasRows Then
            While respuesta.Read
                cant = cant + 1
                valor = respuesta.Item(Recetas_DetxIdReceta)
                recetas(cant, Recetas_DetxIdReceta) = valor
                valor = respuesta.Item(Recetas_DetxTransable)
                recetas(cant, Recetas_DetxTransable) = valor
                valor = respuesta.Item(Recetas_DetxComponente)
                recetas(cant, Recetas_DetxComponente) = valor
                valor = respuesta.Item(Recetas_DetxCantidad)
                recetas(cant, Recetas_DetxCantidad) = valor
                valor = respuesta.Item(Recetas_DetxNombre)
                recetas(cant, Recetas_DetxNombre) = valor
                valor = respuesta.Item(Recetas_DetxUmed)
                recetas(cant, Recetas_DetxUmed) = valor
            End While
        End If

        'SALDO DE INVENTARIO
        sql_command = "Select * from SaldoInventario where  Usuario = '" & UserKy & "' and Campana= '" & campana & "'"

        ' Balances are reloaded for the current user and campaign on every call, so the grid
        ' reflects the stock left after earlier productions.
        sqlquery(sql_command)
        CantSaldos = 0

        If respuesta.HasRows Then
            While respuesta.Read
                CantSaldos = CantSaldos + 1
                valor = respuesta.Item(SaldoInventarioTransable)
                SaldoInventario(CantSaldos, SaldoInventarioTransable) = valor
                valor = respuesta.Item(SaldoInventarioUsuario)
                SaldoInventario(CantSaldos, SaldoInventarioUsuario) = valor
                valor = respuesta.Item(SaldoInventarioDisponible)
                SaldoInventario(CantSaldos, SaldoInventarioDisponible) = valor
                valor = respuesta.Item(SaldoInventarioCampana)
                SaldoInventario(CantSaldos, SaldoInventarioCampana) = valor
                valor = respuesta.Item(SaldoInventarioNombre)
                SaldoInventario(CantSaldos, SaldoInventarioNombre) = valor
                valor = respuesta.Item(SaldoInventarioTotalMonto)
                SaldoInventario(CantSaldos, SaldoInventarioTotalMonto) = valor
                valor = respuesta.Item(SaldoInventarioValUnit).ToString
                ' A null or empty unit value is stored as "0", so BtnProducir_Click computes a
                ' zero cost for that component.
                If valor = "" Then
                    valor = "0"
                End If
                SaldoInventario(CantSaldos, SaldoInventarioValUnit) = valor
            End While
        End If

        Dim TransableSaldo As String

        GridProducir.Rows.Clear()
        Dim val1 As Double
        Dim flag As Boolean = False
        Dim cad
        ' Starts as True; any missing or short component clears it. With no recipe rows the grid
        ' stays empty and the flag stays True.
        flagProducir = True
        For j As Integer = 1 To cant
            Dim id = recetas(j, Recetas_DetxComponente).ToString
            Dim nombre = recetas(j, Recetas_DetxNombre)
            Dim Umed = recetas(j, Recetas_DetxUmed)
            Dim cantidad As Double
            cantidad = recetas(j, Recetas_DetxCantidad)
            ' Required quantity is the recipe quantity times the typed amount. Val reads only dot
            ' decimals, so any comma from the number-to-text conversion is turned into a dot
            ' first. A recipe quantity of 2 with TxtCant 5 gives 10; an empty TxtCant gives Val 0,
            ' so every requirement is 0.
            cantidad = Val(Replace(cantidad, ",", ".")) * Val(TxtCant.Text)
            Dim disponible
            flag = False
            ' Linear search for the component's balance, where the first matching row decides. A
            ' balance exactly equal to the requirement counts as Ok.
            For fx As Integer = 1 To CantSaldos
                TransableSaldo = SaldoInventario(fx, SaldoInventarioTransable)
                val1 = SaldoInventario(fx, SaldoInventarioDisponible)
                disponible = val1
                If id = TransableSaldo Then
                    flag = True
                    If val1 >= cantidad Then
                        cad = "Ok"
                    Else
                        cad = "Insuficiente"
                        flagProducir = False
                    End If
                    Exit For
                End If
            Next
            ' A component with no balance row shows 0 available and blocks production.
            If flag = False Then
                disponible = 0
                cad = "Insuficiente"
                flagProducir = False
            End If
            ' Column order matters: BtnProducir_Click reads the id from cell 0, the name from cell
            ' 1 and the required quantity from cell 3.
            GridProducir.Rows.Add(id, nombre, disponible, cantidad, Umed, cad)
        Next
    End Sub

    ''' <summary>
    ''' Maps the chosen name back to its id by scanning transable, loads the item's unit of measure,
    ''' then rebuilds the grid.
    ''' </summary>
    Private Sub txtTransable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTransable.SelectedIndexChanged
        If txtTransable.Text = "" Then
            Return
        End If
        Dim Nombre As String
        Dim cant = 0
        Nombre = ""
        ' The loop stops right after reading the matching row, leaving cant one past it, hence
        ' cant - 1 below. With duplicate names, the first one wins.
        While Nombre <> txtTransable.Text And cant <= CantTransables
            Nombre = transable(cant, 1)
            cant = cant + 1
        End While
        idTransable = transable(cant - 1, 0)
        sql_command = "SELECT * FROM UMedTransable WHERE IdTransable = " & idTransable & " order by  `IdTransable` DESC LIMIT 1"
        sqlquery(sql_command)

        If respuesta.HasRows Then
            While respuesta.Read
                ' Column 1 of the UMedTransable row is shown as the unit; with no row, the
                ' previous unit text stays.
                txtUMed.Text = respuesta.Item(1)
            End While
        End If
        TxtCant.Focus()
        GridProducir.Rows.Clear()
        CargaGrid()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Setting flagCargaForm before Close keeps Producir_Closed from reopening Principal, and
    ''' ItemInterForms carries itemSeleccionado to the Comprar form.
    ''' </summary>
    Private Sub btnComprar_Click(sender As Object, e As EventArgs)
        flagCargaForm = True
        ItemInterForms = itemSeleccionado
        Comprar.MdiParent = MDIPrincipal
        Comprar.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the pressed image and plays a click sound, then clears flagCargaForm so that closing
    ''' returns to Principal. Producir_Closed also shows Principal under that same flag.
    ''' </summary>
    Private Sub BtnVolver_Click(sender As Object, e As EventArgs) Handles BtnVolver.Click
        Dim img As Image
        img = Image.FromFile(Application.StartupPath & "/Img/Varios/Btn_Volver_B.png")
        BtnVolver.BackgroundImage.Dispose()
        BtnVolver.BackgroundImage = img
        My.Computer.Audio.Play(My.Resources.Button_1, AudioPlayMode.Background)
        flagCargaForm = False
        Me.Close()
        Principal.MdiParent = MDIPrincipal
        Principal.Show()
    End Sub

    ''' <summary>
    ''' Records a production run. It checks the inputs and flagProducir and reserves the next folio
    ''' and stock id. After confirmation it writes, per grid row, a negative Stocks row and a credit
    ''' Transacciones_det row for the component. It then writes two Stocks rows and one debit row
    ''' for the product. TxtEstado.Update repaints the status text while this work runs.
    ''' </summary>
    Private Sub BtnProducir_Click(sender As Object, e As EventArgs) Handles BtnProducir.Click
        TxtEstado.Text = "Validando ...."
        TxtEstado.Update()
        Dim img As Image
        img = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Producir_B.png")
        BtnProducir.BackgroundImage.Dispose()
        BtnProducir.BackgroundImage = img
        My.Computer.Audio.Play(My.Resources.Button_1, AudioPlayMode.Background)
        If txtTransable.Text = "" Then
            MsgBox("Debes seleccionar un Producto ", MsgBoxStyle.Information, Me.Text)
            txtTransable.Focus()
            TxtEstado.Text = ""
            Return
        End If
        If TxtCant.Text = "" Then
            MsgBox("Debes ingresar la Cantidad a producir ", MsgBoxStyle.Information, Me.Text)
            TxtCant.Focus()
            TxtEstado.Text = ""
            Return
        End If
        NomProducto = txtTransable.Text
        Dim ValorProd As Double = 0
        Dim Cant As Double
        ' TxtCant accepts only typed digits, so Val yields a whole number here, which goes into
        ' SQL without any comma replacement.
        Cant = Val(TxtCant.Text)
        ' flagProducir comes from the last CargaGrid. Any change to the quantity and each production
        ' reload the grid, so the flag matches the typed amount and the stock left.
        If flagProducir = False Then
            MsgBox("No hay suficientes materiales para producir lo solicitado.", MsgBoxStyle.Critical, Me.Text)
            TxtEstado.Text = ""
            Return
        End If
        TxtEstado.Text = "Calculando ...."
        'busco el ultimo folio
        Dim Folio As Integer = 0
        ' The next folio is the highest FolioTrans plus one, or 1 on an empty table. All rows of
        ' this run share it, as FolioTrans and as MovCont in Stocks.
        sql_command = "SELECT * FROM Transacciones_det WHERE 1 order by `FolioTrans` DESC LIMIT 1"
        sqlquery(sql_command)
        If respuesta.HasRows Then
            While respuesta.Read
                Folio = respuesta.Item(Transacciones_detFolioTrans)
            End While
        End If
        Folio = Folio + 1
        Dim IdStock As Integer = 0
        'busco el ultimo id_stock
        sql_command = "SELECT * FROM Stocks WHERE 1 order by `Id` DESC LIMIT 1"
        sqlquery(sql_command)
        If respuesta.HasRows Then
            While respuesta.Read
                IdStock = respuesta.Item(StocksId)
            End While
        End If
        ' IdStock starts at the highest Stocks Id plus one and grows by one per component row.
        ' After the loop it equals that start plus the number of components, and that value is
        ' given to the product's debit row.
        IdStock = IdStock + 1
        If MsgBox("Estás seguro/a de iniciar producción? Posteriormente no se puede cancelar el proceso.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "") = vbYes Then
            For Each fila As DataGridViewRow In GridProducir.Rows
                ' Skips the grid's placeholder row for new entries.
                If fila.IsNewRow <> True Then
                    Dim prod = fila.Cells(0).Value  'obtiene el id del producto
                    Dim Nombre = fila.Cells(1).Value
                    'Obtiene la cantidad requerida
                    Dim Q = fila.Cells(3).Value
                    TxtEstado.Text = "Organizando:" & vbNewLine & Nombre
                    TxtEstado.Update()
                    Dim TransableSaldo As String
                    Dim idTrans As Integer
                    Dim ValUnit As Double
                    ' Looks up the component's unit value in the balances from the last CargaGrid.
                    ' When flagProducir is True, CargaGrid found every grid id there.
                    For lm As Integer = 0 To CantSaldos
                        TransableSaldo = SaldoInventario(lm, SaldoInventarioTransable)
                        If prod = TransableSaldo Then
                            idTrans = SaldoInventario(lm, SaldoInventarioTransable)
                            ValUnit = Val(Replace(SaldoInventario(lm, SaldoInventarioValUnit), ",", "."))
                            Exit For
                        End If
                    Next
                    ' Turns the unit value into the cost of the consumed quantity: "1,5" becomes
                    ' 1.5 after Replace and Val, and with Q = 10 the cost is 15.
                    ValUnit = ValUnit * Q
                    'Ingresa los stocks por componentes de la receta para que sean rebajados y se ingresa el monto
                    sql_command = "INSERT INTO Stocks(Transable, Usuario, Cantidad, Campana, MovCont, Estado, Monto, Fecha) VALUES ('" & idTrans & "','" & UserKy & "','" & Replace(Q * (-1), ",", ".") & "','" & campana & "','" & Folio & "'," & "'Inventario'," & "'" & Replace(ValUnit * (-1), ",", ".") & "'" & ",now()" & ")"
                    ' Stores the consumption as a negative quantity and a negative amount under
                    ' Estado 'Inventario'. Replace turns any comma decimal separator into a dot
                    ' for SQL.
                    sqlnoquery(sql_command)
                    'Lee el nº de cuenta para Produccion de transables
                    sql_command = "Select * from Transables where IdTransable = '" & idTrans & "' order by `IdTransable` DESC LIMIT 1 "
                    ' The component's Cta_Produccion becomes the credited account.
                    ' Transables_idNCtaP has no initializer inside the loop, so in VB it keeps the
                    ' previous component's value if this query returns no row.
                    sqlquery(sql_command)
                    Dim Transables_idNCtaP As Integer
                    If respuesta.HasRows Then
                        While respuesta.Read
                            Transables_idNCtaP = respuesta.Item(TransablesCta_Produccion)
                        End While
                    End If
                    'Registra el movimiento en transacciones detalle
                    sql_command = "INSERT INTO Transacciones_det(FolioTrans, TrDetCuenta, TrDetStock, TrDetTipoMov, TrDetDescripcion, Fecha, Licitacion, Campana, Usuario, D, H) VALUES (" & Folio & "," & Transables_idNCtaP & "," & IdStock & ",'" & "h" & "','" & "Producción de " & MySqlHelper.EscapeString(NomProducto) & "'" & ",now()" & "," & 0 & "," & campana & "," & UserKy & "," & 0 & "," & "'" & Replace(ValUnit, ",", ".") & "'" & ")"
                    ' Credit side (type h, amount in H) for this component's cost. ValorProd
                    ' totals these credits for the product's debit below.
                    sqlnoquery(sql_command)
                    IdStock = IdStock + 1
                    ValorProd = ValorProd + ValUnit
                End If
            Next

            ' The produced item enters Stocks with the typed quantity under 'Proceso' and the
            ' total cost of its components; for example, component costs of 15 and 5 give 20.
            sql_command = "INSERT INTO Stocks(Transable, Usuario, Cantidad, Campana, MovCont, Estado, Monto, Fecha) VALUES ('" & idTransable & "','" & UserKy & "','" & Cant & "','" & campana & "','" & Folio & "'," & "'Proceso'," & "'" & Replace(ValorProd, ",", ".") & "'" & ",now()" & ")"
            sqlnoquery(sql_command)
            ' A second row for the same item, with quantity 0 under 'Inventario', carries the same
            ' total amount.
            sql_command = "INSERT INTO Stocks(Transable, Usuario, Cantidad, Campana, MovCont, Estado, Monto, Fecha) VALUES ('" & idTransable & "','" & UserKy & "','" & 0 & "','" & campana & "','" & Folio & "'," & "'Inventario'," & "'" & Replace(ValorProd, ",", ".") & "'" & ",now()" & ")"
            sqlnoquery(sql_command)
            ' Debit (type d, amount in D) to account 27 for the total, equal to the sum of the
            ' component credits, so the folio balances. TrDetStock is the IdStock reached after
            ' the loop.
            sql_command = "INSERT INTO Transacciones_det(FolioTrans, TrDetCuenta, TrDetStock, TrDetTipoMov, TrDetDescripcion, Fecha, Licitacion, Campana, Usuario, D, H) VALUES (" & Folio & "," & 27 & "," & IdStock & ",'" & "d" & "','" & "Producción de " & MySqlHelper.EscapeString(NomProducto) & "'" & ",now()" & "," & 0 & "," & campana & "," & UserKy & "," & "'" & Replace(ValorProd, ",", ".") & "'" & "," & 0 & ")"
            sqlnoquery(sql_command)
            ' Reloading re-reads the balances, so flagProducir reflects the stock left for another
            ' run of the same quantity.
            CargaGrid()
            MsgBox("El proceso de producción ha iniciado", MsgBoxStyle.Information, Me.Text)
            TxtEstado.Text = ""
            TxtEstado.Update()
        End If
    End Sub

    ''' <summary>
    ''' Returns to Principal on close unless flagCargaForm marks that another form was opened
    ''' instead, as btnComprar_Click does.
    ''' </summary>
    Private Sub Producir_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        If flagCargaForm = False Then
            FlagCargaLoadPrincipal = False
            Principal.MdiParent = MDIPrincipal
            Principal.Show()
        End If
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Allows only digits and backspace in TxtCant. Enter rebuilds the grid and is then discarded
    ''' as well, since its code is below 48; every other non-digit key is dropped.
    ''' </summary>
    Private Sub TxtCant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCant.KeyPress
        Dim ch As Integer = Asc(e.KeyChar)
        If ch = 8 Then
            Exit Sub
        End If
        If e.KeyChar = Chr(13) Then
            CargaGrid()
        End If
        If ch < 48 Or ch > 57 Then
            e.KeyChar = Nothing
        End If
    End Sub

    Private Sub GridProducir_CellClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub Producir_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged

    End Sub

    ''' <summary>
    ''' Opens the Proceso form as an MDI child and brings it to the front without closing this form.
    ''' </summary>
    Private Sub BtnProceso_Click(sender As Object, e As EventArgs) Handles BtnProceso.Click
        Dim img As Image
        img = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_EnProduccion_B.png")
        BtnProceso.BackgroundImage.Dispose()
        BtnProceso.BackgroundImage = img
        Proceso.MdiParent = MDIPrincipal
        Proceso.Show()
        Proceso.Activate()
    End Sub

    ''' <summary>
    ''' Moving over the form restores the normal button images that the hover handlers replaced.
    ''' </summary>
    Private Sub Producir_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        Btnes()

    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel1.MouseMove
        Btnes()
    End Sub

    ''' <summary>
    ''' Hover shows a tooltip and the highlighted image; Btnes switches it back on the next mouse
    ''' move over the form or Panel1.
    ''' </summary>
    Private Sub BtnProducir_MouseHover(sender As Object, e As EventArgs) Handles BtnProducir.MouseHover
        ToolMensaje.SetToolTip(Me.BtnProducir, "Activa el proceso de producción.  " & vbNewLine _
                               & "Primero carga todos los ítems de la receta y comienza la producción después de unos segundos.  " & vbNewLine _
                               & "Una vez iniciada la producción debes esperar a que se cumpla el tiempo de producción de cada unidad. " & vbNewLine _
                               & "Un mensaje te avisará cada vez que esto ocurra. ")
        Dim img As Image
        img = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Producir_B.png")
        BtnProducir.BackgroundImage.Dispose()
        BtnProducir.BackgroundImage = img
    End Sub

    Private Sub BtnProceso_MouseHover(sender As Object, e As EventArgs) Handles BtnProceso.MouseHover
        ToolMensaje.SetToolTip(Me.BtnProceso, "Abre la ventana de los productos que están en proceso de producción.")
        Dim img As Image
        img = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_EnProduccion_B.png")
        BtnProceso.BackgroundImage.Dispose()
        BtnProceso.BackgroundImage = img
    End Sub

    Private Sub BtnVolver_MouseHover(sender As Object, e As EventArgs) Handles BtnVolver.MouseHover
        ToolMensaje.SetToolTip(Me.BtnVolver, "Volver al Menú Principal ")
        Dim img As Image
        img = Image.FromFile(Application.StartupPath & "/Img/Varios/Btn_Volver_B.png")
        BtnVolver.BackgroundImage.Dispose()
        BtnVolver.BackgroundImage = img
    End Sub

    ''' <summary>
    ''' Loads the normal image of all four buttons from the Img folder beside the executable,
    ''' disposing each previous image before replacing it.
    ''' </summary>
    Private Sub Btnes()
        Dim img As Image
        img = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Producir.png")
        BtnProducir.BackgroundImage.Dispose()
        BtnProducir.BackgroundImage = img
        img = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_EnProduccion.png")
        BtnProceso.BackgroundImage.Dispose()
        BtnProceso.BackgroundImage = img
        img = Image.FromFile(Application.StartupPath & "/Img/Varios/Btn_Volver.png")
        BtnVolver.BackgroundImage.Dispose()
        BtnVolver.BackgroundImage = img
        img = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Actualizar.png")
        BtnActualizar.BackgroundImage.Dispose()
        BtnActualizar.BackgroundImage = img
    End Sub

    Private Sub TxtCant_LostFocus(sender As Object, e As EventArgs) Handles TxtCant.LostFocus

    End Sub

    Private Sub Label3_MouseHover(sender As Object, e As EventArgs) Handles Label3.MouseHover
        ToolMensaje.SetToolTip(Me.Label3, " A partir de las recetas de los productos y servicios puedes producir lo que vas a vender posteriormente en el mercado.")
    End Sub

    Private Sub txtTransable_MouseHover(sender As Object, e As EventArgs) Handles txtTransable.MouseHover
        ToolMensaje.SetToolTip(Me.txtTransable, " Selecciona el bien o servicio que quieres producir.")
    End Sub

    Private Sub Label1_MouseHover(sender As Object, e As EventArgs) Handles Label1.MouseHover
        ToolMensaje.SetToolTip(Me.Label1, " Ingresa la cantidad a producir.  " & vbNewLine _
                                & "Si tienes la cantidad requerida de todos los ítems que componen la receta podrás producir.  " & vbNewLine _
                                & "Esto se puede ver en el cuadro más abajo y todos los ítems deben tener Estado OK.")
    End Sub

    ''' <summary>
    ''' Re-reads the recipe and balances without changing the selection, which picks up stock
    ''' changes made elsewhere.
    ''' </summary>
    Private Sub BtnActualizar_Click(sender As Object, e As EventArgs) Handles BtnActualizar.Click
        Dim img As Image
        img = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Actualizar_B.png")
        BtnActualizar.BackgroundImage.Dispose()
        BtnActualizar.BackgroundImage = img
        My.Computer.Audio.Play(My.Resources.Button_1, AudioPlayMode.Background)
        CargaGrid()
    End Sub

    Private Sub BtnActualizar_MouseHover(sender As Object, e As EventArgs) Handles BtnActualizar.MouseHover
        ToolMensaje.SetToolTip(Me.BtnActualizar, "Actualiza los saldos de stock de los ítems de la receta.")
        Dim img As Image
        img = Image.FromFile(Application.StartupPath & "/Img/Anexas/Btn_Actualizar_B.png")
        BtnActualizar.BackgroundImage.Dispose()
        BtnActualizar.BackgroundImage = img
    End Sub

    ''' <summary>
    ''' Every edit, including clearing the field, rebuilds the grid, which keeps flagProducir tied
    ''' to the current text.
    ''' </summary>
    Private Sub TxtCant_TextChanged(sender As Object, e As EventArgs) Handles TxtCant.TextChanged
        GridProducir.Rows.Clear()
        CargaGrid()
    End Sub
End Class
