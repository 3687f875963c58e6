' Stand-in for the TWAIN scanner wrapper EZTwain (a device library). No scanner is attached
' here: there is no image source to select, no scanner dialog to hide and nothing to scan.
Public Class EZTwain

    ' Returns 1 when a source was selected, 0 when there is none.
    Public Shared Function SelectImageSource(hwnd As IntPtr) As Integer
        Return 0
    End Function

    ' 1 hides the scanner's dialogs, 0 shows them; without a scanner there are none.
    Public Shared Sub SetHideUI(hide As Integer)
    End Sub

    ' Scans one page into the file; returns 0 when the file was written. Without a scanner nothing is
    ' scanned and no file is written.
    Public Shared Function AcquireToFilename(hwnd As IntPtr, fileName As String) As Integer
        Return -1
    End Function

End Class
