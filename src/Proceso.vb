Imports MySql.Data.MySqlClient

''' <summary>
''' The player's products in production in this campaign: the Stocks rows in Estado 'Proceso'.
''' </summary>
Public Class Proceso

    Private Sub Proceso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        sqlquery("SELECT t.Nombre, s.Cantidad, s.Fecha FROM Stocks s JOIN Transables t ON t.IdTransable = s.Transable" _
                 & " WHERE s.Usuario = @usuario AND s.Campana = @campana AND s.Estado = 'Proceso' ORDER BY s.Id",
                 New MySqlParameter("@usuario", UserKy), New MySqlParameter("@campana", campana))
        While respuesta.Read
            GridProceso.Rows.Add(respuesta("Nombre"), respuesta("Cantidad"), respuesta("Fecha"))
        End While
    End Sub
End Class
