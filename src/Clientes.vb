Public Class Clientes
    Inherits System.Windows.Forms.Form
End Class
