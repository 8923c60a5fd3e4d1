''' <summary>
''' A dialog that collects FTP host, folder, user name and password for downloading one mod. ShowMe
''' prefills the boxes from the shared fields on Form1. On OK those fields are overwritten,
''' normalized and saved, and the download is started. setModName should be called before ShowMe,
''' because MOD_NAME feeds both the header text and the DownloadMod call.
''' </summary>
Public Class FormFtpLogin

    Private MOD_NAME As String = ""

    Public Sub setModName(modName As String)
        MOD_NAME = modName
        Me.LabelHeader.Text = My.Resources.Strings.DownloadMod_ask1 & " " & MOD_NAME & " " & My.Resources.Strings.DownloadMod_ask2 & " " & My.Resources.Strings.DownloadMod_ask3
    End Sub

    Public Sub ShowMe()
        TextBoxHost.Text = Form1.ftpHost
        TextBoxFolder.Text = Form1.ftpFolder
        TextBoxUser.Text = Form1.ftpUser
        TextBoxPw.Text = Form1.ftpPw

        Me.Show()
    End Sub

    Public Sub HideMe()
        Me.Hide()
    End Sub

    Private Sub TextBoxUser_TextChanged(sender As Object, e As EventArgs) Handles TextBoxUser.TextChanged

    End Sub

    Private Sub LabelUser_Click(sender As Object, e As EventArgs) Handles LabelUser.Click

    End Sub

    Private Sub FormFtpLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        ' Every box must be non-empty. Otherwise the user sees an error, and the dialog stays open
        ' with Form1's values unchanged.
        If TextBoxHost.Text.Length = 0 Or TextBoxFolder.Text.Length = 0 Or TextBoxUser.Text.Length = 0 Or TextBoxPw.Text.Length = 0 Then
            MessageBox.Show(My.Resources.Strings.DownloadMod_err_fill_credentials, My.Resources.Strings.DownloadMod_ask_title, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return
        End If

        Form1.ftpHost = TextBoxHost.Text
        Form1.ftpFolder = TextBoxFolder.Text
        Form1.ftpUser = TextBoxUser.Text
        Form1.ftpPw = TextBoxPw.Text

        ' The host always ends up with one trailing slash, and the folder loses at most one. For
        ' example, "mods/" becomes "mods", while "mods//" becomes "mods/".
        If Not Form1.ftpHost.EndsWith("/") Then
            Form1.ftpHost += "/"
        End If

        If Form1.ftpFolder.EndsWith("/") Then
            Form1.ftpFolder = Form1.ftpFolder.Substring(0, Form1.ftpFolder.Length - 1)
        End If

        ' Settings are saved with the normalized values before the download begins.
        Form1.Save_Settings()

        Form1.DownloadMod(MOD_NAME)

        Me.Hide()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Form1.OpenHelpFile()
    End Sub
End Class
