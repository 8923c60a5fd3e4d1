' Shows a text message, or the contents of a .txt or .rtf file, in a rich text box and brings the
' window to the front. Close only hides the form, so the same instance is reused for later
' messages.
Imports System.IO

Public Class FormNotepad
    Public Sub DisplayMessageFile(msgFile As String)
        SetMessageFromFile(msgFile)
        Show()
        BringToFront()
    End Sub

    Public Sub DisplayMessage(msgString As String)
        SetMessage(msgString)
        Show()
        BringToFront()
    End Sub

    Public Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Hide()
    End Sub

    Public Sub SetMessage(msgString As String)
        RichTextBox_Message.Text = msgString
    End Sub

    Public Sub SetMessageFromFile(msgFile As String)
        Try
            ' LCase makes the extension check case-insensitive. Files with any other extension
            ' leave the previous text in place. On any failure the exception message is shown as
            ' the text instead.
            Dim fileExt As String = LCase(GetFileExtension(msgFile))

            If fileExt = "txt" Then
                Dim message = My.Computer.FileSystem.ReadAllText(msgFile)
                SetMessage(message)
            ElseIf fileExt = "rtf" Then
                ' FileShare.ReadWrite lets the RTF load even while another process has the file
                ' open for writing.
                Using fsRead As New FileStream(msgFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    RichTextBox_Message.LoadFile(fsRead, RichTextBoxStreamType.RichText)
                End Using
            End If

        Catch ex As Exception
            SetMessage(ex.Message)
        End Try
    End Sub

    Private Sub FormNotepad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

End Class
