''' <summary>
''' Adds no members here; the tests open it as a browser window.
''' </summary>
Public Class browser

End Class
