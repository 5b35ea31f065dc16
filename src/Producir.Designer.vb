<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Producir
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Producir))
        Me.txtUMed = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCant = New System.Windows.Forms.TextBox()
        Me.txtTransable = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GridProducir = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnProducir = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TxtEstado = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnVolver = New System.Windows.Forms.Button()
        Me.BtnProceso = New System.Windows.Forms.Button()
        Me.ToolMensaje = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnActualizar = New System.Windows.Forms.Button()
        Me.GroupBox5.SuspendLayout()
        CType(Me.GridProducir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtUMed
        '
        Me.txtUMed.AutoSize = True
        Me.txtUMed.BackColor = System.Drawing.Color.Transparent
        Me.txtUMed.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMed.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtUMed.Location = New System.Drawing.Point(246, 57)
        Me.txtUMed.Name = "txtUMed"
        Me.txtUMed.Size = New System.Drawing.Size(18, 18)
        Me.txtUMed.TabIndex = 34
        Me.txtUMed.Text = "--"
        Me.txtUMed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.Location = New System.Drawing.Point(10, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 18)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Item :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(10, 60)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Cantidad :"
        '
        'TxtCant
        '
        Me.TxtCant.BackColor = System.Drawing.Color.White
        Me.TxtCant.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCant.ForeColor = System.Drawing.Color.DarkBlue
        Me.TxtCant.Location = New System.Drawing.Point(82, 57)
        Me.TxtCant.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.TxtCant.Name = "TxtCant"
        Me.TxtCant.Size = New System.Drawing.Size(101, 26)
        Me.TxtCant.TabIndex = 27
        '
        'txtTransable
        '
        Me.txtTransable.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.txtTransable.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransable.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtTransable.FormattingEnabled = True
        Me.txtTransable.Location = New System.Drawing.Point(82, 17)
        Me.txtTransable.Name = "txtTransable"
        Me.txtTransable.Size = New System.Drawing.Size(245, 26)
        Me.txtTransable.TabIndex = 38
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.GridProducir)
        Me.GroupBox5.Location = New System.Drawing.Point(20, 184)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(412, 258)
        Me.GroupBox5.TabIndex = 85
        Me.GroupBox5.TabStop = False
        '
        'GridProducir
        '
        Me.GridProducir.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.GridProducir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridProducir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column6, Me.Column5})
        Me.GridProducir.Location = New System.Drawing.Point(7, 12)
        Me.GridProducir.Name = "GridProducir"
        Me.GridProducir.ReadOnly = True
        Me.GridProducir.RowHeadersVisible = False
        Me.GridProducir.Size = New System.Drawing.Size(399, 240)
        Me.GridProducir.TabIndex = 38
        '
        'Column1
        '
        Me.Column1.HeaderText = "ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        Me.Column1.Width = 30
        '
        'Column2
        '
        Me.Column2.HeaderText = "Nombre"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 180
        '
        'Column3
        '
        Me.Column3.HeaderText = "Stock"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 50
        '
        'Column4
        '
        Me.Column4.HeaderText = "Requerido"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 50
        '
        'Column6
        '
        Me.Column6.HeaderText = "U/Med"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 40
        '
        'Column5
        '
        Me.Column5.HeaderText = "Estado"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 70
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.BtnProducir)
        Me.Panel1.Controls.Add(Me.TxtCant)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtUMed)
        Me.Panel1.Controls.Add(Me.txtTransable)
        Me.Panel1.Location = New System.Drawing.Point(21, 67)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(613, 109)
        Me.Panel1.TabIndex = 86
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label4.Location = New System.Drawing.Point(191, 57)
        Me.Label4.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 18)
        Me.Label4.TabIndex = 89
        Me.Label4.Text = "U/Med :"
        '
        'BtnProducir
        '
        Me.BtnProducir.BackColor = System.Drawing.Color.Transparent
        Me.BtnProducir.BackgroundImage = CType(resources.GetObject("BtnProducir.BackgroundImage"), System.Drawing.Image)
        Me.BtnProducir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnProducir.FlatAppearance.BorderSize = 0
        Me.BtnProducir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnProducir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnProducir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnProducir.Location = New System.Drawing.Point(425, 48)
        Me.BtnProducir.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.BtnProducir.Name = "BtnProducir"
        Me.BtnProducir.Size = New System.Drawing.Size(180, 45)
        Me.BtnProducir.TabIndex = 88
        Me.BtnProducir.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.TxtEstado)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Location = New System.Drawing.Point(20, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(613, 61)
        Me.GroupBox6.TabIndex = 87
        Me.GroupBox6.TabStop = False
        '
        'TxtEstado
        '
        Me.TxtEstado.Font = New System.Drawing.Font("Comic Sans MS", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEstado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtEstado.Location = New System.Drawing.Point(140, 9)
        Me.TxtEstado.Name = "TxtEstado"
        Me.TxtEstado.Size = New System.Drawing.Size(467, 42)
        Me.TxtEstado.TabIndex = 91
        Me.TxtEstado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Comic Sans MS", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(2, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 29)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "PRODUCIR"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnVolver
        '
        Me.BtnVolver.BackColor = System.Drawing.Color.Transparent
        Me.BtnVolver.BackgroundImage = CType(resources.GetObject("BtnVolver.BackgroundImage"), System.Drawing.Image)
        Me.BtnVolver.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnVolver.FlatAppearance.BorderSize = 0
        Me.BtnVolver.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnVolver.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnVolver.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnVolver.Location = New System.Drawing.Point(445, 397)
        Me.BtnVolver.Name = "BtnVolver"
        Me.BtnVolver.Size = New System.Drawing.Size(180, 45)
        Me.BtnVolver.TabIndex = 74
        Me.BtnVolver.UseVisualStyleBackColor = False
        '
        'BtnProceso
        '
        Me.BtnProceso.BackColor = System.Drawing.Color.Transparent
        Me.BtnProceso.BackgroundImage = CType(resources.GetObject("BtnProceso.BackgroundImage"), System.Drawing.Image)
        Me.BtnProceso.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnProceso.FlatAppearance.BorderSize = 0
        Me.BtnProceso.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnProceso.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnProceso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnProceso.Location = New System.Drawing.Point(445, 195)
        Me.BtnProceso.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.BtnProceso.Name = "BtnProceso"
        Me.BtnProceso.Size = New System.Drawing.Size(180, 45)
        Me.BtnProceso.TabIndex = 89
        Me.BtnProceso.UseVisualStyleBackColor = False
        '
        'BtnActualizar
        '
        Me.BtnActualizar.BackColor = System.Drawing.Color.Transparent
        Me.BtnActualizar.BackgroundImage = CType(resources.GetObject("BtnActualizar.BackgroundImage"), System.Drawing.Image)
        Me.BtnActualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnActualizar.FlatAppearance.BorderSize = 0
        Me.BtnActualizar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnActualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnActualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnActualizar.ForeColor = System.Drawing.Color.Black
        Me.BtnActualizar.Location = New System.Drawing.Point(445, 332)
        Me.BtnActualizar.Name = "BtnActualizar"
        Me.BtnActualizar.Size = New System.Drawing.Size(180, 46)
        Me.BtnActualizar.TabIndex = 90
        Me.BtnActualizar.UseVisualStyleBackColor = False
        '
        'Producir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(656, 463)
        Me.Controls.Add(Me.BtnActualizar)
        Me.Controls.Add(Me.BtnProceso)
        Me.Controls.Add(Me.BtnVolver)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Producir"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Producir"
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.GridProducir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtUMed As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtCant As TextBox
    Friend WithEvents txtTransable As ComboBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents BtnProducir As Button
    Friend WithEvents BtnVolver As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents BtnProceso As Button
    Friend WithEvents ToolMensaje As ToolTip
    Friend WithEvents GridProducir As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents TxtEstado As Label
    Friend WithEvents BtnActualizar As Button
End Class
