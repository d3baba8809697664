
''' <summary>
''' The labels of the label stations (EtqCompras, EtqProdExt): one per piece of each article, with its
''' description, its price and its bar code, on the station's inventory printer.
''' </summary>
Public Class Etiquetas
    Inherits PrintDocument

    ' Per label: description, price, the bar code as its font draws it (EAN-13 for 12 or 13 digits,
    ' Code 128 otherwise) and that font's name. A font that is not installed falls back to the default.
    Public ReadOnly Lineas As New List(Of String())
    Private pagina As Integer

    Public Sub New(ByVal articulos As IEnumerable(Of EArticulo))
        For Each art As EArticulo In articulos
            Dim codigo As String
            Dim fuente As String
            If art.Upc Like "############" Or art.Upc Like "#############" Then
                codigo = BarCodes.CodifyEAN13(Left(art.Upc, 12))
                fuente = "Code EAN13"
            Else
                codigo = BarCodes.CodifyCode128(art.Upc)
                fuente = "Code 128"
            End If
            For i = 1 To art.Piezas
                Lineas.Add({art.Descripcion, FormatRegion(art.Precio, Cd), codigo, fuente})
            Next
        Next
    End Sub

    ' A row of the label grid: the bar code, or the product's code when it has none; Importe = Piezas x Precio.
    Public Shared Function Articulo(ByVal numero As Integer, ByVal codigo As String, ByVal codbarra As String, ByVal descripcion As String, ByVal piezas As Decimal, ByVal precio As Decimal) As EArticulo
        Return New EArticulo With {.Numero = numero, .Upc = If(codbarra <> "", codbarra, codigo), .Descripcion = descripcion, .Piezas = piezas, .Precio = precio, .Importe = piezas * precio}
    End Function

    Public Sub Imprimir()
        If Lineas.Count = 0 Or EstacionActual.impinventario = "SIN ASIGNAR" Then Exit Sub
        If EstacionActual.impinventario = "VISTA PREVIA" Then
            Dim vista As New PrintPreviewDialog
            vista.WindowState = FormWindowState.Maximized
            vista.Document = Me
            vista.ShowDialog()
            vista.Dispose()
        Else
            PrinterSettings.PrinterName = EstacionActual.impinventario
            Print()
        End If
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        pagina = 0
        MyBase.OnBeginPrint(e)
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim etiqueta As String() = Lineas(pagina)
        e.Graphics.DrawString(etiqueta(0), New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 0, 0)
        e.Graphics.DrawString(etiqueta(1), New Font("Arial", 12, FontStyle.Bold), Brushes.Black, 0, 16)
        e.Graphics.DrawString(etiqueta(2), New Font(etiqueta(3), 32), Brushes.Black, 0, 38)
        pagina += 1
        e.HasMorePages = pagina < Lineas.Count
    End Sub
End Class
