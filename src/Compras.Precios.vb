Option Compare Text

Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Media
Imports Newtonsoft.Json

Partial Public Class Compras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so Handles clauses can bind to them. TextBox24, TextBox31 and TextBox32
    ''' have handlers below, ComboBox3 and ComboBox4 are only read or disabled there, and GroupBox5
    ''' is enabled once a product loads.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Loads the product picked in ProductoBuscar into the pricing panel. An empty Id means nothing
    ''' was chosen, so Limpiar clears the form and the panel is left untouched. Otherwise the stored
    ''' cost, price, margin and MImp are read from the API and copied into the editable boxes. The
    ''' quantity boxes are then reset before calcular runs and focus passes to the LostFocus
    ''' handlers.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Productos As ProductosBS = ProductoBuscar("", 0)
        If Productos.Id = "" Then
            Limpiar()
            Exit Sub
        End If

        TextBox1.Text = Productos.Id
        TextBox9.Text = Productos.Producto

        ' Handles pending window messages so the Id and name just set can be shown before the
        ' request below is made.
        Application.DoEvents()


        ' Fetches the product with its family name, its Impuesto row as NImp and MImp
        ' (c.valor*100), and its brand name, matched on CodIdBasico. Doubling single quotes keeps
        ' the Id a single SQL literal. The raw JSON is kept in TextBox2 and read back on the next
        ' line.
        TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a inner join PosUpvarios b on a.idcompany=b.idcompany and a.Idfamilia =b.IdVarios and b.tipoitem=2 inner join PosUpvarios c on a.idcompany=c.idcompany and a.Impuesto =c.IdVarios and c.tipoitem=0 inner join PosUpc_marcas d on a.idcompany=d.idcompany and a.marca=d.idmarca&campos=a.*,upper(b.Item) as NFam, concat(upper(c.Item),' ==> ',c.valor*100) as NImp,c.valor*100 as MImp, d.nombre as Nmarca&where=and a.CodIdBasico = '" & Replace(Productos.Id, "'", "''") & "'")

        ' Only status 100 with at least one row refreshes the fields. Any other reply leaves the
        ' boxes with their previous text, and the seeding below still runs on that text.
        Dim respuesta As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)
        If respuesta.status = 100 Then
            Dim registros As List(Of ProductosT) = respuesta.data
            If registros.Count > 0 Then
                TextBox30.Text = registros(0).CostoNeto
                SepDecFormat(TextBox30, Cd)
                TextBox28.Text = registros(0).Costo
                SepDecFormat(TextBox28, Cd)
                ' Each value is formatted in place before it is read again, so differences come
                ' from the rounded text. For example, CostoNeto 119 and Costo 100 give TextBox29 =
                ' 19.
                TextBox29.Text = FormatNumber((CDbl(TextBox30.Text) - CDbl(TextBox28.Text)), Cd)
                TextBox27.Text = registros(0).PrecioVenta
                SepDecFormat(TextBox27, Cd)
                TextBox34.Text = registros(0).PrecioNeto
                SepDecFormat(TextBox34, Cd)
                ' TextBox35 is likewise PrecioVenta minus PrecioNeto. TextBox16 and TextBox42 keep
                ' copies of PrecioNeto and Margen that the handlers below never rewrite.
                TextBox35.Text = CDbl(TextBox27.Text) - CDbl(TextBox34.Text)
                SepDecFormat(TextBox35, Cd)
                TextBox16.Text = registros(0).PrecioNeto
                SepDecFormat(TextBox16, Cd)
                TextBox24.Text = registros(0).Margen
                SepDecFormat(TextBox24, 2)
                TextBox42.Text = registros(0).Margen
                SepDecFormat(TextBox42, 2)
                ' TextBox43 holds the MImp percentage, used as the factor (MImp/100 + 1) in every
                ' LostFocus formula below. Label26 shows NImp and TextBox44 keeps the raw Impuesto
                ' key.
                TextBox43.Text = registros(0).MImp
                SepDecFormat(TextBox43, 2)
                Label26.Text = registros(0).NImp
                TextBox44.Text = registros(0).Impuesto
            End If
        End If

        ' Seeds the working copy. TextBox22, TextBox36 and TextBox37 mirror cost, its difference
        ' and net cost, and TextBox26, TextBox39 and TextBox38 start equal to them. TextBox25,
        ' TextBox41 and TextBox40 take the net price, its difference and the sale price.
        TextBox21.Text = FormatNumber(1, Cd)
        TextBox22.Text = FormatNumber(TextBox28.Text, Cd)
        TextBox36.Text = FormatNumber(TextBox29.Text, Cd)
        TextBox37.Text = FormatNumber(TextBox30.Text, Cd)

        TextBox26.Text = FormatNumber(TextBox28.Text, Cd)
        TextBox39.Text = FormatNumber(TextBox29.Text, Cd)
        TextBox38.Text = FormatNumber(TextBox30.Text, Cd)
        TextBox25.Text = FormatNumber(TextBox34.Text, Cd)
        TextBox41.Text = FormatNumber(TextBox35.Text, Cd)
        TextBox40.Text = FormatNumber(TextBox27.Text, Cd)
        ' With TextBox23 at 0 the divisor TextBox23/100 + 1 is 1, so TextBox26 equals TextBox22
        ' until a percentage is typed.
        TextBox23.Text = FormatNumber(0, 2)

        ' The quantity split starts as 1, 0 and 0, so calcular sets TextBox21 to 1.
        TextBox31.Text = FormatNumber(1, Cd)
        TextBox32.Text = FormatNumber(0, Cd)
        TextBox33.Text = FormatNumber(0, Cd)


        calcular()

        ' The panel is enabled only on this path, after a product has been loaded.
        GroupBox5.Enabled = True

        ' Focus starts on TextBox22, so leaving it runs its LostFocus chain against the loaded
        ' figures.
        Me.TextBox22.Focus()

    End Sub

    ''' <summary>
    ''' Sets TextBox21 to the sum of TextBox31, TextBox32 and TextBox33 with no decimals; for
    ''' example, 1 + 0 + 0 gives 1. Any box that CDbl cannot parse throws.
    ''' </summary>
    Sub calcular()
        Me.TextBox21.Text = FormatNumber(CDbl(TextBox31.Text) + CDbl(TextBox32.Text) + CDbl(TextBox33.Text), 0)
    End Sub

    ''' <summary>
    ''' Each entry box pairs SepDec on KeyPress with SepDecVacios on KeyUp. The decimals passed
    ''' match what its LostFocus handler formats with: Cd for prices, 2 for percentages and 3 for
    ''' quantities.
    ''' </summary>
    Private Sub TextBox22_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox22.KeyUp
        SepDecVacios(e, TextBox22, Cd)
    End Sub

    Private Sub TextBox22_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox22.KeyPress
        SepDec(e, TextBox22)
    End Sub

    ''' <summary>
    ''' Recomputes everything that depends on TextBox22. Net is TextBox22 times (MImp/100 + 1), and
    ''' the difference is net minus TextBox22: 100 with MImp 19 gives 119 and 19.
    ''' </summary>
    Private Sub TextBox22_LostFocus(sender As Object, e As EventArgs) Handles TextBox22.LostFocus
        Me.TextBox22.Text = FormatNumber(Me.TextBox22.Text, Cd)

        Me.TextBox37.Text = FormatNumber(CDbl(Me.TextBox22.Text) * ((CDbl(Me.TextBox43.Text) / 100) + 1), Cd)
        Me.TextBox36.Text = FormatNumber(CDbl(Me.TextBox37.Text) - CDbl(Me.TextBox22.Text), Cd)

        ' TextBox26 divides TextBox22 by (TextBox23/100 + 1), so 100 with 25 gives 80. TextBox38
        ' and TextBox39 then apply the MImp factor to that result: 80 gives 95.2 and 15.2.
        Me.TextBox26.Text = FormatNumber(CDbl(Me.TextBox22.Text) / ((CDbl(Me.TextBox23.Text) / 100) + 1), Cd)
        Me.TextBox38.Text = FormatNumber(CDbl(Me.TextBox26.Text) * ((CDbl(Me.TextBox43.Text) / 100) + 1), Cd)
        Me.TextBox39.Text = FormatNumber(CDbl(Me.TextBox38.Text) - CDbl(Me.TextBox26.Text), Cd)

        ' The margin is recomputed from the unchanged sale price TextBox40 over TextBox38: 119
        ' over 95.2 gives (1.25 - 1) * 100 = 25.00.
        Me.TextBox24.Text = FormatNumber(((CDbl(Me.TextBox40.Text) / CDbl(Me.TextBox38.Text)) - 1) * 100, 2)
    End Sub

    Private Sub TextBox37_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox37.KeyUp
        SepDecVacios(e, TextBox37, Cd)
    End Sub

    Private Sub TextBox37_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox37.KeyPress
        SepDec(e, TextBox37)
    End Sub

    ''' <summary>
    ''' Inverse of the TextBox22 handler. TextBox22 is backed out of the net figure by dividing by
    ''' (MImp/100 + 1), so 119 with MImp 19 gives 100. The same TextBox26, TextBox38, TextBox39 and
    ''' margin chain then follows.
    ''' </summary>
    Private Sub TextBox37_LostFocus(sender As Object, e As EventArgs) Handles TextBox37.LostFocus
        Me.TextBox37.Text = FormatNumber(Me.TextBox37.Text, Cd)
        Me.TextBox22.Text = FormatNumber(CDbl(Me.TextBox37.Text) / ((CDbl(Me.TextBox43.Text) / 100) + 1), Cd)
        Me.TextBox36.Text = FormatNumber(CDbl(Me.TextBox37.Text) - CDbl(Me.TextBox22.Text), Cd)

        Me.TextBox26.Text = FormatNumber(CDbl(Me.TextBox22.Text) / ((CDbl(Me.TextBox23.Text) / 100) + 1), Cd)
        Me.TextBox38.Text = FormatNumber(CDbl(Me.TextBox26.Text) * ((CDbl(Me.TextBox43.Text) / 100) + 1), Cd)
        Me.TextBox39.Text = FormatNumber(CDbl(Me.TextBox38.Text) - CDbl(Me.TextBox26.Text), Cd)

        Me.TextBox24.Text = FormatNumber(((CDbl(Me.TextBox40.Text) / CDbl(Me.TextBox38.Text)) - 1) * 100, 2)
    End Sub

    Private Sub TextBox23_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox23.KeyUp
        SepDecVacios(e, TextBox23, 2)
    End Sub

    Private Sub TextBox23_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox23.KeyPress
        SepDec(e, TextBox23)
    End Sub

    ''' <summary>
    ''' Only the chain from TextBox26 onward depends on this percentage, so TextBox22, TextBox36 and
    ''' TextBox37 are left as they are.
    ''' </summary>
    Private Sub TextBox23_LostFocus(sender As Object, e As EventArgs) Handles TextBox23.LostFocus
        Me.TextBox23.Text = FormatNumber(Me.TextBox23.Text, 2)
        Me.TextBox26.Text = FormatNumber(CDbl(Me.TextBox22.Text) / ((CDbl(Me.TextBox23.Text) / 100) + 1), Cd)
        Me.TextBox38.Text = FormatNumber(CDbl(Me.TextBox26.Text) * ((CDbl(Me.TextBox43.Text) / 100) + 1), Cd)
        Me.TextBox39.Text = FormatNumber(CDbl(Me.TextBox38.Text) - CDbl(Me.TextBox26.Text), Cd)

        Me.TextBox24.Text = FormatNumber(((CDbl(Me.TextBox40.Text) / CDbl(Me.TextBox38.Text)) - 1) * 100, 2)
    End Sub

    Private Sub TextBox24_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox24.KeyUp
        SepDecVacios(e, TextBox24, 2)
    End Sub

    ''' <summary>
    ''' Runs the margin the other way: the sale price becomes TextBox38 times (TextBox24/100 + 1).
    ''' For example, 95.2 at 25 gives 119, and TextBox25 and TextBox41 split that by the MImp factor
    ''' into 100 and 19.
    ''' </summary>
    Private Sub TextBox24_LostFocus(sender As Object, e As EventArgs) Handles TextBox24.LostFocus
        Me.TextBox24.Text = FormatNumber(Me.TextBox24.Text, 2)
        Me.TextBox40.Text = FormatNumber(CDbl(Me.TextBox38.Text) * ((CDbl(Me.TextBox24.Text) / 100) + 1), Cd)
        Me.TextBox25.Text = FormatNumber(CDbl(Me.TextBox40.Text) / ((CDbl(Me.TextBox43.Text) / 100) + 1), Cd)
        Me.TextBox41.Text = FormatNumber(CDbl(Me.TextBox40.Text) - CDbl(Me.TextBox25.Text), Cd)
    End Sub

    Private Sub TextBox25_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox25.KeyPress
        SepDec(e, TextBox25)
    End Sub

    ''' <summary>
    ''' TextBox40 is derived from the typed figure, then TextBox25 is derived back from TextBox40.
    ''' Both therefore go through the same rounding as when TextBox40 is typed directly, and the
    ''' margin is then refreshed against TextBox38.
    ''' </summary>
    Private Sub TextBox25_LostFocus(sender As Object, e As EventArgs) Handles TextBox25.LostFocus
        Me.TextBox25.Text = FormatNumber(Me.TextBox25.Text, Cd)
        Me.TextBox40.Text = FormatNumber(CDbl(Me.TextBox25.Text) * ((CDbl(Me.TextBox43.Text) / 100) + 1), Cd)
        Me.TextBox25.Text = FormatNumber(CDbl(Me.TextBox40.Text) / ((CDbl(Me.TextBox43.Text) / 100) + 1), Cd)
        Me.TextBox41.Text = FormatNumber(CDbl(Me.TextBox40.Text) - CDbl(Me.TextBox25.Text), Cd)
        Me.TextBox24.Text = FormatNumber(((CDbl(Me.TextBox40.Text) / CDbl(Me.TextBox38.Text)) - 1) * 100, 2)


    End Sub

    Private Sub TextBox40_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox40.KeyUp
        SepDecVacios(e, TextBox40, Cd)
    End Sub

    ''' <summary>
    ''' Handles a sale price typed directly. TextBox25 and TextBox41 split it by the MImp factor and
    ''' TextBox24 is recomputed from it, the reverse of the TextBox24 handler.
    ''' </summary>
    Private Sub TextBox40_LostFocus(sender As Object, e As EventArgs) Handles TextBox40.LostFocus
        Me.TextBox40.Text = FormatNumber(Me.TextBox40.Text, Cd)
        Me.TextBox25.Text = FormatNumber(CDbl(Me.TextBox40.Text) / ((CDbl(Me.TextBox43.Text) / 100) + 1), Cd)
        Me.TextBox41.Text = FormatNumber(CDbl(Me.TextBox40.Text) - CDbl(Me.TextBox25.Text), Cd)
        Me.TextBox24.Text = FormatNumber(((CDbl(Me.TextBox40.Text) / CDbl(Me.TextBox38.Text)) - 1) * 100, 2)


    End Sub

    Private Sub TextBox21_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox21.KeyUp
        SepDecVacios(e, TextBox21, 3)
    End Sub

    Private Sub TextBox21_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox21.KeyPress
        SepDec(e, TextBox21)
    End Sub

    ''' <summary>
    ''' The total quantity is copied whole into TextBox31. When ComboBox3 has text the other two
    ''' parts are zeroed and locked, so TextBox31 holds all of it.
    ''' </summary>
    Private Sub TextBox21_LostFocus(sender As Object, e As EventArgs) Handles TextBox21.LostFocus
        Me.TextBox21.Text = FormatNumber(Me.TextBox21.Text, 3)

        Me.TextBox31.Text = Me.TextBox21.Text
        If Me.ComboBox3.Text <> "" Then
            TextBox32.Enabled = False
            TextBox33.Enabled = False
            ComboBox4.Enabled = False
            Me.TextBox32.Text = FormatNumber(0, Cd)
            Me.TextBox33.Text = FormatNumber(0, Cd)
        End If
    End Sub

    Private Sub TextBox31_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox31.KeyUp
        SepDecVacios(e, TextBox31, 3)
    End Sub

    Private Sub TextBox31_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox31.KeyPress
        SepDec(e, TextBox31)
    End Sub

    ''' <summary>
    ''' Keeps the split within TextBox21: any shortfall goes to TextBox32, so a total of 10 with 6
    ''' here leaves 4.000. TextBox32 is opened and focused only when ComboBox4 has text.
    ''' </summary>
    Private Sub TextBox31_LostFocus(sender As Object, e As EventArgs) Handles TextBox31.LostFocus
        Me.TextBox31.Text = FormatNumber(Me.TextBox31.Text, 3)

        If CDbl(Me.TextBox21.Text) - CDbl(Me.TextBox31.Text) > 0 Then
            Me.TextBox32.Text = FormatNumber(CDbl(Me.TextBox21.Text) - CDbl(Me.TextBox31.Text), 3)
            Me.TextBox33.Text = FormatNumber(0, 3)
            If Not Me.ComboBox4.Text = "" Then
                Me.TextBox32.Enabled = True
                Me.TextBox33.Enabled = False
                Me.TextBox32.Focus()
            End If
        Else
            ' Equal or larger entries are capped at TextBox21, and the other parts are zeroed and
            ' disabled.
            TextBox31.Text = FormatNumber(TextBox21.Text, 3)
            Me.ComboBox4.Enabled = False
            Me.TextBox32.Text = FormatNumber(0, 3)
            Me.TextBox33.Text = FormatNumber(0, 3)
            Me.TextBox33.Enabled = False
            Me.TextBox32.Enabled = False

        End If
    End Sub

    Private Sub TextBox32_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox32.KeyUp
        SepDecVacios(e, TextBox32, 3)
    End Sub

    Private Sub TextBox32_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox32.KeyPress
        SepDec(e, TextBox32)
    End Sub


End Class
