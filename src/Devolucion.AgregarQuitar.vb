Imports System.IO
Imports Newtonsoft.Json

Partial Public Class Devolucion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds to the return file every unit of the selected purchase row that is still returnable,
    ''' with all rows matched on the product code. The remainder is the quantity bought (column 4 of
    ''' DataGridView1), less what DataGridView4 shows as returned (column 3), less what
    ''' DataGridView3 holds in this return (column 4).
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        ''Boton de agregar a la Caja en el apartado de click

        ''Antes de agregar a la caja revisamos si hay cupo para devolver el producto
        Try

            ''revisamos si hay existencia del producto seleccionado del grid de compra
            Dim miLogin As String = UserActual.Login
            Dim miIdCompanyAut As String = UserActual.IdCompany


            ' Looks the product up by the code in column 0 of the current purchase row, without
            ' padding. With no current row, the exception ends in the MsgBox below. The raw JSON
            ' is parked in TextBox2 and parsed from there.
            TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=*&where=and codidbasico='" & DataGridView1.CurrentRow.Cells(0).Value.ToString.Replace("'", "''") & "'")
            Dim respuesta As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)
            Dim esValido As Boolean


            ' TextBox14 is the quantity multiplier for the line built below. 1 makes an addition,
            ' while the removal buttons set it to -1.
            TextBox14.Text = 1
            If respuesta.status = 100 Then
                esValido = True

                Dim misdatos As List(Of Module1.ProductosT) = respuesta.data
                Dim cantidad As Integer = 0
                Dim cantDevuelta As Integer = 0
                Dim cantEnDevolucion As Integer = 0
                For Each row As DataGridViewRow In DataGridView1.Rows
                    ' Val and CDbl compare the codes as numbers, so 0000000123 and 123 match. All
                    ' rows with the same code are added up.
                    If Val(row.Cells(0).Value) = CDbl(misdatos(0).CodIdBasico) Then
                        cantidad = cantidad + row.Cells(4).Value
                    End If
                Next

                ''Revisamos si habia algo ya en el grid de devoluciones
                If DataGridView4.RowCount > 0 Then
                    For Each row As DataGridViewRow In DataGridView4.Rows
                        If Val(row.Cells(1).Value) = CDbl(misdatos(0).CodIdBasico) Then
                            cantDevuelta = cantDevuelta + row.Cells(3).Value
                        End If
                    Next
                End If

                ' For example, 5 bought, 2 already returned and 1 in this return leave 2, so the
                ' item is valid; 5, 2 and 3 leave 0 and nothing is added. When nothing is left
                ' after the returned amount, DataGridView3 is not scanned at all.
                If cantidad - cantDevuelta > 0 Then
                    ''acumulamos la compra sin devol
                    For Each row As DataGridViewRow In DataGridView3.Rows
                        If Val(row.Cells(0).Value) = CDbl(misdatos(0).CodIdBasico) Then
                            cantEnDevolucion = cantEnDevolucion + row.Cells(4).Value
                        End If
                    Next
                    If cantidad - cantDevuelta - cantEnDevolucion > 0 Then
                        esValido = True
                    Else
                        esValido = False
                    End If
                Else
                    esValido = False
                End If

                If esValido = True Then 'revisamos que el producto exista y que no se pase de la cantidad disponible en la compra
                    Dim newitem As New CajaVenta()
                    newitem.CodIdBasico = misdatos(0).CodIdBasico
                    newitem.Producto = misdatos(0).Descripcion

                    ' Precio, Total, Costo and Margen are the product's stored values times
                    ' TextBox14, so with 1 Total equals Precio and Dcto stays 0.
                    newitem.Precio = FormatRegion(misdatos(0).PrecioVenta * TextBox14.Text, Cd)
                    newitem.Dcto = 0
                    newitem.Cant = TextBox14.Text
                    newitem.Total = FormatRegion(misdatos(0).PrecioVenta * TextBox14.Text, Cd)

                    ' Stock is copied from Exis as is, not multiplied.
                    newitem.Stock = FormatRegion(misdatos(0).Exis, Cd)
                    newitem.Costo = FormatRegion(misdatos(0).Costo * TextBox14.Text, Cd)
                    newitem.IdFamilia = misdatos(0).Idfamilia
                    newitem.Login = miLogin
                    newitem.IdcompanyAut = miIdCompanyAut
                    newitem.Margen = FormatRegion(misdatos(0).Margen * TextBox14.Text, 2)


                    ' One identical line is written per remaining unit; in the example above, that
                    ' is 2 lines with Cant 1.
                    For i = 1 To cantidad - cantDevuelta - cantEnDevolucion
                        Dim jsonstring As String = JsonConvert.SerializeObject(newitem)

                        ' The pending sale lives in a text file next to the executable, named
                        ' after the trimmed VtaActual text with the .melmetec extension, one JSON
                        ' object per line.
                        Dim existe As Boolean = File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")

                        Dim txt As Object
                        ' Reads the whole file, overwrites it with the new line, then appends the
                        ' old text after Trim, so the newest item ends up first. When the file
                        ' does not exist yet, only the first write happens.
                        If existe Then
                            Dim reader As New StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                            txt = reader.ReadToEnd
                            reader.Close()
                        End If
                        Dim writer As New StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                        writer.WriteLine(jsonstring)
                        writer.Close()
                        If existe Then
                            writer = New StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                            writer.WriteLine(Trim(txt))
                            writer.Close()
                        End If
                    Next
                    TextBox19.Text = misdatos(0).PrecioVenta
                    TextBox18.Text = misdatos(0).Descripcion
                    ' LlenarGrid is called only after every writer is closed; TextBox19 and
                    ' TextBox18 show the last product added.
                    LlenarGrid()
                    Application.DoEvents()
                End If
            End If
        Catch ex As Exception
            ' Any failure ends here as a message, and nothing after the failing step runs. This
            ' includes a missing current row, a code CDbl cannot parse, or an empty data list
            ' reaching misdatos(0).
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Takes one unit out of the current return. It writes a single line for the current row of
    ''' DataGridView3 with Cant -1, as long as that product still has a positive quantity there.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        Try
            If DataGridView3.RowCount > 0 Then

                ''Antes de agregar a la caja revisamos si hay cupo para devolver el producto
                TextBox14.Text = "-1"
                ''revisamos si hay existencia del producto seleccionado del grid de compra
                Dim miLogin As String = UserActual.Login
                Dim miIdCompanyAut As String = UserActual.IdCompany

                ' The code is zero-padded to ten characters before quoting, so 123 becomes
                ' 0000000123; the purchase-side lookup in Button3 sends it unpadded.
                TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=*&where=and codidbasico='" & DataGridView3.CurrentRow.Cells(0).Value.ToString.PadLeft(10, "0"c).Replace("'", "''") & "'")
                Dim respuesta As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)
                Dim esValido As Boolean

                If respuesta.status = 100 Then
                    esValido = True

                    Dim misdatos As List(Of Module1.ProductosT) = respuesta.data
                    Dim cantidad As Integer = 0
                    Dim cantDevuelta As Integer = 0
                    Dim cantEnDevolucion As Integer = 0
                    ' cantidad here is only what DataGridView3 holds for the product; cantDevuelta
                    ' and cantEnDevolucion stay 0 in this method.
                    For Each row As DataGridViewRow In DataGridView3.Rows
                        If Val(row.Cells(0).Value) = CDbl(misdatos(0).CodIdBasico) Then
                            cantidad = cantidad + row.Cells(4).Value
                        End If
                    Next

                    If cantidad > 0 Then
                        esValido = True 'revisamos que el producto exista y que no se pase de la cantidad disponible en la compra
                    Else
                        MsgBox("PRODUCTO YA NO HAY MAS EN ESTA DEVOLUCION PARA DEVOLVER")
                        esValido = False
                        TextBox20.Focus()
                    End If


                    If esValido = True Then
                        Dim newitem As New CajaVenta()
                        newitem.CodIdBasico = misdatos(0).CodIdBasico
                        newitem.Producto = misdatos(0).Descripcion

                        ' The -1 multiplier makes Precio, Total, Costo and Margen negative:
                        ' PrecioVenta 10 gives Precio and Total of -10.
                        newitem.Precio = FormatRegion(misdatos(0).PrecioVenta * TextBox14.Text, Cd)
                        newitem.Dcto = 0
                        newitem.Cant = TextBox14.Text
                        newitem.Total = FormatRegion(misdatos(0).PrecioVenta * TextBox14.Text, Cd)

                        newitem.Stock = FormatRegion(misdatos(0).Exis, Cd)
                        newitem.Costo = FormatRegion(misdatos(0).Costo * TextBox14.Text, Cd)
                        newitem.IdFamilia = misdatos(0).Idfamilia
                        newitem.Login = miLogin
                        newitem.IdcompanyAut = miIdCompanyAut
                        newitem.Margen = FormatRegion(misdatos(0).Margen * TextBox14.Text, 2)

                        Dim jsonstring As String = JsonConvert.SerializeObject(newitem)

                        Dim existe As Boolean = File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")

                        Dim txt As Object
                        If existe Then
                            Dim reader As New StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                            txt = reader.ReadToEnd
                            reader.Close()
                        End If
                        Dim writer As New StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                        writer.WriteLine(jsonstring)
                        writer.Close()
                        If existe Then
                            writer = New StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                            writer.WriteLine(Trim(txt))
                            writer.Close()
                        End If


                        TextBox19.Text = misdatos(0).PrecioVenta
                        TextBox18.Text = misdatos(0).Descripcion
                        ' Success is marked by a sound, a cleared and focused TextBox20, and green
                        ' boxes. A different sound and red boxes below mark a code the API did not
                        ' return with status 100.
                        System.Media.SystemSounds.Hand.Play()
                        TextBox20.Text = ""
                        TextBox20.Focus()
                        TextBox18.BackColor = Color.Green
                        TextBox18.ForeColor = Color.White
                        TextBox19.BackColor = Color.Green
                        TextBox19.ForeColor = Color.White

                        LlenarGrid()
                    End If
                Else
                    System.Media.SystemSounds.Exclamation.Play()
                    TextBox19.Text = "ATENCION"
                    TextBox18.Text = "PRODUCTO NO ENCONTRADO"
                    TextBox18.BackColor = Color.Red
                    TextBox18.ForeColor = Color.White
                    TextBox19.BackColor = Color.Red
                    TextBox19.ForeColor = Color.White
                    TextBox20.Focus()
                End If

            End If
            ' Resets TextBox14 to 1 for the next addition. An exception jumps past this line and
            ' leaves -1 in TextBox14.
            TextBox14.Text = "1"
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Takes the whole product out of the return. It runs the same checks as Button8, but writes
    ''' one -1 line per unit DataGridView3 holds for it, so 3 units give three lines each with Cant
    ''' -1.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            If DataGridView3.RowCount > 0 Then

                ''Antes de agregar a la caja revisamos si hay cupo para devolver el producto
                TextBox14.Text = "-1"
                ''revisamos si hay existencia del producto seleccionado del grid de compra
                Dim miLogin As String = UserActual.Login
                Dim miIdCompanyAut As String = UserActual.IdCompany

                TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=*&where=and codidbasico='" & DataGridView3.CurrentRow.Cells(0).Value.ToString.PadLeft(10, "0"c).Replace("'", "''") & "'")
                Dim respuesta As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)
                Dim esValido As Boolean

                If respuesta.status = 100 Then
                    esValido = True

                    Dim misdatos As List(Of Module1.ProductosT) = respuesta.data
                    Dim cantidad As Integer = 0
                    Dim cantDevuelta As Integer = 0
                    Dim cantEnDevolucion As Integer = 0
                    For Each row As DataGridViewRow In DataGridView3.Rows
                        If Val(row.Cells(0).Value) = CDbl(misdatos(0).CodIdBasico) Then
                            cantidad = cantidad + row.Cells(4).Value
                        End If
                    Next

                    If cantidad > 0 Then

                        esValido = True 'revisamos que el producto exista y que no se pase de la cantidad disponible en la compra

                    Else
                        MsgBox("PRODUCTO YA NO HAY MAS EN ESTA DEVOLUCION PARA DEVOLVER")
                        esValido = False
                        TextBox20.Focus()
                    End If


                    If esValido = True Then
                        Dim newitem As New CajaVenta()
                        newitem.CodIdBasico = misdatos(0).CodIdBasico
                        newitem.Producto = misdatos(0).Descripcion

                        newitem.Precio = FormatRegion(misdatos(0).PrecioVenta * TextBox14.Text, Cd)
                        newitem.Dcto = 0
                        newitem.Cant = TextBox14.Text
                        newitem.Total = FormatRegion(misdatos(0).PrecioVenta * TextBox14.Text, Cd)

                        newitem.Stock = FormatRegion(misdatos(0).Exis, Cd)
                        newitem.Costo = FormatRegion(misdatos(0).Costo * TextBox14.Text, Cd)
                        newitem.IdFamilia = misdatos(0).Idfamilia
                        newitem.Login = miLogin
                        newitem.IdcompanyAut = miIdCompanyAut
                        newitem.Margen = FormatRegion(misdatos(0).Margen * TextBox14.Text, 2)

                        ' cantidad is computed before the loop, so the count does not change as
                        ' lines are written.
                        For i = 1 To cantidad
                            Dim jsonstring As String = JsonConvert.SerializeObject(newitem)

                            Dim existe As Boolean = File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")

                            Dim txt As Object
                            If existe Then
                                Dim reader As New StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                                txt = reader.ReadToEnd
                                reader.Close()
                            End If
                            Dim writer As New StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                            writer.WriteLine(jsonstring)
                            writer.Close()
                            If existe Then
                                writer = New StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                                writer.WriteLine(Trim(txt))
                                writer.Close()
                            End If
                        Next
                        TextBox19.Text = misdatos(0).PrecioVenta
                        TextBox18.Text = misdatos(0).Descripcion
                        System.Media.SystemSounds.Hand.Play()
                        TextBox20.Text = ""
                        TextBox20.Focus()
                        TextBox18.BackColor = Color.Green
                        TextBox18.ForeColor = Color.White
                        TextBox19.BackColor = Color.Green
                        TextBox19.ForeColor = Color.White

                        LlenarGrid()
                    End If
                Else
                    System.Media.SystemSounds.Exclamation.Play()
                    TextBox19.Text = "ATENCION"
                    TextBox18.Text = "PRODUCTO NO ENCONTRADO"
                    TextBox18.BackColor = Color.Red
                    TextBox18.ForeColor = Color.White
                    TextBox19.BackColor = Color.Red
                    TextBox19.ForeColor = Color.White
                    TextBox20.Focus()
                End If

            End If
            TextBox14.Text = "1"
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Me.Close()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    ''' <summary>
    ''' Fills the code and description boxes from the search and hands focus to TextBox20. An empty
    ''' Id is copied as well.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        ''Buscar productos por el nombre, descripcion
        Dim miProducto As ProductosBS = ProductoBuscar("", 0)
        TextBox20.Text = miProducto.Id
        TextBox18.Text = miProducto.Producto
        TextBox20.Focus()
    End Sub

End Class
