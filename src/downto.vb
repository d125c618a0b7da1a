''' <summary>
''' Close prompt: the radio pair mirrors the downto setting, OK either hides Form1 to the tray or
''' ends the process, and the other button only closes the prompt.
''' </summary>
Public Class downto

    Private Sub downto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RadioButton1.Checked = My.Settings.downto
        RadioButton2.Checked = Not My.Settings.downto
    End Sub

    '确定：按所选方式关闭主窗口
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        If RadioButton1.Checked Then
            Form1.Visible = False
            Form1.SetProcessWorkingSetSize()
        Else
            ' End stops the process without disposing anything, so the tray icon is removed first.
            Form1.NotifyIcon1.Dispose()
            End
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
