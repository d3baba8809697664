''' <summary>
''' Holds one line of data as plain String auto-properties with no logic, so quantities, prices,
''' discounts, tax and totals are kept as text that callers must parse and format themselves. Total
''' and MontoImpuesto are not computed from Precio, Cant, Dcto or porimp here, so nothing keeps them
''' consistent.
''' </summary>
Public Class CajaVenta
    Public Property CodIdBasico As String
    Public Property Producto As String
    Public Property Precio As String
    Public Property Dcto As String
    Public Property Cant As String
    Public Property Total As String
    Public Property Stock As String
    Public Property Costo As String
    Public Property Margen As String
    Public Property IdFamilia As String
    Public Property Login As String
    Public Property IdcompanyAut As String
    Public Property Impuesto As String
    Public Property MontoImpuesto As String
    Public Property Seriales As String
    Public Property porimp As String
    Public Property Medida As String
    Public Property Factor As String
    Public Property totalM2 As String
End Class
