<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Proceso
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
        Me.GridProceso = New System.Windows.Forms.DataGridView()
        Me.ColProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.GridProceso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridProceso
        '
        Me.GridProceso.AllowUserToAddRows = False
        Me.GridProceso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColProducto, Me.ColCantidad, Me.ColFecha})
        Me.GridProceso.Location = New System.Drawing.Point(12, 12)
        Me.GridProceso.Name = "GridProceso"
        Me.GridProceso.ReadOnly = True
        Me.GridProceso.RowHeadersVisible = False
        Me.GridProceso.Size = New System.Drawing.Size(400, 240)
        Me.GridProceso.TabIndex = 0
        '
        'ColProducto
        '
        Me.ColProducto.HeaderText = "Producto"
        Me.ColProducto.Name = "ColProducto"
        Me.ColProducto.Width = 180
        '
        'ColCantidad
        '
        Me.ColCantidad.HeaderText = "Cantidad"
        Me.ColCantidad.Name = "ColCantidad"
        Me.ColCantidad.Width = 70
        '
        'ColFecha
        '
        Me.ColFecha.HeaderText = "Inicio"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 130
        '
        'Proceso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 264)
        Me.Controls.Add(Me.GridProceso)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Proceso"
        Me.Text = "En producción"
        CType(Me.GridProceso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridProceso As DataGridView
    Friend WithEvents ColProducto As DataGridViewTextBoxColumn
    Friend WithEvents ColCantidad As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
End Class
