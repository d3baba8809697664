''' <summary>
''' Declares Caja as a Windows Forms form, and the class body adds no members.
''' </summary>
Public Class Caja
    Inherits System.Windows.Forms.Form
End Class
