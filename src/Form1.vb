''' <summary>
''' Runs a movie player window around the FLASHOCX control, with a playlist kept in two parallel
''' list boxes: ListBox1 holds display names and ListBox2 holds full paths at the same indices. The
''' playlist is read from DAT.SDIO beside the executable at startup. Every add or delete rewrites
''' that file whole, as a count line followed by one "name \ path" line per entry. Selecting a name
''' loads its path into the control, and a timer then mirrors the current frame onto TrackBar1 and
''' Label2. The seeking flag, set on mouse down and cleared on mouse up, keeps the timer from moving
''' the thumb during a drag, and menu items toggle full-screen, collapse the side panel and open
''' helper dialogs.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Set only by TrackBar1_MouseDown and cleared only by TrackBar1_MouseUp.
    ''' </summary>
    Dim seeking As Boolean = False
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing support file only raises a warning; loading goes on, so playback and the
        ' playlist still work.
        If (My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\d1.dll") = False) Or (My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\d2.dll") = False) Or (My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\EXRC.PHXD") = False) Or (My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\FlashEXE.PHXD") = False) Then
            MsgBox("Some files are missing , so you can't use the converting tool. You need to reinstall the program.", MsgBoxStyle.Exclamation)

        End If
        ListBox1.ContextMenu = ContextMenu2
        Dim file As String
        ' Each argument replaces the loaded movie, so with several arguments only the last one
        ' stays loaded.
        For Each file In My.Application.CommandLineArgs
            FLASHOCX.Movie = file
        Next
        If FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DAT.SDIO") = True Then
            Dim s As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\DAT.SDIO")
            Dim i As Double
            ' The first line is the entry count, and the loop runs from 0 to count minus 1; a
            ' count of 0, or a blank line that Val reads as 0, reads no entries.
            For i = 0 To Val(s.ReadLine) - 1
                Dim rt As New RichTextBox
                rt.Text = s.ReadLine
                Dim t As Integer = 0
                ' Find selects the first " \ " separator; the name ends at its start and the path
                ' begins three characters later. For "clip \ C:\a.swf" the separator starts at 4,
                ' so the name is "clip" and the path starts at 7; the backslashes inside the path
                ' have no spaces around them, so they do not match.
                rt.Find(" \ ")
                t = rt.SelectionStart
                rt.SelectionStart = 0
                rt.SelectionLength = t
                ListBox1.Items.Add(rt.SelectedText)
                rt.SelectionStart = t + 3
                rt.SelectionLength = rt.TextLength
                ListBox2.Items.Add(rt.SelectedText)
            Next
            s.Close()
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once, without the normal form-closing sequence.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        If MsgBox("Close the program ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            End
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected entries from both lists at the same index, so names and paths stay
    ''' paired, then rewrites DAT.SDIO from what remains.
    ''' </summary>
    Private Sub DeleteSelectedItems()
        If MsgBox("Are you sure you want to delete te selected item(s) ?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            If ListBox1.SelectedIndices.Count <> 0 Then

                ' Indices are walked from the end down, so each removal only shifts rows that were
                ' already checked, and the selected indices still to be checked keep pointing at
                ' the right rows.
                For i As Integer = ListBox1.Items.Count - 1 To 0 Step -1
                    For Each Item In ListBox1.SelectedIndices
                        If Item = i Then
                            ListBox1.Items.RemoveAt(Item)
                            ListBox2.Items.RemoveAt(Item)
                            ' Leaving the inner loop right after a removal stops enumerating
                            ' SelectedIndices after the removal has changed it.
                            Exit For
                        End If

                    Next
                Next
                ' The file is deleted and rebuilt because every write below opens it in append
                ' mode.
                If FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DAT.SDIO") Then
                    Kill(My.Application.Info.DirectoryPath & "\DAT.SDIO")
                End If
                ' The count line comes first so Form1_Load knows how many entry lines follow.
                FileOpen(1, My.Application.Info.DirectoryPath & "\DAT.SDIO", OpenMode.Append)
                PrintLine(1, (ListBox1.Items.Count.ToString))
                FileClose(1)
                For i As Integer = 0 To ListBox1.Items.Count - 1
                    FileOpen(1, My.Application.Info.DirectoryPath & "\DAT.SDIO", OpenMode.Append)
                    ' Each entry is written as name, " \ ", path: the format Form1_Load splits on.
                    PrintLine(1, (ListBox1.Items.Item(i) + " \ " + ListBox2.Items.Item(i)))
                    FileClose(1)
                Next
            Else
                MsgBox("No file(s) is selected.", MsgBoxStyle.Information)
            End If
        End If
        ' Selection is cleared in every case, including a cancelled prompt.
        ListBox1.SelectedIndex = -1
        ListBox2.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Adds each chosen file's path to ListBox2 and its bare name to ListBox1 in the same order,
    ''' keeping indices paired, then saves the whole list.
    ''' </summary>
    Sub AddFilesToPlaylist()
        Dim d As New OpenFileDialog()
        d.Filter = "Flash Files (.swf) | *.swf*"
        d.Multiselect = True
        If d.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim file As String
            For Each file In d.FileNames
                ListBox2.Items.Add(file)
                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(FileIO.FileSystem.GetFileInfo(file).Name))
            Next
        End If
        ' This rewrite also runs when the dialog is cancelled; in that case it saves the unchanged
        ' list.
        If FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DAT.SDIO") = True Then
            Kill(My.Application.Info.DirectoryPath & "\DAT.SDIO")
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DAT.SDIO", OpenMode.Append)
        PrintLine(1, (ListBox1.Items.Count.ToString))
        FileClose(1)
        For i As Integer = 0 To ListBox1.Items.Count - 1
            FileOpen(1, My.Application.Info.DirectoryPath & "\DAT.SDIO", OpenMode.Append)
            PrintLine(1, (ListBox1.Items.Item(i) + " \ " + ListBox2.Items.Item(i)))
            FileClose(1)
        Next
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The path is taken from ListBox2 at the clicked name's index. If the file was moved or
    ''' renamed, the exception from loading it is shown as a message.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            If ListBox1.SelectedItem <> "" Then
                ListBox2.SelectedIndex = -1
                ListBox2.SelectedIndex = ListBox1.SelectedIndex
                FLASHOCX.BGColor = ""
                FLASHOCX.Movie = ListBox2.SelectedItem
                ' Matching the maximum to the frame count makes each thumb position a frame
                ' number.
                TrackBar1.Maximum = FLASHOCX.TotalFrames
                Label2.Text = FLASHOCX.CurrentFrame.ToString & " / " & FLASHOCX.TotalFrames.ToString
            End If
        Catch ex As Exception
            MsgBox("Error in loading this file , check if you changed the file name or location.", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Errors from the control are swallowed, so a tick that comes while a movie is loading
        ' shows no message.
        Try
            ' seeking is True while the mouse is held on the seek bar, so the timer does not move
            ' the thumb during the user's drag.
            If (FLASHOCX.Movie <> "") And (Not seeking = True) Then
                ' A frame of -1 is handled separately so it is never written into TrackBar1.Value;
                ' the label still shows it.
                If Not FLASHOCX.CurrentFrame = -1 Then
                    TrackBar1.Maximum = FLASHOCX.TotalFrames
                    TrackBar1.Value = FLASHOCX.CurrentFrame
                    Label2.Text = FLASHOCX.CurrentFrame.ToString & " / " & FLASHOCX.TotalFrames.ToString
                Else
                    TrackBar1.Maximum = FLASHOCX.TotalFrames
                    Label2.Text = FLASHOCX.CurrentFrame.ToString & " / " & FLASHOCX.TotalFrames.ToString
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Buttons are told apart by Name, and nothing happens while no movie is loaded.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If FLASHOCX.Movie <> "" Then
            If e.Button.Name = "ToolBarButton1" Then
                FLASHOCX.Play()
            End If
            If e.Button.Name = "ToolBarButton2" Then
                FLASHOCX.StopPlay()
            End If
            If e.Button.Name = "ToolBarButton3" Then
                ' Rewinds to frame 0 and refreshes the label at once instead of waiting for the
                ' next timer tick.
                FLASHOCX.GotoFrame(0)
                Label2.Text = FLASHOCX.CurrentFrame.ToString & " / " & FLASHOCX.TotalFrames.ToString
            End If
        End If
    End Sub

    Private Sub FLASHOCX_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FLASHOCX_OnProgress(ByVal sender As System.Object, ByVal e As AxShockwaveFlashObjects._IShockwaveFlashEvents_OnProgressEvent)

    End Sub

    Private Sub TrackBar1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseDown
        ' This is set before the movie check, so even with no movie loaded the timer stays paused
        ' until MouseUp.
        seeking = True
        If FLASHOCX.Movie <> "" Then
            If e.Button = MouseButtons.Left Then
                ' Jumps to the thumb's value at the moment of the press; later dragging is
                ' followed by TrackBar1_Scroll.
                FLASHOCX.GotoFrame(Me.TrackBar1.Value)
                Label2.Text = FLASHOCX.CurrentFrame.ToString & " / " & FLASHOCX.TotalFrames.ToString
            End If
        End If
    End Sub


    Private Sub TrackBar1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.MouseHover
    End Sub

    Private Sub TrackBar1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.MouseLeave
    End Sub

    ''' <summary>
    ''' Downloads a fixed movie to a fixed path on drive D, and reports any failure with the
    ''' exception's message.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            My.Computer.Network.DownloadFile("http://203.0.113.10/games/trucklaunchmaniac.swf", "D:\Track.swf")
        Catch ex As Exception
            MsgBox("Error in downloading 'Track.swf' , " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub AddFilesToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Only ToolBarButton4 is handled; it deletes the selected playlist entries.
        If e.Button.Name = "ToolBarButton4" Then
            Me.DeleteSelectedItems()

        End If
    End Sub

    ''' <summary>
    ''' Adds the movie now in the control to the playlist and saves it. With no movie loaded,
    ''' GetFileInfo fails on the empty path before anything is added, and the catch shows the
    ''' message.
    ''' </summary>
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Try
            ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(FileIO.FileSystem.GetFileInfo(FLASHOCX.Movie).Name))
            ListBox2.Items.Add(FLASHOCX.Movie)
            If FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DAT.SDIO") = True Then
                Kill(My.Application.Info.DirectoryPath & "\DAT.SDIO")
            End If
            FileOpen(1, My.Application.Info.DirectoryPath & "\DAT.SDIO", OpenMode.Append)
            PrintLine(1, (ListBox1.Items.Count.ToString))
            FileClose(1)
            For i As Integer = 0 To ListBox1.Items.Count - 1
                FileOpen(1, My.Application.Info.DirectoryPath & "\DAT.SDIO", OpenMode.Append)
                PrintLine(1, (ListBox1.Items.Item(i) + " \ " + ListBox2.Items.Item(i)))
                FileClose(1)
            Next
        Catch ex As Exception
            MsgBox("There is no movie loaded.", MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        AddFilesToPlaylist()
    End Sub

    ''' <summary>
    ''' Opens a movie without adding it to the playlist. Selections are cleared so neither list
    ''' points at a row that is not playing, and with several files picked only FileName, the first
    ''' one, is loaded.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim d As New OpenFileDialog()
        d.Filter = "Flash File (.swf) | *.swf*"
        d.Multiselect = True
        If d.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FLASHOCX.BGColor = ""
            ListBox1.SelectedIndex = -1
            ListBox2.SelectedIndex = -1
            FLASHOCX.Movie = d.FileName
        End If
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        If FLASHOCX.Movie <> "" Then
            Dim w As New SaveFileDialog()
            w.Filter = "Flash File (.swf) | *.swf*"
            If w.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' ".swf" is appended to a chosen name that lacks it, so "copy" is saved as "copy.swf".
                FileCopy(FLASHOCX.Movie, If(w.FileName.EndsWith(".swf", StringComparison.OrdinalIgnoreCase), w.FileName, w.FileName + ".swf"))
            End If
        Else : MsgBox("There is no movie loaded.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        MsgBox("For better printing, click the right mouse button on the movie and then select 'Print...'", MsgBoxStyle.Information)
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Full-screen mode hides the border and both panels. Setting Normal before Maximized makes the
    ''' maximize take effect with the new border style even if the window was already maximized.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        MenuItem13.Checked = True
        MenuItem26.Checked = False
        RightP.Visible = False
        Downp.Visible = False
        WindowState = FormWindowState.Normal
        WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Leaves full-screen mode; MenuItem13 and MenuItem26 act as a pair through their Checked
    ''' marks.
    ''' </summary>
    Private Sub MenuItem26_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        MenuItem13.Checked = False
        MenuItem26.Checked = True
        RightP.Visible = True
        Downp.Visible = True
        WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Closing and then showing the default instance brings the dialog back as a fresh window even
    ''' if it was already open.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dialog3.Close()
        Dialog3.Show()
    End Sub

    Private Sub MenuItem14_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles MenuItem14.Click

        MsgBox("You can access the properties of the movie and more playing options by clicking the right mouse button on it", MsgBoxStyle.Information)

    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        AboutBox1.Show()
    End Sub


    ''' <summary>
    ''' Toggles RightP between a collapsed width of 8 and an expanded width of 193, keeping
    ''' MenuItem28's check mark and the pan cursor in step with MenuItem28_Click; a width below 8
    ''' matches neither branch and is left alone.
    ''' </summary>
    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click
        If (RightP.Width > 8) Then
            RightP.Width = 8
            Panel1.Cursor = Cursors.PanWest
            MenuItem28.Checked = False
        ElseIf (RightP.Width = 8) Then
            RightP.Width = 193
            MenuItem28.Checked = True
            Panel1.Cursor = Cursors.PanEast
        End If



    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Performs the same toggle as Panel1_Click, but decides by the check mark rather than by the
    ''' width.
    ''' </summary>
    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        If MenuItem28.Checked = True Then
            RightP.Width = 8
            MenuItem28.Checked = False
            Panel1.Cursor = Cursors.PanWest
        Else
            RightP.Width = 193
            MenuItem28.Checked = True
            Panel1.Cursor = Cursors.PanEast
        End If
    End Sub

    ''' <summary>
    ''' Dialog1 hides its second list while Dialog4 shows it. The title is set after Show, on the
    ''' fresh instance that follows Close.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dialog1.Close()
        Dialog1.ListBox2.Visible = False
        Dialog1.Show()
        Dialog1.Text = "Computer Drives Searcher"
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dialog4.Close()
        Dialog4.ListBox2.Visible = True
        Dialog4.Show()
        Dialog4.Text = "Temporary Internet Files Searcher"
    End Sub

    Private Sub TrackBar1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseUp
        seeking = False
    End Sub

    ''' <summary>
    ''' Seeks while the thumb is dragged, following on from the jump made on mouse down.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        If FLASHOCX.Movie <> "" Then
            FLASHOCX.GotoFrame(Me.TrackBar1.Value)
            Label2.Text = FLASHOCX.CurrentFrame.ToString & " / " & FLASHOCX.TotalFrames.ToString
        End If
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dialog2.Close()
        Dialog2.Show()
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        ' ListBox2's selection follows ListBox1's through the SelectedIndexChanged handler, so
        ' this opens the folder that holds the selected entry's file.
        If ListBox1.SelectedIndex <> -1 Then
            Process.Start(My.Computer.FileSystem.GetParentPath(ListBox2.SelectedItem))
        End If
    End Sub
End Class
