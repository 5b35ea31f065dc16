Imports MySql.Data.MySqlClient

''' <summary>
''' The main window, where the program starts. It loads the player and the campaign named in the
''' settings, then shows the main menu inside it.
''' </summary>
Public Class MDIPrincipal

    Private Sub MDIPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        sqlquery("SELECT Nombre FROM Usuarios WHERE Id = @usuario", New MySqlParameter("@usuario", UserKy))
        While respuesta.Read
            UserName = respuesta("Nombre")
        End While

        ' The campaign ends when a player wins it with a "Fin" challenge or when FinCampana passes.
        sqlquery("SELECT * FROM Parametros WHERE Campana = @campana", New MySqlParameter("@campana", campana))
        While respuesta.Read
            tasa = respuesta("Tasa")
            ValJalmetra = respuesta("ValJalmetra")
            Ciclomin = respuesta("Ciclomin")
            TimerA = respuesta("TimerA")
            finCampana = respuesta("FinCampana")
            If IsDBNull(respuesta("Ganador")) And finCampana > Now Then
                EstadoCampana = "activa"
            Else
                EstadoCampana = "terminada"
            End If
        End While

        Me.Text = "JALMETRA - " & UserName & " - Campaña " & campana
        Principal.MdiParent = Me
        Principal.Show()
    End Sub
End Class
