Public Class menuDios
End Class
