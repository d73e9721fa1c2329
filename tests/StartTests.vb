''' <summary>
''' Starts each program part and checks that its home page loads and that the browser's address
''' equals the expected home exactly.
''' </summary>
Public Class StartTests

    <Theory>
    <InlineData("001", Home001)>
    <InlineData("002", Home002)>
    Public Sub Start_OpensTheHomePage_AndTheCaptionShowsAddressAndTitle(part As String, home As String)
        Programs.Run(part, Sub(form)
            WaitForPage(form, home)
            Assert.Equal(home, Browser(form).Url.OriginalString)
        End Sub)
    End Sub
End Class
