' Declares two plain data-holder classes nested in Module1, made only of auto-implemented String
' properties with no methods, validation or shared state. Every value is held as text, so any
' numeric or yes/no meaning must be parsed by whoever reads it, and an unset property is Nothing
' rather than an empty string. Option Compare Text makes any string comparison written in this
' file case-insensitive.
Option Compare Text

Imports System
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Net.Mail
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Converters
Imports System.Drawing.Printing

Partial Module Module1

#Region "Productos"
    ''' <summary>
    ''' Being nested in a module, the class can be used by its bare name elsewhere in the project.
    ''' It has only the implicit parameterless constructor, so a new instance starts with every
    ''' property Nothing and is filled by setting properties one by one.
    ''' </summary>
    Public Class ProductosTSerial
        Public Property IdCompany As String
        Public Property CodBarra As String
        Public Property CodIdBasico As String
        Public Property CodIdAmpliado As String
        Public Property Descripcion As String
        Public Property Direccion As String
        Public Property Medida As String
        Public Property Impuesto As String
        ''' <summary>
        ''' Amounts like this are strings, so turning them into numbers depends on the culture used
        ''' for parsing, since decimal separators differ between cultures.
        ''' </summary>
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
        Public Property EsCompuesto As String
        Public Property CodIdBasicoPadre As String
        Public Property Cantidad As String
        Public Property Serial As String
        Public Property porimp As String
        Public Property exisalm As String
    End Class
#End Region

#Region "Estaciones"
    Partial Public Class EstacionT
        ''' <summary>
        ''' Partial lets this declaration be merged at compile time with any other declaration of
        ''' EstacionT. As with the class above, these properties default to Nothing until they are
        ''' set.
        ''' </summary>
        Public Property IdCompany As String
        Public Property Nombre As String
        Public Property Estado As String
        Public Property fecreg As String
        Public Property tipoestacion As String
        Public Property Ntipoestacion As String
        Public Property token As String
        Public Property etiqueta As String
        Public Property pentvue As String
        Public Property decautoriza As String
        Public Property balanza As String
        Public Property redondeoxpeso As String
        Public Property abrirgaveta As String
        Public Property tienegaveta As String
        Public Property portgaveta As String
        Public Property activadisplay As String
        Public Property tienedisplay As String
        Public Property puertodisplay As String
        Public Property Momentoabrirgaveta As String
        Public Property cantvalimp As String
        Public Property impboletafactura As String
        Public Property impmeson As String
        Public Property validarcantmaxima As String
        Public Property pantvuelto As String
        Public Property zvisualiza As String
        Public Property stockenventa As String
        Public Property ventaxkilo As String
        Public Property numboleta As String
        Public Property numfactura As String
        Public Property numguia As String
        Public Property numnota As String
        Public Property IdAlmVta As String
        Public Property IdUbi As String
        Public Property impmovcaja As String
        Public Property impinventario As String
        Public Property FactorDolarCash As String
        Public Property FactorDolarPaypal As String
        Public Property FactorDolarZelle As String
        Public Property ModificaPrecio As String
        Public Property numcaja As String
    End Class
#End Region
End Module
