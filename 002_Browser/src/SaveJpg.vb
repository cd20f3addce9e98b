Imports System.Drawing.Imaging
Module SaveJpg

    ' This method saves the given image to the specifed file in JPEG format.
    Sub SaveJpeg(ByVal path As String, ByVal img As Image, ByVal quality As Long)
        If quality < 0 OrElse quality > 100 Then
            Throw New ArgumentOutOfRangeException("quality", "quality must be between 0 and 100.")
        End If

        ' Encoder parameter for image quality 
        Dim qualityParam As New EncoderParameter(Encoder.Quality, quality)

        ' JPEG image codec 
        Dim jpegCodec As ImageCodecInfo = GetEncoderInfo("image/jpeg")

        Dim encoderParams As New EncoderParameters(1)
        encoderParams.Param(0) = qualityParam
        img.Save(path, jpegCodec, encoderParams)
    End Sub

    ' Returns the image codec with the given mime type 
    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer

        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next

        Return Nothing
    End Function

End Module
