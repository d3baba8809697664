' Declares plain record classes in the shared module, each holding only auto-properties of type
' String, so prices, costs, quantities and flags travel as text and callers must convert them
' before doing arithmetic. Option Compare Text makes any string comparison in this file
' case-insensitive.
Option Compare Text

Imports MySql.Data.MySqlClient
Imports System.Management
Imports Newtonsoft.Json

Partial Module Module1

    ''' <summary>
    ''' Holds three factor values for one IdCompany; because they are strings, a value like "36,5"
    ''' or "36.5" parses differently depending on the culture used.
    ''' </summary>
    Public Class factorcambioT
        Public Property IdCompany As String
        Public Property FactorDolarCash As String
        Public Property FactorDolarPaypal As String
        Public Property FactorDolarZelle As String
    End Class

    ''' <summary>
    ''' Keyed by IdCompany and IdVarios, with Valor kept as text for whatever item TipoItem and Item
    ''' select.
    ''' </summary>
    Public Class ImpuestosT
        Public Property IdCompany As String
        Public Property IdVarios As String
        Public Property TipoItem As String
        Public Property Item As String
        Public Property Valor As String
    End Class

    Public Class MarcasT
        Public Property IdCompany As String
        Public Property idmarca As String
        Public Property nombre As String
        Public Property idfabricante As String
    End Class

    Public Class ProdFamT
        Public Property Producto As String
        Public Property Precio As String
        Public Property ConDescuento As String
    End Class

    ''' <summary>
    ''' Pairs net and gross figures for both price and cost of one Producto.
    ''' </summary>
    Public Class ProdImpT
        Public Property Producto As String
        Public Property PrecioNeto As String
        Public Property PrecioBruto As String
        Public Property CostoNeto As String
        Public Property CostoBruto As String
    End Class

    Public Class ProveedorT
        Public Property IdCompany As String
        Public Property rut As String
        Public Property codinterno As String
        Public Property razon As String
        Public Property nombre As String
        Public Property rubro As String
        Public Property giro As String
        Public Property direccion As String
        Public Property fono As String
        Public Property fax As String
        Public Property contacto As String
        Public Property numcor As String
    End Class

    ''' <summary>
    ''' Wraps a single Cantidad string; an unset property is Nothing rather than "0".
    ''' </summary>
    Public Class ExisT
        Public Property Cantidad As String
    End Class

    ''' <summary>
    ''' Widest record here: it keeps Costo and PrecioVenta beside CostoNeto and PrecioNeto, and
    ''' codes (Impuesto, Idfamilia, Marca) beside NImp, NFam and Nmarca.
    ''' </summary>
    Public Class ProductosT
        Public Property IdCompany As String
        Public Property CodBarra As String
        Public Property CodIdBasico As String
        Public Property CodIdAmpliado As String
        Public Property Descripcion As String
        Public Property Direccion As String
        Public Property Medida As String
        Public Property Impuesto As String
        Public Property Costo As String
        Public Property Margen As String
        Public Property PrecioVenta As String
        Public Property CostoNeto As String
        Public Property PrecioNeto As String
        Public Property Estado As String
        Public Property RutUltimoProveedor As String
        Public Property Envase As String
        Public Property Idfamilia As String
        Public Property Marca As String
        Public Property NImp As String
        Public Property NFam As String
        Public Property Nmarca As String
        Public Property Min As String
        Public Property Max As String
        Public Property Exis As String
        Public Property MImp As String
        Public Property PorKilo As String
        ''' <summary>
        ''' EsCompuesto, CodIdBasicoPadre and Cantidad are plain strings too, so no link to a parent
        ''' record is enforced by this class.
        ''' </summary>
        Public Property EsCompuesto As String
        Public Property CodIdBasicoPadre As String
        Public Property Cantidad As String
    End Class

End Module
