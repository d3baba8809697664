' Describes a transaction as a header type and a line-item type, both plain string property bags
' with no logic. Both begin with the same identifying fields (IdCompany, IdEstacion, Idtipotx,
' Idtx, Fectxclient, IdUser, IdUserAutDcto), so a line item can be tied to its header by matching
' those values.
Option Compare Text

''' <summary>
''' Header record; every amount, margin and tax figure is text, so numeric checks or totals need
''' parsing first.
''' </summary>
Public Class txC
    Public Property IdCompany As String
    Public Property IdEstacion As String
    Public Property Idtipotx As String
    Public Property Idtx As String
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
    Public Property Contado As String
    Public Property Credito As String
    Public Property Cobrado As String
    Public Property AutDctoIdCompany As String
    Public Property AutDctoLogin As String
    Public Property IdCompanyUser As String
    ''' <summary>
    ''' These three fields repeat the Idtipotx, Idtx and IdEstacion key, letting a header refer to
    ''' another transaction.
    ''' </summary>
    Public Property IdtipotxPadre As String
    Public Property IdtxPadre As String
    Public Property IdEstacionPadre As String
    Public Property IdAlmO As String
    Public Property IdAlmD As String
    Public Property motivo As String
    Public Property DAmpliado As String
    Public Property IdBen As String
    Public Property Referencia As String
    Public Property excento As String
    Public Property imponible As String
    Public Property impuesto As String
    Public Property totalimp As String
    Public Property UserVendedor As String
    Public Property tasa As String
End Class
''' <summary>
''' Line-item record; Total is stored apart from Precio, Cant and Dcto, and nothing here derives one
''' from the others.
''' </summary>
Public Class txD
    Public Property IdCompany As String
    Public Property IdEstacion As String
    Public Property Idtipotx As String
    Public Property Idtx As String
    Public Property Fectxclient As String
    Public Property IdUser As String
    Public Property IdUserAutDcto As String
    Public Property CodIdBasico As String
    Public Property Precio As String
    Public Property Dcto As String
    Public Property Costo As String
    Public Property Cant As String
    Public Property Total As String
    Public Property Producto As String
    Public Property Seriales As String

End Class
