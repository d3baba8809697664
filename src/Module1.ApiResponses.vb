' Declares plain classes that give JSON replies from a remote service a typed shape, plus three
' wrappers that hold a list under a Ventas key. Most reply classes pair an integer status and a
' status_message with a data list of one record type. A single deserialization call can then turn
' a reply body into typed rows. Json.NET, imported here, matches public properties to JSON keys by
' name regardless of case, so renaming a property changes which key it reads or writes. The
' classes hold no logic and share no state.
Imports System.Management
Imports Newtonsoft.Json
Imports System.Media
Imports Newtonsoft.Json.Converters
Imports System.Data.OleDb

Partial Module Module1


    Partial Public Class ApiResponseMarcas
        ''' <summary>
        ''' Unlike the other reply classes here, this part declares no status. A JSON key that is
        ''' missing leaves its property at Nothing, so data can be Nothing as well as empty.
        ''' </summary>
        Public Property status_message As String

        Public Property data As List(Of MarcasB)
    End Class

    Public Class ApiResponseProductos
        ''' <summary>
        ''' Because status is an Integer, a reply without this key leaves it at 0, which looks the
        ''' same as a reply that sent 0.
        ''' </summary>
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ProductosB)
    End Class

    Public Class ApiResponseProductosOfertas
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ProductosOfertasB)
    End Class

    ''' <summary>
    ''' CajaVentaT, lprecioT and ComprasT all name their list Ventas, whatever the item type. The
    ''' JSON key is therefore Ventas even when the items are ListaPrecio or ItemCompra.
    ''' </summary>
    Public Class CajaVentaT
        Public Property Ventas As List(Of CajaVenta)
    End Class
    Public Class lprecioT
        Public Property Ventas As List(Of ListaPrecio)
    End Class
    Public Class ComprasT
        Public Property Ventas As List(Of ItemCompra)
    End Class
    Public Class ApiResponseProductosPrecios
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ProductosPreciosB)
    End Class

    Public Class ApiResponseTXc
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of TXcB)
    End Class
    Public Class ApiResponsePedidos
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of PedidosB)
    End Class
    Public Class ApiResponseEst
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of EstacionTextos)
    End Class
    Public Class ApiResponseCJADIV
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of CJADIV)
    End Class
    Public Class ApiResponseTXd
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of txD2)
    End Class

    Public Class ApiResponseComandas
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of Comandas)
    End Class

    Public Class ApiResponseTXdDevo
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of txD2Ant)
    End Class

    Public Class ApiResponseItemsCaja
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ItemsCajaB)
    End Class

    Public Class ApiResponseStock
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of StockT)
    End Class


    ''' <summary>
    ''' This is the same envelope as ApiResponseStock, but its rows are StockTSeri. A reply only
    ''' fills fields whose names match the chosen row type.
    ''' </summary>
    Public Class ApiResponseStockSeriales
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of StockTSeri)
    End Class


    Public Class ApiResponseUsuarios
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of UsuariosB)
    End Class

    Public Class ApiResponsePF
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of pFrecuenteB)
    End Class

    ''' <summary>
    ''' Both fields are strings, so Json.NET stores a numeric JSON Id as its text form instead of
    ''' rejecting it.
    ''' </summary>
    Public Class CombosB
        Public Property Id As String
        Public Property Nombre As String
    End Class
    Public Class ApiResponseCombos
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of CombosB)
    End Class
    Public Class ApiResponseCLientesT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ClientesT)
    End Class
    Public Class ApiResponseUbicacionesT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of UbicacionesT)
    End Class
    Public Class ApiResponseAlmacenesT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of AlmacenesT)
    End Class

    Partial Public Class ApiResponseCajaVentaT
    End Class

End Module
