Option Compare Text

Imports Newtonsoft.Json

Partial Public Class Compras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these controls is declared WithEvents so that Handles clauses can attach to it.
    ''' Limpiar resets every TextBox listed here: most become a formatted zero, TextBox9, TextBox8
    ''' and TextBox44 become empty, and Label26 goes back to "Impto.".
    ''' </summary>
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox44 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button

    ''' <summary>
    ''' Switches TextBox1 and DataGridView1 on or off together, so item entry and the line grid are
    ''' always locked or unlocked as a pair.
    ''' </summary>
    Public Sub Botones(habilitar As Boolean)
        TextBox1.Enabled = habilitar
        DataGridView1.Enabled = habilitar
    End Sub
    ''' <summary>
    ''' Asks the web service for the highest CodIdBasico and returns one more, e.g. a max of 41
    ''' gives 42. When the status is not 100 or no row comes back, it returns "1". The raw response
    ''' is also left in TextBox2.
    ''' </summary>
    Public Function NewID()
        Dim respuesta As ApiResponseProductosT
        ' The request has an empty where clause, so the maximum is taken over every row the
        ' service returns for the table, with no filter by company.
        TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=Max(a.CodIdBasico) as CodIdBasico &where=")
        ' TextBox2 acts as a scratch buffer for the last raw response. LlenarCombos and cobrofinal
        ' also write into it, so its text only reflects the most recent call.
        respuesta = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)
        If respuesta.status = 100 Then
            Dim resultados As List(Of ProductosT) = respuesta.data
            If resultados.Count > 0 Then
                ' The function has no As clause and so returns Object. This path yields a number,
                ' while the fallback paths yield the String "1".
                Return (resultados(0).CodIdBasico + 1)
            Else
                Return "1"
            End If
        Else
            Return "1"
        End If
    End Function
    ''' <summary>
    ''' Reached from the F8 key in TextBox1_KeyDown.
    ''' </summary>
    Public Sub devolverprod()
        ' Users with AutorizaDvta = "1" switch return mode directly. Anyone else needs AuUser to
        ' supply an authorised user. If that fails, the mode and the recorded user stay unchanged.
        If UserActual.AutorizaDvta = "1" Then
            ' TextBox14 holds the sign of the purchase: 1 is normal and -1 is return. Any value
            ' other than 1 becomes 1.
            If TextBox14.Text = 1 Then TextBox14.Text = -1 Else TextBox14.Text = 1
            ' TextBox15/TextBox16 record who authorised the current mode.
            TextBox15.Text = UserActual.Login
            TextBox16.Text = UserActual.IdCompany
        Else
            ' The permission name is passed as text. Only the returned OK flag decides whether the
            ' toggle happens.
            Dim modUser As UserAutorizado = AuUser("AutorizaDvta")
            If modUser.OK = True Then
                If TextBox14.Text = 1 Then TextBox14.Text = -1 Else TextBox14.Text = 1
                TextBox15.Text = modUser.Login
                TextBox16.Text = modUser.IdCompany
            End If
        End If
        ' Focus goes back to TextBox1 because TextBox1_KeyDown only sees the F-keys while that box
        ' has focus.
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the pending-lines file and recomputes the totals. The column sums
    ''' feed TextBox3 and TextBox10, the margin fields are derived from those, and the discount is
    ''' reset. Compras_Load sets puedeCargar to True before its first call, and cobrofinal calls
    ''' this again after a successful save.
    ''' </summary>
    Public Sub LlenarGrid()
        ' Nothing is reloaded or recalculated unless puedeCargar is True.
        If puedeCargar = True Then
            ' Pending lines live in "<transaction>.melmetec" beside the executable. Without that file
            ' the grid is cleared.
            If IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec") Then
                Dim listaTexto As String
                Dim lineaActual As String = ""
                ' Each non-empty line is one JSON object. The lines are joined with commas into a
                ' Ventas array, e.g. lines {a} and {b} give { Ventas: [{a},{b}]}. An empty file
                ' gives an empty list and no rows.
                listaTexto = "{ Ventas: ["
                Dim objStreamReader As New IO.StreamReader(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                ' x counts the non-empty lines, so only the first appended object comes without a
                ' leading comma.
                Dim x As Integer
                x = 0
                Do
                    lineaActual = objStreamReader.ReadLine
                    ' And evaluates both sides. VB compares Nothing as an empty string, so at end
                    ' of file the test is False and nothing is appended.
                    If lineaActual IsNot Nothing And lineaActual <> "" Then
                        x = x + 1

                        If x = 1 Then
                            listaTexto = listaTexto & lineaActual
                        Else
                            listaTexto = listaTexto & "," & lineaActual
                        End If

                    End If
                Loop While Not lineaActual Is Nothing
                ' The array is closed even when no line was appended, giving "{ Ventas: []}" and
                ' therefore an empty list.
                listaTexto = listaTexto & "]}"
                objStreamReader.Close()
                Dim compra As ComprasT
                Dim lineas As List(Of ItemCompra)
                ' The property name Ventas is unquoted. Json.NET accepts unquoted property names
                ' when reading, so the text still deserializes.
                compra = JsonConvert.DeserializeObject(Of ComprasT)(listaTexto)

                lineas = compra.Ventas
                ' Binding the list makes the grid generate its columns from ItemCompra's public
                ' properties. cobrofinal later serializes this same DataSource as the purchase
                ' detail.
                DataGridView1.DataSource = lineas
            Else
                DataGridView1.DataSource = Nothing
            End If
            ' The column indexes follow the property order of ItemCompra and need at least 17
            ' columns. They are only touched when rows exist, because an unbound grid has no
            ' columns to index.
            If DataGridView1.RowCount > 0 Then
                DataGridView1.Columns(0).Width = 70
                DataGridView1.Columns(1).Width = 200
                DataGridView1.Columns(2).Width = 70
                DataGridView1.Columns(3).Width = 70
                DataGridView1.Columns(4).Width = 70
                DataGridView1.Columns(5).Width = 70
                DataGridView1.Columns(8).Width = 70

                DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                DataGridView1.Columns(6).Visible = False
                DataGridView1.Columns(9).Visible = False
                DataGridView1.Columns(10).Visible = False
                DataGridView1.Columns(11).Visible = False
                DataGridView1.Columns(12).Visible = False
                DataGridView1.Columns(13).Visible = False
                DataGridView1.Columns(14).Visible = False
                DataGridView1.Columns(15).Visible = False

            End If
            ' Each reload turns return mode off and gives the lines back to the current user.
            TextBox14.Text = 1
            TextBox15.Text = UserActual.Login
            TextBox16.Text = UserActual.IdCompany
            If DataGridView1.RowCount > 0 Then

                Dim SumaCosto, SumaTotal As Double
                Dim CeldaActual As Integer
                ' CurrentCell is read here, after the rows check, because the grid then holds at
                ' least one row.
                CeldaActual = DataGridView1.CurrentCell.ColumnIndex


                ' Column 8 is summed into SumaTotal and column 2 into SumaCosto, each value first rounded to 2
                ' decimals. Rows with a negative column 8 are highlighted.
                For Each Row As DataGridViewRow In DataGridView1.Rows
                    ' The total and the highlight below both read column 8, so any negative line
                    ' lowers TextBox3 and is coloured at the same time.
                    SumaTotal = SumaTotal + FormatRegion(CStr(Row.Cells(8).Value), 2)
                    SumaCosto = SumaCosto + FormatRegion(CStr(Row.Cells(2).Value), 2)
                    ' CDbl converts the raw cell value directly, not the rounded value used in the
                    ' sum.
                    If CDbl(Row.Cells(8).Value) < 0 Then
                        Row.DefaultCellStyle.BackColor = Color.DeepPink
                    Else
                        Row.DefaultCellStyle.BackColor = Color.White
                    End If
                Next
                ' The totals are formatted with Cd decimal places, while the percentage in
                ' TextBox12 always uses 2.
                TextBox3.Text = FormatNumber(SumaTotal.ToString, Cd)
                TextBox10.Text = FormatNumber(SumaCosto.ToString, Cd)

                ' Margin = TextBox3 - TextBox10, and percent = margin / TextBox10 * 100, e.g. 150
                ' and 100 give 50 and 50.00. These are computed from the formatted texts, so they
                ' depend on FormatNumber output converting back under the current culture.
                TextBox11.Text = FormatNumber(TextBox3.Text - TextBox10.Text, Cd)
                ' A TextBox10 total of zero shows 0.00 instead of a percentage.
                TextBox12.Text = IIf(TextBox10.Text = 0, FormatNumber("0", 2), FormatNumber(TextBox11.Text / TextBox10.Text * 100, 2))

                ' No discount is applied on load, so TextBox5 starts equal to TextBox3.
                TextBox4.Text = FormatNumber(0, Cd)

                ' Setting TextBox4 above already raises TextBox4_TextChanged, which computes this
                ' same value. This line assigns it again, e.g. 150 minus 0 gives 150.
                TextBox5.Text = FormatNumber(TextBox3.Text - TextBox4.Text, Cd)


                ' TextBox6, TextBox7 and TextBox13 hold who authorised the discount. Clearing them
                ' means no authoriser is recorded until dcto runs again.
                TextBox6.Text = ""

                TextBox7.Text = ""
                TextBox13.Text = ""

            Else
                ' With no rows, every total and margin field is set to a formatted zero, so
                ' cobrofinal's zero-subtotal check stops a save.
                TextBox3.Text = FormatNumber(0, Cd)
                TextBox4.Text = FormatNumber(0, Cd)

                TextBox5.Text = FormatNumber(0, Cd)
                TextBox10.Text = FormatNumber(0, Cd)
                TextBox11.Text = FormatNumber(0, Cd)
                TextBox12.Text = FormatNumber(0, Cd)

                TextBox6.Text = ""

                TextBox7.Text = ""
                TextBox13.Text = ""


            End If
        End If
    End Sub

    Private Sub DataGridView1_CellContextMenuStripChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContextMenuStripChanged
    End Sub

    Private Sub DataGridView1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' F9 applies a discount, F10 finishes the purchase and F8 toggles return mode. These keys
        ' are only caught while TextBox1 has focus.
        Select Case e.KeyCode
            Case Keys.F9
                dcto()

            Case Keys.F10
                cobrofinal()

            Case Keys.F8
                devolverprod()

        End Select
    End Sub
    ''' <summary>
    ''' puedeCargar must be True before LlenarGrid, or LlenarGrid does nothing. Limpiar runs
    ''' afterwards to clear the entry fields and fill the warehouse combos.
    ''' </summary>
    Private Sub Compras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        puedeCargar = True
        LlenarGrid()
        Limpiar()
    End Sub

    ''' <summary>
    ''' An empty box counts as "0" on either side, e.g. a subtotal of 150 and a discount of 20 give
    ''' 130. This runs on every change to TextBox4, including the assignments made by dcto and
    ''' LlenarGrid.
    ''' </summary>
    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        TextBox5.Text = FormatNumber(IIf(TextBox3.Text = "", "0", TextBox3.Text) - IIf(TextBox4.Text = "", "0", TextBox4.Text), Cd)
    End Sub

    ''' <summary>
    ''' Resets the entry fields and reloads the three warehouse combos in order. ComboBox3's query
    ''' excludes ComboBox2's selected value, and ComboBox4's query excludes both. For example, if
    ''' ComboBox2 selects 3 and ComboBox3 selects 5, ComboBox4 asks for "IdAlm&lt;&gt;3 and
    ''' IdAlm&lt;&gt;5". An empty selection is replaced by 0 in the query.
    ''' </summary>
    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox9.Text = ""
        TextBox8.Text = ""
        TextBox43.Text = FormatNumber(0, 2)
        TextBox42.Text = FormatNumber(0, 2)
        TextBox23.Text = FormatNumber(0, 2)
        TextBox24.Text = FormatNumber(0, 2)

        TextBox28.Text = FormatNumber(0, Cd)
        TextBox29.Text = FormatNumber(0, Cd)
        TextBox30.Text = FormatNumber(0, Cd)
        TextBox34.Text = FormatNumber(0, Cd)
        TextBox35.Text = FormatNumber(0, Cd)
        TextBox27.Text = FormatNumber(0, Cd)

        TextBox21.Text = FormatNumber(0, Cd)
        TextBox22.Text = FormatNumber(0, Cd)
        TextBox25.Text = FormatNumber(0, Cd)
        TextBox26.Text = FormatNumber(0, Cd)
        TextBox36.Text = FormatNumber(0, Cd)
        TextBox37.Text = FormatNumber(0, Cd)
        TextBox38.Text = FormatNumber(0, Cd)
        TextBox39.Text = FormatNumber(0, Cd)
        TextBox40.Text = FormatNumber(0, Cd)
        TextBox41.Text = FormatNumber(0, Cd)

        TextBox31.Text = FormatNumber(0, Cd)
        TextBox32.Text = FormatNumber(0, Cd)
        TextBox33.Text = FormatNumber(0, Cd)
        ' TextBox32, TextBox33 and ComboBox4 are re-enabled on every reset, whatever state they
        ' were left in before.
        TextBox32.Enabled = True
        TextBox33.Enabled = True
        ComboBox4.Enabled = True

        TextBox44.Text = ""
        Label26.Text = "Impto."

        GroupBox5.Enabled = False

        ' The user fields go back to the logged-in user, just as LlenarGrid does.
        TextBox15.Text = UserActual.Login
        TextBox16.Text = UserActual.IdCompany

        Button2.Focus()
        ' Each LlenarCombos call receives TextBox2, which ends up holding the response of the last
        ' combo loaded.
        LlenarCombos(ComboBox2, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString, "")
        CboValorDB(ComboBox2, Comercio.AlmacenVentaEstacion)

        LlenarCombos(ComboBox3, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString & " and IdAlm<>" & If(ComboBox2.SelectedValue = Nothing, "0", ComboBox2.SelectedValue.ToString), "")
        CboValorDB(ComboBox3, Comercio.AlmacenVentaEstacion)

        LlenarCombos(ComboBox4, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString & " and IdAlm<>" & If(ComboBox2.SelectedValue = Nothing, "0", ComboBox2.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox3.SelectedValue = Nothing, "0", ComboBox3.SelectedValue.ToString), "")
        CboValorDB(ComboBox4, Comercio.AlmacenVentaEstacion)
    End Sub

    ''' <summary>
    ''' Runs only when the subtotal in TextBox3 is above zero. Users with AutorizaDcto set to "1"
    ''' call ApDcto under their own identity. Anyone else must first pass AuUser, and ApDcto then
    ''' receives the authoriser's identity. ApDcto is given the subtotal, cost, percentage and
    ''' margin texts. Assigning TextBox4 raises TextBox4_TextChanged, which updates the total in
    ''' TextBox5.
    ''' </summary>
    Public Sub dcto()
        If TextBox3.Text > 0 Then
            Dim au As Autorizadcto
            If UserActual.AutorizaDcto = "1" Then
                au = ApDcto(TextBox3.Text, TextBox10.Text, TextBox12.Text, TextBox11.Text, UserActual.IdCompany, UserActual.Login, UserActual.Nombre)
                ' An amount above zero records who authorised it. Zero or less still stores the
                ' amount but clears the authoriser fields.
                If au.Monto > 0 Then
                    TextBox4.Text = au.Monto
                    TextBox6.Text = au.Login
                    TextBox7.Text = au.Nombre
                    TextBox13.Text = au.IdCompany
                Else
                    TextBox4.Text = au.Monto
                    TextBox6.Text = ""
                    TextBox7.Text = ""
                    TextBox13.Text = ""
                End If
                TextBox1.Focus()
            Else
                Dim us As UserAutorizado = AuUser("AutorizaDcto")
                ' If AuUser fails, the discount and authoriser fields stay as they were, and focus
                ' still returns to TextBox1.
                If us.OK Then
                    au = ApDcto(TextBox3.Text, TextBox10.Text, TextBox12.Text, TextBox11.Text, us.IdCompany, us.Login, us.Nombre)
                    If au.Monto > 0 Then
                        TextBox4.Text = au.Monto
                        TextBox6.Text = au.Login
                        TextBox7.Text = au.Nombre
                        TextBox13.Text = au.IdCompany
                    Else
                        TextBox4.Text = au.Monto
                        TextBox6.Text = ""
                        TextBox7.Text = ""
                        TextBox13.Text = ""
                    End If
                End If
                TextBox1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the subtotal is zero. Otherwise it builds a txC header from the form
    ''' totals, serializes the header and the bound grid lines, and posts both through ApiRest. On
    ''' status 100 it deletes the pending-lines file, so the following LlenarGrid finds no file and
    ''' clears the grid and totals before Limpiar resets the entry fields.
    ''' </summary>
    Public Sub cobrofinal()
        If Not TextBox3.Text = 0 Then
            Dim cb As New txC
            cb.IdCompany = Comercio.Id
            cb.IdEstacion = Comercio.estacion
            cb.Idtipotx = "7"
            cb.Idtx = VtaActual.Text
            cb.IdUser = UserActual.Login
            cb.IdUserAutDcto = TextBox6.Text
            ' The totals are read from their formatted texts and passed through formatbd before
            ' being stored in the header.
            cb.Costo = formatbd(TextBox10.Text)
            cb.Margen = formatbd(TextBox11.Text)
            cb.MargenDcto = formatbd(TextBox12.Text)
            cb.Dcto = formatbd(TextBox4.Text)
            ' The applied discount percentage is the discount divided by the subtotal, times 100,
            ' rounded to 2 places; e.g. 15 on 150 gives 10.00. The check above rules out a zero
            ' subtotal here.
            cb.DctoAplicado = formatbd(FormatNumber(TextBox4.Text / TextBox3.Text * 100, 2))
            cb.SubTotal = formatbd(TextBox3.Text)
            cb.Total = formatbd(TextBox5.Text)
            ' The date and time parts are not zero-padded, e.g. hour 9, minute 5 and second 3 give
            ' "9:5:3".
            cb.Fectxclient = Now.Year.ToString + "-" + Now.Month.ToString + "-" + Now.Day.ToString + " " + Now.Hour.ToString + ":" + Now.Minute.ToString + ":" + Now.Second.ToString
            ' The item count is the number of grid rows, sent as text.
            cb.Items = DataGridView1.RowCount.ToString
            ' The whole net total is recorded as paid in cash and as collected, with credit set to
            ' zero. The payment detail jfp below is sent empty.
            cb.Contado = formatbd(TextBox5.Text)
            cb.Credito = formatbd(0)
            cb.Cobrado = formatbd(TextBox5.Text)
            cb.AutDctoIdCompany = TextBox13.Text
            cb.AutDctoLogin = TextBox6.Text
            cb.IdCompanyUser = UserActual.IdCompany
            cb.IdtipotxPadre = 0
            cb.IdtxPadre = 0
            cb.IdEstacionPadre = 0
            ' The station's sales warehouse is used as both origin and destination.
            cb.IdAlmO = Comercio.AlmacenVentaEstacion
            cb.IdAlmD = Comercio.AlmacenVentaEstacion
            cb.motivo = ""
            cb.DAmpliado = ""
            cb.IdBen = ""
            cb.Referencia = ""

            Dim jsoncb As String = JsonConvert.SerializeObject(cb)
            ' DataSource is the List(Of ItemCompra) bound by LlenarGrid, so the detail carries
            ' every ItemCompra property, hidden columns included.
            Dim jdet As String = JsonConvert.SerializeObject(DataGridView1.DataSource)
            Dim jfp As String = ""

            ' The header, login and payment are escaped with Uri.EscapeDataString and the detail
            ' with WebUtility.UrlEncode. Both percent-encode & and =, so characters inside the
            ' JSON do not split the form fields.
            TextBox2.Text = ApiRest("submit=tx&correo=" + Comercio.correorep + "&idcompanyuser=" + UserActual.IdCompany.ToString + "&login=" + Uri.EscapeDataString(UserActual.Login) + "&cabecera=" + Uri.EscapeDataString(jsoncb) + "&detalle=" + System.Net.WebUtility.UrlEncode(jdet) + "&fpago=" + Uri.EscapeDataString(jfp))

            Dim resp As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(TextBox2.Text)
            ' Status 100 is the success code, as in NewID.
            If resp.status = 100 Then
                If IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) + "\" + VtaActual.Text.Trim + ".melmetec") Then
                    IO.File.Delete(IO.Path.GetDirectoryName(Application.ExecutablePath) + "\" + VtaActual.Text.Trim + ".melmetec")
                End If

                Media.SystemSounds.Hand.Play()
                LlenarGrid()
                Limpiar()
            Else
                ' On failure the raw response is shown and the pending-lines file is kept, so the
                ' lines are still there for another attempt.
                MsgBox("Error Al Guardar" + vbCr + TextBox2.Text, MsgBoxStyle.Information)
                Button2.Focus()
            End If
        End If
        ' Focus ends on Button2 in every path, including when the subtotal was zero, so the F-keys
        ' need TextBox1 to be focused again.
        Button2.Focus()
    End Sub
End Class
