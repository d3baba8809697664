' Declares plain record classes whose properties are all auto-implemented Strings, with no
' methods, validation or shared state, so amounts, dates and flags are converted wherever these
' objects are filled or read. Option Compare Text makes the = and Like string comparisons written
' in this file case-insensitive, and it has no effect on other files.
Option Compare Text

Partial Module Module1

    ''' <summary>
    ''' Types declared inside a module are promoted to the enclosing namespace, so these classes can
    ''' be referenced as MelmeTec.PFrecuenteB without naming Module1.
    ''' </summary>
    Public Class PFrecuenteB
        ''' <summary>
        ''' Like every property here, cant is a String, so a count stays text until a caller parses
        ''' it, and empty or non-numeric values are not rejected.
        ''' </summary>
        Public Property CodIdBasico As String
        Public Property Descripcion As String
        Public Property cant As String
    End Class


    ''' <summary>
    ''' Carries the same Idcompany, Idtipotx, Idtx key fields found in TXcB, and Minutos, Items and
    ''' Total are text rather than numbers.
    ''' </summary>
    Public Class PedidosB
        Public Property Idcompany As String
        Public Property Idtipotx As String
        Public Property Idtx As String
        Public Property Idestacion As String
        Public Property fecha As String
        Public Property Minutos As String
        Public Property Estacion As String
        Public Property IdUser As String
        Public Property Items As String
        Public Property Total As String
        Public Property IdBarcode As String
    End Class


    ''' <summary>
    ''' IdtipotxPadre, IdtxPadre and IdEstacionPadre repeat the Idtipotx, Idtx and IdEstacion set,
    ''' and IdCompanyUser and IdCompanyUserAutDcto pair with IdUser and IdUserAutDcto, giving a
    ''' second group of the same key fields.
    ''' </summary>
    Public Class TXcB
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
        Public Property NombreUserAut As String
        Public Property tasa As String
    End Class

    ''' <summary>
    ''' EsCliente, EsProveedor, EsTrabajador and EsOtro are separate String fields, so nothing here
    ''' prevents several being set at once or limits what text they hold.
    ''' </summary>
    Public Class ClientesT
        Public Property IdCompany As String
        Public Property RUT As String
        Public Property CodIntDeudor As String
        Public Property codBarra As String
        Public Property Nombre As String
        Public Property Fono As String
        Public Property Direccion As String
        Public Property TipoCredito As String
        Public Property EstadoCredito As String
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
        Public Property EsCliente As String
        Public Property EsProveedor As String
        Public Property EsTrabajador As String
        Public Property EsOtro As String
    End Class

    Public Class UbicacionesT
        Public Property IdCompany As String
        Public Property IdUbi As String
        Public Property Nombre As String
        Public Property Descripcion As String
    End Class

    ''' <summary>
    ''' IdUbi has the same name and type as the field in UbicacionesT, and both classes also carry
    ''' IdCompany.
    ''' </summary>
    Public Class AlmacenesT
        Public Property IdCompany As String
        Public Property IdAlm As String
        Public Property Nombre As String
        Public Property IdUbi As String
    End Class

    Partial Public Class FamiliasT
        ''' <summary>
        ''' pathimg is stored as plain text, and no path checking happens in this class.
        ''' </summary>
        Public Property IdCompany As String
        Public Property IdVarios As String
        Public Property TipoItem As String
        Public Property Item As String
        Public Property Valor As String
        Public Property pathimg As String
    End Class




End Module
