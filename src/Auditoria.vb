Public Class Auditoria
    Inherits System.Windows.Forms.Form
End Class
