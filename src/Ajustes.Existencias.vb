Option Compare Text

Imports System.Management
Imports System.Web
Imports System.IO
Imports System.IO.Ports
Imports Newtonsoft.Json

Partial Public Class Ajustes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads a product chosen through ProductoBuscar and fills its cost, price, margin and tax
    ''' boxes from the server. It then calls calcular to load the stock of each warehouse and opens
    ''' the count group. When the search returns an empty Id, the form is cleared and the method
    ''' stops, so nothing below runs without a product.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click


        Dim datos As ProductosBS = ProductoBuscar("", 1)

        If datos.Id = "" Then
            Limpiar()

            Exit Sub
        End If

        TextBox1.Text = datos.Id
        TextBox9.Text = datos.Producto
        ' DoEvents lets the form repaint the new code and name before the blocking server call.
        Application.DoEvents()
        ' The product is read with joins to its family, tax and brand. The where clause doubles
        ' backslashes and single quotes in the code so the code stays inside its quoted literal.
        ' The raw reply is kept in TextBox2.
        TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecProducto a inner join PosUpvarios b on a.idcompany=b.idcompany and a.Idfamilia =b.IdVarios and b.tipoitem=2 inner join PosUpvarios c on a.idcompany=c.idcompany and a.Impuesto =c.IdVarios and c.tipoitem=0 inner join PosUpc_marcas d on a.idcompany=d.idcompany and a.marca=d.idmarca" + "&campos=" + "a.*,upper(b.Item) as NFam, concat(upper(c.Item),' ==> ',c.valor*100) as NImp,c.valor*100 as MImp, d.nombre as Nmarca" + "&where=" + "and a.CodIdBasico = '" + datos.Id.Replace("\", "\\").Replace("'", "''") + "'")


        Dim respuesta = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)
        ' The boxes are filled only when the status is 100 and at least one row comes back.
        ' Otherwise they keep whatever they held before.
        If respuesta.status = 100 Then
            Dim Reg As List(Of ProductosT) = respuesta.data
            If Reg.Count > 0 Then
                TextBox30.Text = Reg(0).CostoNeto
                SepDecFormat(TextBox30, Cd)
                TextBox28.Text = Reg(0).Costo
                SepDecFormat(TextBox28, Cd)
                ' The per-unit tax is net cost minus cost, for example 11.90 − 10.00 = 1.90.
                ' Button4 multiplies this box by each slot quantity to get a line's tax amount.
                TextBox29.Text = FormatNumber(TextBox30.Text - TextBox28.Text, Cd)
                TextBox27.Text = Reg(0).PrecioVenta
                SepDecFormat(TextBox27, Cd)
                TextBox34.Text = Reg(0).PrecioNeto
                SepDecFormat(TextBox34, Cd)

                ' The price side is split the same way: sale price minus net price, for example
                ' 119.00 − 100.00 = 19.00. The boxes are converted to numbers implicitly, so they
                ' must hold numeric text.
                TextBox35.Text = TextBox27.Text - TextBox34.Text
                SepDecFormat(TextBox35, Cd)


                TextBox16.Text = Reg(0).PrecioNeto
                SepDecFormat(TextBox16, Cd)
                TextBox24.Text = Reg(0).Margen
                SepDecFormat(TextBox24, 2)
                TextBox42.Text = Reg(0).Margen
                SepDecFormat(TextBox42, 2)
                TextBox43.Text = Reg(0).MImp
                SepDecFormat(TextBox43, 2)
                Label26.Text = Reg(0).NImp
                ' TextBox42, TextBox43 and TextBox44 are what Button4 saves on every line as
                ' margin, tax rate and tax id.
                TextBox44.Text = Reg(0).Impuesto


            End If
        End If

        TextBox21.Text = FormatNumber(1, Cd)
        TextBox22.Text = FormatNumber(TextBox28.Text, 3)
        TextBox26.Text = FormatNumber(TextBox28.Text, 3)
        TextBox25.Text = FormatNumber(TextBox34.Text, 3)
        TextBox23.Text = FormatNumber(0, 2)
        TextBox31.Text = FormatNumber(1, Cd)
        TextBox32.Text = FormatNumber(0, Cd)
        TextBox33.Text = FormatNumber(0, Cd)


        ' calcular sets each stock, counted and difference box to zero and refills them from the
        ' server for the code in TextBox1. It therefore has to run after TextBox1 is set.
        calcular()
        ' Counting is enabled only once a product has loaded.
        GroupBox5.Enabled = True

        TextBox31.Focus()

    End Sub

    ''' <summary>
    ''' Zeroes every stock box, asks the server for the product's stock in total and per warehouse,
    ''' and then refreshes the totals. Each of the six warehouse combos owns a trio of boxes for
    ''' current stock, counted quantity and difference: ComboBox2 23/31/26, ComboBox3 22/32/25,
    ''' ComboBox4 8/33/24, ComboBox1 36/37/20, ComboBox5 39/40/38 and ComboBox6 45/46/41.
    ''' </summary>
    Public Sub calcular()
        TextBox21.Text = FormatNumber(0, 3)
        TextBox23.Text = FormatNumber(0, 3)
        TextBox22.Text = FormatNumber(0, 3)
        TextBox8.Text = FormatNumber(0, 3)
        TextBox36.Text = FormatNumber(0, 3)
        TextBox39.Text = FormatNumber(0, 3)
        TextBox45.Text = FormatNumber(0, 3)
        TextBox31.Text = FormatNumber(0, 3)
        TextBox32.Text = FormatNumber(0, 3)
        TextBox33.Text = FormatNumber(0, 3)
        TextBox37.Text = FormatNumber(0, 3)
        TextBox40.Text = FormatNumber(0, 3)
        TextBox46.Text = FormatNumber(0, 3)
        TextBox26.Text = FormatNumber(0, 3)
        TextBox25.Text = FormatNumber(0, 3)
        TextBox24.Text = FormatNumber(0, 3)
        TextBox20.Text = FormatNumber(0, 3)
        TextBox38.Text = FormatNumber(0, 3)
        TextBox41.Text = FormatNumber(0, 3)

        TextBox31.Focus()

        Application.DoEvents()

        ' Stock is the sum of each movement's quantity times the Inventario factor of its
        ' transaction type, across all warehouses. For example, 10 units with a factor of 1 and 4
        ' units with a factor of −1 give 6.
        TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx" + "&campos=" + "sum(a.cant*d.Inventario) as Cantidad" + "&where=" + "and a.CodIdBasico = '" + TextBox1.Text.Replace("\", "\\").Replace("'", "''") + "'")


        ' Every later query overwrites TextBox2, so when this method ends TextBox2 holds the reply
        ' for the last warehouse queried.
        Dim respuesta = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
        If respuesta.status = 100 Then
            Dim Reg As List(Of ExisT) = respuesta.data
            If Reg.Count > 0 Then
                ' A null sum, which is what a product with no movements returns, is shown as 0.
                TextBox21.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                SepDecFormat(TextBox21, 3)
            End If
        End If

        Application.DoEvents()

        ' A slot whose combo has no text gets no query and its counted box is disabled. Its
        ' difference stays at the zero set above, so Button4 writes no line for it.
        If Not ComboBox2.Text = "" Then
            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx" + "&campos=" + "sum(a.cant*d.Inventario) as Cantidad" + "&where=" + "and a.CodIdBasico = '" + TextBox1.Text.Replace("\", "\\").Replace("'", "''") + "' and a.IdAlm='" + ComboBox2.SelectedValue.ToString.Replace("\", "\\").Replace("'", "''") + "'")


            Dim respuestaAlm = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            ' The counted box is enabled before the reply is checked. If the reply fails, the box
            ' stays open at 0.000.
            TextBox31.Enabled = True
            If respuestaAlm.status = 100 Then
                Dim Reg As List(Of ExisT) = respuestaAlm.data
                If Reg.Count > 0 Then
                    ' Current and counted stock start out equal, so the difference stays zero
                    ' until the user edits the counted box.
                    TextBox23.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox23, 3)
                    TextBox31.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox31, 3)
                End If
            End If


        Else
            TextBox31.Enabled = False
        End If

        If Not ComboBox3.Text = "" Then
            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx" + "&campos=" + "sum(a.cant*d.Inventario) as Cantidad" + "&where=" + "and a.CodIdBasico = '" + TextBox1.Text.Replace("\", "\\").Replace("'", "''") + "' and a.IdAlm='" + ComboBox3.SelectedValue.ToString.Replace("\", "\\").Replace("'", "''") + "'")


            Dim respuestaAlm = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            TextBox32.Enabled = True
            If respuestaAlm.status = 100 Then
                Dim Reg As List(Of ExisT) = respuestaAlm.data
                If Reg.Count > 0 Then
                    TextBox22.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox22, 3)

                    TextBox32.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox32, 3)

                End If
            End If


        Else
            TextBox32.Enabled = False
        End If

        If Not ComboBox4.Text = "" Then
            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx" + "&campos=" + "sum(a.cant*d.Inventario) as Cantidad" + "&where=" + "and a.CodIdBasico = '" + TextBox1.Text.Replace("\", "\\").Replace("'", "''") + "' and a.IdAlm='" + ComboBox4.SelectedValue.ToString.Replace("\", "\\").Replace("'", "''") + "'")


            Dim respuestaAlm = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            TextBox33.Enabled = True

            If respuestaAlm.status = 100 Then
                Dim Reg As List(Of ExisT) = respuestaAlm.data
                If Reg.Count > 0 Then
                    TextBox8.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox8, 3)

                    TextBox33.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox33, 3)

                End If
            End If

        Else
            TextBox33.Enabled = False
        End If

        ' ComboBox1 comes fourth here, which is the same order Button4 uses for its slots.
        If Not ComboBox1.Text = "" Then
            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx" + "&campos=" + "sum(a.cant*d.Inventario) as Cantidad" + "&where=" + "and a.CodIdBasico = '" + TextBox1.Text.Replace("\", "\\").Replace("'", "''") + "' and a.IdAlm='" + ComboBox1.SelectedValue.ToString.Replace("\", "\\").Replace("'", "''") + "'")


            Dim respuestaAlm = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            TextBox37.Enabled = True
            If respuestaAlm.status = 100 Then
                Dim Reg As List(Of ExisT) = respuestaAlm.data
                If Reg.Count > 0 Then
                    TextBox36.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox36, 3)

                    TextBox37.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox37, 3)

                End If
            End If

        Else
            TextBox37.Enabled = False
        End If


        If Not ComboBox5.Text = "" Then
            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx" + "&campos=" + "sum(a.cant*d.Inventario) as Cantidad" + "&where=" + "and a.CodIdBasico = '" + TextBox1.Text.Replace("\", "\\").Replace("'", "''") + "' and a.IdAlm='" + ComboBox5.SelectedValue.ToString.Replace("\", "\\").Replace("'", "''") + "'")


            Dim respuestaAlm = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            TextBox40.Enabled = True
            If respuestaAlm.status = 100 Then
                Dim Reg As List(Of ExisT) = respuestaAlm.data
                If Reg.Count > 0 Then
                    TextBox39.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox39, 3)

                    TextBox40.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox40, 3)

                End If
            End If


        Else
            TextBox40.Enabled = False
        End If


        If Not ComboBox6.Text = "" Then

            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx" + "&campos=" + "sum(a.cant*d.Inventario) as Cantidad" + "&where=" + "and a.CodIdBasico = '" + TextBox1.Text.Replace("\", "\\").Replace("'", "''") + "' and a.IdAlm='" + ComboBox6.SelectedValue.ToString.Replace("\", "\\").Replace("'", "''") + "'")


            Dim respuestaAlm = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            TextBox46.Enabled = True
            If respuestaAlm.status = 100 Then
                Dim Reg As List(Of ExisT) = respuestaAlm.data
                If Reg.Count > 0 Then
                    TextBox45.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox45, 3)

                    TextBox46.Text = IIf(Reg(0).Cantidad Is Nothing, "0", Reg(0).Cantidad)
                    SepDecFormat(TextBox46, 3)

                End If
            End If

        Else
            TextBox46.Enabled = False
        End If

        ' totalst runs last so the totals and Button3 reflect the freshly loaded values.
        totalst()


    End Sub

    ''' <summary>
    ''' The counted box of the first slot uses the same key handlers as the other counted boxes,
    ''' with 3 decimals passed to SepDecVacios.
    ''' </summary>
    Private Sub TextBox31_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox31.KeyUp
        SepDecVacios(e, TextBox31, 3)

    End Sub

    Private Sub TextBox31_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox31.KeyPress
        SepDec(e, TextBox31)


    End Sub

    ''' <summary>
    ''' The difference is counted minus current, for example 12.000 − 10.000 = 2.000. It goes into
    ''' TextBox26, the ComboBox2 quantity that Button4 saves. A count below stock gives a negative
    ''' quantity.
    ''' </summary>
    Private Sub TextBox31_LostFocus(sender As Object, e As EventArgs) Handles TextBox31.LostFocus

        TextBox31.Text = FormatNumber(TextBox31.Text, 3)


        TextBox26.Text = FormatNumber(TextBox31.Text - TextBox23.Text, 3)


        totalst()

    End Sub

    Private Sub TextBox32_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox32.KeyUp
        SepDecVacios(e, TextBox32, 3)
    End Sub

    Private Sub TextBox32_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox32.KeyPress
        SepDec(e, TextBox32)

    End Sub

    Private Sub TextBox32_LostFocus(sender As Object, e As EventArgs) Handles TextBox32.LostFocus

        TextBox32.Text = FormatNumber(TextBox32.Text, 3)


        ' The ComboBox3 slot follows the same rule: TextBox32 minus TextBox22 goes into TextBox25.
        TextBox25.Text = FormatNumber(TextBox32.Text - TextBox22.Text, 3)


        totalst()
    End Sub

    Private Sub TextBox33_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox33.KeyUp
        SepDecVacios(e, TextBox33, 3)
    End Sub

    Private Sub TextBox33_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox33.KeyPress
        SepDec(e, TextBox33)
    End Sub

    Private Sub TextBox33_LostFocus(sender As Object, e As EventArgs) Handles TextBox33.LostFocus

        TextBox33.Text = FormatNumber(TextBox33.Text, 3)


        ' For the ComboBox4 slot, the difference goes into TextBox24.
        TextBox24.Text = FormatNumber(TextBox33.Text - TextBox8.Text, 3)


        totalst()

    End Sub

    ''' <summary>
    ''' Recomputes the two summary boxes and the enabled state of Button3 from the six slot trios.
    ''' Every box it reads must hold numeric text.
    ''' </summary>
    Public Sub totalst()

        ' An empty box is set to 0 so the sums below can convert it. This method applies that
        ' check only to TextBox20, TextBox46 and TextBox41.
        If TextBox20.Text = "" Then
            TextBox20.Text = 0
        End If

        If TextBox46.Text = "" Then
            TextBox46.Text = 0
        End If

        If TextBox41.Text = "" Then
            TextBox41.Text = 0
        End If

        ' TextBox17 sums the six counted quantities and TextBox18 sums the six differences.
        TextBox17.Text = FormatNumber(CDbl(TextBox31.Text) + CDbl(TextBox32.Text) + CDbl(TextBox33.Text) + CDbl(TextBox37.Text) + CDbl(TextBox40.Text) + CDbl(TextBox46.Text), 3)

        TextBox18.Text = FormatNumber(CDbl(TextBox26.Text) + CDbl(TextBox25.Text) + CDbl(TextBox24.Text) + CDbl(TextBox20.Text) + CDbl(TextBox38.Text) + CDbl(TextBox41.Text), 3)


        ' Each difference is tested on its own. Differences of 2.5 and −2.5 therefore enable
        ' Button3 even though TextBox18 shows 0.000.
        Button3.Enabled = TextBox26.Text <> 0 Or TextBox25.Text <> 0 Or TextBox24.Text <> 0 Or TextBox20.Text <> 0 Or TextBox38.Text <> 0 Or TextBox41.Text <> 0

    End Sub

    Private Sub Button3_Click_2(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox31_TextChanged(sender As Object, e As EventArgs) Handles TextBox31.TextChanged

    End Sub

    Private Sub TextBox31_MarginChanged(sender As Object, e As EventArgs) Handles TextBox31.MarginChanged

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Runs when Button3 is clicked. After a Yes, it deletes the current sale's pending file and
    ''' reloads the grid. The form's boxes are not cleared here.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If MsgBox("DESEA VACIAR ESTA TRANSACCION", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' The path is the executable's folder plus the trimmed sale folio and ".melmetec", the
            ' same file Button4 writes to. If that file is absent, nothing is deleted.
            If IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec") Then
                IO.File.Delete(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
            End If

            System.Media.SystemSounds.Hand.Play()

            LlenarGrid()
        End If
    End Sub


End Class
