Public Class ClsRectangleTests

    <Theory>
    <InlineData(ClsRectangle.Corner.TopLeft Or ClsRectangle.Corner.TopRight)>
    <InlineData(ClsRectangle.Corner.BottomLeft Or ClsRectangle.Corner.BottomRight)>
    Public Sub OnlyTheNamedCornersAreRounded(ByVal corners As ClsRectangle.Corner)
        Dim b As New Bitmap(100, 50)
        Graphics.FromImage(b).FillPath(Brushes.Black, ClsRectangle.RoundedRect(New Rectangle(0, 0, 100, 50), 5, 2, corners))
        ' The outline lies 1 px inside; its outermost pixels are filled in a square corner, empty in a round one.
        Assert.Equal((corners And ClsRectangle.Corner.TopLeft) = 0, b.GetPixel(1, 1).A > 128)
        Assert.Equal((corners And ClsRectangle.Corner.TopRight) = 0, b.GetPixel(98, 1).A > 128)
        Assert.Equal((corners And ClsRectangle.Corner.BottomLeft) = 0, b.GetPixel(1, 48).A > 128)
        Assert.Equal((corners And ClsRectangle.Corner.BottomRight) = 0, b.GetPixel(98, 48).A > 128)
        Assert.Equal(0, b.GetPixel(0, 25).A)
    End Sub
End Class
