''' <summary>
''' Paints a form black and passes margins with only an 80-pixel top inset to
''' DwmExtendFrameIntoClientArea, so the window's glass frame extends 80 pixels down into the form's
''' client area.
''' </summary>
Module Glass_Look

    ''' <summary>
    ''' Field order must match the native MARGINS layout (left, right, top, bottom), because the
    ''' structure is passed by reference to native code.
    ''' </summary>
    Structure MARGINS
        Dim cxLeftWidth As Integer
        Dim cxRightWidth As Integer
        Dim cyTopHeight As Integer
        Dim cyBottomHeight As Integer
    End Structure

    Declare Function DwmExtendFrameIntoClientArea Lib "DwmApi.dll" (ByVal hWnd As Integer, _
        ByRef pMarInset As MARGINS) As Long

    Public Sub GlassLookMe(ByVal myObject As Form)
        Dim result As Integer
        Dim margins As MARGINS
        ' Black client pixels show as glass inside the extended frame region.
        myObject.BackColor = Color.Black
        margins.cxLeftWidth = 0
        margins.cxRightWidth = 0
        margins.cyBottomHeight = 0
        margins.cyTopHeight = 80

        result = DwmExtendFrameIntoClientArea(myObject.Handle, margins)
    End Sub

End Module
