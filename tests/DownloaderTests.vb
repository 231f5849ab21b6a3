Imports System.IO
Imports System.Net
Imports System.Threading

' Tools > Flash Files Downloader (Dialog2), on a page served on port 80 of this machine.
Public Class DownloaderTests
    ''' <summary>
    ''' Each movie is linked more than once: absolute, root-relative, by an anchor and
    ''' protocol-relative forms all name one.swf or two.swf. three.swf is linked only over https,
    ''' and gone.swf is a file the server doesn't have.
    ''' </summary>
    Private Const Page As String = "<html><body><embed src=""http://127.0.0.1/movies/one.swf""><embed src='/movies/two.swf'>" &
                                   "<a href=""http://127.0.0.1/movies/one.swf"">again</a><embed src=""//127.0.0.1/movies/two.swf"">" &
                                   "<embed src='https://127.0.0.1/movies/three.swf'><embed src='/movies/gone.swf'></body></html>"
    ''' <summary>
    ''' Being shared, the server starts once, on the class's first use, and serves every test. The
    ''' tests compare saved files with the bytes in this map.
    ''' </summary>
    Private Shared ReadOnly Site As Dictionary(Of String, Byte()) = Serve()

    ' Serves the page and its two movies until the tests end; any other address is not found.
    Private Shared Function Serve() As Dictionary(Of String, Byte())
        ' The movies are written to a fresh random temp folder only so their bytes can be read
        ' into the map; the server serves the bytes, not the files.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' Keys are URL paths. The number after each path is the frame count, as the main window
        ' tests show with TrackBar1.Maximum. There is no entry for three.swf or gone.swf.
        Dim files As New Dictionary(Of String, Byte()) From {
            {"/page.html", Text.Encoding.ASCII.GetBytes(Page)},
            {"/movies/one.swf", File.ReadAllBytes(Movie(folder & "/one.swf", 3))},
            {"/movies/two.swf", File.ReadAllBytes(Movie(folder & "/two.swf", 7, compressed:=True))}}
        Dim listener As New HttpListener()
        ' Port 80 is the default for http, so the page's links, which name no port, reach this
        ' listener.
        listener.Prefixes.Add("http://127.0.0.1:80/")
        listener.Start()
        Dim server As New Thread(Sub()
                                     Do
                                         ' GetContext blocks until a request arrives, so requests
                                         ' are answered one at a time.
                                         Dim request As HttpListenerContext = listener.GetContext()
                                         Dim body As Byte() = Nothing
                                         ' The lookup uses only the path, so the host and any
                                         ' query string don't matter.
                                         If files.TryGetValue(request.Request.Url.AbsolutePath, body) Then
                                             request.Response.OutputStream.Write(body, 0, body.Length)
                                         Else
                                             ' gone.swf gets here, which is the error the
                                             ' add-to-playlist test expects.
                                             request.Response.StatusCode = 404
                                         End If
                                         ' Closing ends every response, 404s included, so the
                                         ' client's request returns.
                                         request.Response.Close()
                                     Loop
                                 End Sub)
        ' The loop never ends, so the thread is a background one and won't keep the test process
        ' alive.
        server.IsBackground = True
        server.Start()
        Return files
    End Function

    ' Opens the downloader from the main window and searches the page.
    Private Function Search() As Dialog2
        Start().MenuItem18.PerformClick()
        Dim downloader As Dialog2 = WindowsApplication1.My.MyProject.Forms.Dialog2
        downloader.TextBox1.Text = "http://127.0.0.1/page.html"
        Answer("OK")
        downloader.Button1.PerformClick()
        ' The search shows a message when it is done, so waiting for the first message waits for
        ' the result list.
        WaitFor(Function() Said.Count > 0)
        Return downloader
    End Function

    <Fact>
    Public Sub StartListsEachLinkOnceAndAbsolute()
        Ui.Run(Sub(dir)
                   Dim downloader As Dialog2 = Search()
                   ' The search said nothing but its closing message, so none of the links was
                   ' reported as an error.
                   Assert.Equal({"Search Completed."}, Said)
                   ' The four repeats collapse to one entry per file, in first-seen order.
                   ' Relative and protocol-relative links are made absolute with http, and the
                   ' https link keeps its scheme.
                   Assert.Equal({"http://127.0.0.1/movies/one.swf", "http://127.0.0.1/movies/two.swf", "https://127.0.0.1/movies/three.swf", "http://127.0.0.1/movies/gone.swf"},
                                downloader.CheckedListBox1.Items.Cast(Of String)())
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadSavesTheCheckedFiles()
        Ui.Run(Sub(dir)
                   Dim downloader As Dialog2 = Search()
                   ' Index 1 is two.swf, the compressed movie.
                   downloader.CheckedListBox1.SetItemChecked(1, True)
                   Answer(dir)
                   downloader.Button2.PerformClick()
                   ' Only the checked file is saved, named after the last segment of its link.
                   Assert.Equal({dir & "/two.swf"}, Directory.GetFiles(dir))
                   Assert.Equal(Site("/movies/two.swf"), File.ReadAllBytes(dir & "/two.swf"))
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadAndAddAlsoAddsToThePlaylistAllButAMissingFile()
        Ui.Run(Sub(dir)
                   Dim downloader As Dialog2 = Search()
                   downloader.CheckedListBox1.SetItemChecked(0, True)
                   downloader.CheckedListBox1.SetItemChecked(1, True)
                   ' Index 3 is gone.swf, which the server answers with 404.
                   downloader.CheckedListBox1.SetItemChecked(3, True)
                   Answer(dir, "OK")
                   downloader.Button3.PerformClick()
                   ' The failed file gets the last message, and the other files are still saved.
                   Assert.StartsWith("Error in downloading 'gone.swf' , ", Said.Last())
                   Assert.Equal(Site("/movies/one.swf"), File.ReadAllBytes(dir & "/one.swf"))
                   Dim main As Form1 = WindowsApplication1.My.MyProject.Forms.Form1
                   Assert.Equal({"one", "two"}, main.ListBox1.Items.Cast(Of String)())
                   ' The playlist joins folder and name with a backslash, while the test's own
                   ' paths use a slash. gone.swf is left out, so both lists hold only the two
                   ' saved files.
                   Assert.Equal({dir & "\one.swf", dir & "\two.swf"}, main.ListBox2.Items.Cast(Of String)())
                   ' The saved playlist's first line is the entry count, and each later line is
                   ' "name \ path".
                   Assert.Equal({"2", "one \ " & dir & "\one.swf", "two \ " & dir & "\two.swf"}, Playlist())
               End Sub)
    End Sub

    <Fact>
    Public Sub AnExistingFileIsReplacedOnlyAfterYes()
        Ui.Run(Sub(dir)
                   Dim downloader As Dialog2 = Search()
                   downloader.CheckedListBox1.SetItemChecked(0, True)
                   ' A file already present under the download's name is what triggers the replace
                   ' question.
                   File.WriteAllText(dir & "/one.swf", "old")
                   Answer(dir, "No")
                   downloader.Button2.PerformClick()
                   Assert.Equal("old", File.ReadAllText(dir & "/one.swf"))
                   Answer(dir, "Yes")
                   downloader.Button2.PerformClick()
                   Assert.Equal(Site("/movies/one.swf"), File.ReadAllBytes(dir & "/one.swf"))
                   ' The prompt was shown on both clicks, so "No" skipped that one download and
                   ' the second click asked again.
                   Assert.Equal(2, Said.Where(Function(text) text.StartsWith("'one.swf' is going to be downloaded.")).Count())
               End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyAddressOrNothingCheckedSaysSo()
        Ui.Run(Sub(dir)
                   Start().MenuItem18.PerformClick()
                   Dim downloader As Dialog2 = WindowsApplication1.My.MyProject.Forms.Dialog2
                   ' Three replies, one for each message the three buttons show.
                   Answer("OK", "OK", "OK")
                   downloader.Button1.PerformClick()
                   downloader.Button2.PerformClick()
                   downloader.Button3.PerformClick()
                   ' Search checks the address, and both download buttons check that something is
                   ' checked, before any network use.
                   Assert.Equal({"Please enter a webpage address.", "No file(s) is selected.", "No file(s) is selected."}, Said)
               End Sub)
    End Sub
End Class
