' Manages the purchase lines of one transaction. Each line is stored as JSON in a file next to the
' executable, named from the trimmed text of VtaActual with the .melmetec extension. Leaving
' TextBox32 keeps the split of TextBox21's quantity consistent across up to three warehouses. The
' add button turns each nonzero part of that split into an ItemCompra line and puts it at the top
' of the file, then calls Limpiar and LlenarGrid. The customer search fills the two fields the add
' button copies into every line, and the empty button deletes the file. Option Compare Text makes
' string comparisons such as TextBox14 against "-1" case-insensitive.
Option Compare Text

Imports Newtonsoft.Json

Partial Public Class Compras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When TextBox14 is "-1", the add button matches column 0 of these rows against TextBox1 and
    ''' sums column 5 as the available quantity.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Its trimmed text names the file, so changing it switches which file the add and empty
    ''' buttons act on.
    ''' </summary>
    Friend WithEvents VtaActual As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Every quantity, total and tax amount is multiplied by this text, and the value "-1" also
    ''' turns on the availability check.
    ''' </summary>
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Filled with the customer name by Button11_Click and copied into IdcompanyAut of each line.
    ''' </summary>
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Filled with the customer RUT by Button11_Click and copied into Login of each line.
    ''' </summary>
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Text fields are subtracted through implicit conversion to Double, so a non-numeric entry
    ''' throws. Example: with TextBox21 at 10, TextBox31 at 4 and TextBox32 at 3, TextBox33 becomes
    ''' 3.000; with TextBox32 at 8 the result is -2, so TextBox32 is capped to 6.000 instead.
    ''' </summary>
    Private Sub TextBox32_LostFocus(sender As Object, e As EventArgs) Handles TextBox32.LostFocus

        TextBox32.Text = FormatNumber(TextBox32.Text, Cd)
        If TextBox21.Text - TextBox31.Text - TextBox32.Text > 0 Then
            ' The remainder is written only when ComboBox4 shows a warehouse; otherwise TextBox33
            ' keeps whatever it held before.
            If ComboBox4.Text <> "" Then
                TextBox33.Text = FormatNumber(TextBox21.Text - TextBox31.Text - TextBox32.Text, 3)
                ComboBox4.Enabled = True
                ComboBox4.Focus()
            End If

        Else
            ' Capping TextBox32 at what TextBox31 leaves, and zeroing TextBox33, makes the add
            ' button skip the third part.
            TextBox32.Text = FormatNumber(TextBox21.Text - TextBox31.Text, 3)
            TextBox33.Text = FormatNumber(0, 3)
            ComboBox4.Enabled = False
            TextBox33.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Validates a return, then writes one line for each of the three quantity parts (TextBox31,
    ''' TextBox32, TextBox33) that is above zero, each paired with ComboBox2, ComboBox3 or ComboBox4
    ''' as its warehouse.
    ''' </summary>
    Private Sub Button3_Click_2(sender As Object, e As EventArgs) Handles Button3.Click
        Dim Disponible As Double

        Dim Login As String = TextBox18.Text
        Dim companyAut As String = TextBox17.Text

        Dim DataIsValid As Boolean = True
        If TextBox14.Text = "-1" Then
            For Each Producto As DataGridViewRow In DataGridView1.Rows
                ' Val parses the leading number of cell 0 and TextBox1 is converted to Double, so
                ' "007" matches a cell holding 7.
                If Val(Producto.Cells(0).Value) = TextBox1.Text Then
                    Disponible += Producto.Cells(5).Value
                End If
            Next
            ' Only a positive sum is required; the sum is not compared with the quantity being
            ' returned.
            If Disponible > 0 Then
                DataIsValid = True
            Else
                MsgBox("PRODUCTO NO EXISTE EN LA FACTURA O YA LO DEVOLVIERON")
                DataIsValid = False
                TextBox1.Focus()
            End If
        End If

        If DataIsValid = True Then
            ' One ItemCompra is reused for all three parts, and every block sets the same
            ' seventeen fields before serializing it.
            Dim productoAdd As New ItemCompra
            Dim contenidoPrevio As Object
            Dim existeArchivo As Boolean
            Dim leerArchivo As IO.StreamReader
            Dim grabadorArchivo As IO.StreamWriter

            ' The first part uses TextBox31 and the ComboBox2 warehouse.
            If TextBox31.Text > 0 Then
                productoAdd.CodIdBasico = TextBox1.Text
                productoAdd.Producto = TextBox9.Text
                productoAdd.Precio = formatbd(FormatNumber(CDbl(TextBox40.Text), Cd))
                productoAdd.IdAlm = ComboBox2.SelectedValue
                ' The quantity is multiplied by the TextBox14 sign. A return of 2 is stored as -2.
                productoAdd.Cant = formatbd(FormatNumber(TextBox31.Text * TextBox14.Text, 3))
                ' Total uses TextBox37, the same value stored as Costo. Example: 2 × -1 × 1500
                ' gives -3000.
                productoAdd.Total = formatbd(FormatNumber((TextBox31.Text * TextBox14.Text * TextBox37.Text), Cd))
                productoAdd.Alm = ComboBox2.Text
                productoAdd.Costo = formatbd(FormatNumber(CDbl(TextBox37.Text), Cd))
                productoAdd.Login = Login
                productoAdd.IdcompanyAut = companyAut
                productoAdd.Margen = formatbd(FormatNumber(CDbl(TextBox24.Text), 2))
                productoAdd.CodExterno = TextBox8.Text
                productoAdd.CostoBruto = formatbd(FormatNumber(CDbl(TextBox26.Text), Cd))
                productoAdd.PrecioBruto = formatbd(FormatNumber(CDbl(TextBox25.Text), Cd))
                productoAdd.TasImpto = formatbd(FormatNumber(CDbl(TextBox43.Text), 2))
                ' The tax amount scales TextBox39 by the signed quantity, the same way Total
                ' scales the cost.
                productoAdd.MontoImpto = formatbd(FormatNumber((TextBox31.Text * TextBox14.Text * TextBox39.Text), Cd))
                productoAdd.IdImpto = TextBox44.Text


                Dim productSerialized As String = JsonConvert.SerializeObject(productoAdd)

                ' The existence check is repeated in each block because an earlier block in the
                ' same click may have just created the file.
                existeArchivo = IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec")
                If existeArchivo Then
                    'LEER ARCHIVO
                    leerArchivo = New IO.StreamReader(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec", True)
                    contenidoPrevio = leerArchivo.ReadToEnd()
                    leerArchivo.Close()
                End If
                'GRABAR EL ARCHIVO
                grabadorArchivo = New IO.StreamWriter(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec", False)
                grabadorArchivo.WriteLine(productSerialized)
                grabadorArchivo.Close()
                If existeArchivo Then
                    grabadorArchivo = New IO.StreamWriter(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec", True)
                    ' Trim drops the old content's trailing newline before WriteLine adds one
                    ' back, so no blank lines build up.
                    grabadorArchivo.WriteLine(Trim(contenidoPrevio))
                    grabadorArchivo.Close()
                End If
            End If

            ' The second part uses TextBox32 and the ComboBox3 warehouse.
            If TextBox32.Text > 0 Then
                productoAdd.CodIdBasico = TextBox1.Text
                productoAdd.Producto = TextBox9.Text
                productoAdd.Precio = formatbd(FormatNumber(CDbl(TextBox40.Text), Cd))
                productoAdd.IdAlm = ComboBox3.SelectedValue
                productoAdd.Cant = formatbd(FormatNumber(TextBox32.Text * TextBox14.Text, 3))
                productoAdd.Total = formatbd(FormatNumber((TextBox32.Text * TextBox14.Text * TextBox37.Text), Cd))
                productoAdd.Alm = ComboBox3.Text
                productoAdd.Costo = formatbd(FormatNumber(CDbl(TextBox37.Text), Cd))
                productoAdd.Login = Login
                productoAdd.IdcompanyAut = companyAut
                productoAdd.Margen = formatbd(FormatNumber(CDbl(TextBox24.Text), 2))
                productoAdd.CodExterno = TextBox8.Text
                productoAdd.CostoBruto = formatbd(FormatNumber(CDbl(TextBox26.Text), Cd))
                productoAdd.PrecioBruto = formatbd(FormatNumber(CDbl(TextBox25.Text), Cd))
                productoAdd.TasImpto = formatbd(FormatNumber(CDbl(TextBox43.Text), 2))
                productoAdd.MontoImpto = formatbd(FormatNumber((TextBox32.Text * TextBox14.Text * TextBox39.Text), Cd))
                productoAdd.IdImpto = TextBox44.Text


                Dim productSerialized As String = JsonConvert.SerializeObject(productoAdd)

                existeArchivo = IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec")

                If existeArchivo Then
                    'LEER ARCHIVO
                    leerArchivo = New IO.StreamReader(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec", True)
                    contenidoPrevio = leerArchivo.ReadToEnd()
                    leerArchivo.Close()
                End If
                'GRABAR EL ARCHIVO
                grabadorArchivo = New IO.StreamWriter(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec", False)
                grabadorArchivo.WriteLine(productSerialized)
                grabadorArchivo.Close()
                If existeArchivo Then
                    grabadorArchivo = New IO.StreamWriter(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec", True)
                    grabadorArchivo.WriteLine(Trim(contenidoPrevio))
                    grabadorArchivo.Close()
                End If
            End If

            ' The third part uses TextBox33, which TextBox32_LostFocus fills with the remainder,
            ' and the ComboBox4 warehouse.
            If TextBox33.Text > 0 Then
                productoAdd.CodIdBasico = TextBox1.Text
                productoAdd.Producto = TextBox9.Text
                productoAdd.Precio = formatbd(FormatNumber(CDbl(TextBox40.Text), Cd))
                productoAdd.IdAlm = ComboBox4.SelectedValue
                productoAdd.Cant = formatbd(FormatNumber(TextBox33.Text * TextBox14.Text, 3))
                productoAdd.Total = formatbd(FormatNumber((TextBox33.Text * TextBox14.Text * TextBox37.Text), Cd))
                productoAdd.Alm = ComboBox4.Text
                productoAdd.Costo = formatbd(FormatNumber(CDbl(TextBox37.Text), Cd))
                productoAdd.Login = Login
                productoAdd.IdcompanyAut = companyAut
                productoAdd.Margen = formatbd(FormatNumber(CDbl(TextBox24.Text), 2))
                productoAdd.CodExterno = TextBox8.Text
                productoAdd.CostoBruto = formatbd(FormatNumber(CDbl(TextBox26.Text), Cd))
                productoAdd.PrecioBruto = formatbd(FormatNumber(CDbl(TextBox25.Text), Cd))
                productoAdd.TasImpto = formatbd(FormatNumber(CDbl(TextBox43.Text), 2))
                productoAdd.MontoImpto = formatbd(FormatNumber((TextBox33.Text * TextBox14.Text * TextBox39.Text), Cd))
                productoAdd.IdImpto = TextBox44.Text


                Dim productSerialized As String = JsonConvert.SerializeObject(productoAdd)

                existeArchivo = IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec")

                If existeArchivo Then
                    'LEER ARCHIVO
                    leerArchivo = New IO.StreamReader(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec", True)
                    contenidoPrevio = leerArchivo.ReadToEnd()
                    leerArchivo.Close()
                End If
                'GRABAR EL ARCHIVO
                grabadorArchivo = New IO.StreamWriter(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec", False)
                grabadorArchivo.WriteLine(productSerialized)
                grabadorArchivo.Close()
                If existeArchivo Then
                    grabadorArchivo = New IO.StreamWriter(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec", True)
                    grabadorArchivo.WriteLine(Trim(contenidoPrevio))
                    grabadorArchivo.Close()
                End If

            End If

            Media.SystemSounds.Hand.Play()
            ' The inputs are cleared before LlenarGrid reloads the grid with the lines just
            ' written.
            Limpiar()
            LlenarGrid()
        End If
    End Sub 'Boton Enter para agregar a la lista 'boton para agregar produto a la grilla

    Private Sub TextBox43_TextChanged(sender As Object, e As EventArgs) Handles TextBox43.TextChanged
    End Sub

    Private Sub TextBox22_TextChanged(sender As Object, e As EventArgs) Handles TextBox22.TextChanged
    End Sub

    Private Sub TextBox40_TextChanged(sender As Object, e As EventArgs) Handles TextBox40.TextChanged

    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' An empty RUT clears both customer fields, so later lines are written with empty Login
        ' and IdcompanyAut.
        Dim clienteBuscado As ClienteBq = ClienteBuscar()
        If clienteBuscado.RUT = "" Then
            TextBox18.Text = ""
            TextBox17.Text = ""
        Else
            TextBox18.Text = clienteBuscado.RUT
            TextBox17.Text = clienteBuscado.Nombre
        End If
    End Sub

    Private Sub TextBox21_TextChanged(sender As Object, e As EventArgs) Handles TextBox21.TextChanged

    End Sub

    Private Sub TextBox31_TextChanged(sender As Object, e As EventArgs) Handles TextBox31.TextChanged
    End Sub

    Private Sub Button6_Click_2(sender As Object, e As EventArgs) Handles Button6.Click
        ' The file is deleted only after a Yes answer, and a missing file is skipped. The grid is
        ' then reloaded, so it shows the emptied transaction.
        If MsgBox("DESEA VACIAR ESTA TRANSACCION", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If System.IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec") Then System.IO.File.Delete(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim() & ".melmetec")
            Media.SystemSounds.Hand.Play()
            LlenarGrid()
        End If
    End Sub
End Class
