''' <summary>
''' Carries a single count-like value, cant, as text, leaving parsing to callers.
''' </summary>
Public Class Cregistros
    Property cant As String
End Class
