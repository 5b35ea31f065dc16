<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Préstamos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Préstamos))
        Me.txtCuota = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTasa = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNumCuotas = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMonto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnVolver = New System.Windows.Forms.Button()
        Me.btnSolicitar = New System.Windows.Forms.Button()
        Me.ToolMensaje = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCuota
        '
        Me.txtCuota.AutoSize = True
        Me.txtCuota.BackColor = System.Drawing.Color.Transparent
        Me.txtCuota.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.txtCuota.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtCuota.Location = New System.Drawing.Point(180, 130)
        Me.txtCuota.Name = "txtCuota"
        Me.txtCuota.Size = New System.Drawing.Size(42, 18)
        Me.txtCuota.TabIndex = 48
        Me.txtCuota.Text = "Cuota"
        Me.txtCuota.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.Location = New System.Drawing.Point(10, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 18)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Cuota con Interés :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTasa
        '
        Me.txtTasa.AutoSize = True
        Me.txtTasa.BackColor = System.Drawing.Color.Transparent
        Me.txtTasa.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.txtTasa.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtTasa.Location = New System.Drawing.Point(180, 90)
        Me.txtTasa.Name = "txtTasa"
        Me.txtTasa.Size = New System.Drawing.Size(37, 18)
        Me.txtTasa.TabIndex = 46
        Me.txtTasa.Text = "Tasa"
        Me.txtTasa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(10, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 18)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Tasa de interés por ciclo :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNumCuotas
        '
        Me.txtNumCuotas.BackColor = System.Drawing.Color.White
        Me.txtNumCuotas.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.txtNumCuotas.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtNumCuotas.Location = New System.Drawing.Point(180, 50)
        Me.txtNumCuotas.Margin = New System.Windows.Forms.Padding(1)
        Me.txtNumCuotas.Name = "txtNumCuotas"
        Me.txtNumCuotas.Size = New System.Drawing.Size(184, 26)
        Me.txtNumCuotas.TabIndex = 1
        Me.txtNumCuotas.Text = "Ingresa número cuotas"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.Label6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label6.Location = New System.Drawing.Point(10, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 18)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Número de Cuotas :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMonto
        '
        Me.txtMonto.BackColor = System.Drawing.Color.White
        Me.txtMonto.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.txtMonto.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtMonto.Location = New System.Drawing.Point(180, 10)
        Me.txtMonto.Margin = New System.Windows.Forms.Padding(1)
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Size = New System.Drawing.Size(184, 26)
        Me.txtMonto.TabIndex = 0
        Me.txtMonto.Text = "Ingresa monto"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label3.Location = New System.Drawing.Point(10, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 18)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Monto a Solicitar :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Location = New System.Drawing.Point(20, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(432, 50)
        Me.GroupBox6.TabIndex = 88
        Me.GroupBox6.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Comic Sans MS", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(2, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 29)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "PRESTAMOS"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtMonto)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtNumCuotas)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtTasa)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtCuota)
        Me.Panel1.Location = New System.Drawing.Point(20, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(430, 170)
        Me.Panel1.TabIndex = 89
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
        Me.BtnVolver.Location = New System.Drawing.Point(272, 240)
        Me.BtnVolver.Name = "BtnVolver"
        Me.BtnVolver.Size = New System.Drawing.Size(180, 45)
        Me.BtnVolver.TabIndex = 90
        Me.BtnVolver.UseVisualStyleBackColor = False
        '
        'btnSolicitar
        '
        Me.btnSolicitar.BackColor = System.Drawing.Color.Transparent
        Me.btnSolicitar.BackgroundImage = CType(resources.GetObject("btnSolicitar.BackgroundImage"), System.Drawing.Image)
        Me.btnSolicitar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSolicitar.FlatAppearance.BorderSize = 0
        Me.btnSolicitar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnSolicitar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnSolicitar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSolicitar.Location = New System.Drawing.Point(20, 240)
        Me.btnSolicitar.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSolicitar.Name = "btnSolicitar"
        Me.btnSolicitar.Size = New System.Drawing.Size(180, 45)
        Me.btnSolicitar.TabIndex = 91
        Me.btnSolicitar.UseVisualStyleBackColor = False
        '
        'Préstamos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(476, 300)
        Me.Controls.Add(Me.btnSolicitar)
        Me.Controls.Add(Me.BtnVolver)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Préstamos"
        Me.Text = "Préstamos"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtCuota As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtTasa As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtNumCuotas As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtMonto As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BtnVolver As Button
    Friend WithEvents btnSolicitar As Button
    Friend WithEvents ToolMensaje As ToolTip
End Class
