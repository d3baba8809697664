Public Class EtqCompras
    Inherits System.Windows.Forms.Form
End Class
