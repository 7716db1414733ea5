Imports System.IO
Imports System.Net
Imports System.Reflection
Imports Xunit

''' <summary>
''' xUnit makes a new instance of this class for each test, so every test gets its own freshly built
''' and shown form, and Dispose releases it afterwards.
''' </summary>
Public Class WebSourceFetcherTests
    Implements IDisposable

    ''' <summary>Creates the main form as the program's start does.</summary>
    Private Class Start
        Inherits WebPageSourceFetcher.My.MyApplication

        ''' <summary>
        ''' OnCreateMainForm is the application framework's hook that assigns MainForm, so calling
        ''' it here builds the same form the program starts with, without running the application's
        ''' message loop.
        ''' </summary>
        Public Function CreateForm() As WebSourceFetcher
            OnCreateMainForm()
            Return CType(MainForm, WebSourceFetcher)
        End Function
    End Class

    Private ReadOnly form As WebSourceFetcher = New Start().CreateForm()

    Public Sub New()
        ' Showing the form creates its window and control handles, which the tests rely on for
        ' selection colors, key messages and dialogs owned by the form.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the action while a timer accepts each dialog that opens; returns what they showed, a message box as
    ''' "caption: text", any other dialog as its title.
    ''' </summary>
    Private Shared Function Answer(action As Action) As List(Of String)
        ' Dialogs are reported in the order the timer finds them, and only while the action runs.
        Dim shown As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread, and a modal dialog runs its own message
        ' loop, so Tick still fires while the action is blocked inside ShowDialog or a message
        ' box.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' ToList takes a snapshot first, because clicking the accept button closes the
                ' dialog and changes OpenForms during the loop.
                For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                    ' A dialog type with a private msgbox_text field is treated as a message box,
                    ' and its text is read from that field. Any other dialog yields Nothing here
                    ' and is recorded by its title alone.
                    Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    shown.Add(dialog.Text & If(text Is Nothing, "", ": " & CStr(text.GetValue(dialog))))
                    ' The accept button closes the dialog with its default answer, such as OK,
                    ' Save or Open, which lets the action continue.
                    dialog.AcceptButton.PerformClick()
                Next
            End Sub
        timer.Start()
        action()
        ' The timer is disposed once the action returns, so dialogs opened later are not answered.
        timer.Dispose()
        Return shown
    End Function

    Private Shared Function FreePort() As Integer
        ' Binding to port 0 lets the system pick an unused port. Stopping the probe frees it
        ' again, either for Serve to bind or, in the unreachable-address test, to leave with
        ' nobody listening.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' Serves the page once at a free port, whatever host the request names, noting the address it asked for;
    ''' returns the port's address on 127.0.0.1.
    ''' </summary>
    Private Shared Function Serve(page As String, Optional asked As List(Of String) = Nothing) As String
        Dim port = FreePort()
        Dim listener As New HttpListener()
        ' The wildcard host accepts any Host header, so requests for other host names can land
        ' here when this address is used as a proxy.
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        ' BeginGetContext accepts exactly one request. Only that request is answered and recorded.
        listener.BeginGetContext(
            Sub(result)
                Dim context = listener.EndGetContext(result)
                ' A request sent through a proxy carries the absolute address in its request line,
                ' so RawUrl then holds the full URL that was asked for.
                asked?.Add(context.Request.RawUrl)
                Dim body = Text.Encoding.UTF8.GetBytes(page)
                context.Response.OutputStream.Write(body, 0, body.Length)
                context.Response.Close()
            End Sub, Nothing)
        Return "http://127.0.0.1:" & port & "/"
    End Function

    ''' <summary>
    ''' Selecting a single character makes SelectionColor that character's color. The value is
    ''' returned as ARGB so it compares with Color values as plain integers.
    ''' </summary>
    Private Shared Function ColorAt(box As RichTextBox, index As Integer) As Integer
        box.Select(index, 1)
        Return box.SelectionColor.ToArgb()
    End Function

    <Fact>
    Public Sub StartOpensTheWindowWithItsControls()
        Assert.Equal("Web Page Source Fetcher 2.1", form.Text)
        Assert.Equal({"Application Menu", "About"}, form.MenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
        Assert.Equal("http://", form.txtWebAddress.Text)
        Assert.True(form.btnFetch.Visible AndAlso form.rchtxtSource.Visible AndAlso form.PictureBox1.Image IsNot Nothing)
        Assert.Equal("http://www.sample-software.example", form.LinkLabel1.Text)
    End Sub

    <Fact>
    Public Sub FetchShowsThePageAndColorsTagsAndComments()
        ' The lines are joined with LF, the same separator the RichTextBox uses in its Text, so
        ' the whole page can be compared exactly.
        Dim page = "<html>" & vbLf & "<!-- note -->" & vbLf & "text" & vbLf & "</html>"
        form.txtWebAddress.Text = Serve(page)
        ' An empty list means no dialog opened, so the fetch raised no error box.
        Assert.Empty(Answer(Sub() form.btnFetch.PerformClick()))
        Assert.Equal(page, form.rchtxtSource.Text)
        ' Index 1 is the "h" inside "<html>". "note" sits at 12, inside the comment, because
        ' "<html>" plus LF takes 7 characters and "<!-- " takes 5. "text" sits at 21, after the
        ' 13-character comment and its LF.
        Assert.Equal(Color.Blue.ToArgb(), ColorAt(form.rchtxtSource, 1))
        Assert.Equal(Color.Gray.ToArgb(), ColorAt(form.rchtxtSource, page.IndexOf("note")))
        Assert.Equal(Color.Black.ToArgb(), ColorAt(form.rchtxtSource, page.IndexOf("text")))
    End Sub

    <Fact>
    Public Sub FetchCompletesAnAddressWithoutItsScheme()
        Dim asked As New List(Of String)
        Dim direct = WebRequest.DefaultWebProxy
        ' With the default proxy pointed at the local server, requests for any http host reach it,
        ' and the server records what was asked for.
        WebRequest.DefaultWebProxy = New WebProxy(Serve("plain", asked))
        Try
            form.txtWebAddress.Text = "sample.example"
            form.btnFetch.PerformClick()
            Assert.Equal("plain", form.rchtxtSource.Text)
            form.txtWebAddress.Text = "https://sample.example/"
            ' This server takes no https tunnel, so the fetch ends in the error box; no http request may come of it.
            Answer(Sub() form.btnFetch.PerformClick())
            Assert.Equal({"http://www.sample.example/"}, asked)
        Finally
            ' Restoring the proxy in Finally keeps later tests connecting directly, even when an
            ' assertion fails.
            WebRequest.DefaultWebProxy = direct
        End Try
    End Sub

    <Fact>
    Public Sub FetchOfAnEmptyOrUnreachableAddressShowsAnError()
        ' The empty address and a port with no listener must both produce the same single error
        ' box.
        For Each address In {"", "http://127.0.0.1:" & FreePort() & "/"}
            form.txtWebAddress.Text = address
            Assert.Equal({"Error: Cannot Get Source!"}, Answer(Sub() form.btnFetch.PerformClick()))
        Next
        Assert.False(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheSourceThroughEachItemsOwnDialog()
        form.rchtxtSource.Text = "<p>saved</p>"
        For Each choice In {(form.HtmlToolStripMenuItem, form.SaveFileDialog1, "Save As HTML", ".html"),
                            (form.TxtToolStripMenuItem, form.SaveFileDialog2, "Save As Text", ".txt"),
                            (form.OtherToolStripMenuItem, form.SaveFileDialog3, "Save As", ".htm")}
            ' A random name with each item's extension keeps the three files apart.
            Dim file = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & choice.Item4)
            choice.Item2.FileName = file
            ' Presetting FileName means the accepted dialog returns that path. The expected list
            ' is the dialog's title followed by the confirmation box, whose text runs straight
            ' into the path with no space.
            Assert.Equal({choice.Item3, "WebPageSourceFetcher: Source saved to" & file}, Answer(Sub() choice.Item1.PerformClick()))
            ' The saved file ends in exactly one line break after the source.
            Assert.Equal("<p>saved</p>" & Environment.NewLine, IO.File.ReadAllText(file))
            IO.File.Delete(file)
        Next
    End Sub

    <Fact>
    Public Sub ViewLocalFileShowsItsLines()
        Dim file = Path.GetTempFileName()
        IO.File.WriteAllText(file, "first" & vbLf & "second")
        form.OpenFileDialog1.FileName = file
        Assert.Equal({"Load File"}, Answer(Sub() form.LoadHTMLFileToolStripMenuItem.PerformClick()))
        ' The file's two LF-separated lines come back with an empty third line, so each line read
        ' is followed by a line break.
        Assert.Equal({"first", "second", ""}, form.rchtxtSource.Lines)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub CopySourcePutsAllTheSourceOnTheClipboard()
        form.rchtxtSource.Text = "<b>copied</b>"
        Assert.Equal({"WebPageSourceFetcher: Source has been copied to clipboard."}, Answer(Sub() form.CopySourceToolStripMenuItem.PerformClick()))
        Assert.Equal("<b>copied</b>", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub ClearWindowEmptiesTheBoxAndResetsTheAddress()
        form.txtWebAddress.Text = "http://127.0.0.1/"
        form.rchtxtSource.Text = "<p>old</p>"
        form.ClearWindowToolStripMenuItem.PerformClick()
        Assert.Equal("", form.rchtxtSource.Text)
        Assert.Equal("http://", form.txtWebAddress.Text)
    End Sub

    <Fact>
    Public Sub ExitApplicationClosesTheWindowButTheUndoKeysDoNot()
        ' This sends Ctrl+Z as a key-down message (&H100) to the source box's command-key
        ' handling. DoEvents then runs anything that was posted, and the form must still be open
        ' afterwards.
        GetType(Control).GetMethod("ProcessCmdKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(
            form.rchtxtSource, {Message.Create(form.rchtxtSource.Handle, &H100, New IntPtr(Keys.Z), IntPtr.Zero), Keys.Control Or Keys.Z})
        Application.DoEvents()
        Assert.False(form.IsDisposed)
        form.ExitApplicationToolStripMenuItem.PerformClick()
        ' Exit also posts a quit that would end the next dialog's loop: take it off the queue.
        Application.DoEvents()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub AboutShowsTheMakersBox()
        Dim shown = Answer(Sub() form.AboutToolStripMenuItem.PerformClick())
        ' Assert.Single requires that exactly one dialog opened.
        Assert.StartsWith("WebPageSourceFetcher: Programmed by Sample Author", Assert.Single(shown))
    End Sub

    <Fact>
    Public Sub WebsiteLinkHandsTheAddressToTheBrowser()
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim browser = Path.Combine(folder, "browser")
        Dim asked = Path.Combine(folder, "asked")
        ' The script writes to a .part file and then renames it, so polling never reads a
        ' half-written answer.
        IO.File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & asked & ".part"" && mv """ & asked & ".part"" """ & asked & """" & vbLf)
        Process.Start("chmod", "+x " & browser).WaitForExit()
        ' BROWSER names the script, so any launch through it records the address it was handed.
        Environment.SetEnvironmentVariable("BROWSER", browser)
        ' OnLinkClicked raises LinkClicked for the first link, just as a click would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(
            form.LinkLabel1, {New LinkLabelLinkClickedEventArgs(form.LinkLabel1.Links(0))})
        ' Polls for up to 100 × 100 ms, that is 10 seconds, because the browser runs as a separate
        ' process.
        For wait = 1 To 100
            If IO.File.Exists(asked) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("http://www.sample-software.example", IO.File.ReadAllText(asked).Trim())
        Assert.False(form.IsDisposed)
        Directory.Delete(folder, True)
    End Sub
End Class
