Option Compare Text
Imports Newtonsoft.Json
Public Class CambioPrecio

    ''' <summary>
    ''' The refresh button only re-runs the preview query; it changes no prices.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        LlenarGrid()
    End Sub
    ''' <summary>
    ''' Builds a preview of the new prices without saving anything. It sends a select to ApiRest
    ''' with the current filters and percentage, then binds the returned rows to the grid. Button13
    ''' runs the matching update and calls this again, so both must build the same filters and
    ''' search pattern.
    ''' </summary>
    Public Sub LlenarGrid()
        ' puedeCargar is false while the form loads. Selection changes raised while the combos are
        ' being filled therefore do nothing until ComboBox7 and ComboBox8 have values.
        If puedeCargar Then
            Dim complementar = ""
            Dim ElAjuste As String
            Dim ElPrecio As String
            ' An Id of 0 means no family filter. Each active filter is added as a further "and"
            ' clause after the fixed where text.
            If ComboBox6.SelectedItem.Id <> 0 Then
                complementar = " and IdFamilia =" & ComboBox6.SelectedItem.Id.ToString & " "
            End If
            If ComboBox5.SelectedItem.Id <> 0 Then
                complementar = complementar & " and Marca=" & ComboBox5.SelectedItem.Id.ToString & " "
            End If
            ' Option Compare Text makes these text comparisons case-insensitive.
            If ComboBox8.Text = "PRECIO DE VENTA" Then
                If ComboBox7.Text = "AUMENTAR" Then
                    ' With 10 in TextBox9 the factor is 1.1. AUMENTAR multiplies the price by 1.1,
                    ' and DISMINUIR divides by 1.1, so 100 becomes 90.91, not 90. The two undo
                    ' each other.
                    ElAjuste = "*" & formatbd(1 + TextBox9.Text / 100)
                Else
                    ElAjuste = "/" & formatbd(1 + TextBox9.Text / 100)
                End If
                ' MC is the new margin as a percentage of cost, and 0 when cost is 0. For cost 50,
                ' price 60 and +10%: PVC = 66 and MC = (66-50)*100/50 = 32. The search text is
                ' trimmed, has backslashes and quotes doubled, and has spaces replaced by "~". It
                ' is wrapped in "~" and URL-escaped, then matched against code, extended code,
                ' description and barcode joined together.
                TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=Codidbasico,descripcion As Producto,CostoNeto as Costo,Margen,PrecioVenta,round(if(CostoNeto=0,0,(Precioventa" & ElAjuste & "-CostoNeto)*100/CostoNeto),2) as MC,round(Precioventa" & ElAjuste & "," & Cd.ToString & ") as PVC&where=" & complementar & "and concat(Codidbasico,codidampliado,descripcion,codbarra) like '~" & Uri.EscapeDataString(TextBox1.Text.Trim.Replace("\", "\\").Replace("'", "''").Replace(" ", "~")) & "~'")

            Else
                ' In margin mode the new price comes only from CostoNeto and the percentage over
                ' 100. The current PrecioVenta and the direction combo are ignored.
                ElPrecio = "round(CostoNeto|CostoNeto*" & formatbd(TextBox9.Text / 100) & "," & Cd.ToString & ")"
                ' MC repeats the PVC expression, so the margin shown is computed from the rounded
                ' new price.
                ElAjuste = "round(if(CostoNeto=0,0,(round(CostoNeto|CostoNeto*" & formatbd(TextBox9.Text / 100) & "," & Cd.ToString & ")-CostoNeto)*100/CostoNeto),2)"

                TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=Codidbasico,descripcion As Producto,costo,Margen,PrecioVenta," & ElAjuste & " as MC," & ElPrecio & " as PVC&where=" & complementar & "and concat(Codidbasico,codidampliado,descripcion,codbarra) like '~" & Uri.EscapeDataString(TextBox1.Text.Trim.Replace("\", "\\").Replace("'", "''").Replace(" ", "~")) & "~'")
            End If

            ' TextBox2 holds the raw reply, and status 100 is treated as success. Any other status
            ' clears the grid.
            Dim Respu As ApiResponseProductosPrecios = JsonConvert.DeserializeObject(Of ApiResponseProductosPrecios)(TextBox2.Text)
            If Respu.status = 100 Then
                Dim precios As List(Of ProductosPreciosB) = Respu.data
                DataGridView1.DataSource = precios
                ' Setting widths and alignment up to index 6 needs the bound ProductosPreciosB
                ' list to produce at least seven columns.
                DataGridView1.Columns(0).Width = 100
                DataGridView1.Columns(2).Width = 80
                DataGridView1.Columns(3).Width = 80
                DataGridView1.Columns(4).Width = 80
                DataGridView1.Columns(5).Width = 80
                DataGridView1.Columns(6).Width = 80
                DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Else
                TextBox1.Focus()
                DataGridView1.DataSource = Nothing
            End If
            ' Button13 shows this count in its confirmation prompt.
            Label2.Text = DataGridView1.RowCount.ToString & " Registro(s)"
        End If
    End Sub

    Private Sub TextBox1_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles TextBox1.PreviewKeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Enter runs the search, and focus is put back in the search box for the next query.
            LlenarGrid()
            TextBox1.Focus()
        End If
    End Sub


    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Close()
    End Sub


    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        LlenarGrid()
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        LlenarGrid()
    End Sub

    Private Sub CambioPrecio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        ' Enter is swallowed and turned into a Tab, so it moves between fields. Escape closes the
        ' form.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = Convert.ToChar(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub CambioPrecio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The flag is cleared so that filling the combos cannot trigger LlenarGrid early.
        puedeCargar = False
        LlenarCombos(ComboBox5, TextBox2, "todos=<TODAS>&submit=registrox&correo=" & Comercio.correorep & "&tabla=PosUpc_marcas a&campos=idmarca as Id, concat('[',nombre,']') as Nombre&where= order by nombre", "")
        LlenarCombos(ComboBox6, TextBox2, "todos=<TODAS>&submit=registrox&correo=" & Comercio.correorep & "&tabla=PosUpvarios a&campos=IdVarios as Id,concat('[',upper(Item),']') as Nombre&where=and tipoitem=2 order by Nombre", "")

        ComboBox7.ValueMember = "Value"
        ComboBox7.DisplayMember = "Text"
        ' Add Items to the combobox
        ComboBox7.Items.Add(New ListItem(1, "AUMENTAR"))
        ComboBox7.Items.Add(New ListItem(2, "DISMINUIR"))
        ' These display texts are exactly what LlenarGrid and Button13 compare against, so
        ' renaming an item changes which formula is used.
        ComboBox7.Text = "AUMENTAR"
        ComboBox8.ValueMember = "Value"
        ComboBox8.DisplayMember = "Text"
        ' Add Items to the combobox
        ComboBox8.Items.Add(New ListItem(1, "PRECIO DE VENTA"))
        ComboBox8.Items.Add(New ListItem(2, "MARGEN DE GANANCIA"))
        ComboBox8.Text = "PRECIO DE VENTA"
        puedeCargar = True
        ' The grid is filled only after the flag is set again, giving one initial load with the
        ' defaults.
        LlenarGrid()
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Applies the price change shown in the preview to the products that match. It refuses a zero
    ''' percentage and refreshes the preview so the row count is current. After confirmation it
    ''' sends one update using the same filters, search pattern and formulas as LlenarGrid.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        If TextBox9.Text = 0 Then
            MsgBox("DEBE COLOCAR UN PORCENTAJE", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' This rebuilds LlenarGrid's filter clauses, now used by the update.
        Dim complemento = ""
        If ComboBox6.SelectedItem.Id <> 0 Then
            complemento = " and IdFamilia =" & ComboBox6.SelectedItem.Id.ToString & " "
        End If
        If ComboBox5.SelectedItem.Id <> 0 Then
            complemento = complemento & " and Marca=" & ComboBox5.SelectedItem.Id.ToString & " "
        End If

        LlenarGrid()

        Dim ElAjuste As String
        Dim ElPrecio As String
        ' DoEvents lets the refreshed grid and Label2 repaint before the modal prompt blocks the
        ' form.
        Application.DoEvents()
        If (MsgBox("DESEA MODIFICARLE EL PRECIO A " & Label2.Text, MsgBoxStyle.Critical + MsgBoxStyle.YesNo)) = MsgBoxResult.Yes Then
            If ComboBox8.Text = "PRECIO DE VENTA" Then
                If ComboBox7.Text = "AUMENTAR" Then
                    ElAjuste = "*" & formatbd(1 + TextBox9.Text / 100)
                Else
                    ElAjuste = "/" & formatbd(1 + TextBox9.Text / 100)
                End If

                ' Margen and PrecioVenta use the same factor as the preview's MC and PVC. The join
                ' takes b.valor from the PosUpvarios row with tipoitem 0 whose idvarios equals the
                ' product's Impuesto. That value is used to recompute precioneto and costo. Rows
                ' are limited to Comercio.Id.
                TextBox2.Text = ApiRest("submit=sqltransaccion&SERVER_NAME=" & UserActual.IdCompany.ToString & "&sql=update MelmeTecProducto a inner join PosUpvarios b on a.Idcompany=b.idcompany and b.tipoitem=0 and a.Impuesto=b.idvarios set  a.Margen=round(if(a.CostoNeto=0,0,(a.Precioventa" & ElAjuste & "-a.CostoNeto)*100/a.CostoNeto),2),a.PrecioVenta=round(a.Precioventa" & ElAjuste & "," & Cd.ToString & "),a.precioneto=round((a.Precioventa)/(1|b.valor)," & Cd.ToString & "),a.costo=round((a.costoneto)/(1|b.valor)," & Cd.ToString & ") where a.IdCompany=" & Comercio.Id.ToString & " " & complemento & " and concat(a.Codidbasico,a.codidampliado,a.descripcion,a.codbarra) like '~" & Uri.EscapeDataString(TextBox1.Text.Trim.Replace("\", "\\").Replace("'", "''").Replace(" ", "~")) & "~'")
            Else
                ' Unlike the preview, the percentage term is wrapped in parentheses. The new price
                ' is still built from CostoNeto and the percentage.
                ElPrecio = "round(a.CostoNeto|(a.CostoNeto*" & formatbd(TextBox9.Text / 100) & ")," & Cd.ToString & ")"

                TextBox2.Text = ApiRest("submit=sqltransaccion&SERVER_NAME=" & UserActual.IdCompany.ToString & "&sql=update MelmeTecProducto a inner join PosUpvarios b on a.Idcompany=b.idcompany and b.tipoitem=0 and a.Impuesto=b.idvarios set a.PrecioVenta=" & ElPrecio & ",a.Margen=round(if(a.CostoNeto=0,0,((a.PrecioVenta)-a.CostoNeto)/a.CostoNeto*100),2),a.precioneto=round((a.PrecioVenta)/(1|b.valor)," & Cd.ToString & "),a.costo=round((a.costoneto)/(1|b.valor)," & Cd.ToString & ") where a.IdCompany=" & Comercio.Id.ToString & " " & complemento & " and concat(a.Codidbasico,a.codidampliado,a.descripcion,a.codbarra) like '~" & Uri.EscapeDataString(TextBox1.Text.Trim.Replace("\", "\\").Replace("'", "''").Replace(" ", "~")) & "~'")
            End If

            Dim Respu As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(TextBox2.Text)
            If Respu.status = 100 Then
                ' On success the grid is reloaded, so it shows the saved prices. On failure the
                ' raw reply is shown.
                LlenarGrid()
            Else
                MsgBox("Error Al Guardar" & vbCr & TextBox2.Text, MsgBoxStyle.Information)
                TextBox1.Focus()
            End If
        End If
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        LlenarGrid()
    End Sub

    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged
        ' The direction combo only affects sale-price mode, so it is hidden in margin mode.
        If ComboBox8.Text = "PRECIO DE VENTA" Then
            Label26.Visible = True
            ComboBox7.Visible = True
        Else
            Label26.Visible = False
            ComboBox7.Visible = False
        End If
    End Sub

    Private Sub TextBox9_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox9.KeyUp
        SepDecVacios(e, TextBox9, 2)
    End Sub

    Private Sub TextBox9_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox9.KeyPress
        SepDec(e, TextBox9)
    End Sub

    Private Sub TextBox9_LostFocus1(sender As Object, e As EventArgs) Handles TextBox9.LostFocus
        ' The percentage is normalised to two decimals when the field loses focus.
        TextBox9.Text = FormatNumber(TextBox9.Text, 2)
    End Sub

    Private Sub TextBox9_TextChanged(sender As Object, e As EventArgs) Handles TextBox9.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' Any new search resets the percentage to 0. Button13 then refuses to run until a
        ' percentage is entered again.
        TextBox9.Text = 0
    End Sub
End Class
