Imports System.Drawing.Drawing2D

Namespace Functionality
    Module FGraphics
        ''' <summary>
        ''' Fills aWidth x aHeight with the middle of the image, scaled by its shorter side; throws when the image is smaller.
        ''' </summary>
        Friend Function ScaleImageToSize(ByVal aImage As Image, ByVal aWidth As Integer, ByVal aHeight As Integer) As Image
            If aImage.Width < aWidth OrElse aImage.Height < aHeight Then Throw New ArgumentException("Image is too small")
            Dim s As Double = Math.Max(aWidth / aImage.Width, aHeight / aImage.Height)
            Dim w As Integer = CInt(aImage.Width * s), h As Integer = CInt(aImage.Height * s)
            Dim b As New Bitmap(aWidth, aHeight)
            Using g As Graphics = Graphics.FromImage(b)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.DrawImage(aImage, (aWidth - w) \ 2, (aHeight - h) \ 2, w, h)
            End Using
            Return b
        End Function

        Friend Function ResizeImage(ByVal aImage As Image, ByVal aWidth As Integer, ByVal aHeight As Integer) As Image
            Dim b As New Bitmap(aWidth, aHeight)
            Using g As Graphics = Graphics.FromImage(b)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.DrawImage(aImage, 0, 0, aWidth, aHeight)
            End Using
            Return b
        End Function

        ''' <summary>
        ''' Draws the control (a form that need not be shown) into a bitmap.
        ''' </summary>
        Friend Function ScreenCaptureForm(ByVal aControl As Control) As Image
            Dim b As New Bitmap(Math.Max(aControl.Width, 1), Math.Max(aControl.Height, 1))
            aControl.DrawToBitmap(b, New Rectangle(Point.Empty, b.Size))
            Return b
        End Function
    End Module
End Namespace
