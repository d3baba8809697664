' Records each non-zero per-warehouse quantity on the form as a JSON purchase-line record in a
' local text file named after the current sale. When the code field is "-1", the product is first
' checked against the quantities in the grid. Each warehouse quantity box pairs with a warehouse
' combo box. Every record is placed at the top of the file, so the newest line is always first.
' After writing, the handler clears the form and refills the grid. A focus handler fills one of
' those quantity boxes from two other boxes.
Option Compare Text
Imports Newtonsoft.Json
Imports System.IO
Partial Public Class Ajustes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in three stages: an optional grid check, then up to six write blocks run in a fixed
    ''' order, then a form reset. If the check fails, nothing is written and the form is left as it
    ''' was so the code can be corrected.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' A Decimal starts at 0, so the check below fails when no grid row matches.
        Dim cantd As Decimal

        Dim log As String
        Dim com As String
        ' The login and company are read once and stamped on every record this click writes.
        log = UserActual.Login
        com = UserActual.IdCompany
        ' Starts true, so when the code box is not "-1" the grid check is skipped and writing goes
        ' ahead.
        Dim isOk As Boolean = True
        If TextBox14.Text = "-1" Then
            ' Adds the column-5 quantities of every row whose column-0 value numerically equals
            ' the product code. Val gives 0 for an empty or non-numeric cell, so such rows match
            ' only a code of 0.
            For Each Fila As DataGridViewRow In DataGridView1.Rows
                If Val(Fila.Cells(0).Value) = CDbl(TextBox1.Text) Then
                    cantd = cantd + Fila.Cells(5).Value
                End If
            Next
            ' Only a positive sum passes. For example, rows of 4 and -4 for the same code sum to 0
            ' and are rejected, just like a code with no rows.
            If cantd > 0 Then
                isOk = True
            Else
                MsgBox("PRODUCTO NO EXISTE EN LA FACTURA O YA LO DEVOLVIERON", vbOKOnly)
                isOk = False
                ' Focus goes back to the code box so the user can type a different product.
                TextBox1.Focus()
            End If
        End If
        If isOk Then
            ' One object is reused by all six blocks. Each block assigns the same seventeen
            ' properties before serializing, so a later line never carries values left over from
            ' an earlier block.
            Dim itm As New ItemCompra
            ' First warehouse: quantity from TextBox26, warehouse id and name from ComboBox2. The
            ' block is skipped when the quantity compares equal to 0.
            If TextBox26.Text <> 0 Then
                itm.CodIdBasico = TextBox1.Text
                itm.Producto = TextBox9.Text
                ' The price is the same in every block. Only the quantity and warehouse change
                ' between blocks.
                itm.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                itm.IdAlm = CStr(ComboBox2.SelectedValue)
                itm.Cant = formatbd(CDbl(TextBox26.Text))
                ' Total is quantity times TextBox30, the same value stored as Costo, so it is a
                ' cost total. For example, 3 × 12.50 = 37.50. In this block Total, Margen,
                ' CostoBruto, PrecioBruto, TasImpto and MontoImpto go straight to formatbd without
                ' FormatRegion, as the later blocks use.
                itm.Total = formatbd(CDbl(TextBox26.Text) * CDbl(TextBox30.Text))
                itm.Alm = ComboBox2.Text
                itm.Costo = formatbd(TextBox30.Text)
                itm.Login = log
                itm.IdcompanyAut = com
                itm.Margen = formatbd(CDbl(TextBox42.Text))
                ' The external code is always written as an empty string.
                itm.CodExterno = ""
                itm.CostoBruto = formatbd(CDbl(TextBox28.Text))
                itm.PrecioBruto = formatbd(CDbl(TextBox34.Text))
                itm.TasImpto = formatbd(CDbl(TextBox43.Text))
                ' The tax amount is quantity times the per-unit tax in TextBox29. For example, 3 ×
                ' 2.10 = 6.30.
                itm.MontoImpto = formatbd(CDbl(TextBox26.Text) * CDbl(TextBox29.Text))
                itm.IdImpto = TextBox44.Text
                Dim json As String
                ' The whole object becomes a single JSON line, so the file holds one record per
                ' line.
                json = JsonConvert.SerializeObject(itm)
                Dim existe As Boolean
                ' The file sits next to the executable and is named after the trimmed current-sale
                ' text plus ".melmetec". Each sale name therefore gets its own file, and the check
                ' decides whether old content has to be kept.
                existe = File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                Dim conten As Object
                If existe Then
                    Dim objReader As StreamReader
                    ' The reader is opened with byte-order-mark detection and reads the whole file
                    ' into memory before the file is truncated below.
                    objReader = New StreamReader(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    conten = objReader.ReadToEnd
                    objReader.Close()
                End If
                Dim objWriter As StreamWriter
                ' Opening with append False creates or empties the file, so the new record is
                ' written as the first line.
                objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                objWriter.WriteLine(json)
                objWriter.Close()
                ' The old content is written back after the new line. Trim removes its trailing
                ' line break, and WriteLine adds one back, so no blank lines pile up. For example,
                ' a file holding "A" becomes "B" then "A" after adding B.
                If existe Then
                    objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    objWriter.WriteLine(Trim(conten))
                    objWriter.Close()
                End If
            End If
            ' Second warehouse: quantity from TextBox25 with ComboBox3. From here on, Margen and
            ' TasImpto go through FormatRegion with 2, while the money fields use Cd.
            If TextBox25.Text <> 0 Then
                itm.CodIdBasico = TextBox1.Text
                itm.Producto = TextBox9.Text
                itm.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                itm.IdAlm = CStr(ComboBox3.SelectedValue)
                itm.Cant = formatbd(CDbl(TextBox25.Text))
                ' Same cost-based total as the first block, with this block's quantity.
                itm.Total = formatbd(FormatRegion(CDbl(TextBox25.Text) * CDbl(TextBox30.Text), Cd))
                itm.Alm = ComboBox3.Text
                itm.Costo = formatbd(TextBox30.Text)
                itm.Login = log
                itm.IdcompanyAut = com
                itm.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                itm.CodExterno = ""
                itm.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                itm.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                itm.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                ' The tax amount uses this block's quantity times the per-unit tax in TextBox29.
                itm.MontoImpto = formatbd(FormatRegion(CDbl(TextBox25.Text) * CDbl(TextBox29.Text), Cd))
                itm.IdImpto = TextBox44.Text
                Dim json As String
                json = JsonConvert.SerializeObject(itm)
                Dim existe As Boolean
                ' The file is checked and read again here rather than reused from the first block,
                ' because that block may just have created or rewritten it.
                existe = File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                Dim conten As Object

                If existe Then
                    Dim objReader As StreamReader
                    objReader = New StreamReader(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    conten = objReader.ReadToEnd
                    objReader.Close()
                End If
                Dim objWriter As StreamWriter
                objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                objWriter.WriteLine(json)
                objWriter.Close()
                If existe Then
                    objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    objWriter.WriteLine(Trim(conten))
                    objWriter.Close()
                End If
            End If
            ' Third warehouse: quantity from TextBox24 with ComboBox4. The steps and formatting
            ' are the same as in the second block.
            If TextBox24.Text <> 0 Then
                itm.CodIdBasico = TextBox1.Text
                itm.Producto = TextBox9.Text
                itm.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                itm.IdAlm = CStr(ComboBox4.SelectedValue)
                itm.Cant = formatbd(CDbl(TextBox24.Text))
                itm.Total = formatbd(FormatRegion(CDbl(TextBox24.Text) * CDbl(TextBox30.Text), Cd))
                itm.Alm = ComboBox4.Text
                itm.Costo = formatbd(TextBox30.Text)
                itm.Login = log
                itm.IdcompanyAut = com
                itm.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                itm.CodExterno = ""
                itm.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                itm.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                itm.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                itm.MontoImpto = formatbd(FormatRegion(CDbl(TextBox24.Text) * CDbl(TextBox29.Text), Cd))
                itm.IdImpto = TextBox44.Text
                Dim json As String
                json = JsonConvert.SerializeObject(itm)
                Dim existe As Boolean
                ' Re-reading here picks up any lines the earlier blocks in this click already
                ' placed at the top.
                existe = File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                Dim conten As Object

                If existe Then
                    Dim objReader As StreamReader
                    objReader = New StreamReader(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    conten = objReader.ReadToEnd
                    objReader.Close()
                End If
                Dim objWriter As StreamWriter
                objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                objWriter.WriteLine(json)
                objWriter.Close()
                If existe Then
                    objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    objWriter.WriteLine(Trim(conten))
                    objWriter.Close()
                End If
            End If
            ' Fourth warehouse: quantity from TextBox20 with ComboBox1. TextBox37_LostFocus below
            ' fills TextBox20, so this quantity usually comes from that subtraction.
            If TextBox20.Text <> 0 Then
                itm.CodIdBasico = TextBox1.Text
                itm.Producto = TextBox9.Text
                itm.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                itm.IdAlm = CStr(ComboBox1.SelectedValue)
                itm.Cant = formatbd(CDbl(TextBox20.Text))
                itm.Total = formatbd(FormatRegion(CDbl(TextBox20.Text) * CDbl(TextBox30.Text), Cd))
                itm.Alm = ComboBox1.Text
                itm.Costo = formatbd(TextBox30.Text)
                itm.Login = log
                itm.IdcompanyAut = com
                itm.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                itm.CodExterno = ""
                itm.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                itm.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                itm.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                itm.MontoImpto = formatbd(FormatRegion(CDbl(TextBox20.Text) * CDbl(TextBox29.Text), Cd))
                itm.IdImpto = TextBox44.Text
                Dim json As String
                json = JsonConvert.SerializeObject(itm)
                Dim existe As Boolean
                ' Because every block puts its line on top, the last block to run ends up as the
                ' first line of the file.
                existe = File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                Dim conten As Object

                If existe Then
                    Dim objReader As StreamReader
                    objReader = New StreamReader(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    conten = objReader.ReadToEnd
                    objReader.Close()
                End If
                Dim objWriter As StreamWriter
                objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                objWriter.WriteLine(json)
                objWriter.Close()
                If existe Then
                    objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    objWriter.WriteLine(Trim(conten))
                    objWriter.Close()
                End If
            End If
            ' Fifth warehouse: quantity from TextBox38 with ComboBox5.
            If TextBox38.Text <> 0 Then
                itm.CodIdBasico = TextBox1.Text
                itm.Producto = TextBox9.Text
                itm.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                itm.IdAlm = CStr(ComboBox5.SelectedValue)
                itm.Cant = formatbd(CDbl(TextBox38.Text))
                itm.Total = formatbd(FormatRegion(CDbl(TextBox38.Text) * CDbl(TextBox30.Text), Cd))
                itm.Alm = ComboBox5.Text
                itm.Costo = formatbd(TextBox30.Text)
                itm.Login = log
                itm.IdcompanyAut = com
                itm.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                itm.CodExterno = ""
                itm.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                itm.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                itm.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                itm.MontoImpto = formatbd(FormatRegion(CDbl(TextBox38.Text) * CDbl(TextBox29.Text), Cd))
                itm.IdImpto = TextBox44.Text
                Dim json As String
                json = JsonConvert.SerializeObject(itm)
                Dim existe As Boolean
                ' The path expression matches the other blocks, so every block in a click writes
                ' to the same file, provided the sale text does not change.
                existe = File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                Dim conten As Object
                If existe Then
                    Dim objReader As StreamReader
                    objReader = New StreamReader(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    conten = objReader.ReadToEnd
                    objReader.Close()
                End If
                Dim objWriter As StreamWriter
                objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                objWriter.WriteLine(json)
                objWriter.Close()
                If existe Then
                    objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    objWriter.WriteLine(Trim(conten))
                    objWriter.Close()
                End If
            End If
            ' Sixth and last warehouse: quantity from TextBox41 with ComboBox6. With quantities in
            ' all six boxes, the file starts with this block's line, then the fifth block's line,
            ' and so on back to the first.
            If TextBox41.Text <> 0 Then
                itm.CodIdBasico = TextBox1.Text
                itm.Producto = TextBox9.Text
                itm.Precio = formatbd(FormatRegion(CDbl(TextBox27.Text), Cd))
                itm.IdAlm = CStr(ComboBox6.SelectedValue)
                itm.Cant = formatbd(CDbl(TextBox41.Text))
                itm.Total = formatbd(FormatRegion(CDbl(TextBox41.Text) * CDbl(TextBox30.Text), Cd))
                itm.Alm = ComboBox6.Text
                itm.Costo = formatbd(TextBox30.Text)
                itm.Login = log
                itm.IdcompanyAut = com
                itm.Margen = formatbd(FormatRegion(CDbl(TextBox42.Text), 2))
                itm.CodExterno = ""
                itm.CostoBruto = formatbd(FormatRegion(CDbl(TextBox28.Text), Cd))
                itm.PrecioBruto = formatbd(FormatRegion(CDbl(TextBox34.Text), Cd))
                itm.TasImpto = formatbd(FormatRegion(CDbl(TextBox43.Text), 2))
                itm.MontoImpto = formatbd(FormatRegion(CDbl(TextBox41.Text) * CDbl(TextBox29.Text), Cd))
                itm.IdImpto = TextBox44.Text
                Dim json As String
                json = JsonConvert.SerializeObject(itm)
                Dim existe As Boolean
                ' Same read-then-prepend sequence as the other blocks, applied after all five
                ' earlier blocks have written.
                existe = File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                Dim conten As Object
                If existe Then
                    Dim objReader As StreamReader
                    objReader = New StreamReader(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    conten = objReader.ReadToEnd
                    objReader.Close()
                End If
                Dim objWriter As StreamWriter
                objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                objWriter.WriteLine(json)
                objWriter.Close()
                If existe Then
                    objWriter = New StreamWriter(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                    objWriter.WriteLine(Trim(conten))
                    objWriter.Close()
                End If
            End If

            ' These steps run only after a passing check, even when every quantity was zero and
            ' nothing was written. The form is cleared first, then the grid is refilled.
            System.Media.SystemSounds.Hand.Play()
            Limpiar()
            LlenarGrid()
        End If
    End Sub


    Private Sub TextBox32_TextChanged(sender As Object, e As EventArgs) Handles TextBox32.TextChanged

    End Sub

    Private Sub TextBox33_TextChanged(sender As Object, e As EventArgs) Handles TextBox33.TextChanged

    End Sub

    ''' <summary>
    ''' When the user leaves TextBox37, its text is rewritten with three decimals. TextBox20, the
    ''' fourth warehouse quantity, is then set to TextBox37 minus TextBox36.
    ''' </summary>
    Private Sub TextBox37_LostFocus(sender As Object, e As EventArgs) Handles TextBox37.LostFocus
        TextBox37.Text = FormatNumber(TextBox37.Text, 3)
        ' For example, 12.5 in TextBox37 and 10 in TextBox36 give "2.500" in TextBox20. A result
        ' of 0 makes Button4 skip the fourth warehouse block.
        TextBox20.Text = FormatNumber(CDbl(TextBox37.Text) - CDbl(TextBox36.Text), 3)
        ' The totals are recalculated after TextBox20 changes, so they reflect the new difference.
        totalst()
    End Sub

    Private Sub TextBox37_TextChanged(sender As Object, e As EventArgs) Handles TextBox37.TextChanged

    End Sub

    Private Sub TextBox33_Layout(sender As Object, e As LayoutEventArgs) Handles TextBox33.Layout

    End Sub

    Private Sub TextBox33_Resize(sender As Object, e As EventArgs) Handles TextBox33.Resize

    End Sub
End Class
