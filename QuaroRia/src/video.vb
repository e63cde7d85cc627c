''' <summary>
''' Stores a video's numeric ID, name and URL, with no logic.
''' </summary>
Public Class video
    Public Property VideoID As Long
    Public Property VideoName As String

    Public Property VideoURL As String


End Class
