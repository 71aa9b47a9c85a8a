Namespace DeskewModule
    ' declares of the user32 clipboard functions that Form1 calls, and of the kernel32
    ' memory functions it copies the clipboard's DIB handle with
    Public Class Clipbrd

        Public Declare Function OpenClipboard Lib "user32" (ByVal hwnd As Integer) As Integer
        ' Returns the handle of the clipboard data in the given format
        Public Declare Function GetClipboardData Lib "user32" (ByVal wFormat As Integer) As Integer
        Public Declare Function EmptyClipboard Lib "user32" () As Integer
        Public Declare Function SetClipboardData Lib "user32" (ByVal wFormat As Integer, ByVal hMem As Integer) As Integer
        Public Declare Function CloseClipboard Lib "user32" () As Integer

        Public Declare Function GlobalAlloc Lib "kernel32" (ByVal wFlags As Integer, ByVal dwBytes As Integer) As Integer
        Public Declare Function GlobalSize Lib "kernel32" (ByVal hMem As Integer) As Integer
        Public Declare Function GlobalLock Lib "kernel32" (ByVal hMem As Integer) As Integer
        Public Declare Function GlobalUnlock Lib "kernel32" (ByVal hMem As Integer) As Integer
        Public Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal Destination As Integer, ByVal Source As Integer, ByVal Length As Integer)

    End Class

End Namespace
