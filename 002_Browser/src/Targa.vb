Imports System.IO
Module Targa

#Region "Load Targa Function"
    Public Function LoadTarga(ByVal filename As String) As Bitmap

        ' Use Microsoft.VisualBasic FilesIO methods

        Dim thefile As Integer
        Dim TargaHeader As TargaHeaderStructure
        Dim TheBytesPerPixel As Integer
        Dim TheImageArray() As Byte
        Dim TheError As String

        ' Get next available file handle
        thefile = FreeFile()

        Try

            ' open the file for input
            ' Specify binary as opposed to random access
            FileOpen(thefile, filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

            ' Get the header information from the file
            FileGet(thefile, TargaHeader)

            'Some other checks can be added easily

            Select Case TargaHeader.ImageType
                Case 0
                    ' this means no image data present in file
                    TheError = "No Image Present"
                    GoTo DoDefault

                Case 9
                    ' This code does not support color mapped, RLE compressed Targas
                    TheError = "Color mapped, RLE compressed Targas not supported"
                    GoTo DoDefault

                Case 11
                    ' Greyscale RLE compressed Targas not currently supported
                    TheError = "Greyscale RLE compressed Targas not currently supported"
                    GoTo DoDefault

            End Select

            ' Now, seek in file by length of ID field
            ' (no need to read it)
            Seek(thefile, Seek(thefile) + TargaHeader.IDLength)

            Select Case TargaHeader.ImageType
                ' Only reading type 2 targas (full color)
                ' Read color map here if necessary
                ' Not supported at present
                ' Still other options possible:
                ' Floating point multibyte color components
                ' Color image data
                ' Floating point gray components
                ' Floating point multibyte color components
                ' Video files with binary, field and border information

                Case 2 ' Trucolor non-compressed image
                    ' Assume bits per pixel of 32, otherwise ...

                    TheBytesPerPixel = CInt(TargaHeader.BitsPerPixel / 8)
                    ReDim TheImageArray((TargaHeader.ImageHeight) * (TargaHeader.ImageWidth * TheBytesPerPixel) - 1)

                    FileGet(thefile, TheImageArray)

                    FileClose(thefile)

                    Return LockMyBitmap(TargaHeader, TheImageArray, TheBytesPerPixel)

            End Select

        Catch
            ' No physical file exists ...
        End Try


DoDefault:

        ' If no image is read create one with:

        Dim ReturnBitmap As New Bitmap(40, 60, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

        Dim g As Graphics

        g = Graphics.FromImage(ReturnBitmap)

        ' .. Something visual, but simple to understand
        g.Clear(Color.AliceBlue)
        Using b As New System.Drawing.Drawing2D.LinearGradientBrush( _
        New Point(0, 0), _
        New Point(40, 60), _
        Color.AliceBlue, _
        Color.LightGray)
            g.FillRectangle(b, 0, 0, 40, 60)
        End Using

        With g
            .SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim p As New Pen(Brushes.Red, 4)
            .DrawLine(p, 10, 10, 30, 50)
            .DrawLine(p, 30, 10, 10, 50)
            .TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Using f As New Font("times new roman", 7)
                .DrawString("Targa", f, Brushes.Black, 4, 1)
            End Using
            p.Dispose()
        End With
        g.Dispose()

        FileClose(thefile)

        Return ReturnBitmap

    End Function
#End Region

    Structure TargaHeaderStructure

        Dim IDLength As Byte
        Dim ColorMapType As Byte
        Dim ImageType As Byte
        Dim FirstColormapEntry As Int16
        Dim ColorMapLength As Int16
        Dim ColorMapEntrySize As Byte
        Dim ImageXOrg As Int16
        Dim ImageYOrg As Int16
        Dim ImageWidth As Int16
        Dim ImageHeight As Int16
        Dim BitsPerPixel As Byte
        Dim ImageDescriptorBits As Byte


        ' Pixel order could be important where combined RBG and Alpha channels
        ' are being acquired. However alpha channel is an unlikely doubled....
        ' Byte order can flag inversion when catching that TARGA header info

    End Structure

#Region "Create Bitmap Function"
    ' This function converts a 32bppRgb to a 24bppRgb image.
    '
    Public Function LockMyBitmap( _
        ByRef Targaheader As TargaHeaderStructure, _
        ByRef Myarray() As Byte, _
        ByVal BytesPerPixel As Integer) As Bitmap

        ' This function converts a 32bppRgb to a 24bppRgb image.
        ' It assumes the original array may contain Alpha.

        Dim MyrowIndex, RowStep As Integer
        Dim MyColsIndex As Integer
        Dim DestRowIndex As Integer
        Dim memOffset, DestStride, DestMemPtr As Integer
        Dim memptr As IntPtr

        Dim Blue, Green, Red As Byte
        Dim TheBitmap As Bitmap
        Dim DestArray() As Byte

        Dim MyBitmapdata As Drawing.Imaging.BitmapData

        Dim I, J As Integer
        Dim TotalBytes As Integer

        Dim TheImageWidth As Integer = CInt(Targaheader.ImageWidth)
        Dim TheImageHeight As Integer = CInt(Targaheader.ImageHeight)

        TheBitmap = New Bitmap(TheImageWidth, TheImageHeight, Imaging.PixelFormat.Format24bppRgb)

        ' Beginning of reading an array. Locking bytes and Reading Bytes
        ' First, Lock a part of the bitmap.

        MyBitmapdata = TheBitmap.LockBits( _
                    New Rectangle(0, 0, TheImageWidth, TheImageHeight), _
                    System.Drawing.Imaging.ImageLockMode.ReadWrite, _
                    TheBitmap.PixelFormat)

        memptr = MyBitmapdata.Scan0
        TotalBytes = MyBitmapdata.Stride * TheBitmap.Height

        ReDim DestArray(TotalBytes - 1)

        DestStride = MyBitmapdata.Stride

        ' bytes per pixel needs to be read into source array !

        If (Targaheader.ImageDescriptorBits And &H20) = 0 Then
            ' use value here to avoid having to flip image
            I = TheImageHeight - 1
            J = 0
            RowStep = -1
        Else
            I = 0
            J = TheImageHeight - 1
            RowStep = 1
        End If

        ' Now increment or decrement according to orientation
        ' If BitsPerPixel is 32, write out Alpha
        ' If graphic is a single color, blue,green or red, write
        ' This will require both another array and further image processing,
        ' which can be done here if desired....

        For MyrowIndex = I To J Step RowStep
            memOffset = MyrowIndex * (TheImageWidth * BytesPerPixel)
            DestMemPtr = DestRowIndex * DestStride
            For MyColsIndex = 0 To TheImageWidth - 1
                ' Alpha is not needed
                If BytesPerPixel = 2 Then
                    ' 16 bits: five each of blue, green and red, low byte first
                    Blue = CByte((Myarray(memOffset) And &H1F) << 3)
                    Green = CByte(((Myarray(memOffset) >> 5) Or ((Myarray(memOffset + 1) And 3) << 3)) << 3)
                    Red = CByte((Myarray(memOffset + 1) And &H7C) << 1)
                Else
                    Blue = Myarray(memOffset)
                    Green = Myarray(memOffset + 1)
                    Red = Myarray(memOffset + 2)
                End If
                memOffset = memOffset + BytesPerPixel
                DestArray(DestMemPtr) = Blue
                DestArray(DestMemPtr + 1) = Green
                DestArray(DestMemPtr + 2) = Red
                DestMemPtr = DestMemPtr + 3
            Next
            DestRowIndex = DestRowIndex + 1
        Next
        System.Runtime.InteropServices.Marshal.Copy(DestArray, 0, _
            memptr, TotalBytes)
        TheBitmap.UnlockBits(MyBitmapdata)
        Return TheBitmap
    End Function
#End Region
End Module
