Public Class StartTests

    <Fact>
    Public Sub StartOpensTheWindowOnlyWhenTheDisclaimerIsAccepted()
        Dim run As Action = Sub() Global.AceShutdown.My.MyApplication.Main(New String() {})
        Dim shown As String = Nothing
        Ui.Answering(run, {"OK"},
                     Sub()
                         Dim form As Global.AceShutdown.Form1 = Application.OpenForms.OfType(Of Global.AceShutdown.Form1).Single()
                         shown = form.Visible & " " & form.AS_Version_Label.Text & " " & form.Check_For_Updates_Label.Text
                         form.Close()
                     End Sub)
        Assert.Equal("True Version: 1.0.1.0 No New Updates", shown)

        ' Cancel ends the program by itself; a window left open is closed here so the run returns.
        Dim leftOpen As Boolean
        Ui.Answering(run, {"Cancel"},
                     Sub()
                         For Each form As Global.AceShutdown.Form1 In Application.OpenForms.OfType(Of Global.AceShutdown.Form1).ToArray()
                             leftOpen = True
                             form.Close()
                         Next
                     End Sub)
        Assert.False(leftOpen)
        ' Mono leaves that run's quit message queued on this thread: take it before another test shows a form.
        Application.DoEvents()
    End Sub

End Class
