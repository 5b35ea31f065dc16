''' <summary>
''' The main menu, shown inside MDIPrincipal. Each button opens its screen and hides the menu;
''' the screen's Volver, or closing it, shows the menu again. A finished campaign offers no screen.
''' </summary>
Public Class Principal

    Private Sub Principal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        lblEstado.Text = UserName & " - Campaña " & campana & " " & EstadoCampana
        PanelPantallas.Visible = EstadoCampana <> "terminada"
    End Sub

    Private Sub btnDesafios_Click(sender As Object, e As EventArgs) Handles btnDesafios.Click
        Abrir(Desafios)
    End Sub

    Private Sub btnPrestamos_Click(sender As Object, e As EventArgs) Handles btnPrestamos.Click
        Abrir(Préstamos)
    End Sub

    Private Sub btnProducir_Click(sender As Object, e As EventArgs) Handles btnProducir.Click
        Abrir(Producir)
    End Sub

    Private Sub Abrir(pantalla As Form)
        pantalla.MdiParent = MDIPrincipal
        pantalla.Show()
        Me.Hide()
    End Sub
End Class
