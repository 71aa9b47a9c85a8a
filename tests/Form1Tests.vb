Imports System.Reflection
Imports Xunit

Public Class Form1Tests

    ' Runs the program's real start, the exe's entry point, and closes the main form it opens.
    <Fact>
    Public Sub StartOpensForm1()
        Dim opened As Form = Nothing
        Dim timer As New Timer With {.Interval = 100}
        ' Ticks run only while a message loop pumps, so this handler polls every 100 ms until a
        ' form is open, keeps the first one and closes it.
        AddHandler timer.Tick, Sub()
                                   If Application.OpenForms.Count = 0 Then Return
                                   timer.Stop()
                                   opened = Application.OpenForms(0)
                                   opened.Close()
                               End Sub
        timer.Start()
        ' Nothing is the target because an entry point is Shared; the one argument is an empty
        ' command line.
        GetType(WindowsApplication1.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        timer.Dispose()
        ' If no form ever opened, opened stays Nothing and this check fails.
        Assert.IsType(Of WindowsApplication1.Form1)(opened)
        Assert.Equal("Deskew demo", opened.Text)
    End Sub

    ' Clicks the deskew button and returns what the message box said, closing it.
    Private Function ClickAndReadMessage(form As Form) As String
        Dim said As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Any open form other than the one under test is taken as the
                                   ' message box, and its private msgbox_text field is read by
                                   ' reflection.
                                   For Each open As Form In Application.OpenForms
                                       If open IsNot form Then
                                           timer.Stop()
                                           said = CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open))
                                           open.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            ' A modal box opened by the click runs its own loop, which is what fires the tick that
            ' reads and closes it.
            CType(form.Controls("Button1"), Button).PerformClick()
        Finally
            timer.Dispose()
        End Try
        ' Stays Nothing when no other form appeared.
        Return said
    End Function

    <Fact>
    Public Sub ButtonWithoutImageSaysNoBmp()
        Using form As New WindowsApplication1.Form1()
            form.Show()
            ' Text and then an empty clipboard must both give the same message, as neither holds a
            ' bitmap.
            Clipboard.SetText("hello")
            Assert.Equal("No BMP available in clipboard !", ClickAndReadMessage(form))
            Clipboard.Clear()
            Assert.Equal("No BMP available in clipboard !", ClickAndReadMessage(form))
        End Using
    End Sub

End Class
