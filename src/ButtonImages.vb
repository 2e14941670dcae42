''' <summary>
''' Placeholder for the program's hidden button images: each function returns a blank image of the
''' button's size, so the buttons and sliders show and work without the art.
''' </summary>
Friend Module ButtonImages
    ''' <summary>
    ''' Each call makes a new Bitmap, which holds unmanaged resources, so the caller owns it and
    ''' should dispose it. A zero or negative size would throw ArgumentException, so every size
    ''' passed below is positive.
    ''' </summary>
    Private Function Blank(ByVal width As Integer, ByVal height As Integer) As Image
        Return New Bitmap(width, height)
    End Function

    Public Function NoVoiceImage() As Image
        Return Blank(16, 16)
    End Function
    Public Function VolumeUpImage() As Image
        Return Blank(16, 16)
    End Function
    ''' <summary>
    ''' FastForwardImage and its hover image are both 21 by 12, so swapping one for the other keeps
    ''' the same size.
    ''' </summary>
    Public Function FastForwardImage() As Image
        Return Blank(21, 12)
    End Function
    Public Function FastForwardHoverImage() As Image
        Return Blank(21, 12)
    End Function
    Public Function FastReverseImage() As Image
        Return Blank(21, 12)
    End Function
    Public Function FastReverseHoverImage() As Image
        Return Blank(21, 12)
    End Function
    Public Function arj() As Image
        Return Blank(21, 12)
    End Function
    ''' <summary>
    ''' The brackets let the VB keyword To be used as a function name.
    ''' </summary>
    Public Function [to]() As Image
        Return Blank(21, 12)
    End Function
    Public Function tp() As Image
        Return Blank(21, 12)
    End Function
    Public Function tq() As Image
        Return Blank(21, 12)
    End Function
    Public Function tr() As Image
        Return Blank(21, 12)
    End Function
    Public Function ts() As Image
        Return Blank(21, 12)
    End Function
    Public Function tt() As Image
        Return Blank(16, 16)
    End Function
    Public Function tx() As Image
        Return Blank(16, 16)
    End Function
    Public Function ty() As Image
        Return Blank(16, 16)
    End Function
    Public Function tz() As Image
        Return Blank(16, 16)
    End Function
    ''' <summary>
    ''' The functions ua and ud are the only ones that return a 15 by 10 image.
    ''' </summary>
    Public Function ua() As Image
        Return Blank(15, 10)
    End Function
    Public Function ub() As Image
        Return Blank(16, 16)
    End Function
    Public Function uc() As Image
        Return Blank(16, 16)
    End Function
    Public Function ud() As Image
        Return Blank(15, 10)
    End Function
End Module
