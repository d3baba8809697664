Public Class Autorizar
    Inherits System.Windows.Forms.Form
End Class
