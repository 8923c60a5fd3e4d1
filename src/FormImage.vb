''' <summary>
''' Shows an image file in a window sized to the image plus a fixed margin. SetImage loads the file
''' and sizes both the picture box and the form. ShowImage only displays the window when loading
''' succeeded. After that, Resize keeps the picture box matching the form minus the same margins.
''' </summary>
Public Class FormImage

    ''' <summary>
    ''' Set while SetImage changes the sizes, so the Resize handler does not override the picture
    ''' box with values derived from a partly updated form.
    ''' </summary>
    Private loading As Boolean = False

    Public Function SetImage(imageFile As String) As Boolean
        Try
            loading = True

            ' This copy is only read for its size and is then disposed. Image.FromFile takes only
            ' the platform's own separator (Mono's "\" mapping does not reach it).
            Dim tmp_image As Image = Image.FromFile(imageFile.Replace("\"c, IO.Path.DirectorySeparatorChar))

            PictureBox1.Image = Image.FromFile(imageFile.Replace("\"c, IO.Path.DirectorySeparatorChar))
            PictureBox1.Width = tmp_image.Width
            PictureBox1.Height = tmp_image.Height

            ' The 40 and 60 margins match those subtracted in FormImage_Resize. A 200x100 image
            ' gives a 240x160 form, which maps back to 200x100.
            Me.Width = PictureBox1.Width + 40
            Me.Height = PictureBox1.Height + 60

            tmp_image.Dispose()
            tmp_image = Nothing
            loading = False

            Return True
        Catch ex As Exception
            loading = False
            Return False
        End Try
    End Function

    Public Sub ShowImage(imageFile As String)
        If SetImage(imageFile) Then
            Me.Show()
            Me.Activate()
        End If
    End Sub

    Private Sub FormImage_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If loading Then
            Return
        End If

        PictureBox1.Width = Me.Width - 40
        PictureBox1.Height = Me.Height - 60
    End Sub

    Private Sub FormImage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Image.FromFile keeps the file locked until the image is disposed, so closing the form
        ' releases it.
        PictureBox1.Image.Dispose()
        PictureBox1.Image = Nothing
    End Sub
End Class
