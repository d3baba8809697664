Option Compare Text

Imports Newtonsoft.Json

Public Class InvMov
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        filtrarmov()

    End Sub

    ''' <summary>
    ''' Builds a three-part SQL request (table expression, select list, and trailing conditions with
    ''' the sort order) and posts it through ApiRest. It then binds the returned rows to
    ''' DataGridView1 and recomputes the footer totals from the grid cells. It is called from
    ''' Button17, from F9 and at the end of InvMov_Load, so every filter control must hold a value
    ''' before it runs.
    ''' </summary>
    Public Sub filtrarmov()

        Dim cmd, cmd1, cmd2 As String
        Dim fv As String
        Dim fv1 As String
        Dim whTipoTx As String
        Dim whAlmacen As String
        Dim whFamilia As String
        Dim whConMovimiento As String
        Dim whConExistencia As String
        Dim orden As String

        ' Dates are sent as text without zero padding, so month 3, day 5 at 9:07:03 becomes
        ' ...-3-5 9:7:3. fv is the start of the period and also the cut-off for the opening
        ' quantity; fv1 is the end of the period.
        fv = Year(DesdeFec.Value).ToString & "-" & Month(DesdeFec.Value).ToString & "-" & DateAndTime.Day(DesdeFec.Value).ToString & " " & Hour(DesdeFec.Value).ToString & ":" & Minute(DesdeFec.Value).ToString & ":" & Second(DesdeFec.Value).ToString
        fv1 = Year(HastaFec.Value).ToString & "-" & Month(HastaFec.Value).ToString & "-" & DateAndTime.Day(HastaFec.Value).ToString & " " & Hour(HastaFec.Value).ToString & ":" & Minute(HastaFec.Value).ToString & ":" & Second(HastaFec.Value).ToString

        ' Each fragment starts empty, so a filter that is not selected adds nothing to the query
        ' text.
        whTipoTx = ""
        whAlmacen = ""
        whFamilia = ""
        orden = ""
        whConMovimiento = ""
        whConExistencia = ""

        ' A selected value of "0" skips the filter; any other value is quoted into the SQL text.
        ' The type filter only reaches subquery c, so the opening quantity in b counts every
        ' transaction type.
        If ComboBox1.SelectedValue <> "0" Then
            whTipoTx = " and ba.Idtipotx='" + ComboBox1.SelectedValue.ToString + "' "
        End If

        ' The warehouse filter goes into both subqueries, so the opening and period quantities are
        ' restricted to the same warehouse.
        If ComboBox2.SelectedValue <> "0" Then
            whAlmacen = " and ba.Idalm='" + ComboBox2.SelectedValue.ToString + "' "
        End If

        ' The family filter applies to the product table a itself, not to the movement subqueries.
        If ComboBox4.SelectedValue <> "0" Then
            whFamilia = " and a.idfamilia='" + ComboBox4.SelectedValue.ToString + "' "
        End If

        ' Products with no lines in the range get NULL from the left join to c, and NULL<>0 is not
        ' true. Those rows drop out along with the ones whose movements net to zero.
        If CheckBox1.Checked = True Then
            whConMovimiento = " and c.cantidad<>0 "
        End If

        ' The value is rounded to three decimals before the test, which is the same precision used
        ' for the IFin column.
        If CheckBox2.Checked = True Then
            whConExistencia = " and abs(round(coalesce(b.cantidad,0)|coalesce(c.cantidad,0),3))<>0 "
        End If

        ' Option Compare Text makes these Case matches ignore letter case. Any other text,
        ' including an empty one, leaves orden empty, and no order by clause is sent.
        Select Case ComboBox3.Text
            Case "CODIGO"
                orden = " order by a.CodIdBasico  "
            Case "DESCRIPCION"
                orden = " order by a.Descripcion "
            Case "CANTIDAD INVENTARIO"
                orden = " order by coalesce(b.cantidad,0)|coalesce(c.cantidad,0) desc "
            Case "MONTO INVENTARIO"
                orden = " order by (coalesce(b.cantidad,0)|coalesce(c.cantidad,0))*a.Costo desc"
            Case "MAYOR UTILIDAD"
                orden = " order by ((coalesce(b.cantidad,0)|coalesce(c.cantidad,0))*a.PrecioVenta)-((coalesce(b.cantidad,0)|coalesce(c.cantidad,0))*a.Costo) desc"
            Case "MAYOR VENTA"
                ' Unlike the other numeric sorts, this one is ascending.
                orden = " order by coalesce(c.cboletas,0)|coalesce(c.cfacturas,0) asc "
        End Select



        ' Products a are left-joined to two subqueries, each grouped by company and product.
        ' Subquery b sums every detail line dated before fv. Subquery c sums the lines between fv
        ' and fv1, split into transaction types 1, 2, 3, 7, 8, 9 and 10, plus an overall sum.
        ' Every quantity is multiplied by the Inventario value of its type in MelmeTecTx, so each
        ' type's effect on the totals comes from that table. Products with no lines keep NULLs,
        ' which coalesce turns into 0 in the select list.
        cmd = "MelmeTecProducto a left join (select ba.IdCompany, ba.CodIdBasico,sum(ba.Cant*bb.Inventario) as cantidad from MelmeTecTxD ba inner join MelmeTecTx bb on ba.Idtipotx = bb.Idtipotx where ba.Fectxclient < '" + fv + "'" + whAlmacen + " GROUP by ba.IdCompany,ba.CodIdBasico ) b on a.IdCompany = b.IdCompany and a.CodIdBasico = b.CodIdBasico left join (select ba.IdCompany, ba.CodIdBasico,sum(if(ba.Idtipotx=1,ba.Cant*bb.Inventario,0)) as cboletas,sum(if(ba.Idtipotx=2,ba.Cant*bb.Inventario,0)) as cfacturas,sum(if(ba.Idtipotx=3,ba.Cant*bb.Inventario,0)) as cdevolucion,sum(if(ba.Idtipotx=7,ba.Cant*bb.Inventario,0)) as Ccompras,sum(if(ba.Idtipotx=8,ba.Cant*bb.Inventario,0)) as Cajustes,sum(if(ba.Idtipotx=9,ba.Cant*bb.Inventario,0)) as Ctraslados,sum(if(ba.Idtipotx=10,ba.Cant*bb.Inventario,0)) as CTomas,sum(ba.Cant*bb.Inventario) as cantidad from MelmeTecTxD ba inner join MelmeTecTx bb on ba.Idtipotx = bb.Idtipotx where ba.Fectxclient BETWEEN '" + fv + "' and '" + fv1 + "'" + whTipoTx + whAlmacen + " GROUP by ba.IdCompany,ba.CodIdBasico ) c on a.IdCompany = c.IdCompany and a.CodIdBasico = c.CodIdBasico"
        ' The select list has 17 fields. The grid code below addresses cells 2 to 16 by position.
        ' Quantities are formatted to three decimals and money to two.
        cmd1 = "a.CodIdBasico, a.Descripcion,format(a.Costo,2) as Costo ,Format(a.PrecioVenta,2) as PrecioVenta,format(coalesce(b.cantidad,0),3) as IIni,format(coalesce(c.cboletas,0),3) as Cboletas,format(coalesce(c.cfacturas,0),3) as Cfacturas,format(coalesce(c.cdevolucion,0),3) as Cdevolucion,format(coalesce(c.Ccompras,0),3) as Ccompras,format(coalesce(c.Cajustes,0),3) as Cajustes,format(coalesce(c.Ctraslados,0),3) as Ctraslados,format(coalesce(c.CTomas,0),3) as CTomas,format(coalesce(c.cantidad,0),3) as Movimientos ,round(coalesce(b.cantidad,0),3)|round(coalesce(c.cantidad,0),3) as IFin,format((coalesce(b.cantidad,0)|coalesce(c.cantidad,0))*a.Costo,2) as MontoFinal,format((coalesce(b.cantidad,0)|coalesce(c.cantidad,0))*a.PrecioVenta,2) as PrecioVentaFinal,format(((coalesce(b.cantidad,0)|coalesce(c.cantidad,0))*a.PrecioVenta)-((coalesce(b.cantidad,0)|coalesce(c.cantidad,0))*a.Costo),2) as UtiFutura"
        ' Each fragment begins with a bare and. This matches the where text sent for
        ' submit=registrox in InvMov_Load, while the registroxSC calls there send a full where
        ' clause.
        cmd2 = " " + whFamilia + whConMovimiento + whConExistencia + orden

        ' The raw response is kept in TextBox2 and parsed from there.
        TextBox2.Text = (ApiRest("submit=registrox&correo=" + Comercio.correorep + "&tabla=" + cmd + "&campos=" + cmd1 + "&where=" + cmd2))

        Dim resp = JsonConvert.DeserializeObject(Of ApiResponseTxMovInv)(TextBox2.Text)

        ' All footer totals are reset first, so a failed query leaves them at zero instead of
        ' showing the previous result.
        TotalTx.Text = FormatNumber(0, Cd)
        TotalContado.Text = FormatNumber(0, Cd)
        TotalCredito.Text = FormatNumber(0, Cd)
        TotalEfectivo.Text = FormatNumber(0, Cd)
        TotalTarjeta.Text = FormatNumber(0, Cd)
        TotalCheque.Text = FormatNumber(0, Cd)
        TotalT01.Text = FormatNumber(0, Cd)
        TotalT02.Text = FormatNumber(0, Cd)
        TotalT03.Text = FormatNumber(0, Cd)
        TotalT04.Text = FormatNumber(0, Cd)


        ' A status of 100 is treated as success; anything else shows a message and unbinds the
        ' grid.
        If resp.status = 100 Then
            Dim mtx As List(Of txMovInvB) = resp.data
            DataGridView1.DataSource = mtx
            ' Column formatting runs only when rows came back. Indexing Columns up to 16 needs the
            ' bound row type to produce at least 17 columns.
            If DataGridView1.RowCount > 0 Then
                DataGridView1.Columns(0).Width = 70
                DataGridView1.Columns(1).Width = 200

                For i = 2 To 16
                    DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Next
            End If
            ' Totals are rebuilt on every row by reading the previous Text back with CDbl, so
            ' FormatNumber output must parse as a number in the current culture. TotalT02,
            ' TotalT03 and TotalT04 sum cells 14, 15 and 16.
            For Each row As DataGridViewRow In DataGridView1.Rows
                TotalT02.Text = FormatNumber(CDbl(TotalT02.Text) + FormatRegion(row.Cells(14).Value, Cd), Cd)
                TotalT03.Text = FormatNumber(CDbl(TotalT03.Text) + FormatRegion(row.Cells(15).Value, Cd), Cd)
                TotalT04.Text = FormatNumber(CDbl(TotalT04.Text) + FormatRegion(row.Cells(16).Value, Cd), Cd)

                ' These keep running sums of cell 2 times cell 4 and cell 3 times cell 4. For
                ' example, two rows with cell 2 = 10, cell 3 = 15 and cell 4 = 2 and 3 give
                ' TotalTarjeta 20 + 30 = 50 and TotalCheque 30 + 45 = 75.
                TotalTarjeta.Text = FormatNumber(CDbl(TotalTarjeta.Text) + (FormatRegion(row.Cells(2).Value, Cd) * FormatRegion(row.Cells(4).Value, Cd)), Cd)
                TotalCheque.Text = FormatNumber(CDbl(TotalCheque.Text) + (FormatRegion(row.Cells(3).Value, Cd) * FormatRegion(row.Cells(4).Value, Cd)), Cd)

                ' The differences are recomputed from the running sums on every pass, so after the
                ' last row they cover the whole grid. With the sums above, TotalT01 ends at 75 -
                ' 50 = 25. The subtraction relies on implicit conversion of the Text strings to
                ' numbers.
                TotalT01.Text = FormatNumber(TotalCheque.Text - TotalTarjeta.Text, Cd)

                ' TotalContado, TotalCredito and TotalEfectivo subtract TotalTarjeta, TotalCheque
                ' and TotalT01 from TotalT02, TotalT03 and TotalT04 in that order.
                TotalContado.Text = FormatNumber(TotalT02.Text - TotalTarjeta.Text, Cd)
                TotalCredito.Text = FormatNumber(TotalT03.Text - TotalCheque.Text, Cd)
                TotalEfectivo.Text = FormatNumber(TotalT04.Text - TotalT01.Text, Cd)
            Next

        Else

            MsgBox("No hay Registros para mostrar", MsgBoxStyle.Information)
            DataGridView1.DataSource = Nothing
        End If
        ' RowCount is read after binding or clearing, so the label shows 0 after a failed query.
        Label2.Text = DataGridView1.RowCount.ToString + " Registro(s)"

    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' F9 reruns the same query as Button17, and Escape closes the form.
    ''' </summary>
    Private Sub InvMov_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F9
                filtrarmov()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' The combos are filled first, then the sort text and dates are set, and filtrarmov runs last,
    ''' because it reads all of these controls.
    ''' </summary>
    Private Sub InvMov_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only transaction types whose inventario is not '0' are listed.
        LlenarCombos(ComboBox1, TextBox2, "todos=<TODOS>&submit=registroxSC&correo=" + Comercio.correorep + "&tabla=MelmeTecTx a&campos=Idtipotx as Id,Titulo as Nombre&where=where inventario<>'0'", "")
        ' Warehouses are limited to the current company's Id.
        LlenarCombos(ComboBox2, TextBox2, "todos=<TODAS>&submit=registroxSC&correo=" + Comercio.correorep + "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id, Nombre as Nombre&where=where Idcompany=" + Comercio.Id.ToString, "")

        CboValorDB(ComboBox2, Comercio.token)

        ' Families come from PosUpvarios rows with tipoitem=2, shown upper-cased in brackets and
        ' sorted by that name.
        LlenarCombos(ComboBox4, TextBox2, "todos=<TODAS>&submit=registrox&correo=" + Comercio.correorep + "&tabla=PosUpvarios a&campos=IdVarios as Id,concat('[',upper(Item),']') as Nombre&where=and tipoitem=2 order by Nombre", "")


        ComboBox3.Text = "CODIGO"
        ' The default range runs from midnight today up to the current time.
        DesdeFec.Value = Date.Now.Date
        HastaFec.Value = Date.Now
        filtrarmov()
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim ent As New EntSalcaja
        ent.ShowDialog()


        filtrarmov()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Dim arqueo As FormaPago
        arqueo = ArqueoYA()

        If arqueo.Ok = True Then
            Dim tc As txC
            tc = New txC
            tc.IdCompany = Comercio.Id
            tc.IdEstacion = Comercio.estacion
            tc.Idtipotx = "6"
            tc.Idtx = "1"
            tc.IdUser = UserActual.Login

            tc.IdUserAutDcto = formatbd(0)
            tc.Costo = formatbd(0)
            tc.Margen = formatbd(0)

            tc.MargenDcto = formatbd(0)
            tc.Dcto = formatbd(0)

            tc.DctoAplicado = formatbd(0)
            tc.SubTotal = formatbd(0)
            tc.Total = formatbd(0)
            tc.Fectxclient = Now.Year.ToString + "-" + Now.Month.ToString + "-" + Now.Day.ToString + " " + Now.Hour.ToString + ":" + Now.Minute.ToString + ":" + Now.Second.ToString
            tc.Items = DataGridView1.RowCount.ToString
            tc.Contado = arqueo.Contado
            tc.Credito = arqueo.Credito
            tc.Cobrado = arqueo.Contado
            tc.AutDctoIdCompany = "0"
            tc.AutDctoLogin = "0"
            tc.IdCompanyUser = UserActual.IdCompany
            tc.IdtipotxPadre = 0
            tc.IdtxPadre = 0
            tc.IdEstacionPadre = 0
            tc.IdAlmO = Comercio.AlmacenVentaEstacion
            tc.IdAlmD = Comercio.AlmacenVentaEstacion

            tc.motivo = ""
            tc.DAmpliado = ""


            Dim r, d, fp As String


            r = JsonConvert.SerializeObject(tc)

            d = ""
            fp = JsonConvert.SerializeObject(arqueo)


            TextBox2.Text = (ApiRest("submit=tx&correo=" + Comercio.correorep + "&idcompanyuser=" + UserActual.IdCompany.ToString + "&login=" + UserActual.Login + "&cabecera=" + r + "&detalle=" + d + "&fpago=" + fp))
            Dim resp = JsonConvert.DeserializeObject(Of ApiResponse)(TextBox2.Text)
            If resp.status = 100 Then


                MsgBox("ARQUEO PROCESADO")

            Else

                MsgBox("Error Al Guardar" + vbCr + TextBox2.Text, MsgBoxStyle.Information)
            End If




        End If

    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Me.Close()
    End Sub

    Private Sub TotalT01_TextChanged(sender As Object, e As EventArgs) Handles TotalT01.TextChanged

    End Sub

    Private Sub TotalCheque_TextChanged(sender As Object, e As EventArgs) Handles TotalCheque.TextChanged

    End Sub

    Private Sub TotalTarjeta_TextChanged(sender As Object, e As EventArgs) Handles TotalTarjeta.TextChanged

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs)

    End Sub
End Class
