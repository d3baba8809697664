' Declares simple record classes nested in Module1, each holding one row's fields as
' auto-implemented String properties with no logic or validation. Since every property is String,
' prices, quantities and flags such as escompuesto stay text here, and any arithmetic or
' comparison depends on the reading code parsing them. No class references another, so they share
' no state and need no call order.
Partial Module Module1

''' <summary>
''' ProveedorB below has the same three properties but is a separate type, so an instance of one
''' cannot be assigned to the other.
''' </summary>
Public Class ClientesB
    Public Property RUT As String
    Public Property Nombre As String
    Public Property Direccion As String
    
End Class
Public Class UbicacionesB
    Public Property IdUbi As String
    Public Property Nombre As String
End Class
''' <summary>
''' Same fields as AlmacenB further down, yet still a distinct type.
''' </summary>
Public Class AlmacenesB
    Public Property IdAlm As String
    Public Property Nombre As String
End Class
''' <summary>
''' Price and quantity values such as "1500" are stored as text, so callers must convert them before
''' summing or comparing.
''' </summary>
Public Class ProductosB
    ''' <summary>
    ''' The empty parentheses after a property name change nothing in Visual Basic; Id() is an
    ''' ordinary parameterless property.
    ''' </summary>
    Public Property Id() As String
    Public Property CodigoInterno() As String
    Public Property Producto() As String
    Public Property CodigoBarra() As String
    Public Property PrecioBruto() As String
    Public Property PrecioMoneda2() As String
    Public Property Cantidad() As String
    Public Property Medida() As String
    Public Property PrecioMin() As String
    Public Property PrecioMinMoneda2() As String
    Public Property CantMin() As String
    Public Property UnidadP1() As String
    Public Property CantP1() As String
    Public Property escompuesto() As String
End Class
''' <summary>
''' Repeats the first five ProductosB properties and adds Serial, but does not inherit from
''' ProductosB.
''' </summary>
Public Class ProductosBS
    Public Property Id() As String
    Public Property CodigoInterno() As String
    Public Property Producto() As String
    Public Property CodigoBarra() As String
    Public Property PrecioBruto() As String
    
    Public Property Serial() As String
End Class
Public Class ProductosOfertasB
    Public Property item() As String
    Public Property CodIdBasico() As String
    Public Property Descripcion() As String
    Public Property Costo() As String
    Public Property Margen() As String
    Public Property PrecioVenta() As String
    Public Property PVC() As String
End Class
Public Class ProductosPreciosB
    Public Property Codidbasico() As String
    Public Property Producto() As String
    Public Property costo() As String
    Public Property Margen() As String
    Public Property PrecioVenta() As String
    Public Property MC() As String
    Public Property PVC() As String
End Class
Public Class ProductosCaja
    Public Property CodBarra() As String
    Public Property CodIdBasico() As String
    Public Property CodIdAmpliado() As String
    Public Property Descripcion() As String
    Public Property PrecioVenta() As String
    Public Property Exist() As String
End Class
Public Class ItemsCajaB
    Public Property Id() As String
    Public Property Producto() As String
    Public Property Precio() As String
    Public Property Dcto() As String
    Public Property Cant() As String
    ''' <summary>
    ''' Total is stored, not computed from Precio, Dcto and Cant, so nothing here keeps it
    ''' consistent with them.
    ''' </summary>
    Public Property Total() As String
    Public Property Stock() As String
End Class
Public Class ProveedorB
    Public Property RUT As String
    Public Property Nombre As String
    Public Property Direccion As String
End Class
Public Class EstacionB
    Public Property Token As String
    Public Property Etiqueta As String
    Public Property TipoEstName As String
End Class
Public Class AlmacenB
    Public Property IdAlm As String
    Public Property Nombre As String
End Class
''' <summary>
''' FamiliasB, ImpuestosB and MarcasB each carry the same Id and Nombre pair.
''' </summary>
Public Class FamiliasB
    Public Property Id As String
    Public Property Nombre As String
End Class
Public Class ImpuestosB
    Public Property Id As String
    Public Property Nombre As String
End Class
Public Class MarcasB
    Public Property Id As String
    Public Property Nombre As String
End Class
Public Class UsuariosB
    Public Property Login As String
    Public Property Nombre As String
    Public Property Nivel As String
End Class

End Module
