Public Class Estaciones
    Inherits System.Windows.Forms.Form
End Class
