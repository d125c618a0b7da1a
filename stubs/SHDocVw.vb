' Stand-in for SHDocVw, the Internet Explorer control's COM interop library, which is Windows-only
' and can't be had here. It holds only what Form1 uses of the control's ActiveX instance: the
' interface SHDocVw.WebBrowser with RegisterAsBrowser and the five events that Form1_Load hooks.
' Nothing implements it here (there is no COM), so WebBrowser.ActiveXInstance never yields one.
Namespace Global.SHDocVw
    Public Interface WebBrowser
        Property RegisterAsBrowser() As Boolean
        Event NewWindow2(ByRef ppDisp As Object, ByRef Cancel As Boolean)
        Event WindowClosing(ByVal IsChildWindow As Boolean, ByRef Cancel As Boolean)
        Event StatusTextChange(ByVal Text As String)
        Event DownloadBegin()
        Event DownloadComplete()
    End Interface
End Namespace
