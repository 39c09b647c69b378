Namespace ScreenShot
    ''' <summary>
    ''' Takes a picture of a window of this program, as it is drawn on screen.
    ''' </summary>
    Public Class ScreenCapture
        Public Function CaptureWindow(handle As IntPtr) As Image
            Dim Ventana As Control = Control.FromHandle(handle)
            Dim Imagen As New Bitmap(Ventana.Width, Ventana.Height)
            Ventana.DrawToBitmap(Imagen, New Rectangle(0, 0, Ventana.Width, Ventana.Height))
            Return Imagen
        End Function
    End Class
End Namespace
