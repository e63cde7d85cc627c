''' <summary>
''' Link between a user and a workstation: both keys and both navigation properties.
''' </summary>
Public Class netachuser_workstation
    Public Property UserID As Long
    Public Property WorkstationID As Long

    Public Overridable Property netachuser As netachuser
    Public Overridable Property workstation As workstation

End Class
