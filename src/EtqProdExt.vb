
''' <summary>
''' Builds a label list one product at a time and prints it. The BindingList lives as long as the
''' form and is bound once on load. Each search adds a row numbered after the existing ones, only
''' Piezas is editable, and Button1 prints every row through Etiquetas.
''' </summary>
Public Class EtqProdExt

    Private ReadOnly articulos As New BindingList(Of EArticulo)

    Private Sub EtqProdExt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = articulos
        For Each columna As DataGridViewColumn In DataGridView1.Columns
            columna.ReadOnly = columna.Name <> "Piezas"
        Next
    End Sub

    ' A product chosen in the product search, with the pieces of NumericUpDown1.
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim datos As ProductosBS = ProductoBuscar("", 1)
        ' An empty Id means no product was chosen in the search.
        If datos.Id = "" Then Exit Sub
        Dim resp As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(ApiRest("submit=registrox&correo=" & Comercio.correorep _
& "&tabla=MelmeTecProducto a&campos=a.*&where=and a.CodIdBasico=@codigo&@codigo=" & Uri.EscapeDataString(datos.Id)))
        If resp.status <> 100 Then Exit Sub
        With resp.data(0)
            ' The product's sale price is used, and NumericUpDown1's value becomes the row's piece
            ' count.
            articulos.Add(Etiquetas.Articulo(articulos.Count + 1, .CodIdBasico, .CodBarra, .Descripcion, NumericUpDown1.Value, .PrecioVenta))
        End With
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim articulo As EArticulo = DataGridView1.Rows(e.RowIndex).DataBoundItem
        articulo.Importe = articulo.Piezas * articulo.Precio
        DataGridView1.InvalidateRow(e.RowIndex)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' With no rows, Imprimir prints nothing.
        Dim hoja As New Etiquetas(articulos)
        hoja.Imprimir()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
