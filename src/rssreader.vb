Imports mshtml
Imports System.Reflection
Imports SHDocVw
Public Module rssreader
    ''' <summary>
    ''' Redraws a window's menu bar, which is needed after its menu is changed.
    ''' </summary>
    Public Declare Function DrawMenuBar Lib "user32" (ByVal hwnd As Long) As Long
    Public Declare Function GetMenu Lib "user32" (ByVal hwnd As Long) As Long
    Public Declare Function SetMenu Lib "user32" (ByVal hwnd As Long, ByVal hMenu As Long) As Long


End Module
