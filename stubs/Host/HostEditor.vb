' Stand-in for the host image editor's automation class, which the plug-in programs create with
' CreateObject and the ProgId below. It is not an image editor: it holds one current image as three
' channel buffers, eight gradients, two interface colours and a paper texture, and writes the
' current image to a file so a plug-in's result can be looked at.
' Settings (environment variables):
'   HOST_IMAGE   image file read at first use as the current image (else a grey 160 x 120 image)
'   HOST_OUTPUT  file the current image is written to on dog_Refresh and Dog_Load_IM
'                (else output.png in the temp folder)
'   HOST_TEMP    the host's temp folder, created if missing (else host-temp in the system temp)
<Runtime.InteropServices.ProgId("Dogwaffle.Dogwaffle_Class")>
Public Class HostEditor
    Private Shared width, height As Integer
    Private Shared rbuffer, gbuffer, bbuffer As Byte(,)
    Private Shared gradients As Object()
    Private Shared gradientIndex As Integer
    Private Shared ReadOnly PenNames() As String = {"text", "background"}
    Private Shared ReadOnly PenColors() As Color = {Color.FromArgb(16, 16, 16), Color.FromArgb(212, 208, 200)}
    Private Const PaperSize As Integer = 128

    Public Function Dog_GetTempDir() As String
        Dim folder As String = Environment.GetEnvironmentVariable("HOST_TEMP")
        If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Path.GetTempPath(), "host-temp")
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ' The host opens the file as its current image and shows it (here: writes it to the output).
    Public Sub Dog_Load_IM(ByVal filename As String)
        SetImage(New Bitmap(New MemoryStream(File.ReadAllBytes(filename))))
        dog_Refresh()
    End Sub

    Private Sub SetImage(ByVal image As Bitmap)
        Dog_ChangeBufferSize(image.Width, image.Height, 0, 0, 0, 0)
        For y As Integer = 0 To height - 1
            For x As Integer = 0 To width - 1
                Dim c As Color = image.GetPixel(x, y)
                rbuffer(x, y) = c.R : gbuffer(x, y) = c.G : bbuffer(x, y) = c.B
            Next
        Next
    End Sub

    Private Sub EnsureImage()
        If rbuffer IsNot Nothing Then Exit Sub
        Dim filename As String = Environment.GetEnvironmentVariable("HOST_IMAGE")
        If String.IsNullOrEmpty(filename) Then
            Dim grey As New Bitmap(160, 120)
            Graphics.FromImage(grey).Clear(Color.Gray)
            SetImage(grey)
        Else
            SetImage(New Bitmap(New MemoryStream(File.ReadAllBytes(filename))))
        End If
    End Sub

    Public Function Dog_BufferWidth() As Integer
        EnsureImage()
        Return width
    End Function

    Public Function Dog_BufferHeight() As Integer
        EnsureImage()
        Return height
    End Function

    Public Function dog_GetRbuffer() As Byte(,)
        EnsureImage()
        Return CType(rbuffer.Clone(), Byte(,))
    End Function

    Public Function dog_Getgbuffer() As Byte(,)
        EnsureImage()
        Return CType(gbuffer.Clone(), Byte(,))
    End Function

    Public Function dog_Getbbuffer() As Byte(,)
        EnsureImage()
        Return CType(bbuffer.Clone(), Byte(,))
    End Function

    ' New blank buffers of the given size; the colour and mode arguments are taken and not used.
    Public Sub Dog_ChangeBufferSize(ByVal newWidth As Integer, ByVal newHeight As Integer, ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer, ByVal mode As Integer)
        width = newWidth
        height = newHeight
        rbuffer = New Byte(width - 1, height - 1) {}
        gbuffer = New Byte(width - 1, height - 1) {}
        bbuffer = New Byte(width - 1, height - 1) {}
    End Sub

    ' The set calls copy the part of the given array that falls inside the current size.
    Public Sub dog_SetRbuffer(ByVal buffer As Byte(,))
        CopyInto(buffer, rbuffer)
    End Sub

    Public Sub dog_SetGbuffer(ByVal buffer As Byte(,))
        CopyInto(buffer, gbuffer)
    End Sub

    Public Sub dog_Setbbuffer(ByVal buffer As Byte(,))
        CopyInto(buffer, bbuffer)
    End Sub

    Private Sub CopyInto(ByVal source As Byte(,), ByVal target As Byte(,))
        For y As Integer = 0 To Math.Min(height, source.GetLength(1)) - 1
            For x As Integer = 0 To Math.Min(width, source.GetLength(0)) - 1
                target(x, y) = source(x, y)
            Next
        Next
    End Sub

    ' Writes the current image to the output file (PNG unless the name asks for another format).
    Public Sub dog_Refresh()
        EnsureImage()
        Dim output As String = Environment.GetEnvironmentVariable("HOST_OUTPUT")
        If String.IsNullOrEmpty(output) Then output = Path.Combine(Dog_GetTempDir(), "output.png")
        Using image As New Bitmap(width, height)
            For y As Integer = 0 To height - 1
                For x As Integer = 0 To width - 1
                    image.SetPixel(x, y, Color.FromArgb(rbuffer(x, y), gbuffer(x, y), bbuffer(x, y)))
                Next
            Next
            image.Save(output, Imaging.ImageFormat.Png)
        End Using
    End Sub

    Public Function Dog_GetInterfacePen(ByVal name As String) As Integer
        Return Array.IndexOf(PenNames, name)
    End Function

    Public Sub Dog_ColorToRGB(ByVal pen As Integer, ByRef r As Integer, ByRef g As Integer, ByRef b As Integer)
        r = PenColors(pen).R
        g = PenColors(pen).G
        b = PenColors(pen).B
    End Sub

    ' Gradients are (256 entries, channel) byte arrays: eight ramps from black until one is set.
    Public Function Dog_GetGradient(ByVal index As Integer) As Object
        If gradients Is Nothing Then
            Dim ends() As Color = {Color.White, Color.Red, Color.Lime, Color.Blue, Color.Yellow, Color.Cyan, Color.Magenta, Color.Orange}
            gradients = New Object(7) {}
            For i As Integer = 0 To 7
                Dim ramp(255, 2) As Byte
                For k As Integer = 0 To 255
                    ramp(k, 0) = CByte(ends(i).R * k \ 255)
                    ramp(k, 1) = CByte(ends(i).G * k \ 255)
                    ramp(k, 2) = CByte(ends(i).B * k \ 255)
                Next
                gradients(i) = ramp
            Next
        End If
        Return gradients(index)
    End Function

    ' The host takes the values over into its own memory, so the caller may reuse its array.
    Public Sub dog_SetGradient(ByVal gradient As Object, ByVal index As Integer)
        Dog_GetGradient(index)
        gradients(index) = CType(gradient, Array).Clone()
    End Sub

    Public Function Dog_GetGradientIndex() As Integer
        Return gradientIndex
    End Function

    Public Function dog_GetPaperWidth() As Integer
        Return PaperSize
    End Function

    Public Function dog_GetPaperHeight() As Integer
        Return PaperSize
    End Function

    ' A seeded noise texture around 128: every call gives the same paper.
    Public Function Dog_GetBump() As Byte(,)
        Dim random As New Random(7)
        Dim bump(PaperSize - 1, PaperSize - 1) As Byte
        For y As Integer = 0 To PaperSize - 1
            For x As Integer = 0 To PaperSize - 1
                bump(x, y) = CByte(128 + random.Next(-40, 41))
            Next
        Next
        Return bump
    End Function
End Class
