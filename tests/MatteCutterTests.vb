Imports MatteCutter_pm

' MatteCutter's forms as the program joins them: the default instances, on the host stand-in
' holding a small image the test makes.
Public Class MatteCutterTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh GUID in the name gives each test instance its own folder, so runs share no files.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "mattecutter-test-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly output As String
    ''' <summary>
    ''' The forms work against this host object: the constructor loads the test image and eight
    ''' gradients into it, and the tests read gradients back from it.
    ''' </summary>
    Private ReadOnly host As New Host.HostEditor

    Public Sub New()
        Directory.CreateDirectory(folder)
        output = Path.Combine(folder, "output.png")
        ' Set before any form opens; the tests later look for the framed result at output and for
        ' the editor's saved key file in folder.
        Environment.SetEnvironmentVariable("HOST_TEMP", folder)
        Environment.SetEnvironmentVariable("HOST_OUTPUT", output)
        ' a 40 x 30 image, red on the left half and blue on the right
        Using image As New Bitmap(40, 30)
            Using g As Graphics = Graphics.FromImage(image)
                g.Clear(Color.Blue)
                ' The left 20 columns are red and columns 20 to 39 are blue, so in the framed
                ' buffers the colour changes 20 columns after the image starts.
                g.FillRectangle(Brushes.Red, 0, 0, 20, 30)
            End Using
            image.Save(Path.Combine(folder, "photo.png"))
        End Using
        ' The image is loaded before Form1 is shown, so every test's Form1 starts with it.
        host.Dog_Load_IM(Path.Combine(folder, "photo.png"))
        ' the host's gradients: ramps from black to white, red, green, blue, yellow, ...
        Dim ends() As Color = {Color.White, Color.Red, Color.Lime, Color.Blue, Color.Yellow, Color.Cyan, Color.Magenta, Color.Orange}
        For i As Integer = 0 To 7
            Dim ramp(255, 2) As Byte
            For k As Integer = 0 To 255
                ' Integer division keeps each channel from 0 at k = 0 up to the end colour at k =
                ' 255. For white at k = 230, 255 * 230 \ 255 = 230, the grey the frame test
                ' expects at column 9.
                ramp(k, 0) = CByte(ends(i).R * k \ 255) : ramp(k, 1) = CByte(ends(i).G * k \ 255) : ramp(k, 2) = CByte(ends(i).B * k \ 255)
            Next
            ' The second argument is the slot: 0 is the grey ramp, 1 red, 3 blue, as the swatch
            ' tests later expect.
            host.dog_SetGradient(ramp, i)
        Next
        ' With no file at output, File.Exists(output) stays false until a form writes the result.
        File.Delete(output)
        ' Makes the test folder current; the tests place .grd files there and look there for the
        ' editor's LastUsedGradient file.
        ChDir(folder)
    End Sub

    ''' <summary>
    ''' Closing the My.Forms default instances lets later access create new ones. The current
    ''' directory leaves the folder before the folder and its contents are deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        MatteCutter_pm.My.MyProject.Forms.Form1.Close()
        MatteCutter_pm.My.MyProject.Forms.GradientDialog.Close()
        ChDir(Path.GetTempPath())
        Directory.Delete(folder, True)
    End Sub

    ' Form1 opened with frame, matte 1 and matte 2 of the given sizes (in this order).
    Private Function OpenForm1(ByVal frame As Integer, ByVal matte1 As Integer, ByVal matte2 As Integer) As Form1
        ' Uses the default instance, the same object other forms reach. The form is shown before
        ' the spinners are set, in the order frame, matte 1, matte 2.
        Dim form As Form1 = MatteCutter_pm.My.MyProject.Forms.Form1
        form.Show()
        form.NumericUpDown1.Value = frame
        form.NumericUpDown2.Value = matte1
        form.NumericUpDown3.Value = matte2
        Return form
    End Function

    ''' <summary>
    ''' Reads one pixel of the framed result from its three channel buffers, indexed (x, y) over the
    ''' full framed size, not the preview.
    ''' </summary>
    Private Shared Function Pixel(ByVal form As Form1, ByVal x As Integer, ByVal y As Integer) As Color
        Return Color.FromArgb(form.MainRbuffer2(x, y), form.MainGBuffer2(x, y), form.Mainbbuffer2(x, y))
    End Function

    ''' <summary>
    ''' Makes an 8192-byte gradient file. With seed 0, byte 5 is 5 * 7 = 35; each 1024-byte block
    ''' adds 40 per block, so seeds and blocks give different bytes.
    ''' </summary>
    Private Shared Sub WriteGrd(ByVal filename As String, ByVal seed As Integer)
        Dim bytes(8191) As Byte
        For i As Integer = 0 To 8191
            bytes(i) = CByte((i * 7 + (i \ 1024) * 40 + seed) Mod 256)       ' each gradient differs
        Next
        File.WriteAllBytes(filename, bytes)
    End Sub

    <Fact>
    Sub OpensWithTheHostImageFramedSwatchesAndGradientFiles()
        WriteGrd(Path.Combine(folder, "one.grd"), 1)
        WriteGrd(Path.Combine(folder, "two.grd"), 2)
        Dim form As Form1 = MatteCutter_pm.My.MyProject.Forms.Form1
        form.Show()

        ' The preview centres the image, so 3 pixels left of centre falls in the red half and 3
        ' pixels right in the blue.
        Dim preview As New Bitmap(form.PictureBox1.Image)
        Assert.Equal(Color.Red.ToArgb(), preview.GetPixel(preview.Width \ 2 - 3, preview.Height \ 2).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), preview.GetPixel(preview.Width \ 2 + 3, preview.Height \ 2).ToArgb())
        Assert.Equal(Color.Black.ToArgb(), preview.GetPixel(0, preview.Height \ 2).ToArgb())  ' gradient 0 starts black
        ' A point 100/360 of the way across lies on matte 1, whose default colour is silver, as in
        ' the render test.
        Assert.Equal(Color.Silver.ToArgb(), preview.GetPixel(preview.Width * 100 \ 360, preview.Height \ 2).ToArgb())
        ' swatch 1 is the host's red ramp
        Dim swatch As New Bitmap(form.PictureBox3.Image)
        ' 247 is 255 * 247 \ 255, so this swatch pixel shows entry 247 of the red ramp.
        Assert.Equal(Color.FromArgb(247, 0, 0).ToArgb(), swatch.GetPixel(31, 31).ToArgb())
        Dim names As New List(Of String)
        For Each item As ToolStripItem In form.ToolStripDropDownButton1.DropDownItems
            names.Add(item.Text)
        Next
        ' Sorted because the tests do not rely on menu order; the spinner test reads item 1 to
        ' learn which file is last.
        names.Sort()
        Assert.Equal({"one.grd", "two.grd"}, names.ToArray())
    End Sub

    <Fact>
    Sub RenderLayersFrameMatte1FoamMatte2AndImageInOrder()
        Dim form As Form1 = OpenForm1(10, 10, 10)
        ' CheckBox5 turns on the dark foam-core strips at the inner edge of each matte.
        form.CheckBox5.Checked = True
        Assert.Equal(40 + 60 + 1, form.MainRbuffer2.GetLength(0))  ' fwh is tw + 2 * all borders
        Assert.Equal(30 + 60 + 1, form.MainRbuffer2.GetLength(1))
        ' Row 45 crosses the image rows, so from the left it meets frame 0-9, matte 1 10-19, matte
        ' 2 20-29, then the image from 30: red to 49, blue from 50 to 69.
        Dim y As Integer = 45
        Assert.Equal(Color.FromArgb(0, 0, 0), Pixel(form, 0, y))           ' frame, gradient entry 0
        Assert.Equal(Color.FromArgb(230, 230, 230), Pixel(form, 9, y))     ' entry 9 / 10 * 255, rounded
        Assert.Equal(Color.FromArgb(192, 192, 192), Pixel(form, 15, y))    ' matte 1 (silver)
        Assert.Equal(Color.FromArgb(0, 0, 0), Pixel(form, 18, y))          ' foam core strip, h = 2
        Assert.Equal(Color.FromArgb(255, 255, 255), Pixel(form, 20, y))    ' matte 2 (white)
        Assert.Equal(Color.FromArgb(0, 0, 0), Pixel(form, 29, y))          ' inner foam core strip
        Assert.Equal(Color.FromArgb(255, 0, 0), Pixel(form, 30, y))        ' the image
        Assert.Equal(Color.FromArgb(0, 0, 255), Pixel(form, 69, y))
        Assert.Equal(Color.FromArgb(0, 0, 0), Pixel(form, 99, y))          ' right frame side

        form.CheckBox5.Checked = False
        ' With the strips off, column 18 shows plain matte 1, so Button3's colour is matte 1's
        ' colour: green gives (0, 128, 0).
        form.Button3.BackColor = Color.Green
        form.CheckBox4.Checked = True                                      ' invert frame
        Assert.Equal(Color.FromArgb(255, 255, 255), Pixel(form, 0, y))
        Assert.Equal(Color.FromArgb(0, 128, 0), Pixel(form, 18, y))
        Assert.Equal(Color.FromArgb(255, 255, 255), Pixel(form, 29, y))

        form.CheckBox5.Checked = True
        form.NumericUpDown1.Value = 0                                      ' no frame, matte 1 thinner than the strip
        form.NumericUpDown2.Value = 1
        Assert.Equal(Color.FromArgb(0, 0, 0), Pixel(form, 0, y))           ' the strip stops at the outer edge
    End Sub

    <Fact>
    Sub FrameTexturesTintTheFrameForEveryWave()
        ' A 20-pixel frame makes columns 0 to 19 frame on every row checked below.
        Dim form As Form1 = OpenForm1(20, 5, 5)
        ' Keeps the untextured red channel as the baseline each texture must not exceed.
        Dim plain As Byte(,) = CType(form.MainRbuffer2.Clone(), Byte(,))
        Dim seen As New HashSet(Of Integer)
        For texture As Integer = 1 To 3
            form.ComboBox1.SelectedIndex = texture
            For wave As Integer = 0 To 3
                form.ComboBox2.SelectedIndex = wave
                Dim band As New HashSet(Of Integer)
                For y As Integer = 20 To 50
                    For x As Integer = 0 To 19
                        Assert.True(Pixel(form, x, y).R <= plain(x, y))   ' the texture only darkens
                        band.Add(Pixel(form, x, y).ToArgb())
                    Next
                Next
                ' More than 20 distinct colours in the band shows the texture varies across the
                ' frame, not just a flat shade.
                Assert.True(band.Count > 20, "texture " & texture & " wave " & wave)
                ' Combines two frame pixels into one key, one shifted so equal values do not
                ' cancel; more than four keys over the 12 texture and wave pairs shows the pairs
                ' differ.
                seen.Add(Pixel(form, 10, 33).ToArgb() Xor (Pixel(form, 10, 47).ToArgb() << 1))
            Next
        Next
        Assert.True(seen.Count > 4)
        form.NumericUpDown6.Value = 1                                      ' low intensity
        ' At intensity 1, the red channel stays within 3 of the untextured frame.
        Assert.True(Math.Abs(CInt(Pixel(form, 10, 40).R) - plain(10, 40)) <= 3)
    End Sub

    <Fact>
    Sub InitTextureBuildsFourWaves()
        ' InitTexture and saw2 are reached without a form reference; setting ComboBox2 on the
        ' default Form1 before each call selects the wave, as the four distinct results show.
        Dim form As Form1 = MatteCutter_pm.My.MyProject.Forms.Form1
        Dim waves As New List(Of Byte())
        For wave As Integer = 0 To 3
            form.ComboBox2.SelectedIndex = wave
            InitTexture()
            ' Cloned because the next InitTexture call may refill the same saw2 array.
            waves.Add(CType(saw2.Clone(), Byte()))
        Next
        ' Joining each wave into a string makes Distinct compare contents rather than array
        ' references.
        Assert.Equal(4, waves.Select(Function(w) String.Join(",", w)).Distinct().Count())
        Assert.True(waves(3)(60) = 0 And waves(3)(200) = 255)              ' cut-off: 0, then 255
        Assert.Equal(255, CInt(waves(1)(10)))                               ' square: high first
        Assert.True(waves(0)(20) > waves(0)(10))                            ' saw rises
    End Sub

    <Fact>
    Sub PaperTextureVariesTheMattesByItsIntensity()
        Dim form As Form1 = OpenForm1(10, 10, 10)
        ' Row 12, columns 10 to 19 lie in matte 1, silver 192, so paper texture shows as small
        ' shifts around 192.
        form.CheckBox1.Checked = True
        Dim shades As New HashSet(Of Integer)
        For x As Integer = 10 To 19
            shades.Add(Pixel(form, x, 12).R)
            Assert.True(Math.Abs(Pixel(form, x, 12).R - 192) <= 10)       ' bump +-40 at 25%
        Next
        Assert.True(shades.Count > 1)
        ' Intensity 0 removes the variation, leaving exact silver.
        form.NumericUpDown7.Value = 0
        Assert.Equal(Color.FromArgb(192, 192, 192), Pixel(form, 12, 12))
        form.ToolStripButton2.PerformClick()
        Assert.Equal(128, form.PaperWidth)
    End Sub

    <Fact>
    Sub SwatchesGradientFilesAndTheSpinnerChooseTheFrame()
        WriteGrd(Path.Combine(folder, "a.grd"), 0)
        WriteGrd(Path.Combine(folder, "b.grd"), 100)
        Dim form As Form1 = OpenForm1(10, 10, 10)
        ' The PictureBox5 swatch selects gradient 3, the blue ramp, so frame column 9 gets entry
        ' 230 on blue only, the same entry as the grey 230 earlier.
        CallPrivate(form, "PictureBox5_Click_1", form.PictureBox5, EventArgs.Empty)
        Assert.Equal(3, form.CurrentGradient)
        Assert.Equal(Color.FromArgb(0, 0, 230), Pixel(form, 9, 45))         ' the host's blue ramp

        ' eight blocks of 1024 bytes: red, green, blue 256 bytes each
        Dim item As ToolStripItem = form.ToolStripDropDownButton1.DropDownItems.Cast(Of ToolStripItem)().First(Function(x) x.Text = "a.grd")
        ' Choosing a.grd loads all eight gradients; byte j * 1024 + c * 256 + k must arrive as
        ' gradient j, entry k, channel c.
        CallPrivate(form, "ToolStripDropDownButton1_DropDownItemClicked", form.ToolStripDropDownButton1, New ToolStripItemClickedEventArgs(item))
        Dim bytes As Byte() = File.ReadAllBytes(Path.Combine(folder, "a.grd"))
        For j As Integer = 0 To 7
            Dim gradient As Byte(,) = host.Dog_GetGradient(j)
            For k As Integer = 0 To 255
                For c As Integer = 0 To 2
                    Assert.Equal(bytes(j * 1024 + c * 256 + k), gradient(k, c))
                Next
            Next
        Next

        form.NumericUpDown4.Value = -1                                     ' wraps to the last file
        Dim last As String = form.ToolStripDropDownButton1.DropDownItems(1).Text
        ' Entry 5, red, of gradient 0 is file byte 5: 5 * 7 + seed, so 35 for a.grd or 135 for
        ' b.grd. Menu item 1 decides which file is last.
        Dim expected As Byte = CByte(((If(last = "b.grd", 100, 0)) + 5 * 7) Mod 256)
        Assert.Equal(expected, CType(host.Dog_GetGradient(0), Byte(,))(5, 0))
    End Sub

    <Fact>
    Sub NewModWrapsBothWays()
        Dim form As Form1 = MatteCutter_pm.My.MyProject.Forms.Form1
        ' NewMod keeps results in 0 to m - 1 for negative input too: -1 gives 2, while VB's -1 Mod
        ' 3 gives -1.
        Assert.Equal(2, CInt(CallPrivate(form, "NewMod", -1, 3)))
        Assert.Equal(0, CInt(CallPrivate(form, "NewMod", -3, 3)))
        Assert.Equal(1, CInt(CallPrivate(form, "NewMod", 4, 3)))
    End Sub

    <Fact>
    Sub SampleButtonsPickMatteColoursFromThePreview()
        Dim form As Form1 = OpenForm1(80, 80, 80)
        Dim preview As New Bitmap(form.PictureBox1.Image)
        ' Button6 arms sampling for Button4 and Button5 for Button3; the next mouse-up on the
        ' preview copies the preview pixel under the pointer.
        form.Button6.PerformClick()
        CallPrivate(form, "PictureBox1_MouseUp", form.PictureBox1, New MouseEventArgs(MouseButtons.Left, 1, 170, 136, 0))
        Assert.Equal(preview.GetPixel(170, 136).ToArgb(), form.Button4.BackColor.ToArgb())
        form.Button5.PerformClick()
        CallPrivate(form, "PictureBox1_MouseUp", form.PictureBox1, New MouseEventArgs(MouseButtons.Left, 1, 5, 100, 0))
        Assert.Equal(preview.GetPixel(5, 100).ToArgb(), form.Button3.BackColor.ToArgb())
    End Sub

    <Fact>
    Sub OkSendsTheFramedImageToTheHostAndCancelSendsNothing()
        Dim form As Form1 = OpenForm1(10, 5, 5)
        ' Button7 closes and disposes the form without writing output.
        form.Button7.PerformClick()
        Assert.True(form.IsDisposed)
        Assert.False(File.Exists(output))

        form = OpenForm1(10, 5, 5)
        form.Button1.PerformClick()
        Assert.True(form.IsDisposed)
        Using result As New Bitmap(New MemoryStream(File.ReadAllBytes(output)))
            ' 80 = 40 + 2 * (10 + 5 + 5) and 70 = 30 + 40; unlike the buffers, the saved image has
            ' no extra column or row.
            Assert.Equal(New Size(80, 70), result.Size)
            ' The image starts 20 pixels in, so (25, 35) falls in its red half; column 0 is frame
            ' gradient entry 0, black.
            Assert.Equal(Color.Red.ToArgb(), result.GetPixel(25, 35).ToArgb())
            Assert.Equal(Color.Black.ToArgb(), result.GetPixel(0, 35).ToArgb())
        End Using
    End Sub

    ''' <summary>
    ''' Reads the private Mykeys array by reflection and takes each element's Position field,
    ''' leaving out the last element.
    ''' </summary>
    Private Shared Function Keys(ByVal dialog As GradientDialog) As Integer()
        Dim working As Array = CType(dialog.GetType().GetField("Mykeys", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog), Array)
        Dim positions As New List(Of Integer)
        For i As Integer = 0 To working.Length - 2
            positions.Add(CInt(working.GetValue(i).GetType().GetField("Position").GetValue(working.GetValue(i))))
        Next
        Return positions.ToArray()
    End Function

    ''' <summary>
    ''' Sends a left-button event at x = 5; y is the gradient position the handler sees.
    ''' </summary>
    Private Shared Sub Mouse(ByVal dialog As GradientDialog, ByVal handler As String, ByVal y As Integer)
        CallPrivate(dialog, handler, dialog, New MouseEventArgs(MouseButtons.Left, 1, 5, y, 0))
    End Sub

    <Fact>
    Sub GradientEditorAddsDragsAndDeletesKeysInOrder()
        Dim dialog As GradientDialog = MatteCutter_pm.My.MyProject.Forms.GradientDialog
        dialog.Show()
        ' The editor opens with five default keys, kept in ascending order.
        Assert.Equal({40, 80, 130, 190, 220}, Keys(dialog))
        Mouse(dialog, "PictureBox1_MouseDown", 100)                          ' add a key at 100
        Assert.Equal({40, 80, 100, 130, 190, 220}, Keys(dialog))
        ' The key just added stays grabbed, so moving and releasing at 10 moves it; the list
        ' re-sorts it to the front.
        Mouse(dialog, "PictureBox1_MouseMove", 10)                           ' drag it to the top
        Mouse(dialog, "PictureBox1_MouseUp", 10)
        Assert.Equal({10, 40, 80, 130, 190, 220}, Keys(dialog))
        ' A marker press at 131 grabs the key at 130, one pixel away; released at 250, it moves to
        ' the end.
        Mouse(dialog, "PictureBox3_MouseDown", 131)                          ' drag a marker
        Mouse(dialog, "PictureBox3_MouseMove", 250)
        Mouse(dialog, "PictureBox3_MouseUp", 250)
        Assert.Equal({10, 40, 80, 190, 220, 250}, Keys(dialog))
        ' 42 hits the key at 40, which is removed.
        Mouse(dialog, "PictureBox2_MouseDown", 42)                           ' delete by its marker
        Assert.Equal({10, 80, 190, 220, 250}, Keys(dialog))
        Mouse(dialog, "PictureBox2_MouseDown", 150)                          ' no marker there
        Assert.Equal(5, Keys(dialog).Length)
        ' The key at 250 dragged to 0 becomes the first key.
        Mouse(dialog, "PictureBox3_MouseDown", 250)                          ' the last key straight to row 0
        Mouse(dialog, "PictureBox3_MouseMove", 0)
        Mouse(dialog, "PictureBox3_MouseUp", 0)
        Assert.Equal({0, 10, 80, 190, 220}, Keys(dialog))

        ' Key 0 becomes green, and NumericUpDown2 sets its alpha to 0; entry 0 of the sent
        ' gradient holds red, green, blue and alpha, with five values per entry.
        dialog.SetKeyColor(0, 0, 255, 0)
        dialog.NumericUpDown2.Value = 0                                      ' alpha of key 0
        Dim sent As Byte(,) = host.Dog_GetGradient(0)
        Assert.Equal(5, sent.GetLength(1))
        Assert.Equal({CByte(0), CByte(255), CByte(0), CByte(0)}, {sent(0, 0), sent(0, 1), sent(0, 2), sent(0, 3)})
        dialog.Close()
    End Sub

    <Fact>
    Sub GradientEditorMenusChangeWhatTheHostGets()
        Dim dialog As GradientDialog = MatteCutter_pm.My.MyProject.Forms.GradientDialog
        dialog.Show()
        Dim results As New List(Of String)
        ' Each menu item changes how entries between keys are filled; the four gradients sent to
        ' the host must all differ.
        For Each item As ToolStripMenuItem In {dialog.LinearInterpolationToolStripMenuItem, dialog.CosineInterpolationToolStripMenuItem, _
                                               dialog.CubicInterpolationToolStripMenuItem, dialog.HSVColorToolStripMenuItem}
            item.PerformClick()
            Dim sent As Byte(,) = host.Dog_GetGradient(0)
            results.Add(String.Join(",", Enumerable.Range(0, 256).Select(Function(r) sent(r, 0) & "/" & sent(r, 1) & "/" & sent(r, 2))))
        Next
        Assert.Equal(4, results.Distinct().Count())
        Dim hsv As Byte(,) = host.Dog_GetGradient(0)
        Assert.Equal({CByte(255), CByte(0), CByte(0)}, {hsv(40, 0), hsv(40, 1), hsv(40, 2)})   ' keys stay exact
        Assert.Equal({CByte(0), CByte(0), CByte(255)}, {hsv(220, 0), hsv(220, 1), hsv(220, 2)})

        ' Reversing maps each position p to 255 - p: 220 goes to 35, 190 to 65, 130 to 125, 80 to
        ' 175, 40 to 215.
        dialog.ToolStripMenuItem2.PerformClick()                            ' reverse
        Assert.Equal({35, 65, 125, 175, 215}, Keys(dialog))
        dialog.ShowChannelsToolstripmenuitem.PerformClick()
        Assert.NotNull(dialog.PictureBox4.Image)
        dialog.ToolStripMenuItem1.PerformClick()                            ' clear this one
        Assert.Equal({0}, Keys(dialog))
        ' Gradient 3 also holds only a key at 0; clear all then returns the selector to gradient
        ' 0.
        dialog.NumericUpDown1.Value = 3
        Assert.Equal({0}, Keys(dialog))
        dialog.ClearToolStripMenuItem.PerformClick()                        ' clear all
        Assert.Equal(0, CInt(dialog.NumericUpDown1.Value))
        dialog.Close()
    End Sub

    <Fact>
    Sub ClosingTheEditorSendsAllGradientsAndKeepsTheKeysForNextTime()
        Dim dialog As GradientDialog = MatteCutter_pm.My.MyProject.Forms.GradientDialog
        dialog.Show()
        ' Adds a key at 100 to gradient 0, then selects gradient 6 before closing.
        Mouse(dialog, "PictureBox1_MouseDown", 100)
        Mouse(dialog, "PictureBox1_MouseUp", 100)
        dialog.NumericUpDown1.Value = 6
        dialog.Close()
        Assert.True(File.Exists(Path.Combine(folder, "LastUsedGradient_00.tmp")))
        For i As Integer = 0 To 7
            Assert.Equal(5, CType(host.Dog_GetGradient(i), Byte(,)).GetLength(1))
        Next
        ' gradient 7's single white key reaches the host, and Form1's swatch shows it
        Assert.Equal(255, CType(host.Dog_GetGradient(7), Byte(,))(128, 0))
        Dim form As Form1 = MatteCutter_pm.My.MyProject.Forms.Form1
        form.Show()
        ' Redraws the swatches from the host's gradients, so PictureBox9 shows gradient 7's white.
        form.RefreshPictureBoxes()
        Assert.Equal(Color.White.ToArgb(), New Bitmap(form.PictureBox9.Image).GetPixel(20, 20).ToArgb())

        ' Reading the default instance again after Close gives a dialog that starts on gradient 6,
        ' and gradient 0 still holds the key at 100.
        dialog = MatteCutter_pm.My.MyProject.Forms.GradientDialog
        dialog.Show()
        Assert.Equal(6, CInt(dialog.NumericUpDown1.Value))
        dialog.NumericUpDown1.Value = 0
        Assert.Equal({40, 80, 100, 130, 190, 220}, Keys(dialog))
        dialog.Close()
    End Sub
End Class
