' Label stations: EtqCompras (type 400) and EtqProdExt (type 420), their labels and the bar code encoders.

Public Class LabelTests

    ''' <summary>A purchase (Idtipotx 7) of the product on this station; its number.</summary>
    Private Shared Function Compra(ByVal codigo As String, ByVal descripcion As String, ByVal cant As String) As String
        ' Type 7 with one line. Costo, Precio and Total are sent as given, and the labels below
        ' show other prices.
        Dim cabecera As New txC With {.IdCompany = Comercio.Id, .IdEstacion = Comercio.estacion, .Idtipotx = "7", .IdUser = UserActual.Login,
            .Items = "1", .IdCompanyUser = UserActual.IdCompany, .IdAlmO = "1", .IdAlmD = "1"}
        Dim linea As New ItemCompra With {.CodIdBasico = codigo, .Producto = descripcion, .Costo = "800", .Precio = "800", .Cant = cant, .Total = "2400"}
        ' This is the same tx request as in the other test files, with the single line sent as a
        ' one-element array and no payment.
        Dim r As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(ApiRest("submit=tx&correo=" & Correo & "&idcompanyuser=" & UserActual.IdCompany &
            "&login=" & UserActual.Login & "&cabecera=" & JsonConvert.SerializeObject(cabecera) & "&detalle=" & JsonConvert.SerializeObject({linea}) & "&fpago="))
        Return r.data.ToString
    End Function

    ''' <summary>EtqCompras as a user runs it: the purchase found, its labels previewed, then (cola) printed on the queue.</summary>
    Private Shared Function Etiquetar(ByVal idtx As String, ByVal filas As List(Of EArticulo), ByVal cola As Boolean) As Etiquetas
        ' Preview is set first so the first press of Button1 opens a preview, which the
        ' PrintPreviewDialog handler catches.
        EstacionActual.impinventario = "VISTA PREVIA"
        Dim hoja As Etiquetas = Nothing
        Using d As New Dialogos()
            d.Al(Of EtqCompras)(Sub(f)
                                    ' The station is chosen, then the document number. Button17
                                    ' finds the purchase and fills the grid, whose rows are
                                    ' EArticulo.
                                    CboValorDB(f.ComboBox2, Comercio.estacion)
                                    f.TextBox17.Text = idtx
                                    f.Button17.PerformClick()
                                    ' The rows are copied out before printing so the caller can
                                    ' still check them after the screen closes.
                                    filas.AddRange(f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, EArticulo)))
                                    f.Button1.PerformClick()
                                    ' Switching to the queue between presses makes the second
                                    ' press print instead of preview.
                                    EstacionActual.impinventario = "MELMETEC_INV"
                                    If cola Then f.Button1.PerformClick()
                                    f.Close()
                                End Sub)
            d.Al(Of PrintPreviewDialog)(Sub(p)
                                            ' The preview's document is the Etiquetas built from
                                            ' the rows. Keeping it lets the test read its lines.
                                            hoja = CType(p.Document, Etiquetas)
                                            p.Close()
                                        End Sub)
            ' The screen is shown modally here, and the handlers above run as it and its preview
            ' open.
            Using pantalla As New EtqCompras()
                pantalla.ShowDialog()
            End Using
        End Using
        Return hoja
    End Function

    <Fact>
    Public Sub EtqCompras_TresUnidadesDanUnaFilaYTresEtiquetasEAN13EnLaCola()
        Entrar(tipoestacion:="400")
        Dim idtx = Compra("0000000002", "ARROZ GRADO 1 1KG", "3")
        ' The queue file is emptied so the page count read later comes only from this print.
        File.WriteAllText(PrintTests.Impresoras & "MELMETEC_INV.prn", "")
        Dim filas As New List(Of EArticulo)
        Dim hoja = Etiquetar(idtx, filas, True)

        Dim fila = Assert.Single(filas)
        ' Three units make one row: 3 pieces at 1200 for 3600 (3 × 1200), with the product's bar
        ' code as Upc.
        Assert.Equal({"1", "7800000000023", "ARROZ GRADO 1 1KG", "3", "1200", "3600"}, {fila.Numero, fila.Upc, fila.Descripcion, fila.Piezas, fila.Precio, fila.Importe}.Select(Function(v) CStr(v)))
        Assert.Equal(3, hoja.Lineas.Count)
        ' There is one label per piece. Each begins with the name, the price with thousands
        ' separator, and the EAN-13 encoding of the first twelve digits of the bar code.
        Assert.All(hoja.Lineas, Sub(l) Assert.Equal({"ARROZ GRADO 1 1KG", "1,200.00", BarCodes.CodifyEAN13("780000000002")}, l.Take(3)))
        ' Three pages reached the queue, one per label.
        Assert.Contains("%%Pages: 3", PrintTests.Cola("MELMETEC_INV", "%%Pages:"))
    End Sub

    <Fact>
    Public Sub EtqCompras_ProductoSinCodigoDeBarrasLlevaCode128DeSuCodigo()
        Entrar(tipoestacion:="400")
        Dim filas As New List(Of EArticulo)
        Dim hoja = Etiquetar(Compra("0000000004", "SERVICIO DE ENTREGA", "1"), filas, False)

        ' A product without a bar code falls back to its own code as Upc.
        Assert.Equal("0000000004", Assert.Single(filas).Upc)
        ' The third field of its label holds the Code 128 encoding of that code.
        Assert.Equal(BarCodes.CodifyCode128("0000000004"), Assert.Single(hoja.Lineas)(2))
    End Sub

    <Fact>
    Public Sub EtqProdExt_ProductoBuscadoDaUnaEtiquetaPorPieza()
        Entrar(tipoestacion:="420")
        EstacionActual.impinventario = "VISTA PREVIA"
        Dim filas As New List(Of EArticulo)
        Dim hoja As Etiquetas = Nothing
        Using d As New Dialogos()
            d.Al(Of EtqProdExt)(Sub(f)
                                    ' Two pieces are set before searching. Button3 opens the
                                    ' product search that the bprod handler answers.
                                    f.NumericUpDown1.Value = 2
                                    f.Button3.PerformClick()
                                    filas.AddRange(f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, EArticulo)))
                                    f.Button1.PerformClick()
                                    f.Close()
                                End Sub)
            d.Al(Of bprod)(Sub(f)
                               ' The first row is picked, ARROZ, as in the other search tests.
                               f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(1)
                               f.Button1.PerformClick()
                           End Sub)
            d.Al(Of PrintPreviewDialog)(Sub(p)
                                            hoja = CType(p.Document, Etiquetas)
                                            p.Close()
                                        End Sub)
            Using pantalla As New EtqProdExt()
                pantalla.ShowDialog()
            End Using
        End Using

        Dim fila = Assert.Single(filas)
        Assert.Equal({"7800000000023", "ARROZ GRADO 1 1KG", "2"}, {fila.Upc, fila.Descripcion, CStr(fila.Piezas)})
        ' Two pieces give two labels.
        Assert.Equal(2, hoja.Lineas.Count)
    End Sub

    <Fact>
    Public Sub CBEncoder_CodificaEntradasConocidas()
        ' Code 39 wraps the text in asterisks.
        Assert.Equal("*ABC123*", BarCodes.CodifyCode39("ABC123"))
        ' These fixed outputs pin each encoder, so any change to a mapping fails here.
        Assert.Equal("7FKBMDO*fghijd+", BarCodes.CodifyEAN13("750123456789"))
        Assert.Equal(ChrW(210) & ",Br" & ChrW(211), BarCodes.CodifyCode128("1234"))
        Assert.Equal(ChrW(&H2C6) & "AB" & ChrW(&H2020) & ChrW(&H160), BarCodes.codigo128B("AB"))
        Assert.Equal(ChrW(&H2021) & "AB" & ChrW(&H2026) & ChrW(&H160), BarCodes.codigo128A("AB"))
        ' "ab" has the code B check value 95: still code B, lowercase kept.
        Assert.Equal(ChrW(&H2C6) & "ab" & ChrW(&HC8) & ChrW(&H160), BarCodes.codigo128B("ab"))
        ' code128 gives the same result as CodifyCode128 for this all-digit input.
        Assert.Equal(ChrW(210) & ",Br" & ChrW(211), BarCodes.code128("1234"))
    End Sub

    <Fact>
    Public Sub CodifyEAN13_RechazaMasDeDoceDigitos()
        ' The encoder takes twelve digits. Thirteen throw a plain Exception with the message Bad
        ' length.
        Assert.Equal("Bad length", Assert.Throws(Of Exception)(Function() BarCodes.CodifyEAN13("7800000000011")).Message)
    End Sub
End Class
