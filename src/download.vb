''' <summary>
''' Adds no members here; the tests expect it visible while a feed loads.
''' </summary>
Public Class download

End Class
