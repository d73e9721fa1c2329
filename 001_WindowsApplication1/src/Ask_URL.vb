''' <summary>
''' The Enter URL dialog. Form1 prefills url_txt, shows it and disables itself; enabling Form1
''' again runs its EnabledChanged handler, which reads the address back from tmp.txt.
''' </summary>
Public Class Ask_URL

    ''' <summary>
    ''' Writes the address to tmp.txt in the current folder as one quoted field, so that Input
    ''' reads it back whole even when it holds commas.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        Dim filenumber As Integer

        filenumber = FreeFile()
        FileOpen(filenumber, "tmp.txt", OpenMode.Output)
        WriteLine(filenumber, url_txt.Text)
        FileClose(filenumber)

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' OK, Cancel and the close box all end here, and each gives Form1 back to the user. Form1
    ''' has read tmp.txt once it is enabled again, so the file goes then: a later EnabledChanged
    ''' (Mono raises one around each message box) finds no address to open again.
    ''' </summary>
    Private Sub Ask_URL_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Form1.Enabled = True
        If My.Computer.FileSystem.FileExists("tmp.txt") Then
            My.Computer.FileSystem.DeleteFile("tmp.txt")
        End If
    End Sub
End Class
