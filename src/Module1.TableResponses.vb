' Defines envelope classes that each pair an integer status and a status message with a typed list
' in data. The classes differ only in the element type of that list, so a caller picks the
' envelope whose list type matches the records it expects. Option Compare Text makes any string
' comparison with = or Like in this file ignore case. None of the classes here declare methods, so
' they only hold values.
Option Compare Text

Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Imports System.Web

Partial Module Module1

    Partial Public Class ApiResponseCajaVentaT
        ''' <summary>
        ''' Partial means members of this class may also be declared in another Partial block of the
        ''' same name. The three shown here follow the same shape as every other envelope in this
        ''' module.
        ''' </summary>
        Public Property status As Integer
        Public Property status_message As String
        ''' <summary>
        ''' Until it is assigned, data is Nothing rather than an empty list, so code that loops over
        ''' it must test for Nothing first. The same holds for data in each class below.
        ''' </summary>
        Public Property data As List(Of CajaVenta)
    End Class

    Public Class ApiResponseFamiliasT
        ''' <summary>
        ''' When not assigned, status defaults to 0 and status_message to Nothing. A zero status
        ''' therefore cannot by itself tell an unset envelope from one that was set to 0.
        ''' </summary>
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of FamiliasT)
    End Class

    Public Class ApiResponseImpuestosT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ImpuestosT)
    End Class

    Public Class ApiResponseMarcasT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of MarcasT)
    End Class

    Public Class ApiResponseFamiliasProdT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ProdFamT)
    End Class

    Public Class ApiResponseImpuestoProdT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ProdImpT)
    End Class

    Public Class ApiResponseProveedores
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ProveedorB)
    End Class

    Public Class ApiResponseEstaciones
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of EstacionB)
    End Class

    Public Class ApiResponseTxMovCaja
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of txMovCajaB)
    End Class

    ''' <summary>
    ''' This and the next three envelopes carry different element types: txMovCajaC, txMovCajaCMes,
    ''' txMovCajaCDia and txMovCajaDia. A result must be read into the envelope whose list type
    ''' matches it, not into one with a similar name.
    ''' </summary>
    Public Class ApiResponseEstadoResultados
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of txMovCajaC)
    End Class

    Public Class ApiResponseEstadoResultadosMensual
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of txMovCajaCMes)
    End Class

    Public Class ApiResponseEstadoResultadosDia
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of txMovCajaCDia)
    End Class

    Public Class ApiResponseEstadoResultadosDiario
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of txMovCajaDia)
    End Class

    Public Class ApiResponseTxMovFamilia
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of txMovFami)
    End Class

    Public Class ApiResponseTxMovPago
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of txMovPago)
    End Class

    Public Class ApiResponseTxMovInv
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of txMovInvB)
    End Class

    Public Class ApiResponseProductosT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ProductosT)
    End Class

    ''' <summary>
    ''' This envelope differs from ApiResponseProductosT only in holding ProductosTSerial items
    ''' instead of ProductosT.
    ''' </summary>
    Public Class ApiResponseProductosTSer
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ProductosTSerial)
    End Class

    Public Class ApiResponseEstacionesT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of EstacionT)
    End Class

    Public Class ApiResponseProveedoresT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ProveedorT)
    End Class

    Public Class ApiResponseUsuariosT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of User)
    End Class

    ''' <summary>
    ''' This envelope keeps the same three-property shape, with its data list typed to ExisT.
    ''' </summary>
    Public Class ApiResponseExisT
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of ExisT)
    End Class

End Module
