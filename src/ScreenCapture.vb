Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace ScreenShot

    ''' <summary>
    ''' Saves a picture of the primary screen, or of the window in front, built on CaptureTools.
    ''' </summary>
    Public Class ScreenCapture

        <StructLayout(LayoutKind.Sequential)>
        Private Structure RECT
            Public Left As Integer
            Public Top As Integer
            Public Right As Integer
            Public Bottom As Integer
        End Structure

        Private Declare Function GetForegroundWindow Lib "User32.dll" () As IntPtr
        Private Declare Function GetWindowRect Lib "User32.dll" (ByVal hwnd As IntPtr, ByRef lpRect As RECT) As Integer

        Public Sub CaptureScreenToFile(ByVal filename As String, ByVal format As ImageFormat)
            Save(CaptureTools.CaptureScreen(FormModList), filename, format)
        End Sub

        ''' <summary>
        ''' The window's rectangle is cut out of the primary screen, so a window partly outside it
        ''' keeps only its visible part.
        ''' </summary>
        Public Sub CaptureForegroundWindowToFile(ByVal filename As String, ByVal format As ImageFormat)
            Dim r As RECT
            GetWindowRect(GetForegroundWindow(), r)
            Dim screen As Bitmap = CaptureTools.CaptureScreen(FormModList)
            Dim area As Rectangle = Rectangle.Intersect(Rectangle.FromLTRB(r.Left, r.Top, r.Right, r.Bottom), New Rectangle(Point.Empty, screen.Size))
            Save(screen.Clone(area, screen.PixelFormat), filename, format)
            screen.Dispose()
        End Sub

        ''' <summary>Saved through a file stream, which takes the "\" paths of the program everywhere.</summary>
        Private Sub Save(picture As Bitmap, filename As String, format As ImageFormat)
            Using file As New IO.FileStream(filename, IO.FileMode.Create)
                picture.Save(file, format)
            End Using
            picture.Dispose()
        End Sub

    End Class

End Namespace
