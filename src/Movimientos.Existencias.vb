Option Compare Text
Imports Newtonsoft.Json
Partial Public Class Movimientos
    Inherits Form

    ''' <summary>
    ''' Loads the product picked through ProductoBuscar and leaves when the returned Id is empty,
    ''' after clearing the form with Limpiar. It fills the cost, price, margin and tax boxes from
    ''' one query, zeroes the entry boxes, runs calcular2 and then calcular, and finally enables
    ''' GroupBox5 and moves the cursor to the first amount box.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Prod As ProductosBS = ProductoBuscar("", 0)
        If Prod.Id = "" Then Limpiar() : Exit Sub
        TextBox1.Text = Prod.Id
        TextBox9.Text = Prod.Producto
        ' Processes pending window messages so the Id and name show on screen before the blocking
        ' ApiRest call below.
        Application.DoEvents()
        ' The request joins the product to its family name, its tax name and value, and its brand,
        ' filtered by the chosen product's CodIdBasico. The raw response text stays in TextBox2
        ' and is parsed on the next line.
        TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecProducto a inner join PosUpvarios b on a.idcompany=b.idcompany and a.Idfamilia =b.IdVarios and b.tipoitem=2 inner join PosUpvarios c on a.idcompany=c.idcompany and a.Impuesto =c.IdVarios and c.tipoitem=0 inner join PosUpc_marcas d on a.idcompany=d.idcompany and a.marca=d.idmarca&campos=a.*,upper(b.Item) as NFam, concat(upper(c.Item),' ==> ',c.valor*100) as NImp,c.valor*100 as MImp, d.nombre as Nmarca&where=and a.CodIdBasico = '" & Prod.Id & "'")
        Dim Miapi As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)

        ' The price boxes are filled only when the status is 100 and at least one row comes back.
        ' Otherwise they keep whatever they held before.
        If Miapi.status = 100 Then

            Dim pr As List(Of ProductosT) = Miapi.data
            If pr.Count > 0 Then
                TextBox30.Text = pr(0).CostoNeto
                SepDecFormat(TextBox30, Cd)
                TextBox28.Text = pr(0).Costo
                SepDecFormat(TextBox28, Cd)
                ' TextBox29 holds the net cost minus the cost, at Cd decimals. With CostoNeto 119
                ' and Costo 100 it shows 19. It reads TextBox30 and TextBox28 after SepDecFormat
                ' has reformatted them, so their text must still convert with CDbl.
                TextBox29.Text = FormatNumber(CDbl(TextBox30.Text) - CDbl(TextBox28.Text), Cd)
                TextBox27.Text = pr(0).PrecioVenta
                SepDecFormat(TextBox27, Cd)
                TextBox34.Text = pr(0).PrecioNeto
                SepDecFormat(TextBox34, Cd)
                ' TextBox35 holds the sale price minus the net price. With PrecioVenta 119 and
                ' PrecioNeto 100 it gets 19, and the next line formats it to Cd decimals.
                TextBox35.Text = CDbl(TextBox27.Text) - CDbl(TextBox34.Text)
                SepDecFormat(TextBox35, Cd)
                TextBox16.Text = pr(0).PrecioNeto
                SepDecFormat(TextBox16, Cd)
                ' Margen goes to both TextBox24 and TextBox42 at two decimals. TextBox24 is also
                ' the third group's result box, so calcular2 and calcular below write over this
                ' value.
                TextBox24.Text = pr(0).Margen
                SepDecFormat(TextBox24, 2)
                TextBox42.Text = pr(0).Margen
                SepDecFormat(TextBox42, 2)
                ' MImp is the tax value times 100, as built in the query. A stored value of 0.19
                ' shows as 19.
                TextBox43.Text = pr(0).MImp
                SepDecFormat(TextBox43, 2)
                ' NImp is the upper-cased tax name, then " ==> ", then the value times 100.
                ' TextBox44 receives the raw Impuesto key that the query joins to the tax row.
                Label26.Text = pr(0).NImp
                TextBox44.Text = pr(0).Impuesto
            End If
        End If
        ' These zeros are what calcular2 parses for the first groups it recalculates. calcular
        ' then resets all the stock, amount and result boxes to 0.000 anyway.
        TextBox21.Text = FormatNumber(0, Cd)
        TextBox22.Text = FormatNumber(0, Cd)
        TextBox26.Text = FormatNumber(0, 3)
        TextBox25.Text = FormatNumber(0, Cd)
        TextBox23.Text = FormatNumber(0, 3)
        TextBox31.Text = FormatNumber(0, 3)
        TextBox32.Text = FormatNumber(0, Cd)
        TextBox33.Text = FormatNumber(0, Cd)
        calcular2()
        calcular()
        ' The movement group is usable only after a product has been loaded this way.
        GroupBox5.Enabled = True
        TextBox31.Focus()
    End Sub
    ''' <summary>
    ''' Zeroes every stock, amount and result box, then loads the product's total stock into
    ''' TextBox21. For each warehouse combo with text, it loads that warehouse's stock into the
    ''' paired stock box and enables the paired amount box. The pairs are ComboBox2/23/31,
    ''' ComboBox3/22/32, ComboBox4/8/33, ComboBox1/36/37, ComboBox5/39/40 and ComboBox6/45/46. The
    ''' result boxes stay at 0.000 because this method does not call calcular2. It ends with
    ''' totalst.
    ''' </summary>
    Sub calcular()
        'calcular existencias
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
        ' The stock is the sum of each movement's quantity times the Inventario factor of its
        ' movement type. For example, rows of 5 and 2 whose types have factors 1 and -1 give 3.
        TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx&campos=sum(a.cant*d.Inventario) as Cantidad&where=and a.CodIdBasico = '" & TextBox1.Text & "'")
        Dim Miapi As ApiResponseExisT = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
        If Miapi.status = 100 Then

            Dim pr As List(Of ExisT) = Miapi.data
            If pr.Count > 0 Then
                ' A sum over no rows comes back as Nothing and is shown as 0. A failed status or
                ' an empty list leaves the 0.000 set above.
                TextBox21.Text = IIf(pr(0).Cantidad Is Nothing, "0", pr(0).Cantidad)
                SepDecFormat(TextBox21, 3)
            End If
        End If

        Application.DoEvents()
        ' The combo's text decides whether the warehouse is queried. SelectedValue supplies the
        ' IdAlm filter.
        If ComboBox2.Text <> "" Then
            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx&campos=sum(a.cant*d.Inventario) as Cantidad&where=and a.CodIdBasico = '" & TextBox1.Text & "' and a.IdAlm='" & ComboBox2.SelectedValue.ToString & "'")
            Dim Miapi2 As ApiResponseExisT = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            ' The amount box is enabled as soon as the warehouse has text, even if the query then
            ' returns no row. In that case the stock stays at 0.000.
            TextBox31.Enabled = True
            If Miapi2.status = 100 Then

                Dim pr2 As List(Of ExisT) = Miapi2.data
                If pr2.Count > 0 Then
                    TextBox23.Text = IIf(pr2(0).Cantidad Is Nothing, "0", pr2(0).Cantidad)
                    SepDecFormat(TextBox23, 3)
                    ' The amount box restarts at zero for each load, so no movement carries over
                    ' from the previous product.
                    TextBox31.Text = 0
                    SepDecFormat(TextBox31, 3)
                End If
            End If
        Else
            ' A disabled amount box keeps its 0.000, so totalst and calcular2 can still parse it.
            TextBox31.Enabled = False
        End If
        '
        If ComboBox3.Text <> "" Then
            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx&campos=sum(a.cant*d.Inventario) as Cantidad&where=and a.CodIdBasico = '" & TextBox1.Text & "' and a.IdAlm='" & ComboBox3.SelectedValue.ToString & "'")
            Dim Miapi3 As ApiResponseExisT = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            TextBox32.Enabled = True
            If Miapi3.status = 100 Then

                Dim pr3 As List(Of ExisT) = Miapi3.data
                If pr3.Count > 0 Then
                    TextBox22.Text = IIf(pr3(0).Cantidad Is Nothing, "0", pr3(0).Cantidad)
                    SepDecFormat(TextBox22, 3)
                    TextBox32.Text = 0
                    SepDecFormat(TextBox32, 3)
                End If
            End If
        Else
            TextBox32.Enabled = False
        End If
        '
        If ComboBox4.Text <> "" Then
            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx&campos=sum(a.cant*d.Inventario) as Cantidad&where=and a.CodIdBasico = '" & TextBox1.Text & "' and a.IdAlm='" & ComboBox4.SelectedValue.ToString & "'")
            Dim Miapi4 As ApiResponseExisT = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            TextBox33.Enabled = True
            If Miapi4.status = 100 Then

                Dim pr4 As List(Of ExisT) = Miapi4.data
                If pr4.Count > 0 Then
                    TextBox8.Text = IIf(pr4(0).Cantidad Is Nothing, "0", pr4(0).Cantidad)
                    SepDecFormat(TextBox8, 3)
                    TextBox33.Text = 0
                    SepDecFormat(TextBox33, 3)
                End If
            End If
        Else
            TextBox33.Enabled = False
        End If
        '
        If ComboBox1.Text <> "" Then
            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx&campos=sum(a.cant*d.Inventario) as Cantidad&where=and a.CodIdBasico = '" & TextBox1.Text & "' and a.IdAlm='" & ComboBox1.SelectedValue.ToString & "'")
            Dim Miapi6 As ApiResponseExisT = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            TextBox37.Enabled = True
            If Miapi6.status = 100 Then

                Dim pr6 As List(Of ExisT) = Miapi6.data

                If pr6.Count > 0 Then
                    TextBox36.Text = IIf(pr6(0).Cantidad Is Nothing, "0", pr6(0).Cantidad)
                    SepDecFormat(TextBox36, 3)
                    TextBox37.Text = 0
                    SepDecFormat(TextBox37, 3)
                End If
            End If
        Else
            TextBox37.Enabled = False
        End If
        '
        If ComboBox5.Text <> "" Then
            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx&campos=sum(a.cant*d.Inventario) as Cantidad&where=and a.CodIdBasico = '" & TextBox1.Text & "' and a.IdAlm='" & ComboBox5.SelectedValue.ToString & "'")
            Dim Miapi7 As ApiResponseExisT = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            TextBox40.Enabled = True
            If Miapi7.status = 100 Then

                Dim pr7 As List(Of ExisT) = Miapi7.data
                If pr7.Count > 0 Then
                    TextBox39.Text = IIf(pr7(0).Cantidad Is Nothing, "0", pr7(0).Cantidad)
                    SepDecFormat(TextBox39, 3)
                    TextBox40.Text = 0
                    SepDecFormat(TextBox40, 3)
                End If
            End If
        Else
            TextBox40.Enabled = False
        End If
        '
        If ComboBox6.Text <> "" Then
            TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx&campos=sum(a.cant*d.Inventario) as Cantidad&where=and a.CodIdBasico = '" & TextBox1.Text & "' and a.IdAlm='" & ComboBox6.SelectedValue.ToString & "'")
            Dim Miapi8 As ApiResponseExisT = JsonConvert.DeserializeObject(Of ApiResponseExisT)(TextBox2.Text)
            TextBox46.Enabled = True
            If Miapi8.status = 100 Then

                Dim pr8 As List(Of ExisT) = Miapi8.data
                If pr8.Count > 0 Then
                    TextBox45.Text = IIf(pr8(0).Cantidad Is Nothing, "0", pr8(0).Cantidad)
                    SepDecFormat(TextBox45, 3)
                    TextBox46.Text = 0
                    SepDecFormat(TextBox46, 3)
                End If
            End If
        Else
            TextBox46.Enabled = False
        End If
        ' Totals are refreshed from the freshly zeroed amounts and results.
        totalst()
    End Sub
    ''' <summary>
    ''' Each of the six amount boxes works the same way. SepDecVacios runs on KeyUp, SepDec on
    ''' KeyPress, and LostFocus formats, recalculates and totals.
    ''' </summary>
    Private Sub TextBox31_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox31.KeyUp
        SepDecVacios(e, TextBox31, Cd)
    End Sub

    Private Sub TextBox31_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox31.KeyPress
        SepDec(e, TextBox31)
    End Sub

    Private Sub TextBox31_LostFocus(sender As Object, e As EventArgs) Handles TextBox31.LostFocus
        ' FormatNumber throws on text that does not convert to a number, so the recalculation
        ' below is skipped for that input.
        TextBox31.Text = FormatNumber(TextBox31.Text, 3)
        ' calcular2 runs before totalst because it may cap amounts and rewrite the result boxes
        ' that totalst reads.
        calcular2()
        totalst()
    End Sub

    Private Sub TextBox32_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox32.KeyUp
        SepDecVacios(e, TextBox32, Cd)
    End Sub

    Private Sub TextBox32_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox32.KeyPress
        SepDec(e, TextBox32)
    End Sub

    Private Sub TextBox32_LostFocus(sender As Object, e As EventArgs) Handles TextBox32.LostFocus
        TextBox32.Text = FormatNumber(TextBox32.Text, 3)
        calcular2()
        totalst()
    End Sub

    Private Sub TextBox33_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox33.KeyUp
        SepDecVacios(e, TextBox33, Cd)
    End Sub

    Private Sub TextBox33_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox33.KeyPress
        SepDec(e, TextBox33)
    End Sub

    Private Sub TextBox33_LostFocus(sender As Object, e As EventArgs) Handles TextBox33.LostFocus
        TextBox33.Text = FormatNumber(TextBox33.Text, 3)
        calcular2()
        totalst()
    End Sub
    Private Sub TextBox37_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox37.KeyUp
        SepDecVacios(e, TextBox37, Cd)
    End Sub

    Private Sub TextBox37_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox37.KeyPress
        SepDec(e, TextBox37)
    End Sub

    Private Sub TextBox37_LostFocus(sender As Object, e As EventArgs) Handles TextBox37.LostFocus
        TextBox37.Text = FormatNumber(TextBox37.Text, 3)
        calcular2()
        totalst()
    End Sub

    Private Sub TextBox40_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox40.KeyUp
        SepDecVacios(e, TextBox40, Cd)
    End Sub

    Private Sub TextBox40_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox40.KeyPress
        SepDec(e, TextBox40)
    End Sub

    Private Sub TextBox40_LostFocus(sender As Object, e As EventArgs) Handles TextBox40.LostFocus
        TextBox40.Text = FormatNumber(TextBox40.Text, 3)
        calcular2()
        totalst()
    End Sub
    Private Sub TextBox46_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox46.KeyUp
        SepDecVacios(e, TextBox46, Cd)
    End Sub

    Private Sub TextBox46_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox46.KeyPress
        SepDec(e, TextBox46)
    End Sub

    Private Sub TextBox46_LostFocus(sender As Object, e As EventArgs) Handles TextBox46.LostFocus
        TextBox46.Text = FormatNumber(TextBox46.Text, 3)
        calcular2()
        totalst()
    End Sub

    ''' <summary>
    ''' Sums the six amount boxes into TextBox17 and the six result boxes into TextBox18, both at Cd
    ''' decimals. Button3 is enabled when any result is non-zero. With results 22, 0, 0, 0, 0, 0 the
    ''' total is 22 and Button3 is enabled.
    ''' </summary>
    Sub totalst()
        TextBox17.Text = FormatNumber(CDbl(TextBox31.Text) + CDbl(TextBox32.Text) + CDbl(TextBox33.Text) + CDbl(TextBox37.Text) + CDbl(TextBox40.Text) + CDbl(TextBox46.Text), Cd)
        TextBox18.Text = FormatNumber(CDbl(TextBox26.Text) + CDbl(TextBox25.Text) + CDbl(TextBox24.Text) + CDbl(TextBox20.Text) + CDbl(TextBox38.Text) + CDbl(TextBox41.Text), Cd)
        Button3.Enabled = CDbl(TextBox26.Text) <> 0 Or CDbl(TextBox25.Text) <> 0 Or CDbl(TextBox24.Text) <> 0 Or CDbl(TextBox20.Text) <> 0 Or CDbl(TextBox38.Text) <> 0 Or CDbl(TextBox41.Text) <> 0
    End Sub
    ''' <summary>
    ''' Nothing happens unless the user answers Yes to the confirmation. On Yes, the file named
    ''' after the trimmed VtaActual text with the ".melmetec" extension is deleted from the
    ''' executable's folder if it exists. The sound and the grid refresh follow whether or not a
    ''' file was there.
    ''' </summary>
    Private Sub Button3_Click_2(sender As Object, e As EventArgs) Handles Button3.Click
        If MsgBox("DESEA VACIAR ESTA TRANSACCION", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec") Then
                IO.File.Delete(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
            End If
            System.Media.SystemSounds.Hand.Play()
            LlenarGrid()
        End If
    End Sub

    ''' <summary>
    ''' A change of movement type recalculates all six groups, not only this one. totalst is not
    ''' called here, so the totals catch up on the next LostFocus or calcular.
    ''' </summary>
    Private Sub ComboBox12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox12.SelectedIndexChanged
        calcular2()
    End Sub
    Private Sub ComboBox10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox10.SelectedIndexChanged
        ' Same handling for the second group's type combo.
        calcular2()
    End Sub

    Private Sub ComboBox11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox11.SelectedIndexChanged
        ' Same handling for the third group's type combo.
        calcular2()
    End Sub

    Private Sub ComboBox9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox9.SelectedIndexChanged
        ' Same handling for the fourth group's type combo.
        calcular2()
    End Sub

    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged
        ' Same handling for the fifth group's type combo.
        calcular2()
    End Sub

    Private Sub ComboBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox7.SelectedIndexChanged
        ' Same handling for the sixth group's type combo.
        calcular2()
    End Sub

End Class
