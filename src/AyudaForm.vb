''' <summary>
''' Declares a form class that adds no members or handlers of its own.
''' </summary>
Public Class AyudaForm

End Class
