Imports System.Drawing
Imports System.Drawing.Imaging

''' <summary>Job 15: the FOV window of an ASTAP solution, and the rules of its picture.</summary>
Public Class FovTests
    ''' <summary>
    ''' Emptied and created afresh for each instance; the first test names it as PlateSolvingPath,
    ''' and the picture and the solution are written there.
    ''' </summary>
    Private ReadOnly folder As String = TempDir("fov")

    ''' <summary>A 400x300 photo-like picture: a gradient of greys, written as ImageToSolve.jpg.</summary>
    Private Function WritePicture() As String
        Dim file = Path.Combine(folder, "ImageToSolve.jpg")
        Using bmp As New Bitmap(400, 300)
            For x = 0 To 399
                For y = 0 To 299
                    ' Grey x \ 4 + y \ 6 is at most 99 + 49 = 148, so it fits a byte; the centre
                    ' pixel (200, 150) gets 50 + 25 = 75 before JPEG compression.
                    bmp.SetPixel(x, y, Color.FromArgb(x \ 4 + y \ 6, x \ 4 + y \ 6, x \ 4 + y \ 6))
                Next
            Next
            bmp.Save(file, ImageFormat.Jpeg)
        End Using
        Return file
    End Function

    ''' <summary>"h m s" or "d m s" as a number of hours or degrees, minutes and seconds added.</summary>
    Private Shared Function Sexagesimal(text As String) As Double
        Dim p = text.Split(" "c).Select(Function(v) Double.Parse(v)).ToArray()
        Return p(0) + p(1) / 60 + p(2) / 3600
    End Function

    <Fact>
    Public Sub AnAstapSolutionWithAPictureOpensTheFovWindow()
        Dim f = StartMain(New Dictionary(Of String, Object) From {{"PlateSolvingPath", folder}})
        WritePicture()
        ' The result is not checked: this only gives the program up to 7 seconds to record a solve
        ' time.
        WaitFor(Function() SA.LastSolvedTime <> Nothing, 7)
        File.WriteAllText(Path.Combine(folder, "imagetosolve.ini"), PlateSolvingTests.Astap)
        ' Dated 2 seconds past the later of the last solve time and now, so the solution is newer
        ' than both.
        File.SetLastWriteTime(Path.Combine(folder, "imagetosolve.ini"), If(SA.LastSolvedTime > Now, SA.LastSolvedTime, Now).AddSeconds(2))
        Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of frmFOV)().Any(Function(w) w.Visible), 8))
        Dim fov = Application.OpenForms.OfType(Of frmFOV)().Single(Function(w) w.Visible)

        Assert.Equal(f.Left + f.Width, fov.Left)
        Assert.Equal(New Size(400, 300), fov.PictureBox1.Image.Size)
        Assert.Equal("10.0 deg.", fov.Label6.Text)
        Assert.Equal({"5 35 17", "-6 36 36"}, {fov.TextBox2.Text, fov.TextBox1.Text})

        Raise(fov.PictureBox1, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 0))
        Assert.NotEqual("5 35 17", fov.TextBox2.Text)
        ' Leaving the picture must restore the solution's centre coordinates.
        Raise(fov.PictureBox1, "MouseLeave")
        Assert.Equal({"5 35 17", "-6 36 36"}, {fov.TextBox2.Text, fov.TextBox1.Text})

        Dim before = CType(fov.PictureBox1.Image, Bitmap).GetPixel(200, 150)
        Raise(fov.PictureBox1, "DoubleClick")
        Assert.NotEqual(before, CType(fov.PictureBox1.Image, Bitmap).GetPixel(200, 150))
        Raise(fov.PictureBox1, "DoubleClick")
        Assert.Equal(before, CType(fov.PictureBox1.Image, Bitmap).GetPixel(200, 150))
        ' After two double-clicks on the picture undo each other, a double-click on TextBox4 must
        ' raise the red channel.
        Raise(fov.TextBox4, "DoubleClick")
        Assert.True(CType(fov.PictureBox1.Image, Bitmap).GetPixel(200, 150).R > before.R)

        fov.Width = 700
        Raise(fov, "ResizeEnd")
        ' Widened to 700, the picture keeps its 4:3 shape: 625 * 300 / 400 = 468.75, hence the
        ' range 468 to 469.
        Assert.Equal(625, fov.PictureBox1.Width)
        Assert.InRange(fov.PictureBox1.Height, 468, 469)
    End Sub

    <Fact>
    Public Sub ThePointUnderTheMouseIsTheCentreMovedByTheCDMatrix()
        SA.MyFOV.imgpath = WritePicture()
        SA.MyFOV.ra_rad = CSng(83.82 * SA.DegToRad) : SA.MyFOV.dec_rad = CSng(-5.39 * SA.DegToRad)
        SA.MyFOV.CD1_1 = 0.01 : SA.MyFOV.CD1_2 = 0.005 : SA.MyFOV.CD2_1 = 0.002 : SA.MyFOV.CD2_2 = 0.01
        Dim fov As New frmFOV()
        fov.Show()
        fov.PictureBox1.Size = New Size(400, 300)

        ' 100 pixels right of and 100 above the centre: 1.5 degrees of sky east-west, divided by
        ' cos(-5.39) in RA.
        Raise(fov.PictureBox1, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, 300, 50, 0))
        Assert.Equal({"100", "100"}, {fov.TextBox5.Text, fov.TextBox6.Text})
        ' RA hours times 15 gives degrees: 0.01 * 100 + 0.005 * 100 = 1.5 degrees of sky, and 1.5
        ' / cos(5.39 deg.) = 1.507 added to 83.82 gives 85.327.
        Assert.InRange(Sexagesimal(fov.TextBox2.Text) * 15, 85.32, 85.33)
        Assert.StartsWith("-5 48 ", fov.TextBox1.Text)
        ' The parts are added, so "-5 48 36" is -5 + 0.8 + 0.01 = -4.19, which is -5.39 plus 0.002
        ' * 100 + 0.01 * 100 = 1.2.
        Assert.InRange(Sexagesimal(fov.TextBox1.Text), -4.1905, -4.1895)
        fov.Close()
    End Sub

    <Fact>
    Public Sub ContrastIsClampedAt100AndBrightness50LeavesThePicture()
        Dim fov As New frmFOV()
        Dim dark As New Bitmap(2, 2, PixelFormat.Format32bppArgb)
        dark.SetPixel(0, 0, Color.FromArgb(1, 1, 1))
        ' Each call gets its own copy of dark, so a change to a passed bitmap cannot reach the
        ' next call; contrast 150 must give the same pixel as 100, lifting grey 1 to about 100.
        Dim clamped = fov.IngAC_IMMAGINE_CONTRASTO(New Bitmap(dark), 150).GetPixel(0, 0)
        Assert.Equal(fov.IngAC_IMMAGINE_CONTRASTO(New Bitmap(dark), 100).GetPixel(0, 0), clamped)
        Assert.InRange(CInt(clamped.R), 99, 101)

        Assert.Equal(Color.FromArgb(1, 1, 1).ToArgb(), fov.IngAC_IMMAGINE_LUMINOSITA(New Bitmap(dark), 50).GetPixel(0, 0).ToArgb())
        Assert.Equal(Color.White.ToArgb(), fov.IngAC_IMMAGINE_LUMINOSITA(New Bitmap(dark), 100).GetPixel(0, 0).ToArgb())
    End Sub
End Class
