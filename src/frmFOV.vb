''' <summary>
''' Form that shows the field-of-view image whose path and sky position come from SA.MyFOV, scales
''' it to the form's width, and reads out coordinates under the mouse. Mouse movement maps box
''' pixels to image pixels, then through the CD matrix to RA and Dec. Leaving the box puts the field
''' centre back in the readout. Double-clicking the picture switches between a contrast- and
''' brightness-adjusted copy and a fresh reload, tracked by flag. Sizing and mouse code read
''' PictureBox1.Image, so they need the image that Load puts there.
''' </summary>
Public Class frmFOV
    Public ArcsecPerPixel As Single
    Public ArcminPerPixel As Single
    Public ra0 As Single
    Public dec0 As Single
    Public rot0 As Single

    Public Sub resizePicture()
        PictureBox1.Left = 30
        PictureBox1.Width = Me.Width - 75
        ' Height follows the image's aspect ratio, e.g. a 2000x1000 image with the box 800 wide
        ' gives aspect 2 and height 400.
        Dim aspect As Double = PictureBox1.Image.Width / PictureBox1.Image.Height
        PictureBox1.Height = PictureBox1.Width / aspect
        ' Arcsec per image pixel, turned into arcmin, times image pixels per box pixel: 1.5 arcsec
        ' with 2000/800 gives 0.025 × 2.5 = 0.0625 arcmin per screen pixel.
        ArcminPerPixel = SA.MyFOV.arcsecPerPxel / 60 * PictureBox1.Image.Width / PictureBox1.Width
    End Sub

    ''' <summary>
    ''' Brightness is clamped to 0..100 and mapped to an offset from -1 to +1 added to R, G and B,
    ''' so 50 changes nothing and 75 adds 0.5; the passed bitmap is redrawn in place and returned.
    ''' </summary>
    Public Function IngAC_IMMAGINE_LUMINOSITA(ByVal Immagine As Drawing.Bitmap, ByVal Luminosita As Single) As Drawing.Bitmap
        Dim I As Drawing.Graphics
        Dim Immagine_ausiliaria As Drawing.Bitmap
        Dim Attributi As Drawing.Imaging.ImageAttributes
        Dim Rect As Rectangle
        Dim VRIB_MATRICE_FAU As Drawing.Imaging.ColorMatrix
        Dim VRIB_LUMINOSITA As Single
        If Luminosita < 0 Then
            Luminosita = 0
        End If
        If Luminosita > 100 Then
            Luminosita = 100
        End If
        VRIB_LUMINOSITA = (2 * Luminosita / 100) - 1
        Dim ii()() As Single = New Single()() {
New Single() {1, 0, 0, 0, 0},
New Single() {0, 1, 0, 0, 0},
New Single() {0, 0, 1, 0, 0},
New Single() {0, 0, 0, 1, 0},
New Single() {VRIB_LUMINOSITA, VRIB_LUMINOSITA, VRIB_LUMINOSITA, 0, 1}}
        ' The copy is the unchanged source while Graphics writes the filtered result over Immagine
        ' itself.
        Immagine_ausiliaria = New Drawing.Bitmap(Immagine)
        Attributi = New Drawing.Imaging.ImageAttributes()
        Rect = New Rectangle(0, 0, Immagine.Width, Immagine.Height)
        I = Drawing.Graphics.FromImage(Immagine)
        VRIB_MATRICE_FAU = New Drawing.Imaging.ColorMatrix(ii)

        Attributi.SetColorMatrix(VRIB_MATRICE_FAU)
        I.DrawImage(Immagine_ausiliaria, Rect, 0, 0, Immagine.Width, Immagine.Height, Drawing.GraphicsUnit.Pixel, Attributi)
        I.Dispose()
        Immagine_ausiliaria.Dispose()
        Attributi.Dispose()
        Return Immagine
    End Function
    ''' <summary>
    ''' Contrast is clamped to 0..100 and used directly as the R, G and B multiplier, so 1 keeps
    ''' colours, 2 doubles them and 0 gives near-black; like the brightness method, it overwrites
    ''' and returns the passed bitmap.
    ''' </summary>
    Public Function IngAC_IMMAGINE_CONTRASTO(ByVal Immagine As Drawing.Bitmap, ByVal Contrasto As Single) As Drawing.Bitmap
        Dim I As Drawing.Graphics
        Dim Immagine_ausiliaria As Drawing.Bitmap
        Dim Attributi As Drawing.Imaging.ImageAttributes
        Dim Rect As Rectangle
        Dim VRIB_MATRICE_FAU As Drawing.Imaging.ColorMatrix
        Dim VRIB_CONTRASTO As Single
        If Contrasto < 0 Then
            Contrasto = 0
        End If
        If Contrasto > 100 Then
            Contrasto = 100
        End If
        VRIB_CONTRASTO = Contrasto
        Dim ii()() As Single = New Single()() {
New Single() {VRIB_CONTRASTO, 0, 0, 0, 0},
New Single() {0, VRIB_CONTRASTO, 0, 0, 0},
New Single() {0, 0, VRIB_CONTRASTO, 0, 0},
New Single() {0, 0, 0, 1, 0},
New Single() {0.001, 0.001, 0.001, 0, 1}}
        Immagine_ausiliaria = New Drawing.Bitmap(Immagine)
        Attributi = New Drawing.Imaging.ImageAttributes()
        Rect = New Rectangle(0, 0, Immagine.Width, Immagine.Height)
        I = Drawing.Graphics.FromImage(Immagine)
        VRIB_MATRICE_FAU = New Drawing.Imaging.ColorMatrix(ii)

        Attributi.SetColorMatrix(VRIB_MATRICE_FAU)
        I.DrawImage(Immagine_ausiliaria, Rect, 0, 0, Immagine.Width, Immagine.Height, Drawing.GraphicsUnit.Pixel, Attributi)
        I.Dispose()
        Immagine_ausiliaria.Dispose()
        Attributi.Dispose()
        Return Immagine
    End Function
    Public Sub DisplayCenterFOV()
        ' Dec goes to TextBox1 and RA to TextBox2, the same boxes the mouse readout uses.
        TextBox1.Text = SA.MyFOV.DEC.deg.ToString + " " + SA.MyFOV.DEC.m.ToString + " " + SA.MyFOV.DEC.s.ToString
        PictureBox1.Refresh()

        TextBox2.Text = SA.MyFOV.RA.h.ToString + " " + SA.MyFOV.RA.m.ToString + " " + SA.MyFOV.RA.s.ToString
        PictureBox1.Refresh()
    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove


        Dim x0 As Double = PictureBox1.Width / 2
        Dim y0 As Double = PictureBox1.Height / 2

        ' Ratios of image pixels to box pixels, so screen offsets can be measured in the image
        ' pixels the CD matrix expects.
        Dim fact_x As Double = (PictureBox1.Image.Width / PictureBox1.Width)
        Dim fact_y As Double = (PictureBox1.Image.Height / PictureBox1.Height)

        ' 6.28318 stands for 2π here, turning the centre from radians into degrees.
        Dim image_ra0 As Double = SA.MyFOV.ra_rad * 360 / 6.28318
        Dim image_dec0 As Double = SA.MyFOV.dec_rad * 360 / 6.28318

        Dim x1 As Double = fact_x * (e.X - PictureBox1.Width / 2)
        ' The Y offset is flipped so that up from the box centre is positive.
        Dim y1 As Double = fact_y * (PictureBox1.Height - e.Y - PictureBox1.Height / 2)


        TextBox5.Text = x1.ToString
        TextBox6.Text = y1.ToString
        ' The CD matrix gives offsets in degrees; the RA part is divided by cos(dec) to turn sky
        ' distance into RA degrees, and nothing wraps the result into 0..360.
        Dim ra_double As Double = (x1 * SA.MyFOV.CD1_1 + y1 * SA.MyFOV.CD1_2) / Math.Cos(SA.MyFOV.dec_rad) + image_ra0
        Dim dec_double As Double = x1 * SA.MyFOV.CD2_1 + y1 * SA.MyFOV.CD2_2 + image_dec0

        'get rid of decimals for RA coordinates
        Dim h As Double = Int(ra_double / 15)
        ' Example: 37.5° is 2.5 h, so h = 2, m = 30, s = 0.
        Dim m As Double = Int((ra_double / 15 - h) * 60)
        Dim s As Double = Int((ra_double / 15 - h - m / 60) * 3600)

        'get rid of decimals for DEC coordinates
        Dim deg As Double = Int(dec_double)
        ' Int rounds down, so a negative Dec such as -10.5 gives deg = -11 and minuti = 30.
        Dim minuti As Double = Int((dec_double - deg) * 60)
        Dim secondi As Double = Int((dec_double - deg - minuti / 60) * 3600)

        'displays
        TextBox1.Text = deg.ToString + " " + minuti.ToString + " " + secondi.ToString
        TextBox2.Text = h.ToString + " " + m.ToString + " " + s.ToString
    End Sub

    Private Sub PictureBox1_MouseHover(sender As Object, e As EventArgs) Handles PictureBox1.MouseHover

    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown


    End Sub

    Private Sub frmFOV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load must put the image in place before anything below reads PictureBox1.Image for its
        ' size.
        PictureBox1.Load(SA.MyFOV.imgpath)
        PictureBox1.Refresh()
        ra0 = SA.MyFOV.ra_rad
        dec0 = SA.MyFOV.dec_rad
        rot0 = SA.MyFOV.rot_deg
        DisplayCenterFOV()

        ArcsecPerPixel = SA.MyFOV.arcsecPerPxel
        PictureBox1.Left = 30
        PictureBox1.Width = Me.Width - 75
        Dim aspect As Double = PictureBox1.Image.Width / PictureBox1.Image.Height
        PictureBox1.Height = PictureBox1.Width / aspect
        ArcminPerPixel = SA.MyFOV.arcsecPerPxel / 60 * PictureBox1.Image.Width / PictureBox1.Width
        ArcminPerPixel = ArcsecPerPixel / 60 * PictureBox1.Image.Width / PictureBox1.Width

        PictureBox1.Refresh()
        ' Rotation angle is shown to one decimal.
        Label6.Text = Format(SA.MyFOV.rot_deg, "#0.0") & " deg."
    End Sub

    ''' <summary>
    ''' False while the box shows the image as loaded; true after the double-click adjustment.
    ''' </summary>
    Dim flag As Boolean
    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        If flag = False Then


            ' Val returns 0 for non-numeric text, and contrast 0 makes the image near-black, so
            ' TextBox3 needs a number such as 1.
            PictureBox1.Image = IngAC_IMMAGINE_CONTRASTO(PictureBox1.Image, Val(TextBox3.Text))
            PictureBox1.Refresh()

            PictureBox1.Image = IngAC_IMMAGINE_LUMINOSITA(PictureBox1.Image, Val(TextBox4.Text))
            PictureBox1.Refresh()

            flag = True
        Else
            ' Both adjustments overwrote the bitmap, so reloading from the file is what brings
            ' back the original pixels; the new image then needs resizing.
            PictureBox1.Load(SA.MyFOV.imgpath)
            resizePicture()
            PictureBox1.Refresh()
            flag = False
        End If

    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox1.MouseLeave
        ' Once the pointer leaves, the readout goes back to the field centre.
        DisplayCenterFOV()
    End Sub

    Private Sub frmFOV_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick

    End Sub

    Private Sub frmFOV_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' Refits the box and recomputes ArcminPerPixel after the user finishes resizing the form.
        resizePicture()

    End Sub

    Private Sub frmFOV_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        resizePicture()

    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged

    End Sub

    Private Sub TextBox4_ContextMenuChanged(sender As Object, e As EventArgs) Handles TextBox4.ContextMenuChanged

    End Sub

    Private Sub TextBox4_DoubleClick(sender As Object, e As EventArgs) Handles TextBox4.DoubleClick

        ' Only brightness is applied, and to the image already shown, so repeated double-clicks
        ' add their offsets together.
        PictureBox1.Image = IngAC_IMMAGINE_LUMINOSITA(PictureBox1.Image, Val(TextBox4.Text))
        PictureBox1.Refresh()


    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub
End Class
