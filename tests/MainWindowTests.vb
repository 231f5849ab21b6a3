Imports System.IO

' The main window: start, File, View, the player and the playlist.
Public Class MainWindowTests

    <Fact>
    Public Sub StartReadsThePlaylistAndLoadsTheArgument()
        Ui.Run(Sub(dir)
                   Dim intro As String = Movie(dir & "/intro.swf", 5)
                   ' The playlist file is a count line followed by "name \ path" lines. The outro
                   ' file doesn't exist, yet it is listed anyway.
                   WritePlaylist("2", "Intro \ " & intro, "Outro \ /films/outro.swf")
                   Dim main As Form1 = Start(intro)
                   Assert.Equal({"Intro", "Outro"}, main.ListBox1.Items.Cast(Of String)())
                   Assert.Equal({intro, "/films/outro.swf"}, main.ListBox2.Items.Cast(Of String)())
                   Assert.Equal(intro, main.FLASHOCX.Movie)
                   ' No message was shown, so a missing playlist file is not checked at start.
                   Assert.Empty(Said)
               End Sub)
    End Sub

    <Fact>
    Public Sub StartWarnsOfAMissingInstallFileAndGoesOn()
        Ui.Run(Sub(dir)
                   ' Moving EXRC.PHXD out of the program's folder makes the start-up check fail.
                   ' The Finally block puts it back so the following tests find it.
                   File.Move(Home & "/EXRC.PHXD", dir & "/EXRC.PHXD")
                   Try
                       WritePlaylist("1", "Intro \ /films/intro.swf")
                       Answer("OK")
                       Dim main As Form1 = Start()
                       Assert.Equal({"Some files are missing , so you can't use the converting tool. You need to reinstall the program."}, Said)
                       ' After the warning, start-up goes on and still reads the playlist.
                       Assert.Equal({"Intro"}, main.ListBox1.Items.Cast(Of String)())
                   Finally
                       File.Move(dir & "/EXRC.PHXD", Home & "/EXRC.PHXD")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenLoadsTheChosenMovie()
        Ui.Run(Sub(dir)
                   Dim main As Form1 = Start()
                   Answer(Movie(dir & "/a.swf", 3))
                   main.MenuItem4.PerformClick()
                   ' The reply is taken as the file chosen in the open dialog, and the player now
                   ' holds that path.
                   Assert.Equal(dir & "/a.swf", main.FLASHOCX.Movie)
               End Sub)
    End Sub

    <Fact>
    Public Sub MakeACopyAppendsSwfToTheChosenName()
        Ui.Run(Sub(dir)
                   Dim main As Form1 = Start(Movie(dir & "/a.swf", 3))
                   ' The chosen name has no extension; the copy gets ".swf" appended.
                   Answer(dir & "/copy")
                   main.MenuItem5.PerformClick()
                   Assert.Equal(File.ReadAllBytes(dir & "/a.swf"), File.ReadAllBytes(dir & "/copy.swf"))
               End Sub)
    End Sub

    <Fact>
    Public Sub MakeACopyWithoutAMovieSaysSo()
        Ui.Run(Sub(dir)
                   Dim main As Form1 = Start()
                   Answer("OK")
                   main.MenuItem5.PerformClick()
                   Assert.Equal({"There is no movie loaded."}, Said)
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintAndNoteGiveTheirHintsAndExitAsksFirst()
        Ui.Run(Sub(dir)
                   Dim main As Form1 = Start()
                   ' The last reply, No, answers the exit question, so the window stays open.
                   Answer("OK", "OK", "No")
                   main.MenuItem7.PerformClick()
                   main.MenuItem14.PerformClick()
                   main.MenuItem9.PerformClick()
                   Assert.Equal({"For better printing, click the right mouse button on the movie and then select 'Print...'",
                                 "You can access the properties of the movie and more playing options by clicking the right mouse button on it",
                                 "Close the program ?"}, Said)
                   Assert.True(main.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayPauseStopAndSeek()
        Ui.Run(Sub(dir)
                   Dim main As Form1 = Start(Movie(dir & "/a.swf", 100))
                   ' The track bar's maximum becomes the movie's frame count once it is loaded.
                   WaitFor(Function() main.TrackBar1.Maximum = 100)
                   ' A ToolBarButton has no PerformClick, so the click goes through the toolbar's
                   ' OnButtonClick. Button1 plays.
                   Raise(main.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(main.ToolBarButton1))
                   WaitFor(Function() main.TrackBar1.Value >= 3)
                   Raise(main.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(main.ToolBarButton2))
                   Dim paused As Integer = main.FLASHOCX.CurrentFrame
                   Dim later As Date = Now.AddMilliseconds(300)
                   WaitFor(Function() Now > later)
                   ' The player's frame wraps modulo the frame count, so a paused frame lies
                   ' between 3 and 99.
                   Assert.InRange(paused, 3, 99)
                   ' Waiting 300 ms with no change shows that Button2 paused both the player and
                   ' the display.
                   Assert.Equal(paused, main.FLASHOCX.CurrentFrame)
                   Assert.Equal(paused, main.TrackBar1.Value)
                   Assert.Equal(paused & " / 100", main.Label2.Text)
                   Raise(main.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(main.ToolBarButton1))
                   ' Playing and then stopping with Button3 must return to frame 0 and stay there.
                   Raise(main.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(main.ToolBarButton3))
                   later = Now.AddMilliseconds(300)
                   WaitFor(Function() Now > later)
                   Assert.Equal("0 / 100", main.Label2.Text)
                   main.TrackBar1.Value = 40
                   ' Setting Value doesn't raise Scroll, so the test raises it itself; the handler
                   ' seeks the player to the bar's value.
                   Raise(main.TrackBar1, "OnScroll", EventArgs.Empty)
                   ' GotoFrame stops on the frame it shows, so the seek holds at 40.
                   Assert.Equal(40, main.FLASHOCX.CurrentFrame)
                   Assert.Equal("40 / 100", main.Label2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlaylistClickLoadsTheEntryOrSaysItIsGone()
        Ui.Run(Sub(dir)
                   ' A compressed movie tests the header read through the zlib-wrapped body.
                   Dim clip As String = Movie(dir & "/clip.swf", 12, compressed:=True)
                   WritePlaylist("2", "Gone \ " & dir & "/gone.swf", "Clip \ " & clip)
                   Dim main As Form1 = Start()
                   ' Selecting an entry loads it, with no button press.
                   main.ListBox1.SelectedIndex = 1
                   Assert.Equal(clip, main.FLASHOCX.Movie)
                   ' The 12 frames were read from the compressed header.
                   Assert.Equal(12, main.TrackBar1.Maximum)
                   Assert.Equal("0 / 12", main.Label2.Text)
                   Answer("OK")
                   ' ListBox1 keeps several items selected, as the delete test shows, so the
                   ' earlier selection is cleared first.
                   main.ListBox1.ClearSelected()
                   main.ListBox1.SelectedIndex = 0
                   ' gone.swf was never created, so loading it fails with this message.
                   Assert.Equal({"Error in loading this file , check if you changed the file name or location."}, Said)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenFileLocationOpensTheEntrysFolder()
        Ui.Run(Sub(dir)
                   Dim opener As String = Ui.Opener(dir)
                   IO.Directory.CreateDirectory(dir & "/films")
                   WritePlaylist("1", "Clip \ " & Movie(dir & "/films/clip.swf", 3))
                   Dim main As Form1 = Start()
                   main.ListBox1.SelectedIndex = 0
                   main.MenuItem29.PerformClick()
                   ' The folder holding the entry is opened, not the movie file.
                   Assert.Equal(dir & "/films", Opened(opener))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddToPlaylistAddsAndSaves()
        Ui.Run(Sub(dir)
                   Dim main As Form1 = Start(Movie(dir & "/now.swf", 3))
                   ' MenuItem23 adds the movie now playing. MenuItem24 then adds the one chosen in
                   ' the open dialog.
                   main.MenuItem23.PerformClick()
                   Answer(Movie(dir & "/more.swf", 3))
                   main.MenuItem24.PerformClick()
                   Assert.Equal({"now", "more"}, main.ListBox1.Items.Cast(Of String)())
                   Assert.Equal({dir & "/now.swf", dir & "/more.swf"}, main.ListBox2.Items.Cast(Of String)())
                   ' The playlist file is rewritten at once, its count included.
                   Assert.Equal({"2", "now \ " & dir & "/now.swf", "more \ " & dir & "/more.swf"}, Playlist())
               End Sub)
    End Sub

    <Fact>
    Public Sub AddNowPlayingWithoutAMovieLeavesTheListsInStep()
        Ui.Run(Sub(dir)
                   WritePlaylist("1", "Intro \ /films/intro.swf")
                   Dim main As Form1 = Start()
                   Answer("OK")
                   main.MenuItem23.PerformClick()
                   Assert.Equal({"There is no movie loaded."}, Said)
                   ' The message is shown and ListBox2 keeps its single path, so it stays level
                   ' with ListBox1.
                   Assert.Equal(1, main.ListBox2.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedEntriesAfterAsking()
        Ui.Run(Sub(dir)
                   Dim paths As String() = {Movie(dir & "/a.swf", 3), Movie(dir & "/b.swf", 3), Movie(dir & "/c.swf", 3)}
                   WritePlaylist("3", "A \ " & paths(0), "B \ " & paths(1), "C \ " & paths(2))
                   Dim main As Form1 = Start()
                   main.ListBox1.SetSelected(0, True)
                   ' The two selected entries are not next to each other, so removal must work one
                   ' entry at a time.
                   main.ListBox1.SetSelected(2, True)
                   Answer("OK")
                   Raise(main.ToolBar2, "OnButtonClick", New ToolBarButtonClickEventArgs(main.ToolBarButton4))
                   Assert.Equal({"B"}, main.ListBox1.Items.Cast(Of String)())
                   Assert.Equal({paths(1)}, main.ListBox2.Items.Cast(Of String)())
                   ' The count line drops from 3 to 1 along with the two removed entries.
                   Assert.Equal({"1", "B \ " & paths(1)}, Playlist())
                   Assert.Equal({"Are you sure you want to delete te selected item(s) ?"}, Said)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteWithNothingSelectedSaysSo()
        Ui.Run(Sub(dir)
                   WritePlaylist("1", "Intro \ /films/intro.swf")
                   Dim main As Form1 = Start()
                   ' Two replies are queued, though only the last message is asserted.
                   Answer("OK", "OK")
                   Raise(main.ToolBar2, "OnButtonClick", New ToolBarButtonClickEventArgs(main.ToolBarButton4))
                   Assert.Equal("No file(s) is selected.", Said.Last())
                   Assert.Equal(1, main.ListBox1.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ScreenModesAndPlaylistPanel()
        Ui.Run(Sub(dir)
                   Dim main As Form1 = Start()
                   ' MenuItem13 removes the border and hides both side panels.
                   main.MenuItem13.PerformClick()
                   Assert.Equal(FormBorderStyle.None, main.FormBorderStyle)
                   Assert.False(main.RightP.Visible Or main.Downp.Visible)
                   ' MenuItem26 restores the sizable border and the panels.
                   main.MenuItem26.PerformClick()
                   Assert.Equal(FormBorderStyle.Sizable, main.FormBorderStyle)
                   Assert.True(main.RightP.Visible And main.Downp.Visible)
                   ' Unchecking the playlist item shrinks the right panel to an 8-pixel strip.
                   main.MenuItem28.PerformClick()
                   Assert.Equal(8, main.RightP.Width)
                   Assert.False(main.MenuItem28.Checked)
                   ' Clicking Panel1 widens the right panel back to 193 and checks the menu item
                   ' again.
                   Raise(main.Panel1, "OnClick", EventArgs.Empty)
                   Assert.Equal(193, main.RightP.Width)
                   Assert.True(main.MenuItem28.Checked)
               End Sub)
    End Sub
End Class
