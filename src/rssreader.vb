' Declares three user32 functions that get, replace and redraw a window's menu bar by window
' handle.
Imports mshtml
Imports System.Reflection
Imports SHDocVw
Public Module rssreader
    ''' <summary>
    ''' Call this after SetMenu so the window repaints its new menu bar.
    ''' </summary>
    Public Declare Function DrawMenuBar Lib "user32" (ByVal hwnd As IntPtr) As Integer
    Public Declare Function GetMenu Lib "user32" (ByVal hwnd As IntPtr) As IntPtr
    Public Declare Function SetMenu Lib "user32" (ByVal hwnd As IntPtr, ByVal hMenu As IntPtr) As Integer


End Module
