
''' <summary>
''' Prints price labels for the lines of a stored purchase. The station list is filled first.
''' Button17 then loads the lines of the typed number for that station into a grid bound to a
''' BindingList of EArticulo, where only Piezas can be edited. Each edit recomputes that row's
''' Importe, and Button1 hands the bound list to Etiquetas, which prints one label per piece.
''' </summary>
Public Class EtqCompras

    Private Sub EtqCompras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LlenarCombos(ComboBox2, TextBox2, "todos=<SELECCIONE>&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecCompanyEstacion a" _
& "&campos=Token as Id, Etiqueta as Nombre&where=where Idcompany=@empresa&@empresa=" & Comercio.Id, "")
    End Sub

    ' The lines of the purchase (Idtipotx 7) of that station and number, one label row each.
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        ' The price is the product's current sale price from the product table, not the price on
        ' the purchase line, and the purchase quantity seeds Piezas.
        Dim resp As ApiResponseTXd = JsonConvert.DeserializeObject(Of ApiResponseTXd)(ApiRest("submit=registrox&correo=" & Comercio.correorep _
& "&tabla=MelmeTecTxD a inner join MelmeTecProducto b on a.IdCompany=b.IdCompany and a.CodIdBasico=b.CodIdBasico&campos=a.CodIdBasico,a.Descripcion as Producto,b.PrecioVenta as Precio,a.Cant,b.CodBarra" _
& "&where=and a.Idtipotx=7 and a.Idtx=@idtx and a.IdEstacion=@estacion order by a.Id&@idtx=" & Uri.EscapeDataString(TextBox17.Text.Trim) & "&@estacion=" & Uri.EscapeDataString(ComboBox2.SelectedItem.Id)))
        If resp.status <> 100 Then
            DataGridView1.DataSource = Nothing
            MsgBox("DOCUMENTO NO ENCONTRADO")
            Exit Sub
        End If
        Dim articulos As New BindingList(Of EArticulo)
        For Each linea In resp.data
            articulos.Add(Etiquetas.Articulo(articulos.Count + 1, linea.CodIdBasico, linea.CodBarra, linea.Producto, linea.Cant, linea.Precio))
        Next
        DataGridView1.DataSource = articulos
        For Each columna As DataGridViewColumn In DataGridView1.Columns
            columna.ReadOnly = columna.Name <> "Piezas"
        Next
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim articulo As EArticulo = DataGridView1.Rows(e.RowIndex).DataBoundItem
        ' For example, 3 pieces at 2.50 give an Importe of 7.50. InvalidateRow repaints the row so
        ' the new value shows.
        articulo.Importe = articulo.Piezas * articulo.Precio
        DataGridView1.InvalidateRow(e.RowIndex)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' DataSource is Nothing before any search and after a failed one.
        If DataGridView1.DataSource Is Nothing Then Exit Sub
        Dim hoja As New Etiquetas(DataGridView1.DataSource)
        hoja.Imprimir()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
