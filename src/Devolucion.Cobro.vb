Option Compare Text

Imports MySql.Data.MySqlClient
Imports System.IO
Imports Newtonsoft.Json
Imports System.Web
Imports Newtonsoft.Json.Linq
Imports MelmeTec.Module1

Partial Public Class Devolucion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TextBox18 and TextBox19 show the description and sale price of the last product handled, or
    ''' a not-found notice when a lookup fails.
    ''' </summary>
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Posts the pending return to the server as transaction type "3". The header comes from the
    ''' form's totals and the selected origin document, the detail is whatever DataGridView3 is
    ''' bound to, and the payment comes from CierreVta. Nothing happens when the total in TextBox24
    ''' is zero or less, so an empty return is never sent.
    ''' </summary>
    Sub cobrofinal()


        If TextBox24.Text > 0 Then
            Dim cierre As FormaPago
            ' CierreVta gets the total multiplied by TextBox27 as the amount, "0.00" for the four
            ' other amounts, and TextBox27 again as the last argument. The rest of the method runs
            ' only when its result reports Ok.
            cierre = CierreVta(TextBox24.Text * TextBox27.Text, "0.00", "0.00", "0.00", "0.00", "", TextBox27.Text)
            If cierre.Ok Then
                Dim cabecera As New txC
                cabecera.IdCompany = Comercio.Id
                cabecera.IdEstacion = Comercio.estacion
                ' The type is fixed at "3" for every return this form submits, while
                ' IdtipotxPadre, IdtxPadre and IdEstacionPadre below point at the document being
                ' returned against.
                cabecera.Idtipotx = "3"
                cabecera.Idtx = VtaActual.Text
                cabecera.IdUser = UserActual.Login
                cabecera.IdUserAutDcto = TextBox9.Text
                cabecera.Costo = formatbd(TextBox23.Text)
                cabecera.Margen = formatbd(TextBox22.Text)
                cabecera.MargenDcto = formatbd(TextBox21.Text)
                cabecera.Dcto = formatbd(TextBox25.Text)
                ' DctoAplicado is the discount as a percentage of the subtotal, rounded to two
                ' decimals: a discount of 10 on a subtotal of 200 gives 10 / 200 * 100 = 5.00.
                cabecera.DctoAplicado = formatbd(FormatNumber(TextBox25.Text / TextBox26.Text * 100, 2))
                cabecera.SubTotal = formatbd(TextBox26.Text)
                cabecera.Total = formatbd(TextBox24.Text)
                ' The timestamp is built from the local clock in year-month-day hour:minute:second
                ' order. Each part is a plain ToString value, so single-digit parts carry no
                ' leading zero: hour 9 and minute 5 give "9:5".
                cabecera.Fectxclient = String.Concat(Now.Year.ToString, "-", Now.Month.ToString, "-", Now.Day.ToString, " ", Now.Hour.ToString, ":", Now.Minute.ToString, ":", Now.Second.ToString)
                ' Items counts the rows of DataGridView3, that is the lines of the return as
                ' shown, not their summed quantities.
                cabecera.Items = DataGridView3.RowCount.ToString
                cabecera.Contado = cierre.Contado
                cabecera.Credito = cierre.Credito
                ' Cobrado takes only the cash part of the payment, so any credit part is not
                ' counted as collected.
                cabecera.Cobrado = cierre.Contado
                cabecera.AutDctoIdCompany = TextBox13.Text
                cabecera.AutDctoLogin = TextBox6.Text
                cabecera.IdCompanyUser = UserActual.IdCompany
                ' ComboBox1 and ComboBox2 must have a selection here, because SelectedItem is read
                ' late-bound for its ID and the call fails when nothing is selected.
                cabecera.IdtipotxPadre = ComboBox1.SelectedItem.ID.ToString
                cabecera.IdtxPadre = TextBox17.Text
                cabecera.IdEstacionPadre = ComboBox2.SelectedItem.ID.ToString
                ' Origin and destination warehouse are both the warehouse chosen in ComboBox10.
                cabecera.IdAlmO = ComboBox10.SelectedValue
                cabecera.IdAlmD = ComboBox10.SelectedValue
                cabecera.motivo = ""
                cabecera.DAmpliado = ""
                cabecera.IdBen = ""
                cabecera.Referencia = ""

                Dim jsonx As String = JsonConvert.SerializeObject(cabecera)
                ' The detail is serialized from the grid's DataSource, so its JSON shape is that
                ' of the bound object, not of the visible columns.
                Dim jsond As String = JsonConvert.SerializeObject(DataGridView3.DataSource)
                Dim jsoncierre As String = JsonConvert.SerializeObject(cierre)
                ' Every parameter except correo and idcompanyuser is escaped, so JSON containing
                ' '&' or '=' stays inside its own field. The raw reply is kept in TextBox2 for the
                ' error message below.
                TextBox2.Text = ApiRest(String.Concat("submit=tx&correo=", Comercio.correorep, "&idcompanyuser=", UserActual.IdCompany.ToString, "&login=", Uri.EscapeDataString(UserActual.Login), "&cabecera=", Uri.EscapeDataString(jsonx), "&detalle=", System.Net.WebUtility.UrlEncode(jsond), "&fpago=", Uri.EscapeDataString(jsoncierre)))
                Dim data As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(TextBox2.Text)
                ' Status 100 is the success code. Only then is the pending file removed, so a
                ' failed post leaves the return lines in place for another attempt.
                If data.status = 100 Then
                    If File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec") Then
                        File.Delete(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    End If
                    Media.SystemSounds.Hand.Play()
                    ' Both grids are reloaded after the pending file is deleted.
                    llenarGridDocu()
                    LlenarGrid()
                Else
                    MsgBox("Error Al Guardar" & vbCr & TextBox2.Text, vbInformation)
                    TextBox20.Focus()
                End If

            End If
            TextBox1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Button15 and the F10 key both end in cobrofinal.
    ''' </summary>
    Private Sub Button15_Click(sender As System.Object, e As System.EventArgs) Handles Button15.Click
        cobrofinal()
    End Sub


    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs)
        devolverprod()
    End Sub

    ''' <summary>
    ''' F8 and F9 repeat Button7 and Button17 and are ignored while those buttons are disabled. F10
    ''' calls cobrofinal with no button check, so its total test is the only guard. Escape closes
    ''' the form.
    ''' </summary>
    Private Sub Devolucion_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case Keys.F8
                If Button7.Enabled Then
                    llenarnuevo()
                End If

            Case Keys.F9
                If Button17.Enabled Then
                    llenarGridDocu()
                End If
            Case Keys.F10


                cobrofinal()

            Case Keys.Escape
                Me.Close()

        End Select
    End Sub

    Private Sub Devolucion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Comercio.txVenta is split on "-": the first part becomes the list inside IN (...) for
        ' the transaction types offered, and the second part is the type preselected. With "5,7-5"
        ' the combo lists types 5 and 7 and selects 5. A value without "-" makes vtax(1) fail.
        Dim vtax() As String = Split(Comercio.txVenta, "-")
        Dim tx As String = vtax(0)
        LlenarCombos(ComboBox1, TextBox2, "todos=&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecTx a&campos=Idtipotx as Id,Titulo as Nombre&where=where IdTipotx in (" & tx & ")", "")
        CboValorDB(ComboBox1, vtax(1))

        LlenarCombos(ComboBox2, TextBox2, "todos=<SELECCIONE>&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecCompanyEstacion a&campos=Token as Id, Etiqueta as Nombre&where=where Idcompany=" & Comercio.Id.ToString, "")
        LlenarCombos(ComboBox10, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString, "")
        CboValorDB(ComboBox10, Comercio.AlmacenVentaEstacion)
        ' A pending file left with the same VtaActual name is removed, so each opening of the form
        ' starts with an empty return.
        If File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec") Then
            File.Delete(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
        End If
        ' puedeCargar is set only after the three combos have been filled.
        puedeCargar = True

        ' The amount boxes start at zero, formatted with Cd decimals.
        TextBox3.Text = FormatNumber(0, Cd)
        TextBox4.Text = FormatNumber(0, Cd)
        TextBox5.Text = FormatNumber(0, Cd)
        TextBox26.Text = FormatNumber(0, Cd)
        TextBox25.Text = FormatNumber(0, Cd)
        TextBox24.Text = FormatNumber(0, Cd)
        TextBox17.Focus()
    End Sub

    ''' <summary>
    ''' Adds everything still returnable from the origin document in DataGridView1, one line per
    ''' unit. For each row the product is fetched by its code padded to ten digits. The remaining
    ''' quantity is sold (column 4 of DataGridView1) minus earlier returns (column 3 of
    ''' DataGridView4) minus lines already in this return (column 4 of DataGridView3), each summed
    ''' over all rows with the same code.
    ''' </summary>
    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim login As String = UserActual.Login
        Dim idcompany As String = UserActual.IdCompany
        ' The sign is forced to 1 so these lines are added, not taken out.
        TextBox14.Text = 1

        For Each Fila As DataGridViewRow In DataGridView1.Rows

            TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=*&where=and codidbasico='" & Fila.Cells(0).Value.ToString.PadLeft(10, "0") & "'")
            Dim PRODUCTOS As ApiResponseProductosTSer = JsonConvert.DeserializeObject(Of ApiResponseProductosTSer)(TextBox2.Text)
            'COMPARANDO VENTAS
            If PRODUCTOS.status = 100 Then
                Dim prodvalidado As Boolean = True
                Dim result = PRODUCTOS.data
                'Cantidades en grilla.
                Dim cantidadglinea As Decimal = 0
                Dim cantidadgdv As Decimal = 0
                Dim cantidadgtx As Decimal = 0


                For Each row As DataGridViewRow In DataGridView1.Rows

                    ' Val turns the cell text into a number, so a padded code such as "0000000123"
                    ' matches CodIdBasico 123.
                    If Val(row.Cells(0).Value) = result(0).CodIdBasico Then
                        cantidadglinea += row.Cells(4).Value
                    End If
                Next

                If DataGridView4.RowCount > 0 Then
                    For Each row As DataGridViewRow In DataGridView4.Rows

                        If Val(row.Cells(1).Value) = result(0).CodIdBasico Then
                            cantidadgdv += row.Cells(3).Value
                        End If
                    Next
                End If

                ' Example: sold 5, earlier returns 2 and already in this return 3 leaves 0, and
                ' the row is skipped. With only 1 already in this return, the remaining 2 are
                ' written.
                If cantidadglinea - cantidadgdv > 0 Then

                    For Each row As DataGridViewRow In DataGridView3.Rows

                        If Val(row.Cells(0).Value) = result(0).CodIdBasico Then
                            cantidadgtx += row.Cells(4).Value
                        End If
                    Next

                    If cantidadglinea - cantidadgdv - cantidadgtx > 0 Then
                        prodvalidado = True

                    Else
                        prodvalidado = False
                    End If
                Else
                    prodvalidado = False
                End If


                If prodvalidado Then
                    Dim oCajaVenta As New CajaVenta

                    oCajaVenta.CodIdBasico = Fila.Cells(0).Value
                    oCajaVenta.Producto = Fila.Cells(1).Value
                    oCajaVenta.Precio = Fila.Cells(2).Value
                    oCajaVenta.Dcto = Fila.Cells(3).Value
                    oCajaVenta.Cant = 1
                    ' Total and Costo are reduced to per-unit values by dividing the line amounts
                    ' by the line quantity: a line of 3 units totalling 30 gives 10 for each line
                    ' written.
                    oCajaVenta.Total = Fila.Cells(5).Value / Fila.Cells(4).Value
                    oCajaVenta.Stock = Fila.Cells(6).Value
                    oCajaVenta.Costo = Fila.Cells(7).Value / Fila.Cells(4).Value
                    oCajaVenta.IdFamilia = Fila.Cells(9).Value
                    oCajaVenta.Login = login
                    oCajaVenta.IdcompanyAut = idcompany
                    oCajaVenta.Margen = Fila.Cells(8).Value
                    oCajaVenta.Seriales = Fila.Cells(12).Value
                    Dim resto As Decimal = cantidadglinea - cantidadgdv - cantidadgtx
                    ' The loop writes one record per whole unit, plus one more for a fraction.
                    ' index exceeds resto only on the last pass and only when resto is not whole,
                    ' so the scaling below happens at most once and never compounds.
                    For index = 1 To Math.Ceiling(resto)
                        ' The last line carries what is left of a weighed quantity, e.g. 0.75 of 1.75.
                        If index > resto Then
                            oCajaVenta.Cant = resto - index + 1
                            oCajaVenta.Total = oCajaVenta.Total * oCajaVenta.Cant
                            oCajaVenta.Costo = oCajaVenta.Costo * oCajaVenta.Cant
                        End If

                        Dim stringjson As String = JsonConvert.SerializeObject(oCajaVenta)
                        Dim existe As Boolean
                        Dim prevalor As Object
                        ' The pending file beside the executable is named after VtaActual and
                        ' holds one JSON line per return line. Each write reads the old content,
                        ' rewrites the file with the new line, then appends the old content
                        ' trimmed. The newest line therefore always comes first, and no blank
                        ' lines build up.
                        existe = File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")

                        If existe Then
                            Dim oread As New System.IO.StreamReader(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)

                            prevalor = oread.ReadToEnd
                            oread.Close()
                        End If

                        Dim writer As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                        writer.WriteLine(stringjson)
                        writer.Close()
                        If existe Then
                            Dim appendWriter As New System.IO.StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                            appendWriter.WriteLine(Trim(prevalor))
                            appendWriter.Close()
                        End If

                    Next
                    TextBox19.Text = result(0).PrecioVenta
                    TextBox18.Text = result(0).Descripcion
                    ' LlenarGrid runs after each product, and DoEvents lets the form repaint
                    ' before the next network call.
                    LlenarGrid()
                    Application.DoEvents()
                End If
            End If
        Next


    End Sub

    Private Sub TextBox20_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox20.KeyDown


    End Sub



End Class
