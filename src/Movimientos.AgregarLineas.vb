' Turns the product fields of the Movimientos form into JSON records and stores them in a file
' beside the executable, named from the trimmed text of VtaActual plus .melmetec. Button1_Click
' can first veto saving when the factor in TextBox14 is -1 and the grid holds no positive quantity
' for the product. It then walks six quantity slots. Each slot pairs a quantity box, a warehouse
' combo and a mode combo, and writes one plain record, one negated record, or a negated and a
' positive record. Each record is prepended: the file is read, rewritten with the new line, and
' the old text is appended after it.
Option Compare Text
Imports Newtonsoft.Json
Imports System.IO
Imports System.Media
Partial Public Class Movimientos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs in two phases: the grid guard, which can only veto, then the six slot writes in a fixed
    ''' order from TextBox31 to TextBox46. Records reach the file one at a time. A conversion error
    ''' in a later slot therefore leaves the earlier records already stored, and it also skips the
    ''' sound, Limpiar and LlenarGrid at the end.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Login and company are read once, so every record this click writes carries the same
        ' Login and IdcompanyAut, even when several slots and branches fire.
        Dim UserNow As String = UserActual.Login
        ' Kept as a string and copied into IdcompanyAut unchanged in every branch below.
        Dim IdCompany As String = UserActual.IdCompany
        ' Starts at 0, so when no grid row matches the product code the sum stays 0 and the check
        ' below refuses the save.
        Dim cantEnFactura As Double
        ' PermiteGrabar is the only link between the guard and the writes; the code sets it to
        ' False only in the branch that shows the message.
        Dim PermiteGrabar As Boolean = True
        ' Only a factor of -1 in TextBox14 runs the invoice check. Any other value skips it, and
        ' PermiteGrabar stays True.
        If TextBox14.Text = "-1" Then ' solo validara cuando sea la factura se dejara pasar las misma cantidad que elegio inicialmente
            ' This sums column 5 of every grid row whose column 0 matches the product code, so
            ' several rows for the same code add up. TextBox1 must hold a number, since it is
            ' compared with Val's Double result.
            For Each fila As DataGridViewRow In DataGridView1.Rows
                ' Val reads only the leading numeric part of the cell, so a cell holding 105A
                ' matches a code of 105. The comparison with TextBox1's text is numeric, so Option
                ' Compare Text plays no part here.
                If Val(fila.Cells(0).Value) = TextBox1.Text Then
                    ' Each matched cell is added through late binding, so it must convert to a
                    ' number. With two rows for code 105 holding 2 and 3, cantEnFactura ends at 5
                    ' and the save may go on.
                    cantEnFactura += fila.Cells(5).Value
                End If
            Next

            ' Only the sign of the sum matters: any positive total, even 0.5, lets the save go on.
            ' The quantities typed in the six slot boxes are not compared with it here, so a
            ' return larger than the grid total still passes this check.
            If cantEnFactura > 0 Then
                PermiteGrabar = True
            Else
                ' On failure the message, the False flag and the focus move happen together.
                ' Nothing is written, the form is not cleared, and the user is left on the product
                ' code box to change it.
                MsgBox("PRODUCTO NO EXISTE EN LA FACTURA O YA LO DEVOLVIERON")
                PermiteGrabar = False
                ' Focus goes back to TextBox1 because the guard matched against that box; the slot
                ' boxes keep what was typed.
                TextBox1.Focus()
            End If
        End If
        ' Everything from here to the end of the handler runs only when the guard passed or was
        ' skipped, including the sound and the two closing calls.
        If PermiteGrabar Then
            ' One ItemCompra serves every record of this click. Each branch assigns the same set
            ' of properties before serializing, so values from an earlier branch or slot do not
            ' leak into a later line. A property added to the class needs the same assignment in
            ' every branch to keep that true.
            Dim ItemCompra As New ItemCompra
            ' Slot one: quantity in TextBox31, own warehouse in ComboBox2, mode in ComboBox12. The
            ' text is compared numerically with 0, so 0 or 0.00 skips the slot. Empty or
            ' non-numeric text raises a conversion error and stops the click before any of this
            ' slot's records are written.
            If TextBox31.Text <> 0 Then
                ' At most one of the three tests below is true for a given mode value. 0 writes a
                ' plain record, -1 writes a negated one, and any positive value moves the quantity
                ' to the warehouse with that id. A value such as -2 matches none of them, and the
                ' slot writes nothing.
                If ComboBox12.SelectedValue = 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' TextBox1 and TextBox9 are copied as text. CodIdBasico is the same value the
                    ' grid guard matched against column 0.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ' Each numeric property goes through FormatRegion, with Cd or 2 as the second
                    ' argument, and then through formatbd before it is stored. Precio is converted
                    ' with CDbl first.
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ' IdAlm takes the SelectedValue of ComboBox2 and Alm its visible text, so both
                    ' describe the slot's own warehouse.
                    ItemCompra.IdAlm = ComboBox2.SelectedValue
                    ' Text times text is converted to numbers by late binding. Quantity 4 with
                    ' factor 1 gives Cant 4, and with factor -1 gives -4. This line passes 3 to
                    ' FormatRegion, while every other Cant in the method passes Cd.
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox31.Text * TextBox14.Text), 3))
                    ' Total is built from TextBox30, the value also stored as Costo, not from the
                    ' Precio in TextBox27. Quantity 4, factor -1 and 2.5 give -10.
                    ItemCompra.Total = formatbd(FormatRegion((TextBox31.Text * TextBox14.Text * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox2.Text
                    ' TextBox30's text goes to FormatRegion without CDbl, unlike Precio and the
                    ' gross values.
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ' Margen and TasImpto pass 2 to FormatRegion instead of Cd. Neither is scaled
                    ' by quantity or factor, so they are the same in every record of a click.
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ' CostoBruto and PrecioBruto are stored per unit, like Costo and Precio. Only
                    ' Cant, Total and MontoImpto multiply by the quantity.
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ' MontoImpto scales TextBox29 by quantity and factor, just as Total scales
                    ' TextBox30: 4 × 1 × 0.38 gives 1.52. TasImpto is stored beside it but is not
                    ' used in this product.
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox31.Text * TextBox14.Text * TextBox29.Text, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    ' JsonConvert's default formatting puts the whole record on one line, which
                    ' lets the file hold one record per line.
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    ' The file sits in the executable's folder and is named after VtaActual's
                    ' trimmed text, so every slot and every click for the same document shares one
                    ' file. fe records whether earlier contents have to be carried over.
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    ' strRea stays unset unless fe is True, and it is read only under that same
                    ' condition.
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        ' The whole file is read into memory, and the reader is closed before the
                        ' writer below reopens the same path. The second argument lets the reader
                        ' pick the encoding from a byte order mark.
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    ' Append False truncates the file or creates it, so right after this write the
                    ' file holds only the new record.
                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    ' The earlier text is written back below the new line, which keeps the newest
                    ' record at the top. With slots one and two both writing, slot two's record
                    ' ends up above slot one's.
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        ' strRea is passed through Trim before WriteLine. An existing but empty
                        ' file still gets one empty line after the record.
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If





                '-----------------------------INVENTARIO DE OBSEQUIO-------------------------------------
                If ComboBox12.SelectedValue = -1 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Gift line: the quantity, Total, Precio, Costo, CostoBruto, PrecioBruto and
                    ' MontoImpto are negated, while Margen and TasImpto keep their sign. With
                    ' TextBox31 = 3 and TextBox14 = 1, Cant is -3.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ' The sign flip is applied to TextBox27's text before FormatRegion, so
                    ' FormatRegion receives the negative value. The same holds for CostoBruto and
                    ' PrecioBruto below.
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ItemCompra.IdAlm = ComboBox2.SelectedValue
                    ' Unlike the plain record of this slot, Cant here passes Cd to FormatRegion.
                    ' With quantity 3 and factor -1, 3 × -1 × -1 gives Cant 3, so a gift line
                    ' under the -1 factor comes out positive.
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox31.Text * TextBox14.Text * -1), Cd))
                    ' Total follows the same sign rule: quantity 3, factor 1 and TextBox30 of 2.5
                    ' give 3 × 1 × 2.5 × -1 = -7.5.
                    ItemCompra.Total = formatbd(FormatRegion((TextBox31.Text * TextBox14.Text * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox2.Text
                    ' Here the sign flip is applied to FormatRegion's result instead of its input,
                    ' so that result must convert to a number before formatbd receives it.
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ' MontoImpto is negated together with Total, so a gift record carries a
                    ' negative tax amount beside the unchanged TasImpto.
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox31.Text * TextBox14.Text * TextBox29.Text * -1, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    ' Serialized from the same ItemCompra, which now holds the negated values.
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    ' Only one of the three mode branches runs per slot, so for slot one this
                    ' check can only find a file left by an earlier click.
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If

                '-----------------------------INVENTARIO DESCUENTO -------------------------------------
                If ComboBox12.SelectedValue > 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Transfer case. Two records are written: first a negated one for ComboBox2's
                    ' warehouse, then a positive one for the warehouse whose id is ComboBox12's
                    ' value. With quantity 4 and factor 1, ComboBox2 gets Cant -4 and ComboBox12
                    ' gets 4; with factor -1 the signs swap.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ' This first record still names ComboBox2, the warehouse the quantity leaves.
                    ItemCompra.IdAlm = ComboBox2.SelectedValue
                    ' The factor and the flip multiply together: quantity 4 and factor -1 give 4 ×
                    ' -1 × -1 = 4 for the outgoing record.
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox31.Text * TextBox14.Text * -1), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox31.Text * TextBox14.Text * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox2.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox31.Text * TextBox14.Text * TextBox29.Text * -1, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    ' lineaJson, fe, strRea, oRead and objWriter are declared in this block, and
                    ' the second record below reuses them instead of declaring them again.
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If

                    ' Second record of the transfer. The same ItemCompra is refilled, which
                    ' overwrites every negated value from the first record.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ' The mode combo also serves as the destination warehouse, so its positive
                    ' SelectedValue is stored as IdAlm and its text as Alm.
                    ItemCompra.IdAlm = ComboBox12.SelectedValue
                    ' Cant passes Cd here, while the plain record of this slot passes 3.
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox31.Text * TextBox14.Text), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox31.Text * TextBox14.Text * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox12.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox31.Text * TextBox14.Text * TextBox29.Text, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    ' lineaJson is reassigned, not redeclared, because the Dim above is in the
                    ' same block.
                    lineaJson = JsonConvert.SerializeObject(ItemCompra)

                    ' The file was just written, so fe is True and the re-read picks up the
                    ' outgoing record. Prepending the incoming record leaves the file in this
                    ' order: incoming, outgoing, then older records.
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    ' The file is truncated again. The outgoing record survives only through
                    ' strRea, which is appended below.
                    objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If
                'INVENTARIO BASE '---------------------------------------------
            End If

            ' Slot two: quantity TextBox32, own warehouse ComboBox3, mode ComboBox10. Slot one has
            ' already written, so its records end up below this slot's records in the file.
            If TextBox32.Text <> 0 Then
                ' Plain record for ComboBox3. Quantity 2, factor 1 and TextBox30 of 10 give Cant 2
                ' and Total 20.
                If ComboBox10.SelectedValue = 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ItemCompra.IdAlm = ComboBox3.SelectedValue
                    ' Cant passes Cd to FormatRegion, as does every quantity in slots two to six.
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox32.Text * TextBox14.Text), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox32.Text * TextBox14.Text * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox3.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ' MontoImpto uses TextBox32 as the quantity, the same box as Cant and Total,
                    ' so all three scale together.
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox32.Text * TextBox14.Text * TextBox29.Text, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    ' If slot one wrote anything in this click, the file exists now, and its
                    ' records are carried below this one.
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If

                '-----------------------------INVENTARIO DE OBSEQUIO-------------------------------------


                If ComboBox10.SelectedValue = -1 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Gift record for ComboBox3. Quantity 2 and factor 1 give Cant -2, and with
                    ' TextBox30 of 10, Total -20. Margen and TasImpto keep their sign.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ItemCompra.IdAlm = ComboBox3.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox32.Text * TextBox14.Text * -1), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox32.Text * TextBox14.Text * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox3.Text
                    ' As in slot one, Costo is negated after FormatRegion, while Precio,
                    ' CostoBruto and PrecioBruto are negated before it.
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox32.Text * TextBox14.Text * TextBox29.Text * -1, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    ' The serialized line carries ComboBox3's id and text, so the gift is recorded
                    ' against the slot's own warehouse, not a second one.
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If

                '-----------------------------INVENTARIO DESCUENTO -------------------------------------
                If ComboBox10.SelectedValue > 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Transfer out of ComboBox3, negated record first. Quantity 2 and factor -1
                    ' give Cant 2 here, because the factor and the flip cancel.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ItemCompra.IdAlm = ComboBox3.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox32.Text * TextBox14.Text * -1), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox32.Text * TextBox14.Text * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox3.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox32.Text * TextBox14.Text * TextBox29.Text * -1, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    ' This is the first of two writes for the transfer. Its variables are reused
                    ' for the incoming record further down.
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If

                    ' Incoming record for ComboBox10's warehouse, refilled on the same ItemCompra.
                    ' With quantity 2 and factor -1 its Cant is -2, the mirror of the record
                    ' above.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ' ComboBox10's value is the destination id, so the positive entries of the
                    ' mode combo must be warehouse ids.
                    ItemCompra.IdAlm = ComboBox10.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox32.Text * TextBox14.Text), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox32.Text * TextBox14.Text * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox10.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox32.Text * TextBox14.Text * TextBox29.Text, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    lineaJson = JsonConvert.SerializeObject(ItemCompra)

                    ' Re-read after the outgoing write, so the file order becomes incoming,
                    ' outgoing, then everything written before.
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If
            End If

            ' Slot three: quantity TextBox33, own warehouse ComboBox4, mode ComboBox11. Its
            ' records are prepended above those of slots one and two.
            If TextBox33.Text <> 0 Then
                ' Plain record for ComboBox4. Quantity 5, factor 1 and TextBox29 of 0.2 give
                ' MontoImpto 1.
                If ComboBox11.SelectedValue = 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ItemCompra.IdAlm = ComboBox4.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox33.Text * TextBox14.Text), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox33.Text * TextBox14.Text * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox4.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox33.Text * TextBox14.Text * TextBox29.Text, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    ' The path is rebuilt from VtaActual for each record. All records of a click
                    ' share it, because nothing in this handler changes VtaActual.
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If

                '-----------------------------INVENTARIO DE OBSEQUIO-------------------------------------
                If ComboBox11.SelectedValue = -1 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Gift record for ComboBox4. Quantity 5 and factor 1 give Cant -5, and with
                    ' TextBox29 of 0.2, MontoImpto -1.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ItemCompra.IdAlm = ComboBox4.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox33.Text * TextBox14.Text * -1), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox33.Text * TextBox14.Text * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox4.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox33.Text * TextBox14.Text * TextBox29.Text * -1, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If

                '-----------------------------INVENTARIO DE DESCUENTO -------------------------------------
                If ComboBox11.SelectedValue > 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Transfer out of ComboBox4 into ComboBox11's warehouse. The negated record is
                    ' written first and the positive one after it, and each is prepended.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ItemCompra.IdAlm = ComboBox4.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox33.Text * TextBox14.Text * -1), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox33.Text * TextBox14.Text * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox4.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox33.Text * TextBox14.Text * TextBox29.Text * -1, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If

                    ' Incoming record for ComboBox11's warehouse. Quantity 5 and factor 1 give
                    ' Cant 5 here and -5 in the record above, so the two lines net to zero across
                    ' the two warehouses.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ' IdAlm and Alm switch from ComboBox4 to ComboBox11. Every other property
                    ' comes from the same boxes as the outgoing record.
                    ItemCompra.IdAlm = ComboBox11.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox33.Text * TextBox14.Text), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox33.Text * TextBox14.Text * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox11.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion(TextBox33.Text * TextBox14.Text * TextBox29.Text, Cd))
                    ItemCompra.IdImpto = TextBox44.Text ' id impuesto
                    lineaJson = JsonConvert.SerializeObject(ItemCompra)

                    ' fe is True here after the write just above, so the old contents, now
                    ' including the outgoing record, are carried below the new line.
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If
            End If

            ' Slot four: quantity TextBox37, own warehouse ComboBox1, mode ComboBox9. The extra
            ' parentheses around TextBox14.Text in Total do not change the result.
            If TextBox37.Text <> 0 Then
                ' Plain record for ComboBox1. Quantity 1.5, factor 1 and TextBox30 of 4 give Cant
                ' 1.5 and Total 6.
                If ComboBox9.SelectedValue = 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ItemCompra.IdAlm = ComboBox1.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox37.Text * TextBox14.Text), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox37.Text * (TextBox14.Text) * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox1.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox37.Text * TextBox14.Text * TextBox29.Text), Cd))
                    ' IdImpto is copied from TextBox44 as text with no conversion.
                    ItemCompra.IdImpto = TextBox44.Text
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If

                '-----------------------------INVENTARIO DE OBSEQUIO-------------------------------------
                If ComboBox9.SelectedValue = -1 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Gift record for ComboBox1. With quantity 1.5 and factor -1, the negation and
                    ' the factor cancel, giving Cant 1.5 and, with TextBox30 of 4, Total 6.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ItemCompra.IdAlm = ComboBox1.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox37.Text * TextBox14.Text * -1), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox37.Text * (TextBox14.Text) * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox1.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox37.Text * TextBox14.Text * TextBox29.Text * -1), Cd))
                    ItemCompra.IdImpto = TextBox44.Text
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If
                '-----------------------------INVENTARIO DESCUENTO -------------------------------------
                If ComboBox9.SelectedValue > 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Transfer out of ComboBox1 toward ComboBox9's warehouse. The first, negated
                    ' record names ComboBox1.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ItemCompra.IdAlm = ComboBox1.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox37.Text * TextBox14.Text * -1), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox37.Text * (TextBox14.Text) * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox1.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox37.Text * TextBox14.Text * TextBox29.Text * -1), Cd))
                    ItemCompra.IdImpto = TextBox44.Text
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If

                    ' Incoming record for ComboBox9's warehouse. Its IdAlm and Alm come from the
                    ' mode combo, not from ComboBox1.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ItemCompra.IdAlm = ComboBox9.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox37.Text * TextBox14.Text), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox37.Text * (TextBox14.Text) * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox9.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox37.Text * TextBox14.Text * TextBox29.Text), Cd))
                    ItemCompra.IdImpto = TextBox44.Text
                    lineaJson = JsonConvert.SerializeObject(ItemCompra)

                    ' The re-read includes the outgoing record just written, so the pair stays
                    ' together at the top of the file.
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If
            End If


            ' Slot five: quantity TextBox40, own warehouse ComboBox5, mode ComboBox8.
            If TextBox40.Text <> 0 Then
                ' Plain record for ComboBox5. Quantity 10, factor -1 and TextBox30 of 3 give Cant
                ' -10 and Total -30.
                If ComboBox8.SelectedValue = 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ItemCompra.IdAlm = ComboBox5.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox5.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text * TextBox29.Text), Cd))
                    ItemCompra.IdImpto = TextBox44.Text
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If

                '-----------------------------INVENTARIO DE OBSEQUIO-------------------------------------
                If ComboBox8.SelectedValue = -1 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Gift record for ComboBox5. With quantity 10 and factor 1, Cant is -10, and
                    ' Costo is FormatRegion's result for TextBox30 multiplied by -1.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ItemCompra.IdAlm = ComboBox5.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text * -1), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox5.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text * TextBox29.Text * -1), Cd))
                    ItemCompra.IdImpto = TextBox44.Text
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If
                '-----------------------------INVENTARIO DESCUENTO -------------------------------------
                If ComboBox8.SelectedValue > 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Transfer out of ComboBox5 into ComboBox8's warehouse. It is written as two
                    ' prepended records, in the same order as in the other slots.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ItemCompra.IdAlm = ComboBox5.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text * -1), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox5.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text * TextBox29.Text * -1), Cd))
                    ItemCompra.IdImpto = TextBox44.Text
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If

                    ' Incoming record for ComboBox8's warehouse. Precio, Costo and the gross
                    ' values return to their positive form.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ItemCompra.IdAlm = ComboBox8.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox8.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox40.Text * TextBox14.Text * TextBox29.Text), Cd))
                    ItemCompra.IdImpto = TextBox44.Text
                    lineaJson = JsonConvert.SerializeObject(ItemCompra)

                    ' After the outgoing write the file exists, so this read always has the pair's
                    ' first record to carry over.
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If
            End If

            ' Slot six, the last: quantity TextBox46, own warehouse ComboBox6, mode ComboBox7. Its
            ' records end up at the top of the file for this click.
            If TextBox46.Text <> 0 Then
                ' Plain record for ComboBox6. Quantity 1 and factor 1 give Cant 1, Total equal to
                ' TextBox30 and MontoImpto equal to TextBox29.
                If ComboBox7.SelectedValue = 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ItemCompra.IdAlm = ComboBox6.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox6.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text * TextBox29.Text), Cd))
                    ItemCompra.IdImpto = TextBox44.Text
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If

                '-----------------------------INVENTARIO DE OBSEQUIO-------------------------------------
                If ComboBox7.SelectedValue = -1 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Gift record for ComboBox6, negated the same way as the gift records of the
                    ' other slots.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ItemCompra.IdAlm = ComboBox6.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text * -1), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox6.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text * TextBox29.Text * -1), Cd))
                    ItemCompra.IdImpto = TextBox44.Text
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If
                '-----------------------------INVENTARIO DESCUENTO -------------------------------------
                If ComboBox7.SelectedValue > 0 Then ' porque el combo del almacen cuando va en negativo trae un texto vacio
                    ' Transfer out of ComboBox6 into ComboBox7's warehouse. The negated record for
                    ' ComboBox6 is written first.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(TextBox27.Text * -1, Cd))
                    ItemCompra.IdAlm = ComboBox6.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text * -1), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text * TextBox30.Text * -1), Cd))
                    ItemCompra.Alm = ComboBox6.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd) * -1)
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(TextBox28.Text * -1, Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(TextBox34.Text * -1, Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text * TextBox29.Text * -1), Cd))
                    ItemCompra.IdImpto = TextBox44.Text
                    Dim lineaJson As String = JsonConvert.SerializeObject(ItemCompra)

                    Dim fe As Boolean
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim strRea As Object

                    Dim oRead As System.IO.StreamReader
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If


                    ' Incoming record for ComboBox7's warehouse, built from the same boxes as the
                    ' outgoing record with the signs restored.
                    ItemCompra.CodIdBasico = TextBox1.Text
                    ItemCompra.Producto = TextBox9.Text
                    ItemCompra.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                    ' ComboBox7's value is stored as the destination id, so a positive mode value
                    ' that is not a warehouse id would still be written here as one.
                    ItemCompra.IdAlm = ComboBox7.SelectedValue
                    ItemCompra.Cant = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text), Cd))
                    ItemCompra.Total = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text * TextBox30.Text), Cd))
                    ItemCompra.Alm = ComboBox7.Text
                    ItemCompra.Costo = formatbd(FormatRegion(TextBox30.Text, Cd))
                    ItemCompra.Login = UserNow
                    ItemCompra.IdcompanyAut = IdCompany
                    ItemCompra.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                    ItemCompra.CodExterno = ""
                    ItemCompra.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                    ItemCompra.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                    ItemCompra.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                    ItemCompra.MontoImpto = formatbd(FormatRegion((TextBox46.Text * TextBox14.Text * TextBox29.Text), Cd))
                    ItemCompra.IdImpto = TextBox44.Text
                    lineaJson = JsonConvert.SerializeObject(ItemCompra)

                    ' The re-read picks up the outgoing record for ComboBox6 along with the
                    ' records of all earlier slots.
                    fe = System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    If fe = True Then
                        oRead = New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        strRea = oRead.ReadToEnd()
                        oRead.Close()
                    End If

                    ' This last truncating write puts ComboBox7's incoming record at the very top
                    ' of the file.
                    objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    objWriter.WriteLine(lineaJson)
                    objWriter.Close()
                    If fe = True Then
                        objWriter = New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        objWriter.WriteLine(Trim(strRea))
                        objWriter.Close()
                    End If
                End If


            End If
            ' Played once per saved click, after all six slots, whether or not any slot wrote a
            ' record. A click with every quantity at 0 still reaches the sound and the two calls
            ' below.
            System.Media.SystemSounds.Hand.Play()

            ' Limpiar runs before LlenarGrid and only on the saving path; the path where the guard
            ' fails skips both.
            Limpiar()
            ' LlenarGrid is called last, after the file holds every record written by this click.
            LlenarGrid()
        End If

    End Sub

End Class
