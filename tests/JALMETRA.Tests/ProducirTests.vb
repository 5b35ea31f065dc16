Imports JALMETRA

''' <summary>
''' Covers the production screen's recipe preview, refused and accepted production runs, and the
''' list of products in process.
''' </summary>
Public Class ProducirTests
    Inherits PruebaJuego

    Private Function Abrir() As Producir
        Formas.Principal.btnProducir.PerformClick()
        Return Formas.Producir
    End Function

    ''' <summary>
    ''' The grid's visible columns: name, stock, required, unit and status, a row per component.
    ''' </summary>
    Private Function Receta(pantalla As Producir) As String
        ' Cells 1 to 5 skip the hidden first column. The grid's empty new row is left out, each
        ' row becomes one space-joined string, and rows are joined with "|".
        Return String.Join("|", From fila In pantalla.GridProducir.Rows.Cast(Of DataGridViewRow)()
                                Where Not fila.IsNewRow
                                Select String.Join(" ", From c In Enumerable.Range(1, 5) Select fila.Cells(c).Value))
    End Function

    Private Function Producir(pantalla As Producir) As List(Of String)
        Return Dialogos(AddressOf pantalla.BtnProducir.PerformClick, "Yes")
    End Function

    ''' <summary>
    ''' Only Pastel is offered. For 4 units the recipe needs 2 Harina, 1 Azucar and 8 Huevos,
    ''' against stocks of 10, 5 and 12.
    ''' </summary>
    <Fact>
    Public Sub ElegirUnProductoMuestraSuUnidadYLaRecetaConStockRequeridoYEstado()
        EnPantalla(Sub()
                       Dim pantalla = Abrir()
                       Assert.Equal({"Pastel"}, pantalla.txtTransable.Items.Cast(Of String)())
                       pantalla.txtTransable.SelectedIndex = 0
                       Assert.Equal("un", pantalla.txtUMed.Text)
                       pantalla.TxtCant.Text = "4"
                       Assert.Equal("Harina 10 2 kg Ok|Azucar 5 1 kg Ok|Huevos 12 8 un Ok", Receta(pantalla))

                       ' A row of -5 Huevos cuts that stock to 12 - 5 = 7, below the 8 needed.
                       ' Deleting the Azucar rows leaves 0. Actualizar reloads both.
                       Ejecutar("INSERT INTO Stocks (Transable, Usuario, Cantidad, Campana, Estado, Monto, Fecha) VALUES (3, 1, -5, 1, 'Inventario', -250, NOW())")
                       Ejecutar("DELETE FROM Stocks WHERE Transable = 2")
                       pantalla.BtnActualizar.PerformClick()
                       Assert.Equal("Harina 10 2 kg Ok|Azucar 0 1 kg Insuficiente|Huevos 7 8 un Insuficiente", Receta(pantalla))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Each refusal comes without a confirmation question. The Stocks count and journal count stay
    ''' at their seeded 3 and 2 rows.
    ''' </summary>
    <Fact>
    Public Sub ProducirSeRechazaSinProductoSinCantidadOConStockInsuficienteYNoGrabaNada()
        EnPantalla(Sub()
                       Dim pantalla = Abrir()
                       Assert.Equal({"Debes seleccionar un Producto "}, Producir(pantalla))
                       pantalla.txtTransable.SelectedIndex = 0
                       Assert.Equal({"Debes ingresar la Cantidad a producir "}, Producir(pantalla))
                       pantalla.TxtCant.Text = "7"
                       ' Seven units need 14 Huevos at 2 per unit, more than the 12 in stock.
                       Assert.Equal({"No hay suficientes materiales para producir lo solicitado."}, Producir(pantalla))
                       Assert.Equal(3L, Valor("SELECT COUNT(*) FROM Stocks"))
                       Assert.Equal(2L, Valor("SELECT COUNT(*) FROM Transacciones_det"))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Each component leaves Inventario at its value, and the 4 Pasteles enter Proceso at 783.5 =
    ''' 300 + 83.5 + 400. Folio 2 credits account 5 for each component and debits account 27 with
    ''' the total. Under es-CL the decimals still reach the database intact.
    ''' </summary>
    <Fact>
    Public Sub ProducirConsumeLosComponentesAsientaLaProduccionEnUnFolioYVuelveAValidarElStock()
        EnPantalla(Sub()
                       Ejecutar("INSERT INTO Stocks (Transable, Usuario, Cantidad, Campana, Estado, Monto, Fecha) VALUES (2, 1, 1, 1, 'Inventario', 1, NOW())")
                       Dim pantalla = Abrir()
                       pantalla.txtTransable.SelectedIndex = 0
                       pantalla.TxtCant.Text = "4"
                       Assert.Equal("El proceso de producción ha iniciado", Producir(pantalla)(1))
                       Assert.Equal("1 -2 -300 Inventario|2 -1 -83.5 Inventario|3 -8 -400 Inventario|4 4 783.5 Proceso|4 0 783.5 Inventario",
                                    Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', Transable, Cantidad, Monto, Estado) ORDER BY Id SEPARATOR '|') FROM Stocks WHERE MovCont = 2 AND Usuario = 1 AND Campana = 1"))
                       Assert.Equal("5 h 0 300|5 h 0 83.5|5 h 0 400|27 d 783.5 0",
                                    Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', TrDetCuenta, TrDetTipoMov, D, H) ORDER BY Id SEPARATOR '|') FROM Transacciones_det WHERE FolioTrans = 2"))

                       ' After the run only 12 - 8 = 4 Huevos remain, so a second run of 4 is
                       ' refused. The 4 prior rows plus 5 new ones make 9.
                       Assert.Equal({"No hay suficientes materiales para producir lo solicitado."}, Producir(pantalla))
                       Assert.Equal(9L, Valor("SELECT COUNT(*) FROM Stocks"))
                   End Sub, "es-CL")
    End Sub

    ''' <summary>
    ''' Of three rows in process, only the one for player 1 in campaign 1 is listed. The other
    ''' player's row and the campaign 2 row are left out.
    ''' </summary>
    <Fact>
    Public Sub EnProduccionListaLosProductosEnProcesoDelJugadorEnLaCampana()
        EnPantalla(Sub()
                       Ejecutar("INSERT INTO Stocks (Transable, Usuario, Cantidad, Campana, Estado, Monto, Fecha) VALUES
                                 (4, 1, 6, 1, 'Proceso', 600, NOW()), (4, 2, 9, 1, 'Proceso', 900, NOW()), (4, 1, 8, 2, 'Proceso', 800, NOW())")
                       Abrir().BtnProceso.PerformClick()
                       Dim fila = Assert.Single(Formas.Proceso.GridProceso.Rows.Cast(Of DataGridViewRow)())
                       Assert.Equal({"Pastel", "6"}, {fila.Cells(0).Value.ToString(), fila.Cells(1).Value.ToString()})
                   End Sub)
    End Sub
End Class
