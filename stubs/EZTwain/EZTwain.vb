' Stand-in for the TWAIN scanner wrapper EZTwain (a device library). No scanner is attached
' here: there is no image source to select, and the setting for the scanner's dialogs is kept.
Public Class EZTwain

    Private Shared DialogeVerbergen As Integer

    ' Returns 1 when a source was selected, 0 when there is none.
    Public Shared Function SelectImageSource(hwnd As IntPtr) As Integer
        Return 0
    End Function

    ' 1 hides the scanner's dialogs, 0 shows them.
    Public Shared Sub SetHideUI(hide As Integer)
        DialogeVerbergen = hide
    End Sub

End Class
