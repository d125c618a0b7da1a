' Stand-in for Windows' rundll32.exe, the host that runs a function that a DLL exports (here
' shell32.dll's Control_RunDLL, which opens a control panel item such as inetcpl.cpl, Internet
' Options). No control panel can be had here: it says which item and page it was asked to open.
Module rundll32
    Sub Main(ByVal args As String())
        Dim cpl As String() = If(args.Length > 1, args(1).Split(","c), New String() {""})
        MsgBox(String.Join(" ", args) & vbCrLf & "控制面板项: " & cpl(0) & vbCrLf & "页: " & cpl(cpl.Length - 1), MsgBoxStyle.Information, "rundll32")
    End Sub
End Module
