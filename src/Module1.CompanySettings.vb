' Declares plain data classes whose property names match API payload fields: a company settings
' record, response envelopes that pair an integer status and a message with a data payload, two
' transaction shapes and a client audit record. The classes hold no logic, so any parsing or
' validation happens wherever they are used. Option Compare Text makes string comparisons written
' in this file ignore case.
Option Compare Text

Partial Module Module1


#Region "API Classes"
    Partial Public Class Company
        ''' <summary>
        ''' Every setting is typed String, so numeric factors and on/off flags arrive as text and
        ''' must be converted by the code that reads them; a field absent from the payload stays
        ''' Nothing.
        ''' </summary>
        Public Property FactorDolarZelle As String
        Public Property CD As String
        Public Property LitEfectivo As String
        Public Property LitTarjeta As String
        Public Property LitCheque As String
        Public Property LitO01 As String
        Public Property LitO02 As String
        Public Property LitO03 As String
        Public Property LitO04 As String
        Public Property txVenta As String
        Public Property FormatoFactura As String
        Public Property FormatoPresupuesto As String
        Public Property ModificaPrecio As String
        Public Property impboletafactura As String
        Public Property impmeson As String
        Public Property FormatoBoleta As String
        Public Property numcaja As String
        Public Property CajaActual As String
        Public Property MonedaP As String
        Public Property MonedaS As String
        Public Property Moneda3 As String
        Public Property Moneda4 As String
        Public Property FormatoNECJA As String
        Public Property impmovcaja As String
        Public Property impinventario As String
        Public Property checkventanega As String
    End Class

    ''' <summary>
    ''' data is a list, so a response may carry zero, one or several Company records, and callers
    ''' should handle an empty or Nothing list before indexing it.
    ''' </summary>
    Public Class ApiResponseCompany
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of Company)
    End Class

    ''' <summary>
    ''' Unlike the other wrappers, this one has no status or message, only the list of Comandasdet
    ''' items.
    ''' </summary>
    Public Class ListaComandas
        Public Property data As List(Of Comandasdet)
    End Class

    ''' <summary>
    ''' data is typed Object, so its shape depends on the call and the consumer must cast or convert
    ''' it before use.
    ''' </summary>
    Public Class ApiResponse
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As Object
    End Class

    Public Class ApiResponseImprime
        Public Property status As Integer
        Public Property status_message As String
        Public Property data As List(Of TxImprime)
    End Class

    ''' <summary>
    ''' All fields here are strings, including amounts, counts and ids, whereas TxImprime types its
    ''' ids as Integer.
    ''' </summary>
    Public Class TxImprime2
        Public Property IdCompany As String
        Public Property Idtipotx As String
        Public Property Idtx As String
        Public Property Fectxserver As String
        Public Property Fectxclient As String
        Public Property IdUser As String
        Public Property IdUserAutDcto As String
        Public Property SubTotal As String
        Public Property Dcto As String
        Public Property Total As String
        Public Property Costo As String
        Public Property Margen As String
        Public Property DctoAplicado As String
        Public Property MargenDcto As String
        Public Property Items As String
        Public Property IdEstacion As String
        Public Property Contado As String
        Public Property Credito As String
        Public Property Cobrado As String
        Public Property IdtipotxPadre As String
        Public Property IdtxPadre As String
        Public Property IdEstacionPadre As String
        Public Property IdCompanyUserAutDcto As String
        Public Property IdCompanyUser As String
        Public Property IdAlmO As String
        Public Property IdAlmD As String
        Public Property motivo As String
        Public Property DAmpliado As String
        Public Property IdBen As String
        Public Property Referencia As String
        Public Property IdBarcode As String
        Public Property Estado As String
    End Class

    ''' <summary>
    ''' Carries only integer company, type and transaction ids plus the station as text, and is the
    ''' element type returned in ApiResponseImprime.data.
    ''' </summary>
    Public Class TxImprime
        Public Property IdCompany As Integer
        Public Property Idtipotx As Integer
        Public Property Idtx As Integer
        Public Property IdEstacion As String
    End Class

    Partial Public Class ClienteAudit
        ''' <summary>
        ''' Client fields, including credit type and status, are all kept as text.
        ''' </summary>
        Public Property IdCompany As String
        Public Property RUT As String
        Public Property CodIntDeudor As String
        Public Property codBarra As String
        Public Property Nombre As String
        Public Property Fono As String
        Public Property Direccion As String
        Public Property TipoCredito As String
        Public Property EstadoCredito As String
    End Class
#End Region 'API Classes

End Module
