Imports System.Drawing.Drawing2D

''' <summary>
''' Builds the outline of a rectangle whose chosen corners are rounded.
''' </summary>
Public Class ClsRectangle

    <Flags()> _
    Public Enum Corner
        None = 0
        TopLeft = 1
        TopRight = 2
        BottomLeft = 4
        BottomRight = 8
        All = TopLeft Or TopRight Or BottomLeft Or BottomRight
    End Enum

    ''' <summary>
    ''' Returns the outline of r with the given corners rounded by Radius and the others square.
    ''' The outline lies half of PenWidth inside r, so a pen of that width that draws it stays in r.
    ''' </summary>
    Public Shared Function RoundedRect(ByVal r As Rectangle, ByVal Radius As Integer, ByVal PenWidth As Integer, ByVal Corners As Corner) As GraphicsPath
        Dim Inset As Single = PenWidth / 2
        Dim Left As Single = r.Left + Inset
        Dim Top As Single = r.Top + Inset
        Dim Right As Single = r.Right - Inset
        Dim Bottom As Single = r.Bottom - Inset
        Dim D As Single = Radius * 2
        Dim Path As New GraphicsPath()

        If (Corners And Corner.TopLeft) = Corner.TopLeft Then
            Path.AddArc(Left, Top, D, D, 180, 90)
        Else
            Path.AddLine(Left, Top, Left, Top)
        End If
        If (Corners And Corner.TopRight) = Corner.TopRight Then
            Path.AddArc(Right - D, Top, D, D, 270, 90)
        Else
            Path.AddLine(Right, Top, Right, Top)
        End If
        If (Corners And Corner.BottomRight) = Corner.BottomRight Then
            Path.AddArc(Right - D, Bottom - D, D, D, 0, 90)
        Else
            Path.AddLine(Right, Bottom, Right, Bottom)
        End If
        If (Corners And Corner.BottomLeft) = Corner.BottomLeft Then
            Path.AddArc(Left, Bottom - D, D, D, 90, 90)
        Else
            Path.AddLine(Left, Bottom, Left, Bottom)
        End If
        Path.CloseFigure()
        Return Path
    End Function
End Class
