Option Compare Text
''' <summary>
''' A product search dialog that filters by typed text and by brand and family combos. It asks a
''' remote API for a match count and for one page of products, and shows the page in DataGridView1.
''' When CheckBox1 is on, it also shows the chosen product's stock per warehouse and its in-stock
''' serials. Typing restarts Timer1. After 400 ms in Tic it runs Pagineo then LlenarGrid and sets
''' Tic to -1, and only then do the CellEnter handlers load inventory and serials. Page state lives
''' in PagAct, rPa and CanPags, and each raw JSON reply goes through TextBox2. SELECCIONAR copies
''' the chosen row into prbu and closes the form.
''' </summary>
Public Class bprod
   
    ''' <summary>
    ''' Runs each time the form gains focus; writing prbu.Producto into the search box fires
    ''' TextChanged, which restarts the debounce timer and so reruns the search.
    ''' </summary>
    Private Sub bprod_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        TextBox1.Text = prbu.Producto
    End Sub
    Private Sub bprod_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.F10
                SELECCIONAR()
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    Private Sub bprod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With puedeCargar False, the SelectedIndexChanged events raised while the combos fill
        ' find Pagineo and LlenarGrid doing nothing, so no query runs against a half-filled combo.
        puedeCargar = False
        LlenarCombos(ComboBox5, TextBox2, "todos=<TODAS>&submit=registrox&correo=" & Comercio.correorep & "&tabla=PosUpc_marcas a&campos=idmarca as Id, concat('[',nombre,']') as Nombre&where= order by nombre", "")
        LlenarCombos(ComboBox6, TextBox2, "todos=<TODAS>&submit=registrox&correo=" & Comercio.correorep & "&tabla=PosUpvarios a&campos=IdVarios as Id,concat('[',upper(Item),']') as Nombre&where=and tipoitem=2 order by Nombre", "")
        puedeCargar = True
        ' Stops any pending debounce so a stray tick does not repeat the load-time query below.
        Timer1.Stop()
        PagAct.Text = 1
        ' Pagineo runs before LlenarGrid so CanPags is current before the paging buttons read it.
        Pagineo()
        LlenarGrid()
        TextBox1.Focus()
        ' Same show/hide logic as CheckBox1_CheckedChanged: 710 pixels leaves room for the stock
        ' and serial grids, and 581 hides them.
        If CheckBox1.Checked Then
            DataGridView2.Visible = CheckBox1.Checked
            DataGridView3.Visible = CheckBox1.Checked
            Label4.Visible = CheckBox1.Checked
            Me.Height = 710
        Else
            DataGridView2.Visible = CheckBox1.Checked
            DataGridView3.Visible = CheckBox1.Checked
            Label4.Visible = CheckBox1.Checked
            Me.Height = 581
        End If
    End Sub


    ''' <summary>
    ''' Counts the distinct matching products and turns the count into a page count; it must use the
    ''' same filter as LlenarGrid, or the page numbers will not match the pages fetched.
    ''' </summary>
    Sub Pagineo()
        Try
            If puedeCargar Then
                Dim filtro As String = ""
                ' SelectedItem is late-bound; if nothing is selected this throws, and the empty
                ' Catch ends the method with CanRegs and CanPags unchanged.
                If ComboBox6.SelectedItem.Id <> 0 Then
                    filtro &= " and IdFamilia =" & ComboBox6.SelectedItem.Id.ToString() & " "
                End If
                If ComboBox5.SelectedItem.Id <> 0 Then
                    filtro &= " and Marca=" & ComboBox5.SelectedItem.Id.ToString() & " "
                End If
                ' The search text is trimmed, its spaces become %, and it is wrapped in %, so "tor
                ' 10" becomes "%tor%10%": the words must appear in that order within the joined
                ' code, internal code, description and barcode. "and false or (...)" makes the
                ' outcome depend only on the bracketed group. Stocked items (escompuesto 0) need a
                ' movement row in the station's warehouse; escompuesto 9 items match without one.
                TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto b left join MelmeTecTxD a on a.IdCompany=b.IdCompany and a.CodIdBasico=b.CodIdBasico&campos=count(distinct b.CodIdBasico) as cant &where= and false or (b.IdCompany = " & Comercio.Id & " and b.estado=1 and ((b.escompuesto = 0 and a.IdAlm=" & Comercio.AlmacenVentaEstacion & ") or (b.escompuesto = 9)) " & filtro & " and concat(b.Codidbasico,b.codidampliado,b.descripcion,b.codbarra) like @buscar)&@buscar=" & Uri.EscapeDataString("%" & TextBox1.Text.Trim().Replace(" ", "%") & "%"))
                Dim Apiresp = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ApiResponse)(TextBox2.Text)
                If Apiresp.status = 100 Then
                    ' rPa holds the rows-per-page count, which LlenarGrid also uses for its limit
                    ' clause.
                    Dim rPa1 = CInt(rPa.Text)
                    ' The count comes back as a JSON token, so its quotes are stripped before the
                    ' number is used.
                    CanRegs.Text = Replace(Apiresp.data(0)("cant").ToString, """", "")
                    ' Ceiling division: 45 records at 20 per page gives Int(2.25) = 2, plus 1 for
                    ' the remainder = 3 pages; 40 records gives exactly 2.
                    CanPags.Text = Int(CanRegs.Text / rPa1) + IIf(CanRegs.Text / rPa1 - Int(CanRegs.Text / rPa1) > 0, 1, 0)
                Else
                    TextBox1.Focus()
                    DataGridView1.DataSource = Nothing
                End If
                ' When both run, LlenarGrid overwrites this label right after with the page range.
                Label2.Text = DataGridView1.RowCount.ToString & " Registro(s)"
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fetches one page of products for the grid, using the same filter as Pagineo.
    ''' </summary>
    Sub LlenarGrid()
        Try
            If puedeCargar Then
                Dim filtro As String = ""
                If ComboBox6.SelectedItem.Id <> 0 Then
                    filtro &= " and IdFamilia =" & ComboBox6.SelectedItem.Id.ToString() & " "
                End If
                If ComboBox5.SelectedItem.Id <> 0 Then
                    filtro &= " and Marca=" & ComboBox5.SelectedItem.Id.ToString() & " "
                End If

                ' The limit offset is (PagAct - 1) * rPa, so page 3 at 20 rows gives "limit
                ' 40,20". Cantidad is the sum of Cant times the transaction type's Inventario
                ' sign, truncated to 3 decimals. CantMin turns the fractional part into smaller
                ' units: 2.5 with CantP1 12 gives 0.5 * 12 = 6. PrecioMin is PrecioVenta2 /
                ' CantP1, and the Moneda2 columns multiply by FactorDolarCash.
                TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto b left join MelmeTecTxD a on a.IdCompany=b.IdCompany and a.CodIdBasico=b.CodIdBasico left join MelmeTecAlmacen c on a.IdCompany=c.IdCompany and a.IdAlm=c.IdAlm and a.IdAlm=" & Comercio.AlmacenVentaEstacion & "  left join MelmeTecTx d on a.Idtipotx=d.Idtipotx " &
                    "&campos=b.Codidbasico as Id,b.codidampliado as CodigoInterno,b.descripcion As Producto,b.codbarra as CodigoBarra,format(b.PrecioVenta," & Cd.ToString() & ") as PrecioBruto,format(b.PrecioVenta*" & Comercio.FactorDolarCash & "," & Cd.ToString() & ") as PrecioMoneda2," &
                    "truncate(round(sum(coalesce(a.Cant)*coalesce(d.Inventario)),3),3) as Cantidad,left(b.Medida,3) as Medida,format(b.PrecioVenta2/b.CantP1," & Cd.ToString() & ") as PrecioMin,format(b.PrecioVenta2/b.CantP1*" & Comercio.FactorDolarCash & "," & Cd.ToString() & ") as PrecioMinMoneda2,round((round(sum(coalesce(a.Cant)*coalesce(d.Inventario)),3)" &
                    "-truncate(round(sum(coalesce(a.Cant)*coalesce(d.Inventario)),3),0))*b.CantP1,0) as CantMin,left(b.UnidadP1,3) as UnidadP1," _
                    & "concat(b.CantP1,' ', left(b.UnidadP1,3),' x ',left(b.Medida,3)) as CantP1,if(b.escompuesto=0,'PRODUCTO','SERVICIO') as escompuesto" _
                    & "&where= and false or (b.IdCompany = " & Comercio.Id & " and b.estado=1 and ((b.escompuesto = 0 and a.IdAlm=" & Comercio.AlmacenVentaEstacion & ") or (b.escompuesto = 9)) " & filtro & " and concat(b.Codidbasico,b.codidampliado,b.descripcion,b.codbarra) like @buscar)" _
                    & " group by b.CodIdBasico, c.IdAlm order by Producto limit " & ((PagAct.Text - 1) * rPa.Text).ToString() & "," & rPa.Text & "&@buscar=" & Uri.EscapeDataString("%" & TextBox1.Text.Trim().Replace(" ", "%") & "%"))
                ' The reply is deserialized into ProductosB rows; the column indices below follow
                ' the order in which binding generates columns from ProductosB's properties, so
                ' reordering those properties changes which columns are hidden or coloured.
                Dim Apiresp = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ApiResponseProductos)(TextBox2.Text)
                Dim listResp As List(Of ProductosB)
                If Apiresp.status = 100 Then
                    listResp = Apiresp.data
                    DataGridView1.DataSource = (listResp)
                    If DataGridView1.RowCount > 0 Then
                        ' Hides the Id (column 0), which SELECCIONAR and LlenarInventario still
                        ' read by index.
                        DataGridView1.Columns(0).Visible = False
                        DataGridView1.Columns(3).Visible = False
                        DataGridView1.Columns(5).Visible = False
                        DataGridView1.Columns(7).Visible = False
                        DataGridView1.Columns(8).Visible = False
                        DataGridView1.Columns(9).Visible = False
                        DataGridView1.Columns(10).Visible = False
                        DataGridView1.Columns(11).Visible = False


                        DataGridView1.Columns(2).Width = 300

                        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopRight
                        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
                        DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopRight
                        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
                        DataGridView1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopRight
                        DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
                        DataGridView1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopRight
                        DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
                        DataGridView1.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopRight
                        DataGridView1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
                        DataGridView1.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopRight
                        DataGridView1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight

                        DataGridView1.Columns(4).DefaultCellStyle.BackColor = Color.AliceBlue
                        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.AliceBlue
                        DataGridView1.Columns(6).DefaultCellStyle.BackColor = Color.AliceBlue
                        DataGridView1.Columns(7).DefaultCellStyle.BackColor = Color.AliceBlue

                        DataGridView1.Columns(8).DefaultCellStyle.BackColor = Color.GreenYellow
                        DataGridView1.Columns(9).DefaultCellStyle.BackColor = Color.GreenYellow
                        DataGridView1.Columns(10).DefaultCellStyle.BackColor = Color.GreenYellow
                        DataGridView1.Columns(11).DefaultCellStyle.BackColor = Color.GreenYellow

                    End If
                    ' Making row 0 current fires DataGridView1_CellEnter; with no rows, Rows(0)
                    ' throws and the empty Catch skips the label update below.
                    DataGridView1.Rows(0).Selected = True
                    DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(1)

                Else
                    TextBox1.Focus()
                    DataGridView1.DataSource = Nothing
                End If
                ' Page 2 at 20 per page with 15 rows shown gives "Reg. 21 hasta el 35 Registro(s)
                ' de".
                Label2.Text = "Reg. " + ((PagAct.Text - 1) * rPa.Text + 1).ToString + " hasta el " + ((PagAct.Text - 1) * rPa.Text + DataGridView1.RowCount).ToString + " Registro(s) de"
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A new family filter changes the match count, so it restarts at page 1 and recounts before
    ''' fetching.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        PagAct.Text = 1
        Pagineo()
        LlenarGrid()
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        PagAct.Text = 1
        Pagineo()
        LlenarGrid()
    End Sub


    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        PagAct.Text = 1
        Pagineo()
        LlenarGrid()
    End Sub
    ''' <summary>
    ''' Loads the current product's stock in every warehouse into DataGridView2; it does nothing
    ''' unless the grid has rows and the stock panel is on.
    ''' </summary>
    Sub LlenarInventario()
        If DataGridView1.RowCount > 0 And CheckBox1.Checked Then
            ' The product code from hidden column 0 is placed directly in the where text.
            TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxD a inner join MelmeTecProducto b on a.IdCompany=b.IdCompany and a.CodIdBasico=b.CodIdBasico inner join MelmeTecAlmacen c on a.IdCompany=c.IdCompany and a.IdAlm=c.IdAlm inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx" &
            "&campos=c.IdAlm as Id, c.nombre as Almacen,round(sum(coalesce(a.Cant)*coalesce(d.Inventario)),3) as Cantidad " &
            "&where=and b.CodIdBasico='" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString & "' group by b.CodIdBasico, c.IdAlm")
            Dim Apistock = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ApiResponseStock)(TextBox2.Text)

            Dim CantG As Double = 0
            Dim CantL As Double = 0
            If Apistock.status = 100 Then
                Dim Stock As List(Of StockT) = Apistock.data
                DataGridView2.DataSource = (Stock)
                Dim i As Integer = 0
                For Each row As DataGridViewRow In DataGridView2.Rows
                    ' CantG totals every warehouse, while CantL totals only the station's sale
                    ' warehouse; SELECCIONAR checks CantL through TextBox3.
                    CantG += FormatRegion(row.Cells(2).Value, 3)
                    If Comercio.AlmacenVentaEstacion = row.Cells(0).Value Then
                        CantL += FormatRegion(row.Cells(2).Value, 3)
                        ' Making the station's warehouse row current fires
                        ' DataGridView2_CellEnter, which loads that warehouse's serials once Tic
                        ' is -1.
                        Me.DataGridView2.Rows(i).Selected = True
                        Me.DataGridView2.CurrentCell = DataGridView2.Rows(i).Cells(0)
                    End If
                    i += 1
                Next
            Else
                ' On a failed reply both detail grids are cleared and the totals below show 0.
                DataGridView2.DataSource = Nothing
                DataGridView3.DataSource = Nothing
            End If
            TextBox10.Text = CantG
            TextBox3.Text = CantL
        End If
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Lists the serials of the current product in the current warehouse whose net movement, the
    ''' sum of Cant times Inventario, is exactly 1. It needs a current row in both DataGridView1 and
    ''' DataGridView2.
    ''' </summary>
    Sub LlenarSeriales()
        TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a inner join MelmeTecTxC b on a.IdCompany = b.IdCompany inner join MelmeTecTxD c on b.IdCompany=c.IdCompany and b.Idtx=c.Idtx and b.Idtipotx=c.Idtipotx and b.IdEstacion = c.IdEstacion and a.CodIdBasico = c.CodIdBasico inner join MelmeTecTx d on b.Idtipotx = d.Idtipotx and d.Inventario <> 0 inner join MelmeTecAlmacen f on c.IdCompany = f.IdCompany and c.IdAlm = f.IdAlm" &
            "&campos=c.Seriales " &
            "&where=and c.CodIdBasico='" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString & "'  and c.IdAlm=" & DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(0).Value.ToString & " group by c.Seriales HAVING sum(c.Cant*d.Inventario)=1")
        Dim Apistock = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ApiResponseStockSeriales)(TextBox2.Text)

        If Apistock.status = 100 Then
            Dim Stock As List(Of StockTSeri) = Apistock.data
            DataGridView3.DataSource = (Stock)
        Else
            DataGridView3.DataSource = Nothing
        End If
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Debounce start: each keystroke resets the elapsed count to 0 and restarts Timer1, so the
    ''' search waits until typing pauses.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Tic.Text = 0
        TextBox1.Focus()
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Tic builds up elapsed milliseconds; with a 100 ms interval, four quiet ticks reach the
        ' 400 threshold.
        Tic.Text += Timer1.Interval
        TextBox1.Focus()
        ' Handles pending messages so keys typed meanwhile can fire TextChanged and reset Tic
        ' before the check below.
        Application.DoEvents()
        If Tic.Text >= 400 Then
            Timer1.Stop()
            PagAct.Text = 1
            Pagineo()
            LlenarGrid()
            ' -1 marks that a search has finished and turns on the CellEnter handlers. It is set
            ' after LlenarGrid, so the CellEnter that LlenarGrid fires still sees the old value,
            ' and inventory is loaded explicitly below.
            Tic.Text = -1
            ' Turning the checkbox on fires CheckedChanged, which shows the stock and serial grids
            ' before they are filled.
            CheckBox1.Checked = True
            LlenarInventario()
        End If
    End Sub

    ''' <summary>
    ''' Returns to the first page without recounting, since the filter has not changed.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        PagAct.Text = 1
        LlenarGrid()
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ' Steps back one page and stops at 1.
        If PagAct.Text - 1 <= 0 Then
            PagAct.Text = 1
        Else
            PagAct.Text = PagAct.Text - 1
        End If
        LlenarGrid()
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' Steps forward and stops at the last page: with PagAct 3 and CanPags 4, 4 >= 4 sets page
        ' 4. Math.Max keeps the page at 1 when CanPags is 0 or empty, since Val("") is 0.
        If PagAct.Text + 1 >= CanPags.Text Then
            PagAct.Text = Math.Max(1, Val(CanPags.Text))
        Else
            PagAct.Text = PagAct.Text + 1
        End If
        LlenarGrid()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        ' Jumps to the last page, or to 1 when no pages were counted.
        PagAct.Text = Math.Max(1, Val(CanPags.Text))
        LlenarGrid()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex > -1 Then
            SELECCIONAR()
        End If
    End Sub
    ''' <summary>
    ''' Ignored until the first search sets Tic to -1. With the stock panel off, both quantity boxes
    ''' take the grid's Cantidad (column 6), so SELECCIONAR's stock check still has a value.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If Tic.Text = -1 Then
            LlenarInventario()
            If Not CheckBox1.Checked Then
                TextBox3.Text = CStr(DataGridView1.Rows(e.RowIndex).Cells(6).Value)
                TextBox10.Text = CStr(DataGridView1.Rows(e.RowIndex).Cells(6).Value)
            End If
        End If
    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    ''' <summary>
    ''' Loads serials for the warehouse row just entered, but only after a search has finished.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        If Tic.Text = -1 Then
            LlenarSeriales()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SELECCIONAR()
    End Sub
    ''' <summary>
    ''' Returns the current row to the caller through prbu and closes the form, or leaves it open
    ''' with a message when a rule blocks the choice.
    ''' </summary>
    Sub SELECCIONAR()
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' A stocked item (escompuesto "PRODUCTO") is refused when checkventanega and mValE are
        ' both 0 and the local quantity is empty or at most 0. OrElse checks for empty text before
        ' the numeric comparison converts it.
        If Comercio.checkventanega = 0 And (TextBox3.Text = "" OrElse TextBox3.Text <= 0) And mValE = 0 And DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("escompuesto").Value.ToString = "PRODUCTO" Then
            MsgBox("SIN EXISTENCIA DEL PRODUCTO EN TU ALMACEN", MsgBoxStyle.Critical)
            TextBox1.Focus()
        Else
            ' The warehouse and serial checks apply only to stocked items with the stock panel on;
            ' services, or a hidden panel, use the plain copy in the last branch.
            If CheckBox1.Checked And DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("escompuesto").Value.ToString = "PRODUCTO" Then
                If mValE = 1 Then
                    ' If bpro is False, nothing is copied and the form stays open.
                    If bpro Then
                        prbu.CodigoInterno = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value.ToString
                        prbu.Producto = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString
                        prbu.Id = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString
                        prbu.CodigoBarra = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value.ToString
                        If mValE = 0 Then
                            If DataGridView3.RowCount > 0 And DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(0).Value IsNot Nothing Then
                                prbu.Serial = DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(0).Value.ToString
                                prbu.Id = DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(0).Value.ToString
                            Else
                                prbu.Serial = ""
                            End If
                        Else
                            prbu.Serial = ""
                        End If
                        Me.Close()
                    End If
                Else
                    ' Unless mValE is 1, the chosen warehouse must be the station's sale
                    ' warehouse; this reads DataGridView2's current row, so a warehouse row must
                    ' be current.
                    If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(0).Value <> Comercio.AlmacenVentaEstacion And mValE = 0 Then
                        MsgBox("ESTE ALMACEN NO ES SU ALMACEN DE VENTA", MsgBoxStyle.Critical)
                        TextBox1.Focus()
                    Else
                        If bpro Then
                            prbu.CodigoInterno = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value.ToString
                            prbu.Producto = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString
                            prbu.Id = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString
                            prbu.CodigoBarra = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value.ToString
                            If DataGridView3.RowCount > 0 Then
                                ' A non-empty serial in the current DataGridView3 row is returned;
                                ' otherwise Serial is left empty.
                                If DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(0).Value IsNot Nothing And Not DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(0).Value = "" Then
                                    prbu.Serial = DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(0).Value.ToString
                                    ' When a serial is chosen, prbu.Id holds the serial in place
                                    ' of the product code set above.
                                    prbu.Id = DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(0).Value.ToString
                                Else
                                    prbu.Serial = ""
                                End If
                            Else
                                prbu.Serial = ""
                            End If

                            Me.Close()
                        End If
                    End If
                End If

            Else
                ' Plain copy for services or a hidden stock panel: no serial, and the form always
                ' closes.
                prbu.CodigoInterno = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value.ToString
                prbu.Producto = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString
                prbu.Id = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString
                prbu.CodigoBarra = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value.ToString
                prbu.Serial = ""
                Me.Close()
            End If
        End If
    End Sub

    Private Sub DataGridView3_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick

    End Sub
    ''' <summary>
    ''' Double-clicking a serial chooses it, using the same rules as the Select button.
    ''' </summary>
    Private Sub DataGridView3_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        If e.RowIndex > -1 Then
            SELECCIONAR()
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Showing the panel enlarges the form to fit the stock and serial grids; Timer1_Tick switches
    ''' it on after each search.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            DataGridView2.Visible = CheckBox1.Checked
            DataGridView3.Visible = CheckBox1.Checked
            Label4.Visible = CheckBox1.Checked
            Me.Height = 710
        Else
            DataGridView2.Visible = CheckBox1.Checked
            DataGridView3.Visible = CheckBox1.Checked
            Label4.Visible = CheckBox1.Checked
            Me.Height = 581
        End If
    End Sub
End Class
