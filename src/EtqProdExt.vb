Public Class EtqProdExt
    Inherits System.Windows.Forms.Form
End Class
