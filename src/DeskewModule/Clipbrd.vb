Namespace DeskewModule
    ' declares of the user32 clipboard functions that Form1 calls
    Public Class Clipbrd

        Public Declare Function OpenClipboard Lib "user32" (ByVal hwnd As Integer) As Integer
        ' Returns the handle of the clipboard data in the given format
        Public Declare Function GetClipboardData Lib "user32" (ByVal wFormat As Integer) As Integer
        Public Declare Function EmptyClipboard Lib "user32" () As Integer
        Public Declare Function SetClipboardData Lib "user32" (ByVal wFormat As Integer, ByVal hMem As Integer) As Integer
        Public Declare Function CloseClipboard Lib "user32" () As Integer

    End Class

End Namespace
