' Stock screens: Ajustes, Compras and Movimientos, opened from menuDios, with the product search
' and the dialogs they open (Autorizar, AplicaDescuento, Clientes).

Public Class StockTests
    Implements IDisposable

    ''' <summary>
    ''' This field is not ReadOnly because it is set in Abrir, which each test calls with its own
    ''' login.
    ''' </summary>
    Private menu As menuDios

    ''' <summary>A session of the user with the register open (the menu enables the screens then); the
    ''' reference rows' opening stock has 10 units of product 1 in SALA and 20 in BODEGA.</summary>
    Private Sub Abrir(Optional ByVal login As String = "admin")
        ' For the users these tests log in with, the password equals the login.
        Entrar(login, login)
        ' Pending-line files left by an earlier test are removed before any screen opens, so a
        ' screen does not start with old lines.
        BorrarPendientes()
        menu = Global.MelmeTec.My.MyProject.Forms.menuDios
        ' Principal's timer enables the menu's screen buttons once the register is open.
        Global.MelmeTec.My.MyProject.Forms.Principal.Visible = False
        menu.Show()
        menu.Button36.PerformClick()
        ' 1500 ms is more than one second, so at least one tick of Principal's timer runs before a
        ' screen button is clicked.
        Esperar(1500)
    End Sub

    ''' <summary>The screens' pending-lines files, beside the running program (the test runner).</summary>
    Private Shared Sub BorrarPendientes()
        ' File.Delete does nothing when the file is absent, so this can run before the first test
        ' and after every test.
        For Each pendiente In {"AJUSTE1", "COMPRA1", "MOVIMIENTO1"}
            File.Delete(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), pendiente & ".melmetec"))
        Next
    End Sub

    ''' <summary>
    ''' Both default form instances are disposed, so the next test's Abrir gets fresh forms through
    ''' My.Forms.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        BorrarPendientes()
        Global.MelmeTec.My.MyProject.Forms.menuDios.Dispose()
        Global.MelmeTec.My.MyProject.Forms.Principal.Dispose()
    End Sub

    ''' <summary>
    ''' PerformClick returns only once the screen has been shown without a modal loop. Single then
    ''' fails the test if the screen did not open.
    ''' </summary>
    Private Function Pantalla(Of T As Form)(ByVal boton As Button) As T
        boton.PerformClick()
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ''' <summary>Picks a product as a user: Button2 opens the search, which is given the text and
    ''' answered with its first row.</summary>
    Private Shared Sub Elegir(ByVal boton As Button, ByVal texto As String)
        ' The search dialog's action is queued before the click, because the click blocks inside
        ' the modal bprod. Buscar waits up to 30 s for the search to finish, and the dialog is
        ' closed if picking the row did not close it.
        Using d As New Dialogos()
            d.Al(Of bprod)(Sub(f)
                               Buscar(f, texto)
                               f.Button1.PerformClick()
                               If f.Visible Then f.Close()
                           End Sub)
            boton.PerformClick()
        End Using
    End Sub

    Private Shared Sub Tecla(ByVal c As Control, ByVal k As Keys)
        ' The protected OnKeyDown is invoked through reflection, so a function key reaches the
        ' screen as if it had been pressed.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    ''' <summary>Types into a box and moves on, so that its LostFocus runs.</summary>
    Private Shared Sub Escribir(ByVal caja As TextBox, ByVal texto As String, ByVal siguiente As Control)
        ' The box receives focus before its text is set and loses it afterwards, so its LostFocus
        ' recalculation runs. The 100 ms wait lets the focus messages be processed.
        caja.Focus()
        caja.Text = texto
        siguiente.Focus()
        Esperar(100)
    End Sub

    ''' <summary>
    ''' The stock of product 1 in one warehouse is the sum of each line's quantity times its
    ''' document type's Inventario sign. Coalesce gives 0 when there are no lines.
    ''' </summary>
    Private Shared Function Stock(ByVal alm As String) As Double
        Return CDbl(Filas("MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx", "coalesce(sum(a.Cant*d.Inventario),0) as s",
                          "where a.CodIdBasico=@p0 and a.IdAlm=@p1", "0000000001", alm)(0)("s"))
    End Function

    ''' <summary>
    ''' The values are joined in the order the fields were asked for, so expected strings such as "1
    ''' 5 5750" follow that field list.
    ''' </summary>
    Private Shared Function Texto(ByVal fila As Newtonsoft.Json.Linq.JToken) As String
        Return String.Join(" ", CType(fila, Newtonsoft.Json.Linq.JObject).Properties().Select(Function(p) p.Value.ToString))
    End Function

    ''' <summary>GASEOSA's description with an ampersand, which a saved document's lines keep.</summary>
    Private Shared Sub ConAmpersand()
        ApiRest("submit=sqltransaccion&SERVER_NAME=1&sql=update MelmeTecProducto set Descripcion=@d where CodIdBasico=@p&@p=0000000001&@d=" & Uri.EscapeDataString("GASEOSA COLA & LIMON"))
    End Sub

    ''' <summary>Keys one at a time, as the keyboard delivers them to a box (WM_CHAR).</summary>
    Private Shared Sub Teclear(ByVal caja As TextBox, ByVal texto As String)
        ' Each character is sent as WM_CHAR (&H102) through WndProc, so the box's key filtering
        ' applies. SelectAll first makes the typing replace the current text.
        caja.Focus()
        caja.SelectAll()
        For Each c In texto
            GetType(TextBox).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(caja, {Message.Create(caja.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)})
        Next
    End Sub

    <Fact>
    Public Sub Ajustes_SavesTheCountedDifferenceInTwoWarehouses()
        Abrir()
        ConAmpersand()
        ' Button44 opens the adjustments screen, which starts with SALA as the first warehouse and
        ' BODEGA as the second.
        Dim ajustes = Pantalla(Of Ajustes)(menu.Button44)
        Assert.Equal("SALA", ajustes.ComboBox2.Text)
        Assert.Equal("BODEGA", ajustes.ComboBox3.Text)
        Elegir(ajustes.Button2, "GASEOSA")
        Assert.Equal(10.0, CDbl(ajustes.TextBox23.Text))
        ' The counts are 7 in SALA and 4 in BODEGA. The boxes read back 7 − 10 = −3, 4 − 20 = −16,
        ' a counted total of 11 and a total difference of −19.
        Escribir(ajustes.TextBox31, "7", ajustes.TextBox32)
        Escribir(ajustes.TextBox32, "4", ajustes.TextBox31)
        Assert.Equal({-3.0, -16.0, 11.0, -19.0}, {CDbl(ajustes.TextBox26.Text), CDbl(ajustes.TextBox25.Text), CDbl(ajustes.TextBox17.Text), CDbl(ajustes.TextBox18.Text)})
        ' Button4 adds the counted line. Button15 then saves with no message box shown.
        ajustes.Button4.PerformClick()
        Esperar(300)
        Using d As New Dialogos()
            ajustes.Button15.PerformClick()
            Assert.Empty(d.Mensajes)
        End Using

        Assert.Equal(0, ajustes.DataGridView1.RowCount)
        ' After the save the stock equals what was counted. Document 8/1 stores 2 items, one per
        ' warehouse.
        Assert.Equal({7.0, 4.0}, {Stock("1"), Stock("2")})
        Assert.Equal("2", Filas("MelmeTecTxC", "Items", "where Idtipotx=@p0 and Idtx=@p1", 8, 1)(0)("Items").ToString)
        Assert.Equal("GASEOSA COLA & LIMON", Filas("MelmeTecTxD", "Descripcion", "where Idtipotx=@p0", 8)(0)("Descripcion").ToString)
    End Sub

    <Fact>
    Public Sub Ajustes_TypedCountsKeepEveryDigitAndRefuseOtherKeys()
        Abrir()
        ' Four more warehouses are added so that the screen shows more count boxes than the two
        ' reference ones.
        ApiRest("submit=sqltransaccion&SERVER_NAME=1&sql=insert into MelmeTecAlmacen (IdCompany, IdAlm, Nombre, IdUbi) values (1, 3, 'A3', 1), (1, 4, 'A4', 1), (1, 5, 'A5', 1), (1, 6, 'A6', 1)")
        Dim ajustes = Pantalla(Of Ajustes)(menu.Button44)
        Elegir(ajustes.Button2, "GASEOSA")
        ' In "-1a2" the minus sign and the letter are refused and the digits kept. Each typed box
        ' and the boxes tied to it end up showing 12 with three decimals.
        For Each caja In {ajustes.TextBox37, ajustes.TextBox40, ajustes.TextBox46}
            Teclear(caja, "-1a2")
        Next
        ' Focus is moved away so that the last typed box's LostFocus also formats its value.
        ajustes.TextBox31.Focus()
        Esperar(100)
        Assert.Equal({"12.000", "12.000", "12.000", "12.000", "12.000", "12.000"},
                     {ajustes.TextBox37.Text, ajustes.TextBox40.Text, ajustes.TextBox46.Text, ajustes.TextBox20.Text, ajustes.TextBox38.Text, ajustes.TextBox41.Text})
    End Sub

    <Fact>
    Public Sub Compras_SavesPurchasesOfASupplierAsType7WithTheNextNumber()
        Abrir()
        ConAmpersand()
        Dim compras = Pantalla(Of Compras)(menu.Button39)
        Assert.Equal("SALA", compras.ComboBox2.Text)
        Using d As New Dialogos()
            ' The supplier is found by searching "prueba". Its identifier and name appear on every
            ' saved line as LoginAut and IdCompanyUserAut.
            d.Al(Of Clientes)(Sub(f)
                                  f.TextBox1.Text = "prueba"
                                  f.Button1.PerformClick()
                              End Sub)
            compras.Button11.PerformClick()
        End Using
        ' Each purchase is saved on its own with F10, so they get numbers 1 and 2. The totals are
        ' 5 × 1150 = 5750 and 2 × 1150 = 2300, and the stock becomes 10 + 5 + 2 = 17.
        For Each cantidad In {"5", "2"}
            Elegir(compras.Button2, "GASEOSA")
            Escribir(compras.TextBox21, cantidad, compras.TextBox22)
            compras.Button3.PerformClick()
            Using d As New Dialogos()
                Tecla(compras.TextBox1, Keys.F10)
                Assert.Empty(d.Mensajes)
            End Using
        Next

        Assert.Equal(0, compras.DataGridView1.RowCount)
        Dim lineas = Filas("MelmeTecTxD", "Idtx,IdAlm,Cant,Costo,Total,LoginAut,IdCompanyUserAut", "where Idtipotx=@p0 order by Idtx", 7)
        Assert.Equal({"1 1 5 1150 5750 11111111-1 CLIENTE DE PRUEBA", "2 1 2 1150 2300 11111111-1 CLIENTE DE PRUEBA"},
                     lineas.Select(AddressOf Texto).ToArray())
        Assert.Equal("GASEOSA COLA & LIMON", Filas("MelmeTecTxD", "Descripcion", "where Idtipotx=@p0", 7)(0)("Descripcion").ToString)
        Assert.Equal(17.0, Stock("1"))
    End Sub

    <Fact>
    Public Sub Ajustes_ShowsTheNetPriceAndMarginAsTheCatalogueHoldsThem()
        Abrir()
        Dim ajustes = Pantalla(Of Ajustes)(menu.Button44)
        Elegir(ajustes.Button2, "GASEOSA")
        ' These numbers agree with 1500 / 1.15 = 1304.35, and with (1304.35 − 1000) / 1000 =
        ' 30.43%, the margin over the cost without tax.
        Assert.Equal({1304.35, 30.43}, {CDbl(ajustes.TextBox34.Text), CDbl(ajustes.TextBox42.Text)})
    End Sub

    <Fact>
    Public Sub Compras_AReturnSplitOverTwoWarehousesLowersBoth()
        Abrir()
        Dim compras = Pantalla(Of Compras)(menu.Button39)
        Elegir(compras.Button2, "GASEOSA")
        Escribir(compras.TextBox21, "5", compras.TextBox22)
        compras.Button3.PerformClick()
        Elegir(compras.Button2, "GASEOSA")
        ' F8 switches to return mode. The split is then typed over the two warehouse boxes.
        Tecla(compras.TextBox1, Keys.F8)
        Escribir(compras.TextBox21, "3", compras.TextBox31)
        Escribir(compras.TextBox31, "2", compras.TextBox22)
        compras.Button3.PerformClick()
        Tecla(compras.TextBox1, Keys.F10)

        Dim lineas = Filas("MelmeTecTxD", "IdAlm,Cant,Total", "where Idtipotx=@p0 order by Cant desc", 7)
        Assert.Equal({"1 5 5750", "2 -1 -1150", "1 -2 -2300"}, lineas.Select(AddressOf Texto).ToArray())
        ' The stock is 10 + 5 − 2 = 13 in SALA and 20 − 1 = 19 in BODEGA. The returned lines are
        ' −1 × 1150 and −2 × 1150.
        Assert.Equal({13.0, 19.0}, {Stock("1"), Stock("2")})
    End Sub

    <Fact>
    Public Sub Compras_CostsAndPricesFollowTaxDiscountAndMargin()
        Abrir()
        Dim compras = Pantalla(Of Compras)(menu.Button39)
        Elegir(compras.Button2, "GASEOSA")
        Assert.Equal({1150.0, 1500.0, 15.0}, {CDbl(compras.TextBox37.Text), CDbl(compras.TextBox40.Text), CDbl(compras.TextBox43.Text)})
        Escribir(compras.TextBox22, "2000", compras.TextBox23)
        ' The cost 2000 with 15% tax gives 2300, of which 300 is tax.
        Assert.Equal({2300.0, 300.0}, {CDbl(compras.TextBox37.Text), CDbl(compras.TextBox36.Text)})
        Escribir(compras.TextBox23, "25", compras.TextBox24)
        ' A 25% discount gives 1600, which is 1840 with tax, 240 of it tax.
        Assert.Equal({1600.0, 1840.0, 240.0}, {CDbl(compras.TextBox26.Text), CDbl(compras.TextBox38.Text), CDbl(compras.TextBox39.Text)})
        Escribir(compras.TextBox24, "50", compras.TextBox25)
        ' A 50% margin on the discounted cost gives 1600 × 1.5 = 2400 net, which is 2760 with tax,
        ' 360 of it tax.
        Assert.Equal({2760.0, 2400.0, 360.0}, {CDbl(compras.TextBox40.Text), CDbl(compras.TextBox25.Text), CDbl(compras.TextBox41.Text)})
        ' A cost typed again, with or without tax, keeps the margin on the discounted cost.
        Escribir(compras.TextBox22, "2000", compras.TextBox21)
        Assert.Equal({1840.0, 50.0}, {CDbl(compras.TextBox38.Text), CDbl(compras.TextBox24.Text)})
        Escribir(compras.TextBox37, "2300", compras.TextBox21)
        Assert.Equal(50.0, CDbl(compras.TextBox24.Text))
    End Sub

    <Fact>
    Public Sub Movimientos_TransferMovesTheStockAndKeepsTheTotal()
        Abrir()
        ConAmpersand()
        Dim movimientos = Pantalla(Of Movimientos)(menu.Button45)
        ' The transfer is picked from the combo by its exact text. Moving 4 units gives two lines
        ' that cancel, so the total is 0.
        Elegir(movimientos.Button2, "GASEOSA")
        movimientos.ComboBox12.SelectedIndex = movimientos.ComboBox12.FindStringExact("MOVER A -> BODEGA")
        Escribir(movimientos.TextBox31, "4", movimientos.TextBox32)
        movimientos.Button1.PerformClick()
        Assert.Equal(2, movimientos.DataGridView1.RowCount)
        Assert.Equal(0.0, CDbl(movimientos.TextBox3.Text))
        Using d As New Dialogos()
            Tecla(movimientos.TextBox1, Keys.F10)
            Assert.Empty(d.Mensajes)
        End Using

        Assert.Equal(0, movimientos.DataGridView1.RowCount)
        ' The stock is 10 − 4 = 6 in SALA and 20 + 4 = 24 in BODEGA. Document 9/1 holds the out
        ' line and the in line.
        Assert.Equal({6.0, 24.0}, {Stock("1"), Stock("2")})
        Assert.Equal("2", Filas("MelmeTecTxC", "Items", "where Idtipotx=@p0 and Idtx=@p1", 9, 1)(0)("Items").ToString)
        Assert.Equal("GASEOSA COLA & LIMON", Filas("MelmeTecTxD", "Descripcion", "where Idtipotx=@p0", 9)(0)("Descripcion").ToString)
    End Sub

    <Fact>
    Public Sub Movimientos_FractionsAndLargeTotalsKeepTheirCentsAndAReturnedGiftItsCost()
        Abrir()
        Dim movimientos = Pantalla(Of Movimientos)(menu.Button45)
        For Each linea In {"GASEOSA 200.001", "ARROZ 0.4", "ARROZ 0.4 -1"}
            Dim partes = linea.Split(" "c)
            Elegir(movimientos.Button2, partes(0))
            If partes.Length > 2 Then
                ' F8 and "SALIDA DESDE SALA" mark the third line as the returned one.
                Tecla(movimientos.TextBox1, Keys.F8)
                movimientos.ComboBox12.SelectedIndex = movimientos.ComboBox12.FindStringExact("SALIDA DESDE SALA")
            End If
            Escribir(movimientos.TextBox31, partes(1), movimientos.TextBox32)
            Using d As New Dialogos()
                movimientos.Button1.PerformClick()
                Assert.Empty(d.Mensajes)
            End Using
        Next
        ' 200.001 × 1150 = 230001.15, plus 368 + 368 for the two 0.4 × 920 lines, gives 230737.15.
        Assert.Equal(230737.15, CDbl(movimientos.TextBox3.Text))
        Tecla(movimientos.TextBox1, Keys.F10)

        Dim lineas = Filas("MelmeTecTxD", "CodIdBasico,Cant,Costo,Total", "where Idtipotx=@p0 order by Total desc, Costo", 9)
        ' The returned line is stored with a cost of −920 but a positive total of 368, so the
        ' subtotal adds all three lines.
        Assert.Equal({"0000000001 200.001 1150 230001.15", "0000000002 0.4 -920 368", "0000000002 0.4 920 368"}, lineas.Select(AddressOf Texto).ToArray())
        Assert.Equal("230737.15", Filas("MelmeTecTxC", "SubTotal", "where Idtipotx=@p0", 9)(0)("SubTotal").ToString)
    End Sub

    <Fact>
    Public Sub Movimientos_VaciarEmptiesTheDocumentAndCerrarCloses()
        Abrir()
        Dim movimientos = Pantalla(Of Movimientos)(menu.Button45)
        Elegir(movimientos.Button2, "GASEOSA")
        Escribir(movimientos.TextBox31, "1", movimientos.TextBox32)
        movimientos.Button1.PerformClick()
        Assert.Equal(1, movimientos.DataGridView1.RowCount)
        ' Vaciar is enabled while a product's amounts are being entered (totalst).
        Elegir(movimientos.Button2, "GASEOSA")
        Escribir(movimientos.TextBox31, "1", movimientos.TextBox32)
        Using d As New Dialogos()
            ' The confirmation is answered with its first button, which empties the grid. Button6
            ' then closes the screen.
            movimientos.Button3.PerformClick()
            Assert.Equal({"DESEA VACIAR ESTA TRANSACCION"}, d.Mensajes)
        End Using
        Assert.Equal(0, movimientos.DataGridView1.RowCount)
        movimientos.Button6.PerformClick()
        Assert.True(movimientos.IsDisposed)
    End Sub

    <Fact>
    Public Sub DevolverProd_AsksAnotherUserWithTheRightAndRefusesOthers()
        Abrir("cajero")
        Dim compras = Pantalla(Of Compras)(menu.Button39)
        Using d As New Dialogos()
            ' Three attempts are made in one dialog: a wrong password for admin, then cajero, then
            ' admin with the right password. The first two are refused.
            d.Al(Of Autorizar)(Sub(f)
                                   For Each clave In {"admin otra", "cajero cajero", "admin admin"}
                                       f.TextBox1.Text = clave.Split(" "c)(0)
                                       f.TextBox2.Text = clave.Split(" "c)(1)
                                       f.Button1.PerformClick()
                                   Next
                               End Sub)
            Tecla(compras.TextBox1, Keys.F8)
            Assert.Equal({"USUARIO NO AUTORIZADO", "USUARIO NO AUTORIZADO"}, d.Mensajes)
        End Using
        ' After the accepted attempt the screen records "-1" and the authorizing login.
        Assert.Equal({"-1", "admin"}, {compras.TextBox14.Text, compras.TextBox15.Text})
    End Sub

    <Fact>
    Public Sub DevolverProd_RefusesToReturnWhatTheDocumentNoLongerHolds()
        Abrir()
        Dim compras = Pantalla(Of Compras)(menu.Button39)
        ' A fraction of a unit bought is returned once, and not again.
        Using d As New Dialogos()
            ' 0.4 is bought and then 0.4 is returned, with no message for either. A further return
            ' of the same product is refused because nothing of it is left.
            For Each devolver In {False, True}
                Elegir(compras.Button2, "GASEOSA")
                If devolver Then Tecla(compras.TextBox1, Keys.F8)
                Escribir(compras.TextBox21, "0.4", compras.TextBox22)
                compras.Button3.PerformClick()
            Next
            Assert.Empty(d.Mensajes)
            Elegir(compras.Button2, "GASEOSA")
            Tecla(compras.TextBox1, Keys.F8)
            compras.Button3.PerformClick()
            Assert.Equal({"PRODUCTO NO EXISTE EN LA FACTURA O YA LO DEVOLVIERON"}, d.Mensajes)
        End Using
        Assert.Equal(2, compras.DataGridView1.RowCount)
    End Sub

    <Fact>
    Public Sub Dcto_RefusesADiscountAboveTheSaleAndSavesAnother()
        Abrir()
        Dim compras = Pantalla(Of Compras)(menu.Button39)
        Elegir(compras.Button2, "GASEOSA")
        compras.Button3.PerformClick()
        Using d As New Dialogos()
            ' 2000 is more than the single line of 1150 and is refused. 150 is accepted, leaving
            ' 1150 − 150 = 1000.
            d.Al(Of AplicaDescuento)(Sub(f)
                                         f.TextBox5.Text = "2000"
                                         f.Button1.PerformClick()
                                         f.TextBox5.Text = "150"
                                         f.Button1.PerformClick()
                                     End Sub)
            Tecla(compras.TextBox1, Keys.F9)
            Assert.Equal({"EL DESCUENTO NO PUEDE SUPERAR LA VENTA"}, d.Mensajes)
        End Using
        Assert.Equal({150.0, 1000.0}, {CDbl(compras.TextBox4.Text), CDbl(compras.TextBox5.Text)})
        Tecla(compras.TextBox1, Keys.F10)

        ' The saved header keeps the discount and the login that authorized it.
        Dim cabecera = Filas("MelmeTecTxC", "SubTotal,Dcto,Total,IdUserAutDcto", "where Idtipotx=@p0", 7)(0)
        Assert.Equal("1150 150 1000 admin", Texto(cabecera))
    End Sub
End Class
