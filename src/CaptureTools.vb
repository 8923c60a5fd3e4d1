''' <summary>
''' Copies the primary screen into a bitmap, optionally saving it to a file; the form only supplies
''' the Graphics whose resolution the bitmap adopts.
''' </summary>
Module CaptureTools

    Public Sub CaptureScreenToFile(ByVal context As Form, ByVal filename As String)
        Using img As Bitmap = CaptureScreen(context)
            img.Save(filename)
        End Using
    End Sub

    Public Function CaptureScreen(ByVal context As Form) As Bitmap
        Dim formGraphics As Graphics = context.CreateGraphics()
        Dim dimensions As Size
        With Screen.PrimaryScreen.Bounds
            dimensions = New Size(.Width, .Height)
        End With
        Dim bmp As Bitmap = New Bitmap(dimensions.Width, dimensions.Height, formGraphics)
        Dim bmpGraphics As Graphics = Graphics.FromImage(bmp)
        bmpGraphics.CopyFromScreen(0, 0, 0, 0, dimensions)
        bmpGraphics.Dispose()
        formGraphics.Dispose()
        ' The caller owns the returned bitmap; CaptureScreenToFile disposes it via Using.
        Return bmp
    End Function

End Module
