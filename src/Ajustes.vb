Option Compare Text

Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Data.SqlTypes
Imports Newtonsoft.Json

Partial Public Class Ajustes
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox45 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox46 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button

    ''' <summary>
    ''' Enables or disables the code entry box and the item grid together, so both are always in the
    ''' same state after a call.
    ''' </summary>
    Sub Botones(ByVal a As Boolean)
        TextBox1.Enabled = a
        DataGridView1.Enabled = a
    End Sub
    ''' <summary>
    ''' Asks the API for the largest CodIdBasico in the product table and returns one more than it,
    ''' for example a maximum of 41 gives 42. A status other than 100, or an empty data list, gives
    ''' "1". The function has no As clause, so it returns Object: a number in one case and the
    ''' string "1" in the others. TextBox2 is overwritten with the raw JSON reply.
    ''' </summary>
    Function NewID()
        TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=Max(a.CodIdBasico) as CodIdBasico &where=")
        Dim respuesta As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)
        If respuesta.status = 100 Then
            Dim productos As List(Of ProductosT) = respuesta.data
            If productos.Count > 0 Then
                Return productos(0).CodIdBasico + 1
            Else
                Return "1"
            End If
        Else
            Return "1"
        End If
    End Function
    ''' <summary>
    ''' Toggles the sign held in TextBox14 between 1 and -1 and records who allowed it in TextBox15
    ''' and TextBox16. The Enter handler multiplies price, cost and margin by this sign, so -1 turns
    ''' the next scan into a return. A user whose AutorizaDvta is "1" toggles it directly. Any other
    ''' user needs AuUser to return OK, and then the authorizer's login and company are recorded. If
    ''' AuUser does not return OK, nothing changes.
    ''' </summary>
    Sub devolverprod()
        If UserActual.AutorizaDvta = "1" Then
            If TextBox14.Text = 1 Then
                TextBox14.Text = -1
            Else
                TextBox14.Text = 1
            End If
            TextBox15.Text = UserActual.Login
            TextBox16.Text = UserActual.IdCompany
        Else
            Dim au As UserAutorizado = AuUser("AutorizaDvta")
            If au.OK = True Then
                If TextBox14.Text = 1 Then
                    TextBox14.Text = -1
                Else
                    TextBox14.Text = 1
                End If
                TextBox15.Text = au.Login
                TextBox16.Text = au.IdCompany
            End If
        End If
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Does nothing unless puedeCargar is True. It rebuilds the grid from the file named after the
    ''' trimmed VtaActual text, with the .melmetec extension, in the executable's folder. Each
    ''' non-blank line holds one JSON item object. The lines are joined into "{ Ventas: [A,B]}" and
    ''' deserialized to ComprasT, whose Ventas list is bound to the grid. When the file is missing,
    ''' the grid is unbound and every total is zeroed.
    ''' </summary>
    Public Sub LlenarGrid()
        If puedeCargar = True Then
            Dim TotalCosto As Double = 0, TotalVenta As Double = 0, strjson = "",
                strjson1 = ""
            Dim Control As Integer
            If System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec") Then
                strjson1 = ""
                strjson = "{ Ventas: ["
                Dim sr As StreamReader = New StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                Control = 0
                Do
                    strjson1 = sr.ReadLine()
                    ' Blank lines are skipped so they add no empty array elements, and Control
                    ' counts the kept lines so only the first one gets no leading comma.
                    If Not strjson1 Is Nothing And strjson1 <> "" Then
                        Control = Control + 1
                        If Control = 1 Then
                            strjson = strjson + strjson1
                        Else
                            strjson = strjson + "," + strjson1
                        End If
                    End If
                Loop Until strjson1 Is Nothing
                strjson = strjson + "]}"
                sr.Close()

                Dim compra As ComprasT = JsonConvert.DeserializeObject(Of ComprasT)(strjson)
                Dim listado As List(Of ItemCompra) = compra.Ventas
                DataGridView1.DataSource = listado
            Else
                DataGridView1.DataSource = Nothing
            End If
            ' Columns are addressed by position, in the order of the ItemCompra properties. Index
            ' 16 is used, so the bound type must expose at least 17 columns or Columns.Item
            ' throws. Columns 6 and 9 to 15 are hidden.
            If DataGridView1.RowCount > 0 Then
                DataGridView1.Columns.Item(0).Width = 70
                DataGridView1.Columns.Item(1).Width = 200
                DataGridView1.Columns.Item(2).Width = 70
                DataGridView1.Columns.Item(3).Width = 70
                DataGridView1.Columns.Item(4).Width = 70
                DataGridView1.Columns.Item(5).Width = 70
                DataGridView1.Columns.Item(8).Width = 70
                DataGridView1.Columns.Item(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns.Item(6).Visible = False
                DataGridView1.Columns.Item(9).Visible = False
                DataGridView1.Columns.Item(10).Visible = False
                DataGridView1.Columns.Item(11).Visible = False
                DataGridView1.Columns.Item(12).Visible = False
                DataGridView1.Columns.Item(13).Visible = False
                DataGridView1.Columns.Item(14).Visible = False
                DataGridView1.Columns.Item(15).Visible = False
            End If
            ' Every reload resets the sign to 1 and the authorizer to the current user. Because
            ' the Enter handler reloads after each accepted scan, an F8 return mode covers only
            ' one item.
            TextBox14.Text = 1
            TextBox15.Text = UserActual.Login
            TextBox16.Text = UserActual.IdCompany
            If DataGridView1.RowCount > 0 Then
                Dim Columna As Integer
                Columna = DataGridView1.CurrentCell.ColumnIndex
                ' Column 8 is summed into the sale total and column 2 into the cost total. Rows
                ' with a negative column 2 (returned items) are painted DeepPink, and all other
                ' rows are reset to White.
                For Each row As DataGridViewRow In DataGridView1.Rows
                    'GRAN TOTAL FACTURA
                    TotalVenta += FormatRegion(row.Cells.Item(8).Value, 2)
                    'GRAND COSTO
                    TotalCosto += FormatRegion(row.Cells.Item(2).Value, 2)
                    If row.Cells.Item(2).Value < 0 Then
                        row.DefaultCellStyle.BackColor = Color.DeepPink
                    Else
                        row.DefaultCellStyle.BackColor = Color.White
                    End If
                Next

                ' The profit and margin arithmetic runs on the formatted text, which late binding
                ' converts back to numbers. For example, sale 150.00 and cost 100.00 give profit
                ' 50.00 and margin 50/100*100 = 50.00 percent. The margin is 0 when the cost is 0.
                ' The discount in TextBox4 starts at 0, so the net in TextBox5 starts equal to the
                ' sale total.
                TextBox3.Text = FormatNumber(TotalVenta.ToString, 2)
                TextBox10.Text = FormatNumber(TotalCosto.ToString, 2)
                TextBox11.Text = FormatNumber(TextBox3.Text - TextBox10.Text, 2)
                TextBox12.Text = IIf(TextBox10.Text = 0.0, FormatNumber("0", 2), FormatNumber(TextBox11.Text / TextBox10.Text * 100, 2))
                TextBox4.Text = FormatNumber(0, 2)
                TextBox5.Text = FormatNumber(TextBox3.Text - TextBox4.Text, 2)
                TextBox6.Text = ""
                TextBox7.Text = ""
                TextBox13.Text = ""
            Else
                TextBox3.Text = FormatNumber(0, 2)
                TextBox4.Text = FormatNumber(0, 2)
                TextBox5.Text = FormatNumber(0, 2)
                TextBox10.Text = FormatNumber(0, 2)
                TextBox11.Text = FormatNumber(0, 2)
                TextBox12.Text = FormatNumber(0, 2)
                TextBox6.Text = ""
                TextBox7.Text = ""
                TextBox13.Text = ""
            End If
        End If
    End Sub
    Private Sub DataGridView1_CellContextMenuStripChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContextMenuStripChanged

    End Sub

    Private Sub DataGridView1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
    End Sub
    ''' <summary>
    ''' F9, F10 and F8 pressed in the code box start the discount, final charge and return actions.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.F9
                dcto()
            Case Keys.F10
                cobrofinal()
            Case Keys.F8
                devolverprod()
        End Select
    End Sub
    ''' <summary>
    ''' Enter looks up the typed code in the product table. The code is left-padded with zeros to 10
    ''' characters, for example "123" becomes "0000000123". Backslashes are doubled and single
    ''' quotes doubled, and the result is URL-escaped before it is placed in the where clause. Any
    ''' exception, including productos(0) on an empty data list, is shown in a message box.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            Try
                e.Handled = True
                Dim Idemp As String = TextBox15.Text, Idcomp As String = TextBox16.Text
                TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=*" & "&where=and codidbasico='" & Uri.EscapeDataString(TextBox1.Text.PadLeft(10, "0").Replace("\", "\\").Replace("'", "''")) & "'")
                Dim respuesta As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)
                If respuesta.status = 100 Then
                    Dim procesar As Boolean = True
                    Dim q As Decimal
                    Dim productos As List(Of ProductosT) = respuesta.data
                    ' In return mode, the quantities in column 5 are summed over the grid rows
                    ' whose column 0 matches the product code. If a sale of 2 was already returned
                    ' with -2, the sum is 0 and the return is refused. The sale file is left
                    ' untouched.
                    If TextBox14.Text = "-1" Then
                        For Each row As DataGridViewRow In DataGridView1.Rows
                            If Val(row.Cells(0).Value) = productos(0).CodIdBasico Then
                                q += row.Cells(5).Value
                            End If
                        Next
                        If q > 0 Then
                            procesar = True
                        Else
                            MsgBox("PRODUCTO NO EXISTE EN LA FACTURA O YA LO DEVOLVIERON")
                            procesar = False
                            TextBox1.Focus()
                        End If

                    End If
                    If procesar = True Then
                        ' Price, cost and margin are multiplied by the sign in TextBox14, so a
                        ' return yields negative values, for example price 10 becomes -10.
                        Dim PrecioFinal As String = "", CodBarra As String, CodIdAmpliado As String, CodIdBasico As String, Descripcion As String, Costo As String, Ventas As String, Exis As String, Utilidad As String, familia As String

                        CodBarra = productos(0).CodBarra
                        CodIdBasico = productos(0).CodIdBasico
                        CodIdAmpliado = productos(0).CodIdAmpliado
                        Descripcion = productos(0).Descripcion
                        Ventas = FormatRegion(productos(0).PrecioVenta * TextBox14.Text, Cd)
                        Exis = FormatRegion(productos(0).Exis, Cd)
                        Costo = FormatRegion(productos(0).Costo * TextBox14.Text, Cd)
                        Utilidad = FormatRegion(productos(0).Margen * TextBox14.Text, 2)
                        familia = productos(0).Idfamilia
                        ' A found product shows its description on green and clears the code box
                        ' for the next scan. LlenarGrid then reloads the file and resets the sign
                        ' to 1.
                        TextBox9.Text = productos(0).Descripcion
                        System.Media.SystemSounds.Hand.Play()
                        TextBox1.Text = ""
                        TextBox1.Focus()
                        TextBox9.BackColor = Color.Green
                        TextBox9.ForeColor = Color.White
                        ''Cargar Grid
                        LlenarGrid()
                    End If
                Else
                    ' Any reply status other than 100 is reported as a product that was not found,
                    ' shown in red, and the code box keeps the typed code.
                    System.Media.SystemSounds.Exclamation.Play()
                    TextBox9.Text = "PRODUCTO NO ENCONTRADO"
                    TextBox9.BackColor = Color.Red
                    TextBox9.ForeColor = Color.White
                    TextBox1.Focus()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub


    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Sub Valorizado()

    End Sub
    Sub cargarPublicidad()
    End Sub

    ''' <summary>
    ''' Enter moves to the next control by sending Tab, and Escape closes the form.
    ''' </summary>
    Private Sub Ajustes_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = Convert.ToChar(Keys.Escape) Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' puedeCargar must be True before LlenarGrid, or that call returns without loading anything.
    ''' </summary>
    Private Sub Ajustes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        puedeCargar = False
        puedeCargar = True
        LlenarGrid()
        Limpiar()
    End Sub

    ''' <summary>
    ''' The timer keeps Button18 and Button15 enabled only while the grid has at least one row.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Button18.Enabled = DataGridView1.RowCount > 0
        Button15.Enabled = DataGridView1.RowCount > 0
    End Sub

    ''' <summary>
    ''' A new VtaActual value points LlenarGrid at a different .melmetec file, so the grid and
    ''' totals are rebuilt for that transaction.
    ''' </summary>
    Private Sub VtaActual_TextChanged(sender As Object, e As EventArgs) Handles VtaActual.TextChanged
        TextBox1.Focus()
        LlenarGrid()
    End Sub

    ''' <summary>
    ''' After confirmation, the transaction file is deleted. The reload then finds no file and shows
    ''' an empty grid with all totals at zero.
    ''' </summary>
    Private Sub Button6_Click_1(sender As Object, e As EventArgs)
        If MsgBox("DESEA VACIAR ESTA TRANSACCION", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = vbYes Then
            If System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec") Then
                System.IO.File.Delete(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
            End If
            System.Media.SystemSounds.Hand.Play()

            LlenarGrid()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Display boxes send focus back to TextBox1, so scanner input always lands in the code box.
    ''' </summary>
    Private Sub TextBox8_GotFocus(sender As Object, e As EventArgs)
        TextBox1.Focus()
    End Sub

    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox9_GotFocus(sender As Object, e As EventArgs)
        TextBox1.Focus()
    End Sub

    Private Sub TextBox9_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox3_GotFocus(sender As Object, e As EventArgs) Handles TextBox3.GotFocus
        TextBox1.Focus()
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub TextBox4_GotFocus(sender As Object, e As EventArgs) Handles TextBox4.GotFocus
        TextBox1.Focus()
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        ' Recomputes the net when the discount changes, treating an empty box as "0". For example,
        ' 150.00 minus 20.00 gives 130.00.
        TextBox5.Text = FormatNumber(IIf(TextBox3.Text = "", "0", TextBox3.Text) - IIf(TextBox4.Text = "", "0", TextBox4.Text), Cd)
    End Sub
End Class
