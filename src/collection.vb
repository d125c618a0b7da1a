''' <summary>
''' Declares class collection, which adds no members or handlers here.
''' </summary>
Public Class collection

End Class
