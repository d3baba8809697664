' Defines plain data classes for JSON API responses and for cash-movement summaries, using the
' Newtonsoft.Json imports; none of them has methods. A log response wraps an array of Datum
' entries, each carrying an array of ClienteAudit records, while the user-log and user-list
' responses carry User objects instead. Option Compare Text makes every string comparison in this
' module case-insensitive, so Equals-style checks with "=" on these string fields ignore case.
Option Compare Text
Imports System
Imports System.Management
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Web.HttpUtility
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Partial Module Module1

    Partial Public Class ClienteAudit
        ''' <summary>
        ''' Debts, payment dates and credit figures are all kept as String, so any calculation must
        ''' parse them first, and empty or malformed text has to be handled where they are parsed.
        ''' </summary>
        Public Property DeudaMaxBoleta() As String
        Public Property DeudaMaxLibreta() As String
        Public Property FechPago1() As String
        Public Property FechPago2() As String
        Public Property NroCorr() As String
        Public Property Comuna() As String
        Public Property Giro() As String
        Public Property CreditoFactura() As String
        Public Property CreditoUsado() As String
        Public Property Estado() As String
    End Class

    ''' <summary>
    ''' Holds only an identifier and a name pair, with no audit fields.
    ''' </summary>
    Public Class ClienteBq
        Public Property RUT() As String
        Public Property Nombre() As String
    End Class

    ''' <summary>
    ''' One audit log entry: when, what kind, and which login made it, plus the client records it
    ''' affected.
    ''' </summary>
    Public Class Datum
        Property fecha() As String
        Property Tipo() As String
        Property LoginUser() As String
        Property Data() As ClienteAudit()
    End Class

    ''' <summary>
    ''' Same shape as Datum, but its Data array holds User records, so user-change logs deserialize
    ''' to typed objects.
    ''' </summary>
    Public Class DatumUser
        Property fecha() As String
        Property Tipo() As String
        Property LoginUser() As String
        Property Data() As User()
    End Class


    ''' <summary>
    ''' Response envelope for user logs, where status and status_message report the call's outcome
    ''' and data holds the entries.
    ''' </summary>
    Public Class ApiResponseLogUser

        'la idea es que deserialice como una lista de objetos no a una lista de tablas

        Public Property status As Integer
        Public Property status_message As String
        Public Property data As DatumUser()

    End Class


    ''' <summary>
    ''' Response envelope for client audit logs, built the same way as ApiResponseLogUser.
    ''' </summary>
    Public Class ApiResponseLog
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As Datum()
    End Class

    Public Class ApiResponseUsers
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of User)
    End Class

    ''' <summary>
    ''' AutorizaDcto is an Integer while the other Autoriza flags are String, so its JSON value must
    ''' convert to a number or deserialization fails.
    ''' </summary>
    Public Class User
        Public Property Login As String
        Public Property Nombre As String
        Public Property Correo As String
        Public Property IdCompany As Integer
        Public Property IdNivel As Integer
        Public Property NombreNivel As String
        Public Property NombreCompany As String

        Public Property password As String
        Public Property AutorizaDcto As Integer
        Public Property AutorizaDev As String
        Public Property AutorizaArqueo As String
        Public Property AutorizaCompra As String
        Public Property AutorizaDvta As String
    End Class

    'este es un objeto para guardar el detalle de transacciones en tabla txMovCajaB
    'y que se calcula al momento de hacer el cierre dfe cajaD
    Public Class txMovCajaB
        Public Property Tx() As String
        Public Property Estacion() As String
        Public Property IdEstacion() As String 'usado para calcular los P1....P4
        Public Property IdTipotx() As String
        Public Property Idtx() As String
        Public Property Fecha() As String
        ''' <summary>
        ''' Every money column is a String, so totals must be parsed before they are added.
        ''' </summary>
        Public Property Total() As String
        Public Property Contado() As String
        Public Property Credito() As String
        Public Property Efectivo() As String
        Public Property Tarjetas() As String
        Public Property Cheques() As String
        Public Property Tipo01() As String
        Public Property Tipo02() As String
        Public Property Tipo03() As String
        Public Property Tipo04() As String
        Public Property UserName() As String
        Public Property IdResponsable() As String
        Public Property NomBeneficiario() As String

    End Class

    'este es el objeto que se uscado para calcular la estacion de PVC al dia
    Public Class txMovCajaC
        ''' <summary>
        ''' One row per week, bounded by DESDE and HASTA, with flow and inventory totals as strings.
        ''' </summary>
        Public Property semana() As String
        Public Property DESDE() As String
        Public Property HASTA() As String
        Public Property ENTRADAS() As String
        Public Property SALIDAS() As String
        Public Property COMPRAS() As String
        Public Property VENTAS() As String
        Public Property INVCOSTO() As String
        Public Property INVPVP() As String
    End Class

    Partial Public Class txMovCajaCMes
        ''' <summary>
        ''' Monthly counterpart of txMovCajaC, which has no VENTAS or inventory columns.
        ''' </summary>
        Public Property Mes() As String
        Public Property DESDE() As String
        Public Property HASTA() As String
        Public Property ENTRADAS() As String
        Public Property SALIDAS() As String
        Public Property COMPRAS() As String
    End Class

End Module
