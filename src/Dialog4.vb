''' <summary>
''' Scans the Windows temporary internet files folder for Flash movies and lets the user preview,
''' inspect, copy or register them. Button4 fills two parallel lists: listbox1 holds full paths and
''' ListBox2 holds bare file names at the same indexes. Selecting in ListBox2 copies its index into
''' listbox1, so every action reads its path from listbox1.SelectedItem. Both lists share one
''' context menu whose items preview the file in the Flash control on Panel1, open its folder, show
''' name, size and dates on Panel2, save a copy, or hand the file to Form1. While Panel2 is open,
''' each new selection refreshes its details.
''' </summary>
Public Class Dialog4
    Public Ch As Integer = 0

    Private Sub Dialog4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Because both lists share ContextMenu1, its commands always act on listbox1's selection,
        ' which the ListBox2 handler keeps in step.
        listbox1.ContextMenu = ContextMenu1
        ListBox2.ContextMenu = ContextMenu1

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If listbox1.SelectedIndex <> -1 Then
            Panel1.Visible = True
            Me.AxShockwaveFlash1.BGColor = ""
            ' Assigning the path to Movie loads the file into the control shown on Panel1.
            Me.AxShockwaveFlash1.Movie = listbox1.SelectedItem
        Else
            MsgBox("No file selected.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel1.Visible = False
        Me.AxShockwaveFlash1.Movie = "\\/xfdf"
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            ' With nothing selected, SelectedItem is Nothing and the lookup throws, so the Catch
            ' checks SelectedIndex to tell an empty selection apart from a real failure such as a
            ' missing file.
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
            Me.Panel2.Focus()
            ' The panel is placed near the pointer by offsetting screen coordinates against the
            ' form's outer position, e.g. pointer X 600 with form Left 200 gives Left 350.
            Me.Panel2.Left = MousePosition.X - Me.Left - 50
            Me.Panel2.Top = MousePosition.Y - Me.Top - 100
            If Me.listbox1.SelectedIndex <> -1 Then
                Me.Label3.Text = "File Name : " & Microsoft.VisualBasic.FileIO.FileSystem.GetName(listbox1.SelectedItem)
                Dim fileSize As Long = FileLen(listbox1.SelectedItem)
                Dim sizeText As String = fileSize.ToString
                ' Sizes under 1024 show as whole bytes, sizes under 1048576 as KB, and anything
                ' larger as MB.
                If fileSize < 1024 Then
                    Me.Label4.Text = "File Size : " & fileSize.ToString & " Bytes"
                Else
                    If fileSize >= 1024 And fileSize < 1048576 Then
                        ' The division yields a Double that is stored as text, e.g. 2000 bytes
                        ' gives "1.953125".
                        sizeText = Val(sizeText) / 1024
                        Dim c As New RichTextBox
                        c.Text = sizeText
                        ' The RichTextBox serves only to trim the number: Find selects the dot,
                        ' the start moves four places past it, and everything from there on is
                        ' deleted, which keeps three decimals, so "1.953125" becomes "1.953".
                        c.Find(".")
                        c.SelectionStart += 4
                        c.SelectionLength = c.TextLength
                        c.SelectedText = ""
                        Me.Label4.Text = "File Size : " & c.Text & " KB"
                        c.Dispose()
                    End If
                    If fileSize >= 1048576 Then
                        ' Same trim at the megabyte scale, e.g. 3000000 bytes gives
                        ' 2.86102294921875 and shows as "2.861 MB".
                        sizeText = Val(sizeText) / 1048576
                        Dim c As New RichTextBox
                        c.Text = sizeText
                        c.Find(".")
                        c.SelectionStart += 4
                        c.SelectionLength = c.TextLength
                        c.SelectedText = ""
                        Me.Label4.Text = "File Size : " & c.Text & " MB"
                        c.Dispose()
                    End If
                End If
                Me.Label5.Text = "Date Created : " & My.Computer.FileSystem.GetFileInfo(listbox1.SelectedItem).CreationTime
                Me.Label7.Text = "LastAccessTime : " & My.Computer.FileSystem.GetFileInfo(listbox1.SelectedItem).LastAccessTime
            End If
        Else : MsgBox("No file selected.", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel2.Visible = False
    End Sub

    Private Sub ListBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


    End Sub


    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listbox1.SelectedIndexChanged
        ' Every selection change loads the file into the Flash control, whether or not Panel1 is
        ' showing; changes made in ListBox2 arrive here through the index copy.
        Me.AxShockwaveFlash1.BGColor = ""
        Me.AxShockwaveFlash1.Movie = listbox1.SelectedItem
        ' Details are recomputed only while Panel2 is open, using the same steps as
        ' MenuItem5_Click.
        If Panel2.Visible = True Then
            Me.Panel2.Left = MousePosition.X - Me.Left - 50
            Me.Panel2.Top = MousePosition.Y - Me.Top - 100

            If Me.listbox1.SelectedIndex <> -1 Then
                Me.Label3.Text = "File Name : " & Microsoft.VisualBasic.FileIO.FileSystem.GetName(listbox1.SelectedItem)
                Dim fileSize As Long = FileLen(listbox1.SelectedItem)
                Dim sizeText As String = fileSize.ToString
                If fileSize < 1024 Then
                    Me.Label4.Text = "File Size : " & fileSize.ToString & " Bytes"
                Else
                    If fileSize >= 1024 And fileSize < 1048576 Then
                        sizeText = Val(sizeText) / 1024
                        Dim c As New RichTextBox
                        c.Text = sizeText
                        c.Find(".")
                        c.SelectionStart += 4
                        c.SelectionLength = c.TextLength
                        c.SelectedText = ""
                        Me.Label4.Text = "File Size : " & c.Text & " KB"
                        c.Dispose()
                    End If
                    If fileSize >= 1048576 Then
                        sizeText = Val(sizeText) / 1048576
                        Dim c As New RichTextBox
                        c.Text = sizeText
                        c.Find(".")
                        c.SelectionStart += 4
                        c.SelectionLength = c.TextLength
                        c.SelectedText = ""
                        Me.Label4.Text = "File Size : " & c.Text & " MB"
                        c.Dispose()
                    End If
                End If
                Me.Label5.Text = "Date Created : " & My.Computer.FileSystem.GetFileInfo(listbox1.SelectedItem).CreationTime
                Me.Label7.Text = "LastAccessTime : " & My.Computer.FileSystem.GetFileInfo(listbox1.SelectedItem).LastAccessTime
            End If
        End If
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Exactly one selected item is required before the save dialog opens.
        If listbox1.SelectedIndices.Count = 1 Then
            Dim v As New SaveFileDialog
            v.Filter = "Flash File (.swf) | *.swf*"
            If v.ShowDialog = DialogResult.OK Then
                ' ".swf" is appended unless the name already ends with it in any letter case, so
                ' "clip" is saved as "clip.swf" while "Clip.SWF" stays as typed.
                FileCopy(listbox1.SelectedItem, If(v.FileName.EndsWith(".swf", StringComparison.OrdinalIgnoreCase), v.FileName, v.FileName & ".swf"))
            End If
        Else : MsgBox("No file selected.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        If listbox1.SelectedIndices.Count <> 0 Then
            ' Form1's ListBox2 takes the full path and its ListBox1 takes the display name at the
            ' same index, and the file written below pairs the two by that index.
            Form1.ListBox2.Items.Add(listbox1.SelectedItem)
            ' The display name is the file name without its extension.
            Form1.ListBox1.Items.Add(System.IO.Path.GetFileNameWithoutExtension(Microsoft.VisualBasic.FileIO.FileSystem.GetFileInfo(listbox1.SelectedItem).Name))
            ' Deleting the old file first means it is rewritten from scratch rather than appended
            ' to.
            If FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DAT.SDIO") Then
                Kill(My.Application.Info.DirectoryPath & "\DAT.SDIO")
            End If
            FileOpen(1, My.Application.Info.DirectoryPath & "\DAT.SDIO", OpenMode.Append)
            ' The first line holds the entry count, followed by one "name \ path" line per entry;
            ' e.g. two entries give "2" and then two such lines.
            PrintLine(1, Form1.ListBox1.Items.Count.ToString)
            FileClose(1)
            Dim v As Integer
            For v = 0 To Form1.ListBox1.Items.Count - 1
                ' Each line is written by reopening in Append mode and closing again, so file
                ' number 1 is never left open between writes.
                FileOpen(1, My.Application.Info.DirectoryPath & "\DAT.SDIO", OpenMode.Append)
                PrintLine(1, Form1.ListBox1.Items.Item(v) + " \ " + Form1.ListBox2.Items.Item(v))
                FileClose(1)
            Next
        Else : MsgBox("No file selected.", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The scan runs on the UI thread, so the button is disabled and Label9 is shown and
        ' repainted before the form stops responding.
        Button4.Enabled = False
        AxShockwaveFlash1.CtlScale = "ShowAll"
        Me.Label9.Visible = True
        Me.Label9.Refresh()
        Me.Label9.Refresh()
        Me.Label9.Refresh()
        Me.Label9.Refresh()
        Me.Label9.Refresh()
        Me.Label9.Refresh()
        ' Both lists are cleared together so their indexes stay aligned.
        listbox1.Items.Clear()
        ListBox2.Items.Clear()
        ' These hidden ListBoxes serve as string collections: listfolders and listsubfolders hold
        ' alternate depths of the folder tree, and list2 collects every folder whose files will be
        ' searched.
        Dim listfolders As New ListBox
        Dim listsubfolders As New ListBox
        Dim list2 As New ListBox

        ' The cache root is searched too, along with its direct subfolders gathered below.
        Dim cachePath As String = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache) & "\"
        list2.Items.Add(cachePath)
        For Each folders As String In System.IO.Directory.GetDirectories(cachePath)
            listfolders.Items.Add(folders)
            list2.Items.Add(folders)
        Next
        ' This is a level-by-level walk: one pass expands listfolders into listsubfolders, the
        ' next expands that level back into listfolders, alternating until a level has no
        ' children.
        Do
            For Each folders As String In listfolders.Items
                Try
                    For Each subfolders As String In System.IO.Directory.GetDirectories(folders)
                        listsubfolders.Items.Add(subfolders)
                        list2.Items.Add(subfolders)
                    Next subfolders
                Catch ex As Exception
                    ' A folder whose subfolders cannot be read is dropped from list2, so its files
                    ' are not searched either.
                    list2.Items.Remove(folders)
                End Try
            Next folders
            ' The loop stops as soon as a level produces no deeper folders.
            If listsubfolders.Items.Count = 0 Then Exit Do
            listfolders.Items.Clear()
            For Each subfolders As String In listsubfolders.Items
                Try
                    For Each subfolder As String In System.IO.Directory.GetDirectories(subfolders)
                        listfolders.Items.Add(subfolder)
                        list2.Items.Add(subfolder)
                    Next subfolder
                Catch ex As Exception
                    list2.Items.Remove(subfolders)
                End Try
            Next subfolders
            If listfolders.Items.Count = 0 Then Exit Do
            listsubfolders.Items.Clear()
        Loop
        For Each folders As String In list2.Items
            ' The pattern "*.swf*" also matches names with more text after ".swf", and each hit is
            ' added to both lists in the same step, keeping path and name at one index.
            For Each file As String In System.IO.Directory.GetFiles(folders, "*.swf*", IO.SearchOption.TopDirectoryOnly)
                listbox1.Items.Add(file)
                ListBox2.Items.Add(Microsoft.VisualBasic.FileIO.FileSystem.GetName(file))
            Next
        Next
        Me.Label9.Visible = False
        Button4.Enabled = True
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        ' Setting the index raises listbox1's SelectedIndexChanged, which loads the movie and
        ' refreshes Panel2 if it is open.
        listbox1.SelectedIndex = ListBox2.SelectedIndex
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MsgBox("Use this tool to search the temporary internet files for '.swf' files.", MsgBoxStyle.Information)
    End Sub
End Class
