' Holds one customer record as plain string properties with no behavior; Option Compare Text makes
' string comparisons written in this file case-insensitive.
Option Compare Text

Public Class MCliente
    Public Property IdCompany As String
    Public Property RUT As String
    Public Property CodIntDeudor As String
    Public Property codBarra As String
    Public Property Nombre As String
    Public Property Fono As String
    Public Property Direccion As String
    Public Property TipoCredito As String
    Public Property EstadoCredito As String
    ''' <summary>
    ''' Debt limits, payment dates and credit amounts are kept as text, so callers must parse them
    ''' before comparing or summing.
    ''' </summary>
    Public Property DeudaMaxBoleta As String
    Public Property DeudaMaxLibreta As String
    Public Property FechPago1 As String
    Public Property FechPago2 As String
    Public Property NroCorr As String
    Public Property Comuna As String
    Public Property Giro As String
    Public Property CreditoFactura As String
    Public Property CreditoUsado As String
    Public Property Estado As String
End Class
