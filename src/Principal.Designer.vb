<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Principal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.PanelPantallas = New System.Windows.Forms.Panel()
        Me.btnDesafios = New System.Windows.Forms.Button()
        Me.btnPrestamos = New System.Windows.Forms.Button()
        Me.btnProducir = New System.Windows.Forms.Button()
        Me.PanelPantallas.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = True
        Me.lblEstado.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblEstado.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblEstado.Location = New System.Drawing.Point(20, 15)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(120, 23)
        Me.lblEstado.TabIndex = 0
        Me.lblEstado.Text = "Campaña"
        '
        'PanelPantallas
        '
        Me.PanelPantallas.Controls.Add(Me.btnDesafios)
        Me.PanelPantallas.Controls.Add(Me.btnPrestamos)
        Me.PanelPantallas.Controls.Add(Me.btnProducir)
        Me.PanelPantallas.Location = New System.Drawing.Point(20, 50)
        Me.PanelPantallas.Name = "PanelPantallas"
        Me.PanelPantallas.Size = New System.Drawing.Size(200, 150)
        Me.PanelPantallas.TabIndex = 1
        '
        'btnDesafios
        '
        Me.btnDesafios.Location = New System.Drawing.Point(0, 0)
        Me.btnDesafios.Name = "btnDesafios"
        Me.btnDesafios.Size = New System.Drawing.Size(200, 40)
        Me.btnDesafios.TabIndex = 0
        Me.btnDesafios.Text = "Desafíos"
        '
        'btnPrestamos
        '
        Me.btnPrestamos.Location = New System.Drawing.Point(0, 50)
        Me.btnPrestamos.Name = "btnPrestamos"
        Me.btnPrestamos.Size = New System.Drawing.Size(200, 40)
        Me.btnPrestamos.TabIndex = 1
        Me.btnPrestamos.Text = "Préstamos"
        '
        'btnProducir
        '
        Me.btnProducir.Location = New System.Drawing.Point(0, 100)
        Me.btnProducir.Name = "btnProducir"
        Me.btnProducir.Size = New System.Drawing.Size(200, 40)
        Me.btnProducir.TabIndex = 2
        Me.btnProducir.Text = "Producir"
        '
        'Principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(400, 220)
        Me.Controls.Add(Me.PanelPantallas)
        Me.Controls.Add(Me.lblEstado)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Principal"
        Me.Text = "Menú Principal"
        Me.PanelPantallas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEstado As Label
    Friend WithEvents PanelPantallas As Panel
    Friend WithEvents btnDesafios As Button
    Friend WithEvents btnPrestamos As Button
    Friend WithEvents btnProducir As Button
End Class
