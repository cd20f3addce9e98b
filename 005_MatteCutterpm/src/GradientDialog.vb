''' <summary>
''' Edits eight gradients, each defined by colour-and-alpha keys placed on rows 0 to 255, and turns
''' the keys of the selected gradient into a 256-row RGBA table that is drawn on screen and passed
''' to the host object created in the Load handler. Mykeys holds the keys being edited, while
''' Mykeys0 to Mykeys7 and GradientSettings keep every gradient. The NumericUpDown1 handler swaps
''' the working array in and out of those slots, so anything that saves must first store Mykeys
''' back. Mouse handlers on the marker and gradient boxes pick, add, drag and delete keys, then call
''' Sort_Keys to keep positions ascending and Draw_Keys and FillGradient to redraw. Key arrays keep
''' one spare element past the last key, so key loops stop at UBound minus one. Key data goes to a
''' temp file on close and comes back on load, and the Save and Load menu items use a file that also
''' holds all eight tables.
''' </summary>
Public Class GradientDialog

    ''' <summary>
    ''' A file name relative to the host's temp directory. SavelastUsed and LoadLastUsed change into
    ''' that directory before opening it and change back afterwards.
    ''' </summary>
    Dim LastUsed As String = "LastUsedGradient_00.tmp"
    Dim KeyCollection As Collection

    ''' <summary>
    ''' A late-bound host object, so every member call on it is resolved at run time. It supplies
    ''' interface colours and the temp directory, and it receives each finished table through
    ''' dog_SetGradient.
    ''' </summary>
    Dim dogwaffle As Object

    ''' <summary>
    ''' The menu choices for one gradient. Interpolation is 0 for linear, 1 for cosine and 2 for
    ''' cubic. ColorModel is 0 for RGB and 1 for HSV. Dummy1 and Dummy2 are only ever zeroed, and
    ''' they are written to and read from files along with the rest.
    ''' </summary>
    Private Structure GradSettings
        Dim Interpolation As Integer
        Dim ColorModel As Integer
        Dim Dummy1 As Integer
        Dim Dummy2 As Integer
    End Structure

    ''' <summary>
    ''' One gradient key. Position is the table row from 0 to 255. SortRelated is set to 1 on the
    ''' working key alone during Sort_Keys, so that key's new index can be found after the swaps.
    ''' </summary>
    Private Structure GradientKeys
        Dim R As Byte
        Dim G As Byte
        Dim B As Byte
        Dim A As Byte
        Dim Position As Byte
        Dim SortRelated As Byte
    End Structure

    ''' <summary>
    ''' WorkingKey indexes the key that the colour button and alpha box edit. IsDragging is true
    ''' between a mouse-down on a key and the matching mouse-up.
    ''' </summary>
    Private Structure WorkingWithKeys
        Dim WorkingKey As Integer
        Dim IsDragging As Boolean
    End Structure

    ''' <summary>
    ''' The keys of the gradient being edited, sorted by Position. The last element is a spare that
    ''' is not a key, so an array with UBound 5 holds five keys.
    ''' </summary>
    Dim Mykeys(0) As GradientKeys

    ''' <summary>
    ''' Stored key arrays for gradients 0 to 7, with the same spare-element layout. They are
    ''' selected by CurrentGradient through Select Case blocks.
    ''' </summary>
    Dim Mykeys0(0) As GradientKeys
    Dim Mykeys1(0) As GradientKeys
    Dim Mykeys2(0) As GradientKeys
    Dim Mykeys3(0) As GradientKeys
    Dim Mykeys4(0) As GradientKeys
    Dim Mykeys5(0) As GradientKeys
    Dim Mykeys6(0) As GradientKeys
    Dim Mykeys7(0) As GradientKeys

    Dim TempGradient(255, 4, 8) As Byte
    ''' <summary>
    ''' The index, 0 to 7, of the gradient loaded in Mykeys. It is also the third index into
    ''' HoldsTheGradient and the index into GradientSettings.
    ''' </summary>
    Dim CurrentGradient As Integer = 0

    ''' <summary>
    ''' Computed colours indexed as row, channel, gradient. Channels 0 to 3 hold R, G, B and A
    ''' before any checkerboard blending. FillGradient writes it; the channel plot, the colour pick
    ''' in PictureBox1_MouseDown and the Save file read it.
    ''' </summary>
    Dim HoldsTheGradient(255, 4, 8) As Byte

    ''' <summary>
    ''' Nine elements, of which only 0 to 7 are ever indexed. The whole array is still written and
    ''' read by the file routines.
    ''' </summary>
    Dim GradientSettings(8) As GradSettings
    Dim My_Keywork As WorkingWithKeys

    ''' <summary>
    ''' Set around code-driven changes to the two numeric boxes, so their ValueChanged handlers
    ''' neither swap gradients nor overwrite a key's alpha.
    ''' </summary>
    Dim NoNumUpdate As Boolean = False
    ''' <summary>
    ''' With ShowNoRender set, FillGradient still rebuilds and sends a table but does not paint it.
    ''' ShowNoKeys makes Draw_Keys return at once. Both let code cycle through the gradients
    ''' quietly.
    ''' </summary>
    Dim ShowNoRender As Boolean = False
    Dim ShowNoKeys As Boolean = False

    Private Sub GradientDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saving first stores the working keys back into their slot, so edits made since the last
        ' switch are kept.
        SavelastUsed()
        ShowNoRender = True
        ShowNoKeys = True
        ' Stepping NumericUpDown1 through 0 to 7 runs the swap handler for each change, which
        ' recomputes that gradient and sends it to the host. Setting the value the box already
        ' holds raises no ValueChanged.
        For i As Integer = 0 To 7
            NumericUpDown1.Value = i
        Next
        ShowNoRender = False
        ShowNoKeys = False
        Dispose()  ' I'll bet this is a big mistake!
    End Sub

    Private Sub GradientDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim green As Integer
        Dim red As Integer
        Dim blue As Integer

        ' The host object must exist before anything else here runs, because the colour calls,
        ' LoadLastUsed and every later FillGradient depend on it.
        dogwaffle = CreateObject("Dogwaffle.Dogwaffle_Class")
        Try
            ' Takes the form background from the host's interface colours. If the lookup fails,
            ' the default background stays.
            Dim ColorIndex As Integer = dogwaffle.Dog_GetInterfacePen("background")
            dogwaffle.Dog_ColorToRGB(ColorIndex, red, green, blue)
            Me.BackColor = Color.FromArgb(red, green, blue)
        Catch ex As Exception
        End Try

        Dim TextIndex As Integer = dogwaffle.Dog_GetInterfacePen("text")
        dogwaffle.Dog_ColorToRGB(TextIndex, red, green, blue)
        ' Only direct children of the form are recoloured. Labels and check boxes inside
        ' containers keep their colour.
        For i As Integer = 0 To Controls.Count - 1
            If TypeOf Controls.Item(i) Is Label Or TypeOf Controls.Item(i) Is CheckBox Then
                Try
                    Controls.Item(i).ForeColor = Color.FromArgb(red, green, blue)
                Catch ex As Exception
                End Try
            End If
        Next

        ' Five default keys, running red, yellow, green, near-cyan and blue, at rows 40 to 220,
        ' plus the spare at index 5. Gradient 0 starts from these; the first switch away stores
        ' them into Mykeys0.
        ReDim Mykeys(5)
        Mykeys(0).Position = 40
        Mykeys(1).Position = 80
        Mykeys(2).Position = 130
        Mykeys(3).Position = 190
        Mykeys(4).Position = 220

        Mykeys(0).R = 255
        Mykeys(0).G = 0
        Mykeys(0).B = 0
        Mykeys(0).A = 255

        Mykeys(1).R = 255
        Mykeys(1).G = 255
        Mykeys(1).B = 0
        Mykeys(1).A = 255

        Mykeys(2).R = 0
        Mykeys(2).G = 255
        Mykeys(2).B = 0
        Mykeys(2).A = 255

        Mykeys(3).R = 0
        Mykeys(3).G = 244
        Mykeys(3).B = 255
        Mykeys(3).A = 255

        Mykeys(4).R = 0
        Mykeys(4).G = 0
        Mykeys(4).B = 255
        Mykeys(4).A = 255
        ' The guard keeps the alpha handler from writing this value back into a key while the
        ' controls are being initialised.
        NoNumUpdate = True
        Button4.BackColor = Color.FromArgb(Mykeys(0).R, Mykeys(0).G, Mykeys(0).B)
        NumericUpDown2.Value = Mykeys(0).A
        NoNumUpdate = False

        ' Each stored gradient starts as one opaque key at row 0. ReDim to 1 gives that key and
        ' the spare.
        ReDim Mykeys0(1)
        Mykeys0(0).Position = 0
        Mykeys0(0).R = 0
        Mykeys0(0).G = 0
        Mykeys0(0).B = 255
        Mykeys0(0).A = 255

        ReDim Mykeys1(1)
        Mykeys1(0).Position = 0
        Mykeys1(0).R = 255
        Mykeys1(0).G = 0
        Mykeys1(0).B = 0
        Mykeys1(0).A = 255

        ReDim Mykeys2(1)
        Mykeys2(0).Position = 0
        Mykeys2(0).R = 255
        Mykeys2(0).G = 0
        Mykeys2(0).B = 255
        Mykeys2(0).A = 255

        ReDim Mykeys3(1)
        Mykeys3(0).Position = 0
        Mykeys3(0).R = 255
        Mykeys3(0).G = 0
        Mykeys3(0).B = 255
        Mykeys3(0).A = 255

        ReDim Mykeys4(1)
        Mykeys4(0).Position = 0
        Mykeys4(0).R = 0
        Mykeys4(0).G = 255
        Mykeys4(0).B = 0
        Mykeys4(0).A = 255

        ReDim Mykeys5(1)
        Mykeys5(0).Position = 0
        Mykeys5(0).R = 255
        Mykeys5(0).G = 0
        Mykeys5(0).B = 255
        Mykeys5(0).A = 255

        ReDim Mykeys6(1)
        Mykeys6(0).Position = 0
        Mykeys6(0).R = 0
        Mykeys6(0).G = 0
        Mykeys6(0).B = 0
        Mykeys6(0).A = 255

        ReDim Mykeys7(1)
        Mykeys7(0).Position = 0
        Mykeys7(0).R = 255
        Mykeys7(0).G = 255
        Mykeys7(0).B = 255
        Mykeys7(0).A = 255
        ' Every gradient defaults to cubic interpolation. ColorModel is left at 0, meaning RGB.
        For i As Integer = 0 To 7
            GradientSettings(i).Interpolation = 2
        Next

        ' If a last-used file exists, this replaces the defaults above. Nothing is drawn here; the
        ' first draw is left to the timer or later events.
        LoadLastUsed()
    End Sub

    ''' <summary>
    ''' Builds the 256-row table for CurrentGradient from Mykeys and paints it into PictureBox1 with
    ''' a checkerboard behind translucent rows. It optionally plots the channels in PictureBox4 and
    ''' always sends the table to the host. The interpolation and colour model come from the menu
    ''' checks, not from GradientSettings.
    ''' </summary>
    Private Sub FillGradient()

        Dim RowB As Single
        Dim RowG As Single
        Dim RowR As Single
        Dim FirstPosition As Integer
        Dim SecondPosition As Integer
        Dim ByteOffset As Integer
        Dim RateOf As Single
        Dim FromR As Single
        Dim RowA As Single
        Dim FromG As Single
        Dim FromB As Single
        Dim FromA As Single

        Dim ToA As Single
        Dim AfterA As Single

        Dim BeforeA As Single

        Dim SavedFromR As Single
        Dim SavedFromG As Single
        Dim SavedFromB As Single
        Dim ToR As Single
        Dim ToG As Single
        Dim ToB As Single

        Dim SavedToR As Single
        Dim SavedToG As Single
        Dim SavedToB As Single
        Dim AfterR As Single
        Dim AfterG As Single
        Dim AfterB As Single

        Dim SavedBeforeR As Single
        Dim SavedBeforeG As Single
        Dim SavedBeforeB As Single
        Dim BeforeR As Single
        Dim BeforeG As Single
        Dim BeforeB As Single

        Dim SavedAfterR As Single
        Dim SavedAfterG As Single
        Dim SavedAfterB As Single

        ' Starts at cubic, so if no interpolation item is checked, cubic is used. ColorModel
        ' likewise starts at 0, which means RGB.
        Dim Interpolation_Mode As Integer = 2
        If LinearInterpolationToolStripMenuItem.Checked Then
            Interpolation_Mode = 0
        End If

        If CosineInterpolationToolStripMenuItem.Checked Then
            Interpolation_Mode = 1
        End If

        If CubicInterpolationToolStripMenuItem.Checked Then
            Interpolation_Mode = 2
        End If

        Dim ColorModel As Integer
        If RGBColorToolStripMenuItem.Checked Then
            ColorModel = 0
        End If

        If HSVColorToolStripMenuItem.Checked Then
            ColorModel = 1
        End If

        Dim width As Integer = PictureBox1.Width
        Dim height As Integer = PictureBox1.Height

        Dim b As Bitmap = New Bitmap(width, height, Imaging.PixelFormat.Format24bppRgb)
        Dim bmd As Imaging.BitmapData = b.LockBits(New Rectangle(0, 0, width, height), _
                           Imaging.ImageLockMode.ReadWrite, b.PixelFormat)

        Dim scan0 As IntPtr = bmd.Scan0
        ' The total byte size of the locked bits serves as both the buffer length and the copy count.
        Dim TotalBytes As Integer = bmd.Stride * b.Height
        Dim RGBValues((TotalBytes - 1)) As Byte

        ' KeyCeiling is the index of the last real key. Every key index below is clamped to
        ' 0..KeyCeiling, so neighbours past either end repeat the end key.
        Dim KeyCeiling As Integer = UBound(Mykeys) - 1
        ' Starting at -1 adds a leading segment from row 0 to the first key and a trailing segment
        ' from the last key to row 255, both filled with the end key's colour. For keys at 40, 80,
        ' 130, 190 and 220, BaseKey -1 fills rows 0 to 40 red, BaseKey 0 blends rows 40 to 80 from
        ' red to yellow, and BaseKey 4 fills rows 220 to 255 blue. Shared boundary rows are
        ' written twice, and the later segment wins.
        For BaseKey As Integer = -1 To KeyCeiling
            FirstPosition = Mykeys(clamp(BaseKey, 0, KeyCeiling)).Position
            SecondPosition = Mykeys(clamp(BaseKey + 1, 0, KeyCeiling)).Position
            If BaseKey < 0 Then
                FirstPosition = 0
            End If
            If BaseKey + 1 > KeyCeiling Then
                SecondPosition = 255
            End If

            FromR = Mykeys(clamp(BaseKey, 0, KeyCeiling)).R
            FromG = Mykeys(clamp(BaseKey, 0, KeyCeiling)).G
            FromB = Mykeys(clamp(BaseKey, 0, KeyCeiling)).B
            FromA = Mykeys(clamp(BaseKey, 0, KeyCeiling)).A

            ToR = Mykeys(clamp(BaseKey + 1, 0, KeyCeiling)).R
            ToG = Mykeys(clamp(BaseKey + 1, 0, KeyCeiling)).G
            ToB = Mykeys(clamp(BaseKey + 1, 0, KeyCeiling)).B
            ToA = Mykeys(clamp(BaseKey + 1, 0, KeyCeiling)).A

            ' Cubic needs the key before From and the key after To. Clamping makes the outer ones
            ' repeat From or To at the ends of the list.
            If Interpolation_Mode = 2 Then
                BeforeR = Mykeys(clamp(BaseKey - 1, 0, KeyCeiling)).R
                BeforeG = Mykeys(clamp(BaseKey - 1, 0, KeyCeiling)).G
                BeforeB = Mykeys(clamp(BaseKey - 1, 0, KeyCeiling)).B
                BeforeA = Mykeys(clamp(BaseKey - 1, 0, KeyCeiling)).A

                AfterR = Mykeys(clamp(BaseKey + 2, 0, KeyCeiling)).R
                AfterG = Mykeys(clamp(BaseKey + 2, 0, KeyCeiling)).G
                AfterB = Mykeys(clamp(BaseKey + 2, 0, KeyCeiling)).B
                AfterA = Mykeys(clamp(BaseKey + 2, 0, KeyCeiling)).A
            End If

            ' RateOf is the fraction of the way from FirstPosition to SecondPosition. For 40 to 80
            ' at row 60 it is 0.5, so linear red 255→255 and green 0→255 give 255 and 127.5. Two
            ' keys on one row give a one-row span with RateOf 1, which avoids a division by zero.
            For zone As Integer = FirstPosition To SecondPosition
                If FirstPosition <> SecondPosition Then
                    RateOf = (zone - FirstPosition) / (SecondPosition - FirstPosition)
                Else
                    RateOf = 1
                End If
                ' In HSV mode the RGB values are converted in place, after scaling to 0..1. The
                ' Saved copies let the originals be restored after this row, because the next row
                ' converts them again.
                If ColorModel = 1 Then
                    SavedFromR = FromR
                    SavedFromG = FromG
                    SavedFromB = FromB
                    SavedToR = ToR
                    SavedToG = ToG
                    SavedToB = ToB
                    RGB_To_HSV(FromR / 255, FromG / 255, FromB / 255, FromR, FromG, FromB)
                    RGB_To_HSV(ToR / 255, ToG / 255, ToB / 255, ToR, ToG, ToB)
                    If Interpolation_Mode = 2 Then
                        SavedBeforeR = BeforeR
                        SavedBeforeG = BeforeG
                        SavedBeforeB = BeforeB
                        SavedAfterR = AfterR
                        SavedAfterG = AfterG
                        SavedAfterB = AfterB
                        RGB_To_HSV(BeforeR / 255, BeforeG / 255, BeforeB / 255, BeforeR, BeforeG, BeforeB)
                        RGB_To_HSV(AfterR / 255, AfterG / 255, AfterB / 255, AfterR, AfterG, AfterB)
                    End If
                End If

                If Interpolation_Mode = 0 Then
                    RowR = LinearInterpolate(FromR, ToR, RateOf)
                    RowG = LinearInterpolate(FromG, ToG, RateOf)
                    RowB = LinearInterpolate(FromB, ToB, RateOf)
                    RowA = LinearInterpolate(FromA, ToA, RateOf)
                ElseIf Interpolation_Mode = 1 Then
                    RowR = CosineInterpolate(FromR, ToR, RateOf)
                    RowG = CosineInterpolate(FromG, ToG, RateOf)
                    RowB = CosineInterpolate(FromB, ToB, RateOf)
                    RowA = CosineInterpolate(FromA, ToA, RateOf)
                ElseIf Interpolation_Mode = 2 Then
                    ' All four channels use the same neighbours. Cubic results can leave 0..255,
                    ' which the clamps below correct.
                    RowR = CubicInterpolate(BeforeR, FromR, ToR, AfterR, RateOf)
                    RowG = CubicInterpolate(BeforeG, FromG, ToG, AfterG, RateOf)
                    RowB = CubicInterpolate(BeforeB, FromB, ToB, AfterB, RateOf)
                    RowA = CubicInterpolate(BeforeA, FromA, ToA, AfterA, RateOf)
                End If
                If ColorModel = 1 Then 'HSV
                    ' The interpolated H, S and V sit in RowR, RowG and RowB. They are passed by
                    ' value as the inputs, and the RGB result, in 0..1, is written back into the
                    ' same variables by reference before scaling by 255.
                    HSV_To_RGB(RowR, RowG, RowB, RowR, RowG, RowB)
                    RowR *= 255
                    RowG *= 255
                    RowB *= 255

                    FromR = SavedFromR
                    FromG = SavedFromG
                    FromB = SavedFromB
                    ToR = SavedToR
                    ToG = SavedToG
                    ToB = SavedToB
                    If Interpolation_Mode = 2 Then
                        BeforeR = SavedBeforeR
                        BeforeG = SavedBeforeG
                        BeforeB = SavedBeforeB
                        AfterR = SavedAfterR
                        AfterG = SavedAfterG
                        AfterB = SavedAfterB
                    End If
                End If

                ' Clamping keeps the CByte conversions below from overflowing when cubic
                ' overshoots.
                RowR = clamp(RowR, 0, 255)
                RowG = clamp(RowG, 0, 255)
                RowB = clamp(RowB, 0, 255)
                RowA = clamp(RowA, 0, 255)

                Dim Alpha As Single = RowA / 255
                Dim Pattern As Single

                ' Rows map one to one onto zone, so PictureBox1 must be 256 high. The offset
                ' assumes unpadded rows, which holds at width 128 (384 bytes, a multiple of 4). A
                ' 24bpp bitmap stores blue, green, red, hence the RowB, RowG, RowR order.
                For X As Integer = 0 To width - 1
                    ByteOffset = X * 3 + zone * width * 3
                    ' Translucent rows are blended over a grey checkerboard of 29-pixel cells,
                    ' split 15 light and 14 dark, using 128 and 200. With RowA 128 the alpha is
                    ' about 0.502, so red 255 over 200 gives about 227.6, which CByte rounds to
                    ' 228.
                    If RowA < 255 Then
                        If zone Mod 29 < 15 Then
                            If X Mod 29 < 15 Then
                                Pattern = 128
                            Else
                                Pattern = 200
                            End If
                        Else
                            If X Mod 29 < 15 Then
                                Pattern = 200
                            Else
                                Pattern = 128
                            End If
                        End If

                        RGBValues(ByteOffset) = CByte(RowB * Alpha + Pattern * (1 - Alpha))
                        RGBValues(ByteOffset + 1) = CByte(RowG * Alpha + Pattern * (1 - Alpha))
                        RGBValues(ByteOffset + 2) = CByte(RowR * Alpha + Pattern * (1 - Alpha))
                    Else
                        RGBValues(ByteOffset) = CByte(RowB)
                        RGBValues(ByteOffset + 1) = CByte(RowG)
                        RGBValues(ByteOffset + 2) = CByte(RowR)
                    End If
                Next
                ' The table keeps the unblended colour and alpha. The checkerboard only appears in
                ' the on-screen image.
                HoldsTheGradient(zone, 0, CurrentGradient) = CByte(RowR)
                HoldsTheGradient(zone, 1, CurrentGradient) = CByte(RowG)
                HoldsTheGradient(zone, 2, CurrentGradient) = CByte(RowB)
                HoldsTheGradient(zone, 3, CurrentGradient) = CByte(RowA)
            Next
        Next
        ' The pixel copy is skipped when rendering is suppressed, but the table above is still
        ' filled and sent to the host below.
        If ShowNoRender = False Then
            Runtime.InteropServices.Marshal.Copy(RGBValues, 0, scan0, TotalBytes)
            b.UnlockBits(bmd)
            ' Mono under X paints no 24-bit image on screen, so the box shows a 32-bit copy.
            If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
            PictureBox1.Image = New Bitmap(b)
            PictureBox1.Refresh()
        Else
            b.UnlockBits(bmd)
        End If
        b.Dispose()
        ' The plot samples every second row and halves each channel, so values 0..255 map to x
        ' 0..127. Each line joins the previous sample at Row minus 2 to the current one, with
        ' alpha drawn in black. The first segment starts at x 0 above the top edge.
        If ShowChannelsToolstripmenuitem.Checked Then
            width = PictureBox4.Width
            height = PictureBox4.Height
            Dim ChannelPlot As Bitmap = New Bitmap(width, height)
            Dim ChannelPen As New Pen(Brushes.Black, 1)
            Dim ChannelGFX As Graphics = Graphics.FromImage(ChannelPlot)
            ChannelGFX.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            ChannelGFX.Clear(Color.Transparent)
            Dim LastRed As Integer = 0
            Dim LastGreen As Integer = 0
            Dim LastBlue As Integer = 0
            Dim LastAlpha As Integer = 0
            For Row As Integer = 0 To 255 Step 2
                ToR = HoldsTheGradient(Row, 0, CurrentGradient)
                ToG = HoldsTheGradient(Row, 1, CurrentGradient)
                ToB = HoldsTheGradient(Row, 2, CurrentGradient)
                ToA = HoldsTheGradient(Row, 3, CurrentGradient)
                ToR = ToR / 2
                ToG = ToG / 2
                ToB = ToB / 2
                ToA = ToA / 2
                ChannelPen.Color = Color.FromArgb(255, 0, 0)
                ChannelGFX.DrawLine(ChannelPen, LastRed, Row - 2, ToR, Row)
                ChannelPen.Color = Color.FromArgb(0, 255, 0)
                ChannelGFX.DrawLine(ChannelPen, LastGreen, Row - 2, ToG, Row)
                ChannelPen.Color = Color.FromArgb(0, 0, 255)
                ChannelGFX.DrawLine(ChannelPen, LastBlue, Row - 2, ToB, Row)
                ChannelPen.Color = Color.FromArgb(0, 0, 0)
                ChannelGFX.DrawLine(ChannelPen, LastAlpha, Row - 2, ToA, Row)
                LastRed = ToR
                LastGreen = ToG
                LastBlue = ToB
                LastAlpha = ToA
            Next
            ChannelGFX.Dispose()
            ChannelPen.Dispose()
            If PictureBox4.Image IsNot Nothing Then PictureBox4.Image.Dispose()
            PictureBox4.Image = ChannelPlot
            PictureBox4.Refresh()
        End If
        ' The host receives one 256 by 5 byte table for this gradient index. Only channels 0 to 3
        ' are filled; channel 4 stays zero.
        Dim NewGradient(255, 4) As Byte
        For Row As Integer = 0 To 255
            NewGradient(Row, 0) = HoldsTheGradient(Row, 0, CurrentGradient)
            NewGradient(Row, 1) = HoldsTheGradient(Row, 1, CurrentGradient)
            NewGradient(Row, 2) = HoldsTheGradient(Row, 2, CurrentGradient)
            NewGradient(Row, 3) = HoldsTheGradient(Row, 3, CurrentGradient)
        Next
        dogwaffle.dog_SetGradient(NewGradient, CShort(CurrentGradient))
    End Sub

    ''' <summary>
    ''' Draws a coloured arrow for each key into the bitmap shown in PictureBox3, where keys are
    ''' dragged. It also draws a silver marker with a white and grey X into the bitmap shown in
    ''' PictureBox2, where a click deletes a key. Each marker is centred on the key's Position and
    ''' spans 6 pixels above and below it.
    ''' </summary>
    Private Sub Draw_Keys()
        If ShowNoKeys Then Exit Sub
        Dim width As Integer
        Dim height As Integer
        width = PictureBox3.Width
        height = PictureBox3.Height
        Dim width1 As Integer
        Dim height1 As Integer
        width1 = PictureBox2.Width
        height1 = PictureBox2.Height

        Dim TheMarkers As Bitmap = New Bitmap(width, height)
        Dim TheMarkers2 As Bitmap = New Bitmap(width1, height1)

        Dim picMark As Graphics = Graphics.FromImage(TheMarkers)
        Dim picMark2 As Graphics = Graphics.FromImage(TheMarkers2)

        picMark.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        picMark2.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim m_pen As New Pen(Color.Blue, 1)
        Dim m_filler As New SolidBrush(Color.AliceBlue)
        Dim Arrowpoint As New Point(0, 0)

        Dim PointySpot(0) As Point

        Dim i As Integer

        ' No keys means nothing to draw, and the previous images stay.
        If UBound(Mykeys) = 0 Then Exit Sub

        For i = 0 To UBound(Mykeys) - 1
            Dim C As Color
            Dim P As Integer

            C = Color.FromArgb(Mykeys(i).R, Mykeys(i).G, Mykeys(i).B)
            P = Mykeys(i).Position

            ' A left-pointing pentagon with its tip at x 0 on the key's row, 20 wide and 12 tall,
            ' closed by repeating the first point.
            ReDim PointySpot(5)

            Arrowpoint.X = 0
            Arrowpoint.Y = P
            PointySpot(0) = Arrowpoint

            Arrowpoint.X = 6
            Arrowpoint.Y = P - 6
            PointySpot(1) = Arrowpoint

            Arrowpoint.X = 20
            Arrowpoint.Y = P - 6
            PointySpot(2) = Arrowpoint

            Arrowpoint.X = 20
            Arrowpoint.Y = P + 6
            PointySpot(3) = Arrowpoint

            Arrowpoint.X = 6
            Arrowpoint.Y = P + 6
            PointySpot(4) = Arrowpoint

            Arrowpoint.X = 0
            Arrowpoint.Y = P
            PointySpot(5) = Arrowpoint

            m_pen.Color = Color.Black
            m_filler.Color = Color.FromArgb(C.R, C.G, C.B)

            picMark2.FillPolygon(m_filler, PointySpot)
            picMark2.DrawPolygon(m_pen, PointySpot)

            P = Mykeys(i).Position
            ReDim PointySpot(4)

            Arrowpoint.X = 0
            Arrowpoint.Y = P + 6
            PointySpot(0) = Arrowpoint

            Arrowpoint.X = 0
            Arrowpoint.Y = P - 6
            PointySpot(1) = Arrowpoint

            Arrowpoint.X = 20
            Arrowpoint.Y = P - 6
            PointySpot(2) = Arrowpoint

            Arrowpoint.X = 16
            Arrowpoint.Y = P
            PointySpot(3) = Arrowpoint

            Arrowpoint.X = 20
            Arrowpoint.Y = P + 6
            PointySpot(4) = Arrowpoint

            m_pen.Color = Color.Black
            m_filler.Color = Color.Silver

            picMark.FillPolygon(m_filler, PointySpot)
            picMark.DrawPolygon(m_pen, PointySpot)

            m_pen.Color = Color.White

            picMark.DrawLine(m_pen, 6, P - 3, 14, P + 5)
            picMark.DrawLine(m_pen, 6, P + 5, 14, P - 3)

            m_pen.Color = Color.Gray

            picMark.DrawLine(m_pen, 4, P - 4, 12, P + 4)
            picMark.DrawLine(m_pen, 4, P + 4, 12, P - 4)
        Next

        picMark.Dispose()
        picMark2.Dispose()
        m_pen.Dispose()
        m_filler.Dispose()
        ' The old images are disposed before they are replaced, so each redraw does not keep the
        ' previous bitmaps alive.
        If PictureBox2.Image IsNot Nothing Then PictureBox2.Image.Dispose()
        If PictureBox3.Image IsNot Nothing Then PictureBox3.Image.Dispose()
        PictureBox2.Image = TheMarkers
        PictureBox3.Image = TheMarkers2

        PictureBox2.Refresh()
        PictureBox3.Refresh()
    End Sub

    ''' <summary>
    ''' Switches the edited gradient. Arrays are reference types, so these assignments share arrays
    ''' instead of copying them. Mykeys is stored into the old slot because Add_Key and Delete_Key
    ''' ReDim it into a new array that the slot would not otherwise see.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If NoNumUpdate Then Exit Sub
        Dim OldGradient As Integer = CurrentGradient
        CurrentGradient = NumericUpDown1.Value
        Select Case OldGradient
            Case 0
                Mykeys0 = Mykeys
            Case 1
                Mykeys1 = Mykeys
            Case 2
                Mykeys2 = Mykeys
            Case 3
                Mykeys3 = Mykeys
            Case 4
                Mykeys4 = Mykeys
            Case 5
                Mykeys5 = Mykeys
            Case 6
                Mykeys6 = Mykeys
            Case 7
                Mykeys7 = Mykeys
        End Select
        Select Case CurrentGradient
            Case 0
                Mykeys = Mykeys0
            Case 1
                Mykeys = Mykeys1
            Case 2
                Mykeys = Mykeys2
            Case 3
                Mykeys = Mykeys3
            Case 4
                Mykeys = Mykeys4
            Case 5
                Mykeys = Mykeys5
            Case 6
                Mykeys = Mykeys6
            Case 7
                Mykeys = Mykeys7
        End Select
        ' The menu checks are rebuilt from the new gradient's settings, because FillGradient reads
        ' the checks. A stored value outside the cases leaves its group unchecked, and
        ' FillGradient then falls back to cubic or RGB.
        HSVColorToolStripMenuItem.Checked = False
        RGBColorToolStripMenuItem.Checked = False
        CubicInterpolationToolStripMenuItem.Checked = False
        CosineInterpolationToolStripMenuItem.Checked = False
        LinearInterpolationToolStripMenuItem.Checked = False
        Select Case GradientSettings(CurrentGradient).ColorModel
            Case 0
                RGBColorToolStripMenuItem.Checked = True
            Case 1
                HSVColorToolStripMenuItem.Checked = True
        End Select

        Select Case GradientSettings(CurrentGradient).Interpolation
            Case 0
                LinearInterpolationToolStripMenuItem.Checked = True
            Case 1
                CosineInterpolationToolStripMenuItem.Checked = True
            Case 2
                CubicInterpolationToolStripMenuItem.Checked = True
        End Select
        ' The working key resets to 0 because the old index may not exist in the new gradient.
        My_Keywork.WorkingKey = 0
        My_Keywork.IsDragging = False
        FillGradient()
        Draw_Keys()
    End Sub


    Private Sub GradientDialog_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub

    Private Sub ToolStripContainer1_ContentPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Draws once and then disables itself, so each time the timer is enabled it produces a single
    ''' redraw.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Draw_Keys()
        FillGradient()
        Timer1.Enabled = False
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ContextMenuStrip1.Show(Button1, 10, 10)
    End Sub

    ''' <summary>
    ''' Untyped parameters make the comparisons late bound, so it works for Integer, Single and Byte
    ''' alike and returns an Object. The lower bound is tested first: clamp(300, 0, 255) gives 255,
    ''' and clamp(-4, 0, 255) gives 0.
    ''' </summary>
    Private Function clamp(ByVal v, ByVal min, ByVal max)
        If v < min Then
            v = min
        ElseIf v > max Then
            v = max
        End If
        clamp = v
        Exit Function
    End Function

    ''' <summary>
    ''' Bubble-sorts the real keys by Position and then rewrites the caller's WorkingKey, passed
    ''' ByRef, to the index where the marked key ended up. If the working key shares its row with
    ''' the key after it, the sort is skipped, and the index stays as given.
    ''' </summary>
    Public Sub Sort_Keys(ByRef WorkingKey As Integer)
        If UBound(Mykeys) < 1 Then Exit Sub
        Dim i As Integer
        Dim X As Integer
        Dim temp_key(1) As GradientKeys
        Dim ItemA As Integer
        Dim ItemB As Integer
        For i = 0 To UBound(Mykeys) - 1
            Mykeys(i).SortRelated = 0
        Next
        Mykeys(WorkingKey).SortRelated = 1
        If WorkingKey < UBound(Mykeys) - 1 Then
            If Mykeys(WorkingKey).Position = Mykeys(WorkingKey + 1).Position Then
                Exit Sub
            End If
        End If
        ' bubble sort
        For X = 0 To UBound(Mykeys) - 1
            For i = 0 To UBound(Mykeys) - 2
                ItemA = Mykeys(i).Position
                ItemB = Mykeys(i + 1).Position
                If ItemA > ItemB Then
                    temp_key(0).A = Mykeys(i).A
                    temp_key(0).R = Mykeys(i).R
                    temp_key(0).G = Mykeys(i).G
                    temp_key(0).B = Mykeys(i).B
                    temp_key(0).Position = Mykeys(i).Position
                    temp_key(0).SortRelated = Mykeys(i).SortRelated

                    Mykeys(i).A = Mykeys(i + 1).A
                    Mykeys(i).R = Mykeys(i + 1).R
                    Mykeys(i).G = Mykeys(i + 1).G
                    Mykeys(i).B = Mykeys(i + 1).B
                    Mykeys(i).Position = Mykeys(i + 1).Position
                    Mykeys(i).SortRelated = Mykeys(i + 1).SortRelated

                    Mykeys(i + 1).A = temp_key(0).A
                    Mykeys(i + 1).R = temp_key(0).R
                    Mykeys(i + 1).G = temp_key(0).G
                    Mykeys(i + 1).B = temp_key(0).B
                    Mykeys(i + 1).Position = temp_key(0).Position
                    Mykeys(i + 1).SortRelated = temp_key(0).SortRelated
                End If
            Next
        Next
        ' Only the working key carries SortRelated 1, so this finds its new index.
        For i = 0 To UBound(Mykeys) - 1
            If Mykeys(i).SortRelated = 1 Then WorkingKey = i
        Next
    End Sub

    ''' <summary>
    ''' Returns the index of the key whose row is nearest y, or -1 when there are no keys or the
    ''' nearest is more than 6 pixels away. That distance matches the marker half-height. On a tie
    ''' the lower index wins because the test is strictly less. x is not used.
    ''' </summary>
    Function pick_key(ByVal x, ByVal y) As Object
        Dim DistanceApart As Integer
        Dim CloserSoFar As Integer
        Dim WhichOne As Integer = 0
        Dim i As Integer
        If UBound(Mykeys) < 1 Then
            pick_key = -1
            Exit Function
        End If
        DistanceApart = Math.Abs(y - Mykeys(0).Position)
        WhichOne = 0
        CloserSoFar = DistanceApart
        For i = 1 To UBound(Mykeys) - 1
            DistanceApart = Math.Abs(y - Mykeys(i).Position)
            If DistanceApart < CloserSoFar Then
                CloserSoFar = DistanceApart
                WhichOne = i
            End If
        Next i

        If CloserSoFar > 6 Then
            pick_key = -1
        Else
            pick_key = WhichOne
        End If
    End Function

    ''' <summary>
    ''' Selecting a key starts a drag and loads its colour and alpha into the controls. NoNumUpdate
    ''' is not set, so the alpha handler runs and writes the same alpha back.
    ''' </summary>
    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        Dim KeyPick
        KeyPick = pick_key(e.X, e.Y)
        If KeyPick > -1 Then
            My_Keywork.WorkingKey = KeyPick
            My_Keywork.IsDragging = True
            Button4.BackColor = Color.FromArgb(Mykeys(My_Keywork.WorkingKey).R, Mykeys(My_Keywork.WorkingKey).G, Mykeys(My_Keywork.WorkingKey).B)
            NumericUpDown2.Value = Mykeys(My_Keywork.WorkingKey).A
        End If
    End Sub

    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        Dim y As Single
        y = e.Y
        If My_Keywork.IsDragging Then
            ' y is clamped before CByte because the mouse can leave the box. Sort_Keys then moves
            ' the key and updates WorkingKey to follow it.
            Mykeys(My_Keywork.WorkingKey).Position = CByte(clamp(y, 0, 255))
            Sort_Keys(My_Keywork.WorkingKey)
            PictureBox3.Refresh()
            PictureBox2.Refresh()
            Draw_Keys()
            FillGradient()
        End If
    End Sub

    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        If My_Keywork.IsDragging Then
            ' The extra parentheses pass a copy, so this sort does not change WorkingKey. The
            ' index is kept current by the sorts during mouse moves.
            Sort_Keys((My_Keywork.WorkingKey))
            PictureBox3.Refresh()
            PictureBox2.Refresh()
            Draw_Keys()
            FillGradient()
            My_Keywork.IsDragging = False
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ContextMenuStrip2.Show(Button2, 10, 10)
    End Sub

    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening

    End Sub
    ''' <summary>
    ''' The picker opens on the button's colour. On OK only R, G and B of the working key change;
    ''' alpha stays as it was.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ColorPickerDialog.Color = Button4.BackColor
        Dim result As DialogResult = ColorPickerDialog.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            Button4.BackColor = ColorPickerDialog.Color
            SetKeyColor(My_Keywork.WorkingKey, Button4.BackColor.R, Button4.BackColor.G, Button4.BackColor.B)
            Draw_Keys()
            FillGradient()
        End If
    End Sub
    ''' <summary>
    ''' Indexes past the last real key are ignored, so the spare element is never written. The value
    ''' is stored in a Byte field.
    ''' </summary>
    Sub SetKeyAlpha(ByVal key, ByVal a)
        If UBound(Mykeys) - 1 < key Then Exit Sub
        Mykeys(key).A = a
    End Sub
    Sub SetKeyColor(ByVal key, ByVal r, ByVal g, ByVal b)
        If UBound(Mykeys) - 1 < key Then Exit Sub
        Mykeys(key).R = r
        Mykeys(key).G = g
        Mykeys(key).B = b
    End Sub
    ''' <summary>
    ''' Grows Mykeys by one and puts the new key in what was the spare slot. With five keys and
    ''' UBound 5, the new key lands at index 5 and the new spare at 6. The key is then sorted into
    ''' place. Sort_Keys rewrites workingkey to the key's sorted index, and that index is returned.
    ''' </summary>
    Function Add_Key(ByVal a, ByVal r, ByVal g, ByVal b, ByVal Position, ByVal workingkey)
        Dim lSize As Integer = UBound(Mykeys) + 1
        Dim I
        Dim KeyCopy(UBound(Mykeys)) As GradientKeys
        For I = 0 To UBound(KeyCopy) - 1
            KeyCopy(I).A = Mykeys(I).A
            KeyCopy(I).R = Mykeys(I).R
            KeyCopy(I).G = Mykeys(I).G
            KeyCopy(I).B = Mykeys(I).B
            KeyCopy(I).Position = Mykeys(I).Position
            KeyCopy(I).SortRelated = Mykeys(I).SortRelated
        Next

        ReDim Mykeys(lSize)
        For I = 0 To UBound(KeyCopy) - 1
            Mykeys(I).A = KeyCopy(I).A
            Mykeys(I).R = KeyCopy(I).R
            Mykeys(I).G = KeyCopy(I).G
            Mykeys(I).B = KeyCopy(I).B
            Mykeys(I).Position = KeyCopy(I).Position
            Mykeys(I).SortRelated = KeyCopy(I).SortRelated
        Next

        Mykeys(lSize - 1).A = a
        Mykeys(lSize - 1).R = r
        Mykeys(lSize - 1).G = g
        Mykeys(lSize - 1).B = b
        Mykeys(lSize - 1).Position = Position
        Mykeys(lSize - 1).SortRelated = 0
        Sort_Keys(workingkey)
        Add_Key = workingkey
        Exit Function

    End Function

    ''' <summary>
    ''' Removes the key at workingkey and returns the index of the key before it, clamped at 0. With
    ''' one key left it refuses and returns 0. With five keys, KeyCopy is filled at 0 to 3; after
    ''' the ReDim to 4, index 4 receives an empty entry as the new spare.
    ''' </summary>
    Function Delete_Key(ByVal workingkey)
        If UBound(Mykeys) - 1 < 1 Then
            MsgBox("Can't delete last key")
            Return 0
        End If
        Dim lSize As Integer = UBound(Mykeys) - 1
        Dim I
        Dim J
        Dim KeyCopy(UBound(Mykeys)) As GradientKeys

        J = 0
        For I = 0 To UBound(KeyCopy) - 1
            If I <> workingkey Then
                KeyCopy(J).A = Mykeys(I).A
                KeyCopy(J).R = Mykeys(I).R
                KeyCopy(J).G = Mykeys(I).G
                KeyCopy(J).B = Mykeys(I).B
                KeyCopy(J).Position = Mykeys(I).Position
                KeyCopy(J).SortRelated = Mykeys(I).SortRelated
                J += 1
            End If
        Next
        ReDim Mykeys(lSize)
        For I = 0 To UBound(KeyCopy) - 1
            Mykeys(I).A = KeyCopy(I).A
            Mykeys(I).R = KeyCopy(I).R
            Mykeys(I).G = KeyCopy(I).G
            Mykeys(I).B = KeyCopy(I).B
            Mykeys(I).Position = KeyCopy(I).Position
            Mykeys(I).SortRelated = KeyCopy(I).SortRelated
        Next
        Delete_Key = clamp(workingkey - 1, 0, UBound(Mykeys))
    End Function
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
    End Sub

    ''' <summary>
    ''' Clicking the gradient adds a key on that row with the colour and alpha already stored for
    ''' it, then starts dragging it at once. The old UBound passed in is the index where Add_Key
    ''' stores the new key before sorting.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        Dim R, G, B, A As Single
        R = HoldsTheGradient(clamp(e.Y, 0, 255), 0, CurrentGradient)
        G = HoldsTheGradient(clamp(e.Y, 0, 255), 1, CurrentGradient)
        B = HoldsTheGradient(clamp(e.Y, 0, 255), 2, CurrentGradient)
        A = HoldsTheGradient(clamp(e.Y, 0, 255), 3, CurrentGradient)
        Dim KeyPick As Integer
        KeyPick = Add_Key(A, R, G, B, clamp(e.Y, 0, 255), UBound(Mykeys))
        If KeyPick > -1 Then
            My_Keywork.WorkingKey = KeyPick
            My_Keywork.IsDragging = True
            Button4.BackColor = Color.FromArgb(R, G, B)
            ' Setting the alpha box runs its handler, which writes this alpha back to the new
            ' working key.
            NumericUpDown2.Value = A
        End If
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Dim y As Single
        y = e.Y
        If My_Keywork.IsDragging Then
            Mykeys(My_Keywork.WorkingKey).Position = CByte(clamp(y, 0, 255))
            Sort_Keys(My_Keywork.WorkingKey)
            PictureBox3.Refresh()
            PictureBox2.Refresh()
            Draw_Keys()
            FillGradient()
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        If My_Keywork.IsDragging Then
            Sort_Keys((My_Keywork.WorkingKey))
            PictureBox3.Refresh()
            PictureBox2.Refresh()
            Draw_Keys()
            FillGradient()
            My_Keywork.IsDragging = False
        End If
    End Sub

    ''' <summary>
    ''' Remainder that is never negative for a positive divisor. NewMod(-3, 29) works out as 29
    ''' minus 3 mod 29, giving 26; NewMod(-29, 29) gives 0.
    ''' </summary>
    Private Function NewMod(ByVal v1 As Integer, ByVal v2 As Integer)
        If v1 >= 0 Then Return v1 Mod v2
        v1 = -v1
        Return (v2 - v1 Mod v2) Mod v2
    End Function

    Private Function LinearInterpolate(ByVal y1 As Single, ByVal y2 As Single, ByVal mu As Single) As Single
        Return (y1 * (1 - mu) + y2 * mu)
    End Function
    ''' <summary>
    ''' Catmull-Rom spline through y1 at mu 0 and y2 at mu 1, shaped by y0 and y3. With y0 and y1 at
    ''' 0 and y2 and y3 at 255, mu 0.5 gives -31.875 + 95.625 + 63.75, which is 127.5. Other inputs
    ''' can overshoot the key values.
    ''' </summary>
    Public Function CubicInterpolate(ByVal y0 As Single, ByVal y1 As Single, ByVal y2 As Single, ByVal y3 As Single, ByVal mu As Single) As Single
        Dim a0, a1, a2, a3, mu2 As Single

        mu2 = mu * mu
        a0 = -0.5 * y0 + 1.5 * y1 - 1.5 * y2 + 0.5 * y3
        a1 = y0 - 2.5 * y1 + 2 * y2 - 0.5 * y3
        a2 = -0.5 * y0 + 0.5 * y2
        a3 = y1

        Return (a0 * mu * mu2 + a1 * mu2 + a2 * mu + a3)
    End Function
    ''' <summary>
    ''' Eases mu with half a cosine wave before the linear blend. mu 0.25 becomes about 0.146, and
    ''' mu 0.5 stays 0.5.
    ''' </summary>
    Function CosineInterpolate(ByVal y1 As Single, ByVal y2 As Single, ByVal mu As Single)
        Dim mu2 As Single
        mu2 = (1 - Math.Cos(mu * Math.PI)) / 2
        Return (y1 * (1 - mu2) + y2 * mu2)
    End Function

    Private Declare Sub RGB_To_HSV Lib "drfilter.dll" (ByVal r As Single, ByVal g As Single, ByVal b As Single, _
         ByRef h As Single, ByRef s As Single, ByRef v As Single)
    Private Declare Sub HSV_To_RGB Lib "drfilter.dll" (ByRef r As Single, ByRef g As Single, ByRef b As Single, _
              ByVal h As Single, ByVal s As Single, ByVal v As Single)

    ''' <summary>
    ''' All these interpolation and colour model handlers set the checks before FillGradient because
    ''' FillGradient reads the mode from the checks, not from GradientSettings. GradientSettings is
    ''' only used to restore the checks when gradients are switched.
    ''' </summary>
    Private Sub LinearInterpolationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinearInterpolationToolStripMenuItem.Click
        LinearInterpolationToolStripMenuItem.Checked = True
        CosineInterpolationToolStripMenuItem.Checked = False
        CubicInterpolationToolStripMenuItem.Checked = False
        GradientSettings(CurrentGradient).Interpolation = 0
        FillGradient()
    End Sub
    Private Sub CubicInterpolationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CubicInterpolationToolStripMenuItem.Click
        LinearInterpolationToolStripMenuItem.Checked = False
        CosineInterpolationToolStripMenuItem.Checked = False
        CubicInterpolationToolStripMenuItem.Checked = True
        GradientSettings(CurrentGradient).Interpolation = 2
        FillGradient()
    End Sub
    Private Sub CosineInterpolationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CosineInterpolationToolStripMenuItem.Click
        LinearInterpolationToolStripMenuItem.Checked = False
        CosineInterpolationToolStripMenuItem.Checked = True
        CubicInterpolationToolStripMenuItem.Checked = False
        GradientSettings(CurrentGradient).Interpolation = 1
        FillGradient()
    End Sub
    Private Sub RGBColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RGBColorToolStripMenuItem.Click
        HSVColorToolStripMenuItem.Checked = False
        RGBColorToolStripMenuItem.Checked = True
        GradientSettings(CurrentGradient).ColorModel = 0
        FillGradient()
    End Sub
    Private Sub HSVColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HSVColorToolStripMenuItem.Click
        HSVColorToolStripMenuItem.Checked = True
        RGBColorToolStripMenuItem.Checked = False
        GradientSettings(CurrentGradient).ColorModel = 1
        FillGradient()
    End Sub

    ''' <summary>
    ''' The form is narrow when the item is unchecked and wide when it is checked. FillGradient then
    ''' draws the channel plot only when it is checked.
    ''' </summary>
    Private Sub ShowChannelsToolstripmenuitem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowChannelsToolstripmenuitem.Click
        Dim sze As New Size
        If ShowChannelsToolstripmenuitem.Checked = False Then
            sze.Width = 305
            sze.Height = 370
            Size = sze
        Else
            sze.Width = 485
            sze.Height = 370
            Size = sze
        End If
        FillGradient()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
    End Sub

    ''' <summary>
    ''' A click on a silver marker deletes that key and selects the key before it.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        Dim KeyPick
        KeyPick = pick_key(e.X, e.Y)
        If KeyPick > -1 Then
            KeyPick = Delete_Key(KeyPick)
            My_Keywork.WorkingKey = KeyPick
            Draw_Keys()
            FillGradient()
        End If
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        If NoNumUpdate Then Exit Sub
        ' NumericUpDown2.Value is converted to the Byte alpha of the working key.
        SetKeyAlpha(My_Keywork.WorkingKey, NumericUpDown2.Value)
        Draw_Keys()
        FillGradient()
    End Sub

    ''' <summary>
    ''' Writes the current gradient index, GradientSettings, and for each of the eight slots its
    ''' UBound followed by the array. The UBound lets LoadLastUsed size each array before reading
    ''' it. The working keys are first stored back into their slot.
    ''' </summary>
    Sub SavelastUsed()
        Dim FN As Integer
        Dim tempdir As String
        FN = FreeFile()
        tempdir = dogwaffle.Dog_GetTempDir
        Dim pastdir As String = CurDir()
        ChDir(tempdir)
        Select Case CurrentGradient
            Case 0
                Mykeys0 = Mykeys
            Case 1
                Mykeys1 = Mykeys
            Case 2
                Mykeys2 = Mykeys
            Case 3
                Mykeys3 = Mykeys
            Case 4
                Mykeys4 = Mykeys
            Case 5
                Mykeys5 = Mykeys
            Case 6
                Mykeys6 = Mykeys
            Case 7
                Mykeys7 = Mykeys
        End Select
        FileOpen(FN, LastUsed, OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
        FilePutObject(FN, CurrentGradient)
        FilePut(FN, GradientSettings)
        FilePut(FN, UBound(Mykeys0))
        FilePut(FN, Mykeys0)
        FilePut(FN, UBound(Mykeys1))
        FilePut(FN, Mykeys1)
        FilePut(FN, UBound(Mykeys2))
        FilePut(FN, Mykeys2)
        FilePut(FN, UBound(Mykeys3))
        FilePut(FN, Mykeys3)
        FilePut(FN, UBound(Mykeys4))
        FilePut(FN, Mykeys4)
        FilePut(FN, UBound(Mykeys5))
        FilePut(FN, Mykeys5)
        FilePut(FN, UBound(Mykeys6))
        FilePut(FN, Mykeys6)
        FilePut(FN, UBound(Mykeys7))
        FilePut(FN, Mykeys7)
        FileClose(FN)
        ChDir(pastdir)
    End Sub

    Sub LoadLastUsed()
        Dim FN As Integer
        Dim tempdir As String
        FN = FreeFile()
        tempdir = dogwaffle.Dog_GetTempDir
        Dim pastdir As String = CurDir()
        ' Any failure, such as no file yet, jumps to itsajunk. That closes all open files and
        ' restores the directory, leaving whatever was already read in place.
        On Error GoTo itsajunk
        ChDir(tempdir)
        FileOpen(FN, LastUsed, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        ' Must read in exactly the order SavelastUsed wrote. The gradient index is shown with
        ' NoNumUpdate set, so the swap handler does not run against slots that are only half
        ' loaded.
        FileGetObject(FN, CurrentGradient)
        NoNumUpdate = True
        NumericUpDown1.Value = CurrentGradient
        NoNumUpdate = False
        FileGet(FN, GradientSettings)
        Dim REDIMIT As Integer
        FileGet(FN, REDIMIT)
        ReDim Mykeys0(REDIMIT)
        FileGet(FN, Mykeys0)

        FileGet(FN, REDIMIT)
        ReDim Mykeys1(REDIMIT)
        FileGet(FN, Mykeys1)

        FileGet(FN, REDIMIT)
        ReDim Mykeys2(REDIMIT)
        FileGet(FN, Mykeys2)

        FileGet(FN, REDIMIT)
        ReDim Mykeys3(REDIMIT)
        FileGet(FN, Mykeys3)

        FileGet(FN, REDIMIT)
        ReDim Mykeys4(REDIMIT)
        FileGet(FN, Mykeys4)

        FileGet(FN, REDIMIT)
        ReDim Mykeys5(REDIMIT)
        FileGet(FN, Mykeys5)

        FileGet(FN, REDIMIT)
        ReDim Mykeys6(REDIMIT)
        FileGet(FN, Mykeys6)

        FileGet(FN, REDIMIT)
        ReDim Mykeys7(REDIMIT)
        FileGet(FN, Mykeys7)
        FileClose(FN)
        ' Mykeys now shares the loaded slot's array, and the menu checks are rebuilt from the
        ' loaded settings. Nothing is redrawn here.
        Select Case CurrentGradient
            Case 0
                Mykeys = Mykeys0
            Case 1
                Mykeys = Mykeys1
            Case 2
                Mykeys = Mykeys2
            Case 3
                Mykeys = Mykeys3
            Case 4
                Mykeys = Mykeys4
            Case 5
                Mykeys = Mykeys5
            Case 6
                Mykeys = Mykeys6
            Case 7
                Mykeys = Mykeys7
        End Select
        HSVColorToolStripMenuItem.Checked = False
        RGBColorToolStripMenuItem.Checked = False
        CubicInterpolationToolStripMenuItem.Checked = False
        CosineInterpolationToolStripMenuItem.Checked = False
        LinearInterpolationToolStripMenuItem.Checked = False
        Select Case GradientSettings(CurrentGradient).ColorModel
            Case 0
                RGBColorToolStripMenuItem.Checked = True
            Case 1
                HSVColorToolStripMenuItem.Checked = True
        End Select

        Select Case GradientSettings(CurrentGradient).Interpolation
            Case 0
                LinearInterpolationToolStripMenuItem.Checked = True
            Case 1
                CosineInterpolationToolStripMenuItem.Checked = True
            Case 2
                CubicInterpolationToolStripMenuItem.Checked = True
        End Select
        My_Keywork.WorkingKey = 0
        My_Keywork.IsDragging = False
        ChDir(pastdir)
        Exit Sub
itsajunk:
        On Error GoTo 0
        FileClose()
        ChDir(pastdir)
    End Sub

    ''' <summary>
    ''' The file holds eight tables of 256 rows by 4 bytes, 8192 bytes in all, followed by the same
    ''' key data as the last-used file.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim DialogResult As DialogResult
        Dim filename As String
        Dim FN As Integer
        Dim Current As Integer
        Dim cnt As Integer
        Dim cnt1 As Integer

        DialogResult = SaveFileDialog1.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        filename = SaveFileDialog1.FileName
        FN = FreeFile()

        ' Cycling through all eight gradients with drawing off recomputes each table in
        ' HoldsTheGradient and stores each slot's keys. Returning to Current then reloads the keys
        ' being edited.
        Current = CurrentGradient
        ShowNoRender = True
        ShowNoKeys = True
        For cnt = 0 To 7
            NumericUpDown1.Value = cnt
        Next
        NumericUpDown1.Value = Current
        ShowNoRender = False
        ShowNoKeys = False

        On Error GoTo errortrap
        FileOpen(FN, filename, OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
        Dim ByteGradient(255, 3) As Byte
        For cnt = 0 To 7
            For cnt1 = 0 To 255
                ByteGradient(cnt1, 0) = HoldsTheGradient(cnt1, 0, cnt)
                ByteGradient(cnt1, 1) = HoldsTheGradient(cnt1, 1, cnt)
                ByteGradient(cnt1, 2) = HoldsTheGradient(cnt1, 2, cnt)
                ByteGradient(cnt1, 3) = HoldsTheGradient(cnt1, 3, cnt)
            Next
            FilePut(FN, ByteGradient)
        Next
        FilePutObject(FN, CurrentGradient)
        FilePut(FN, GradientSettings)
        FilePut(FN, UBound(Mykeys0))
        FilePut(FN, Mykeys0)
        FilePut(FN, UBound(Mykeys1))
        FilePut(FN, Mykeys1)
        FilePut(FN, UBound(Mykeys2))
        FilePut(FN, Mykeys2)
        FilePut(FN, UBound(Mykeys3))
        FilePut(FN, Mykeys3)
        FilePut(FN, UBound(Mykeys4))
        FilePut(FN, Mykeys4)
        FilePut(FN, UBound(Mykeys5))
        FilePut(FN, Mykeys5)
        FilePut(FN, UBound(Mykeys6))
        FilePut(FN, Mykeys6)
        FilePut(FN, UBound(Mykeys7))
        FilePut(FN, Mykeys7)
        On Error GoTo 0
        FileClose(FN)
        Exit Sub
errortrap:
        On Error GoTo 0
        FileClose(FN)
        MsgBox("Error writing to file.")
    End Sub

    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        Dim DialogResult As DialogResult
        Dim filename As String
        Dim FN As Integer

        DialogResult = OpenFileDialog1.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        filename = OpenFileDialog1.FileName
        FN = FreeFile()

        On Error GoTo BailOut
        FileOpen(FN, filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        Dim REDIMIT As Integer

        'checks whether file is in new format
        Seek(FN, 8193)
        If EOF(FN) Then
            MsgBox("This is an old format grd file" + vbCrLf + _
                "that contains no gradient entries.")
            FileClose(FN)
            Exit Sub
        Else
            FileGetObject(FN, CurrentGradient)
            NoNumUpdate = True
            NumericUpDown1.Value = CurrentGradient
            NoNumUpdate = False
            FileGet(FN, GradientSettings)

            FileGet(FN, REDIMIT)
            ReDim Mykeys0(REDIMIT)
            FileGet(FN, Mykeys0)

            FileGet(FN, REDIMIT)
            ReDim Mykeys1(REDIMIT)
            FileGet(FN, Mykeys1)

            FileGet(FN, REDIMIT)
            ReDim Mykeys2(REDIMIT)
            FileGet(FN, Mykeys2)

            FileGet(FN, REDIMIT)
            ReDim Mykeys3(REDIMIT)
            FileGet(FN, Mykeys3)

            FileGet(FN, REDIMIT)
            ReDim Mykeys4(REDIMIT)
            FileGet(FN, Mykeys4)

            FileGet(FN, REDIMIT)
            ReDim Mykeys5(REDIMIT)
            FileGet(FN, Mykeys5)

            FileGet(FN, REDIMIT)
            ReDim Mykeys6(REDIMIT)
            FileGet(FN, Mykeys6)

            FileGet(FN, REDIMIT)
            ReDim Mykeys7(REDIMIT)
            FileGet(FN, Mykeys7)

            Select Case CurrentGradient
                Case 0
                    Mykeys = Mykeys0
                Case 1
                    Mykeys = Mykeys1
                Case 2
                    Mykeys = Mykeys2
                Case 3
                    Mykeys = Mykeys3
                Case 4
                    Mykeys = Mykeys4
                Case 5
                    Mykeys = Mykeys5
                Case 6
                    Mykeys = Mykeys6
                Case 7
                    Mykeys = Mykeys7
            End Select
            HSVColorToolStripMenuItem.Checked = False
            RGBColorToolStripMenuItem.Checked = False
            CubicInterpolationToolStripMenuItem.Checked = False
            CosineInterpolationToolStripMenuItem.Checked = False
            LinearInterpolationToolStripMenuItem.Checked = False
            Select Case GradientSettings(CurrentGradient).ColorModel
                Case 0
                    RGBColorToolStripMenuItem.Checked = True
                Case 1
                    HSVColorToolStripMenuItem.Checked = True
            End Select

            Select Case GradientSettings(CurrentGradient).Interpolation
                Case 0
                    LinearInterpolationToolStripMenuItem.Checked = True
                Case 1
                    CosineInterpolationToolStripMenuItem.Checked = True
                Case 2
                    CubicInterpolationToolStripMenuItem.Checked = True
            End Select
            My_Keywork.WorkingKey = 0
            My_Keywork.IsDragging = False
            Draw_Keys()
            FillGradient()
            On Error GoTo 0
            FileClose(FN)
            Exit Sub
        End If
BailOut:
        On Error GoTo 0
        FileClose(FN)
        MsgBox("Couldn't open gradient file.")
    End Sub

    ''' <summary>
    ''' Resets all eight gradients and the working keys to one opaque black key at row 0. ReDim
    ''' zeroes R, G and B. It also resets every setting to RGB and cubic. NoNumUpdate keeps the
    ''' index change from swapping slots.
    ''' </summary>
    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        ReDim Mykeys(1)
        ReDim Mykeys0(1)
        ReDim Mykeys1(1)
        ReDim Mykeys2(1)
        ReDim Mykeys3(1)
        ReDim Mykeys4(1)
        ReDim Mykeys5(1)
        ReDim Mykeys6(1)
        ReDim Mykeys7(1)
        Mykeys(0).A = 255
        Mykeys0(0).A = 255
        Mykeys1(0).A = 255
        Mykeys2(0).A = 255
        Mykeys3(0).A = 255
        Mykeys4(0).A = 255
        Mykeys5(0).A = 255
        Mykeys6(0).A = 255
        Mykeys7(0).A = 255
        Mykeys(0).Position = 0
        Mykeys0(0).Position = 0
        Mykeys1(0).Position = 0
        Mykeys2(0).Position = 0
        Mykeys3(0).Position = 0
        Mykeys4(0).Position = 0
        Mykeys5(0).Position = 0
        Mykeys6(0).Position = 0
        Mykeys7(0).Position = 0
        CurrentGradient = 0
        NoNumUpdate = True
        NumericUpDown1.Value = 0
        NoNumUpdate = False
        Dim i
        For i = 0 To 7
            GradientSettings(i).ColorModel = 0
            GradientSettings(i).Interpolation = 2
            GradientSettings(i).Dummy1 = 0
            GradientSettings(i).Dummy2 = 0
        Next
        RGBColorToolStripMenuItem.Checked = True
        HSVColorToolStripMenuItem.Checked = False
        LinearInterpolationToolStripMenuItem.Checked = False
        CosineInterpolationToolStripMenuItem.Checked = False
        CubicInterpolationToolStripMenuItem.Checked = True
        Draw_Keys()
        FillGradient()
    End Sub

    ''' <summary>
    ''' Resets only the gradient being edited to one opaque black key at row 0 with RGB and cubic.
    ''' Its slot receives this array at the next switch or save.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ReDim Mykeys(1)
        Mykeys(0).A = 255
        Mykeys(0).Position = 0
        GradientSettings(CurrentGradient).ColorModel = 0
        GradientSettings(CurrentGradient).Interpolation = 2
        GradientSettings(CurrentGradient).Dummy1 = 0
        GradientSettings(CurrentGradient).Dummy2 = 0
        RGBColorToolStripMenuItem.Checked = True
        HSVColorToolStripMenuItem.Checked = False
        LinearInterpolationToolStripMenuItem.Checked = False
        CosineInterpolationToolStripMenuItem.Checked = False
        CubicInterpolationToolStripMenuItem.Checked = True
        Draw_Keys()
        FillGradient()
    End Sub

    ''' <summary>
    ''' Flips the gradient top to bottom. Keys are taken in reverse order and each position becomes
    ''' 255 minus the old one, so the order stays ascending. Keys at 40, 80, 130, 190 and 220 become
    ''' 35, 65, 125, 175 and 215. The spare is copied but not moved.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim tempkeys(UBound(Mykeys)) As GradientKeys
        Dim I As Integer
        Dim II As Integer

        For I = 0 To UBound(Mykeys)
            tempkeys(I).A = Mykeys(I).A
            tempkeys(I).R = Mykeys(I).R
            tempkeys(I).G = Mykeys(I).G
            tempkeys(I).B = Mykeys(I).B
            tempkeys(I).Position = Mykeys(I).Position
            tempkeys(I).SortRelated = Mykeys(I).SortRelated
        Next
        For I = 0 To UBound(Mykeys) - 1
            II = UBound(Mykeys) - 1 - I
            Mykeys(I).A = tempkeys(II).A
            Mykeys(I).R = tempkeys(II).R
            Mykeys(I).G = tempkeys(II).G
            Mykeys(I).B = tempkeys(II).B
            Mykeys(I).Position = 255 - tempkeys(II).Position
            Mykeys(I).SortRelated = tempkeys(II).SortRelated

        Next
        Draw_Keys()
        FillGradient()
    End Sub
End Class
