' Declares plain data-carrier classes nested in Module1: an order ticket, an authorized-user
' result, a payment breakdown and a company record. None of them holds logic or shared state, so
' no call order applies. Most values, including money amounts and some ids, are kept as strings,
' so code that does arithmetic or matches ids must convert them first.
Option Compare Text

Partial Module Module1

    Public Class Comandas
        ''' <summary>
        ''' The three ids here are Long, but IdMesa is a String, so not every id in this class is
        ''' numeric.
        ''' </summary>
        Public Property IdCompany As Long
        Public Property IdUbi As Long
        Public Property IdComanda As Long
        Public Property FectxClient As String
        Public Property Estatus As String
        Public Property Comanda As String
        Public Property IdMesa As String
        Public Property NomMesa As String
        Public Property Mesonero As String
        Public Property MesNom As String
        Public Property NomUbi As String
        Public Property AlmacenProduccion As String
        Public Property NomAlmacen As String
        Public Property NombreCliente As String
    End Class

    Public Class UserAutorizado
        Public Property OK As Boolean
        ''' <summary>
        ''' IdCompany is a String here but a Long in Comandas, so matching the two needs a
        ''' conversion.
        ''' </summary>
        Public Property IdCompany As String
        Public Property Login As String
        Public Property Nombre As String
        Public Property Aut As String
    End Class

    Public Class FormaPago
        ''' <summary>
        ''' Every amount in this class is a String, so values such as Efectivo and Vuelto must be
        ''' parsed before they are added or compared numerically.
        ''' </summary>
        Public Property MontoPagar As String
        Public Property Contado As String
        Public Property Credito As String
        Public Property Efectivo As String
        Public Property Vuelto As String
        Public Property Tarjeta As String
        ''' <summary>
        ''' Each payment kind is paired with a property of the same name ending in D, as with Cheque
        ''' and ChequeD or Tipo01 and Tipo01D.
        ''' </summary>
        Public Property TarjetaD As String
        Public Property Cheque As String
        Public Property ChequeD As String
        Public Property Tipo01 As String
        Public Property Tipo01D As String
        Public Property Tipo02 As String
        Public Property Tipo02D As String
        Public Property Tipo03 As String
        Public Property Tipo03D As String
        Public Property Tipo04 As String
        Public Property Tipo04D As String
        Public Property IdResponsable As String
        Public Property Descrip As String
        Public Property Ok As Boolean
        Public Property IdCompanyUser As String
        Public Property Login As String
        Public Property excento As String
        Public Property Imponible As String
        Public Property impuesto As String
        Public Property total As String
        Public Property tx As String
        Public Property tasax As String

    End Class

    Partial Public Class Company
        Public Property Id As String
        Public Property Nombre As String
        Public Property Estado As String
        Public Property fecreg As String
        Public Property feclic As String
        Public Property estacion As String
        Public Property correorep As String
        Public Property token As String
        Public Property comercio As String
        Public Property licnom As String
        Public Property mensaje As String
        ''' <summary>
        ''' The ok flag is a String here, whereas FormaPago and UserAutorizado use a Boolean.
        ''' </summary>
        Public Property ok As String
        Public Property tipest As String
        Public Property AlmacenVentaEstacion As String
        ''' <summary>
        ''' Both dollar factors are strings and must be parsed before they are used as multipliers.
        ''' </summary>
        Public Property FactorDolarCash As String
        Public Property FactorDolarPaypal As String
    End Class

End Module
