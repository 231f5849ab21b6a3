' Searches one drive or all ready drives for Flash movie files and lists their paths in listbox1.
' From that list the user can play a file, inspect it, open its folder, copy it or register it
' with Form1, through a context menu that both list boxes share. Button1_Click walks the directory
' tree level by level, using hidden ListBox objects as work queues, and then collects matching
' files from each directory it reached. Each menu handler reads listbox1.SelectedItem, so a
' selection must exist first. Registering a file adds it to two parallel list boxes on Form1 and
' rewrites DAT.SDIO from them.
Imports System.IO
Public Class Dialog1
    Public Ch As Integer = 0

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both lists share one menu, but the menu handlers only read listbox1. ListBox2 reaches
        ' them through ListBox2_SelectedIndexChanged, which copies its index to listbox1.
        listbox1.ContextMenu = ContextMenu1
        ListBox2.ContextMenu = ContextMenu1
        For Each a As DriveInfo In My.Computer.FileSystem.Drives
            ' DriveInfo.ToString gives the drive name, for example "C:\". The single-drive branch
            ' of Button1_Click passes that text to Directory.GetDirectories as the root.
            ComboBox1.Items.Add(a)
        Next
        ComboBox1.Text = "All drives"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AxShockwaveFlash1.CtlScale = "ShowAll"
        ' The search runs on the UI thread and processes no messages until it ends. Refresh paints
        ' the label before the handler blocks, and the label is hidden again at the end.
        Label9.Visible = True
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        listbox1.Items.Clear()
        ' Index 0 takes the all-drives branch. Any other index n uses Drives(n - 1) for the
        ' readiness check and the text of item n as the root path.
        If ComboBox1.SelectedIndex = 0 Then
            For Each a As DriveInfo In My.Computer.FileSystem.Drives
                If a.IsReady Then
                    Dim lb1 As New ListBox
                    Dim lb2 As New ListBox
                    Dim lb3 As New ListBox
                    ' The RichTextBox only extracts the first three characters of the system
                    ' folder path. For example, "C:\Windows\System32" gives "C:\", so the
                    ' directory skipped below is "C:\Windows", and only at the top level.
                    Dim systemFolder As New RichTextBox
                    systemFolder.Text = Environment.GetFolderPath(Environment.SpecialFolder.System)
                    systemFolder.SelectionStart = 0
                    systemFolder.SelectionLength = 3
                    ' lb3 accumulates every directory whose files will be searched, starting with
                    ' the root. lb1 holds the level currently being expanded.
                    lb3.Items.Add(a.Name)
                    For Each b As String In Directory.GetDirectories(a.Name)
                        If b = systemFolder.SelectedText & "Windows" Then

                        Else : lb1.Items.Add(b)
                            lb3.Items.Add(b)
                        End If
                    Next
                    ' This is a breadth-first walk: each pass expands lb1 into lb2, then lb2 back
                    ' into lb1, clearing the list just consumed. The loop exits when a level
                    ' yields no subdirectories. Example: the root has A and B, and A has A1, so
                    ' lb2 = {A1}; A1 has nothing, so lb1 ends empty and the loop exits.
                    While 1
                        For Each c As String In lb1.Items
                            Try
                                For Each d As String In Directory.GetDirectories(c)
                                    lb2.Items.Add(d)
                                    lb3.Items.Add(d)
                                Next
                            Catch ex As Exception
                                ' A directory that cannot be listed, such as one with access
                                ' denied, is dropped from lb3 so that its files are not searched
                                ' later.
                                lb3.Items.Remove(c)
                            End Try
                        Next
                        If lb2.Items.Count = 0 Then
                            Exit While
                        Else
                            lb1.Items.Clear()
                        End If
                        For Each g As String In lb2.Items
                            Try
                                For Each f As String In Directory.GetDirectories(g)
                                    lb1.Items.Add(f)
                                    lb3.Items.Add(f)
                                Next
                            Catch ex As Exception
                                lb3.Items.Remove(g)

                            End Try
                        Next
                        If lb1.Items.Count = 0 Then
                            Exit While
                        Else
                            lb2.Items.Clear()
                        End If
                    End While
                    ' TopDirectoryOnly is enough because lb3 already holds every subdirectory
                    ' reached. The pattern "*.swf*" matches names whose extension begins with
                    ' ".swf".
                    For Each part As String In lb3.Items
                        For Each fi As String In Directory.GetFiles(part, "*.swf*", SearchOption.TopDirectoryOnly)
                            listbox1.Items.Add(fi)
                        Next
                    Next
                Else
                    MsgBox(a.Name & " Device is not ready, so we couldn't get data from it.", MsgBoxStyle.Information)
                End If

            Next
        Else
            ' This is the same walk as the all-drives branch, limited to the one chosen drive.
            If My.Computer.FileSystem.Drives(ComboBox1.SelectedIndex - 1).IsReady Then
                Dim lb1 As New ListBox
                Dim lb2 As New ListBox
                Dim lb3 As New ListBox
                Dim systemFolder As New RichTextBox
                systemFolder.Text = Environment.GetFolderPath(Environment.SpecialFolder.System)
                systemFolder.SelectionStart = 0
                systemFolder.SelectionLength = 3
                lb3.Items.Add(ComboBox1.Items(ComboBox1.SelectedIndex).ToString)
                For Each b As String In Directory.GetDirectories(ComboBox1.Items(ComboBox1.SelectedIndex).ToString)
                    If b = systemFolder.SelectedText & "Windows" Then

                    Else : lb1.Items.Add(b)
                        lb3.Items.Add(b)
                    End If
                Next
                While 1
                    For Each c As String In lb1.Items
                        Try
                            For Each d As String In Directory.GetDirectories(c)
                                lb2.Items.Add(d)
                                lb3.Items.Add(d)
                            Next
                        Catch ex As Exception
                            lb3.Items.Remove(c)
                        End Try
                    Next
                    If lb2.Items.Count = 0 Then

                        Exit While
                    Else
                        lb1.Items.Clear()
                    End If
                    For Each g As String In lb2.Items
                        Try
                            For Each f As String In Directory.GetDirectories(g)
                                lb1.Items.Add(f)
                                lb3.Items.Add(f)
                            Next
                        Catch ex As Exception
                            lb3.Items.Remove(g)

                        End Try
                    Next
                    If lb1.Items.Count = 0 Then

                        Exit While
                    Else
                        lb2.Items.Clear()
                    End If
                End While

                For Each part As String In lb3.Items
                    For Each fi As String In Directory.GetFiles(part, "*.swf*", SearchOption.TopDirectoryOnly)
                        listbox1.Items.Add(fi)
                    Next
                Next
            Else : MsgBox(ComboBox1.Items(ComboBox1.SelectedIndex).ToString & " Device is not ready, so we couldn't get data from it.", MsgBoxStyle.Information)
            End If
        End If
        ' The label stays visible only while the search runs; the empty Try blocks elsewhere keep
        ' failures in single directories from ending the search early.
        Label9.Visible = False
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Playing a file shows Panel1, which holds the Flash control, and loads the selected path
        ' as its movie.
        If listbox1.SelectedIndex <> -1 Then
            Panel1.Visible = True
            AxShockwaveFlash1.BGColor = ""
            AxShockwaveFlash1.Movie = listbox1.SelectedItem
        Else
            MsgBox("No file selected.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closing the player hides the panel and points the control at another movie path, so the
        ' old movie no longer plays.
        Panel1.Visible = False
        AxShockwaveFlash1.Movie = "\\/xfdf"
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try

            ' With nothing selected GetFileInfo fails, which shows "No file selected.".
            Process.Start(My.Computer.FileSystem.GetFileInfo(listbox1.SelectedItem).Directory.FullName)
        Catch ex As Exception
            If listbox1.SelectedIndex <> -1 Then
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            Else
                MsgBox("No file selected.", MsgBoxStyle.Information)
            End If
        End Try

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        If listbox1.SelectedIndex <> -1 Then
            Panel2.Visible = True
            Panel2.Focus()
            ' The panel is placed near the cursor. MousePosition is in screen coordinates, so the
            ' form's position is subtracted and the panel is shifted 50 left and 100 up. Example:
            ' mouse at (400,300) with the form at (100,50) gives Left 250 and Top 150.
            Panel2.Left = MousePosition.X - Me.Left - 50
            Panel2.Top = MousePosition.Y - Me.Top - 100
            If listbox1.SelectedIndex <> -1 Then
                Label3.Text = "File Name : " & FileIO.FileSystem.GetName(listbox1.SelectedItem)
                Dim fileSize As Long = FileLen(listbox1.SelectedItem)
                Dim sizeText As String = fileSize.ToString

                ' The size unit is chosen by range: below 1024 in bytes, 1024 to 1048575 in KB,
                ' and 1048576 or more in MB.
                If fileSize < 1024 Then

                    Label4.Text = "File Size : " & fileSize.ToString & " Bytes"
                Else
                    If fileSize >= 1024 And fileSize < 1048576 Then
                        sizeText = Val(sizeText) / 1024
                        ' The RichTextBox trims the quotient to three decimals. Find selects the
                        ' dot, the start moves 4 past it, and everything from there on is deleted.
                        ' Example: 1500 bytes gives "1.46484375"; the dot is at index 1, so text
                        ' from index 5 is cut, leaving "1.464".
                        Dim r As New RichTextBox
                        r.Text = sizeText
                        r.Find(".")
                        r.SelectionStart += 4
                        r.SelectionLength = r.TextLength
                        r.SelectedText = ""
                        Label4.Text = "File Size : " & r.Text & " KB"
                        r.Dispose()
                    End If
                    If fileSize >= 1048576 Then
                        sizeText = Val(sizeText) / 1048576
                        Dim r As New RichTextBox
                        r.Text = sizeText
                        r.Find(".")
                        r.SelectionStart += 4
                        r.SelectionLength = r.TextLength
                        r.SelectedText = ""
                        Label4.Text = "File Size : " & r.Text & " MB"
                        r.Dispose()
                    End If
                End If

                ' Creation and last-access times come from the file's FileInfo, and those values
                ' are joined into the label text.
                Label5.Text = "Date Created : " & My.Computer.FileSystem.GetFileInfo(listbox1.SelectedItem).CreationTime
                Label7.Text = "LastAccessTime : " & My.Computer.FileSystem.GetFileInfo(listbox1.SelectedItem).LastAccessTime
            End If
        Else
            MsgBox("No file selected.", MsgBoxStyle.Information)

        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel2.Visible = False
    End Sub

    Private Sub ListBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listbox1.SelectedIndexChanged
        AxShockwaveFlash1.BGColor = ""
        ' Each selection change loads the movie straight away, so the list can be browsed without
        ' using the menu.
        AxShockwaveFlash1.Movie = listbox1.SelectedItem
        ' When the properties panel is open, it follows the selection: it moves to the cursor and
        ' is refilled the same way as in MenuItem5_Click.
        If Panel2.Visible = True Then
            Panel2.Left = MousePosition.X - Me.Left - 50
            Panel2.Top = MousePosition.Y - Me.Top - 100
            If listbox1.SelectedIndex <> -1 Then
                Label3.Text = "File Name : " & FileIO.FileSystem.GetName(listbox1.SelectedItem)
                Dim fileSize As Long = FileLen(listbox1.SelectedItem)
                Dim sizeText As String = fileSize.ToString

                If fileSize < 1024 Then

                    Label4.Text = "File Size : " & fileSize.ToString & " Bytes"
                Else
                    If fileSize >= 1024 And fileSize < 1048576 Then
                        sizeText = Val(sizeText) / 1024
                        Dim r As New RichTextBox
                        r.Text = sizeText
                        r.Find(".")
                        r.SelectionStart += 4
                        r.SelectionLength = r.TextLength
                        r.SelectedText = ""
                        Label4.Text = "File Size : " & r.Text & " KB"
                        r.Dispose()
                    End If
                    If fileSize >= 1048576 Then
                        sizeText = Val(sizeText) / 1048576
                        Dim r As New RichTextBox
                        r.Text = sizeText
                        r.Find(".")
                        r.SelectionStart += 4
                        r.SelectionLength = r.TextLength
                        r.SelectedText = ""
                        Label4.Text = "File Size : " & r.Text & " MB"
                        r.Dispose()
                    End If
                End If

                Label5.Text = "Date Created : " & My.Computer.FileSystem.GetFileInfo(listbox1.SelectedItem).CreationTime
                Label7.Text = "LastAccessTime : " & My.Computer.FileSystem.GetFileInfo(listbox1.SelectedItem).LastAccessTime
            End If
        End If


    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' A copy is made only when exactly one item is selected. The target is the chosen name,
        ' with ".swf" appended when it lacks it.
        If listbox1.SelectedIndices.Count = 1 Then
            Dim d As New SaveFileDialog
            d.Filter = "Flash File (.swf) | *.swf*"
            If d.ShowDialog = Windows.Forms.DialogResult.OK Then
                FileCopy(listbox1.SelectedItem, If(d.FileName.EndsWith(".swf", StringComparison.OrdinalIgnoreCase), d.FileName, d.FileName & ".swf"))
            End If
        Else : MsgBox("No file selected.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        If listbox1.SelectedIndices.Count <> 0 Then
            ' Form1.ListBox2 takes the full path and Form1.ListBox1 takes the bare name at the
            ' same index. The file written below pairs them by index.
            Form1.ListBox2.Items.Add(listbox1.SelectedItem)
            Form1.ListBox1.Items.Add(Path.GetFileNameWithoutExtension(FileIO.FileSystem.GetFileInfo(listbox1.SelectedItem).Name))
            ' The old file is deleted first, so the Append writes below build a complete new copy
            ' rather than adding to the old one.
            If FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DAT.SDIO") = True Then
                Kill(My.Application.Info.DirectoryPath & "\DAT.SDIO")
            End If
            FileOpen(1, My.Application.Info.DirectoryPath & "\DAT.SDIO", OpenMode.Append)
            ' The first line holds the entry count, followed by one "name \ path" line per entry.
            ' For example, "intro \ C:\Movies\intro.swf".
            PrintLine(1, Form1.ListBox1.Items.Count.ToString)
            FileClose(1)
            For I As Integer = 0 To Form1.ListBox1.Items.Count - 1
                ' The file is reopened in Append mode for each line under file number 1, which was
                ' closed just before, so the lines follow in index order.
                FileOpen(1, My.Application.Info.DirectoryPath & "\DAT.SDIO", OpenMode.Append)
                PrintLine(1, Form1.ListBox1.Items.Item(I) + " \ " + Form1.ListBox2.Items.Item(I))
                FileClose(1)
            Next
        Else : MsgBox("No file selected.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        ' Setting listbox1's index raises its SelectedIndexChanged, which loads the movie and
        ' refreshes the properties panel as well.
        listbox1.SelectedIndex = ListBox2.SelectedIndex
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MsgBox("Use this tool to search the drives of the computer for '.swf' files.", MsgBoxStyle.Information)
    End Sub
End Class
