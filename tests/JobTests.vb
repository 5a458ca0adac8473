''' <summary>
''' One test a job, through Form1's default instance and the ClsImage that draws into it.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' Each test builds a ClsImage with Themed, sets its properties, then reads Form1's picture-box
    ''' Bitmap through MockUp and checks pixels with AssertNear. Output tests write into a fresh
    ''' random temporary folder through OutputFolder and delete it recursively at the end.
    ''' </summary>
    Private Shared Sub AssertNear(ByVal expected As Color, ByVal actual As Color)
        ' CInt makes the subtraction Integer, because Byte minus Byte would overflow when
        ' negative. Each channel may differ by up to 50: expected red (255,0,0) accepts
        ' (210,30,20) but rejects (200,0,0), since 55 exceeds 50.
        Assert.True(Math.Abs(CInt(expected.R) - actual.R) <= 50 AndAlso Math.Abs(CInt(expected.G) - actual.G) <= 50 _
                    AndAlso Math.Abs(CInt(expected.B) - actual.B) <= 50, "expected " & expected.ToString() & ", got " & actual.ToString())
    End Sub

    Private Shared Function MockUp() As Bitmap
        ' The image is read again on each call, so repeated calls see the latest redraw.
        Return CType(WebTemplate.My.Forms.Form1.PB.Image, Bitmap)
    End Function

    Private Shared Function Themed() As ClsImage
        Dim c As New ClsImage
        c.FirstColor = Color.Red
        c.SecondColor = Color.Blue
        Return c
    End Function

    ' Outputs c into a new temporary folder and returns that folder.
    Private Shared Function OutputFolder(ByVal c As ClsImage) As String
        ' The folder is not created here; the tests expect OutPut to create it with a Red
        ' subfolder.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        c.OutPut(folder)
        Return folder
    End Function

    <Fact>
    Public Sub StartShowsMockUpAndGrid()
        Dim f As Form1 = WebTemplate.My.Forms.Form1
        f.Show()
        ' The mock-up is expected at 1020 by 660 pixels.
        Assert.Equal(New Size(1020, 660), f.PB.Image.Size)
        Assert.IsType(Of ClsImage)(f.PG.SelectedObject)
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), f.Label1.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ColoursRedrawMockUp()
        Dim c As ClsImage = Themed()
        c.BorderColor = Color.Lime
        c.BackgroundTopColor = Color.Red
        c.BackgroundBottomColor = Color.Blue
        Dim b As Bitmap = MockUp()
        AssertNear(Color.Red, b.GetPixel(20, 400))
        AssertNear(Color.Blue, b.GetPixel(500, 50))
        AssertNear(Color.Red, b.GetPixel(500, 637))
        AssertNear(Color.Lime, b.GetPixel(256, 400))
        ' The background strip runs from the top colour down, blending both.
        AssertNear(Color.Red, b.GetPixel(1, 250))
        Dim strip As Color = b.GetPixel(1, 440)
        ' Both channels above 60 means this pixel mixes the top and bottom colours.
        Assert.True(strip.R > 60 AndAlso strip.B > 60, strip.ToString())
    End Sub

    <Fact>
    Public Sub LogoDrawnAtItsLocation()
        Dim c As ClsImage = Themed()
        Dim logo As New Bitmap(8, 8)
        Graphics.FromImage(logo).Clear(Color.Magenta)
        c.Image = logo
        c.ImageLocation = New Rectangle(20, 60, 120, 60)
        ' The logo rectangle spans x 20 to 140 and y 60 to 120, so (80,90) is its centre. The
        ' point (200,50) lies outside it and must still show the second colour.
        AssertNear(Color.Magenta, MockUp().GetPixel(80, 90))
        AssertNear(Color.Blue, MockUp().GetPixel(200, 50))
    End Sub

    <Fact>
    Public Sub OutputWritesSixteenSlices()
        Dim c As ClsImage = Themed()
        Dim folder As String = OutputFolder(c)
        Dim sizes As New Dictionary(Of String, Size) From {
            {"HeaderLeft", New Size(5, 158)}, {"HeaderLogo", New Size(243, 158)}, {"Header", New Size(1, 158)},
            {"HeaderRight", New Size(5, 158)}, {"TitleBarLeft", New Size(5, 27)}, {"TitleBar", New Size(1, 27)},
            {"TitleBarRight", New Size(5, 27)}, {"StatusLeft", New Size(5, 25)}, {"Status", New Size(1, 25)},
            {"StatusRight", New Size(5, 25)}, {"SideBar", New Size(248, 1)}, {"SideBarRight", New Size(5, 1)},
            {"LoginBar", New Size(1, 40)}, {"LoginBarCorner", New Size(40, 40)}, {"LoginBarRight", New Size(5, 1)},
            {"BG", New Size(1, 300)}}
        Dim images As String = Path.Combine(folder, "Red", "Images")
        ' Exactly sixteen files are expected, one for each entry in sizes.
        Assert.Equal(16, Directory.GetFiles(images).Length)
        For Each slice As KeyValuePair(Of String, Size) In sizes
            Using png As New Bitmap(Path.Combine(images, slice.Key & ".png"))
                Assert.Equal(slice.Value, png.Size)
            End Using
        Next
        Using sideBar As New Bitmap(Path.Combine(images, "SideBar.png"))
            ' Exact equality with no tolerance, so the slice must carry the mock-up's pixel
            ' unchanged.
            Assert.Equal(MockUp().GetPixel(20, 200), sideBar.GetPixel(10, 0))
        End Using
        ' Reached only if every assertion passed, so a failing test leaves its folder behind.
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub OutputCopiesTemplateFiles()
        Dim c As ClsImage = Themed()
        Dim folder As String = OutputFolder(c)
        ' The stylesheet is expected to be renamed Red.css, while the table template keeps its
        ' name.
        Assert.Equal(File.ReadAllText(Path.Combine(Application.StartupPath, "Template.css")), File.ReadAllText(Path.Combine(folder, "Red", "Red.css")))
        Assert.Equal(File.ReadAllText(Path.Combine(Application.StartupPath, "Table Template.txt")), File.ReadAllText(Path.Combine(folder, "Red", "Table Template.txt")))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub DirectoryOpensTheFolderLastOutput()
        Dim c As ClsImage = Themed()
        Dim folder As String = OutputFolder(c)
        ' OutPutPath must hold the exact folder last passed to OutPut.
        Assert.Equal(folder, c.OutPutPath)
        Directory.Delete(folder, True)
    End Sub
End Class
