Imports System.IO

' Tools > Computer Drives Searcher (Dialog1) and Temporary Internet Files Searcher (Dialog4).
Public Class SearcherTests

    <Fact>
    Public Sub StartListsTheFlashFilesOfTheChosenDrive()
        ' Ui.Run hands the body a fresh temporary folder and runs it on the forms' thread; the
        ' tree built here holds two movies at different depths and one text file that the search
        ' must skip.
        Ui.Run(Sub(dir)
                   Directory.CreateDirectory(dir & "/files/sub/deeper")
                   Directory.CreateDirectory(dir & "/drive")
                   Movie(dir & "/files/a.swf", 3)
                   Movie(dir & "/files/sub/deeper/b.swf", 3)
                   File.WriteAllText(dir & "/files/sub/notes.txt", "")
                   ' A bind mount makes the files folder appear at dir/drive, so Dialog1's drive
                   ' list offers it as a drive; Shell waits for mount to finish because its last
                   ' argument is True.
                   Shell("mount --bind " & dir & "/files " & dir & "/drive", AppWinStyle.Hide, True)
                   Try
                       Start().MenuItem19.PerformClick()
                       Dim searcher As Dialog1 = WindowsApplication1.My.MyProject.Forms.Dialog1
                       ' The drive is picked by its exact mount path; FindStringExact gives -1
                       ' when no entry matches, which would leave nothing selected and make the
                       ' assert below fail.
                       searcher.ComboBox1.SelectedIndex = searcher.ComboBox1.FindStringExact(dir & "/drive")
                       searcher.Button1.PerformClick()
                       ' Results are full paths under the mount point, not under the files folder,
                       ' found recursively down to sub/deeper, with notes.txt left out.
                       Assert.Equal({dir & "/drive/a.swf", dir & "/drive/sub/deeper/b.swf"}, searcher.listbox1.Items.Cast(Of String)())
                   Finally
                       ' Unmounting in Finally keeps a failed assert from leaving the bind mount
                       ' behind for later tests.
                       Shell("umount " & dir & "/drive", AppWinStyle.Hide, True)
                   End Try
               End Sub)
    End Sub

    ' Opens the tool from the main window and lists the files in it as its search lists them.
    Private Function OpenWith(ByVal tool As String, ByVal ParamArray files() As String) As Object
        ' Start disposes every open form first, so each test gets a new main window and a new tool
        ' form.
        Dim main As Form1 = Start()
        ' Only Dialog1 and Dialog4 are passed in, so any other name opens Dialog4 through
        ' MenuItem12.
        If tool = "Dialog1" Then main.MenuItem19.PerformClick() Else main.MenuItem12.PerformClick()
        ' The tool's name is a string from the test data, so its default instance is read from
        ' My.Forms by property name.
        Dim searcher As Object = WindowsApplication1.My.MyProject.Forms.GetType().GetProperty(tool).GetValue(WindowsApplication1.My.MyProject.Forms)
        For Each name As String In files
            ' Paths are added straight to the list, so these tests skip the disk search and
            ' control exactly which files are shown.
            Part(searcher, "listbox1").Items.Add(name)
            ' Dialog4 keeps a second list of bare file names whose indices match listbox1, so both
            ' lists grow together here.
            If tool = "Dialog4" Then Part(searcher, "ListBox2").Items.Add(Path.GetFileName(name))
        Next
        Return searcher
    End Function

    ' A control of the tool's window.
    Private Function Part(ByVal searcher As Object, ByVal name As String) As Object
        ' Controls are looked up by name as non-public instance properties, which lets one helper
        ' reach into either form type that OpenWith returns.
        Return searcher.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(searcher)
    End Function

    ' Selects a file as the user sees it: Dialog4 shows the names, Dialog1 the paths.
    Private Sub Choose(ByVal searcher As Object, ByVal index As Integer)
        ' The index goes on whichever list is visible, as a user's click would.
        If Part(searcher, "ListBox2").Visible Then Part(searcher, "ListBox2").SelectedIndex = index Else Part(searcher, "listbox1").SelectedIndex = index
    End Sub

    <Theory>
    <InlineData("Dialog1")>
    <InlineData("Dialog4")>
    Public Sub ViewShowsTheFileAndCloseHidesIt(ByVal tool As String)
        Ui.Run(Sub(dir)
                   ' Movie writes each file and returns its path, so the files exist on disk
                   ' before they are listed.
                   Dim searcher As Object = OpenWith(tool, Movie(dir & "/a.swf", 3), Movie(dir & "/b.swf", 3))
                   Choose(searcher, 1)
                   Part(searcher, "MenuItem1").PerformClick()
                   Assert.True(Part(searcher, "Panel1").Visible)
                   ' Index 1 in either list must reach the second path, b.swf, in the Flash
                   ' control's Movie property.
                   Assert.Equal(dir & "/b.swf", Part(searcher, "AxShockwaveFlash1").Movie)
                   ' Button2 closes the viewer by hiding Panel1 while the tool's window stays
                   ' open.
                   Part(searcher, "Button2").PerformClick()
                   Assert.False(Part(searcher, "Panel1").Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub TemporaryInternetFilesStartListsTheFlashFilesOfTheCacheFolder()
        Ui.Run(Sub(dir)
                   Directory.CreateDirectory(dir & "/cache/site/media")
                   Movie(dir & "/cache/a.swf", 3)
                   Movie(dir & "/cache/site/media/b.swf", 3)
                   File.WriteAllText(dir & "/cache/site/page.html", "")
                   ' Pointing XDG_CACHE_HOME at the test folder makes Dialog4 search there instead
                   ' of the real cache; the variable stays set for the rest of the run.
                   System.Environment.SetEnvironmentVariable("XDG_CACHE_HOME", dir & "/cache")
                   Start().MenuItem12.PerformClick()
                   Dim searcher As Dialog4 = WindowsApplication1.My.MyProject.Forms.Dialog4
                   searcher.Button4.PerformClick()
                   ' The search starts at the cache folder with "\" after it, which MONO_IOMAP takes for "/".
                   Assert.Equal({dir & "/cache\/a.swf", dir & "/cache\/site/media/b.swf"}, searcher.listbox1.Items.Cast(Of String)())
                   ' ListBox2 holds the bare names in the same order as the paths in listbox1.
                   Assert.Equal({"a.swf", "b.swf"}, searcher.ListBox2.Items.Cast(Of String)())
               End Sub)
    End Sub

    <Theory>
    <InlineData("Dialog1")>
    <InlineData("Dialog4")>
    Public Sub OpenFileLocationOpensTheFilesFolder(ByVal tool As String)
        Ui.Run(Sub(dir)
                   ' The fake xdg-open goes first on PATH before the click, so the program's call
                   ' to the desktop opener lands in it.
                   Dim opener As String = Ui.Opener(dir)
                   Directory.CreateDirectory(dir & "/films")
                   Dim searcher As Object = OpenWith(tool, Movie(dir & "/films/a.swf", 3))
                   Choose(searcher, 0)
                   Part(searcher, "MenuItem3").PerformClick()
                   ' Opened waits up to ten seconds for the script's output file, since the script
                   ' runs in another process; the folder is handed over, not the file.
                   Assert.Equal(dir & "/films", Opened(opener))
               End Sub)
    End Sub

    <Theory>
    <InlineData("Dialog1")>
    <InlineData("Dialog4")>
    Public Sub MakeACopyWritesTheChosenName(ByVal tool As String)
        Ui.Run(Sub(dir)
                   Dim searcher As Object = OpenWith(tool, Movie(dir & "/a.swf", 3))
                   Choose(searcher, 0)
                   ' The answer is queued before the click, because the save dialog blocks and is
                   ' filled in by the answering timer.
                   Answer(dir & "/copy")
                   Part(searcher, "MenuItem6").PerformClick()
                   ' The copy is found at copy.swf, so the extension is added to a name typed
                   ' without one, and its bytes must match the source.
                   Assert.Equal(File.ReadAllBytes(dir & "/a.swf"), File.ReadAllBytes(dir & "/copy.swf"))
               End Sub)
    End Sub

    <Theory>
    <InlineData("Dialog1")>
    <InlineData("Dialog4")>
    Public Sub AddToThePlaylistAddsToTheMainWindowAndSaves(ByVal tool As String)
        Ui.Run(Sub(dir)
                   Dim searcher As Object = OpenWith(tool, Movie(dir & "/a.swf", 3), Movie(dir & "/b.swf", 3))
                   Choose(searcher, 1)
                   Part(searcher, "MenuItem7").PerformClick()
                   ' Form1 is still the default instance shown by Start, so its lists show what
                   ' the tool added.
                   Dim main As Form1 = WindowsApplication1.My.MyProject.Forms.Form1
                   ' The main window's first list shows the name without its extension and the
                   ' second the full path, at the same index.
                   Assert.Equal({"b"}, main.ListBox1.Items.Cast(Of String)())
                   Assert.Equal({dir & "/b.swf"}, main.ListBox2.Items.Cast(Of String)())
                   ' Run deletes DAT.SDIO before each test, so the file holds only "1" and then
                   ' this entry written as name, " \ ", path.
                   Assert.Equal({"1", "b \ " & dir & "/b.swf"}, Playlist())
               End Sub)
    End Sub

    <Theory>
    <InlineData("Dialog1")>
    <InlineData("Dialog4")>
    Public Sub DetailsShowNameSizeAndDates(ByVal tool As String)
        Ui.Run(Sub(dir)
                   For Each size As Integer In {1000, 2000, 1500000}
                       ' New Byte(size - 1) gives size zero bytes; these files are not movies,
                       ' since only their sizes matter for the details labels.
                       File.WriteAllBytes(dir & "/" & size & ".swf", New Byte(size - 1) {})
                   Next
                   Dim searcher As Object = OpenWith(tool, dir & "/1000.swf", dir & "/2000.swf", dir & "/1500000.swf")
                   Choose(searcher, 1)
                   Part(searcher, "MenuItem5").PerformClick()
                   Assert.True(Part(searcher, "Panel2").Visible)
                   Assert.Equal("File Name : 2000.swf", Part(searcher, "Label3").Text)
                   ' 2000 bytes give 2000 / 1024 = 1.953125, shown to three decimals as 1.953 KB.
                   Assert.Equal("File Size : 1.953 KB", Part(searcher, "Label4").Text)
                   Assert.Equal("Date Created : " & File.GetCreationTime(dir & "/2000.swf"), Part(searcher, "Label5").Text)
                   Assert.Equal("LastAccessTime : " & File.GetLastAccessTime(dir & "/2000.swf"), Part(searcher, "Label7").Text)
                   Choose(searcher, 0)
                   ' Choosing another file while the details panel is open updates the labels;
                   ' 1000 bytes stay in bytes.
                   Assert.Equal("File Size : 1000 Bytes", Part(searcher, "Label4").Text)
                   Choose(searcher, 2)
                   ' 1500000 bytes give 1500000 / 1048576 = 1.4305..., shown as 1.430 MB.
                   Assert.Equal("File Size : 1.430 MB", Part(searcher, "Label4").Text)
               End Sub)
    End Sub

    <Theory>
    <InlineData("Dialog1", "Use this tool to search the drives of the computer for '.swf' files.")>
    <InlineData("Dialog4", "Use this tool to search the temporary internet files for '.swf' files.")>
    Public Sub WithNothingSelectedTheActionsSaySoAndHelpGivesItsHint(ByVal tool As String, ByVal hint As String)
        Ui.Run(Sub(dir)
                   Dim searcher As Object = OpenWith(tool, Movie(dir & "/a.swf", 3))
                   ' One OK per expected message box; each box's text lands in Said in the order
                   ' it came up.
                   Answer("OK", "OK", "OK", "OK", "OK", "OK")
                   Part(searcher, "MenuItem1").PerformClick()
                   Part(searcher, "MenuItem3").PerformClick()
                   Part(searcher, "MenuItem6").PerformClick()
                   Part(searcher, "MenuItem7").PerformClick()
                   Part(searcher, "MenuItem5").PerformClick()
                   Part(searcher, "Button5").PerformClick()
                   ' Nothing was chosen, so each of the five actions gives the same message, and
                   ' Button5, the help button, gives the tool's own hint.
                   Assert.Equal({"No file selected.", "No file selected.", "No file selected.", "No file selected.", "No file selected.", hint}, Said)
               End Sub)
    End Sub
End Class
