Imports CoDWaWModLauncher._Variables
Imports System.Net.Http
Partial Public Class FormChat

    Private Async Sub FormChat_Load(sender As Object, e As EventArgs)
        ' 5000 ms, so one tick every 5 seconds.
        Timer_refresh.Interval = 5000
        Await HttpChatRefresh(False)
    End Sub

    Private Async Sub Button_send_Click(sender As Object, e As EventArgs)
        ' Only the button fills an empty user name; pressing Enter skips this default.
        If TextBox_user.Text = "" Then
            TextBox_user.Text = "anonymous"
        End If
        Await HttpChatRefresh(True)
    End Sub

    Private Async Sub TextBox_message_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = ChrW(13) Then
            ' Marks Enter as handled so the TextBox neither inserts it nor beeps.
            e.Handled = True
            Await HttpChatRefresh(True)
        End If
    End Sub

    Private Async Sub Timer_refresh_Tick(sender As Object, e As EventArgs)
        Await HttpChatRefresh(False)
    End Sub

End Class
