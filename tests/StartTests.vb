Public Class StartTests

    <Theory>
    <InlineData("001", Home001)>
    <InlineData("002", Home002)>
    Public Sub Start_OpensTheHomePage_AndTheCaptionShowsAddressAndTitle(part As String, home As String)
        UI.Run(Sub()
                   Dim form As Form = Programs.Start(part)
                   WaitFor(Function() form.Text = home & "      ||     " & TitleOf(home), "the caption")
                   Assert.Equal(home, Browser(form).Url.OriginalString)
                   form.Close()
               End Sub)
    End Sub
End Class
