' Fills the shared saw array with a 256-entry byte shape chosen by Form1's ComboBox2, softens it
' with four three-point averaging passes, and declares noise functions from a native DLL. saw2 is
' scratch space for the blur and ends equal to saw.
Option Explicit On
Module Module1

    ''' <summary>
    ''' An upper bound of 256 gives 257 elements, but only indices 0 to 255 are filled.
    ''' </summary>
    Public saw(256) As Byte, saw2(256) As Byte
    ' The colour picker that Form1's and GradientDialog's colour buttons open.
    Public ColorPickerDialog As New ColorDialog

    Public Sub InitTexture()

        Dim i As Integer
        Dim y As Integer
        Dim z As Integer

        Dim Yprev As Single
        Dim Ycur As Single
        Dim Ynext As Single


        If Form1.ComboBox2.SelectedIndex = 0 Then
            'saw-tooth
            For i = 0 To 255
                ' Steps of 8 reset at 256, so 8 to 248 then 0 repeats every 32 entries.
                y = y + 8
                If y > 255 Then y = 0
                saw(i) = y
            Next i
        End If



        If Form1.ComboBox2.SelectedIndex = 1 Then
            'square
            For i = 0 To 255
                ' y from 4 to 128 gives 255, and y from 132 to 256 gives 80, for a 64-entry
                ' period.
                y = y + 4
                If y > 128 Then
                    saw(i) = 80
                Else : saw(i) = 255
                End If


                If y > 255 Then y = 0
            Next i
        End If

        If Form1.ComboBox2.SelectedIndex = 2 Then
            'sinus

            For i = 0 To 255

                saw(i) = Math.Abs(Math.Sin(i / 20) * 255)


            Next i
        End If


        If Form1.ComboBox2.SelectedIndex = 3 Then
            'cantor
            For i = 0 To 255

                ' Entries up to 127 become 0, 128 gives 12, and from 149 on the value is 255.
                y = (i - 127) * 12
                If (y > 255) Then
                    y = 255
                ElseIf (y < 0) Then
                    y = 0
                End If

                saw(i) = y

            Next i


        End If
        'blur 
        Array.Copy(saw, saw2, saw.Length)
        ' Each pass reads the previous values, so 0, 255, 0 becomes 85 in the middle; entries 0
        ' and 255 never change.
        For z = 1 To 4
            For i = 1 To 254
                Yprev = saw(i - 1)
                Ycur = saw(i)
                Ynext = saw(i + 1)
                saw2(i) = (Yprev + Ycur + Ynext) / 3
            Next i
            Array.Copy(saw2, saw, saw.Length)
        Next z

    End Sub

    Public Declare Function noise1 Lib "drfilter2.dll" (ByRef MyVector As Single) As Single
    Public Declare Function noise2 Lib "drfilter2.dll" (ByRef MyVector As Single) As Single
    Public Declare Function noise3 Lib "drfilter2.dll" (ByRef MyVector As Single) As Single

End Module
