''' <summary>
''' Unlike the String-only classes, keeps quantities and amounts as Decimal, though Importe is never
''' derived from Piezas and Precio.
''' </summary>
Public Class EArticulo
    Property Numero As Integer
    Property Upc As String 'pasar al menos 6 caracteres
    Property Descripcion As String
    Property Piezas As Decimal
    Property Precio As Decimal
    Property Importe As Decimal
End Class
