Option Compare Text
Imports Newtonsoft.Json
''' <summary>
''' Form that lists cash movements for a date range and optional filters, totals each amount column,
''' records a cash count (arqueo) and reprints a transaction on double-click. filtrarmov is the one
''' refresh path: the load handler, Button17, F9 and the close of the EntSalcaja dialog all call it.
''' </summary>
Public Class EstadoResultado
    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click
        filtrarmov()
    End Sub
    ''' <summary>
    ''' Builds the where text from the filter controls and sends it through ApiRest with the table,
    ''' join and column lists. It then deserializes the JSON into ApiResponseTxMovCaja, binds the
    ''' rows to DataGridView1 and recomputes the ten totals from the bound cells.
    ''' </summary>
    Public Sub filtrarmov()
        Dim resp As ApiResponseTxMovCaja, fechad, fechah As String, responsable As String, estacion As String, dctoid As String, tipotx As String, login As String, modalidadsel As String, tipopagosel As String
        ' Date parts are joined without zero padding, so month 3, day 5 and hour 8 appear as "3",
        ' "5" and "8". The server compares this text against a.Fectxclient in the between clause.
        fechad = DesdeFec.Value.Year.ToString & "-" & DesdeFec.Value.Month.ToString & "-" & DesdeFec.Value.Day.ToString & " " & DesdeFec.Value.Hour.ToString & ":" & DesdeFec.Value.Minute.ToString & ":" & DesdeFec.Value.Second.ToString
        fechah = HastaFec.Value.Year.ToString & "-" & HastaFec.Value.Month.ToString & "-" & HastaFec.Value.Day.ToString & " " & HastaFec.Value.Hour.ToString & ":" & HastaFec.Value.Minute.ToString & ":" & HastaFec.Value.Second.ToString
        'buscar movimientos
        tipotx = "" : estacion = "" : login = "" : dctoid = "" : responsable = "" : modalidadsel = "" : tipopagosel = ""
        'filtro tx
        If ComboBox1.SelectedValue <> "0" Then tipotx = " and a.Idtipotx='" & ComboBox1.SelectedValue.ToString & "' "
        If ComboBox2.SelectedValue <> "0" Then estacion = " and a.IdEstacion='" & ComboBox2.SelectedValue.ToString & "' "
        If ComboBox3.SelectedValue <> "0" Then login = " and a.login='" & ComboBox3.SelectedValue.ToString & "' "
        ' Document id and responsible go in as the placeholders @idtx and @responsable. Their
        ' trimmed, URI-escaped values are appended as separate request fields at the end of the
        ' ApiRest call.
        If TextBox17.Text <> "" Then dctoid = " and Idtx=@idtx "
        If TextBox1.Text <> "" Then responsable = " and IdResponsable=@responsable "
        Select Case ComboBox5.Text
            Case "CONTADO"
                modalidadsel = " and contado<>0 "
            Case "CREDITO"
                modalidadsel = " and credito<>0 "
        End Select
        ' Keeps rows whose chosen payment column is nonzero. Each Case text must equal a display
        ' text added to ComboBox6 in the load handler, or that choice filters nothing.
        Select Case ComboBox6.Text
            Case "EFECTIVO"
                tipopagosel = " and efectivo<>0 "
            Case "TARJETA"
                tipopagosel = " and tarjeta<>0 "
            Case "CHEQUE"
                tipopagosel = " and cheque<>0 "
            Case "TIPO ADICIONAL 01"
                tipopagosel = " and tipo01<>0 "
            Case "TIPO ADICIONAL 02"
                tipopagosel = " and tipo02<>0 "
            Case "TIPO ADICIONAL 03"
                tipopagosel = " and tipo03<>0 "
            Case "TIPO ADICIONAL 04"
                tipopagosel = " and tipo04<>0 "
        End Select
        ' The where value starts with "and" and ends with the order by, so every filter fragment
        ' comes before it and rows return oldest first. Each amount is multiplied by b.caja from
        ' the joined MelmeTecTx row, and Efectivo has vuelto subtracted first. The raw response
        ' stays in TextBox2.
        TextBox2.Text = ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=MelmeTecTxP a left Join MelmeTecTx b on a.Idtipotx=b.Idtipotx left join MelmeTecCompanyEstacion c on a.IdEstacion=c.token left join PosUpclientes d on a.IdResponsable = d.rut and a.Idcompany=d.Idcompany left join MelmeTecUsers e on a.login=e.login and a.IdcompanyUser=e.IdCompany&campos=e.nombre as UserName,b.TitCto as Tx,a.Idtipotx,a.IdEstacion,c.etiqueta as Estacion,Idtx, DATE_FORMAT(a.Fectxclient,'%d/%m/%Y %h:%i:%s %p') as Fecha, MontoPagar*b.caja as Total,Contado*b.caja as Contado,Credito*b.caja As Credito,(Efectivo-vuelto)*b.caja as Efectivo,Tarjeta*b.caja as Tarjetas,cheque*b.caja as Cheques,Tipo01*b.caja as Tipo01,Tipo02*b.caja as Tipo02,Tipo03*b.caja as Tipo03,Tipo04*b.caja as Tipo04,a.IdResponsable,d.Nombre as NomBeneficiario&where=and a.Fectxclient between '" & fechad & "' and '" & fechah & "'" & tipotx & estacion & login & dctoid & responsable & modalidadsel & tipopagosel & " order by a.Fectxclient asc&@idtx=" & Uri.EscapeDataString(TextBox17.Text.Trim) & "&@responsable=" & Uri.EscapeDataString(TextBox1.Text.Trim))
        ' Status 100 is treated as success, and data then holds the rows as txMovCajaB.
        resp = JsonConvert.DeserializeObject(Of ApiResponseTxMovCaja)(TextBox2.Text)
        ' All totals are reset before the status check, so a query that returns nothing leaves
        ' zeros rather than the previous totals. Cd is the digits argument to FormatNumber
        ' throughout.
        TotalTx.Text = FormatNumber(0, Cd)
        TotalContado.Text = FormatNumber(0, Cd) : TotalCredito.Text = FormatNumber(0, Cd) : TotalEfectivo.Text = FormatNumber(0, Cd) : TotalTarjeta.Text = FormatNumber(0, Cd) : TotalCheque.Text = FormatNumber(0, Cd) : TotalT01.Text = FormatNumber(0, Cd) : TotalT02.Text = FormatNumber(0, Cd) : TotalT03.Text = FormatNumber(0, Cd) : TotalT04.Text = FormatNumber(0, Cd)
        If resp.status = 100 Then
            Dim movsCaja As List(Of txMovCajaB) = resp.data
            DataGridView1.DataSource = movsCaja
            ' Layout and totals run only when rows came back; otherwise the totals keep the zeros
            ' set above.
            If DataGridView1.RowCount > 0 Then
                DataGridView1.Columns(0).Width = 30
                DataGridView1.Columns(1).Width = 50
                ' Columns 2 and 3 are hidden but are still read by CellDoubleClick to reprint a
                ' row.
                DataGridView1.Columns(2).Visible = False
                DataGridView1.Columns(3).Visible = False
                DataGridView1.Columns(4).Width = 40
                DataGridView1.Columns(5).Width = 140
                DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' Columns 6 to 15 are the ten amount columns, right-aligned. The same indexes feed
                ' the totals loop below, in the same order as the total labels.
                For j = 6 To 15
                    DataGridView1.Columns(j).Width = 60
                    DataGridView1.Columns(j).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    DataGridView1.Columns(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Next
                DataGridView1.Columns(16).Width = 45
                DataGridView1.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' Column 17 is hidden from view.
                DataGridView1.Columns(17).Visible = False

                DataGridView1.Columns(18).Width = 30
                DataGridView1.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView1.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                ' Each total accumulates in its label's own text. The current text is parsed back
                ' with CDbl, the cell passed through FormatRegion with 2 is added, and the sum is
                ' reformatted with Cd. For example, a label holding 10 plus a FormatRegion result
                ' of 2.5 gives 12.5.
                For Each row As DataGridViewRow In DataGridView1.Rows
                    TotalTx.Text = FormatNumber(CDbl(TotalTx.Text) + FormatRegion(row.Cells(6).Value, 2), Cd)
                    TotalContado.Text = FormatNumber(CDbl(TotalContado.Text) + FormatRegion(row.Cells(7).Value, 2), Cd)
                    TotalCredito.Text = FormatNumber(CDbl(TotalCredito.Text) + FormatRegion(row.Cells(8).Value, 2), Cd)
                    TotalEfectivo.Text = FormatNumber(CDbl(TotalEfectivo.Text) + FormatRegion(row.Cells(9).Value, 2), Cd)
                    TotalTarjeta.Text = FormatNumber(CDbl(TotalTarjeta.Text) + FormatRegion(row.Cells(10).Value, 2), Cd)
                    TotalCheque.Text = FormatNumber(CDbl(TotalCheque.Text) + FormatRegion(row.Cells(11).Value, 2), Cd)
                    TotalT01.Text = FormatNumber(CDbl(TotalT01.Text) + FormatRegion(row.Cells(12).Value, 2), Cd)
                    TotalT02.Text = FormatNumber(CDbl(TotalT02.Text) + FormatRegion(row.Cells(13).Value, 2), Cd)
                    TotalT03.Text = FormatNumber(CDbl(TotalT03.Text) + FormatRegion(row.Cells(14).Value, 2), Cd)
                    TotalT04.Text = FormatNumber(CDbl(TotalT04.Text) + FormatRegion(row.Cells(15).Value, 2), Cd)
                Next
            End If
        Else
            ' Any status other than 100 shows this message and unbinds the grid, so rows from an
            ' earlier query don't stay on screen.
            MsgBox("No hay Registros para mostrar", MsgBoxStyle.Information)
            DataGridView1.DataSource = Nothing
        End If
        ' The count reflects whatever the grid holds after binding or unbinding.
        Label2.Text = DataGridView1.RowCount.ToString & " Registro(s)"
    End Sub

    Private Sub Label9_Click(sender As System.Object, e As System.EventArgs) Handles Label9.Click

    End Sub

    ''' <summary>
    ''' F9 refreshes the list the same way Button17 does; Escape closes the form.
    ''' </summary>
    Private Sub EstadoResultado_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F9
                filtrarmov()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Fills the three lookup combos from server tables, builds the fixed modality and payment
    ''' lists, sets the range from midnight today to now, and runs the first query. ComboBox3 lists
    ''' the current user plus users of the user's company or the merchant's company with a higher
    ''' idnivel.
    ''' </summary>
    Private Sub EstadoResultado_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        LlenarCombos(ComboBox1, TextBox2, "todos=<TODOS>&submit=registroxSC&correo=" + Comercio.correorep + "&tabla=MelmeTecTx a&campos=Idtipotx as Id,Titulo as Nombre&where=where caja<>'0'", "")
        LlenarCombos(ComboBox2, TextBox2, "todos=<TODAS>&submit=registroxSC&correo=" + Comercio.correorep + "&tabla=MelmeTecCompanyEstacion a&campos=Token as Id, Etiqueta as Nombre&where=where Idcompany=" & Comercio.Id.ToString, "")
        LlenarCombos(ComboBox3, TextBox2, "todos=<TODOS>&submit=registroxSC&correo=" + Comercio.correorep + "&tabla=MelmeTecUsers a&campos=login as Id, Nombre as Nombre&where=where (Idcompany=" & UserActual.IdCompany.ToString & " and login='" & UserActual.Login.ToString & "') or (Idcompany=" & UserActual.IdCompany.ToString & " and idnivel>" & UserActual.IdNivel.ToString & ") or (Idcompany=" & Comercio.Id.ToString.ToString & " and idnivel>" & UserActual.IdNivel.ToString & ")", "")
        ComboBox5.ValueMember = "Value"
        ComboBox5.DisplayMember = "Text"
        ' filtrarmov reads only the display Text of these items; the Value numbers are not used
        ' there.
        ComboBox5.Items.Add(New ListItem(0, "<TODOS>"))
        ComboBox5.Items.Add(New ListItem(1, "CONTADO"))
        ComboBox5.Items.Add(New ListItem(2, "CREDITO"))
        ComboBox5.Text = "<TODOS>"

        ComboBox6.ValueMember = "Value"
        ComboBox6.DisplayMember = "Text"
        ComboBox6.Items.Add(New ListItem(0, "<TODOS>"))
        ComboBox6.Items.Add(New ListItem(1, "EFECTIVO"))
        ComboBox6.Items.Add(New ListItem(2, "TARJETA"))
        ComboBox6.Items.Add(New ListItem(2, "CHEQUE"))
        ComboBox6.Items.Add(New ListItem(2, "TIPO ADICIONAL 01"))
        ComboBox6.Items.Add(New ListItem(2, "TIPO ADICIONAL 02"))
        ComboBox6.Items.Add(New ListItem(2, "TIPO ADICIONAL 03"))
        ComboBox6.Items.Add(New ListItem(2, "TIPO ADICIONAL 04"))
        ComboBox6.Text = "<TODOS>"

        TextBox17.Text = ""

        ' The default range covers today from 00:00:00 up to the current time.
        DesdeFec.Value = Date.Now.Date
        HastaFec.Value = Date.Now

        filtrarmov()
    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        ' An empty RUT from ClienteBuscar clears both boxes, which removes the responsible filter
        ' on the next query.
        Dim clienteP As ClienteBq = ClienteBuscar()
        If clienteP.RUT = "" Then
            TextBox1.Text = ""
            TextBox3.Text = ""
        Else
            TextBox1.Text = clienteP.RUT
            TextBox3.Text = clienteP.Nombre
        End If
    End Sub

    ''' <summary>
    ''' Opens EntSalcaja modally, disposes it once it closes, then reloads the list with the current
    ''' filters.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim Iesalcaja As New EntSalcaja
        Iesalcaja.ShowDialog()
        Iesalcaja.Dispose()
        filtrarmov()
    End Sub

    ''' <summary>
    ''' Records a cash count only when ArqueoYA returns Ok. The header uses type "6" and id "1",
    ''' with zero amounts except Contado, Credito and Cobrado taken from Fp.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim Fp As FormaPago = ArqueoYA()
        If Fp.Ok = True Then
            Dim txarqueo As New txC
            txarqueo.IdCompany = Comercio.Id
            txarqueo.IdEstacion = Comercio.estacion
            txarqueo.Idtipotx = "6"
            txarqueo.Idtx = "1"
            txarqueo.IdUser = UserActual.Login
            txarqueo.IdUserAutDcto = formatbd(0)
            txarqueo.Costo = formatbd(0)
            txarqueo.Margen = formatbd(0)
            txarqueo.MargenDcto = formatbd(0)
            txarqueo.Dcto = formatbd(0)
            txarqueo.DctoAplicado = formatbd(0)
            txarqueo.SubTotal = formatbd(0)
            txarqueo.Total = formatbd(0)
            ' Same unpadded date layout as in filtrarmov.
            txarqueo.Fectxclient = Now.Year.ToString & "-" & Now.Month.ToString & "-" & Now.Day.ToString & " " & Now.Hour.ToString & ":" & Now.Minute.ToString & ":" & Now.Second.ToString
            ' Items stores how many movements the grid shows, so it depends on the filters in
            ' effect when the button is pressed.
            txarqueo.Items = DataGridView1.RowCount.ToString
            txarqueo.Contado = Fp.Contado
            txarqueo.Credito = Fp.Credito
            ' Cobrado takes the Contado amount from the payment form.
            txarqueo.Cobrado = Fp.Contado
            txarqueo.AutDctoIdCompany = "0"
            txarqueo.AutDctoLogin = "0"
            txarqueo.IdCompanyUser = UserActual.IdCompany
            txarqueo.IdtipotxPadre = 0
            txarqueo.IdtxPadre = 0
            txarqueo.IdEstacionPadre = 0
            txarqueo.IdAlmO = Comercio.AlmacenVentaEstacion
            txarqueo.IdAlmD = Comercio.AlmacenVentaEstacion
            txarqueo.motivo = ""
            txarqueo.DAmpliado = ""
            Dim JsonH As String = JsonConvert.SerializeObject(txarqueo)
            Dim JsonD As String = ""
            Dim JsonFP As String = JsonConvert.SerializeObject(Fp)
            ' Header JSON, an empty detail and the payment-form JSON go in a single submit=tx
            ' request together with the user's company and login.
            TextBox2.Text = ApiRest("submit=tx&correo=" + Comercio.correorep + "&idcompanyuser=" & UserActual.IdCompany.ToString & "&login=" & UserActual.Login & "&cabecera=" & JsonH & "&detalle=" & JsonD & "&fpago=" & JsonFP)
            Dim resp As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(TextBox2.Text)
            ' Status 100 confirms the count; otherwise the raw server response is shown for
            ' diagnosis.
            If resp.status = 100 Then
                MsgBox("ARQUEO PROCESADO")
            Else
                MsgBox("Error Al Guardar" & vbCr & TextBox2.Text, MsgBoxStyle.Information)
            End If
        End If
    End Sub

    Private Sub Button16_Click(sender As System.Object, e As System.EventArgs) Handles Button16.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Double-clicking the header row gives index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' Passes the merchant id and the values of hidden cells 3 and 2 and cell 4 to PrintTx, so
        ' these indexes must keep matching the grid's columns.
        PrintTx(Comercio.Id, DataGridView1.Rows(e.RowIndex).Cells(3).Value.ToString, DataGridView1.Rows(e.RowIndex).Cells(2).Value.ToString, DataGridView1.Rows(e.RowIndex).Cells(4).Value.ToString, True, "")
    End Sub
End Class
