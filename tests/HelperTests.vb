' Helpers of Module1 that no screen calls yet: fetching a pending order, the price list file and
' the CSV export.

Public Class HelperTests

    ''' <summary>Saves a document of type tipo at this station through the tx verb; returns its number.</summary>
    Private Shared Function Guardar(tipo As String, ParamArray lineas As ItemCompra()) As String
        ' The header is filled from the session that Entrar loads, so Guardar only works after
        ' Entrar. Items carries the line count as text, so two lines give "2". Origin and
        ' destination warehouse are both "1".
        Dim cabecera As New txC With {.IdCompany = Comercio.Id, .IdEstacion = Comercio.estacion, .Idtipotx = tipo, .IdUser = UserActual.Login,
            .IdCompanyUser = UserActual.IdCompany, .IdAlmO = "1", .IdAlmD = "1", .Items = lineas.Length.ToString}
        ' The whole document goes in one form-encoded request: header and lines are serialized to
        ' JSON and appended, and fpago is sent empty, so no payment is attached.
        Dim respuesta As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(ApiRest("submit=tx&correo=" & Correo & "&idcompanyuser=" & UserActual.IdCompany &
            "&login=" & UserActual.Login & "&cabecera=" & JsonConvert.SerializeObject(cabecera) & "&detalle=" & JsonConvert.SerializeObject(lineas) & "&fpago="))
        ' Status 100 is the backend's success answer. Any other status fails the calling test here
        ' instead of later with a missing number.
        Assert.Equal(100, respuesta.status)
        ' data holds the new document's number, which the tests type into search boxes.
        Return respuesta.data.ToString
    End Function

    <Fact>
    Public Sub Tpedido_ReturnsTheLinesOfTheChosenDocument()
        ' Logging in first gives Comercio and UserActual the station and user that Guardar and
        ' Tpedido read.
        Entrar()
        ' Type 22 with two lines. The second has a fractional quantity, 0.5 at 9000 for 4500, so
        ' decimals must survive the round trip.
        Dim numero As String = Guardar("22", New ItemCompra With {.CodIdBasico = "0000000001", .Producto = "GASEOSA COLA 1.5L", .Precio = "1500", .Cant = "2", .Total = "3000"},
                                       New ItemCompra With {.CodIdBasico = "0000000003", .Producto = "QUESO GAUDA", .Precio = "9000", .Cant = "0.5", .Total = "4500"})
        Dim lineas As List(Of txD2)
        ' Dialogos runs the handler on the modal Mesontraer that Tpedido opens instead of waiting
        ' for a user, so it must be registered before Tpedido is called.
        Using d As New Dialogos()
            d.Al(Of Mesontraer)(Sub(f)
                                    ' Document type, station and number pick the document, and
                                    ' Button1 loads it. Tpedido then returns the lines of what was
                                    ' loaded.
                                    f.ComboBox1.SelectedValue = "22"
                                    f.ComboBox2.SelectedValue = Comercio.estacion
                                    f.TextBox1.Text = numero
                                    f.Button1.PerformClick()
                                End Sub)
            lineas = Tpedido()
        End Using
        ' Each line is checked as code, quantity and bar code. The saved lines carried no bar
        ' code, so the bar codes come from the products.
        Assert.Equal({"0000000001 2 7800000000016", "0000000003 0.5 7800000000030"},
                     lineas.Select(Function(l) l.CodIdBasico & " " & l.Cant & " " & l.CodBarra))
        ' The product name is carried through as well, read here from the second line.
        Assert.Equal("QUESO GAUDA", lineas(1).Producto)
    End Sub

    <Fact>
    Public Sub Tpedido_SaysDocumentNotFoundAndComesBackEmptyOnCancel()
        Entrar()
        Dim lineas As List(Of txD2)
        Using d As New Dialogos()
            d.Al(Of Mesontraer)(Sub(f)
                                    ' Number 99 is taken to match no document. Button1 searches,
                                    ' which raises the not-found message, and Button2 cancels the
                                    ' screen.
                                    f.TextBox1.Text = "99"
                                    f.Button1.PerformClick()
                                    f.Button2.PerformClick()
                                End Sub)
            lineas = Tpedido()
            ' Dialogos collects the message instead of showing it, and it must be the only one.
            Assert.Equal({"DOCUMENTO NO ENCONTRADO"}, d.Mensajes)
        End Using
        ' Cancelling must give an empty list, not Nothing, so a caller can iterate the result
        ' directly.
        Assert.Empty(lineas)
    End Sub

    <Fact>
    Public Sub DescargarLP_WritesEachProductWithItsStock()
        Entrar()
        ' A document of 2 units of product 0000000001 is saved first, so the exported stock
        ' reflects a movement made in this test.
        Guardar("1", New ItemCompra With {.CodIdBasico = "0000000001", .Cant = "2"})
        ' descargarLP writes lp.melmetec beside the executable. The test reads it from there and
        ' deletes it so a later run starts without it.
        Dim archivo As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "lp.melmetec")
        descargarLP()
        ' The file holds one JSON object per line, one per product, in the order of the expected
        ' list.
        Dim lista = File.ReadAllLines(archivo).Select(Function(l) JsonConvert.DeserializeObject(Of ListaPrecio)(l)).ToList()
        File.Delete(archivo)
        ' Exis is written with three decimals and PorKilo as a caption. Product 0000000003 is sold
        ' by weight, and 0000000004 has zero stock but is still listed.
        Assert.Equal({"0000000001 28.000 POR UNIDAD", "0000000002 90.000 POR UNIDAD", "0000000003 15.000 POR PESO", "0000000004 0.000 POR UNIDAD"},
                     lista.Select(Function(p) p.CodIdBasico & " " & p.Exis & " " & p.PorKilo))
        Assert.Equal("ARROZ GRADO 1 1KG", lista(1).Descripcion)
    End Sub

    <Fact>
    Public Sub JsonStringToCSV_WritesTheHeaderAndRowsToTheFileChosen()
        ' A new random name in the temp folder means no file exists before the export, so no
        ' earlier run's file can satisfy the check.
        Dim archivo As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        Dim escrito As String
        Using d As New Dialogos()
            ' Under Mono the save dialog is a Form of its own (CommonDialog.DialogForm): type the name, press Save.
            d.Al(Of Form)(Sub(f)
                              ' The save dialog nests its controls, so Controles flattens the tree
                              ' before it is searched.
                              Dim hijos = Controles(f)
                              ' The exact-type check skips ComboBox subclasses. Only the editable
                              ' drop-down takes typed text, and that is where the file name goes.
                              hijos.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = archivo
                              ' A caption may carry a & mnemonic marker, which is removed before
                              ' comparing with Save.
                              hijos.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                          End Sub)
            ' jsonStringToCSV returns the path chosen in the dialog. The header is the property
            ' names of the objects, joined by semicolons, followed by one row per object.
            escrito = jsonStringToCSV("[{""Codigo"":""1"",""Nombre"":""ARROZ""},{""Codigo"":""2"",""Nombre"":""QUESO""}]")
        End Using
        Dim lineas = File.ReadAllLines(archivo)
        File.Delete(archivo)
        Assert.Equal(archivo, escrito)
        Assert.Equal({"Codigo;Nombre", "1;ARROZ", "2;QUESO"}, lineas)
    End Sub

    ''' <summary>
    ''' Depth-first: each child is added before its own descendants, so the result holds every
    ''' control under c but not c itself.
    ''' </summary>
    Private Shared Function Controles(c As Control) As List(Of Control)
        Dim todos As New List(Of Control)
        For Each hijo As Control In c.Controls
            todos.Add(hijo)
            todos.AddRange(Controles(hijo))
        Next
        Return todos
    End Function

    ''' <summary>The second row's product name is drawn: Mono draws no cell text taller than its row.</summary>
    <Fact>
    Public Sub ProductoBuscar_DrawsTheTextOfItsRows()
        Entrar()
        Dim oscuros As Integer = -1
        Using d As New Dialogos()
            d.Al(Of bprod)(Sub(f)
                               Dim rejilla = f.DataGridView1
                               ' Column 2 of row 1 is the second row's product name, measured once
                               ' the grid is filled.
                               Dim celda = rejilla.GetCellDisplayRectangle(2, 1, True)
                               Using imagen As New Bitmap(rejilla.Width, rejilla.Height)
                                   rejilla.DrawToBitmap(imagen, New Rectangle(0, 0, rejilla.Width, rejilla.Height))
                                   oscuros = 0
                                   ' A 2 pixel margin on each side keeps grid lines and borders
                                   ' out of the count, so only marks inside the cell are counted.
                                   For x = celda.Left + 2 To celda.Right - 3
                                       For y = celda.Top + 2 To celda.Bottom - 3
                                           ' A pixel counts as dark below half brightness. More
                                           ' than 20 dark pixels means text was drawn.
                                           If imagen.GetPixel(x, y).GetBrightness < 0.5 Then oscuros += 1
                                       Next
                                   Next
                               End Using
                               ' Closing the search hands control back to ProductoBuscar. oscuros
                               ' stays -1 if the handler never ran, which fails the assert.
                               f.Close()
                           End Sub)
            ProductoBuscar()
        End Using
        Assert.True(oscuros > 20, "celda sin texto: " & oscuros)
    End Sub

    ''' <summary>A service (no stock) picked before any search is returned; a name with an ampersand is
    ''' listed and counted; selecting when the search found nothing leaves the search open.</summary>
    <Fact>
    Public Sub ProductoBuscar_PicksAService_FindsANameWithAnAmpersand_AndSelectsNothingWhenNothingIsFound()
        Entrar()
        Using d As New Dialogos()
            d.Al(Of bprod)(Sub(f)
                               Try
                                   ' Single both finds the row and requires exactly one row with
                                   ' that description. Column 1 becomes the current cell, as in
                                   ' the other search tests.
                                   f.DataGridView1.CurrentCell = f.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(2).Value = "SERVICIO DE ENTREGA").Cells(1)
                                   f.Button1.PerformClick()
                               Finally
                                   ' The search is closed only if picking left it open, so the
                                   ' handler never leaves the dialog waiting.
                                   If f.Visible Then f.Close()
                               End Try
                           End Sub)
            Assert.Equal("0000000004", ProductoBuscar().Id)
        End Using
        ' The description is changed straight in the database. The value is escaped so that &
        ' reaches the backend as part of the name instead of splitting the request.
        ApiRest("submit=sqltransaccion&sql=update MelmeTecProducto set Descripcion=@d where CodIdBasico='0000000003'&@d=" & Uri.EscapeDataString("QUESO & PAN"))
        Dim hallados As String = "", fallo As Exception = Nothing, abierta As Boolean = False
        Using d As New Dialogos()
            d.Al(Of bprod)(Sub(f)
                               ' One grid row and a count of 1 in CanRegs mean the & was kept
                               ' through the search.
                               Buscar(f, "QUESO & PAN")
                               hallados = f.DataGridView1.RowCount & " " & f.CanRegs.Text
                               ' A search for NADA leaves the grid empty, so Button1 then has no
                               ' current row to pick.
                               Buscar(f, "NADA")
                               Try
                                   f.Button1.PerformClick()
                               Catch ex As Exception
                                   fallo = ex
                               End Try
                               ' After selecting with nothing found, the search must still be open
                               ' and no exception may have come out of Button1.
                               abierta = f.Visible
                               f.Close()
                           End Sub)
            ProductoBuscar()
        End Using
        Assert.Equal("1 1", hallados)
        Assert.Null(fallo)
        Assert.True(abierta)
    End Sub

    <Fact>
    Public Sub ProductoBuscarOferta_ReturnsTheProductPickedInTheSearch()
        Entrar()
        Dim elegido As ProductosBS
        Using d As New Dialogos()
            d.Al(Of bprod)(Sub(f)
                               ' The first listed row is picked, which the expected values show to
                               ' be product 0000000002.
                               f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(1)
                               f.Button1.PerformClick()
                           End Sub)
            elegido = ProductoBuscarOferta()
        End Using
        ' Id, internal code, name and bar code are compared as one string so a single failure
        ' shows all four.
        Assert.Equal("0000000002 0002 ARROZ GRADO 1 1KG 7800000000023", elegido.Id & " " & elegido.CodigoInterno & " " & elegido.Producto & " " & elegido.CodigoBarra)
    End Sub
End Class
