' Reprints a stored sales document by fetching its header, line items and payment records from the
' REST API and binding each set to its own grid. The document type comes from ComboBox1, the
' station from ComboBox2 and the number from TextBox17, and all three are sent as parameters of
' three queries run one after another. After binding, a printer name is picked from the company
' and station settings. The receipt is then built from the grids, either through BXLAPI calls or
' as one raw string of text and control bytes. The grids are the only state shared between
' fetching and printing, so they must be bound before any print step reads them.
Option Compare Text

Imports System.Management
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json

Partial Public Class ImpTx
    Inherits Form

    ''' <summary>
    ''' The fetch runs only when TextBox17 parses as a Long. ComboBox1 and ComboBox2 must both have
    ''' a selected item with an ID member, because SelectedItem is read late-bound in every query
    ''' and a missing selection raises. Nothing here catches exceptions, so errors from ApiRest,
    ''' from JSON parsing or from the grid reads reach the caller. After the Bixolon attempt or the
    ''' raw send the form closes itself. With any other printer type it stays open.
    ''' </summary>
    Sub PrintRawDirect()
        Dim idTxNum As Long
        If Not Long.TryParse(TextBox17.Text.Trim, idTxNum) Then
            ' Input that is empty, or not a whole number within Long range, ends the method
            ' silently. No message is shown, no request is made, and the controls keep their
            ' current enabled state.
            Exit Sub
        End If
        ' Rebuilding the number from the parsed Long with the invariant culture means only digits
        ' and an optional minus sign are sent as the number. For example, " 00123 " becomes "123",
        ' so leading zeros typed by the user are dropped from the lookup but are still present in
        ' TextBox17.Text.
        Dim idTx As String = idTxNum.ToString(Globalization.CultureInfo.InvariantCulture)
        ' The header query joins the user table twice, once on IdUser and once on UserVendedor,
        ' and joins the customer table on company and RUT. Because these are left joins, the
        ' document is returned even when those rows are absent. The type, number and station are
        ' sent as separate @ parameters rather than inside the where text. Only the station ID is
        ' URI-escaped, and the number needs no escaping because idTx holds only digits and at most
        ' a minus sign.
        Dim rawResponse As String = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxC a left join MelmeTecUsers b on a.IdUser=b.Login and a.IdCompanyUser=b.IdCompany left join MelmeTecUsers D on a.UserVendedor=D.Login and a.IdCompanyUser=D.IdCompany left join PosUpclientes c on a.IdCompany=c.IdCompany and a.IdBen=c.RUT&campos=a.*,b.Nombre as NombreUser,c.Direccion,c.Comuna,c.Giro,c.Fono,D.Nombre as NombreVendedor&where=and Idtipotx=@tipo and Idtx=@idtx and IdEstacion=@estacion&@tipo=" & ComboBox1.SelectedItem.ID.ToString & "&@idtx=" & idTx & "&@estacion=" & Uri.EscapeDataString(ComboBox2.SelectedItem.id.ToString))
        ' The status check below is the only validation this response gets before its data is
        ' bound and read.
        Dim ApiResponseC As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(rawResponse)

        ' Status 100 is the only value treated as a hit. Any other status, or an unknown document,
        ' shows "DOCUMENTO NO ENCONTRADO" and prints nothing.
        If ApiResponseC.status = 100 Then
            ' Every later print step reads the bound grids. The
            ' grids must stay bound in this order and must not be cleared before printing. Cells
            ' read by position (4, 14, 16, 17) follow the column order of the returned header
            ' data, and a.* comes first in campos. Reordering campos or the table's columns shifts
            ' what those positions print.
            DataGridView2.DataSource = ApiResponseC.data

            ' The detail query uses inner joins to the product table and to PosUpvarios rows with
            ' TipoItem 0. A line with no matching product or tax entry is therefore not returned
            ' and does not print. The print loops read cells 1 to 5 and 12 by position. With
            ' columns in campos order these are Producto, Precio, Dcto, Cant, Total and Seriales,
            ' so inserting a field ahead of Seriales changes what is printed.
            rawResponse = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxD a inner Join MelmeTecProducto b on a.idCompany=b.IdCompany and a.CodIdBasico=b.CodIdBasico inner join PosUpvarios c on a.Impuesto = c.Idvarios and c.TipoItem=0 and a.IdCompany=c.IdCompany &campos=a.CodIdBasico,a.Descripcion as Producto,a.Precio,a.Dcto,a.Cant,a.Total,0 as Stock,a.Costo,a.Margen,0 as IdFamilia, a.LoginAut as Login, a.IdCompanyUserAut as IdCompanyAut, a.Seriales,b.CodBarra,c.VALOR*100 as Impuesto,MontoImpuesto,a.tasa,a.seriales as serial,b.Medida,CantP1 &where=and a.Idtipotx=@tipo and a.Idtx=@idtx and a.IdEstacion=@estacion&@tipo=" & ComboBox1.SelectedItem.ID.ToString & "&@idtx=" & idTx & "&@estacion=" & Uri.EscapeDataString(ComboBox2.SelectedItem.id.ToString))
            ' The detail response's status is not checked, and its data is bound as it arrives.
            Dim respDetalle As ApiResponseTXd = JsonConvert.DeserializeObject(Of ApiResponseTXd)(rawResponse)
            DataGridView1.DataSource = respDetalle.data

            ' The payment query selects every column of the payment table. The positional reads of
            ' cells 10 to 23 below therefore depend directly on that table's column order. Only
            ' the first payment row is ever printed.
            rawResponse = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxP a&campos=a.*&where=and Idtipotx=@tipo and Idtx=@idtx and IdEstacion=@estacion&@tipo=" & ComboBox1.SelectedItem.ID.ToString & "&@idtx=" & idTx & "&@estacion=" & Uri.EscapeDataString(ComboBox2.SelectedItem.id.ToString))
            Dim respPago As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(rawResponse)
            ' This status is not checked either. The payment block reads Rows(0), so at least one
            ' payment row must exist or those reads raise.
            DataGridView3.DataSource = respPago.data

            ' Types 1 and 2 first take the company's receipt printer, then each type takes the
            ' station's printer for its kind; a type outside the cases prints to whatever name
            ' HojaImpresion already holds. The "SIN ASIGNAR" and "VISTA PREVIA" settings leave the
            ' name unchanged. Option Compare Text makes these and all other string comparisons in
            ' this file case-insensitive.
            If ComboBox1.SelectedItem.ID = 2 Or ComboBox1.SelectedItem.ID = 1 Then
                ' Types 1 and 2 also fall in Case 1, 2, 3 below. The company printer therefore
                ' survives only when the station's impboletafactura setting is SIN ASIGNAR or
                ' VISTA PREVIA.
                If Not Comercio.impboletafactura = "SIN ASIGNAR" And Not Comercio.impboletafactura = "VISTA PREVIA" Then
                    HojaImpresion.PrinterSettings.PrinterName = Comercio.impboletafactura
                End If
            End If
            ' Type 3 uses the station's impboletafactura printer with no company fallback. Types
            ' 11 and 22 share one setting, and types 12 to 21 match no case, so they keep whatever
            ' name is already set.
            Select Case ComboBox1.SelectedItem.ID
                Case 1, 2, 3
                    If Not EstacionActual.impboletafactura = "SIN ASIGNAR" And Not EstacionActual.impboletafactura = "VISTA PREVIA" Then
                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impboletafactura
                    End If
                Case 4, 5, 6
                    If Not EstacionActual.impmovcaja = "SIN ASIGNAR" And Not EstacionActual.impmovcaja = "VISTA PREVIA" Then
                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impmovcaja
                    End If
                Case 7, 8, 9, 10
                    If Not EstacionActual.impinventario = "SIN ASIGNAR" And Not EstacionActual.impinventario = "VISTA PREVIA" Then
                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impinventario
                    End If
                Case 11, 22
                    If Not EstacionActual.impmeson = "SIN ASIGNAR" And Not EstacionActual.impmeson = "VISTA PREVIA" Then
                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impmeson
                    End If
            End Select

            ' Only two printer types produce output. Bixolon goes through the BXLAPI library and
            ' Generic/Text builds a raw string. Any other value prints nothing and leaves the form
            ' open with the grids filled. The HojaImpresion printer name chosen above is used only
            ' by the raw path, because the Bixolon path opens its own connection.
            If EstacionActual.PrinterType = "Bixolon" Then

                Dim lpChar As String  'String where to create connection (Ex : MX232 serial port : "COM1", parallel port : "LPT1", Network printer : "NDI_003ba401fa47")
                Dim vpPort As Integer 'Serial = 1(COM1, COM2), Parallel = 0(LPT1), Network = 2
                Dim vpBaudrate As Integer 'Only serial communication requires a baud rate value.
                Dim vpDatabits As Integer 'Only serial communication requires a Data bits value.
                Dim vpParity As Integer 'No Parity = 0, Odd = 1, Even = 2. Only serial communication requires a Parity
                Dim vpStopbit As Integer '1 bit = 0, 1.5 bit = 1, 2 bit =2. Only serial communication requires a Stop bit value.
                Dim vpFlowcontrol As Integer 'No Flow control = 0, Xon/Xoff control = 1, Hardware control = 2.

                Dim vResult As Integer
                Dim lMaxCol As Integer
                Dim CTitle As String
                Dim CVal As String

                ' PrinterOpen receives port 2 with an empty connection string, so the station's
                ' configured printer name plays no part in this branch. The serial values are
                ' passed because the call takes all seven arguments.
                lpChar = ""
                vpPort = 2
                vpBaudrate = 115200
                vpDatabits = 8
                vpParity = 0
                vpStopbit = 0
                vpFlowcontrol = 0

                ' Amount lines are right-aligned as title, then lMaxCol minus the combined length
                ' in spaces, then value. For example, "TOTAL" (5 chars) and "1,234.50" (8 chars)
                ' get 20 spaces and fill 33 columns. A title plus value longer than the width gets
                ' no spaces and is left for the printer to wrap.
                lMaxCol = 33
                CTitle = ""
                CVal = ""

                ' Only a result of 0 is treated as an open connection. Any other result skips the
                ' whole receipt, including the drawer call, and no message is shown.
                vResult = BXLAPI.PrinterOpen(vpPort, lpChar, vpBaudrate, vpDatabits, vpParity, vpStopbit, vpFlowcontrol)

                If vResult = 0 Then

                    'When connection is created, the transaction printing is performed.
                    'Set the transaction start. All printing is processed when the transaction printing ends.
                    BXLAPI.TransactionStart()

                    'Initialize the printer.
                    BXLAPI.InitializePrinter()
                    ' These two calls fix the character set and the international set before any
                    ' text is sent. The raw path sets its own with ESC t and ESC R.
                    BXLAPI.SetCharacterSet(48)
                    BXLAPI.SetInterChrSet(7)
                    ' The drawer call comes after initialization and before any text, inside the
                    ' same transaction as the receipt.
                    BXLAPI.OpenDrawer(0)
                    ' The company name line is sent with PrintText arguments different from the
                    ' body lines. Every body line uses 0, 4, 0 except the TextBox3 and TextBox4
                    ' lines and the Comuna line, which use 1, 4, 0.
                    BXLAPI.PrintText(Comercio.comercio & Environment.NewLine, 1, 0, 1)
                    ' TextBox3 holds header lines separated by |. Empty pieces are skipped, so
                    ' "A||B|" prints two lines, A and B.
                    For Each p In TextBox3.Text.Split("|")
                        If p <> "" Then
                            BXLAPI.PrintText(p & Environment.NewLine, 1, 4, 0)
                        End If
                    Next

                    ' The title is always FACTURA, whatever type was chosen. Only the number line
                    ' below changes with the type.
                    BXLAPI.PrintText("FACTURA" & Environment.NewLine, 0, 4, 0)
                    ' The number is TextBox1's trimmed prefix followed by TextBox17's text, padded
                    ' on the left with zeros to 8 characters. For example, prefix "A-" and "123"
                    ' give "A-00000123", and a BOLETA selection adds "# 001-002-01-" in front. The
                    ' padding works on the untrimmed text, so " 123" becomes "0000 123", and text
                    ' longer than 8 characters is kept whole.
                    BXLAPI.PrintText(IIf(ComboBox1.Text = "BOLETA", "# 001-002-01-", "") & ((TextBox1.Text.Trim & TextBox17.Text.PadLeft(8, "0")) & Environment.NewLine), 0, 4, 0)
                    ' This needs at least one header row and a value in every header cell read
                    ' below, since Rows(0) on an empty grid and ToString on Nothing both raise.
                    ' Cell 4 is read by position as the date. Every header value has its double
                    ' quotes removed before printing.
                    BXLAPI.PrintText("FECHA: " & Replace(DataGridView2.Rows(0).Cells(4).Value.ToString, """", "") & Environment.NewLine, 0, 4, 0)
                    BXLAPI.PrintText("OPERADOR: " & Replace(DataGridView2.Rows(0).Cells("NombreUser").Value.ToString, """", "") & Environment.NewLine, 0, 4, 0)
                    ' The customer block prints only when IdBen is non-empty after quote removal.
                    ' The Bixolon receipt prints the R.T.N. before the customer name, while the
                    ' raw receipt prints the name first, so an edit to one branch does not carry
                    ' over to the other.
                    If Replace(DataGridView2.Rows(0).Cells("IdBen").Value.ToString, """", "") <> "" Then
                        BXLAPI.PrintText("R.T.N. CLIENTE" & Environment.NewLine, 0, 4, 0)
                        BXLAPI.PrintText(Replace(DataGridView2.Rows(0).Cells("IdBen").Value.ToString.ToUpper, """", "") & Environment.NewLine, 0, 4, 0)
                        BXLAPI.PrintText("CLIENTE" & Environment.NewLine, 0, 4, 0)
                        BXLAPI.PrintText(Replace(DataGridView2.Rows(0).Cells("DAmpliado").Value.ToString.ToUpper, """", "") & Environment.NewLine, 0, 4, 0)
                        ' Address and comuna are skipped only when their text is exactly null,
                        ' ignoring quotes. An empty string still prints as a blank line.
                        If Replace(DataGridView2.Rows(0).Cells("Direccion").Value.ToString, """", "") <> "null" Then
                            BXLAPI.PrintText(Replace(DataGridView2.Rows(0).Cells("Direccion").Value.ToString.ToUpper, """", "") & Environment.NewLine, 0, 4, 0)
                        End If
                        If Replace(DataGridView2.Rows(0).Cells("Comuna").Value.ToString, """", "") <> "null" Then
                            BXLAPI.PrintText(Replace(DataGridView2.Rows(0).Cells("Comuna").Value.ToString.ToUpper, """", "") & Environment.NewLine, 1, 4, 0)
                        End If
                    End If
                    ' These three labels are always printed with nothing after them, and no data
                    ' fills them.
                    BXLAPI.PrintText("NO. O/C EXENTA:" & Environment.NewLine, 0, 4, 0)
                    BXLAPI.PrintText("NO. REG DE EXONERADO:" & Environment.NewLine, 0, 4, 0)
                    BXLAPI.PrintText("NO. DE REG DE LA SAG:" & Environment.NewLine, 0, 4, 0)


                    ' Header cell 14, read by position, is printed as the item count. Quote
                    ' removal runs after " ITEM(S)" is appended, which changes nothing unless the
                    ' cell itself holds quotes.
                    BXLAPI.PrintText(Replace(DataGridView2.Rows(0).Cells(14).Value.ToString & " ITEM(S)", """", "") & Environment.NewLine, 0, 4, 0)

                    BXLAPI.PrintText("DESCRIPCION" & Environment.NewLine, 0, 4, 0)

                    CTitle = "CANTxP.UNIT-%DCTO"
                    CVal = "VALOR"
                    ' For the column heading, "CANTxP.UNIT-%DCTO" (17 characters) and "VALOR" (5)
                    ' leave 33 - 22 = 11 spaces here. The raw path's width of 40 leaves 18.
                    BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                    ' Rules of 33 dashes separate the blocks of this receipt. The raw receipt uses
                    ' 40.
                    BXLAPI.PrintText(StrDup(lMaxCol, "-") & Environment.NewLine, 0, 4, 0)
                    ' The RowCount guard only skips the loop for an empty grid, which For Each
                    ' over zero rows would skip anyway.
                    If DataGridView1.RowCount > 0 Then
                        For Each registro As DataGridViewRow In DataGridView1.Rows
                            ' The description prints for every row. The quantity and amount line
                            ' below is skipped when the quantity cell equals 0, so a zero-quantity
                            ' line shows its name alone.
                            BXLAPI.PrintText(registro.Cells(1).Value.ToString & Environment.NewLine, 0, 4, 0)
                            If registro.Cells(4).Value <> 0 Then
                                ' The quantity line is the quantity, " x ", the formatted unit
                                ' price, and "-N%" when the discount text is not "0". For example,
                                ' quantity 2 and discount 10 give "2 x " + FormatRegion(price) +
                                ' "-10%". The test is on text, so a discount stored as "0.00"
                                ' still prints "-0.00%".
                                CTitle = registro.Cells(4).Value.ToString + " x " + FormatRegion(registro.Cells(2).Value.ToString, Cd) + IIf(registro.Cells(3).Value.ToString <> "0", "-" & registro.Cells(3).Value.ToString & "%", "")
                                ' FormatRegion receives the raw cell Value here, while every other
                                ' call in this method passes it a string.
                                CVal = FormatRegion(registro.Cells(5).Value, Cd)
                                BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                                ' The serial line appears only when Seriales is non-blank after
                                ' trimming. The untrimmed value is what gets printed, after " S/N:
                                ' ".
                                If Trim(registro.Cells(12).Value.ToString) <> "" Then
                                    BXLAPI.PrintText(" S/N: " & registro.Cells(12).Value.ToString & Environment.NewLine, 0, 4, 0)
                                End If
                            End If
                        Next
                    End If
                    BXLAPI.PrintText(StrDup(lMaxCol, "-") & Environment.NewLine, 0, 4, 0)
                    ' Each total line prints only when its cell text, after quote removal, differs
                    ' from "0". A zero stored as "0.00" is not equal to "0" and still prints.
                    ' Total labels are fixed text, while payment labels come from Comercio.
                    If Replace(DataGridView2.Rows(0).Cells("EXCENTO").Value.ToString, """", "") <> "0" Then
                        CTitle = "EXENTO"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("EXCENTO").Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                    End If
                    If Replace(DataGridView2.Rows(0).Cells("imponible").Value.ToString, """", "") <> "0" Then
                        CTitle = "MONTO NETO"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("imponible").Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                    End If
                    If Replace(DataGridView2.Rows(0).Cells("impuesto").Value.ToString, """", "") <> "0" Then
                        ' The 15% in the label is fixed text. The amount is whatever the impuesto
                        ' cell holds.
                        CTitle = "IVA 15%"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("impuesto").Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                    End If
                    If Replace(DataGridView2.Rows(0).Cells("totalimp").Value.ToString, """", "") <> "0" Then
                        CTitle = "SUBTOTAL"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("totalimp").Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                    End If
                    If Replace(DataGridView2.Rows(0).Cells("Dcto").Value.ToString, """", "") <> "0" Then
                        CTitle = "- DESCUENTO"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("Dcto").Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                    End If
                    ' The discount prints as its own line before TOTAL. The TOTAL amount is taken
                    ' directly from the Total cell, not summed from the lines above.
                    If Replace(DataGridView2.Rows(0).Cells("Total").Value.ToString, """", "") <> "0" Then
                        CTitle = "TOTAL"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("Total").Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                    End If
                    BXLAPI.PrintText(StrDup(lMaxCol, "-") & Environment.NewLine, 0, 4, 0)
                    ' Credit comes from header cell 17 and cash from cell 16, both by position,
                    ' and credit prints first.
                    If Replace(DataGridView2.Rows(0).Cells(17).Value.ToString, """", "") <> "0" Then
                        CTitle = "CREDITO"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells(17).Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                    End If
                    If Replace(DataGridView2.Rows(0).Cells(16).Value.ToString, """", "") <> "0" Then
                        CTitle = "CONTADO"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells(16).Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                    End If
                    BXLAPI.PrintText(StrDup(lMaxCol, "-") & Environment.NewLine, 0, 4, 0)
                    ' Payment amounts sit in the payment grid's cells 10 to 22 by position. Cell
                    ' 11 prints as change, and each of cells 12, 14, 16, 18, 20 and 22 is followed
                    ' by its reference text in the next cell. A reference line is padded like an
                    ' amount with an empty value.
                    If Replace(DataGridView3.Rows(0).Cells(10).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitEfectivo
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(10).Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                    End If
                    ' Change is read from payment cell 11 and prints between cash and card. It is
                    ' not computed from the cash amount.
                    If Replace(DataGridView3.Rows(0).Cells(11).Value.ToString, """", "") <> "0" Then
                        CTitle = "VUELTO"
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(11).Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(12).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitTarjeta
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(12).Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        ' The reference line pads "Ref." plus the text with spaces to the full
                        ' width. For example, "Ref.A1" (6 characters) gets 27 trailing spaces.
                        If Replace(DataGridView3.Rows(0).Cells(13).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(13).Value.ToString, """", "")
                            CVal = ""
                            BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        End If
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(14).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitCheque
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(14).Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        If Replace(DataGridView3.Rows(0).Cells(15).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(15).Value.ToString, """", "")
                            CVal = ""
                            BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        End If
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(16).Value.ToString, """", "") <> "0" Then
                        ' Labels for the other four payment kinds come from Comercio.LitO01 to
                        ' LitO04. If a label is longer than 33 minus the amount's length, its line
                        ' gets no padding.
                        CTitle = Comercio.LitO01
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(16).Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        If Replace(DataGridView3.Rows(0).Cells(17).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(17).Value.ToString, """", "")
                            CVal = ""
                            BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        End If
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(18).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitO02
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(18).Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        If Replace(DataGridView3.Rows(0).Cells(19).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(19).Value.ToString, """", "")
                            CVal = ""
                            BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        End If
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(20).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitO03
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(20).Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        If Replace(DataGridView3.Rows(0).Cells(21).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(21).Value.ToString, """", "")
                            CVal = ""
                            BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        End If
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(22).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitO04
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(22).Value.ToString, """", ""), Cd)
                        BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        If Replace(DataGridView3.Rows(0).Cells(23).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(23).Value.ToString, """", "")
                            CVal = ""
                            BXLAPI.PrintText(CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & Environment.NewLine, 0, 4, 0)
                        End If
                    End If
                    BXLAPI.PrintText(StrDup(lMaxCol, "-") & Environment.NewLine, 0, 4, 0)
                    ' TextBox4 holds footer lines split on |, in the same way as the header. Empty
                    ' pieces are skipped.
                    For Each p In TextBox4.Text.Split("|")
                        If p <> "" Then
                            BXLAPI.PrintText(p & Environment.NewLine, 1, 4, 0)
                        End If
                    Next

                    ' Cut and eject are issued after the footer and before TransactionEnd, so they
                    ' fall inside the same transaction as the text.
                    BXLAPI.CutPaper()
                    BXLAPI.PaperEject(1)

                    ' The return value of TransactionEnd is not read, so an unsuccessful
                    ' transaction shows no message.
                    BXLAPI.TransactionEnd(True, 5000)

                    'Close printer handle for both print error and success case
                    BXLAPI.PrinterClose()

                End If
                ' Close runs after this branch whether PrinterOpen succeeded or not. An
                ' unsuccessful open therefore closes the form with nothing printed.
                Close()
            Else
                ' The raw path writes text and ESC/POS-style control bytes into one string. It
                ' hands that string to RawPrinterHelper with the printer name chosen above, so
                ' unlike the Bixolon path it follows the type-based printer selection.
                If EstacionActual.PrinterType = "Generic/Text" Then
                    'Parto raw para imprimir
                    Dim cPrintCmd As String = ""
                    ' The raw receipt is 40 columns wide, so its padded lines are longer than the
                    ' Bixolon ones. For example, "TOTAL PAGAR" (11 characters) with an 8-character
                    ' amount gets 21 spaces.
                    Dim lMaxCol As Integer = 40
                    Dim CTitle As String = ""
                    Dim CVal As String = ""

                    ' Comandos de impresion

                    cPrintCmd += Chr(&H1B) + "p" + Chr(48) + Chr(&H14) + Chr(&H14) 'Abre cajon
                    ' ESC t and ESC R are the ESC/POS commands for the character code table and
                    ' the international character set. They are sent before any text so that all
                    ' text prints under them.
                    cPrintCmd += Chr(&H1B) + "t" + Chr(2)
                    cPrintCmd += Chr(&H1B) + "R" + Chr(7)

                    '<----Encabezado---->
                    cPrintCmd += Comercio.comercio + vbCrLf
                    For Each p In TextBox3.Text.Split("|")
                        If p <> "" Then
                            cPrintCmd += p & vbCrLf
                        End If
                    Next
                    '<-- Detalle -->
                    cPrintCmd += "FACTURA" & vbCrLf
                    ' The number follows the same rule as the Bixolon path: the prefix, then
                    ' TextBox17's text padded with zeros, with the BOLETA prefix added when that
                    ' type is selected.
                    cPrintCmd &= IIf(ComboBox1.Text = "BOLETA", "# 001-002-01-", "") & (TextBox1.Text.Trim & TextBox17.Text.PadLeft(8, "0")) & vbCrLf
                    cPrintCmd += "FECHA: " & Replace(DataGridView2.Rows(0).Cells(4).Value.ToString, """", "") & vbCrLf
                    cPrintCmd += "OPERADOR: " & Replace(DataGridView2.Rows(0).Cells("NombreUser").Value.ToString, """", "") & vbCrLf
                    ' Here the customer name comes before the R.T.N. The address and comuna lines
                    ' depend on the same null-text checks as in the Bixolon branch.
                    If Replace(DataGridView2.Rows(0).Cells("IdBen").Value.ToString, """", "") <> "" Then
                        cPrintCmd += "CLIENTE" & vbCrLf
                        cPrintCmd += Replace(DataGridView2.Rows(0).Cells("DAmpliado").Value.ToString.ToUpper, """", "") & vbCrLf
                        cPrintCmd += "R.T.N. CLIENTE" & vbCrLf
                        cPrintCmd += Replace(DataGridView2.Rows(0).Cells("IdBen").Value.ToString.ToUpper, """", "") & vbCrLf
                        If Replace(DataGridView2.Rows(0).Cells("Direccion").Value.ToString, """", "") <> "null" Then
                            cPrintCmd += Replace(DataGridView2.Rows(0).Cells("Direccion").Value.ToString.ToUpper, """", "") & vbCrLf
                        End If
                        If Replace(DataGridView2.Rows(0).Cells("Comuna").Value.ToString, """", "") <> "null" Then
                            cPrintCmd += Replace(DataGridView2.Rows(0).Cells("Comuna").Value.ToString.ToUpper, """", "") & vbCrLf
                        End If
                    End If
                    cPrintCmd += "NO. O/C EXENTA:" & vbCrLf
                    cPrintCmd += "NO. REG DE EXONERADO:" & vbCrLf
                    cPrintCmd += "NO. DE REG DE LA SAG:" & vbCrLf
                    ' Unlike the Bixolon receipt, a dashed rule follows the item count here,
                    ' before DESCRIPCION and the column heading.
                    cPrintCmd += Replace(DataGridView2.Rows(0).Cells(14).Value.ToString & " ITEM(S)", """", "") & vbCrLf
                    cPrintCmd += StrDup(lMaxCol, "-") & vbCrLf

                    cPrintCmd += "DESCRIPCION" & vbCrLf


                    CTitle = "CANTxP.UNIT-%DCTO"
                    CVal = "VALOR"
                    cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf

                    cPrintCmd += StrDup(lMaxCol, "-") & vbCrLf

                    If DataGridView1.RowCount > 0 Then
                        For Each registro As DataGridViewRow In DataGridView1.Rows
                            cPrintCmd += registro.Cells(1).Value.ToString & vbCrLf
                            ' The quantity cell is compared to 0 through late binding, which
                            ' requires Option Strict to be off. A numeric zero skips the amount
                            ' line.
                            If registro.Cells(4).Value <> 0 Then
                                CTitle = registro.Cells(4).Value.ToString + " x " + FormatRegion(registro.Cells(2).Value.ToString, Cd) + IIf(registro.Cells(3).Value.ToString <> "0", "-" & registro.Cells(3).Value.ToString & "%", "")
                                CVal = FormatRegion(registro.Cells(5).Value, Cd)
                                cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                                If Trim(registro.Cells(12).Value.ToString) <> "" Then
                                    cPrintCmd += " S/N: " & registro.Cells(12).Value.ToString & vbCrLf
                                End If

                            End If

                        Next
                    End If
                    cPrintCmd += StrDup(lMaxCol, "-") & vbCrLf

                    ' The raw receipt labels the exempt amount "IMP. EXENTO" and lists more tax
                    ' lines than the Bixolon receipt. Several of them print even with no data
                    ' behind them.
                    If Replace(DataGridView2.Rows(0).Cells("EXCENTO").Value.ToString, """", "") <> "0" Then
                        CTitle = "IMP. EXENTO"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("EXCENTO").Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf

                    End If
                    ' IMP. EXONERADO always prints with a formatted zero, independent of the
                    ' header data.
                    CTitle = "IMP. EXONERADO"
                    CVal = FormatRegion(0, Cd)
                    cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    ' The taxable base is labelled at 15%, comes from imponible, and prints only
                    ' when its text is not "0".
                    If Replace(DataGridView2.Rows(0).Cells("imponible").Value.ToString, """", "") <> "0" Then
                        CTitle = "IMP. GRAVADO 15%"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("imponible").Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    End If
                    CTitle = "IMP. EXONERADO 18%"
                    CVal = FormatRegion(0, Cd)
                    ' SUBTOTAL comes from totalimp, as on the Bixolon receipt.
                    If Replace(DataGridView2.Rows(0).Cells("totalimp").Value.ToString, """", "") <> "0" Then
                        CTitle = "SUBTOTAL"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("totalimp").Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    End If


                    ' IMPUESTO 0% here and IMPUESTO 18% below always print with a formatted zero,
                    ' so they appear on every raw receipt.
                    CTitle = "IMPUESTO 0%"
                    CVal = FormatRegion(0, Cd)
                    cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    If Replace(DataGridView2.Rows(0).Cells("impuesto").Value.ToString, """", "") <> "0" Then
                        CTitle = "IMPUESTO GRAVADO 15%"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("impuesto").Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    End If
                    CTitle = "IMPUESTO 18%"
                    CVal = FormatRegion(0, Cd)
                    cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    ' TOTAL IMPUESTO repeats the impuesto cell. It therefore always matches the
                    ' 15% tax line above and prints under the same condition.
                    If Replace(DataGridView2.Rows(0).Cells("impuesto").Value.ToString, """", "") <> "0" Then
                        CTitle = "TOTAL IMPUESTO"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("impuesto").Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    End If

                    ' The discount is labelled DSCTO. Y REBAJAS here and prints before the total
                    ' under the same not-"0" rule.
                    If Replace(DataGridView2.Rows(0).Cells("Dcto").Value.ToString, """", "") <> "0" Then
                        CTitle = "DSCTO. Y REBAJAS"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("Dcto").Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    End If
                    CTitle = "PROPINA OPCIONAL"
                    CVal = FormatRegion(0, Cd)
                    ' TOTAL PAGAR comes straight from the Total cell under the same rule.
                    If Replace(DataGridView2.Rows(0).Cells("Total").Value.ToString, """", "") <> "0" Then
                        CTitle = "TOTAL PAGAR"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells("Total").Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    End If
                    cPrintCmd += StrDup(lMaxCol, "-") & vbCrLf

                    ' Credit and cash use header cells 17 and 16 by position, as in the Bixolon
                    ' branch.
                    If Replace(DataGridView2.Rows(0).Cells(17).Value.ToString, """", "") <> "0" Then
                        CTitle = "CREDITO"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells(17).Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    End If
                    If Replace(DataGridView2.Rows(0).Cells(16).Value.ToString, """", "") <> "0" Then
                        CTitle = "CONTADO"
                        CVal = FormatRegion(Replace(DataGridView2.Rows(0).Cells(16).Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    End If
                    cPrintCmd += StrDup(lMaxCol, "-") & vbCrLf

                    ' The payment block matches the Bixolon one cell for cell but pads to 40
                    ' columns. For example, "Ref.A1" gets 34 trailing spaces here.
                    If Replace(DataGridView3.Rows(0).Cells(10).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitEfectivo
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(10).Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(11).Value.ToString, """", "") <> "0" Then
                        CTitle = "VUELTO"
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(11).Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(12).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitTarjeta
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(12).Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        If Replace(DataGridView3.Rows(0).Cells(13).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(13).Value.ToString, """", "")
                            CVal = ""
                            cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        End If
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(14).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitCheque
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(14).Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        If Replace(DataGridView3.Rows(0).Cells(15).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(15).Value.ToString, """", "")
                            CVal = ""
                            cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        End If
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(16).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitO01
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(16).Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        If Replace(DataGridView3.Rows(0).Cells(17).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(17).Value.ToString, """", "")
                            CVal = ""
                            cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        End If
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(18).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitO02
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(18).Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        If Replace(DataGridView3.Rows(0).Cells(19).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(19).Value.ToString, """", "")
                            CVal = ""
                            cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        End If
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(20).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitO03
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(20).Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        If Replace(DataGridView3.Rows(0).Cells(21).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(21).Value.ToString, """", "")
                            CVal = ""
                            cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        End If
                    End If
                    If Replace(DataGridView3.Rows(0).Cells(22).Value.ToString, """", "") <> "0" Then
                        CTitle = Comercio.LitO04
                        CVal = FormatRegion(Replace(DataGridView3.Rows(0).Cells(22).Value.ToString, """", ""), Cd)
                        cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        If Replace(DataGridView3.Rows(0).Cells(23).Value.ToString, """", "") <> "" Then
                            CTitle = "Ref." & Replace(DataGridView3.Rows(0).Cells(23).Value.ToString, """", "")
                            CVal = ""
                            cPrintCmd += CTitle & StrDup(Math.Max(lMaxCol - Len(CTitle & CVal), 0), " ") & CVal & vbCrLf
                        End If
                    End If
                    cPrintCmd += StrDup(lMaxCol, "-") & vbCrLf

                    ' The same sequence is sent again with 0 after the footer, so only the footer
                    ' lines fall between the two.
                    cPrintCmd += Chr(&H1B) + Chr(&H1D) + "a" + Chr(&H1)
                    For Each p In TextBox4.Text.Split("|")
                        If p <> "" Then
                            cPrintCmd += p & vbCrLf
                        End If
                    Next
                    cPrintCmd += Chr(&H1B) + Chr(&H1D) + "a" + Chr(&H0)
                    ' Four blank lines and an underscore end the string, and no cut command
                    ' appears anywhere in it.
                    cPrintCmd += vbCrLf
                    cPrintCmd += vbCrLf
                    cPrintCmd += vbCrLf
                    cPrintCmd += vbCrLf
                    cPrintCmd += "_" + vbCrLf

                    'Imprimo
                    RawPrinterHelper.SendStringToPrinter(HojaImpresion.PrinterSettings.PrinterName, cPrintCmd)


                    ' The form closes straight after the send call, and the built string is
                    ' discarded with it.
                    Close()

                End If
            End If
        Else
            ' The line and header grids are cleared, and the inputs are enabled again so another
            ' number can be entered.
            MsgBox("DOCUMENTO NO ENCONTRADO")
            DataGridView1.DataSource = Nothing
            DataGridView2.DataSource = Nothing
            ' The method never disables these controls itself. This branch only enables them
            ' again.
            TextBox17.Enabled = True
            ComboBox1.Enabled = True
            ComboBox2.Enabled = True
            Button17.Enabled = True
            ' Focus returns to the number box so that another number can be typed right away.
            TextBox17.Focus()
        End If
    End Sub
End Class
