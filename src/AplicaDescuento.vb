Public Class AplicaDescuento
    Inherits System.Windows.Forms.Form
End Class
