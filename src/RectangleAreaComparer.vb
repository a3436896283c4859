''' <summary>
''' Orders rectangles by area, width times height: a 3×4 rectangle (12) sorts before a 2×7 one (14).
''' </summary>
Friend Class RectangleAreaComparer
    Implements IComparer(Of Rectangle)

    Friend Function Compare(ByVal x As Rectangle, ByVal y As Rectangle) As Integer Implements System.Collections.Generic.IComparer(Of System.Drawing.Rectangle).Compare
        Return (x.Width * x.Height).CompareTo(y.Width * y.Height)
    End Function
End Class
