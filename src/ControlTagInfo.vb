''' <summary>
''' Holds a width, height, left, top and font size, all set together by the constructor and
''' afterwards open to reading and writing as public properties.
''' </summary>
Public Class ControlTagInfo
    Public Property OriginalWidth As Integer
    Public Property OriginalHeight As Integer
    Public Property OriginalLeft As Integer
    Public Property OriginalTop As Integer
    Public Property OriginalFontSize As Single

    ''' <summary>
    ''' No argument is checked, so zero or negative values are stored unchanged.
    ''' </summary>
    Public Sub New(ByVal width As Integer, ByVal height As Integer, ByVal left As Integer, ByVal top As Integer, ByVal fontSize As Single)
        OriginalWidth = width
        OriginalHeight = height
        OriginalLeft = left
        OriginalTop = top
        OriginalFontSize = fontSize
    End Sub
End Class
