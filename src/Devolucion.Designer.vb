<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Devolucion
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.lblFolio = New System.Windows.Forms.Label()
        Me.VtaActual = New System.Windows.Forms.TextBox()
        Me.lblTasa = New System.Windows.Forms.Label()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.lblDocumento = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.lblAnteriores = New System.Windows.Forms.Label()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.lblSubTotalDoc = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.lblDctoDoc = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.lblTotalDoc = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.lblAutDctoDoc = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.lblAlmacen = New System.Windows.Forms.Label()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.lblPrecio = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblModo = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.lblSubTotal = New System.Windows.Forms.Label()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.lblDcto = New System.Windows.Forms.Label()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.lblCosto = New System.Windows.Forms.Label()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.lblMargen = New System.Windows.Forms.Label()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.lblMargenPct = New System.Windows.Forms.Label()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.lblAutoriza = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Tipo de documento"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 26)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(222, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Estación"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(222, 26)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(170, 21)
        Me.ComboBox2.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(402, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "N° de documento"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(402, 26)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(110, 20)
        Me.TextBox17.TabIndex = 5
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(522, 22)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(100, 28)
        Me.Button17.TabIndex = 6
        Me.Button17.Text = "Buscar (F9)"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(628, 22)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(100, 28)
        Me.Button7.TabIndex = 7
        Me.Button7.Text = "Nueva (F8)"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'lblFolio
        '
        Me.lblFolio.AutoSize = True
        Me.lblFolio.Location = New System.Drawing.Point(760, 8)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(29, 13)
        Me.lblFolio.TabIndex = 8
        Me.lblFolio.Text = "Folio"
        '
        'VtaActual
        '
        Me.VtaActual.Location = New System.Drawing.Point(760, 26)
        Me.VtaActual.Name = "VtaActual"
        Me.VtaActual.ReadOnly = True
        Me.VtaActual.Size = New System.Drawing.Size(120, 20)
        Me.VtaActual.TabIndex = 9
        Me.VtaActual.Text = "DEVOLUCION1"
        '
        'lblTasa
        '
        Me.lblTasa.AutoSize = True
        Me.lblTasa.Location = New System.Drawing.Point(890, 8)
        Me.lblTasa.Name = "lblTasa"
        Me.lblTasa.Size = New System.Drawing.Size(31, 13)
        Me.lblTasa.TabIndex = 10
        Me.lblTasa.Text = "Tasa"
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(890, 26)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.ReadOnly = True
        Me.TextBox27.Size = New System.Drawing.Size(98, 20)
        Me.TextBox27.TabIndex = 11
        Me.TextBox27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDocumento
        '
        Me.lblDocumento.AutoSize = True
        Me.lblDocumento.Location = New System.Drawing.Point(12, 60)
        Me.lblDocumento.Name = "lblDocumento"
        Me.lblDocumento.Size = New System.Drawing.Size(110, 13)
        Me.lblDocumento.TabIndex = 12
        Me.lblDocumento.Text = "Líneas del documento"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = True
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 78)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(600, 200)
        Me.DataGridView1.TabIndex = 13
        '
        'lblAnteriores
        '
        Me.lblAnteriores.AutoSize = True
        Me.lblAnteriores.Location = New System.Drawing.Point(624, 60)
        Me.lblAnteriores.Name = "lblAnteriores"
        Me.lblAnteriores.Size = New System.Drawing.Size(210, 13)
        Me.lblAnteriores.TabIndex = 14
        Me.lblAnteriores.Text = "Devoluciones anteriores de este documento"
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.AutoGenerateColumns = True
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(624, 78)
        Me.DataGridView4.MultiSelect = False
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView4.Size = New System.Drawing.Size(364, 200)
        Me.DataGridView4.TabIndex = 15
        '
        'lblSubTotalDoc
        '
        Me.lblSubTotalDoc.AutoSize = True
        Me.lblSubTotalDoc.Location = New System.Drawing.Point(12, 288)
        Me.lblSubTotalDoc.Name = "lblSubTotalDoc"
        Me.lblSubTotalDoc.Size = New System.Drawing.Size(72, 13)
        Me.lblSubTotalDoc.TabIndex = 16
        Me.lblSubTotalDoc.Text = "SubTotal doc."
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(12, 306)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 17
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDctoDoc
        '
        Me.lblDctoDoc.AutoSize = True
        Me.lblDctoDoc.Location = New System.Drawing.Point(118, 288)
        Me.lblDctoDoc.Name = "lblDctoDoc"
        Me.lblDctoDoc.Size = New System.Drawing.Size(80, 13)
        Me.lblDctoDoc.TabIndex = 18
        Me.lblDctoDoc.Text = "Descuento doc."
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(118, 306)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(100, 20)
        Me.TextBox4.TabIndex = 19
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalDoc
        '
        Me.lblTotalDoc.AutoSize = True
        Me.lblTotalDoc.Location = New System.Drawing.Point(224, 288)
        Me.lblTotalDoc.Name = "lblTotalDoc"
        Me.lblTotalDoc.Size = New System.Drawing.Size(55, 13)
        Me.lblTotalDoc.TabIndex = 20
        Me.lblTotalDoc.Text = "Total doc."
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(224, 306)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(100, 20)
        Me.TextBox5.TabIndex = 21
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAutDctoDoc
        '
        Me.lblAutDctoDoc.AutoSize = True
        Me.lblAutDctoDoc.Location = New System.Drawing.Point(340, 288)
        Me.lblAutDctoDoc.Name = "lblAutDctoDoc"
        Me.lblAutDctoDoc.Size = New System.Drawing.Size(270, 13)
        Me.lblAutDctoDoc.TabIndex = 22
        Me.lblAutDctoDoc.Text = "Descuento autorizado por (usuario / nombre / empresa)"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(340, 306)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(90, 20)
        Me.TextBox6.TabIndex = 23
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(436, 306)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(200, 20)
        Me.TextBox7.TabIndex = 24
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(642, 306)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(60, 20)
        Me.TextBox13.TabIndex = 25
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Location = New System.Drawing.Point(720, 288)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(128, 13)
        Me.lblAlmacen.TabIndex = 26
        Me.lblAlmacen.Text = "Almacén de la devolución"
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.Enabled = False
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(720, 306)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(268, 21)
        Me.ComboBox10.TabIndex = 27
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblCodigo)
        Me.GroupBox3.Controls.Add(Me.TextBox20)
        Me.GroupBox3.Controls.Add(Me.Button21)
        Me.GroupBox3.Controls.Add(Me.lblDescripcion)
        Me.GroupBox3.Controls.Add(Me.TextBox18)
        Me.GroupBox3.Controls.Add(Me.lblPrecio)
        Me.GroupBox3.Controls.Add(Me.TextBox19)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.lblModo)
        Me.GroupBox3.Controls.Add(Me.TextBox14)
        Me.GroupBox3.Controls.Add(Me.lblUsuario)
        Me.GroupBox3.Controls.Add(Me.TextBox15)
        Me.GroupBox3.Controls.Add(Me.TextBox16)
        Me.GroupBox3.Controls.Add(Me.DataGridView3)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.lblSubTotal)
        Me.GroupBox3.Controls.Add(Me.TextBox26)
        Me.GroupBox3.Controls.Add(Me.lblDcto)
        Me.GroupBox3.Controls.Add(Me.TextBox25)
        Me.GroupBox3.Controls.Add(Me.lblTotal)
        Me.GroupBox3.Controls.Add(Me.TextBox24)
        Me.GroupBox3.Controls.Add(Me.lblCosto)
        Me.GroupBox3.Controls.Add(Me.TextBox23)
        Me.GroupBox3.Controls.Add(Me.lblMargen)
        Me.GroupBox3.Controls.Add(Me.TextBox22)
        Me.GroupBox3.Controls.Add(Me.lblMargenPct)
        Me.GroupBox3.Controls.Add(Me.TextBox21)
        Me.GroupBox3.Controls.Add(Me.lblAutoriza)
        Me.GroupBox3.Controls.Add(Me.TextBox9)
        Me.GroupBox3.Controls.Add(Me.TextBox8)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Location = New System.Drawing.Point(12, 340)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(976, 300)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Devolución"
        '
        'lblCodigo
        '
        Me.lblCodigo.AutoSize = True
        Me.lblCodigo.Location = New System.Drawing.Point(10, 20)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(160, 13)
        Me.lblCodigo.TabIndex = 0
        Me.lblCodigo.Text = "Código producto (+ para buscar)"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(10, 38)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(130, 20)
        Me.TextBox20.TabIndex = 1
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(146, 34)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(110, 28)
        Me.Button21.TabIndex = 2
        Me.Button21.Text = "Buscar producto"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'lblDescripcion
        '
        Me.lblDescripcion.AutoSize = True
        Me.lblDescripcion.Location = New System.Drawing.Point(262, 20)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(63, 13)
        Me.lblDescripcion.TabIndex = 3
        Me.lblDescripcion.Text = "Descripción"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(262, 38)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(300, 20)
        Me.TextBox18.TabIndex = 4
        '
        'lblPrecio
        '
        Me.lblPrecio.AutoSize = True
        Me.lblPrecio.Location = New System.Drawing.Point(568, 20)
        Me.lblPrecio.Name = "lblPrecio"
        Me.lblPrecio.Size = New System.Drawing.Size(37, 13)
        Me.lblPrecio.TabIndex = 5
        Me.lblPrecio.Text = "Precio"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(568, 38)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(100, 20)
        Me.TextBox19.TabIndex = 6
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(676, 34)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 28)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Devolver / Quitar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblModo
        '
        Me.lblModo.AutoSize = True
        Me.lblModo.Location = New System.Drawing.Point(802, 20)
        Me.lblModo.Name = "lblModo"
        Me.lblModo.Size = New System.Drawing.Size(34, 13)
        Me.lblModo.TabIndex = 8
        Me.lblModo.Text = "Modo"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(802, 38)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(40, 20)
        Me.TextBox14.TabIndex = 9
        Me.TextBox14.Text = "1"
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(848, 20)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(92, 13)
        Me.lblUsuario.TabIndex = 10
        Me.lblUsuario.Text = "Usuario / empresa"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(848, 38)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(66, 20)
        Me.TextBox15.TabIndex = 11
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(918, 38)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(48, 20)
        Me.TextBox16.TabIndex = 12
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AutoGenerateColumns = True
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(10, 70)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView3.Size = New System.Drawing.Size(600, 220)
        Me.DataGridView3.TabIndex = 13
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(620, 70)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(170, 30)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "Devolver todo"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(620, 104)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(170, 30)
        Me.Button4.TabIndex = 15
        Me.Button4.Text = "Devolver línea"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(620, 138)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(170, 30)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "Devolver por unidades"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Enabled = False
        Me.Button8.Location = New System.Drawing.Point(620, 172)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(170, 30)
        Me.Button8.TabIndex = 17
        Me.Button8.Text = "Quitar una unidad"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(620, 206)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(170, 30)
        Me.Button5.TabIndex = 18
        Me.Button5.Text = "Quitar producto"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(620, 240)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(170, 30)
        Me.Button6.TabIndex = 19
        Me.Button6.Text = "Vaciar devolución"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'lblSubTotal
        '
        Me.lblSubTotal.AutoSize = True
        Me.lblSubTotal.Location = New System.Drawing.Point(800, 73)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(52, 13)
        Me.lblSubTotal.TabIndex = 20
        Me.lblSubTotal.Text = "SubTotal"
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(880, 70)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.ReadOnly = True
        Me.TextBox26.Size = New System.Drawing.Size(86, 20)
        Me.TextBox26.TabIndex = 21
        Me.TextBox26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDcto
        '
        Me.lblDcto.AutoSize = True
        Me.lblDcto.Location = New System.Drawing.Point(800, 99)
        Me.lblDcto.Name = "lblDcto"
        Me.lblDcto.Size = New System.Drawing.Size(55, 13)
        Me.lblDcto.TabIndex = 22
        Me.lblDcto.Text = "Descuento"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(880, 96)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.Size = New System.Drawing.Size(86, 20)
        Me.TextBox25.TabIndex = 23
        Me.TextBox25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(800, 125)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(31, 13)
        Me.lblTotal.TabIndex = 24
        Me.lblTotal.Text = "Total"
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(880, 122)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(86, 20)
        Me.TextBox24.TabIndex = 25
        Me.TextBox24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCosto
        '
        Me.lblCosto.AutoSize = True
        Me.lblCosto.Location = New System.Drawing.Point(800, 151)
        Me.lblCosto.Name = "lblCosto"
        Me.lblCosto.Size = New System.Drawing.Size(34, 13)
        Me.lblCosto.TabIndex = 26
        Me.lblCosto.Text = "Costo"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(880, 148)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.Size = New System.Drawing.Size(86, 20)
        Me.TextBox23.TabIndex = 27
        Me.TextBox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMargen
        '
        Me.lblMargen.AutoSize = True
        Me.lblMargen.Location = New System.Drawing.Point(800, 177)
        Me.lblMargen.Name = "lblMargen"
        Me.lblMargen.Size = New System.Drawing.Size(39, 13)
        Me.lblMargen.TabIndex = 28
        Me.lblMargen.Text = "Margen"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(880, 174)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(86, 20)
        Me.TextBox22.TabIndex = 29
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMargenPct
        '
        Me.lblMargenPct.AutoSize = True
        Me.lblMargenPct.Location = New System.Drawing.Point(800, 203)
        Me.lblMargenPct.Name = "lblMargenPct"
        Me.lblMargenPct.Size = New System.Drawing.Size(50, 13)
        Me.lblMargenPct.TabIndex = 30
        Me.lblMargenPct.Text = "Margen %"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(880, 200)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(86, 20)
        Me.TextBox21.TabIndex = 31
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAutoriza
        '
        Me.lblAutoriza.AutoSize = True
        Me.lblAutoriza.Location = New System.Drawing.Point(800, 230)
        Me.lblAutoriza.Name = "lblAutoriza"
        Me.lblAutoriza.Size = New System.Drawing.Size(128, 13)
        Me.lblAutoriza.TabIndex = 32
        Me.lblAutoriza.Text = "Descuento autorizado por"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(800, 248)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(50, 20)
        Me.TextBox9.TabIndex = 33
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(854, 248)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(70, 20)
        Me.TextBox8.TabIndex = 34
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(928, 248)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(38, 20)
        Me.TextBox1.TabIndex = 35
        '
        'Button15
        '
        Me.Button15.Enabled = False
        Me.Button15.Location = New System.Drawing.Point(740, 650)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(120, 34)
        Me.Button15.TabIndex = 29
        Me.Button15.Text = "Guardar (F10)"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(868, 650)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(120, 34)
        Me.Button16.TabIndex = 30
        Me.Button16.Text = "Cerrar"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(12, 650)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 31
        Me.TextBox2.Visible = False
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(118, 650)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(60, 20)
        Me.TextBox10.TabIndex = 32
        Me.TextBox10.Visible = False
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(184, 650)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(60, 20)
        Me.TextBox11.TabIndex = 33
        Me.TextBox11.Visible = False
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(250, 650)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(60, 20)
        Me.TextBox12.TabIndex = 34
        Me.TextBox12.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'Devolucion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 696)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Devolución de ventas"
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox17)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.lblFolio)
        Me.Controls.Add(Me.VtaActual)
        Me.Controls.Add(Me.lblTasa)
        Me.Controls.Add(Me.TextBox27)
        Me.Controls.Add(Me.lblDocumento)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lblAnteriores)
        Me.Controls.Add(Me.DataGridView4)
        Me.Controls.Add(Me.lblSubTotalDoc)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.lblDctoDoc)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.lblTotalDoc)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.lblAutDctoDoc)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.lblAlmacen)
        Me.Controls.Add(Me.ComboBox10)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox12)
        Me.Name = "Devolucion"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    'Controles que solo crea el diseñador (los demás están declarados en Devolucion.vb y Devolucion.Cobro.vb).
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblFolio As System.Windows.Forms.Label
    Friend WithEvents lblTasa As System.Windows.Forms.Label
    Friend WithEvents lblDocumento As System.Windows.Forms.Label
    Friend WithEvents lblAnteriores As System.Windows.Forms.Label
    Friend WithEvents lblSubTotalDoc As System.Windows.Forms.Label
    Friend WithEvents lblDctoDoc As System.Windows.Forms.Label
    Friend WithEvents lblTotalDoc As System.Windows.Forms.Label
    Friend WithEvents lblAutDctoDoc As System.Windows.Forms.Label
    Friend WithEvents lblAlmacen As System.Windows.Forms.Label
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblPrecio As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblModo As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents lblSubTotal As System.Windows.Forms.Label
    Friend WithEvents lblDcto As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblCosto As System.Windows.Forms.Label
    Friend WithEvents lblMargen As System.Windows.Forms.Label
    Friend WithEvents lblMargenPct As System.Windows.Forms.Label
    Friend WithEvents lblAutoriza As System.Windows.Forms.Label
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
