Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A web server on this machine that the tests set as the proxy, so that the fixed site addresses
''' of the programs are answered here. A page set in Pages is served for its address (each start
''' of a program clears them); any other address gets a page titled "Page of" and its host.
''' </summary>
Public Module Web

    Public ReadOnly Pages As New Dictionary(Of String, String)
    Private listener As TcpListener

    Public Sub Start()
        If listener IsNot Nothing Then Return
        listener = New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/")
        Dim server As New Thread(AddressOf Serve) With {.IsBackground = True}
        server.Start()
    End Sub

    Public Function TitleOf(address As String) As String
        Return "Page of " & New Uri(address).Host
    End Function

    Private Sub Serve()
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New IO.StreamReader(stream)
                Dim request As String() = reader.ReadLine().Split(" "c)
                Dim address As String = request(1)
                Do While reader.ReadLine() <> ""
                Loop
                If request(0) = "CONNECT" Then
                    ' No https here: the tunnel is refused, and the browser shows its error page.
                    Dim refused As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 502 Bad Gateway" & vbCrLf & vbCrLf)
                    stream.Write(refused, 0, refused.Length)
                    Continue Do
                End If
                Dim page As String = Nothing
                SyncLock Pages
                    If Not Pages.TryGetValue(address, page) Then
                        page = "<html><head><title>" & TitleOf(address) & "</title></head><body><p>Served for " & address & "</p></body></html>"
                    End If
                End SyncLock
                Dim body As Byte() = Text.Encoding.UTF8.GetBytes(page)
                Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf &
                    "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module

''' <summary>
''' Runs the tests' Windows Forms work on one thread, as a program has one UI thread, and pumps
''' its messages while a test waits.
''' </summary>
Public Module UI

    Private marshal As Control

    Public Sub Run(work As Action)
        Web.Start()
        If marshal Is Nothing Then
            Folders.Prepare()
            Dim ready As New ManualResetEventSlim()
            Dim loopThread As New Thread(Sub()
                                             marshal = New Control()
                                             Dim handle As IntPtr = marshal.Handle
                                             ready.Set()
                                             Application.Run()
                                         End Sub) With {.IsBackground = True}
            loopThread.SetApartmentState(ApartmentState.STA)
            loopThread.Start()
            ready.Wait()
        End If
        Dim failure As Exception = Nothing
        marshal.Invoke(Sub()
                           Try
                               work()
                           Catch ex As Exception
                               failure = ex
                           End Try
                       End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public Sub WaitFor(condition As Func(Of Boolean), Optional what As String = "the condition")
        Dim deadline As Date = Now.AddSeconds(15)
        Do Until condition()
            If Now > deadline Then Throw New TimeoutException("Timed out waiting for " & what)
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Pumps the messages for a while, for a check that nothing happens.
    ''' </summary>
    Public Sub Pump(milliseconds As Integer)
        Dim deadline As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < deadline
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
    End Sub
End Module

''' <summary>
''' The folders the programs work in. The tests run with HOME set to a temporary folder (001's
''' Documents) and from a current folder seven levels deep inside another one, where 002's history
''' file then lands. Programs that the code starts by name are found on PATH through wrappers that
''' keep what they print in Root.
''' </summary>
Public Module Folders

    Private prepared As String

    Public ReadOnly Property Root As String
        Get
            Prepare()
            Return prepared
        End Get
    End Property

    ''' <summary>
    ''' Makes the folders and the wrappers, once, before the first program starts or the first
    ''' test asks for a path.
    ''' </summary>
    Public Sub Prepare()
        If prepared IsNot Nothing Then Return
        prepared = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim current As String = IO.Path.Combine(prepared, "1", "2", "3", "4", "5", "6", "7")
        IO.Directory.CreateDirectory(current)
        Environment.CurrentDirectory = current
        Dim wrappers As String = IO.Directory.CreateDirectory(IO.Path.Combine(prepared, "bin")).FullName
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        For Each program As String In {"notepad", "winword"}
            IO.File.WriteAllText(IO.Path.Combine(wrappers, program), "#!/bin/sh" & vbLf &
                "PATH='" & path & "' exec " & program & " ""$@"" >> '" & Printed(program) & "'" & vbLf)
            Process.Start("chmod", "+x " & IO.Path.Combine(wrappers, program)).WaitForExit()
        Next
        Environment.SetEnvironmentVariable("PATH", wrappers & ":" & path)
    End Sub

    ''' <summary>
    ''' The file that keeps what the program started by that name printed.
    ''' </summary>
    Public Function Printed(program As String) As String
        Return IO.Path.Combine(Root, program & ".out")
    End Function

    ''' <summary>
    ''' What the program started by that name printed, once it holds the text looked for.
    ''' </summary>
    Public Function PrintedLines(program As String, what As String) As String()
        WaitFor(Function() IO.File.Exists(Printed(program)) AndAlso IO.File.ReadAllText(Printed(program)).Contains(what), program)
        Return IO.File.ReadAllLines(Printed(program))
    End Function

    Public Function History(part As String) As String
        If part = "001" Then Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "NovaBrowser", "url_history.txt")
        Return IO.Path.Combine(Root, "url_history.txt")
    End Function
End Module

''' <summary>
''' Answers the message boxes that the program shows, from a timer on the UI thread, with the
''' buttons given in turn (OK once they run out), and keeps their texts.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answers As Queue(Of String)
    Private WithEvents ticker As New System.Windows.Forms.Timer With {.Interval = 20}

    Public Sub New(ParamArray answers As String())
        Me.answers = New Queue(Of String)(answers)
        ticker.Start()
    End Sub

    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible Then
                Texts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                Dim answer As String = If(answers.Count > 0, answers.Dequeue(), "OK")
                box.Controls.OfType(Of Button)().Single(Function(b) b.Text = answer).PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class

''' <summary>
''' Starts a part's Form1 as its program does: the default instance of My.Forms, shown.
''' </summary>
Public Module Programs

    Public Const Home001 As String = "http://user.fansite.example/nova-users.html"
    Public Const Home002 As String = "http://user.fanportal.example/users.html"
    Public Const Wikipedia As String = "http://en.wikipedia.org/wiki/Heather_Nova"

    Public Function Start(part As String) As Form
        Dim form As Form
        SyncLock Web.Pages
            Web.Pages.Clear()
        End SyncLock
        If part = "001" Then
            WindowsApplication1.My.Forms.Form1 = Nothing
            form = WindowsApplication1.My.Forms.Form1
        Else
            NovaBrowser.My.Forms.Form1 = Nothing
            form = NovaBrowser.My.Forms.Form1
        End If
        form.Show()
        Dim home As String = If(part = "001", Home001, Home002)
        WaitFor(Function() form.Text.StartsWith(home), "the home page")
        Return form
    End Function

    ''' <summary>
    ''' Starts the part's Form1 on the UI thread, hands it to the work and closes it.
    ''' </summary>
    Public Sub Run(part As String, work As Action(Of Form))
        UI.Run(Sub()
                   Dim form As Form = Start(part)
                   work(form)
                   form.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' The form's WebBrowser1, late bound.
    ''' </summary>
    Public Function Browser(form As Form) As Object
        Return form.Controls("WebBrowser1")
    End Function

    Public Function MenuItem(form As Form, name As String) As ToolStripMenuItem
        Return Find(form.MainMenuStrip.Items, name)
    End Function

    Private Function Find(items As ToolStripItemCollection, name As String) As ToolStripMenuItem
        For Each item As ToolStripMenuItem In items.OfType(Of ToolStripMenuItem)()
            If item.Name = name Then Return item
            Dim inside As ToolStripMenuItem = Find(item.DropDownItems, name)
            If inside IsNot Nothing Then Return inside
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The texts of a menu's entries.
    ''' </summary>
    Public Function Entries(form As Form, name As String) As String()
        Return MenuItem(form, name).DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>
    ''' Waits until the caption shows the address with the page's title: by default the title the
    ''' test server gives it (an https page ends on the engine's error page here).
    ''' </summary>
    Public Sub WaitForPage(form As Form, address As String, Optional title As String = Nothing)
        If title Is Nothing Then title = If(address.StartsWith("https:"), "This page can't be displayed", TitleOf(address))
        WaitFor(Function() form.Text = address & "      ||     " & title, address)
    End Sub

    ''' <summary>
    ''' Clicks a menu item and waits for the page it opens.
    ''' </summary>
    Public Sub Visit(form As Form, name As String, address As String)
        MenuItem(form, name).PerformClick()
        WaitForPage(form, address)
    End Sub
End Module
