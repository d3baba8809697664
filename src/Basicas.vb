' Declares plain data-holder classes with no logic of their own, whose properties are all strings.
' Numeric-looking values such as prices, quantities, totals, costs and tax amounts are kept as
' text, so any arithmetic on them needs a parse first.
Option Explicit On
Public Class txD2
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
    Public Property IdCompanyAut As String
    Public Property Seriales As String
    Public Property CodBarra As String
    Public Property Impuesto As String
    Public Property MontoImpuesto As String
    Public Property tasa As String
    Public Property serial As String
    Public Property Medida As String
    Public Property CantP1 As String
End Class
''' <summary>
''' Smaller record that pairs Trx with a product code, name and quantity, again all as strings.
''' </summary>
Public Class txD2Ant
    Public Property Trx As String
    Public Property CodIdBasico As String
    Public Property Producto As String
    Public Property Cant As String
End Class

Public Class EstacionTextos
    Public Property token As String
    Public Property prefijofactura As String
    Public Property encabezadofactura As String
    Public Property piefactura As String
    Public Property coliventa As String
    Public Property prefijonota As String
    Public Property encabezadonota As String
    Public Property pienota As String
End Class

''' <summary>
''' Pairs a Tipo with its Monto, the amount also held as text.
''' </summary>
Public Class CJADIV
    Public Property Tipo As String
    Public Property Monto As String
End Class

Public Class MClientes
    ''' <summary>
    ''' Public field rather than a property, set to an empty list at construction, so it is not
    ''' Nothing unless something reassigns it.
    ''' </summary>
    Public Clientes As New System.Collections.Generic.List(Of MelmeTec.MCliente)
End Class
