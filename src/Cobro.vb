Public Class Cobro
    Inherits System.Windows.Forms.Form
End Class
