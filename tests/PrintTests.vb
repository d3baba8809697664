' Printing: reprints through PrintTx/ImpTx on both receipt paths, the drawn preview, the print
' station ImpComanda and the station settings Estaciones. Printers are scripts/printers.sh's queues.

Public Class PrintTests

    ''' <summary>
    ''' Each test printer queue writes what it receives to a .prn file in this folder, named after
    ''' the queue.
    ''' </summary>
    Public Const Impresoras As String = "/tmp/melmetec-printers/"

    ''' <summary>A sale of 2 GASEOSA at 1500 stored by the backend's tx verb; its number.</summary>
    Friend Shared Function Venta(ByVal tipo As String, ByVal estacion As String, ByVal pago As FormaPago) As String
        ' A fixed sale of 2 × 1500 = 3000, all exempt and paid in full, so the printed totals are
        ' known in advance.
        Dim cabecera As New txC With {.IdCompany = Comercio.Id, .IdEstacion = estacion, .Idtipotx = tipo, .IdUser = UserActual.Login,
            .SubTotal = "3000", .Dcto = "0", .Total = "3000", .Items = "1", .Contado = "3000", .Credito = "0", .Cobrado = "3000",
            .IdCompanyUser = UserActual.IdCompany, .IdAlmO = "1", .IdAlmD = "1", .excento = "3000", .imponible = "0", .impuesto = "0", .totalimp = "0"}
        Dim linea As New ItemCompra With {.CodIdBasico = "0000000001", .Producto = "GASEOSA COLA 1.5L", .Precio = "1500", .Cant = "2", .Total = "3000"}
        ' The amounts are overwritten so every caller's FormaPago matches the 3000 total. Only the
        ' payment kinds and references differ per test.
        pago.MontoPagar = "3000" : pago.Contado = "3000" : pago.Credito = "0"
        ' The payment travels as JSON in fpago, together with the header and the single line.
        Dim r As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(ApiRest("submit=tx&correo=" & Correo & "&idcompanyuser=" & UserActual.IdCompany &
            "&login=" & UserActual.Login & "&cabecera=" & JsonConvert.SerializeObject(cabecera) & "&detalle=" & JsonConvert.SerializeObject({linea}) & "&fpago=" & JsonConvert.SerializeObject(pago)))
        Assert.Equal(100, r.status)
        Return r.data.ToString
    End Function

    ''' <summary>What the queue's printer received once it holds texto (waits for CUPS).</summary>
    Public Shared Function Cola(ByVal impresora As String, ByVal texto As String) As String
        Dim contenido As String = ""
        ' Polls up to 100 times, 200 ms apart, about 20 seconds in all. It returns whatever the
        ' file holds then, so missing text fails in the caller's assert.
        For i = 1 To 100
            ' Latin-1 (code page 28591) maps each byte to one character, so printer control codes
            ' compare with Chr values.
            contenido = File.ReadAllText(Impresoras & impresora & ".prn", System.Text.Encoding.GetEncoding(28591))
            If contenido.Contains(texto) Then Exit For
            Esperar(200)
        Next
        Return contenido
    End Function

    ''' <summary>A pending kitchen order (Estatus 100) of 2 PIZZA for the print station.</summary>
    Private Shared Sub Comanda()
        ' Estatus 100 marks the order as pending, and the print station tests expect 200 once it
        ' is printed. The order's lines are a JSON array, escaped into the request.
        ApiRest("submit=sqltransaccion&SERVER_NAME=1&sql=insert into MelmeTecRESComandas (IdCompany, IdUbi, IdComanda, FectxClient, Estatus, Comanda, IdMesa, NombreCliente) values (@empresa, 1, 7, now(), 100, @comanda, 1, @cliente)&@empresa=1&@cliente=ANA&@comanda=" &
                Uri.EscapeDataString("[{""Cantidad"":""2"",""Descripcion"":""PIZZA"",""Nota"":""""}]"))
    End Sub

    Private Shared Sub Vaciar()
        ' Both queue files are emptied so Cola finds only what the current test printed.
        For Each impresora In {"MELMETEC_RAW", "MELMETEC_INV"}
            File.WriteAllText(Impresoras & impresora & ".prn", "")
        Next
    End Sub

    <Fact>
    Public Sub Reimprimir_GenericText_LlevaLineasTotalYPagosALaCola()
        Entrar()
        Vaciar()
        ' 1000 is paid in cash and 2000 with the third other payment kind, with reference PP-77.
        Dim idtx = Venta("2", Comercio.estacion, New FormaPago With {.Efectivo = "1000", .Vuelto = "0", .Tipo03 = "2000", .Tipo03D = "PP-77"})

        ' A reprint without preview goes to the company's receipt printer.
        PrintTx(Comercio.Id, "2", Comercio.estacion, idtx, False, Comercio.impboletafactura)

        Dim recibo = Cola("MELMETEC_RAW", "GRACIAS POR SU COMPRA")
        ' The raw receipt opens with an escape sequence, so text is checked as substrings, not
        ' whole lines.
        Assert.StartsWith(Chr(27) & "p0", recibo)
        Assert.Contains("AV. PRINCIPAL 123" & vbCrLf, recibo)
        Assert.Contains("001-001-01-" & idtx.PadLeft(8, "0"), recibo)
        Assert.Contains("GASEOSA COLA 1.5L" & vbCrLf & "2 x 1,500.00", recibo)
        ' This receipt is 40 columns wide. An 11-character caption and an 8-character amount leave
        ' 21 spaces between them.
        Assert.Contains("TOTAL PAGAR" & StrDup(40 - 11 - 8, " ") & "3,000.00", recibo)
        Assert.Contains(Chr(27) & Chr(29) & "a" & Chr(0), recibo)
        ' The third other payment kind: once, under its own caption.
        Assert.Single(Split(recibo, "PAYPAL").Skip(1))
        Assert.Contains("Ref.PP-77", recibo)
        ' Payment kinds with no amount are left off the receipt.
        Assert.DoesNotContain("ZELLE", recibo)
    End Sub

    <Fact>
    Public Sub Reimprimir_Bixolon_LlevaLineasYTotalAlSdk()
        Entrar()
        ' With the SDK printer type, the commands go to the file named in the app settings.
        ' Deleting the file first means the read sees only this receipt.
        Dim archivo = Path.GetFullPath(ConfigurationManager.AppSettings("BXLAPIArchivo"))
        File.Delete(archivo)
        EstacionActual.PrinterType = "Bixolon"
        ' A payment reference wider than the receipt prints whole, and the printer is still closed.
        Dim referencia = "VOUCHER 000123456789 AUT 654321"
        ' The card payment carries a reference longer than the receipt line.
        Dim idtx = Venta("1", Comercio.estacion, New FormaPago With {.Tarjeta = "3000", .TarjetaD = referencia})

        PrintTx(Comercio.Id, "1", Comercio.estacion, idtx, False, Comercio.impboletafactura)

        Dim recibo = File.ReadAllText(archivo)
        Assert.StartsWith("[PrinterOpen 2 ]", recibo)
        Assert.Contains("Ref." & referencia & Environment.NewLine, recibo)
        Assert.Contains("GASEOSA COLA 1.5L" & Environment.NewLine & "2 x 1,500.00", recibo)
        ' This receipt is 33 columns wide. "TOTAL" takes 5 and the amount 8, leaving 20 spaces.
        Assert.Contains("TOTAL" & StrDup(33 - 5 - 8, " ") & "3,000.00", recibo)
        ' The receipt must finish by cutting, ejecting, ending the transaction and closing the
        ' printer, each on its own line.
        Assert.EndsWith(String.Join(Environment.NewLine, {"[CutPaper]", "[PaperEject 1]", "[TransactionEnd]", "[PrinterClose]", ""}), recibo)
    End Sub

    <Fact>
    Public Sub Reimprimir_GenericText_TotalImpuestoYReferenciaLarga()
        Entrar()
        Vaciar()
        Dim referencia = "TRANSFERENCIA BANCO ESTADO 000123456789"
        Dim idtx = Venta("2", Comercio.estacion, New FormaPago With {.Tarjeta = "3000", .TarjetaD = referencia})
        ' The stored header is changed after saving so the receipt shows tax: 2608.7 taxable plus
        ' 391.3 tax make 3000.
        ApiRest("submit=sqltransaccion&SERVER_NAME=1&sql=update MelmeTecTxC set excento=0, imponible=2608.7, impuesto=391.3, totalimp=3000 where Idtipotx=2 and Idtx=@idtx and IdEstacion=@estacion&@idtx=" & idtx & "&@estacion=" & Uri.EscapeDataString(Comercio.estacion))

        PrintTx(Comercio.Id, "2", Comercio.estacion, idtx, False, Comercio.impboletafactura)

        Dim recibo = Cola("MELMETEC_RAW", "GRACIAS POR SU COMPRA")
        ' 40 columns less 14 for the caption and 6 for "391.30" leave 20 spaces.
        Assert.Contains("TOTAL IMPUESTO" & StrDup(40 - 14 - 6, " ") & "391.30" & vbCrLf, recibo)
        Assert.Contains("Ref." & referencia & vbCrLf, recibo)
    End Sub

    <Fact>
    Public Sub Reimprimir_MovimientoDeCaja_VaALaImpresoraDeCaja()
        Entrar()
        ' Receipts on MELMETEC_INV, cash movements on MELMETEC_RAW (the reference rows' impmovcaja).
        EstacionActual.impboletafactura = "MELMETEC_INV" : Comercio.impboletafactura = "MELMETEC_INV"
        Vaciar()
        ' Type 4 is the cash entry whose printer this test checks.
        Dim entrada = Venta("4", Comercio.estacion, New FormaPago With {.Efectivo = "3000", .Vuelto = "0"})
        ' The print station's raw receipt.
        PrintTx(Comercio.Id, "4", Comercio.estacion, entrada, False, Comercio.impboletafactura)
        Assert.Contains("GASEOSA COLA 1.5L", Cola("MELMETEC_RAW", "GASEOSA COLA 1.5L"))

        ' The reprint screen opened on a boleta, then asked for the cash entry without preview.
        Dim boleta = Venta("1", Comercio.estacion, New FormaPago With {.Efectivo = "3000", .Vuelto = "0"})
        ' ImpTx is answered with type 4 and the entry's number, preview off, then Button17. So the
        ' reprint screen opened for a boleta prints the cash entry instead.
        Using d As New Dialogos()
            d.Al(Of ImpTx)(Sub(f)
                               CboValorDB(f.ComboBox1, "4")
                               f.TextBox17.Text = entrada
                               f.CheckBox1.Checked = False
                               f.Button17.PerformClick()
                           End Sub)
            PrintTx(Comercio.Id, "1", Comercio.estacion, boleta, True, "")
        End Using
        ' Finding the PostScript header on MELMETEC_RAW shows the cash entry went to the cash
        ' movement printer, not the receipt printer.
        Assert.Contains("%!PS", Cola("MELMETEC_RAW", "%!PS"))
    End Sub

    <Fact>
    Public Sub Reimprimir_SinImpresoraAsignada_DejaElProgramaAbierto()
        Entrar()
        ' Neither the station nor the company has a receipt printer.
        EstacionActual.impboletafactura = "" : Comercio.impboletafactura = ""
        Dim idtx = Venta("1", Comercio.estacion, New FormaPago With {.Efectivo = "3000", .Vuelto = "0"})
        Dim menu = Global.MelmeTec.My.MyProject.Forms.menuDios
        menu.Show()

        PrintTx(Comercio.Id, "1", Comercio.estacion, idtx, False, "")

        ' The menu must still be visible after printing with no printer. Its state is read before
        ' it is disposed.
        Dim abierto = menu.Visible
        menu.Dispose()
        Assert.True(abierto)
    End Sub

    <Fact>
    Public Sub Reimprimir_NumeroInexistenteLoAvisa()
        Entrar()
        Using d As New Dialogos()
            ' Closing ImpTx at once lets PrintTx return after its not-found message.
            d.Al(Of ImpTx)(Sub(f) f.Close())
            ' 999999 is taken to match no sale in the test data.
            PrintTx(Comercio.Id, "2", Comercio.estacion, "999999", False, Comercio.impboletafactura)
            Assert.Equal({"DOCUMENTO NO ENCONTRADO"}, d.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub VistaPrevia_DibujaElDocumento()
        Entrar()
        Dim idtx = Venta("1", Comercio.estacion, New FormaPago With {.Efectivo = "3000", .Vuelto = "0"})
        Dim oscuros As Integer = -1
        Using d As New Dialogos()
            d.Al(Of ImpTx)(Sub(f) f.Button17.PerformClick())
            d.Al(Of PrintPreviewDialog)(Sub(p)
                                            ' A PreviewPrintController renders the pages to images
                                            ' instead of a printer, so the first page can be
                                            ' inspected.
                                            Dim controlador As New PreviewPrintController()
                                            p.Document.PrintController = controlador
                                            p.Document.Print()
                                            Using pagina As New Bitmap(controlador.GetPreviewPageInfo()(0).Image)
                                                oscuros = 0
                                                ' Every second pixel in each direction is sampled.
                                                ' More than 200 dark samples means the document was
                                                ' drawn.
                                                For x = 0 To pagina.Width - 1 Step 2
                                                    For y = 0 To pagina.Height - 1 Step 2
                                                        If pagina.GetPixel(x, y).GetBrightness < 0.5 Then oscuros += 1
                                                    Next
                                                Next
                                            End Using
                                            p.Close()
                                        End Sub)
            PrintTx(Comercio.Id, "1", Comercio.estacion, idtx, True, "")
        End Using
        Assert.True(oscuros > 200, "página en blanco: " & oscuros)
    End Sub

    <Fact>
    Public Sub BuscarEImprimir_DevuelveUnProgramaUsable()
        Entrar()
        Dim idtx = Venta("1", Comercio.estacion, New FormaPago With {.Efectivo = "3000", .Vuelto = "0"})
        Dim menu = Global.MelmeTec.My.MyProject.Forms.menuDios
        menu.Show()
        Using d As New Dialogos()
            d.Al(Of ImpTx)(Sub(f)
                               f.CheckBox1.Checked = False
                               f.Button17.PerformClick()
                           End Sub)
            PrintTx(Comercio.Id, "1", Comercio.estacion, idtx, True, "")
        End Using
        ' The menu must be enabled again after the search-and-print screen closes.
        Dim usable = menu.Enabled
        menu.Dispose()
        Assert.True(usable)
    End Sub

    <Fact>
    Public Sub EstacionDeImpresion_ImprimeComandaYFacturaEnviadas()
        Entrar(tipoestacion:="500")
        Vaciar()
        Comanda()
        ' Register station ESTACION-100 is given this station as its receipt printer, so its sale
        ' is printed by the print station.
        ApiRest("submit=sqltransaccion&SERVER_NAME=1&sql=update MelmeTecCompanyEstacion set impboletafactura=@token where token=@caja&@caja=ESTACION-100&@token=" & Comercio.estacion)
        Dim idtx = Venta("1", "ESTACION-100", New FormaPago With {.Efectivo = "3000", .Vuelto = "0"})
        Dim estacion = Global.MelmeTec.My.MyProject.Forms.ImpComanda
        estacion.Show()
        estacion.CheckBox1.Checked = False
        ' The sale's text reaches the queue first, then the order's PostScript page. Waiting for
        ' both gives the station time to print them before it is closed.
        Cola("MELMETEC_RAW", "GASEOSA COLA 1.5L")
        Dim recibo = Cola("MELMETEC_RAW", "%!PS")
        estacion.Close()
        estacion.Dispose()

        Assert.Contains("%!PS", recibo)
        Assert.Contains("GASEOSA COLA 1.5L", recibo)
        ' Both the order and the sale are marked 200 once printed.
        Assert.Equal("200", Filas("MelmeTecRESComandas", "Estatus", "where IdComanda=@p0", 7)(0)("Estatus").ToString)
        Assert.Equal("200", Filas("MelmeTecTxC", "impfactura", "where Idtipotx=@p0 and Idtx=@p1 and IdEstacion=@p2", 1, idtx, "ESTACION-100")(0)("impfactura").ToString)
    End Sub

    <Fact>
    Public Sub EstacionDeImpresion_ImprimeLaComandaTrasUnaVistaPrevia()
        Entrar(tipoestacion:="500")
        Vaciar()
        Comanda()
        Dim estacion = Global.MelmeTec.My.MyProject.Forms.ImpComanda
        estacion.Show()
        Using d As New Dialogos()
            Dim vista = False
            d.Al(Of PrintPreviewDialog)(Sub(p)
                                            vista = True
                                            p.Close()
                                        End Sub)
            ' OnKeyDown is protected, so it is invoked by reflection to deliver F9. That opens the
            ' preview caught above.
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(estacion, {New KeyEventArgs(Keys.F9)})
            Assert.True(vista)
        End Using
        ' The order is still printed after the preview and marked 200.
        estacion.CheckBox1.Checked = False
        Dim impreso = Cola("MELMETEC_RAW", "%!PS")
        estacion.Close()

        Assert.Contains("%!PS", impreso)
        Assert.Equal("200", Filas("MelmeTecRESComandas", "Estatus", "where IdComanda=@p0", 7)(0)("Estatus").ToString)
    End Sub

    <Fact>
    Public Sub Estaciones_GuardaLaImpresoraQueUsaLaSiguienteImpresion()
        Entrar(tipoestacion:="500")
        Vaciar()
        Dim estacion = Global.MelmeTec.My.MyProject.Forms.ImpComanda
        estacion.Show()
        Using d As New Dialogos()
            d.Al(Of Estaciones)(Sub(f)
                                    ' The printer and two footer lines are entered in the settings
                                    ' screen and saved with Button1.
                                    f.ComboBox2.Text = "MELMETEC_INV"
                                    f.TextBox4.Text = "VUELVA PRONTO" & vbCrLf & "CHAO"
                                    f.Button1.PerformClick()
                                    f.Close()
                                End Sub)
            ' Button9 on the print station opens Estaciones.
            estacion.Button9.PerformClick()
            Assert.Equal({"ESTACION SERVIDOR IMPRESION GUARDADA"}, d.Mensajes)
        End Using
        estacion.Close()
        estacion.Dispose()
        Dim fila = Filas("MelmeTecCompanyEstacion", "impboletafactura,piefactura", "where token=@p0", Comercio.estacion)(0)
        ' The footer is stored as JSON, one array element per line.
        Assert.Equal("{""pfactura"": [""VUELVA PRONTO"", ""CHAO""]}", fila("piefactura").ToString)
        ' The saved printer is also applied to the running session.
        Assert.Equal("MELMETEC_INV", EstacionActual.impboletafactura)

        Dim idtx = Venta("2", Comercio.estacion, New FormaPago With {.Efectivo = "3000", .Vuelto = "0"})
        PrintTx(Comercio.Id, "2", Comercio.estacion, idtx, False, Comercio.impboletafactura)
        ' The next receipt goes to the new printer and carries the footer lines, each followed by
        ' CRLF.
        Assert.Contains("VUELVA PRONTO" & vbCrLf & "CHAO" & vbCrLf, Cola("MELMETEC_INV", "CHAO"))
    End Sub
End Class
