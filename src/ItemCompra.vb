''' <summary>
''' Carries one row as String auto-properties without validation or calculation. The gross and net
''' values (CostoBruto, Costo, PrecioBruto, Precio), the tax rate and amount, and the paired IdAlm
''' and Alm are independent fields, so callers must set them consistently and convert the text
''' themselves.
''' </summary>
Public Class ItemCompra
    Public Property CodIdBasico As String
    Public Property Producto As String
    Public Property Costo As String
    Public Property Margen As String
    Public Property Precio As String
    Public Property Cant As String
    Public Property IdAlm As String
    Public Property Alm As String
    Public Property Total As String
    Public Property Login As String
    Public Property IdcompanyAut As String
    Public Property CodExterno As String
    Public Property CostoBruto As String
    Public Property PrecioBruto As String
    Public Property IdImpto As String
    Public Property TasImpto As String
    Public Property MontoImpto As String
End Class
