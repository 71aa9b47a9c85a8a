Imports Xunit

Public Class Form1Tests

    ' Runs the program's real start, the exe's entry point, and closes the main form it opens.
    <Fact>
    Public Sub StartOpensForm1()
        Dim opened As Form = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   If Application.OpenForms.Count = 0 Then Return
                                   timer.Stop()
                                   opened = Application.OpenForms(0)
                                   opened.Close()
                               End Sub
        timer.Start()
        GetType(WindowsApplication1.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        timer.Dispose()
        Assert.IsType(Of WindowsApplication1.Form1)(opened)
        Assert.Equal("Deskew demo", opened.Text)
    End Sub

End Class
