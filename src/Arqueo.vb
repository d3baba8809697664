Public Class Arqueo
    Inherits System.Windows.Forms.Form
End Class
