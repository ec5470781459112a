Partial Class FrmPlayer
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblCancion As System.Windows.Forms.Label
    Friend WithEvents lblCantante As System.Windows.Forms.Label
    Friend WithEvents lblInterprete As System.Windows.Forms.Label
    Friend WithEvents CmdAbrir As System.Windows.Forms.Button
    Friend WithEvents CmdAnterior As System.Windows.Forms.Button
    Friend WithEvents CmdReproducir As System.Windows.Forms.Button
    Friend WithEvents CmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents CmdDetener As System.Windows.Forms.Button
    Friend WithEvents CmdCerrar As System.Windows.Forms.Button
    Friend WithEvents lblDuracion As System.Windows.Forms.Label
    Friend WithEvents lblTiempocancion As System.Windows.Forms.Label
    Friend WithEvents lblTiempoReproduccion As System.Windows.Forms.Label
    Friend WithEvents lblTiempoReproducido As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CmdPausa As System.Windows.Forms.Button
    Friend WithEvents CmdVerLista As System.Windows.Forms.Button
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmPlayer))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTiempoReproduccion = New System.Windows.Forms.Label()
        Me.lblTiempoReproducido = New System.Windows.Forms.Label()
        Me.lblTiempocancion = New System.Windows.Forms.Label()
        Me.lblDuracion = New System.Windows.Forms.Label()
        Me.lblInterprete = New System.Windows.Forms.Label()
        Me.lblCantante = New System.Windows.Forms.Label()
        Me.lblCancion = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.CmdAbrir = New System.Windows.Forms.Button()
        Me.CmdAnterior = New System.Windows.Forms.Button()
        Me.CmdReproducir = New System.Windows.Forms.Button()
        Me.CmdSiguiente = New System.Windows.Forms.Button()
        Me.CmdDetener = New System.Windows.Forms.Button()
        Me.CmdCerrar = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CmdPausa = New System.Windows.Forms.Button()
        Me.CmdVerLista = New System.Windows.Forms.Button()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Panel1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTiempoReproduccion)
        Me.Panel1.Controls.Add(Me.lblTiempoReproducido)
        Me.Panel1.Controls.Add(Me.lblTiempocancion)
        Me.Panel1.Controls.Add(Me.lblDuracion)
        Me.Panel1.Controls.Add(Me.lblInterprete)
        Me.Panel1.Controls.Add(Me.lblCantante)
        Me.Panel1.Controls.Add(Me.lblCancion)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(264, 144)
        Me.Panel1.TabIndex = 1
        '
        'lblTiempoReproduccion
        '
        Me.lblTiempoReproduccion.AutoSize = True
        Me.lblTiempoReproduccion.Location = New System.Drawing.Point(208, 120)
        Me.lblTiempoReproduccion.Name = "lblTiempoReproduccion"
        Me.lblTiempoReproduccion.Size = New System.Drawing.Size(33, 16)
        Me.lblTiempoReproduccion.TabIndex = 7
        Me.lblTiempoReproduccion.Text = "00:00"
        Me.lblTiempoReproduccion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTiempoReproducido
        '
        Me.lblTiempoReproducido.AutoSize = True
        Me.lblTiempoReproducido.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTiempoReproducido.Location = New System.Drawing.Point(16, 120)
        Me.lblTiempoReproducido.Name = "lblTiempoReproducido"
        Me.lblTiempoReproducido.Size = New System.Drawing.Size(162, 19)
        Me.lblTiempoReproducido.TabIndex = 6
        Me.lblTiempoReproducido.Text = "Tiempo en Reproducción:"
        Me.lblTiempoReproducido.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTiempocancion
        '
        Me.lblTiempocancion.AutoSize = True
        Me.lblTiempocancion.Location = New System.Drawing.Point(208, 96)
        Me.lblTiempocancion.Name = "lblTiempocancion"
        Me.lblTiempocancion.Size = New System.Drawing.Size(33, 16)
        Me.lblTiempocancion.TabIndex = 5
        Me.lblTiempocancion.Text = "00:00"
        Me.lblTiempocancion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDuracion
        '
        Me.lblDuracion.AutoSize = True
        Me.lblDuracion.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDuracion.Location = New System.Drawing.Point(16, 96)
        Me.lblDuracion.Name = "lblDuracion"
        Me.lblDuracion.Size = New System.Drawing.Size(187, 19)
        Me.lblDuracion.TabIndex = 4
        Me.lblDuracion.Text = "Duración Total de la Canción:"
        Me.lblDuracion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInterprete
        '
        Me.lblInterprete.AutoSize = True
        Me.lblInterprete.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterprete.Location = New System.Drawing.Point(16, 72)
        Me.lblInterprete.Name = "lblInterprete"
        Me.lblInterprete.Size = New System.Drawing.Size(61, 19)
        Me.lblInterprete.TabIndex = 3
        Me.lblInterprete.Text = "Cantante"
        Me.lblInterprete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCantante
        '
        Me.lblCantante.AutoSize = True
        Me.lblCantante.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCantante.Location = New System.Drawing.Point(16, 48)
        Me.lblCantante.Name = "lblCantante"
        Me.lblCantante.Size = New System.Drawing.Size(157, 19)
        Me.lblCantante.TabIndex = 2
        Me.lblCantante.Text = "Intérprete de la canción:"
        Me.lblCantante.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCancion
        '
        Me.lblCancion.AutoSize = True
        Me.lblCancion.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancion.Location = New System.Drawing.Point(16, 24)
        Me.lblCancion.Name = "lblCancion"
        Me.lblCancion.Size = New System.Drawing.Size(131, 19)
        Me.lblCancion.TabIndex = 1
        Me.lblCancion.Text = "Titulo de la canción:"
        Me.lblCancion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(16, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(131, 19)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "Titulo de la canción:"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmdAbrir
        '
        Me.CmdAbrir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAbrir.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAbrir.Location = New System.Drawing.Point(8, 200)
        Me.CmdAbrir.Name = "CmdAbrir"
        Me.CmdAbrir.TabIndex = 2
        Me.CmdAbrir.Text = "&Abrir"
        '
        'CmdAnterior
        '
        Me.CmdAnterior.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAnterior.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAnterior.Location = New System.Drawing.Point(8, 168)
        Me.CmdAnterior.Name = "CmdAnterior"
        Me.CmdAnterior.TabIndex = 3
        Me.CmdAnterior.Text = "&Previo"
        '
        'CmdReproducir
        '
        Me.CmdReproducir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReproducir.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReproducir.Location = New System.Drawing.Point(96, 168)
        Me.CmdReproducir.Name = "CmdReproducir"
        Me.CmdReproducir.Size = New System.Drawing.Size(88, 23)
        Me.CmdReproducir.TabIndex = 4
        Me.CmdReproducir.Text = "&Reproducir"
        '
        'CmdSiguiente
        '
        Me.CmdSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSiguiente.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSiguiente.Location = New System.Drawing.Point(200, 168)
        Me.CmdSiguiente.Name = "CmdSiguiente"
        Me.CmdSiguiente.TabIndex = 5
        Me.CmdSiguiente.Text = "&Siguiente"
        '
        'CmdDetener
        '
        Me.CmdDetener.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdDetener.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDetener.Location = New System.Drawing.Point(96, 200)
        Me.CmdDetener.Name = "CmdDetener"
        Me.CmdDetener.Size = New System.Drawing.Size(88, 23)
        Me.CmdDetener.TabIndex = 6
        Me.CmdDetener.Text = "&Detener"
        '
        'CmdCerrar
        '
        Me.CmdCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCerrar.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCerrar.Location = New System.Drawing.Point(200, 200)
        Me.CmdCerrar.Name = "CmdCerrar"
        Me.CmdCerrar.TabIndex = 7
        Me.CmdCerrar.Text = "&Cerrar"
        '
        'Timer1
        '
        '
        'CmdPausa
        '
        Me.CmdPausa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdPausa.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPausa.Location = New System.Drawing.Point(288, 8)
        Me.CmdPausa.Name = "CmdPausa"
        Me.CmdPausa.Size = New System.Drawing.Size(56, 216)
        Me.CmdPausa.TabIndex = 9
        Me.CmdPausa.Text = "Pau&sa"
        '
        'CmdVerLista
        '
        Me.CmdVerLista.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdVerLista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdVerLista.Location = New System.Drawing.Point(8, 232)
        Me.CmdVerLista.Name = "CmdVerLista"
        Me.CmdVerLista.Size = New System.Drawing.Size(336, 23)
        Me.CmdVerLista.TabIndex = 10
        Me.CmdVerLista.Text = "Ver Lista de Reproducción"
        '
        'TrackBar1
        '
        Me.TrackBar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.TrackBar1.Location = New System.Drawing.Point(357, 0)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar1.Size = New System.Drawing.Size(45, 264)
        Me.TrackBar1.TabIndex = 11
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'FrmPlayer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(402, 264)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.CmdVerLista)
        Me.Controls.Add(Me.CmdPausa)
        Me.Controls.Add(Me.CmdCerrar)
        Me.Controls.Add(Me.CmdDetener)
        Me.Controls.Add(Me.CmdSiguiente)
        Me.Controls.Add(Me.CmdReproducir)
        Me.Controls.Add(Me.CmdAnterior)
        Me.Controls.Add(Me.CmdAbrir)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmPlayer"
        Me.Text = "Reproductor de Audio"
        Me.Panel1.ResumeLayout(False)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
