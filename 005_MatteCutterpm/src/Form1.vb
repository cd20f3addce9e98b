''' <summary>
''' Builds a framed, double-matted copy of the host image. A gradient frame, two plain or
''' paper-textured mattes and optional foam-core strips are painted into three private byte planes,
''' and the host image is pasted in the middle; the result is shown scaled in PictureBox1. The host
''' automation object created in Form1_Load supplies the image planes, the eight gradients, the
''' interface colors and the paper bump map, and it receives the finished planes when Button1 is
''' pressed. Almost every control change calls DoRender(True), which rebuilds the whole image from
''' scratch and calls RenderTexture to tint the four frame sides. IsPreviewSafe blocks rendering
''' until Form1_Load has read the image size and set up the texture. The eight swatch boxes show the
''' host gradients; clicking one sets CurrentGradient, and a .grd file can replace all eight at
''' once.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Limits v to the range min..max. There is no As clause, so the result comes back as Object,
    ''' and callers store it into Byte arrays. For example, mr 250 plus a paper offset of 16 gives
    ''' 266, which is returned as 255.
    ''' </summary>
    Private Function clamp(ByVal v As Single, ByVal min As Single, ByVal max As Single)
        If v < min Then
            v = min
        ElseIf v > max Then
            v = max
        End If
        Return v
    End Function
    ''' <summary>
    ''' Paper bump map from the host, indexed (x, y) and tiled across the mattes with Mod by
    ''' PaperWidth and PaperHeight. The 1 by 1 placeholder is replaced in GetPaperBump.
    ''' </summary>
    Public PaperBump(0, 0) As Byte
    ''' <summary>
    ''' Size of the paper map as reported by the host; DoRender uses these two values as the Mod
    ''' divisors when it tiles PaperBump.
    ''' </summary>
    Public PaperWidth As Integer
    Public PaperHeight As Integer
    ''' <summary>
    ''' Red, green and blue planes of the host image, fetched again at every render and read as (x,
    ''' y) over tw by th.
    ''' </summary>
    Public mainrbuffer(0, 0) As Byte
    Public maingbuffer(0, 0) As Byte
    Public mainbbuffer(0, 0) As Byte
    ''' <summary>
    ''' Size of the host image, read once in Load.
    ''' </summary>
    Public tw As Integer
    Public th As Integer
    ''' <summary>
    ''' Current gradient as 256 entries of red, green and blue. Frame rows look up their color here
    ''' with an index from 0 to 255.
    ''' </summary>
    Public GradientArray(255, 2) As Byte
    ''' <summary>
    ''' Late-bound host automation object created in Form1_Load; every host call in this form goes
    ''' through it.
    ''' </summary>
    Public Dogwaffle As Object
    ''' <summary>
    ''' Which of the eight host gradients the frame uses, 0 to 7. The swatch click handlers set it.
    ''' </summary>
    Public CurrentGradient As Integer
    ''' <summary>
    ''' Chooses which matte color a click on the preview samples: 0 sets Button3 (matte 1) and 1
    ''' sets Button4 (matte 2).
    ''' </summary>
    Public WhichSampleButton As Integer = 0
    ''' <summary>
    ''' Stays False until Form1_Load has set up the texture. DoRender returns at once while it is
    ''' False, which swallows the renders fired by control events during load.
    ''' </summary>
    Public IsPreviewSafe As Boolean = False
    ''' <summary>
    ''' Copy of CheckBox4 taken at each render; when True, the frame gradient index is reversed.
    ''' </summary>
    Public InvertFrame As Boolean = False
    ' have internal copies of the buffers for this filter
    Public MainRbuffer2(0, 0) As Byte
    Public MainGBuffer2(0, 0) As Byte
    Public Mainbbuffer2(0, 0) As Byte

    ''' <summary>
    ''' The setup order matters. The image size and texture come first, then the interface colors,
    ''' swatches and gradient, and only then is IsPreviewSafe set so that the first preview can run.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting these indexes fires the SelectedIndexChanged handlers while IsPreviewSafe is
        ' still False. The ComboBox1 handler only toggles Panel3 before DoRender returns early,
        ' and the ComboBox2 handler does nothing.
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
        ' create an instance of the dll class

        Dogwaffle = CreateObject("Dogwaffle.Dogwaffle_Class")

        Dim TextIndex As Integer
        ' tw and th fix the size of the host planes read in every render; the framed size is
        ' derived from them.
        tw = Dogwaffle.Dog_BufferWidth()
        th = Dogwaffle.Dog_BufferHeight()
        ' make sure to init the texture         
        Call InitTexture()
        Dim r, g, b As Integer
        Dim i As Integer
        ' The text pen index is turned into r, g and b by Dog_ColorToRGB, and the five loops below
        ' use that color for every Label and CheckBox in the panels.
        TextIndex = Dogwaffle.Dog_GetInterfacePen("text")
        Dogwaffle.Dog_ColorToRGB(TextIndex, r, g, b)
        ' now the groupbox text color
        For i = 0 To Panel1.Controls.Count - 1
            ' Or evaluates both TypeOf tests, and either match qualifies. A failure to set one
            ' control's color is ignored, so it cannot stop the loop.
            If TypeOf Panel1.Controls(i) Is Label Or TypeOf Panel1.Controls(i) Is CheckBox Then
                Try
                    Panel1.Controls(i).ForeColor() = Color.FromArgb(r, g, b)
                Catch
                End Try
            End If
        Next
        For i = 0 To Panel2.Controls.Count - 1
            If TypeOf Panel2.Controls(i) Is Label Or TypeOf Panel2.Controls(i) Is CheckBox Then
                Try
                    Panel2.Controls(i).ForeColor() = Color.FromArgb(r, g, b)
                Catch
                End Try
            End If
        Next
        For i = 0 To Panel3.Controls.Count - 1
            If TypeOf Panel3.Controls(i) Is Label Or TypeOf Panel3.Controls(i) Is CheckBox Then
                Try
                    Panel3.Controls(i).ForeColor() = Color.FromArgb(r, g, b)
                Catch
                End Try
            End If
        Next
        For i = 0 To Panel4.Controls.Count - 1
            If TypeOf Panel4.Controls(i) Is Label Or TypeOf Panel4.Controls(i) Is CheckBox Then
                Try
                    Panel4.Controls(i).ForeColor() = Color.FromArgb(r, g, b)
                Catch
                End Try
            End If
        Next
        For i = 0 To Panel5.Controls.Count - 1
            If TypeOf Panel5.Controls(i) Is Label Or TypeOf Panel5.Controls(i) Is CheckBox Then
                Try
                    Panel5.Controls(i).ForeColor() = Color.FromArgb(r, g, b)
                Catch
                End Try
            End If
        Next
        ' now the panel color
        Try
            ' The background color is applied inside its own Try, so a failure here keeps the
            ' default form color and setup carries on.
            Dim ColorIndex As Integer
            ColorIndex = Dogwaffle.Dog_GetInterfacePen("background")
            Dogwaffle.Dog_ColorToRGB(ColorIndex, r, g, b)
            Me.BackColor = Color.FromArgb(r, g, b)
        Catch ex As Exception
        End Try
        ' Redraws the eight swatches. This leaves GradientArray holding gradient 7, which is why
        ' it is reloaded from the host's current gradient index just below.
        RefreshPictureBoxes()
        ' now set the Gradient array to what it should equal at this point
        GradientArray = Dogwaffle.Dog_GetGradient(Dogwaffle.Dog_GetGradientIndex)
        ' now make sure it is ok to call the preview function, since we've made the seeds for the noise, etc for future rendering inside of matte
        IsPreviewSafe = True

        ' First real preview, drawn now that IsPreviewSafe is True.
        DoRender(True)
        RefreshGradientList()
        ' Loads the paper bump map and its size for paper-textured renders.
        GetPaperBump()
    End Sub
    ''' <summary>
    ''' Draws each of the eight host gradients as a swatch in PictureBox2 to PictureBox9. A pixel at
    ''' (x, y) takes the gradient entry for max(x, y), so the swatch shows L-shaped bands growing
    ''' from the top-left corner. In a box 40 pixels high, pixel (10, 25) uses index Int(25 / 40 *
    ''' 255) = 159. All sizes come from PictureBox2, so the boxes are treated as sharing its size.
    ''' </summary>
    Sub RefreshPictureBoxes()
        Dim pixcolor As Integer
        Dim r, g, b As Integer
        ' get the width of the picture boxes
        Dim pictureboxwidth As Integer = PictureBox2.Width
        Dim pictureboxheight As Integer = PictureBox2.Height
        ' create the image space for the pictures to be drawn on
        Dim PictureBoxImage0 As New Bitmap(pictureboxwidth, pictureboxheight)
        Dim PictureBoxImage1 As New Bitmap(pictureboxwidth, pictureboxheight)
        Dim PictureBoxImage2 As New Bitmap(pictureboxwidth, pictureboxheight)
        Dim PictureBoxImage3 As New Bitmap(pictureboxwidth, pictureboxheight)
        Dim PictureBoxImage4 As New Bitmap(pictureboxwidth, pictureboxheight)
        Dim PictureBoxImage5 As New Bitmap(pictureboxwidth, pictureboxheight)
        Dim PictureBoxImage6 As New Bitmap(pictureboxwidth, pictureboxheight)
        Dim PictureBoxImage7 As New Bitmap(pictureboxwidth, pictureboxheight)
        ' now cycle through the 8 gradients, render each one into the image area
        For whichgradient As Short = 0 To 7
            ' GradientArray is overwritten on every pass, so after the loop it holds gradient 7.
            GradientArray = Dogwaffle.Dog_GetGradient(whichgradient)
            For y As Integer = 0 To pictureboxheight - 1
                ' Int truncates, so the index runs from 0 up to just under 255 and stays within
                ' the 0..255 rows of the array.
                pixcolor = Int((y / pictureboxheight) * 255)
                r = GradientArray(pixcolor, 0)
                g = GradientArray(pixcolor, 1)
                b = GradientArray(pixcolor, 2)
                Select Case whichgradient
                    Case 0
                        ' Lower-left triangle: row y is filled from column 0 to column y with that
                        ' row's color. Because x reaches y, the box must be at least as wide as it
                        ' is tall.
                        For x As Integer = 0 To y
                            PictureBoxImage0.SetPixel(x, y, Color.FromArgb(r, g, b))
                        Next
                    Case 1
                        For x As Integer = 0 To y
                            PictureBoxImage1.SetPixel(x, y, Color.FromArgb(r, g, b))
                        Next
                    Case 2
                        For x As Integer = 0 To y
                            PictureBoxImage2.SetPixel(x, y, Color.FromArgb(r, g, b))
                        Next
                    Case 3
                        For x As Integer = 0 To y
                            PictureBoxImage3.SetPixel(x, y, Color.FromArgb(r, g, b))
                        Next
                    Case 4
                        For x As Integer = 0 To y
                            PictureBoxImage4.SetPixel(x, y, Color.FromArgb(r, g, b))
                        Next
                    Case 5
                        For x As Integer = 0 To y
                            PictureBoxImage5.SetPixel(x, y, Color.FromArgb(r, g, b))
                        Next
                    Case 6
                        For x As Integer = 0 To y
                            PictureBoxImage6.SetPixel(x, y, Color.FromArgb(r, g, b))
                        Next
                    Case 7
                        For x As Integer = 0 To y
                            PictureBoxImage7.SetPixel(x, y, Color.FromArgb(r, g, b))
                        Next
                End Select
            Next
            ' The second pass mirrors the first across the diagonal. SetPixel(y, x) colors column
            ' y from row 0 down to row y with the same entry, which completes the upper-right
            ' triangle.
            For y As Integer = 0 To pictureboxheight - 1
                pixcolor = Int((y / pictureboxheight) * 255)
                r = GradientArray(pixcolor, 0)
                g = GradientArray(pixcolor, 1)
                b = GradientArray(pixcolor, 2)
                Select Case whichgradient
                    Case 0
                        For x As Integer = 0 To y
                            PictureBoxImage0.SetPixel(y, x, Color.FromArgb(r, g, b))
                        Next
                    Case 1
                        For x As Integer = 0 To y
                            PictureBoxImage1.SetPixel(y, x, Color.FromArgb(r, g, b))
                        Next
                    Case 2
                        For x As Integer = 0 To y
                            PictureBoxImage2.SetPixel(y, x, Color.FromArgb(r, g, b))
                        Next
                    Case 3
                        For x As Integer = 0 To y
                            PictureBoxImage3.SetPixel(y, x, Color.FromArgb(r, g, b))
                        Next
                    Case 4
                        For x As Integer = 0 To y
                            PictureBoxImage4.SetPixel(y, x, Color.FromArgb(r, g, b))
                        Next
                    Case 5
                        For x As Integer = 0 To y
                            PictureBoxImage5.SetPixel(y, x, Color.FromArgb(r, g, b))
                        Next
                    Case 6
                        For x As Integer = 0 To y
                            PictureBoxImage6.SetPixel(y, x, Color.FromArgb(r, g, b))
                        Next
                    Case 7
                        For x As Integer = 0 To y
                            PictureBoxImage7.SetPixel(y, x, Color.FromArgb(r, g, b))
                        Next
                End Select
            Next
            ' The bitmap is assigned only after both passes, so each box changes once per
            ' gradient.
            Select Case whichgradient
                Case 0
                    PictureBox2.Image = PictureBoxImage0
                Case 1
                    PictureBox3.Image = PictureBoxImage1
                Case 2
                    PictureBox4.Image = PictureBoxImage2
                Case 3
                    PictureBox5.Image = PictureBoxImage3
                Case 4
                    PictureBox6.Image = PictureBoxImage4
                Case 5
                    PictureBox7.Image = PictureBoxImage5
                Case 6
                    PictureBox8.Image = PictureBoxImage6
                Case 7
                    PictureBox9.Image = PictureBoxImage7
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the framed image from the control values in painter's order: frame bands, frame
    ''' texture, matte 1, foam, matte 2, foam, and then the host image in the centre. Each step
    ''' overwrites the middle of the previous one. The result is scaled into PictureBox1. With
    ''' preview False, it also resizes the host buffer, hands the three planes back and closes the
    ''' form.
    ''' </summary>
    Sub DoRender(ByVal preview As Boolean)
        ' make sure we know when the filter is rendering....
        Me.Cursor = System.Windows.Forms.Cursors.AppStarting
        ' Returns before any drawing while the form is still loading.
        If IsPreviewSafe = False Then Exit Sub

        ' is invert frame checked?
        InvertFrame = CheckBox4.Checked
        ' render the sample
        ' set up the gradient for the frame depending on which index we have currently selected
        ' ************************************************************************************************
        ' *                          GET THE GRADIENT INDEX HERE                                          *
        ' ************************************************************************************************
        GradientArray = Dogwaffle.Dog_GetGradient(CurrentGradient)
        ' render a (small) sample of the filters effect
        Dim framesize, fw As Integer
        Dim matte2size As Integer
        Dim matte1size As Integer
        Dim mr, mg, mb As Integer
        Dim k, l, m, fh As Integer
        Dim c2r, c2g, c2b As Integer
        Dim mattecolor As Integer
        Dim dofoam As Boolean
        Dim dopaper As Boolean
        Dim r, g, b As Short
        Dim h As Integer
        ' get the intesity of the texture
        Dim val As Single
        Dim foamcorer, foamcoreg, foamcoreb As Integer
        ' Widths in pixels of the frame and the two mattes. Below them come the colors of matte 1
        ' (Button3), matte 2 (Button4) and the foam core (Button2).
        framesize = System.Convert.ToInt32(NumericUpDown1.Value)
        matte1size = System.Convert.ToInt32(NumericUpDown2.Value)
        matte2size = System.Convert.ToInt32(NumericUpDown3.Value)
        mr = Button3.BackColor.R
        mg = Button3.BackColor.G
        mb = Button3.BackColor.B
        c2r = Button4.BackColor.R
        c2g = Button4.BackColor.G
        c2b = Button4.BackColor.B
        dofoam = CheckBox5.Checked
        foamcorer = Button2.BackColor.R
        foamcoreg = Button2.BackColor.G
        foamcoreb = Button2.BackColor.B
        Dim sth As Integer
        Dim stw As Integer
        ' The framed size adds each band twice, once per side. For example, tw 800, frame 80,
        ' matte 1 40 and matte 2 20 give fw = 800 + 160 + 80 + 40 = 1080.
        fw = Int((tw + (framesize * 2) + (matte1size * 2) + (matte2size * 2)))
        fh = Int((th + (framesize * 2) + (matte1size * 2) + (matte2size * 2)))
        stw = PictureBox1.Width
        sth = PictureBox1.Height
        ' The preview bitmap has the size of PictureBox1, not the framed size; the framed planes
        ' are sampled into it further down.
        Dim newbitmap As New Bitmap(stw, sth, Imaging.PixelFormat.Format24bppRgb)
        ' size the buffers for the internal buffer
        ReDim MainRbuffer2(fw, fh)
        ' ReDim takes upper bounds, so each buffer is (fw + 1) by (fh + 1). Column fw and row fh
        ' are never drawn and stay 0.
        ReDim MainGBuffer2(fw, fh)
        ReDim Mainbbuffer2(fw, fh)
        ' Fresh copies of the host image planes. The paste loop reads them and nothing writes to
        ' them.
        mainrbuffer = Dogwaffle.dog_GetRbuffer
        maingbuffer = Dogwaffle.dog_Getgbuffer
        mainbbuffer = Dogwaffle.dog_Getbbuffer
        ' now, get to rendering.....
        'For the 4 sides of the frame

        'build the outside (main) gradient frame
        For y As Integer = 0 To framesize - 1
            k = ((y / framesize) * 255)
            ' Reversal turns 0 into 255 and 128 into 127, which swaps the edge of the band where
            ' the gradient starts.
            If InvertFrame = True Then k = 255 - k
            r = GradientArray(k, 0)
            g = GradientArray(k, 1)
            b = GradientArray(k, 2)
            ' outside frame
            For x As Integer = y To fw - 1 - y
                MainRbuffer2(x, y) = r
                MainGBuffer2(x, y) = g
                Mainbbuffer2(x, y) = b
            Next
        Next
        ' Left band, the column form of the top band: column x spans rows x to fh-1-x. On the
        ' diagonal x = y, both bands compute the same index, so the overlap keeps the same color.
        For x As Integer = 0 To framesize - 1
            m = ((x / framesize) * 255)
            If InvertFrame = True Then m = 255 - m
            r = GradientArray(m, 0)
            g = GradientArray(m, 1)
            b = GradientArray(m, 2)
            ' outside frame
            For y As Integer = x To fh - 1 - x
                MainRbuffer2(x, y) = r
                MainGBuffer2(x, y) = g
                Mainbbuffer2(x, y) = b
            Next
        Next
        ' Bottom band, mirrored: row fh-1-y gets the color for distance y from the outer edge, so
        ' the outer edge again uses index 0.
        For y As Integer = 0 To framesize - 1
            k = ((y / framesize) * 255)
            If InvertFrame = True Then k = 255 - k
            r = GradientArray(k, 0)
            g = GradientArray(k, 1)
            b = GradientArray(k, 2)
            ' outside frame
            For x As Integer = y To fw - 1 - y
                MainRbuffer2(x, fh - 1 - y) = r
                MainGBuffer2(x, fh - 1 - y) = g
                Mainbbuffer2(x, fh - 1 - y) = b
            Next
        Next
        ' Right band, column fw-1-x, mirrored in the same way.
        For x As Integer = 0 To framesize - 1
            m = ((x / framesize) * 255)
            If InvertFrame = True Then m = 255 - m
            r = GradientArray(m, 0)
            g = GradientArray(m, 1)
            b = GradientArray(m, 2)
            ' outside frame
            For y As Integer = x To fh - 1 - x
                MainRbuffer2(fw - 1 - x, y) = r
                MainGBuffer2(fw - 1 - x, y) = g
                Mainbbuffer2(fw - 1 - x, y) = b
            Next
        Next
        ' *********************************************************************************************
        ' add the texture, if selected
        ' ogrientation 0 = TLTR, 1 = TTB, 2=BTT 3 = TR to TL
        If ComboBox1.SelectedIndex > 0 Then
            Call RenderTexture(fw, fh, 0, framesize, matte1size, matte2size)
            Call RenderTexture(fw, fh, 1, framesize, matte1size, matte2size)
            Call RenderTexture(fw, fh, 2, framesize, matte1size, matte2size)
            Call RenderTexture(fw, fh, 3, framesize, matte1size, matte2size)
        End If
        ' Foam strip width, about one 25th of the frame and at least 2. Integer assignment rounds,
        ' so framesize 80 gives 3.2 and h becomes 3.
        h = framesize / 25
        If h < 2 Then h = 2

        ' If the paper texture checkbox are checked, add that to the color
        dopaper = CheckBox1.Checked
        ' get the intensity for the paper texture
        val = System.Convert.ToSingle(NumericUpDown7.Value / 100)
        ' render the first matte
        ' ************************************************************************************************
        ' *                          RENDER THE 1st MATTE (MATTE 1)                                       *
        ' ************************************************************************************************
        For y As Integer = framesize To (fh - 1 - framesize)
            If dopaper = True Then
                For x As Integer = framesize To (fw - 1 - framesize)
                    ' The bump value is centred on 128, scaled and added to each channel. Bump 160
                    ' and val 0.5 give an offset of 16, so mr 200 becomes 216. mattecolor is an
                    ' Integer, so the scaled value is rounded. The Mod tiles the bump map, so
                    ' PaperWidth and PaperHeight must be nonzero, as set by GetPaperBump.
                    mattecolor = PaperBump(x Mod PaperWidth, y Mod PaperHeight) - 128
                    mattecolor = (mattecolor) * val
                    MainRbuffer2(x, y) = clamp(mr + mattecolor, 0.0, 255.0)
                    MainGBuffer2(x, y) = clamp(mg + mattecolor, 0.0, 255.0)
                    Mainbbuffer2(x, y) = clamp(mb + mattecolor, 0.0, 255.0)
                Next
            Else
                For x As Integer = framesize To (fw - 1 - framesize)
                    MainRbuffer2(x, y) = mr
                    MainGBuffer2(x, y) = mg
                    Mainbbuffer2(x, y) = mb
                Next
            End If
        Next
        ' get the foam core color in there
        If dofoam = True Then
            ' This is a solid block starting h pixels before matte 2 begins. Matte 2 then covers
            ' its interior, leaving an h-wide strip. With frame 80, matte 1 80 and h = 3, the
            ' strip is columns and rows 157..159. If matte1size < h, the strip reaches outward
            ' into the frame, at most to its outer edge.
            For y As Integer = Math.Max(framesize + (matte1size - h), 0) To (fh - 1 - Math.Max(framesize + (matte1size - h), 0))
                For x As Integer = Math.Max(framesize + (matte1size - h), 0) To (fw - 1 - Math.Max(framesize + (matte1size - h), 0))
                    MainRbuffer2(x, y) = foamcorer
                    MainGBuffer2(x, y) = foamcoreg
                    Mainbbuffer2(x, y) = foamcoreb
                Next
            Next
        End If
        ' ************************************************************************************************
        ' *                          RENDER THE 2ND MATTE (MATTE 2)                                       *
        ' ************************************************************************************************
        For y As Integer = framesize + matte1size To (fh - 1 - (framesize + matte1size))
            If dopaper = True Then
                For x As Integer = framesize + matte1size To (fw - 1 - (framesize + matte1size))
                    mattecolor = PaperBump(x Mod PaperWidth, y Mod PaperHeight) - 128
                    mattecolor = (mattecolor) * val
                    MainRbuffer2(x, y) = clamp(c2r + mattecolor, 0.0, 255.0)
                    MainGBuffer2(x, y) = clamp(c2g + mattecolor, 0.0, 255.0)
                    Mainbbuffer2(x, y) = clamp(c2b + mattecolor, 0.0, 255.0)
                Next
            Else
                For x As Integer = framesize + matte1size To (fw - 1 - (framesize + matte1size))
                    MainRbuffer2(x, y) = c2r
                    MainGBuffer2(x, y) = c2g
                    Mainbbuffer2(x, y) = c2b
                Next
            End If
        Next
        ' get the foam core color in there
        If dofoam = True Then
            For y As Integer = Math.Max(framesize + matte1size + (matte2size - h), 0) To (fh - 1 - Math.Max(framesize + matte1size + (matte2size - h), 0))
                For x As Integer = Math.Max(framesize + matte1size + (matte2size - h), 0) To (fw - 1 - Math.Max(framesize + matte1size + (matte2size - h), 0))
                    MainRbuffer2(x, y) = foamcorer
                    MainGBuffer2(x, y) = foamcoreg
                    Mainbbuffer2(x, y) = foamcoreb
                Next
            Next
        End If

        ' ************************************************************************************************
        ' *                          BUILD THE ACTUAL IMAGE                                               *
        ' ************************************************************************************************

        ' build the image
        For y As Integer = 0 To th - 1
            k = y + (framesize + matte1size + matte2size)
            For x As Integer = 0 To tw - 1
                m = x + (framesize + matte1size + matte2size)
                r = mainrbuffer(x, y)
                g = maingbuffer(x, y)
                b = mainbbuffer(x, y)
                MainRbuffer2(m, k) = r
                MainGBuffer2(m, k) = g
                Mainbbuffer2(m, k) = b
            Next
        Next
        ' *********************************************************************************************
        ' draw the picture to the sample frames
        ' *********************************************************************************************
        Dim newbitmapdata As Imaging.BitmapData
        Dim ptr As IntPtr
        Dim totalbytes As Integer
        Dim stride As Integer
        ' now render the information to the preview window
        Dim rgbvalues As Byte()
        ' 24bpp locks as 3 bytes per pixel in B, G, R order. Stride can include row padding, so
        ' rows are addressed by stride and the byte array is Stride * height.
        newbitmapdata = newbitmap.LockBits(New Rectangle(0, 0, stw, sth), Imaging.ImageLockMode.ReadWrite, newbitmap.PixelFormat)
        ptr = newbitmapdata.Scan0
        totalbytes = newbitmapdata.Stride * sth
        stride = newbitmapdata.Stride
        ReDim rgbvalues(totalbytes - 1)
        For y As Integer = 0 To sth - 1
            ' Nearest-sample scaling. Integer assignment rounds, so for example sth 273 and fh 960
            ' give y = 136 -> 478. The index can reach fw or fh when the output is less than
            ' twice the preview size; the extra ReDim element keeps it in range.
            k = y / sth * fh
            For x As Integer = 0 To stw - 1
                m = x / stw * fw
                ' Byte offset of pixel (x, y): three bytes per pixel plus y whole strides.
                l = x * 3 + (y * stride)
                r = MainRbuffer2(m, k)
                g = MainGBuffer2(m, k)
                b = Mainbbuffer2(m, k)
                ' Blue is stored first to match the 24bpp byte order.
                rgbvalues(l) = b
                rgbvalues(l + 1) = g
                rgbvalues(l + 2) = r
            Next
        Next
        ' Copies the filled byte array into the locked bitmap memory, and UnlockBits then commits
        ' it.
        System.Runtime.InteropServices.Marshal.Copy(rgbvalues, 0, ptr, totalbytes)
        newbitmap.UnlockBits(newbitmapdata)
        ' Mono under X paints no 24-bit image on screen, so the box shows a 32-bit copy.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = New Bitmap(newbitmap)
        newbitmap.Dispose()
        ' Ok path. The host buffer is resized before the three channels are handed over; the
        ' arrays passed are (fw + 1) by (fh + 1) as created by ReDim.
        If preview <> True Then
            ' The form is minimized before the host buffer is replaced. Dog_ChangeBufferSize gets
            ' the framed width and height, the three planes then become the host image,
            ' dog_Refresh is called, and the form closes.
            Me.WindowState = FormWindowState.Minimized
            Dogwaffle.Dog_ChangeBufferSize(fw, fh, 0, 0, 0, 4)
            Dogwaffle.dog_SetRbuffer(MainRbuffer2)
            Dogwaffle.dog_SetGbuffer(MainGBuffer2)
            Dogwaffle.dog_Setbbuffer(Mainbbuffer2)
            Dogwaffle.dog_Refresh()
            Me.Close()
        End If
        ' turn off the busy flag
        Me.Cursor = Me.DefaultCursor
    End Sub
    ''' <summary>
    ''' Tints one frame side in place; fw and fh are the framed size DoRender builds. Index 1 of
    ''' ComboBox1 is wood grain, 2 is antique and 3 is sponge.
    ''' </summary>
    Function RenderTexture(ByVal fw As Integer, ByVal fh As Integer, ByVal orientation As Integer, ByVal framesize As Integer, ByVal matte1size As Integer, ByVal matte2size As Integer)
        ' val is the texture scale from NumericUpDown5. The step sizes below are divided by it, so
        ' a larger value stretches the pattern. A value of 50 gives val 0.5, so the top side then
        ' steps 0.01 per column and 0.2 per row.
        Dim val As Single
        Dim w, h As Integer
        Dim tex, sawindex, sawfrac, intensity As Single
        Dim cyc As Integer
        Dim texsum As Object
        val = System.Convert.ToSingle(NumericUpDown5.Value / 100)
        ' Intensity, 0.01..1. Each channel becomes c * (1 - intensity) + c * tex * intensity. For
        ' example c = 200, intensity = 0.25 and tex = 0.5 give 150 + 25 = 175.
        intensity = System.Convert.ToSingle(NumericUpDown6.Value / 100)
        ' render into the matte
        Dim c(3) As Single
        Dim r, g, b As Single
        ' get the info direction the texture is rendered
        w = 0
        h = 0
        Dim ofx, ofy As Single
        ' Sides 0 and 2 run horizontally, so the step along x is small (0.005) and the step along
        ' y is large (0.1); sides 1 and 3 swap them. These defaults serve texture 1, and textures
        ' 2 and 3 replace them with equal steps.
        If orientation = 0 Or orientation = 2 Then
            ofx = 0.005 / val
            ofy = 0.1 / val
        Else
            ofx = 0.1 / val
            ofy = 0.005 / val
        End If
        ' ***************************************************************************************************************************************
        ' render the top edge
        ' ***************************************************************************************************************************************
        If orientation = 0 Then
            If ComboBox1.SelectedIndex = 1 Then
                For j As Integer = 0 To framesize - 1
                    ' w is j + 1 here, so row j covers columns j+1 to fw-2-j, one pixel inside the
                    ' frame band's span at each end.
                    w = w + 1
                    c(1) = j * ofy
                    For i As Integer = w To fw - 1 - w
                        ' c(0) grows with the column i, so the pattern varies along the side. The
                        ' sample is then scaled and offset by 127 and fed through saw2.
                        c(0) = i * ofx
                        tex = noise2(c(0))
                        tex = 127 + (tex * 127)
                        ' Int floors the value. sawindex and sawindex + 1 are adjacent saw2 entries, and
                        ' sawfrac blends them linearly: 100.4 gives 0.4 * saw2(101) + 0.6 * saw2(100).
                        sawindex = Int(tex)
                        sawfrac = tex - sawindex
                        tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                        ' Dividing by 255 turns the saw2 value into the factor used in the blend.
                        tex = tex / 255
                        r = MainRbuffer2(i, j)
                        g = MainGBuffer2(i, j)
                        b = Mainbbuffer2(i, j)
                        MainRbuffer2(i, j) = r * (1 - intensity) + (tex * r * intensity)
                        MainGBuffer2(i, j) = g * (1 - intensity) + (tex * g * intensity)
                        Mainbbuffer2(i, j) = b * (1 - intensity) + (tex * b * intensity)
                    Next
                Next
            End If
            ' Texture 2 uses the same step, 0.03 / val, in both directions.
            If ComboBox1.SelectedIndex = 2 Then
                ofx = 0.03 / val
                ofy = 0.03 / val
                For j As Integer = 0 To framesize - 1
                    c(1) = j * ofy
                    w = w + 1
                    For i As Integer = w To fw - 1 - w
                        c(0) = i * ofx
                        tex = noise2(c(0))
                        ' c(2) takes the noise2 sample times 15. The tint itself comes only from
                        ' the noise3 sample that follows.
                        c(2) = (tex * 15)
                        tex = noise3(c(0))
                        tex = 127 + (tex * 127)
                        sawindex = Int(tex)
                        sawfrac = tex - sawindex
                        tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                        tex = tex / 255
                        r = MainRbuffer2(i, j)
                        g = MainGBuffer2(i, j)
                        b = Mainbbuffer2(i, j)
                        MainRbuffer2(i, j) = (r * (1 - intensity)) + (tex * r * intensity)
                        MainGBuffer2(i, j) = (g * (1 - intensity)) + (tex * g * intensity)
                        Mainbbuffer2(i, j) = (b * (1 - intensity)) + (tex * b * intensity)
                    Next
                Next
            End If
            If ComboBox1.SelectedIndex = 3 Then
                ofx = 0.025 / val
                ofy = 0.025 / val
                ' For cyc 1 and 2, texture 3 sums two noise2 samples, one at the position times
                ' cyc and one at the position times 2 * cyc. It maps each sum through saw2 and
                ' averages the two results: saw2 values of 100 and 140 give texsum 120 and a tex
                ' of about 0.47.
                For j As Integer = 0 To framesize - 1
                    w = w + 1
                    For i As Integer = w To fw - 1 - w
                        ' texsum is an Object, so the additions and the halving below use
                        ' late-bound arithmetic.
                        texsum = 0
                        For cyc = 1 To 2
                            c(1) = j * ofy * cyc
                            c(0) = i * ofx * cyc
                            tex = noise2(c(0))
                            c(1) = j * ofy * cyc * 2
                            c(0) = i * ofx * cyc * 2
                            tex = tex + noise2(c(0))
                            tex = 127 + (tex * 127)
                            ' Two samples are summed, so tex is clamped to 0..255 before its
                            ' integer part is used as a saw2 index.
                            If tex > 255 Then tex = 255 Else If tex < 0 Then tex = 0
                            sawindex = Int(tex)
                            sawfrac = tex - sawindex
                            tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                            texsum = texsum + tex
                        Next
                        texsum = texsum * 0.5
                        tex = texsum / 255
                        r = MainRbuffer2(i, j)
                        g = MainGBuffer2(i, j)
                        b = Mainbbuffer2(i, j)
                        MainRbuffer2(i, j) = (r * (1 - intensity)) + (tex * r * intensity)
                        MainGBuffer2(i, j) = (g * (1 - intensity)) + (tex * g * intensity)
                        Mainbbuffer2(i, j) = (b * (1 - intensity)) + (tex * b * intensity)
                    Next
                Next
            End If
        End If
        ' ***************************************************************************************************************************************
        ' render the left edge
        ' ***************************************************************************************************************************************
        If orientation = 1 Then
            ' Left side: j is the column counted from the outer edge, i runs down rows w..fh-1-w,
            ' and the pixel is addressed as (j, i).
            If ComboBox1.SelectedIndex = 1 Then
                h = 0
                ' w restarts at 0, so column 0 is inset by one row at each end, and each later
                ' column by one more.
                w = 0
                For j As Integer = 0 To framesize - 1
                    w = w + 1
                    For i As Integer = w To fh - 1 - w
                        c(1) = i * ofy
                        c(0) = j * ofx
                        tex = noise2(c(0))
                        tex = 127 + (tex * 127)
                        sawindex = Int(tex)
                        sawfrac = tex - sawindex
                        tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                        tex = tex / 255
                        r = MainRbuffer2(j, i)
                        g = MainGBuffer2(j, i)
                        b = Mainbbuffer2(j, i)
                        MainRbuffer2(j, i) = (r * (1 - intensity)) + (tex * r * intensity)
                        MainGBuffer2(j, i) = (g * (1 - intensity)) + (tex * g * intensity)
                        Mainbbuffer2(j, i) = (b * (1 - intensity)) + (tex * b * intensity)
                    Next
                Next
            End If
            ' Texture 2 recipe from the top side, with the coordinates taken from column j rather
            ' than row j.
            If ComboBox1.SelectedIndex = 2 Then
                ofx = 0.03 / val
                ofy = 0.03 / val
                h = 0
                w = 0
                For j As Integer = 0 To framesize - 1
                    w = w + 1
                    For i As Integer = w To fh - 1 - w
                        c(1) = i * ofy
                        c(0) = j * ofx
                        tex = noise2(c(0))
                        c(2) = (tex * 15)
                        tex = noise3(c(0))
                        tex = 127 + (tex * 127)
                        sawindex = Int(tex)
                        sawfrac = tex - sawindex
                        tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                        tex = tex / 255
                        r = MainRbuffer2(j, i)
                        g = MainGBuffer2(j, i)
                        b = Mainbbuffer2(j, i)
                        MainRbuffer2(j, i) = (r * (1 - intensity)) + (tex * r * intensity)
                        MainGBuffer2(j, i) = (g * (1 - intensity)) + (tex * g * intensity)
                        Mainbbuffer2(j, i) = (b * (1 - intensity)) + (tex * b * intensity)
                    Next
                Next
            End If
            ' Texture 3 recipe from the top side, addressed as (j, i).
            If ComboBox1.SelectedIndex = 3 Then
                ofx = 0.025 / val
                ofy = 0.025 / val
                h = 0
                w = 0
                For j As Integer = 0 To framesize - 1
                    w = w + 1
                    For i As Integer = w To fh - 1 - w
                        texsum = 0
                        For cyc = 1 To 2
                            c(1) = i * ofy * cyc
                            c(0) = j * ofx * cyc
                            tex = noise2(c(0))
                            c(1) = i * ofy * cyc * 2
                            c(0) = j * ofx * cyc * 2
                            tex = tex + noise2(c(0))
                            tex = 127 + (tex * 127)
                            If tex > 255 Then tex = 255 Else If tex < 0 Then tex = 0
                            sawindex = Int(tex)
                            sawfrac = tex - sawindex
                            tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                            texsum = texsum + tex
                        Next
                        texsum = texsum * 0.5
                        tex = texsum / 255
                        r = MainRbuffer2(j, i)
                        g = MainGBuffer2(j, i)
                        b = Mainbbuffer2(j, i)
                        MainRbuffer2(j, i) = r * (1 - intensity) + (tex * r * intensity)
                        MainGBuffer2(j, i) = g * (1 - intensity) + (tex * g * intensity)
                        Mainbbuffer2(j, i) = b * (1 - intensity) + (tex * b * intensity)
                    Next
                Next
            End If
        End If

        ' ***************************************************************************************************************************************
        ' render the bottom edge
        ' ***************************************************************************************************************************************
        If orientation = 2 Then
            ' Bottom side: rows are visited from the outer edge inward, so w grows by one per row
            ' and the inset matches the top side.
            If ComboBox1.SelectedIndex = 1 Then
                ' This runs from fh-1 down to fh-framesize, which is framesize rows; framesize
                ' 80 covers rows fh-1..fh-80. framesize 0 gives no rows.
                For j As Integer = fh - 1 To fh - framesize Step -1
                    w = w + 1
                    c(1) = j * ofy
                    For i As Integer = w To fw - 1 - w
                        c(0) = i * ofx
                        tex = noise2(c(0))
                        tex = 127 + (tex * 127)
                        sawindex = Int(tex)
                        sawfrac = tex - sawindex
                        tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                        tex = tex / 255
                        r = MainRbuffer2(i, j)
                        g = MainGBuffer2(i, j)
                        b = Mainbbuffer2(i, j)
                        MainRbuffer2(i, j) = (r * (1 - intensity)) + (tex * r * intensity)
                        MainGBuffer2(i, j) = (g * (1 - intensity)) + (tex * g * intensity)
                        Mainbbuffer2(i, j) = (b * (1 - intensity)) + (tex * b * intensity)
                    Next
                Next
            End If
            If ComboBox1.SelectedIndex = 2 Then
                ofx = 0.03 / val
                ofy = 0.03 / val
                ' Texture 2 on the bottom rows, walked from the outer edge first.
                For j As Integer = fh - 1 To fh - framesize Step -1
                    c(1) = j * ofy
                    w = w + 1
                    For i As Integer = w To fw - 1 - w
                        c(0) = i * ofx
                        tex = noise2(c(0))
                        c(2) = (tex * 15)
                        tex = noise3(c(0))
                        tex = 127 + (tex * 127)
                        sawindex = Int(tex)
                        sawfrac = tex - sawindex
                        tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                        tex = tex / 255
                        r = MainRbuffer2(i, j)
                        g = MainGBuffer2(i, j)
                        b = Mainbbuffer2(i, j)
                        MainRbuffer2(i, j) = (r * (1 - intensity)) + (tex * r * intensity)
                        MainGBuffer2(i, j) = (g * (1 - intensity)) + (tex * g * intensity)
                        Mainbbuffer2(i, j) = (b * (1 - intensity)) + (tex * b * intensity)
                    Next
                Next
            End If
            If ComboBox1.SelectedIndex = 3 Then
                ofx = 0.025 / val
                ofy = 0.025 / val
                ' Texture 3 on the bottom rows, with the same two-cycle average as the top side.
                For j As Integer = fh - 1 To fh - framesize Step -1
                    w = w + 1
                    For i As Integer = w To fw - 1 - w
                        texsum = 0
                        For cyc = 1 To 2
                            c(1) = j * ofy * cyc
                            c(0) = i * ofx * cyc
                            tex = noise2(c(0))
                            c(1) = j * ofy * cyc * 2
                            c(0) = i * ofx * cyc * 2
                            tex = tex + noise2(c(0))
                            tex = 127 + (tex * 127)
                            If tex > 255 Then tex = 255 Else If tex < 0 Then tex = 0
                            sawindex = Int(tex)
                            sawfrac = tex - sawindex
                            tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                            texsum = texsum + tex
                        Next
                        texsum = texsum * 0.5
                        tex = texsum / 255
                        r = MainRbuffer2(i, j)
                        g = MainGBuffer2(i, j)
                        b = Mainbbuffer2(i, j)
                        MainRbuffer2(i, j) = (r * (1 - intensity)) + (tex * r * intensity)
                        MainGBuffer2(i, j) = (g * (1 - intensity)) + (tex * g * intensity)
                        Mainbbuffer2(i, j) = (b * (1 - intensity)) + (tex * b * intensity)
                    Next
                Next
            End If
        End If
        ' ***************************************************************************************************************************************
        ' render the right edge
        ' ***************************************************************************************************************************************
        If orientation = 3 Then
            ' Right side: j walks the columns from fw-1 inward, and w gives the same inset of one
            ' pixel per column as the left side.
            If ComboBox1.SelectedIndex = 1 Then
                h = 0
                w = 0
                For j As Integer = fw - 1 To fw - framesize Step -1
                    w = w + 1
                    ' Walks the column bottom to top. It covers the same rows w..fh-1-w as the
                    ' left side.
                    For i As Integer = fh - 1 - w To w Step -1
                        c(1) = i * ofy
                        c(0) = j * ofx
                        tex = noise2(c(0))
                        tex = 127 + (tex * 127)
                        sawindex = Int(tex)
                        sawfrac = tex - sawindex
                        tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                        tex = tex / 255
                        r = MainRbuffer2(j, i)
                        g = MainGBuffer2(j, i)
                        b = Mainbbuffer2(j, i)
                        MainRbuffer2(j, i) = (r * (1 - intensity)) + (tex * r * intensity)
                        MainGBuffer2(j, i) = (g * (1 - intensity)) + (tex * g * intensity)
                        Mainbbuffer2(j, i) = (b * (1 - intensity)) + (tex * b * intensity)
                    Next
                Next
            End If
            ' Texture 2 on the right-side columns, addressed as (j, i).
            If ComboBox1.SelectedIndex = 2 Then
                ofx = 0.03 / val
                ofy = 0.03 / val
                h = 0
                w = 0
                For j As Integer = fw - 1 To fw - framesize Step -1
                    w = w + 1
                    For i As Integer = fh - 1 - w To w Step -1
                        c(1) = i * ofy
                        c(0) = j * ofx
                        tex = noise2(c(0))
                        c(2) = (tex * 15)
                        tex = noise3(c(0))
                        tex = 127 + (tex * 127)
                        sawindex = Int(tex)
                        sawfrac = tex - sawindex
                        tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                        tex = tex / 255
                        r = MainRbuffer2(j, i)
                        g = MainGBuffer2(j, i)
                        b = Mainbbuffer2(j, i)
                        MainRbuffer2(j, i) = (r * (1 - intensity)) + (tex * r * intensity)
                        MainGBuffer2(j, i) = (g * (1 - intensity)) + (tex * g * intensity)
                        Mainbbuffer2(j, i) = (b * (1 - intensity)) + (tex * b * intensity)
                    Next
                Next
            End If
            ' Texture 3 on the right-side columns, addressed as (j, i).
            If ComboBox1.SelectedIndex = 3 Then
                ofx = 0.025 / val
                ofy = 0.025 / val
                h = 0
                w = 0
                For j As Integer = fw - 1 To fw - framesize Step -1
                    w = w + 1
                    For i As Integer = fh - 1 - w To w Step -1
                        texsum = 0
                        For cyc = 1 To 2
                            c(1) = i * ofy * cyc
                            c(0) = j * ofx * cyc
                            tex = noise2(c(0))
                            c(1) = i * ofy * cyc * 2
                            c(0) = j * ofx * cyc * 2
                            tex = tex + noise2(c(0))
                            tex = 127 + (tex * 127)
                            If tex > 255 Then tex = 255 Else If tex < 0 Then tex = 0
                            sawindex = Int(tex)
                            sawfrac = tex - sawindex
                            tex = (saw2(sawindex + 1) * sawfrac) + (saw2(sawindex) * (1 - sawfrac))
                            texsum = texsum + tex
                        Next
                        texsum = texsum * 0.5
                        tex = texsum / 255
                        r = MainRbuffer2(j, i)
                        g = MainGBuffer2(j, i)
                        b = Mainbbuffer2(j, i)
                        MainRbuffer2(j, i) = r * (1 - intensity) + (tex * r * intensity)
                        MainGBuffer2(j, i) = g * (1 - intensity) + (tex * g * intensity)
                        Mainbbuffer2(j, i) = b * (1 - intensity) + (tex * b * intensity)
                    Next
                Next
            End If
        End If

    End Function
    ''' <summary>
    ''' Each swatch click selects the gradient drawn in that box, from PictureBox2 as 0 up to
    ''' PictureBox9 as 7, in the same order RefreshPictureBoxes fills them.
    ''' </summary>
    Private Sub PictureBox2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        CurrentGradient = 0
        DoRender(True)
    End Sub

    Private Sub PictureBox7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        CurrentGradient = 5
        DoRender(True)
    End Sub

    Private Sub PictureBox9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        CurrentGradient = 7
        DoRender(True)
    End Sub

    Private Sub PictureBox8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        CurrentGradient = 6
        DoRender(True)
    End Sub

    Private Sub PictureBox6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        CurrentGradient = 4
        DoRender(True)
    End Sub

    Private Sub PictureBox5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        CurrentGradient = 3
        DoRender(True)
    End Sub

    Private Sub PictureBox4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        CurrentGradient = 2
        DoRender(True)
    End Sub

    Private Sub PictureBox3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        CurrentGradient = 1
        DoRender(True)
    End Sub
    ''' <summary>
    ''' Matte 2 color picker. The dialog opens on the current color, and the preview is re-rendered
    ''' only if OK is chosen.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ColorPickerDialog.Color = Button4.BackColor
        If ColorPickerDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Button4.BackColor = ColorPickerDialog.Color
            DoRender(True)
        End If
    End Sub

    ''' <summary>
    ''' Matte 1 color picker, following the same pattern as the matte 2 picker.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ColorPickerDialog.Color = Button3.BackColor
        If ColorPickerDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Button3.BackColor = ColorPickerDialog.Color
            DoRender(True)
        End If
    End Sub

    ''' <summary>
    ''' Final render: DoRender(False) writes the framed image back to the host and closes the form.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DoRender(False)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' set the no mouse cursor when in the image mode (we first convert the mouse point to screen info)
        Me.Cursor = Cursors.Cross
        ' set flag to show which button was clicked
        WhichSampleButton = 0
    End Sub

    ''' <summary>
    ''' Arms sampling for matte 2; the next mouse-up on the preview picks its color.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Cursor = Cursors.Cross
        WhichSampleButton = 1
    End Sub
    ''' <summary>
    ''' Samples the clicked preview pixel into the armed matte color. The Image is copied to a new
    ''' Bitmap before GetPixel, and the copy is disposed at once. A release outside the box changes
    ''' no color, but a render still runs and the cursor is reset.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        Dim mx As Integer = e.X
        Dim my As Integer = e.Y
        Dim bwidth As Integer = PictureBox1.Width
        Dim bheight As Integer = PictureBox1.Height
        If mx >= 0 And mx < bwidth And my >= 0 And my < bheight Then
            ' we are in the active image.
            Dim tempbit As New Bitmap(PictureBox1.Image)
            Dim pcolor As Color = tempbit.GetPixel(mx, my)
            tempbit.Dispose()
            Select Case WhichSampleButton
                Case 0
                    Button3.BackColor = pcolor
                Case 1
                    Button4.BackColor = pcolor
            End Select
        End If
        DoRender(True)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Leaving either sample button drops the cross cursor.
    ''' </summary>
    Private Sub Button5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Leave
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Button6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Leave
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' A new frame width rebuilds the whole image, since fw and fh depend on it.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        DoRender(True)
    End Sub

    ''' <summary>
    ''' Closes the form without calling DoRender(False).
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Foam core color picker, following the same pattern as the matte pickers.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ColorPickerDialog.Color = Button2.BackColor
        If ColorPickerDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Button2.BackColor = ColorPickerDialog.Color
            DoRender(True)
        End If
    End Sub

    ''' <summary>
    ''' Matte widths change the framed size, so the whole image is rebuilt.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        DoRender(True)
    End Sub
    Private Sub NumericUpDown3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown3.ValueChanged
        DoRender(True)
    End Sub

    ''' <summary>
    ''' Toggling foam core or frame reversal re-renders with the new setting.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        DoRender(True)
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        DoRender(True)
    End Sub

    ''' <summary>
    ''' Redraws the swatches and rereads the .grd list, picking up changes made in the host or on
    ''' disk.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        RefreshPictureBoxes()
        RefreshGradientList()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' bring the gradient dialog up
        GradientDialog.ShowDialog(Me)
        ' refresh the pictureboxes in case they were altered
        RefreshPictureBoxes()
        RefreshGradientList()
    End Sub
    ''' <summary>
    ''' Fills the drop-down with every *.grd file that Dir finds in the current directory. Dir with
    ''' a pattern starts the search, Dir() with no argument returns the next match, and an empty
    ''' string ends the loop. With no files, the list stays empty.
    ''' </summary>
    Sub RefreshGradientList()
        ' clear the drop down list
        Me.ToolStripDropDownButton1.DropDownItems.Clear()
        Dim n As String
        n = Dir("*.grd")
        Do While n <> ""
            Me.ToolStripDropDownButton1.DropDownItems.Add(n)
            n = Dir()
        Loop
    End Sub

    ''' <summary>
    ''' The chosen item's text is the file name, which LoadGradient opens relative to the current
    ''' directory.
    ''' </summary>
    Private Sub ToolStripDropDownButton1_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStripDropDownButton1.DropDownItemClicked
        Dim sTmp As String = e.ClickedItem.Text()
        LoadGradient(sTmp)
    End Sub
    ''' <summary>
    ''' Reads a .grd file and replaces all eight host gradients with its contents. Each 1024-byte
    ''' block holds 256 red bytes, then 256 green, then 256 blue, and the last 256 bytes of each
    ''' block are not read. For gradient 2, entry 10, red is at byte 2058, green at 2314 and blue at
    ''' 2570.
    ''' </summary>
    Function LoadGradient(ByVal Filename As String)
        ' load a gradient file, each file contains 1024 bytes per gradient, 8 gradients per file
        Dim bFile(8191) As Byte
        Dim filenum As Integer
        Dim i, j As Short
        ' This local shadows the GradientArray field, so loading leaves the field unchanged until
        ' the next render reads the gradient from the host.
        Dim GradientArray(256, 3) As Byte
        filenum = FreeFile()
        ' bFile is a byte array
        FileOpen(filenum, Filename, OpenMode.Binary)
        ' FileGet fills bFile from the start of the file, 8192 bytes for the eight blocks.
        FileGet(filenum, bFile)
        FileClose(filenum)
        For j = 0 To 7
            For i = 0 To 255
                GradientArray(i, 0) = bFile(i + (j * 1024))
                GradientArray(i, 1) = bFile(256 + i + (j * 1024))
                GradientArray(i, 2) = bFile(512 + i + (j * 1024))
            Next
            ' Each gradient is sent to the host as soon as its three channels are copied.
            Dogwaffle.dog_SetGradient(GradientArray, j)
        Next
        ' The swatches are redrawn from the host so they show the loaded gradients; the preview
        ' itself is not re-rendered here.
        RefreshPictureBoxes()
    End Function

    ''' <summary>
    ''' Panel3 is shown only when a texture is chosen, and the preview is re-rendered either way.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' turn on the texture controls if a texture is selected
        If ComboBox1.SelectedIndex = 0 Then
            Panel3.Visible = False
        Else
            Panel3.Visible = True
        End If
        DoRender(True)
    End Sub
    ''' <summary>
    ''' A texture scale change re-renders; RenderTexture reads the new value directly.
    ''' </summary>
    Private Sub NumericUpDown5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown5.ValueChanged
        DoRender(True)
    End Sub

    ''' <summary>
    ''' When the texture type changes, InitTexture runs again before the render, so the new type is
    ''' used. Before load finishes the handler does nothing, because Form1_Load calls InitTexture
    ''' itself.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' reset the  texture type to the combobox choice
        If IsPreviewSafe = True Then
            Call InitTexture()
            DoRender(True)
        End If
    End Sub

    ''' <summary>
    ''' An intensity change re-renders; RenderTexture reads the new value directly.
    ''' </summary>
    Private Sub NumericUpDown6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown6.ValueChanged
        DoRender(True)
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' get the new paper texture
        Call GetPaperBump()
    End Sub
    ''' <summary>
    ''' Copies the host paper map and its size. PaperBump must be at least PaperWidth by PaperHeight
    ''' for the Mod indexing in DoRender. The preview is not re-rendered here.
    ''' </summary>
    Sub GetPaperBump()
        ' set up the paper texture for the frame
        PaperWidth = Dogwaffle.dog_GetPaperWidth
        PaperHeight = Dogwaffle.dog_GetPaperHeight
        PaperBump = Dogwaffle.Dog_GetBump
    End Sub


    ''' <summary>
    ''' Panel5 is shown only while paper texture is on, and the preview is re-rendered either way.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' render paper texture been checked or unchecked?
        If CheckBox1.Checked = True Then
            Panel5.Visible = True
        Else
            Panel5.Visible = False
        End If
        DoRender(True)
    End Sub

    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint

    End Sub


    ''' <summary>
    ''' Repaints the panel after scrolling.
    ''' </summary>
    Private Sub Panel4_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Panel4.Scroll
        Panel4.Refresh()
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub Panel2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Panel2.Scroll
        Panel2.Refresh()
    End Sub

    Private Sub NumericUpDown7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown7.ValueChanged
        DoRender(True)
    End Sub

    ''' <summary>
    ''' Steps through the .grd files in the drop-down by the spinner value. The value wraps around
    ''' the item count with NewMod, so with five files a value of 7 loads item 2 and -1 loads item
    ''' 4. With no files it returns at once.
    ''' </summary>
    Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown4.ValueChanged
        ' get the gradient files
        Dim filecount, mynumberint As Integer
        Dim ss As String
        ' valid values 0-255 so we can't use absolute, since first check after 0 would be 255
        filecount = ToolStripDropDownButton1.DropDownItems.Count() ' When the value changes this collects the updated count ... therefore displaying a new value for each increment or decrement
        If filecount = 0 Then Exit Sub
        mynumberint = NumericUpDown4.Value()
        mynumberint = CInt(NewMod(mynumberint, filecount))
        ss = Me.ToolStripDropDownButton1.DropDownItems(mynumberint).Text
        Call LoadGradient(ss)
    End Sub
    ''' <summary>
    ''' Modulo that stays in 0..v2-1 for negative v1 as well: v1 -7 and v2 5 give v1 = 7, 7 Mod 5 =
    ''' 2 and (5 - 2) Mod 5 = 3. The outer Mod turns an exact multiple into 0 instead of v2. The
    ''' parameters and the result have no type, so they are Objects.
    ''' </summary>
    Private Function NewMod(ByVal v1, ByVal v2)
        ' see http://www.vbforums.com/showthread.php?t=428331
        If v1 >= 0 Then
            Return v1 Mod v2
        End If
        v1 = -v1
        Return (v2 - (v1 Mod v2)) Mod v2
    End Function

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub ToolStripContainer1_TopToolStripPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripContainer1.TopToolStripPanel.Click

    End Sub
End Class
