' Runs a chat window that polls a web page every five seconds and after each send, appending only
' lines whose number is higher than any already shown. The user name and channel are copied into
' Form1's fields as they are typed, and sending goes through Form1.SendChatMessage.
' HttpChatRefresh is the one path for both polling and sending, and lastLine is the only state
' that decides which lines are new. Clicking a bracketed name in the chat starts the matching map
' or mod, or opens the FTP login for it.
Imports System.ComponentModel
Imports System.Net
Imports System.IO
Public Class FormChat

    Dim lastMessage As String = ""
    Dim lastMessageTime As Double = 0
    ''' <summary>
    ''' Makes the first timer tick store the current time in lastMessageTime once.
    ''' </summary>
    Private firstTime As Boolean = True
    ' number of the last chat line shown
    Private lastLine As Integer = 0

    Private Async Sub FormChat_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TextBox_user.Text = Form1.ChatUser
        TextBox_channel.Text = Form1.ChatChannel

        ' Start enables the timer after the interval is set, and the first refresh is awaited at
        ' once so the window fills without waiting five seconds.
        Timer_refresh.Enabled = False
        Timer_refresh.Interval = 5000
        Timer_refresh.Start()
        Await HttpChatRefresh(False)

    End Sub

    ''' <summary>
    ''' Stops polling once the form closes.
    ''' </summary>
    Private Sub FormChat_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Timer_refresh.Enabled = False
    End Sub

    Private Async Function HttpChatRefresh(sendMessage As Boolean) As Task
        ' The message is sent before the fetch, so the fetch that follows may already return it.
        If sendMessage Then Form1.SendChatMessage(TextBox_message.Text)
        Try

            Dim request As WebRequest
            Dim response As WebResponse
            Dim dataStream As Stream
            Dim reader As StreamReader

            request = WebRequest.Create("http://chathost.example/GetHttpChat.php") 'Warning: online resources could be diffrent!
            request.Credentials = CredentialCache.DefaultCredentials
            response = Await request.GetResponseAsync()
            dataStream = response.GetResponseStream()
            reader = New StreamReader(dataStream)
            Dim text As String = Await reader.ReadToEndAsync()

            ' Each server line is expected as a number, a bracketed token, then the text; for
            ' "17[ab12]hello" idx is 2, idx2 is 7, the token is "ab12", lineInt is 17 and "hello"
            ' is appended.
            Dim stringSeparators() As String = {Form1.NewLine}
            Dim lineList As String() = text.Split(stringSeparators, StringSplitOptions.None)
            For Each line As String In lineList
                Dim idx As Integer = line.IndexOf("["c)
                ' The search for "]" starts at "[", so a "]" earlier in the line is ignored.
                Dim idx2 As Integer = If(idx = -1, -1, line.IndexOf("]", idx))
                If idx <> -1 AndAlso idx2 <> -1 Then
                    Dim token As String = line.Substring(idx + 1, idx2 - idx - 1)
                    Dim messageBody As String() = line.Split(vbCrLf)
                    Dim message As String = messageBody(0)
                    ' Integer.Parse throws when the text before "[" is not a plain integer.
                    Dim lineInt As Integer = Integer.Parse(message.Substring(0, idx))
                    ' Only lines newer than the last one shown are appended.
                    Dim isNew As Boolean = lastLine < lineInt
                    ' lastLine advances even for lines that are not shown, so a line with the
                    ' "FFFFFFFF" token is never considered again.
                    If lastLine < lineInt Then
                        lastLine = lineInt
                    End If
                    If token <> "FFFFFFFF" AndAlso isNew Then
                        Dim chatLine As String = line.Substring(idx2 + 1)
                        ' Each appended chat line ends with a line feed so the next append starts
                        ' on a new line, which the click handler relies on to find one message per
                        ' line.
                        If Not chatLine.EndsWith(vbLf) Then
                            chatLine = chatLine & vbLf
                        End If
                        RichTextBox_Chat.AppendText(chatLine)
                    End If
                End If
            Next

            reader.Close()
            dataStream.Close()
            response.Close()
        Catch ex As Exception
            ' a chat server that does not answer is retried on the next tick
            LogWriter.WriteDebug("HttpChatRefresh(), ERROR: " & ex.Message)
        End Try
    End Function

    Private Async Sub Timer_refresh_Tick(sender As Object, e As EventArgs) Handles Timer_refresh.Tick

        Dim seconds As Integer = (DateTime.Now - New DateTime(1970, 1, 1)).TotalSeconds

        ' seconds counts from 1970 using local time.
        If firstTime Then
            lastMessageTime = seconds
            firstTime = False
        End If

        Await HttpChatRefresh(False)

    End Sub

    Private Async Sub Button_send_Click(sender As Object, e As EventArgs) Handles Button_send.Click
        ' Setting the box also fires its TextChanged handler, so Form1.ChatUser becomes
        ' "anonymous" before sending.
        If TextBox_user.Text = "" Then
            TextBox_user.Text = "anonymous"
        End If
        Await HttpChatRefresh(True)
    End Sub

    Private Async Sub TextBox_message_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_message.KeyPress
        ' Enter sends the message, and Handled keeps the key from being added to the text box.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            e.KeyChar = ""
            e.Handled = True
            Await HttpChatRefresh(True)
        End If
    End Sub

    Private Sub TextBox_user_TextChanged(sender As Object, e As EventArgs) Handles TextBox_user.TextChanged
        ' Keeps Form1's user name in step with every edit.
        Form1.ChatUser = TextBox_user.Text
    End Sub

    Private Sub TextBox_channel_TextChanged(sender As Object, e As EventArgs) Handles TextBox_channel.TextChanged
        ' Keeps Form1's channel in step with every edit, including the value written back on
        ' Leave.
        Form1.ChatChannel = TextBox_channel.Text
    End Sub

    Private Async Sub TextBox_channel_Leave(sender As Object, e As EventArgs) Handles TextBox_channel.Leave

        ' Val reads the leading number and gives 0 for text without one; "1500" becomes 999 and an
        ' empty box becomes 0.
        Dim channel As Double = Val(TextBox_channel.Text)
        channel = Math.Truncate(Math.Max(0, Math.Min(999, channel)))

        TextBox_channel.Text = channel

    End Sub

    Private Sub TextBox_channel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_channel.KeyPress
        ' Digits and control keys such as Backspace pass; anything else is dropped.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox_message_Enter(sender As Object, e As EventArgs) Handles TextBox_message.Enter
        ' The colour marks the message box while it has focus.
        Me.TextBox_message.BackColor = Color.Azure
    End Sub

    Private Sub TextBox_message_Leave(sender As Object, e As EventArgs) Handles TextBox_message.Leave
        Me.TextBox_message.BackColor = Color.White
    End Sub

    Private Sub RichTextBox_Chat_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox_Chat.TextChanged

    End Sub

    Private Sub RichTextBox_Chat_DoubleClick(sender As Object, e As EventArgs) Handles RichTextBox_Chat.DoubleClick

    End Sub

    Private Sub RichTextBox_Chat_Click(sender As Object, e As EventArgs) Handles RichTextBox_Chat.Click

        ' selectedLineEnd stops one character before the next line, excluding the line break; on
        ' the last line GetFirstCharIndexFromLine returns -1, so the length test below returns
        ' early.
        Dim iLine As Integer = RichTextBox_Chat.GetLineFromCharIndex(RichTextBox_Chat.SelectionStart)
        Dim selectedLineStart As Integer = RichTextBox_Chat.GetFirstCharIndexOfCurrentLine()
        Dim selectedLineEnd As Integer = RichTextBox_Chat.GetFirstCharIndexFromLine(iLine + 1) - 1
        Dim selectedChar As Integer = RichTextBox_Chat.SelectionStart - selectedLineStart

        If (selectedLineEnd - selectedLineStart) <= 0 Then
            Return
        End If

        Dim selectedLine As String = RichTextBox_Chat.Text.Substring(selectedLineStart, selectedLineEnd - selectedLineStart)

        Dim length As Integer = selectedLine.Length - selectedChar

        If length <= 0 Then
            Return
        End If

        ' The three tests require the click to sit inside a bracket pair: no "[" from the click to
        ' the line end, a "]" after it and a "[" before it.
        If InStr(selectedLine.Substring(selectedChar, selectedLine.Length - selectedChar), "[", CompareMethod.Binary) <= 0 Then

            If InStr(selectedLine.Substring(selectedChar, selectedLine.Length - selectedChar), "]", CompareMethod.Binary) > 0 Then
                If InStr(selectedLine.Substring(0, selectedChar), "[", CompareMethod.Binary) > 0 Then
                    ' InStr is 1-based, so nameStart already points just past "[" as a 0-based
                    ' index; for "[abc]" nameStart is 1, nameEnd is 5, and the Substring below
                    ' gives "abc".
                    Dim nameStart As Integer = InStr(selectedLine.Substring(0, selectedLine.Length), "[", CompareMethod.Binary)
                    ' Both bounds come from the first "[" and first "]" of the whole line, not
                    ' from the pair around the click.
                    Dim nameEnd As Integer = InStr(selectedLine.Substring(0, selectedLine.Length), "]", CompareMethod.Binary)

                    Dim mapName As String = selectedLine.Substring(nameStart, nameEnd - nameStart - 1)
                    mapName = mapName.TrimEnd()

                    ' A name that is "." or ".." or holds a character invalid in a file name, such
                    ' as a path separator, is ignored, so it names a single folder under the base
                    ' folders.
                    If Not IsFolderName(mapName) Then
                        Return
                    End If

                    ' The maps archive folder is checked first, then the mods folder; a name in
                    ' neither is treated as missing and passed to the link check and FTP login.
                    If My.Computer.FileSystem.DirectoryExists(Form1.TextBox_MapsArchivie_Folder.Text & mapName) Then
                        Form1.StartCodMod(mapName, True)
                    Else
                        If My.Computer.FileSystem.DirectoryExists(Form1.TextBox_CodMods_Folder.Text & mapName) Then
                            Form1.StartCodMod(mapName, False)
                        Else
                            Form1.CheckForMapLink(mapName)
                            FormFtpLogin.setModName(mapName)
                            FormFtpLogin.ShowMe()
                        End If
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True for an empty string, since it passes every test.
    ''' </summary>
    Private Shared Function IsFolderName(name As String) As Boolean
        Return name <> "." AndAlso name <> ".." AndAlso name.IndexOfAny(Path.GetInvalidFileNameChars()) = -1
    End Function
End Class
