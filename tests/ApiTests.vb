' The stand-in backend, reached through the program's own ApiRest and LlenarCombos.
Public Class ApiTests

    <Fact>
    Public Sub LlenarCombos_ListsTheWarehousesAfterTodos()
        Entrar()
        Using pantalla As New Form(), combo As New ComboBox(), respuesta As New TextBox()
            pantalla.Controls.Add(combo)
            LlenarCombos(combo, respuesta, "submit=registrox&todos=<TODOS>&correo=" & Correo & "&tabla=MelmeTecAlmacen a&campos=a.IdAlm as Id,a.Nombre as Nombre&where=order by a.IdAlm")
            Dim filas = combo.Items.Cast(Of CombosB)().Select(Function(c) c.Id & " " & c.Nombre).ToList()
            Assert.Equal({"0 <TODOS>", "1 SALA", "2 BODEGA"}, filas)
        End Using
    End Sub

    <Fact>
    Public Sub Tx_StoresHeaderLinesAndPaymentAndNumbersTheNext()
        Entrar()
        ' The server takes IdCompany from correo and sets Idtipotx, Idtx, IdEstacion and
        ' Fectxclient itself, ignoring these fields, so "COMPRA1" is never stored and the document
        ' is numbered by the server.
        Dim cabecera As New txC With {.IdCompany = Comercio.Id, .IdEstacion = Comercio.estacion, .Idtipotx = "7", .Idtx = "COMPRA1",
            .IdUser = UserActual.Login, .SubTotal = "20.00", .Dcto = "0", .Total = "20.00", .Items = "1", .Contado = "20.00", .Credito = "0",
            .Cobrado = "20.00", .IdCompanyUser = UserActual.IdCompany, .IdAlmO = "2", .IdAlmD = "2",
            .Fectxclient = "2026-1-2 3:4:5"}
        ' The line has no IdAlm, so the server copies the header's IdAlmO "2" into it, which the
        ' IdAlm assertion below checks.
        Dim linea As New ItemCompra With {.CodIdBasico = "0000000001", .Producto = "PRUEBA", .Costo = "10.00", .Precio = "12.00", .Cant = "2", .Total = "20.00"}
        Dim pago As New FormaPago With {.MontoPagar = "20.00", .Contado = "20.00", .Credito = "0.00", .Efectivo = "20.00", .Vuelto = "0.00", .Ok = True}
        Dim cuerpo As String = "submit=tx&correo=" & Correo & "&idcompanyuser=" & UserActual.IdCompany & "&login=" & UserActual.Login &
            "&cabecera=" & JsonConvert.SerializeObject(cabecera) & "&detalle=" & JsonConvert.SerializeObject({linea}) & "&fpago=" & JsonConvert.SerializeObject(pago)

        ' The same body is posted twice, and each save takes 1 + the largest Idtx for (company,
        ' type 7, station), so the expected 1 and 2 hold only when this station has no earlier
        ' type-7 documents.
        Dim primera As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(ApiRest(cuerpo))
        Dim segunda As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(ApiRest(cuerpo))

        Assert.Equal(100, primera.status)
        Assert.Equal("1", primera.data.ToString)
        Assert.Equal("2", segunda.data.ToString)
        Dim donde As String = "where Idtipotx=@p0 and Idtx=@p1 and IdEstacion=@p2"
        ' Filas binds 7, 1 and the station to @p0..@p2 in order, picking the first document;
        ' decimals are formatted with the invariant culture so the column's scale and the
        ' machine's culture don't change the compared text.
        Assert.Equal("20.00", CDec(Filas("MelmeTecTxC", "Total", donde, 7, 1, Comercio.estacion)(0)("Total")).ToString("0.00", CultureInfo.InvariantCulture))
        Dim lineas = Filas("MelmeTecTxD", "CodIdBasico,Cant,IdAlm", donde, 7, 1, Comercio.estacion)
        Assert.Equal(1, lineas.Count)
        Assert.Equal("2", CDec(lineas(0)("Cant")).ToString(CultureInfo.InvariantCulture))
        Assert.Equal("2", lineas(0)("IdAlm").ToString)
        Assert.Equal("20", CDec(Filas("MelmeTecTxP", "Efectivo", donde, 7, 1, Comercio.estacion)(0)("Efectivo")).ToString("0", CultureInfo.InvariantCulture))
    End Sub

    <Fact>
    Public Sub Sqltransaccion_ChangesARowAndABadQueryComesBackWithTheMessage()
        Entrar()
        ' The request's "@name=value" pairs become the statement's parameters @nombre, @empresa
        ' and @almacen, so the values never go into the SQL text.
        Dim cambio As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(ApiRest("submit=sqltransaccion&SERVER_NAME=1&sql=update MelmeTecAlmacen set Nombre=@nombre where IdCompany=@empresa and IdAlm=@almacen&@nombre=DEPOSITO&@empresa=1&@almacen=2"))
        Assert.Equal(100, cambio.status)
        Assert.Equal("DEPOSITO", Filas("MelmeTecAlmacen", "Nombre", "where IdCompany=@p0 and IdAlm=@p1", 1, 2)(0)("Nombre").ToString)

        ' MySQL rejects the unknown table, and Serve turns the MySqlException into status 102 with
        ' the driver's message, which names the table.
        Dim mala As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(ApiRest("submit=registrox&correo=" & Correo & "&tabla=MelmeTecNoExiste a&campos=a.*&where="))
        Assert.NotEqual(100, mala.status)
        Assert.Contains("MelmeTecNoExiste", mala.status_message)
    End Sub
End Class
