<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class menuDios
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button36
        '
        Me.Button36.Location = New System.Drawing.Point(12, 12)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(200, 40)
        Me.Button36.TabIndex = 0
        Me.Button36.Text = "Abrir Caja"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(222, 12)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(200, 40)
        Me.Button12.TabIndex = 1
        Me.Button12.Text = "Cierre de Caja"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(12, 62)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(200, 40)
        Me.Button34.TabIndex = 2
        Me.Button34.Text = "Entradas y Salidas de Caja"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(222, 62)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(200, 40)
        Me.Button37.TabIndex = 3
        Me.Button37.Text = "Devoluciones"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(12, 112)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(200, 40)
        Me.Button39.TabIndex = 4
        Me.Button39.Text = "Compras"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(222, 112)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(200, 40)
        Me.Button44.TabIndex = 5
        Me.Button44.Text = "Ajustes de Inventario"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(12, 162)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(200, 40)
        Me.Button45.TabIndex = 6
        Me.Button45.Text = "Movimientos de Inventario"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button67
        '
        Me.Button67.Location = New System.Drawing.Point(222, 162)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(200, 40)
        Me.Button67.TabIndex = 7
        Me.Button67.Text = "Flujo de Dinero"
        Me.Button67.UseVisualStyleBackColor = True
        '
        'Button68
        '
        Me.Button68.Location = New System.Drawing.Point(12, 212)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(200, 40)
        Me.Button68.TabIndex = 8
        Me.Button68.Text = "Inventario (Kardex)"
        Me.Button68.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(222, 212)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(200, 40)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Cambio de Precios"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.Location = New System.Drawing.Point(12, 262)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(200, 40)
        Me.Button60.TabIndex = 10
        Me.Button60.Text = "Importar ComercioPro"
        Me.Button60.UseVisualStyleBackColor = True
        '
        'menuDios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 312)
        Me.Controls.Add(Me.Button60)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button68)
        Me.Controls.Add(Me.Button67)
        Me.Controls.Add(Me.Button45)
        Me.Controls.Add(Me.Button44)
        Me.Controls.Add(Me.Button39)
        Me.Controls.Add(Me.Button37)
        Me.Controls.Add(Me.Button34)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button36)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "menuDios"
        Me.Text = "Menú"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button67 As System.Windows.Forms.Button
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
End Class
