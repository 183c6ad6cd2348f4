<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpciones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpciones))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.lblPais = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblAviso = New System.Windows.Forms.Label()
        Me.frBotones = New System.Windows.Forms.Panel()
        Me.btnConfiguracion = New System.Windows.Forms.Button()
        Me.btnEnvioFacturas = New System.Windows.Forms.Button()
        Me.btnConsultaFacturas = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.btnParaguay = New System.Windows.Forms.Button()
        Me.btnChile = New System.Windows.Forms.Button()
        Me.btnMexico = New System.Windows.Forms.Button()
        Me.btnEcuador = New System.Windows.Forms.Button()
        Me.btnColombia = New System.Windows.Forms.Button()
        Me.btnArgentina = New System.Windows.Forms.Button()
        Me.btnPeru = New System.Windows.Forms.Button()
        Me.btnCostaRica = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.frBotones.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(0, 626)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1036, 109)
        Me.Panel2.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.Panel1.Controls.Add(Me.fr_SeparacionH1)
        Me.Panel1.Controls.Add(Me.ImagenTitulo)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Location = New System.Drawing.Point(0, -7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1036, 109)
        Me.Panel1.TabIndex = 6
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(3, 101)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(1024, 5)
        Me.fr_SeparacionH1.TabIndex = 134
        '
        'ImagenTitulo
        '
        Me.ImagenTitulo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ImagenTitulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ImagenTitulo.Image = CType(resources.GetObject("ImagenTitulo.Image"), System.Drawing.Image)
        Me.ImagenTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ImagenTitulo.Location = New System.Drawing.Point(17, 34)
        Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.ImagenTitulo.Size = New System.Drawing.Size(87, 61)
        Me.ImagenTitulo.TabIndex = 14
        Me.ImagenTitulo.UseVisualStyleBackColor = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitulo.Location = New System.Drawing.Point(110, 46)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(386, 38)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "Facturacion Electronica"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPais
        '
        Me.lblPais.AutoSize = True
        Me.lblPais.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPais.ForeColor = System.Drawing.Color.White
        Me.lblPais.Location = New System.Drawing.Point(657, 12)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.Size = New System.Drawing.Size(80, 38)
        Me.lblPais.TabIndex = 15
        Me.lblPais.Text = "Pais"
        Me.lblPais.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblAviso)
        Me.Panel3.Controls.Add(Me.lblPais)
        Me.Panel3.Controls.Add(Me.frBotones)
        Me.Panel3.Controls.Add(Me.cmd_Salir)
        Me.Panel3.Controls.Add(Me.btnParaguay)
        Me.Panel3.Controls.Add(Me.btnChile)
        Me.Panel3.Controls.Add(Me.btnMexico)
        Me.Panel3.Controls.Add(Me.btnEcuador)
        Me.Panel3.Controls.Add(Me.btnColombia)
        Me.Panel3.Controls.Add(Me.btnArgentina)
        Me.Panel3.Controls.Add(Me.btnPeru)
        Me.Panel3.Controls.Add(Me.btnCostaRica)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(0, 102)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1037, 523)
        Me.Panel3.TabIndex = 8
        '
        'lblAviso
        '
        Me.lblAviso.BackColor = System.Drawing.Color.Transparent
        Me.lblAviso.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAviso.ForeColor = System.Drawing.Color.White
        Me.lblAviso.Location = New System.Drawing.Point(41, 214)
        Me.lblAviso.Name = "lblAviso"
        Me.lblAviso.Size = New System.Drawing.Size(349, 268)
        Me.lblAviso.TabIndex = 135
        Me.lblAviso.Text = "El pais de facturacion electronica y el pais de configuracion son distintos"
        Me.lblAviso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAviso.Visible = False
        '
        'frBotones
        '
        Me.frBotones.Controls.Add(Me.btnConfiguracion)
        Me.frBotones.Controls.Add(Me.btnEnvioFacturas)
        Me.frBotones.Controls.Add(Me.btnConsultaFacturas)
        Me.frBotones.Location = New System.Drawing.Point(344, 245)
        Me.frBotones.Name = "frBotones"
        Me.frBotones.Size = New System.Drawing.Size(349, 180)
        Me.frBotones.TabIndex = 134
        '
        'btnConfiguracion
        '
        Me.btnConfiguracion.BackColor = System.Drawing.Color.White
        Me.btnConfiguracion.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnConfiguracion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConfiguracion.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfiguracion.ForeColor = System.Drawing.Color.Black
        Me.btnConfiguracion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConfiguracion.Location = New System.Drawing.Point(0, 0)
        Me.btnConfiguracion.Name = "btnConfiguracion"
        Me.btnConfiguracion.Size = New System.Drawing.Size(349, 56)
        Me.btnConfiguracion.TabIndex = 92
        Me.btnConfiguracion.Text = "Datos configuracion"
        Me.btnConfiguracion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConfiguracion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConfiguracion.UseVisualStyleBackColor = False
        '
        'btnEnvioFacturas
        '
        Me.btnEnvioFacturas.BackColor = System.Drawing.Color.White
        Me.btnEnvioFacturas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnEnvioFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEnvioFacturas.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnvioFacturas.ForeColor = System.Drawing.Color.Black
        Me.btnEnvioFacturas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnvioFacturas.Location = New System.Drawing.Point(0, 62)
        Me.btnEnvioFacturas.Name = "btnEnvioFacturas"
        Me.btnEnvioFacturas.Size = New System.Drawing.Size(349, 56)
        Me.btnEnvioFacturas.TabIndex = 93
        Me.btnEnvioFacturas.Text = "Envio de facturas electronicas"
        Me.btnEnvioFacturas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnvioFacturas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEnvioFacturas.UseVisualStyleBackColor = False
        '
        'btnConsultaFacturas
        '
        Me.btnConsultaFacturas.BackColor = System.Drawing.Color.White
        Me.btnConsultaFacturas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnConsultaFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsultaFacturas.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultaFacturas.ForeColor = System.Drawing.Color.Black
        Me.btnConsultaFacturas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConsultaFacturas.Location = New System.Drawing.Point(0, 124)
        Me.btnConsultaFacturas.Name = "btnConsultaFacturas"
        Me.btnConsultaFacturas.Size = New System.Drawing.Size(349, 56)
        Me.btnConsultaFacturas.TabIndex = 94
        Me.btnConsultaFacturas.Text = "Consulta de facturas electronicas"
        Me.btnConsultaFacturas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConsultaFacturas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultaFacturas.UseVisualStyleBackColor = False
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Salir.Location = New System.Drawing.Point(842, 457)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(160, 60)
        Me.cmd_Salir.TabIndex = 133
        Me.cmd_Salir.Text = "Salir"
        Me.cmd_Salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'btnParaguay
        '
        Me.btnParaguay.BackColor = System.Drawing.Color.White
        Me.btnParaguay.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnParaguay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnParaguay.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnParaguay.ForeColor = System.Drawing.Color.Black
        Me.btnParaguay.Image = CType(resources.GetObject("btnParaguay.Image"), System.Drawing.Image)
        Me.btnParaguay.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnParaguay.Location = New System.Drawing.Point(727, 124)
        Me.btnParaguay.Name = "btnParaguay"
        Me.btnParaguay.Size = New System.Drawing.Size(208, 56)
        Me.btnParaguay.TabIndex = 91
        Me.btnParaguay.Tag = "Paraguay"
        Me.btnParaguay.Text = "Paraguay"
        Me.btnParaguay.UseVisualStyleBackColor = False
        '
        'btnChile
        '
        Me.btnChile.BackColor = System.Drawing.Color.White
        Me.btnChile.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnChile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChile.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChile.ForeColor = System.Drawing.Color.Black
        Me.btnChile.Image = CType(resources.GetObject("btnChile.Image"), System.Drawing.Image)
        Me.btnChile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChile.Location = New System.Drawing.Point(513, 124)
        Me.btnChile.Name = "btnChile"
        Me.btnChile.Size = New System.Drawing.Size(208, 56)
        Me.btnChile.TabIndex = 90
        Me.btnChile.Tag = "Chile"
        Me.btnChile.Text = "Chile"
        Me.btnChile.UseVisualStyleBackColor = False
        '
        'btnMexico
        '
        Me.btnMexico.BackColor = System.Drawing.Color.White
        Me.btnMexico.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnMexico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMexico.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMexico.ForeColor = System.Drawing.Color.Black
        Me.btnMexico.Image = CType(resources.GetObject("btnMexico.Image"), System.Drawing.Image)
        Me.btnMexico.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMexico.Location = New System.Drawing.Point(299, 124)
        Me.btnMexico.Name = "btnMexico"
        Me.btnMexico.Size = New System.Drawing.Size(208, 56)
        Me.btnMexico.TabIndex = 89
        Me.btnMexico.Tag = "Mexico"
        Me.btnMexico.Text = "Mexico"
        Me.btnMexico.UseVisualStyleBackColor = False
        '
        'btnEcuador
        '
        Me.btnEcuador.BackColor = System.Drawing.Color.White
        Me.btnEcuador.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnEcuador.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEcuador.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEcuador.ForeColor = System.Drawing.Color.Black
        Me.btnEcuador.Image = CType(resources.GetObject("btnEcuador.Image"), System.Drawing.Image)
        Me.btnEcuador.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEcuador.Location = New System.Drawing.Point(85, 124)
        Me.btnEcuador.Name = "btnEcuador"
        Me.btnEcuador.Size = New System.Drawing.Size(208, 56)
        Me.btnEcuador.TabIndex = 88
        Me.btnEcuador.Tag = "Ecuador"
        Me.btnEcuador.Text = "Ecuador"
        Me.btnEcuador.UseVisualStyleBackColor = False
        '
        'btnColombia
        '
        Me.btnColombia.BackColor = System.Drawing.Color.White
        Me.btnColombia.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnColombia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColombia.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnColombia.ForeColor = System.Drawing.Color.Black
        Me.btnColombia.Image = CType(resources.GetObject("btnColombia.Image"), System.Drawing.Image)
        Me.btnColombia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnColombia.Location = New System.Drawing.Point(727, 62)
        Me.btnColombia.Name = "btnColombia"
        Me.btnColombia.Size = New System.Drawing.Size(208, 56)
        Me.btnColombia.TabIndex = 86
        Me.btnColombia.Tag = "Colombia"
        Me.btnColombia.Text = "Colombia"
        Me.btnColombia.UseVisualStyleBackColor = False
        '
        'btnArgentina
        '
        Me.btnArgentina.BackColor = System.Drawing.Color.White
        Me.btnArgentina.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnArgentina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnArgentina.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArgentina.ForeColor = System.Drawing.Color.Black
        Me.btnArgentina.Image = CType(resources.GetObject("btnArgentina.Image"), System.Drawing.Image)
        Me.btnArgentina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnArgentina.Location = New System.Drawing.Point(513, 62)
        Me.btnArgentina.Name = "btnArgentina"
        Me.btnArgentina.Size = New System.Drawing.Size(208, 56)
        Me.btnArgentina.TabIndex = 85
        Me.btnArgentina.Tag = "Argentina"
        Me.btnArgentina.Text = "Argentina"
        Me.btnArgentina.UseVisualStyleBackColor = False
        '
        'btnPeru
        '
        Me.btnPeru.BackColor = System.Drawing.Color.White
        Me.btnPeru.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnPeru.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPeru.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeru.ForeColor = System.Drawing.Color.Black
        Me.btnPeru.Image = CType(resources.GetObject("btnPeru.Image"), System.Drawing.Image)
        Me.btnPeru.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPeru.Location = New System.Drawing.Point(299, 62)
        Me.btnPeru.Name = "btnPeru"
        Me.btnPeru.Size = New System.Drawing.Size(208, 56)
        Me.btnPeru.TabIndex = 84
        Me.btnPeru.Tag = "Peru"
        Me.btnPeru.Text = "Perú"
        Me.btnPeru.UseVisualStyleBackColor = False
        '
        'btnCostaRica
        '
        Me.btnCostaRica.BackColor = System.Drawing.Color.White
        Me.btnCostaRica.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCostaRica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCostaRica.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCostaRica.ForeColor = System.Drawing.Color.Black
        Me.btnCostaRica.Image = CType(resources.GetObject("btnCostaRica.Image"), System.Drawing.Image)
        Me.btnCostaRica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCostaRica.Location = New System.Drawing.Point(85, 62)
        Me.btnCostaRica.Name = "btnCostaRica"
        Me.btnCostaRica.Size = New System.Drawing.Size(208, 56)
        Me.btnCostaRica.TabIndex = 83
        Me.btnCostaRica.Tag = "Costa Rica"
        Me.btnCostaRica.Text = "Costa Rica"
        Me.btnCostaRica.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(349, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(302, 38)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Seleccione el pais"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmOpciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOpciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Opciones"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.frBotones.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnConsultaFacturas As System.Windows.Forms.Button
    Friend WithEvents btnEnvioFacturas As System.Windows.Forms.Button
    Friend WithEvents btnConfiguracion As System.Windows.Forms.Button
    Friend WithEvents btnParaguay As System.Windows.Forms.Button
    Friend WithEvents btnChile As System.Windows.Forms.Button
    Friend WithEvents btnMexico As System.Windows.Forms.Button
    Friend WithEvents btnEcuador As System.Windows.Forms.Button
    Friend WithEvents btnColombia As System.Windows.Forms.Button
    Friend WithEvents btnArgentina As System.Windows.Forms.Button
    Friend WithEvents btnPeru As System.Windows.Forms.Button
    Friend WithEvents btnCostaRica As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents lblPais As Label
    Friend WithEvents fr_SeparacionH1 As Panel
    Friend WithEvents frBotones As Panel
    Friend WithEvents lblAviso As Label
End Class
