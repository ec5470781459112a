Partial Class FrmLista
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents rtbLista As System.Windows.Forms.RichTextBox
    Friend WithEvents CmdEditar As System.Windows.Forms.Button
    Friend WithEvents CmdCerrar As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmLista))
        Me.rtbLista = New System.Windows.Forms.RichTextBox
        Me.CmdEditar = New System.Windows.Forms.Button
        Me.CmdCerrar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'rtbLista
        '
        Me.rtbLista.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.rtbLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtbLista.Dock = System.Windows.Forms.DockStyle.Top
        Me.rtbLista.Enabled = False
        Me.rtbLista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbLista.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.rtbLista.Location = New System.Drawing.Point(0, 0)
        Me.rtbLista.Name = "rtbLista"
        Me.rtbLista.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbLista.Size = New System.Drawing.Size(352, 240)
        Me.rtbLista.TabIndex = 0
        Me.rtbLista.Text = ""
        '
        'CmdEditar
        '
        Me.CmdEditar.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmdEditar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdEditar.Location = New System.Drawing.Point(0, 240)
        Me.CmdEditar.Name = "CmdEditar"
        Me.CmdEditar.Size = New System.Drawing.Size(352, 23)
        Me.CmdEditar.TabIndex = 1
        Me.CmdEditar.Text = "&Editar"
        '
        'CmdCerrar
        '
        Me.CmdCerrar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CmdCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCerrar.Location = New System.Drawing.Point(0, 265)
        Me.CmdCerrar.Name = "CmdCerrar"
        Me.CmdCerrar.Size = New System.Drawing.Size(352, 23)
        Me.CmdCerrar.TabIndex = 2
        Me.CmdCerrar.Text = "&Cerrar"
        '
        'FrmLista
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(352, 288)
        Me.ControlBox = False
        Me.Controls.Add(Me.CmdCerrar)
        Me.Controls.Add(Me.CmdEditar)
        Me.Controls.Add(Me.rtbLista)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmLista"
        Me.Text = "Lista de Reproduccion"
        Me.ResumeLayout(False)

    End Sub

End Class
