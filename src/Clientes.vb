''' <summary>
''' Lists the customers whose RUT and name match the search text and refreshes the grid on every
''' keystroke. When bcli is set, a double-click or the button stores the chosen RUT and name in clbu
''' and closes.
''' </summary>
Public Class Clientes

    Private Sub Clientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LlenarGrid()
        TextBox1.Focus()
    End Sub

    Sub LlenarGrid()
        ' Spaces become % wildcards against RUT and name joined together, so "ana per" matches
        ' "ana" followed later by "per". An empty box matches every customer.
        Dim respuesta As ApiResponseCLientes = JsonConvert.DeserializeObject(Of ApiResponseCLientes)(ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=PosUpclientes a&campos=a.RUT,a.Nombre,a.Direccion&where=and concat(a.RUT,a.Nombre) like @buscar order by a.Nombre&@buscar=" & Uri.EscapeDataString("%" & TextBox1.Text.Trim.Replace(" ", "%") & "%")))
        If respuesta.status = 100 Then
            DataGridView1.DataSource = respuesta.data
        Else
            ' Any status other than 100 empties the grid.
            DataGridView1.DataSource = Nothing
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        LlenarGrid()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex > -1 Then
            SELECCIONAR()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SELECCIONAR()
    End Sub

    Sub SELECCIONAR()
        ' Nothing is stored in clbu unless bcli is set and a row is current.
        If bcli And DataGridView1.CurrentRow IsNot Nothing Then
            clbu.RUT = DataGridView1.CurrentRow.Cells(0).Value.ToString
            clbu.Nombre = DataGridView1.CurrentRow.Cells(1).Value.ToString
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
