''' <summary>
''' Declares a class whose body here adds no fields, methods or behavior.
''' </summary>
Public Class Form11

End Class
