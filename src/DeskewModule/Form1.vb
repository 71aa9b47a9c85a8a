Imports System.Runtime.InteropServices
Imports WindowsApplication1.DeskewModule

Namespace DeskewModule
    ' declares
    Public Class DeskewModule

        ''' <summary>
        ''' Returns the session value that every other DESKEW call takes; each session is closed
        ''' with DESKEW_Done.
        ''' </summary>
        Public Declare Function DESKEW_Init Lib "recodeskew.dll" (ByVal Name As String, ByVal Key As String) As Integer
        Public Declare Sub DESKEW_Done Lib "recodeskew.dll" (ByVal Session As Integer)
        ' Auto detection of skew angle and correcting the image
        Public Declare Function DESKEW_DetectAndCorrect Lib "recodeskew.dll" (ByVal Session As Integer, _
                                                            ByVal DIBHandle As Integer) As Double


        '  Auto detection of skew angle
        Public Declare Function DESKEW_Detect Lib "recodeskew.dll" (ByVal Session As Integer, _
                                                        ByVal DIBHandle As Integer, _
                                                        ByVal MaxAngle As Double, _
                                                        ByVal AngleAccuracy As Double, _
                                                        ByVal aStep As Integer, _
                                                        ByVal EdgePixelsToSkip As Integer) As Double

        '  Auto detection of skew angle based on black pixels in borders
        Public Declare Function DESKEW_DetectUsingBlackBorders Lib "recodeskew.dll" (ByVal Session As Integer, _
                                                        ByVal DIBHandle As Integer, _
                                                        ByVal MaxAngle As Double, _
                                                        ByVal HasNoise As Boolean, _
                                                        ByVal BordersToUse As Integer) As Double

        ' Deskewing (correction of given skew angle).  Angle should be previously detected or entered by user.
        Public Declare Sub DESKEW_Correct Lib "recodeskew.dll" _
                            (ByVal Session As Integer, _
                            ByVal DIBHandle As Integer, _
                            ByVal Angle As Double, _
                            ByVal FillWhite As Integer, _
                            ByVal Interpolation As Integer, _
                            ByVal Resize As Integer)


        '  Deskewing (correction of given skew angle).  Angle should be previously detected or entered by user.
        ' Allowes HSkew(rotate) and VSkew(slant) . Only for connected components
        Public Declare Sub DESKEW_CorrectEx Lib "recodeskew.dll" _
                            (ByVal Session As Integer, _
                            ByVal DIBHandle As Integer, _
                            ByVal HSkewAngle As Double, _
                            ByVal VSkewHangle As Double, _
                            ByVal FillColor As Integer, _
                            ByVal Interpolation As Integer, _
                            ByVal Resize As Integer)

    End Class

End Namespace

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Property vbCFDIB() As Integer
    Dim Session As Integer
    Dim DIBHandle As Integer
    Dim Checkfill As Integer
    Dim CheckInterp As Integer
    Dim Angle As Double
    Dim hwnd As Integer
    Dim dummy As Long

    ''' <summary>
    ''' Reads a DIB from the clipboard, detects its skew, corrects it in place and writes it
    ''' back. The clipboard stays open from the handle read through every DESKEW call until
    ''' CloseClipboard, and the session is closed before the clipboard.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' 8 is the Windows CF_DIB clipboard format, matching the DataFormats.Dib check below.
        vbCFDIB = 8

        Dim cDataObj As IDataObject = Clipboard.GetDataObject()

        'DIB formatted data is available.
        If cDataObj IsNot Nothing AndAlso cDataObj.GetDataPresent(DataFormats.Dib) Then

            ' Open Clipboard, owned by this form so that SetClipboardData works after EmptyClipboard
            hwnd = Me.Handle.ToInt32()
            If WindowsApplication1.DeskewModule.Clipbrd.OpenClipboard(hwnd) = 0 Then
                MsgBox("Clipboard is in use by another application !")
                Exit Sub
            End If

            Try
                ' Get DIBHandle from Clipboard
                DIBHandle = WindowsApplication1.DeskewModule.Clipbrd.GetClipboardData(vbCFDIB)

                ' Init session (variable Name and Key must be filled in)
                Session = WindowsApplication1.DeskewModule.DeskewModule.DESKEW_Init("demo", "demo")
                Try
                    ' Call Skew Detection procedure

                    Angle = WindowsApplication1.DeskewModule.DeskewModule.DESKEW_Detect(Session, DIBHandle, 5, 0.25, -1, 7)

                    ' DESKEW_Correct takes Integer flags, so each check box is mapped to 1 or 0.
                    If (CheckBox1.Checked) Then
                        Checkfill = 1
                    Else
                        Checkfill = 0
                    End If

                    If (CheckBox2.Checked) Then
                        CheckInterp = 1
                    Else
                        CheckInterp = 0
                    End If


                    ' Angle comes from a search limited to MaxAngle 5 with AngleAccuracy 0.25 and 7
                    ' edge pixels skipped. Exactly 0 leaves both the image and the clipboard
                    ' unchanged.
                    If Angle <> 0 Then
                        '  Call Skew Correction procedure
                        WindowsApplication1.DeskewModule.DeskewModule.DESKEW_Correct(Session, DIBHandle, Angle, Checkfill, CheckInterp, 0)
                        ' EmptyClipboard frees DIBHandle, which the clipboard owns, so the corrected DIB
                        ' is first copied into a new moveable (2, GMEM_MOVEABLE) block.
                        Dim DIBSize As Integer = WindowsApplication1.DeskewModule.Clipbrd.GlobalSize(DIBHandle)
                        Dim DIBCopy As Integer = WindowsApplication1.DeskewModule.Clipbrd.GlobalAlloc(2, DIBSize)
                        WindowsApplication1.DeskewModule.Clipbrd.CopyMemory(WindowsApplication1.DeskewModule.Clipbrd.GlobalLock(DIBCopy), WindowsApplication1.DeskewModule.Clipbrd.GlobalLock(DIBHandle), DIBSize)
                        WindowsApplication1.DeskewModule.Clipbrd.GlobalUnlock(DIBHandle)
                        WindowsApplication1.DeskewModule.Clipbrd.GlobalUnlock(DIBCopy)
                        ' All existing formats are removed so only the corrected DIB remains on the
                        ' clipboard.
                        dummy = WindowsApplication1.DeskewModule.Clipbrd.EmptyClipboard()
                        dummy = WindowsApplication1.DeskewModule.Clipbrd.SetClipboardData(vbCFDIB, DIBCopy)
                        ' Angle is shown as Detect returned it, in degrees, for example 1.25.
                        MsgBox("Image deskewed for  " & Angle & " degrees is available in clipboard !")
                    Else
                        MsgBox("Image don't need deskewing !")
                    End If

                Finally
                    '  Done session
                    WindowsApplication1.DeskewModule.DeskewModule.DESKEW_Done(Session)
                End Try
            Finally
                ' Close Clipboard
                WindowsApplication1.DeskewModule.Clipbrd.CloseClipboard()
            End Try
        Else
            ' Reached when the clipboard holds no DIB format, so the native library is never
            ' called.
            MsgBox("No BMP available in clipboard !")
        End If


    End Sub

End Class
