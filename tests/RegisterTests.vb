' Register screens: cash in and out with Cobro, the register's close, the money flow, the stock
' ledger, the price change, returns and the cash count (Arqueo), behind the licence with the
' register opened from menuDios.

Public Class RegisterTests
    Implements IDisposable

    ''' <summary>
    ''' The main menu form, taken from the project's default form instance and shown in the
    ''' constructor. Dispose closes it, so the next test's constructor gets a fresh instance from
    ''' the same property.
    ''' </summary>
    Private ReadOnly menu As menuDios

    ''' <summary>
    ''' xUnit builds a new instance of this class for every Fact. Each test therefore starts from a
    ''' reset backend, a logged-in session, the menu shown and the register opened, and the 1100 ms
    ''' wait lets at least one one-second tick of the register timer run.
    ''' </summary>
    Public Sub New()
        ' This runs before the menu is touched, so the menu is opened over the reference rows and
        ' the session that Entrar has just loaded.
        Entrar()
        menu = Global.MelmeTec.My.MyProject.Forms.menuDios
        menu.Show()
        ' This opens the register. The later menu buttons (Button12, Button34, Button37, Button67
        ' and the others) are used on the assumption that the register is open.
        menu.Button36.PerformClick()
        ' Principal's timer switches the register's buttons once a second.
        Esperar(1100)
    End Sub

    ''' <summary>
    ''' This closes every open form and then disposes the menu. A test that leaves a screen or
    ''' dialog open therefore does not leak it into the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied into a list first, because closing a form removes it from
        ' Application.OpenForms while the loop is still walking it.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        menu.Dispose()
    End Sub

    ''' <summary>
    ''' This returns the one open form of type T. Single throws if the screen did not open or is
    ''' open twice, so the calling test fails at that point.
    ''' </summary>
    Private Function Abierta(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ''' <summary>A key as the form's KeyDown path (KeyPreview) or a control's KeyPress gets it.</summary>
    Private Sub Tecla(ByVal control As Control, ByVal tecla As Keys)
        ' OnKeyDown is protected, so it is invoked through reflection to raise KeyDown on the
        ' given control. Called on a form, this reaches the form's own key handler, which is how
        ' F8, F9 and F10 are pressed in these tests.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New KeyEventArgs(tecla)})
    End Sub

    Private Sub Caracter(ByVal control As Control, ByVal c As Char)
        ' This raises KeyPress the same way. Callers pass ChrW(13) to act as the Enter key in a
        ' box.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New KeyPressEventArgs(c)})
    End Sub

    ''' <summary>A cash movement of the type through EntSalcaja (Button34), paid in Cobro by pagar.</summary>
    Private Function Movimiento(ByVal tipo As String, ByVal monto As Double, ByVal pagar As Action(Of Cobro), Optional ByVal motivo As String = "FONDO") As List(Of String)
        ' Button34 opens the cash in/out screen. Callers use type "4" for money in and "5" for
        ' money out. The reason defaults to "FONDO".
        menu.Button34.PerformClick()
        Dim ent = Abierta(Of EntSalcaja)()
        ent.ComboBox2.SelectedValue = tipo
        ent.ComboBox1.Text = motivo
        ' The amount is written as FormatNumber with Cd, in the same format the screens show
        ' numbers.
        ent.TextBox3.Text = FormatNumber(monto, Cd)
        Using d As New Dialogos()
            ' The Cobro answer is queued before Button15 is clicked, because the click blocks
            ' inside the modal Cobro until the payment dialog closes. Only the Dialogos timer can
            ' act on that dialog while the click is blocked. The message texts collected meanwhile
            ' are returned.
            d.Al(Of Cobro)(pagar)
            ent.Button15.PerformClick()
            Return d.Mensajes
        End Using
    End Function

    ''' <summary>A document stored as another screen stores it (submit=tx), with lines and no payment.</summary>
    Private Function Documento(ByVal tipo As String, ByVal total As String, ByVal lineas As String) As String
        ' The header is raw JSON built by concatenation, so tipo and total must contain no quotes.
        ' Total doubles as SubTotal with a discount of 0, and the origin and destination
        ' warehouses are both "1".
        Dim cabecera = "{""IdCompany"":""1"",""IdEstacion"":""" & Comercio.estacion & """,""Idtipotx"":""" & tipo & """,""SubTotal"":""" & total & """,""Dcto"":""0"",""Total"":""" & total & """,""tasa"":""1"",""IdAlmO"":""1"",""IdAlmD"":""1""}"
        ' The request sends an empty fpago, so the document is stored without any payment lines.
        Dim r = JObject.Parse(ApiRest("submit=tx&correo=" & Correo & "&idcompanyuser=1&login=admin&cabecera=" & cabecera & "&detalle=" & lineas & "&fpago="))
        ' Status "100" is the backend's success code, the same one Filas checks. The data field is
        ' the new document's number, which callers reuse as the parent of a return.
        Assert.Equal("100", r("status").ToString)
        Return r("data").ToString
    End Function

    <Fact>
    Public Sub EntradaDeCaja_ApareceEnElCierreYEnElDesgloseMultiMoneda()
        ' The 1000 is paid exactly as 600 in cash (TextBox2) plus 400 by card (TextBox3), so no
        ' change is due. The reason contains &, + and =, which must reach the stored row
        ' unaltered.
        Dim mensajes = Movimiento("4", 1000, Sub(f)
                                                 f.TextBox2.Text = FormatNumber(600, Cd)
                                                 f.TextBox3.Text = FormatNumber(400, Cd)
                                                 f.TextBox4.Text = "VOUCHER 7"
                                                 f.Button1.PerformClick()
                                             End Sub, "FONDO & CAMBIO 1+1=2")
        Assert.Equal({"TRANSACCION GUARDADA"}, mensajes)
        Assert.Equal("FONDO & CAMBIO 1+1=2", Filas("MelmeTecTxC", "motivo", "where Idtipotx=@p0", 4)(0)("motivo").ToString)
        ' Filas returns the fields in the order they are listed here. The expected array therefore
        ' reads Caja, MontoPagar 1000, Efectivo 600, Vuelto 0 (600 + 400 = 1000), Tarjeta 400 and
        ' the voucher text.
        Dim pago = Filas("MelmeTecTxP", "Caja,MontoPagar,Efectivo,Vuelto,Tarjeta,TarjetaD", "where Idtipotx=@p0", 4)(0)
        Assert.Equal({"2", "1000", "600", "0", "400", "VOUCHER 7"}, pago.Values.Select(Function(v) v.ToString).ToArray)

        ' Button12 opens the register close screen, which lists the one movement saved above.
        menu.Button12.PerformClick()
        Dim cierre = Abierta(Of CajaCierre)()
        Assert.Equal(1, cierre.DataGridView1.RowCount)
        ' The same single payment is read back as a total of 1000 in two boxes, with 600 of cash
        ' and 400 of card in the two boxes below.
        Assert.Equal(FormatNumber(1000, Cd), cierre.TextBox18.Text)
        Assert.Equal(FormatNumber(1000, Cd), cierre.TextBox6.Text)
        Assert.Equal(FormatNumber(600, Cd), cierre.TextBox8.Text)
        Assert.Equal(FormatNumber(400, Cd), cierre.TextBox7.Text)
        ' The card and cheque column headers are taken from Comercio's labels, not from fixed
        ' text.
        Assert.Equal({Comercio.LitTarjeta, Comercio.LitCheque}, {cierre.DataGridView1.Columns("Tarjetas").HeaderText, cierre.DataGridView1.Columns("Cheques").HeaderText})
        ' The per-type breakdown holds one entry per payment type used. Its amounts are
        ' unformatted strings such as "600".
        Dim divisas = CType(cierre.DataGridView3.DataSource, List(Of CJADIV))
        Assert.Equal("600", divisas.Single(Function(x) x.Tipo = "EFECTIVO").Monto)
        Assert.Equal("400", divisas.Single(Function(x) x.Tipo = "TARJETA").Monto)
        ' F9 lists again with the chosen filters: cash out only leaves the cash in out.
        cierre.ComboBox1.SelectedValue = "5"
        Using d As New Dialogos()
            Tecla(cierre, Keys.F9)
            Assert.Equal({"No hay Registros para mostrar"}, d.Mensajes)
        End Using
        ' The refused filter also empties the grid, not only the message.
        Assert.Equal(0, cierre.DataGridView1.RowCount)
    End Sub

    <Fact>
    Public Sub Cobro_PagadoSeDesechaYElProgramaSigue()
        ' The Cobro is captured from inside the dialog action, so that it can be checked after
        ' Movimiento has returned.
        Dim cobro As Cobro = Nothing
        Movimiento("4", 1000, Sub(f)
                                  cobro = f
                                  f.Button1.PerformClick()
                              End Sub)
        ' After a completed payment the Cobro is disposed. Forcing a collection and waiting for
        ' finalizers makes any finalization of that dialog run now, and the close screen is then
        ' opened to show that the program still works afterwards.
        Assert.True(cobro.IsDisposed)
        GC.Collect()
        GC.WaitForPendingFinalizers()
        menu.Button12.PerformClick()
        Assert.Equal(1, Abierta(Of CajaCierre)().DataGridView1.RowCount)
    End Sub

    <Fact>
    Public Sub CerrarCaja_DejaLaEstacionSinCaja()
        ' No answers are queued, so both the close confirmation and the success box are answered
        ' with their first button.
        Using d As New Dialogos()
            menu.Button12.PerformClick()
            Dim cierre = Abierta(Of CajaCierre)()
            cierre.Button37.PerformClick()
            ' Skip keeps only the last two texts, so any message boxes shown earlier do not affect
            ' the check.
            Assert.Equal({"ESTA SEGURO DE CERRAR LA CAJA", "CAJA CERRADA CON EXITO"}, d.Mensajes.Skip(d.Mensajes.Count - 2))
            Assert.True(cierre.IsDisposed)
        End Using
        ' Closing writes "0" to the station's CajaActual in the backend and also in
        ' Comercio.CajaActual, so the two must agree.
        Assert.Equal("0", Filas("MelmeTecCompanyEstacion", "CajaActual", "where token=@p0", Comercio.estacion)(0)("CajaActual").ToString)
        Assert.Equal("0", Comercio.CajaActual.ToString)
    End Sub

    ''' <summary>A close that the backend refuses is not reported as done and leaves the register open.</summary>
    <Fact>
    Public Sub CerrarCaja_RechazadoPorElServidorNoCierra()
        ' The open register's number is read before anything is attempted, so it can be compared
        ' once the close has failed.
        Dim caja = Comercio.CajaActual
        ' The trigger makes every update of the station table fail with the text 'sin cierre'.
        ' That is the update a close performs, and the error text is expected in the last message
        ' box.
        ApiRest("submit=sqltransaccion&sql=create trigger sin_cierre before update on MelmeTecCompanyEstacion for each row signal sqlstate '45000' set message_text='sin cierre'")
        Using d As New Dialogos()
            menu.Button12.PerformClick()
            Dim cierre = Abierta(Of CajaCierre)()
            cierre.Button37.PerformClick()
            Assert.DoesNotContain("CAJA CERRADA CON EXITO", d.Mensajes)
            Assert.Contains("sin cierre", d.Mensajes.Last())
            ' A failed close leaves the close screen open, whereas a successful close disposes it.
            Assert.False(cierre.IsDisposed)
        End Using
        Assert.Equal(caja, Comercio.CajaActual)
        Assert.NotEqual("0", caja)
    End Sub

    <Fact>
    Public Sub EntSalcaja_RechazaMotivoVacioYFechaFutura()
        ' The screen is driven by hand here, rather than through Movimiento, because its save must
        ' be refused twice and no Cobro may open.
        menu.Button34.PerformClick()
        Dim ent = Abierta(Of EntSalcaja)()
        ent.ComboBox2.SelectedValue = "5"
        ent.TextBox3.Text = FormatNumber(50, Cd)
        Using d As New Dialogos()
            ' The first save has an amount but no reason. The second, pressed as F10, has a reason
            ' but tomorrow's date. Each is refused with its own message, and no type-5 row is
            ' stored.
            ent.Button15.PerformClick()
            ent.ComboBox1.Text = "RETIRO"
            ent.DesdeFec.Value = Now.AddDays(1)
            Tecla(ent, Keys.F10)
            Assert.Equal({"ESCRIBA O SELECCIONE UN MOTIVO", "LA FECHA NO PUEDE SER MAYOR A HOY"}, d.Mensajes)
        End Using
        Assert.Empty(Filas("MelmeTecTxC", "Idtx", "where Idtipotx=@p0", 5))
    End Sub

    <Fact>
    Public Sub Cobro_RechazaUnPagoCortoYCancelarNoGuarda()
        ' 500 + 499.99 = 999.99, which is short of 1000, so Button1 is refused. Button2 then
        ' cancels the payment, so nothing is saved and CierreVtafinal.Ok stays False.
        Dim mensajes = Movimiento("4", 1000, Sub(f)
                                                 f.TextBox2.Text = FormatNumber(500, Cd)
                                                 f.TextBox7.Text = FormatNumber(499.99, Cd)
                                                 f.Button1.PerformClick()
                                                 f.Button2.PerformClick()
                                             End Sub)
        Assert.Equal({"EL PAGO NO CUBRE EL MONTO A PAGAR"}, mensajes)
        Assert.Empty(Filas("MelmeTecTxC", "Idtx", "where Idtipotx=@p0", 4))
        Assert.False(CierreVtafinal.Ok)
    End Sub

    <Fact>
    Public Sub EstadoResultado_FiltradoPorTipoListaSoloEseTipo()
        ' One movement in of 1000 and one out of 300 give two rows and a net 1000 − 300 = 700.
        ' Money out counts as negative.
        Movimiento("4", 1000, Sub(f) f.Button1.PerformClick())
        Movimiento("5", 300, Sub(f) f.Button1.PerformClick(), "RETIRO")
        menu.Button67.PerformClick()
        Dim flujo = Abierta(Of EstadoResultado)()
        Assert.Equal(2, flujo.DataGridView1.RowCount)
        Assert.Equal(FormatNumber(700, Cd), flujo.TotalTx.Text)

        ' Button17 lists again with type "5". Column 3 of the single remaining row holds the type,
        ' and both totals become −300.
        flujo.ComboBox1.SelectedValue = "5"
        flujo.Button17.PerformClick()
        Assert.Equal(1, flujo.DataGridView1.RowCount)
        Assert.Equal("5", flujo.DataGridView1.Rows(0).Cells(3).Value)
        Assert.Equal(FormatNumber(-300, Cd), flujo.TotalTx.Text)
        Assert.Equal(FormatNumber(-300, Cd), flujo.TotalEfectivo.Text)
    End Sub

    <Fact>
    Public Sub InvMov_MuestraElStockMovidoPorUnDocumentoYFiltraTipoYAlmacen()
        ' The type-10 document adds 5 units of product 1. CTomas and Movimientos show "5.000" with
        ' three decimals. IFin 35 is the opening 10 + 20 units plus these 5.
        Documento("10", "5000", "[{""CodIdBasico"":""0000000001"",""Producto"":""GASEOSA COLA 1.5L"",""Precio"":""1500"",""Cant"":""5"",""Total"":""7500"",""Costo"":""5000""}]")
        menu.Button68.PerformClick()
        Dim kardex = Abierta(Of InvMov)()
        Dim filas = CType(kardex.DataGridView1.DataSource, List(Of txMovInvB))
        Assert.Equal("0000000001", filas.Single().CodIdBasico)
        Assert.Equal({"5.000", "5.000", "35"}, {filas(0).CTomas, filas(0).Movimientos, filas(0).IFin})

        Using d As New Dialogos()
            ' Type "1" has no rows, and type "10" in warehouse "2" has none either, because the
            ' document used warehouse 1. Each refused listing shows one message.
            kardex.ComboBox1.SelectedValue = "1"
            kardex.Button17.PerformClick()
            kardex.ComboBox1.SelectedValue = "10"
            kardex.ComboBox2.SelectedValue = "2"
            kardex.Button17.PerformClick()
            Assert.Equal({"No hay Registros para mostrar", "No hay Registros para mostrar"}, d.Mensajes)
        End Using
        kardex.ComboBox2.SelectedValue = "1"
        kardex.Button17.PerformClick()
        Assert.Equal(1, kardex.DataGridView1.RowCount)
    End Sub

    <Fact>
    Public Sub CambioPrecio_SubeUnDiezPorCientoSoloLaFamilia()
        ' Button1 opens the price change. Family "2" is chosen, and the first Button13 click, made
        ' without a percentage, is refused.
        menu.Button1.PerformClick()
        Dim precios = Abierta(Of CambioPrecio)()
        precios.ComboBox6.SelectedValue = "2"
        Using d As New Dialogos()
            precios.Button13.PerformClick()
            precios.TextBox9.Text = "10"
            precios.Button13.PerformClick()
            Assert.Equal({"DEBE COLOCAR UN PORCENTAJE", "DESEA MODIFICARLE EL PRECIO A 1 Registro(s)"}, d.Mensajes)
        End Using
        Dim pv = Filas("MelmeTecProducto", "CodIdBasico,PrecioVenta", "order by CodIdBasico").ToDictionary(Function(r) r("CodIdBasico").ToString, Function(r) r("PrecioVenta").ToString)
        ' Only the second product changes, and 1320 is 1200 raised by 10%. The other three prices
        ' stay as they were.
        Assert.Equal({"1500", "1320", "9000", "2000"}, pv.Values.ToArray)
    End Sub

    <Fact>
    Public Sub Devolucion_GuardaParteDeUnaVentaConSuPadreYNoDevuelveMasDeLoVendido()
        ' The new description is URL-escaped, so its & is not read as a separator of the request.
        ' The test then checks that the return stores the product's current description.
        ApiRest("submit=sqltransaccion&SERVER_NAME=1&sql=update MelmeTecProducto set Descripcion=@d where CodIdBasico=@p&@p=0000000001&@d=" & Uri.EscapeDataString("GASEOSA COLA & LIMON"))
        ' The sale is 3 units at 1500, for a total of 4500.
        Dim venta = Documento("1", "4500", "[{""CodIdBasico"":""0000000001"",""Producto"":""GASEOSA COLA 1.5L"",""Precio"":""1500"",""Cant"":""3"",""Total"":""4500"",""Costo"":""3000""}]")
        ' Button37 opens the return screen, which starts on document type "1". F9 loads the sale
        ' by station and number.
        menu.Button37.PerformClick()
        Dim dev = Abierta(Of Devolucion)()
        Assert.Equal("1", dev.ComboBox1.SelectedValue)
        dev.ComboBox2.SelectedValue = Comercio.estacion
        dev.TextBox17.Text = venta
        Tecla(dev, Keys.F9)
        Assert.Equal(1, dev.DataGridView1.RowCount)
        Using d As New Dialogos()
            ' Each pass types 1 and Enter, adding one unit. Two units at 1500 make 3000.
            For i = 1 To 2
                dev.TextBox20.Text = "1"
                Caracter(dev.TextBox20, ChrW(13))
            Next
            Assert.Equal(FormatNumber(3000, Cd), dev.TextBox24.Text)
            ' The payment is queued before F10. The return is stored as type 3, pointing to the
            ' sale through the three parent fields, with 2 units and 3000 paid.
            d.Al(Of Cobro)(Sub(f) f.Button1.PerformClick())
            Tecla(dev, Keys.F10)

            Dim cab = Filas("MelmeTecTxC", "IdtipotxPadre,IdtxPadre,IdEstacionPadre,Total,IdAlmO", "where Idtipotx=@p0", 3)(0)
            Assert.Equal({"1", venta, Comercio.estacion, "3000", "1"}, cab.Values.Select(Function(v) v.ToString).ToArray)
            Assert.Equal("2", Filas("MelmeTecTxD", "sum(Cant) as n", "where Idtipotx=@p0", 3)(0)("n").ToString)
            Assert.Equal("GASEOSA COLA & LIMON", Filas("MelmeTecTxD", "Descripcion", "where Idtipotx=@p0", 3)(0)("Descripcion").ToString)
            Assert.Equal("3000", Filas("MelmeTecTxP", "MontoPagar", "where Idtipotx=@p0", 3)(0)("MontoPagar").ToString)
            Assert.Equal(2, dev.DataGridView4.RowCount)

            ' The sold line again: only the unit not yet returned, at the line's price; then nothing more.
            dev.Button4.PerformClick()
            dev.TextBox20.Text = "1"
            Caracter(dev.TextBox20, ChrW(13))
            ' Button4 adds back only 3 − 2 = 1 unit at 1500. The extra unit typed after it is
            ' refused, and this is the only message shown since the save.
            Assert.Equal({"PRODUCTO YA DEVUELTA LA CANTIDAD MAXIMA EN ESTA DEVOLUCION"}, d.Mensajes)
            Assert.Equal({"1", "1500"}, {dev.DataGridView3.Rows(0).Cells(4).Value, dev.DataGridView3.Rows(0).Cells(5).Value})
            Assert.Equal(1, dev.DataGridView3.RowCount)
        End Using
        ' F8 clears the screen: the grid empties and the document number box can be typed in
        ' again.
        Tecla(dev, Keys.F8)
        Assert.Equal(0, dev.DataGridView1.RowCount)
        Assert.True(dev.TextBox17.Enabled)
    End Sub

    <Fact>
    Public Sub Devolucion_DevolverTodoDevuelveLoVendido()
        ' Units, a weighed product (1.75 kg) and a line of millions.
        Dim venta = Documento("1", "4143706.78", "[{""CodIdBasico"":""0000000001"",""Producto"":""GASEOSA COLA 1.5L"",""Precio"":""1500"",""Cant"":""3"",""Total"":""4500"",""Costo"":""3000""}," &
                              "{""CodIdBasico"":""0000000003"",""Producto"":""QUESO GAUDA"",""Precio"":""9000"",""Cant"":""1.75"",""Total"":""15750"",""Costo"":""10500""}," &
                              "{""CodIdBasico"":""0000000004"",""Producto"":""SERVICIO DE ENTREGA"",""Precio"":""4123456.78"",""Cant"":""1"",""Total"":""4123456.78"",""Costo"":""0""}]")
        menu.Button37.PerformClick()
        Dim dev = Abierta(Of Devolucion)()
        dev.ComboBox2.SelectedValue = Comercio.estacion
        dev.TextBox17.Text = venta
        ' Button17 loads the document, in place of F9, and Button2 returns every line.
        dev.Button17.PerformClick()
        dev.Button2.PerformClick()
        Dim lineas = CType(dev.DataGridView3.DataSource, List(Of CajaVenta))
        Assert.Equal(5.75, lineas.Sum(Function(l) CDbl(l.Cant)))
        Assert.Equal(FormatNumber(4143706.78, Cd), dev.TextBox26.Text)
        Assert.Equal(FormatNumber(13500, Cd), dev.TextBox23.Text)
    End Sub

    <Fact>
    Public Sub Devolucion_UnProductoPesadoSeDevuelveYSeQuitaHastaLoQueQueda()
        ' The sale is 0.5 kg at 9000, for a total of 4500.
        Dim venta = Documento("1", "4500", "[{""CodIdBasico"":""0000000003"",""Producto"":""QUESO GAUDA"",""Precio"":""9000"",""Cant"":""0.5"",""Total"":""4500"",""Costo"":""3000""}]")
        menu.Button37.PerformClick()
        Dim dev = Abierta(Of Devolucion)()
        dev.ComboBox2.SelectedValue = Comercio.estacion
        dev.TextBox17.Text = venta
        dev.Button17.PerformClick()
        Using d As New Dialogos()
            ' 600 g of the 500 sold, then 400 g, then 100 g taken out again ("Devolver / Quitar").
            For Each gramos In {"600", "400", "100"}
                ' Each weight is answered in the Pesada dialog by typing the grams and pressing
                ' Enter. The third pass first presses Button1 to take the weight out instead of
                ' returning it.
                d.Al(Of Pesada)(Sub(f)
                                    f.TextBox1.Text = gramos
                                    Tecla(f.TextBox1, Keys.Enter)
                                End Sub)
                If gramos = "100" Then dev.Button1.PerformClick()
                dev.TextBox20.Text = "3"
                Caracter(dev.TextBox20, ChrW(13))
            Next
            ' The sold line: what is left of it.
            dev.Button4.PerformClick()
            Assert.Equal({"PRODUCTO YA DEVUELTA LA CANTIDAD MAXIMA EN ESTA DEVOLUCION"}, d.Mensajes)
        End Using
        Dim lineas = CType(dev.DataGridView3.DataSource, List(Of CajaVenta))
        ' No 0.6 appears, so the 600 g did not become a line. The sold line's remaining 0.2 is 0.5
        ' − 0.4 + 0.1.
        Assert.Equal({0.2, -0.1, 0.4}, lineas.Select(Function(l) CDbl(l.Cant)).ToArray)
        Assert.Equal(FormatNumber(4500, Cd), dev.TextBox26.Text)
    End Sub

    <Fact>
    Public Sub Arqueo_DevuelveLaSumaDeLoContado()
        Using d As New Dialogos()
            ' The count is queued before ArqueoYA opens the dialog. 250 + 50.5 = 300.5 appears
            ' both as the amount to pay and as the amount counted.
            d.Al(Of Arqueo)(Sub(f)
                                f.TextBox1.Text = FormatNumber(250, Cd)
                                f.TextBox4.Text = FormatNumber(50.5, Cd)
                                f.Button1.PerformClick()
                            End Sub)
            Dim arqueo = ArqueoYA()
            Assert.True(arqueo.Ok)
            Assert.Equal({FormatNumber(300.5, Cd), FormatNumber(300.5, Cd), FormatNumber(250, Cd), FormatNumber(50.5, Cd)}, {arqueo.MontoPagar, arqueo.Contado, arqueo.Efectivo, arqueo.Tipo01})
        End Using
    End Sub
End Class
