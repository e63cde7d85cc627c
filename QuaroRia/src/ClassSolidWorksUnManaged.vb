''' <summary>
''' Asks Windows which top-level window lies under the mouse pointer.
''' </summary>
Public Class ClassSolidWorksUnManaged

    Private Const GA_ROOT As UInteger = 2

    <StructLayout(LayoutKind.Sequential)>
    Private Structure POINTAPI
        Public X As Integer
        Public Y As Integer
    End Structure

    <DllImport("user32.dll")>
    Private Shared Function WindowFromPoint(ByVal pt As POINTAPI) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Private Shared Function GetAncestor(ByVal hWnd As IntPtr, ByVal gaFlags As UInteger) As IntPtr
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function GetWindowText(ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer) As Integer
    End Function

    ''' <summary>
    ''' True when the title of the root window under the pointer holds "SOLIDWORKS", in any case.
    ''' </summary>
    Public Function IsDroppedInSolidWorks() As Boolean
        Dim pt As New POINTAPI With {.X = Cursor.Position.X, .Y = Cursor.Position.Y}
        Dim hWnd As IntPtr = WindowFromPoint(pt)
        Dim hWndRoot As IntPtr = GetAncestor(hWnd, GA_ROOT)
        Dim sbTitle As New StringBuilder(256)
        GetWindowText(hWndRoot, sbTitle, sbTitle.Capacity)
        Return sbTitle.ToString.IndexOf("SOLIDWORKS", StringComparison.OrdinalIgnoreCase) >= 0
    End Function

End Class
