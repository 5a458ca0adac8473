' Draws a fixed 1020x660 page mock-up from a set of colours and an optional image, shows it in
' Form1's PB, and can slice it into PNG tiles with template files beside them. Every public
' property setter stores its value and then calls DrawTopImageToBitmap, so the stored OutPutImage
' always reflects the latest settings. OutPut then uses that bitmap. PaintLayover cuts 16 named
' rectangles out of it through ProcessRectangle. ProcessFiles copies the templates into the same
' colour-named folder.
Imports System.Drawing.Drawing2D

Public Class ClsImage
    Inherits Control

    ''' <summary>
    ''' Defaults to the user's Personal (Documents) folder. It is replaced only after OutPut has
    ''' written the slices and templates.
    ''' </summary>
    Public OutPutPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    Dim Border_Color As Color

    Dim Color1 As Color
    Dim Color2 As Color
    Dim BG1 As Color
    Dim BG2 As Color
    Dim IMG As Image
    Dim OutIMG As Drawing.Image
    Dim Rect As Rectangle


    Public Sub DrawTopImageToBitmap()

        ' Outer frame of the mock-up, inset 10 px left and 40 px down inside the 1020x660 canvas.
        Dim MainRect As New Rectangle(10, 40, 1000, 600)
        Dim FinalBitmap As New Bitmap(1020, 660)
        ' Changes only the DPI metadata. The bitmap stays 1020x660 pixels, which is the coordinate
        ' space that PaintLayover's slice rectangles assume.
        FinalBitmap.SetResolution(2400, 3600)
        Dim GFX As Graphics = Graphics.FromImage(FinalBitmap)
        GFX.SmoothingMode = SmoothingMode.HighQuality
        GFX.CompositingMode = Drawing2D.CompositingMode.SourceOver
        GFX.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        GFX.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear

        'BG
        Dim BGBrush As LinearGradientBrush

        Dim BGRect As New Rectangle(0, 240, 1010, 640)
        ' The gradient runs from BG1 at the top of BGRect to BG2 at its bottom.
        BGBrush = New LinearGradientBrush(BGRect, BG1, BG2, LinearGradientMode.Vertical)

        GFX.FillRectangle(BGBrush, 0, 240, 4, 400)

        '-------------------------------------
        Dim BorderPen1 As New Pen(Color.FromArgb(220, Border_Color), 2)

        Dim SideBarRect1 As New Rectangle(10, 184, 250, 432)
        Dim SideBarBrush1 As LinearGradientBrush
        SideBarBrush1 = New LinearGradientBrush(SideBarRect1, Color1, Color2, LinearGradientMode.Horizontal)

        GFX.FillPath(SideBarBrush1, ClsRectangle.RoundedRect(SideBarRect1, 5, 2, ClsRectangle.Corner.None))
        ' Right-hand border of the sidebar at x = 10 + 246 = 256, running down to the status bar
        ' at y = 615.
        GFX.DrawLine(BorderPen1, 10 + 246, 184, 10 + 246, 615)

        ' Drawn after the sidebar so the curve sits on top of it.
        Curve(GFX)

        Dim StatusRect As New Rectangle(10, 615, 1000, 25)
        Dim StatusBrush As New LinearGradientBrush(StatusRect, Color2, Color1, LinearGradientMode.Vertical)

        GFX.FillPath(StatusBrush, ClsRectangle.RoundedRect(StatusRect, 5, 2, ClsRectangle.Corner.BottomLeft Or ClsRectangle.Corner.BottomRight))
        GFX.DrawLine(BorderPen1, 12, 615, 1000 + 8, 615)


        Dim LoginRect As New Rectangle(10 + 2, 160, 1000 - 5, 25)
        Dim LoginBrush As New LinearGradientBrush(LoginRect, Color2, Color1, LinearGradientMode.Vertical)

        Dim OutsideShapeRect As New Rectangle(10, 40, 1000, 222)
        Dim InsideShapeRect As New Rectangle(10, 40, 1000, 122)
        '--------------------------------------
        Dim HeaderBrush As New LinearGradientBrush(OutsideShapeRect, Color2, Color1, LinearGradientMode.Vertical)

        ' The brush spans OutsideShapeRect (222 px tall), but only the upper 122 px are filled.
        ' The header therefore shows just the first part of the Color2-to-Color1 blend.
        GFX.FillPath(HeaderBrush, ClsRectangle.RoundedRect(InsideShapeRect, 5, 2, ClsRectangle.Corner.TopLeft Or ClsRectangle.Corner.TopRight))

        GFX.DrawPath(BorderPen1, ClsRectangle.RoundedRect(MainRect, 5, 2, ClsRectangle.Corner.All))

        GFX.FillRectangle(LoginBrush, LoginRect)
        '\\Draw login border
        GFX.DrawRectangle(BorderPen1, LoginRect)
        If IMG IsNot Nothing Then
            GFX.DrawImage(IMG, Rect)
        End If

        ' GDI objects are released here. FinalBitmap is not disposed, because it becomes
        ' OutPutImage and the displayed image.
        GFX.Dispose()
        BGBrush.Dispose()
        BorderPen1.Dispose()
        SideBarBrush1.Dispose()
        StatusBrush.Dispose()
        LoginBrush.Dispose()
        HeaderBrush.Dispose()
        ' The old image is captured before being replaced. It is disposed only after PB has
        ' switched to the new bitmap, so the display never points at a disposed image.
        Dim OldImage As Drawing.Image = OutPutImage
        OutPutImage = FinalBitmap

        Form1.PB.Image = FinalBitmap
        ' The mock-up this control drew before is shown and sliced no more.
        If OldImage IsNot Nothing Then OldImage.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the S-shaped step used in the login bar. The first arc runs from (620,186) to
    ''' (640,206). The second continues to (660,226). AddLine then joins (660,226) to (1007,226) and
    ''' rises to (1007,186). CloseFigure returns to (620,186).
    ''' </summary>
    Private Sub Curve(ByVal g As Graphics)
        Dim BorderPen1 As New Pen(Color.FromArgb(220, Border_Color), 2)

        '_______________________________________________
        Dim path1 As New GraphicsPath()
        path1.FillMode = FillMode.Winding
        path1.AddArc(600, 186, 40, 40, 270, 90)
        path1.AddArc(640, 186, 40, 40, 180, -90)
        path1.AddLine(1007, 226, 1007, 186)
        ' The outline is stroked while the figure is still open, so no closing edge is drawn along
        ' the top.
        g.DrawPath(BorderPen1, path1)

        ' Close off the ends of the path and fill.
        path1.CloseFigure()


        ' A translucent Color1 wash is laid down first. The gradient below is painted over the
        ' same closed path.
        g.FillPath(New SolidBrush(Color.FromArgb(150, Color1)), path1)
        '_______________________________________________

        '_______________________
        Dim CurveBrush As New LinearGradientBrush(path1.GetBounds(), Color2, Color1, LinearGradientMode.Vertical)
        g.FillPath(CurveBrush, path1)
        CurveBrush.Dispose()
        path1.Dispose()
        BorderPen1.Dispose()
        '___________________________
    End Sub
    ''' <summary>
    ''' Needs a drawn image, which exists only after at least one property setter has run. Otherwise
    ''' it only shows a message. PaintLayover must run before ProcessFiles because it creates the
    ''' Path\&lt;Color1.Name&gt; folder that the copies target.
    ''' </summary>
    Public Sub OutPut(ByVal Path As String)
        If OutPutImage IsNot Nothing Then
            PaintLayover(OutPutImage, Path)
            ProcessFiles(Path)
            OutPutPath = Path
        Else
            MsgBox("no image")
        End If
    End Sub

    ''' <summary>
    ''' Each slice becomes a PNG named after its first argument. Most are 5 px edge caps or 1 px
    ''' wide or tall strips taken from the middle of a bar. HeaderLogo (243 px) and LoginBarCorner
    ''' (the 40x40 curve area) are the exceptions.
    ''' </summary>
    Private Sub PaintLayover(ByVal Orig As Bitmap, ByVal Path As String)
        Dim HeaderLeftRect As New Rectangle(10, 0, 5, 158)
        ProcessRectangle("HeaderLeft", HeaderLeftRect, Orig, Path)
        Dim HeaderLogoRect As New Rectangle(16, 0, 243, 158)
        ProcessRectangle("HeaderLogo", HeaderLogoRect, Orig, Path)
        Dim HeaderRect As New Rectangle(580, 0, 1, 158)
        ProcessRectangle("Header", HeaderRect, Orig, Path)
        Dim HeaderRightRect As New Rectangle(1005, 0, 5, 158)
        ProcessRectangle("HeaderRight", HeaderRightRect, Orig, Path)

        Dim TitleBarLeftRect As New Rectangle(10, 159, 5, 27)
        ProcessRectangle("TitleBarLeft", TitleBarLeftRect, Orig, Path)
        Dim TitleBarRect As New Rectangle(580, 159, 1, 27)
        ProcessRectangle("TitleBar", TitleBarRect, Orig, Path)
        Dim TitleBarRightRect As New Rectangle(1005, 159, 5, 27)
        ProcessRectangle("TitleBarRight", TitleBarRightRect, Orig, Path)

        Dim StatusLeftRect As New Rectangle(10, 614, 5, 25)
        ProcessRectangle("StatusLeft", StatusLeftRect, Orig, Path)
        Dim StatusRect As New Rectangle(580, 614, 1, 25)
        ProcessRectangle("Status", StatusRect, Orig, Path)
        Dim StatusRightRect As New Rectangle(1005, 614, 5, 25)
        ProcessRectangle("StatusRight", StatusRightRect, Orig, Path)

        Dim SideBarRect As New Rectangle(10, 200, 248, 1)
        ProcessRectangle("SideBar", SideBarRect, Orig, Path)
        Dim SideBarRightRect As New Rectangle(1005, 200, 5, 1)
        ProcessRectangle("SideBarRight", SideBarRightRect, Orig, Path)

        Dim LoginBarRect As New Rectangle(800, 187, 1, 40)
        ProcessRectangle("LoginBar", LoginBarRect, Orig, Path)
        Dim LoginBarCorner As New Rectangle(620, 187, 40, 40)
        ProcessRectangle("LoginBarCorner", LoginBarCorner, Orig, Path)
        Dim LoginBarRightRect As New Rectangle(1005, 180, 5, 1)
        ProcessRectangle("LoginBarRight", LoginBarRightRect, Orig, Path)

        Dim BGRect As New Rectangle(1, 220, 1, 300)
        ProcessRectangle("BG", BGRect, Orig, Path)
    End Sub

    ''' <summary>
    ''' Copies pixels one by one from Orig, offset by r's position. For HeaderRight (1005,0,5,158),
    ''' target x 0..4 reads source x 1005..1009. A rectangle reaching outside the 1020x660 source
    ''' makes GetPixel throw.
    ''' </summary>
    Private Sub ProcessRectangle(ByVal Name As String, ByVal r As Rectangle, ByVal Orig As Bitmap, ByVal path As String)
        Dim FinalBitmap As New Bitmap(r.Width, r.Height)
        FinalBitmap.SetResolution(600, 800)
        Dim GFX As Graphics = Graphics.FromImage(FinalBitmap)
        GFX.SmoothingMode = SmoothingMode.HighQuality
        GFX.CompositingMode = Drawing2D.CompositingMode.SourceOver
        GFX.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        GFX.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear

        GFX.FillRectangle(Brushes.White, r)

        For x As Integer = 0 To r.Width - 1
            For y As Integer = 0 To r.Height - 1
                FinalBitmap.SetPixel(x, y, Orig.GetPixel(r.X + x, r.Y + y))
            Next
        Next
        ' Folders are keyed on Color1.Name, which is a known colour name or else its hex ARGB
        ' text. Changing FirstColor therefore writes to a different folder.
        If System.IO.Directory.Exists(path + "\" + Color1.Name + "\Images\") = False Then
            System.IO.Directory.CreateDirectory(path + "\" + Color1.Name + "\Images\")
        End If
        ' Saving with the same name again overwrites the earlier slice.
        FinalBitmap.Save(IO.Path.Combine(path, Color1.Name, "Images", Name + ".png"), Imaging.ImageFormat.Png)
        GFX.Dispose()
        FinalBitmap.Dispose()
    End Sub

    ''' <summary>
    ''' Each template is copied only when it exists next to the executable, and an existing copy is
    ''' overwritten. The CSS template is renamed to &lt;Color1.Name&gt;.css.
    ''' </summary>
    Private Sub ProcessFiles(ByVal Path As String)
        If IO.File.Exists(Application.StartupPath & "\Table Template.txt") Then
            IO.File.Copy(Application.StartupPath & "\Table Template.txt", Path & "\" + Color1.Name + "\Table Template.txt", True)
        End If

        If IO.File.Exists(Application.StartupPath & "\Template.css") Then
            IO.File.Copy(Application.StartupPath & "\Template.css", Path & "\" + Color1.Name + "\" + Color1.Name + ".css", True)
        End If
    End Sub

    Public Property BorderColor() As Color
        Get
            Return Border_Color
        End Get
        Set(ByVal Value As Color)
            Border_Color = Value
            ' Every colour, image and location setter redraws at once. Setting several properties
            ' in a row redraws once per assignment.
            DrawTopImageToBitmap()
        End Set
    End Property
    Public Property FirstColor() As Color
        Get
            Return Color1
        End Get
        Set(ByVal Value As Color)
            Color1 = Value
            DrawTopImageToBitmap()
        End Set
    End Property

    Public Property SecondColor() As Color
        Get
            Return Color2
        End Get
        Set(ByVal Value As Color)
            Color2 = Value
            DrawTopImageToBitmap()
        End Set
    End Property

    Public Property BackgroundTopColor() As Color
        Get
            Return BG1
        End Get
        Set(ByVal Value As Color)
            BG1 = Value
            DrawTopImageToBitmap()
        End Set
    End Property

    Public Property BackgroundBottomColor() As Color
        Get
            Return BG2
        End Get
        Set(ByVal Value As Color)
            BG2 = Value
            DrawTopImageToBitmap()
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return IMG
        End Get
        Set(ByVal Value As Image)
            IMG = Value
            DrawTopImageToBitmap()
        End Set
    End Property

    Public Property ImageLocation() As Rectangle
        Get
            Return Rect
        End Get
        Set(ByVal Value As Rectangle)
            Rect = Value
            DrawTopImageToBitmap()
        End Set
    End Property

    ''' <summary>
    ''' Holds the latest rendered bitmap. OutPut passes it to PaintLayover as a Bitmap, which works
    ''' because DrawTopImageToBitmap always stores a Bitmap here.
    ''' </summary>
    Private Property OutPutImage() As Drawing.Image
        Get
            Return OutIMG
        End Get
        Set(ByVal Value As Drawing.Image)
            OutIMG = Value
        End Set
    End Property

End Class
