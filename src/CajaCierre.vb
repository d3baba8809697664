Option Compare Text
Imports Newtonsoft.Json
Imports System.Windows.Forms
''' <summary>
''' Form for reviewing and closing the current cash register. It lists the register's movements with
''' optional filters and keeps running totals per payment type. It can also record a cash count
''' (arqueo) transaction and reset the station's open register to 0.
''' </summary>
Public Class CajaCierre
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        filtrarmov()
    End Sub
    ''' <summary>
    ''' Each optional filter becomes a SQL fragment that starts with " and ", so the fragments can
    ''' be appended directly after the fixed where condition. An empty string means that filter is
    ''' not applied. The method then queries, resets the totals, binds and formats the grid, sums
    ''' the rows and loads the currency breakdown, in that order.
    ''' </summary>
    Sub filtrarmov()
        Dim tipotxx As String
        tipotxx = ""
        Dim cajax As String
        cajax = ""
        Dim usuariox As String
        usuariox = ""
        Dim Idtxx As String
        Idtxx = ""
        Dim responsable As String
        Dim contadocredito As String
        Dim efectivotarjeta As String
        responsable = ""
        contadocredito = ""
        efectivotarjeta = ""

        ' A selected value of "0" adds no condition for that combo. Any other value is quoted
        ' straight into the fragment as a string literal.
        If ComboBox1.SelectedValue <> "0" Then
            tipotxx = " and a.Idtipotx='" & ComboBox1.SelectedValue.ToString & "' "
        End If
        If ComboBox2.SelectedValue <> "0" Then
            cajax = " and a.IdEstacion='" & ComboBox2.SelectedValue.ToString & "' "
        End If
        If ComboBox3.SelectedValue <> "0" Then
            usuariox = " and a.login='" & ComboBox3.SelectedValue.ToString & "' "
        End If
        ' The transaction id and responsible filters only name the placeholders @idtx and
        ' @responsable. Their values travel as separate request fields, escaped with
        ' Uri.EscapeDataString, and both fields are sent even when the fragment is empty.
        If TextBox17.Text <> "" Then
            Idtxx = " and Idtx=@idtx "
        End If
        If TextBox1.Text <> "" Then
            responsable = " and IdResponsable=@responsable "
        End If
        Select Case ComboBox5.Text
            Case "CONTADO"
                contadocredito = " and contado<>0 "

            Case "CREDITO"
                contadocredito = " and credito<>0 "

        End Select
        ' Only one payment-type condition can be active at a time. Each one keeps rows whose
        ' chosen payment column is nonzero.
        Select Case ComboBox6.Text
            Case "EFECTIVO"
                efectivotarjeta = " and efectivo<>0 "
            Case "TARJETA"
                efectivotarjeta = " and tarjeta<>0 "
            Case "CHEQUE"
                efectivotarjeta = " and cheque<>0 "
            Case "TIPO ADICIONAL 01"
                efectivotarjeta = " and tipo01<>0 "
            Case "TIPO ADICIONAL 02"
                efectivotarjeta = " and tipo02<>0 "
            Case "TIPO ADICIONAL 03"
                efectivotarjeta = " and tipo03<>0 "
            Case "TIPO ADICIONAL 04"
                efectivotarjeta = " and tipo04<>0 "

        End Select
        ' The where clause always restricts rows to the current station token and the current
        ' register number. The optional fragments follow in the order type, station, user, id,
        ' responsible, sale type, payment type, and the list ends newest first. Amounts are
        ' multiplied by b.caja of the transaction type. Efectivo is taken net of vuelto, and
        ' Total, Contado and Credito arrive already formatted by format(...,2). The raw response
        ' is kept in TextBox2.
        TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxP a left Join MelmeTecTx b on a.Idtipotx=b.Idtipotx left join MelmeTecCompanyEstacion c on a.IdEstacion=c.token left join PosUpclientes d on a.IdResponsable = d.rut and a.Idcompany=d.Idcompany left join MelmeTecUsers e on a.login=e.login and a.IdcompanyUser=e.IdCompany&campos=e.nombre as UserName,b.TitCto as Tx,a.Idtipotx,a.IdEstacion,c.etiqueta as Estacion,Idtx, DATE_FORMAT(a.Fectxclient,'%d/%m/%Y %h:%i:%s %p') as Fecha, format(MontoPagar*b.caja,2) as Total,format(Contado*b.caja,2) as Contado,format(Credito*b.caja,2) As Credito,(Efectivo-vuelto)*b.caja as Efectivo,Tarjeta*b.caja as Tarjetas,cheque*b.caja as Cheques,Tipo01*b.caja as Tipo01,Tipo02*b.caja as Tipo02,Tipo03*b.caja as Tipo03,Tipo04*b.caja as Tipo04,a.IdResponsable,d.Nombre as NomBeneficiario&where=and a.idestacion='" & EstacionActual.token & "' and a.Caja=" & Comercio.CajaActual & tipotxx & cajax & usuariox & Idtxx & responsable & contadocredito & efectivotarjeta & " order by a.Fectxclient desc&@idtx=" & Uri.EscapeDataString(TextBox17.Text.Trim) & "&@responsable=" & Uri.EscapeDataString(TextBox1.Text.Trim))
        Dim Therpta As ApiResponseTxMovCaja
        Therpta = JsonConvert.DeserializeObject(Of ApiResponseTxMovCaja)(TextBox2.Text)
        ' The totals are zeroed before the status check, so a failed or empty query still shows
        ' zeros in these labels.
        TotalTx.Text = FormatNumber(0, cd)
        TotalContado.Text = FormatNumber(0, cd)
        TotalCredito.Text = FormatNumber(0, cd)
        TotalEfectivo.Text = FormatNumber(0, cd)
        TotalTarjeta.Text = FormatNumber(0, cd)
        TotalCheque.Text = FormatNumber(0, cd)
        TotalT01.Text = FormatNumber(0, cd)
        TotalT02.Text = FormatNumber(0, cd)
        TotalT03.Text = FormatNumber(0, cd)
        TotalT04.Text = FormatNumber(0, cd)

        Dim movsCaja As List(Of txMovCajaB)
        ' Status 100 is the success code this form checks for every request.
        If Therpta.status = 100 Then

            movsCaja = Therpta.data
            DataGridView1.DataSource = movsCaja
            ' The layout and the totals below rely on fixed column positions in the bound list.
            ' Column 6 is summed as the total, 7 as contado, 8 as credito, and 9 to 15 as the
            ' seven payment types.
            If DataGridView1.RowCount > 0 Then
                DataGridView1.Columns(0).Width = 30
                DataGridView1.Columns(1).Width = 50
                DataGridView1.Columns(1).Visible = False
                DataGridView1.Columns(2).Visible = False
                DataGridView1.Columns(3).Visible = False
                DataGridView1.Columns(4).Width = 40
                DataGridView1.Columns(5).Width = 120
                DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' Columns 6 to 15 are given width and right alignment, then hidden. Only 6, 7 and
                ' 8 are shown again, so the payment-type columns 9 to 15 stay hidden but are still
                ' summed below.
                For index As Integer = 6 To 15
                    DataGridView1.Columns(index).Width = 80
                    DataGridView1.Columns(index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    DataGridView1.Columns(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    DataGridView1.Columns(index).Visible = False

                Next
                DataGridView1.Columns(16).Visible = False
                DataGridView1.Columns(17).Visible = False
                DataGridView1.Columns(18).Visible = False
                DataGridView1.Columns(6).Visible = True
                DataGridView1.Columns(7).Visible = True
                DataGridView1.Columns(8).Visible = True

                DataGridView1.Columns(16).Width = 45
                DataGridView1.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                DataGridView1.Columns(17).Visible = False


                DataGridView1.Columns(18).Width = 30
                DataGridView1.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView1.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                ' The payment-type headers take the configurable literals from Comercio, the same
                ' ones the Load handler puts on the summary labels.
                DataGridView1.Columns(9).HeaderText = Comercio.LitEfectivo
                DataGridView1.Columns(10).HeaderText = Comercio.LitTarjeta
                DataGridView1.Columns(11).HeaderText = Comercio.LitCheque
                DataGridView1.Columns(12).HeaderText = Comercio.LitO01
                DataGridView1.Columns(13).HeaderText = Comercio.LitO02
                DataGridView1.Columns(14).HeaderText = Comercio.LitO03
                DataGridView1.Columns(15).HeaderText = Comercio.LitO04
                ' Each running total lives in its label's text. The text is parsed with CDbl, the
                ' cell value from FormatRegion(…, 2) is added, and the sum is written back through
                ' FormatNumber with cd. For example, a label showing 100 and a cell worth 25 leave
                ' the label showing 125 formatted. The parse only works if CDbl can read what
                ' FormatNumber wrote in the current culture.
                For Each row As DataGridViewRow In DataGridView1.Rows
                    TotalTx.Text = FormatNumber(CDbl(TotalTx.Text) + FormatRegion(row.Cells(6).Value, 2), cd)
                    TotalContado.Text = FormatNumber(CDbl(TotalContado.Text) + FormatRegion(row.Cells(7).Value, 2), cd)
                    TotalCredito.Text = FormatNumber(CDbl(TotalCredito.Text) + FormatRegion(row.Cells(8).Value, 2), cd)
                    TotalEfectivo.Text = FormatNumber(CDbl(TotalEfectivo.Text) + FormatRegion(row.Cells(9).Value, 2), cd)
                    TotalTarjeta.Text = FormatNumber(CDbl(TotalTarjeta.Text) + FormatRegion(row.Cells(10).Value, 2), cd)
                    TotalCheque.Text = FormatNumber(CDbl(TotalCheque.Text) + FormatRegion(row.Cells(11).Value, 2), cd)
                    TotalT01.Text = FormatNumber(CDbl(TotalT01.Text) + FormatRegion(row.Cells(12).Value, 2), cd)
                    TotalT02.Text = FormatNumber(CDbl(TotalT02.Text) + FormatRegion(row.Cells(13).Value, 2), cd)
                    TotalT03.Text = FormatNumber(CDbl(TotalT03.Text) + FormatRegion(row.Cells(14).Value, 2), cd)
                    TotalT04.Text = FormatNumber(CDbl(TotalT04.Text) + FormatRegion(row.Cells(15).Value, 2), cd)
                Next row
                ' The summary boxes copy the totals only when rows exist. With status 100 but no
                ' rows, they and DataGridView3 keep their previous contents.
                TextBox18.Text = TotalTx.Text
                TextBox9.Text = TotalCredito.Text
                TextBox6.Text = TotalContado.Text
                TextBox8.Text = TotalEfectivo.Text
                TextBox7.Text = TotalTarjeta.Text
                TextBox13.Text = TotalCheque.Text
                TextBox14.Text = TotalT01.Text
                TextBox15.Text = TotalT02.Text
                TextBox16.Text = TotalT03.Text
                TextBox5.Text = TotalT04.Text


                ' A second request fetches the per-currency breakdown for this company, register
                ' and station. A non-100 status empties DataGridView3 instead of leaving stale
                ' data.
                Dim rr As String
                rr = ApiRest("submit=CAJADIVISA&idcompany=" & Comercio.Id.ToString & "&CAJA=" & Comercio.CajaActual.ToString & "&SERVER_NAME=" & Comercio.estacion.ToString)
                Dim rptmatrizCD As ApiResponseCJADIV
                rptmatrizCD = JsonConvert.DeserializeObject(Of ApiResponseCJADIV)(rr)
                If rptmatrizCD.status = 100 Then
                    DataGridView3.DataSource = rptmatrizCD.data
                Else
                    DataGridView3.DataSource = Nothing
                End If
            End If
        Else
            ' Any non-100 status, including a failed request, is reported as "no records" and the
            ' grid is unbound.
            MsgBox("No hay Registros para mostrar", MsgBoxStyle.Information)
            DataGridView1.DataSource = Nothing
        End If
        ' The count reflects the grid after binding, so it reads 0 when the grid was cleared.
        Label2.Text = DataGridView1.RowCount.ToString & " Registro(s)"
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click

    End Sub

    ''' <summary>
    ''' F9 reruns the query with the current filters, and Escape closes the form.
    ''' </summary>
    Private Sub CajaCierre_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F9
                filtrarmov()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' The three lookups fill ComboBox1 to ComboBox3 through LlenarCombos, each with an "all"
    ''' entry. Their responses pass through TextBox2, the same box used for every raw API reply.
    ''' </summary>
    Private Sub CajaCierre_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LlenarCombos(Me.ComboBox1, Me.TextBox2, "todos=<TODOS>&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecTx a&campos=Idtipotx as Id,Titulo as Nombre&where=where caja<>'0'", "")
        LlenarCombos(Me.ComboBox2, Me.TextBox2, "todos=<TODAS>&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecCompanyEstacion a&campos=Token as Id, Etiqueta as Nombre&where=where Idcompany=" & Comercio.Id.ToString, "")
        ' The user list allows the current login, plus users with a higher idnivel in either the
        ' user's company or the Comercio company.
        LlenarCombos(Me.ComboBox3, Me.TextBox2, "todos=<TODOS>&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecUsers a&campos=login as Id, Nombre as Nombre&where=where (Idcompany=" & UserActual.IdCompany.ToString & " and login='" & UserActual.Login.ToString & "') or (Idcompany=" & UserActual.IdCompany.ToString & " and idnivel>" & UserActual.IdNivel.ToString & ") or (Idcompany=" & Comercio.Id.ToString() & " and idnivel>" & UserActual.IdNivel.ToString & ")", "")
        ' The ListItem values here never reach the query, because filtrarmov reads these combos'
        ' Text. That is why several payment items can share the value 2 without any effect.
        ComboBox5.ValueMember = "Value"
        ComboBox5.DisplayMember = "Text"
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
        ' Clearing the id box before the final call makes the first load apply only the default
        ' filters.
        TextBox17.Text = ""
        DesdeFec.Value = Date.Now.Date
        HastaFec.Value = Date.Now
        Label13.Text = Comercio.LitEfectivo
        Label18.Text = Comercio.LitCheque
        Label12.Text = Comercio.LitTarjeta
        Label14.Text = Comercio.LitO01
        Label15.Text = Comercio.LitO02
        Label16.Text = Comercio.LitO03
        Label17.Text = Comercio.LitO04
        ' Loading the list last ensures the combos, labels and column header literals are already
        ' set up.
        filtrarmov()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim Cliente As ClienteBq = ClienteBuscar()
        If Cliente.RUT = "" Then
            TextBox1.Text = ""
            TextBox3.Text = ""
        Else
            TextBox1.Text = Cliente.RUT
            TextBox3.Text = Cliente.Nombre
        End If
    End Sub

    ''' <summary>
    ''' The entry/exit dialog is modal. The list is reloaded after it closes so any new movement
    ''' appears.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim entsal As New EntSalcaja
        entsal.ShowDialog()
        entsal.Dispose()
        filtrarmov()
    End Sub

    ''' <summary>
    ''' Nothing is sent unless ArqueoYA reports Ok. The transaction is built as type "6" with Idtx
    ''' "1" and every amount field set to formatbd(0). Only Contado, Credito and Cobrado carry the
    ''' counted values, with Cobrado copying Contado.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim arqueo As FormaPago
        arqueo = ArqueoYA()

        If arqueo.Ok = True Then
            Dim tx As New txC
            tx.IdCompany = Comercio.Id
            tx.IdEstacion = Comercio.estacion
            tx.Idtipotx = "6"
            tx.Idtx = "1"
            tx.IdUser = UserActual.Login
            tx.IdUserAutDcto = formatbd(0)
            tx.Costo = formatbd(0)
            tx.Margen = formatbd(0)
            tx.MargenDcto = formatbd(0)
            tx.Dcto = formatbd(0)
            tx.DctoAplicado = formatbd(0)
            tx.SubTotal = formatbd(0)
            tx.Total = formatbd(0)
            ' The timestamp is built from unpadded parts, so a time of 9:05:07 becomes "9:5:7".
            tx.Fectxclient = Now.Year.ToString & "-" & Now.Month.ToString & "-" & Now.Day.ToString & " " & Now.Hour.ToString & ":" & Now.Minute.ToString & ":" & Now.Second.ToString
            ' Items records how many movements the grid currently shows, so it depends on the last
            ' filter applied.
            tx.Items = DataGridView1.RowCount.ToString
            tx.Contado = arqueo.Contado
            tx.Credito = arqueo.Credito
            tx.Cobrado = arqueo.Contado
            tx.AutDctoIdCompany = "0"
            tx.AutDctoLogin = "0"
            tx.IdCompanyUser = UserActual.IdCompany
            tx.IdtipotxPadre = "0"
            tx.IdtxPadre = "0"
            tx.IdEstacionPadre = "0"
            tx.IdAlmO = Comercio.AlmacenVentaEstacion
            tx.IdAlmD = Comercio.AlmacenVentaEstacion
            tx.motivo = ""
            tx.DAmpliado = ""
            Dim cabecera As String
            ' The header and the payment form are serialized to JSON and sent as the cabecera and
            ' fpago fields, with an empty detalle. On failure, the raw response is shown to the
            ' user. The grid is not reloaded after a successful count.
            cabecera = Newtonsoft.Json.JsonConvert.SerializeObject(tx)
            Dim detalle As String
            detalle = ""
            Dim fpago As String
            fpago = JsonConvert.SerializeObject(arqueo)
            TextBox2.Text = ApiRest("submit=tx&correo=" & Comercio.correorep & "&idcompanyuser=" & UserActual.IdCompany.ToString & "&login=" & UserActual.Login & "&cabecera=" & cabecera & "&detalle=" & detalle & "&fpago=" & fpago)
            Dim Therpta As ApiResponse
            Therpta = JsonConvert.DeserializeObject(Of ApiResponse)(TextBox2.Text)
            If Therpta.status = 100 Then
                MsgBox("ARQUEO PROCESADO")

            Else
                MsgBox("Error Al Guardar" & vbCr & TextBox2.Text, MsgBoxStyle.Information)
            End If

        End If

    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Me.Close()
    End Sub


    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A double-click on the header row gives RowIndex -1, and the handler ignores it.
        If e.RowIndex < 0 Then Exit Sub
        ' Cells 3, 2 and 4 of the clicked row are passed as text to PrintTx along with the company
        ' id. The call fails if any of them is Nothing.
        PrintTx(Comercio.Id, DataGridView1.Rows(e.RowIndex).Cells(3).Value.ToString, DataGridView1.Rows(e.RowIndex).Cells(2).Value.ToString, DataGridView1.Rows(e.RowIndex).Cells(4).Value.ToString, True, "")
    End Sub

    Private Sub DataGridView3_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        ' After confirmation, the station row matching this company and token gets CajaActual set
        ' to 0.
        If MsgBox("ESTA SEGURO DE CERRAR LA CAJA", MsgBoxStyle.YesNo) = vbYes Then

            TextBox2.Text = ApiRest("submit=sqltransaccion&SERVER_NAME=" & UserActual.IdCompany.ToString & "&sql=update MelmeTecCompanyEstacion set CajaActual=0 where IdCompany='" & Comercio.Id.ToString & "' and token='" & Comercio.token & "'")
            ' Only on success is Comercio.CajaActual also set to 0 in memory before the form is
            ' disposed. Later queries that filter by a.Caja then use 0.
            If JsonConvert.DeserializeObject(Of ApiResponse)(TextBox2.Text).status = 100 Then
                MsgBox("CAJA CERRADA CON EXITO", MsgBoxStyle.Critical)
                Comercio.CajaActual = 0
                Me.Dispose()
            Else
                MsgBox("Error Al Guardar" & vbCr & TextBox2.Text, MsgBoxStyle.Information)
            End If
        End If
    End Sub
End Class
