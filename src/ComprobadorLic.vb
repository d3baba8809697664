Public Class ComprobadorLic
    Inherits System.Windows.Forms.Form
End Class
