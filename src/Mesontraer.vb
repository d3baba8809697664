Public Class Mesontraer
    Inherits System.Windows.Forms.Form
End Class
