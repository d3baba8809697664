''' <summary>
''' Holds one price-list row entirely as text, including both sale prices and Exis, with no numeric
''' conversion.
''' </summary>
Public Class ListaPrecio
    Public Property CodIdBasico As String
    Public Property Codbarra As String
    Public Property Descripcion As String
    Public Property PrecioVenta As String
    Public Property PrecioVentaBol As String
    Public Property PorKilo As String
    Public Property Exis As String
End Class
