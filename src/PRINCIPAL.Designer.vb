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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principal))
        Me.ST1 = New System.Windows.Forms.StatusStrip()
        Me.lblComercio = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblEstacion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTipoEstacion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblVence = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Licencia = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Time = New System.Windows.Forms.ToolStripStatusLabel()
        Me.NomUser = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TipoUser = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Divisalbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CjaStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ST1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ST1
        '
        Me.ST1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblComercio, Me.lblEstacion, Me.lblTipoEstacion, Me.LblVence, Me.Licencia, Me.Time, Me.NomUser, Me.ToolStripStatusLabel1, Me.TipoUser, Me.Divisalbl, Me.CjaStatus})
        Me.ST1.Location = New System.Drawing.Point(0, 395)
        Me.ST1.Name = "ST1"
        Me.ST1.Size = New System.Drawing.Size(1035, 22)
        Me.ST1.TabIndex = 1
        Me.ST1.Text = "StatusStrip1"
        '
        'lblComercio
        '
        Me.lblComercio.Image = CType(resources.GetObject("lblComercio.Image"), System.Drawing.Image)
        Me.lblComercio.Name = "lblComercio"
        Me.lblComercio.Size = New System.Drawing.Size(87, 17)
        Me.lblComercio.Text = "COMERCIO:"
        '
        'lblEstacion
        '
        Me.lblEstacion.Image = CType(resources.GetObject("lblEstacion.Image"), System.Drawing.Image)
        Me.lblEstacion.Name = "lblEstacion"
        Me.lblEstacion.Size = New System.Drawing.Size(80, 17)
        Me.lblEstacion.Text = "ESTACION:"
        '
        'lblTipoEstacion
        '
        Me.lblTipoEstacion.Image = CType(resources.GetObject("lblTipoEstacion.Image"), System.Drawing.Image)
        Me.lblTipoEstacion.Name = "lblTipoEstacion"
        Me.lblTipoEstacion.Size = New System.Drawing.Size(51, 17)
        Me.lblTipoEstacion.Text = "TIPO:"
        '
        'LblVence
        '
        Me.LblVence.Image = CType(resources.GetObject("LblVence.Image"), System.Drawing.Image)
        Me.LblVence.Name = "LblVence"
        Me.LblVence.Size = New System.Drawing.Size(57, 17)
        Me.LblVence.Text = "Vence:"
        '
        'Licencia
        '
        Me.Licencia.Image = CType(resources.GetObject("Licencia.Image"), System.Drawing.Image)
        Me.Licencia.Name = "Licencia"
        Me.Licencia.Size = New System.Drawing.Size(69, 17)
        Me.Licencia.Text = "Licencia:"
        '
        'Time
        '
        Me.Time.Image = CType(resources.GetObject("Time.Image"), System.Drawing.Image)
        Me.Time.Name = "Time"
        Me.Time.Size = New System.Drawing.Size(63, 17)
        Me.Time.Text = "Tiempo"
        Me.Time.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Time.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'NomUser
        '
        Me.NomUser.Image = CType(resources.GetObject("NomUser.Image"), System.Drawing.Image)
        Me.NomUser.Name = "NomUser"
        Me.NomUser.Size = New System.Drawing.Size(46, 17)
        Me.NomUser.Text = "User"
        '
        'TipoUser
        '
        Me.TipoUser.Image = CType(resources.GetObject("TipoUser.Image"), System.Drawing.Image)
        Me.TipoUser.Name = "TipoUser"
        Me.TipoUser.Size = New System.Drawing.Size(83, 17)
        Me.TipoUser.Text = "Internet OK"
        '
        'Divisalbl
        '
        Me.Divisalbl.Name = "Divisalbl"
        Me.Divisalbl.Size = New System.Drawing.Size(37, 17)
        Me.Divisalbl.Text = "divisa"
        '
        'CjaStatus
        '
        Me.CjaStatus.Name = "CjaStatus"
        Me.CjaStatus.Size = New System.Drawing.Size(91, 17)
        Me.CjaStatus.Text = "CAJA CERRADA"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Image = CType(resources.GetObject("ToolStripStatusLabel1.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(69, 17)
        Me.ToolStripStatusLabel1.Text = "TipoUser"
        '
        'Principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1035, 417)
        Me.Controls.Add(Me.ST1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "Principal"
        Me.Text = "MelmeTec"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ST1.ResumeLayout(False)
        Me.ST1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ST1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblComercio As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblEstacion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Time As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblTipoEstacion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LblVence As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Licencia As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NomUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TipoUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Divisalbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CjaStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel

End Class
