' Declares data-holder classes nested in Module1, with no methods or logic of their own. One group
' holds report rows whose figures are all typed as String, so callers must parse them before doing
' arithmetic. The other group wraps API results as an integer status, a message and a typed list.
Partial Module Module1

Partial Public Class txMovCajaCMes
    ''' <summary>
    ''' This partial class has only these three String properties, and txMovCajaCDia also declares
    ''' all three names.
    ''' </summary>
    Public Property VENTAS() As String
    Public Property INVCOSTO() As String
    Public Property INVPVP() As String
End Class

''' <summary>
''' Per-day row with Dia plus a DESDE/HASTA pair, then the same four figure columns as txMovCajaDia
''' and the INVCOSTO/INVPVP pair from txMovCajaCMes.
''' </summary>
Public Class txMovCajaCDia
    Public Property Dia() As String
    Public Property DESDE() As String
    Public Property HASTA() As String

    Public Property ENTRADAS() As String
    Public Property SALIDAS() As String
    Public Property COMPRAS() As String
    Public Property VENTAS() As String
    Public Property INVCOSTO() As String
    Public Property INVPVP() As String
End Class

Public Class txMovCajaDia
    ''' <summary>
    ''' This row is keyed by a free-text concepto rather than by a date.
    ''' </summary>
    Public Property concepto() As String
    Public Property ENTRADAS() As String
    Public Property SALIDAS() As String
    Public Property COMPRAS() As String
    Public Property VENTAS() As String
End Class

Public Class txMovFami
    Public Property Familia() As String
    Public Property Cantidad() As String
    Public Property Costo() As String
    Public Property Venta() As String
    Public Property Utilidad() As String
    Public Property Porc_Utilidad() As String
    Public Property Descuento() As String
End Class

Public Class txMovPago
    Public Property Contado() As String
    Public Property Credito() As String
    Public Property Efectivo() As String
    Public Property Tarjeta() As String
    Public Property Cheque() As String
    Public Property Tipo01() As String
    Public Property Tipo02() As String
    Public Property Tipo03() As String
    Public Property Tipo04() As String
    Public Property Descuento() As String
End Class

Public Class txMovInvB
    ''' <summary>
    ''' The auto-properties have no initializers, so every column starts as Nothing until it is set.
    ''' </summary>
    Public Property CodIdBasico() As String
    Public Property Descripcion() As String
    Public Property Costo() As String
    Public Property PrecioVenta() As String
    Public Property Iini() As String
    Public Property Cboletas() As String
    Public Property Cfacturas() As String
    Public Property Cdevolucion() As String
    Public Property Ccompras() As String
    Public Property Cajustes() As String
    Public Property Ctraslados() As String
    Public Property Ctomas() As String
    Public Property Movimientos() As String
    Public Property Ifin() As String
    Public Property MontoFinal() As String
    Public Property PrecioVentaFinal() As String
    Public Property UtiFutura() As String
End Class

Public Class StockT
    Public Property Id() As String
    Public Property Almacen() As String
    Public Property Cantidad() As String
End Class
Public Class StockTSeri
    ''' <summary>
    ''' All Seriales are held in one String, not in a list.
    ''' </summary>
    Public Property Seriales() As String
End Class
Public Class ApiResponseCLientes
    ''' <summary>
    ''' The data list is Nothing until assigned, so callers should check it before iterating. The
    ''' next four classes repeat this same shape.
    ''' </summary>
    Public Property status As Integer
    Public Property status_message As String
    Public Property data As List(Of ClientesB)
End Class
Public Class ApiResponseUbicaciones
    Public Property status As Integer
    Public Property status_message As String
    Public Property data As List(Of UbicacionesB)
End Class
Public Class ApiResponseAlmacenes
    Public Property status As Integer
    Public Property status_message As String
    Public Property data As List(Of AlmacenesB)
End Class
Public Class ApiResponseFamilias
    Public Property status As Integer
    Public Property status_message As String
    Public Property data As List(Of FamiliasB)
End Class
Public Class ApiResponseImpuestos
    Public Property status As Integer
    Public Property status_message As String
    Public Property data As List(Of ImpuestosB)
End Class
Partial Public Class ApiResponseMarcas
    ''' <summary>
    ''' This partial class holds only status, while the other envelopes also carry a message and a
    ''' data list.
    ''' </summary>
    Public Property status As Integer
End Class
End Module
