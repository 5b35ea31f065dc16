<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Desafios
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Desafios))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescripDesafio = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPreguntaDesafio = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnConsulta = New System.Windows.Forms.Button()
        Me.btnResponder = New System.Windows.Forms.Button()
        Me.txtRespuesta = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnVolver = New System.Windows.Forms.Button()
        Me.ToolMensaje = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.Label6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label6.Location = New System.Drawing.Point(4, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(222, 18)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Código o pista  (sin tildes o signos):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtcodigo
        '
        Me.txtcodigo.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.txtcodigo.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.txtcodigo.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtcodigo.Location = New System.Drawing.Point(230, 17)
        Me.txtcodigo.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.txtcodigo.Name = "txtcodigo"
        Me.txtcodigo.Size = New System.Drawing.Size(190, 26)
        Me.txtcodigo.TabIndex = 22
        Me.txtcodigo.Text = "Ingresa la pista encontrada"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(4, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(164, 18)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Descripción del desafío : "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDescripDesafio
        '
        Me.txtDescripDesafio.AutoSize = True
        Me.txtDescripDesafio.BackColor = System.Drawing.Color.Transparent
        Me.txtDescripDesafio.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.txtDescripDesafio.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtDescripDesafio.Location = New System.Drawing.Point(227, 60)
        Me.txtDescripDesafio.Name = "txtDescripDesafio"
        Me.txtDescripDesafio.Size = New System.Drawing.Size(79, 18)
        Me.txtDescripDesafio.TabIndex = 24
        Me.txtDescripDesafio.Text = "Descripción"
        Me.txtDescripDesafio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.Location = New System.Drawing.Point(4, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 18)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Pregunta : "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPreguntaDesafio
        '
        Me.txtPreguntaDesafio.AutoSize = True
        Me.txtPreguntaDesafio.BackColor = System.Drawing.Color.Transparent
        Me.txtPreguntaDesafio.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.txtPreguntaDesafio.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtPreguntaDesafio.Location = New System.Drawing.Point(227, 100)
        Me.txtPreguntaDesafio.Name = "txtPreguntaDesafio"
        Me.txtPreguntaDesafio.Size = New System.Drawing.Size(61, 18)
        Me.txtPreguntaDesafio.TabIndex = 26
        Me.txtPreguntaDesafio.Text = "Pregunta"
        Me.txtPreguntaDesafio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label3.Location = New System.Drawing.Point(4, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 18)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Ingresa aquí tu respuesta : "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnConsulta
        '
        Me.btnConsulta.BackColor = System.Drawing.Color.Transparent
        Me.btnConsulta.BackgroundImage = CType(resources.GetObject("btnConsulta.BackgroundImage"), System.Drawing.Image)
        Me.btnConsulta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnConsulta.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnConsulta.FlatAppearance.BorderSize = 0
        Me.btnConsulta.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnConsulta.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnConsulta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsulta.Font = New System.Drawing.Font("Tempus Sans ITC", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsulta.Location = New System.Drawing.Point(435, 12)
        Me.btnConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnConsulta.Name = "btnConsulta"
        Me.btnConsulta.Size = New System.Drawing.Size(150, 35)
        Me.btnConsulta.TabIndex = 42
        Me.btnConsulta.UseVisualStyleBackColor = False
        '
        'btnResponder
        '
        Me.btnResponder.BackColor = System.Drawing.Color.Transparent
        Me.btnResponder.BackgroundImage = CType(resources.GetObject("btnResponder.BackgroundImage"), System.Drawing.Image)
        Me.btnResponder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnResponder.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnResponder.FlatAppearance.BorderSize = 0
        Me.btnResponder.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnResponder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnResponder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnResponder.Font = New System.Drawing.Font("Tempus Sans ITC", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResponder.Location = New System.Drawing.Point(435, 147)
        Me.btnResponder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnResponder.Name = "btnResponder"
        Me.btnResponder.Size = New System.Drawing.Size(150, 35)
        Me.btnResponder.TabIndex = 43
        Me.btnResponder.UseVisualStyleBackColor = False
        '
        'txtRespuesta
        '
        Me.txtRespuesta.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.txtRespuesta.Font = New System.Drawing.Font("Comic Sans MS", 9.75!)
        Me.txtRespuesta.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtRespuesta.Location = New System.Drawing.Point(230, 152)
        Me.txtRespuesta.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.txtRespuesta.Name = "txtRespuesta"
        Me.txtRespuesta.Size = New System.Drawing.Size(190, 26)
        Me.txtRespuesta.TabIndex = 44
        Me.txtRespuesta.Text = "?"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Location = New System.Drawing.Point(20, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(601, 50)
        Me.GroupBox6.TabIndex = 79
        Me.GroupBox6.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Comic Sans MS", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(2, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(225, 29)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "MINAR EKLOCOINS"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnConsulta)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtRespuesta)
        Me.Panel1.Controls.Add(Me.txtcodigo)
        Me.Panel1.Controls.Add(Me.btnResponder)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtDescripDesafio)
        Me.Panel1.Controls.Add(Me.txtPreguntaDesafio)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(20, 64)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(601, 202)
        Me.Panel1.TabIndex = 80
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
        Me.BtnVolver.Location = New System.Drawing.Point(455, 276)
        Me.BtnVolver.Name = "BtnVolver"
        Me.BtnVolver.Size = New System.Drawing.Size(150, 35)
        Me.BtnVolver.TabIndex = 81
        Me.BtnVolver.UseVisualStyleBackColor = False
        '
        'Desafios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(644, 326)
        Me.Controls.Add(Me.BtnVolver)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.MinimizeBox = False
        Me.Name = "Desafios"
        Me.Text = "Minar JalmetraCoins - Desafíos"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label6 As Label
    Friend WithEvents txtcodigo As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtDescripDesafio As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtPreguntaDesafio As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnConsulta As Button
    Friend WithEvents btnResponder As Button
    Friend WithEvents txtRespuesta As TextBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BtnVolver As Button
    Friend WithEvents ToolMensaje As ToolTip
End Class
