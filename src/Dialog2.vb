''' <summary>
''' Loads a web page in an embedded browser, pulls link addresses out of its HTML and lists them,
''' then downloads the entries the user checks into a chosen folder. Button1, or Enter in TextBox1,
''' starts navigation. DocumentCompleted parses the page once per navigation, guarded by the parsed
''' field. Button2 and Button3 both download the checked entries, and Button3 also appends each
''' saved file to Form1's two parallel lists and rewrites DAT.SDIO. Parsing cuts each found link out
''' of a hidden RichTextBox copy of the page, so every search loop ends once no match is left.
''' </summary>
Public Class Dialog2

    ''' <summary>
    ''' Hidden buffer holding the page text; Find and the selection properties are used to locate
    ''' and delete each link.
    ''' </summary>
    Dim RichTextBox1 As New RichTextBox
    ''' <summary>
    ''' Parse guard: 0 lets the next DocumentCompleted parse, and 1 is set once parsing is done.
    ''' </summary>
    Dim parsed As Integer = 0
    Private Sub Button1_Click() Handles Button1.Click
        parsed = 0
        ' Rejects an empty box and the two bare prefix values.
        If TextBox1.Text = "http://" Or TextBox1.Text = "" Or TextBox1.Text = "http://www." Then
            MsgBox("Please enter a webpage address.", MsgBoxStyle.Information)
            Exit Sub
        End If
        WebBrowser1.Navigate(TextBox1.Text)
        Me.Label9.Visible = True
        Label9.Text = "Getting Data..."
        ' Stays disabled until parsing finishes, which also blocks the Enter shortcut in
        ' TextBox1_KeyUp.
        Me.Button1.Enabled = False
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' DocumentCompleted can fire more than once for one page. Only the first firing after
        ' Start is parsed: Start sets parsed back to 0.
        If parsed = 0 Then
            Me.CheckedListBox1.Items.Clear()
            Me.Label9.Text = "Processing The Data..."
            ' Forces the status text to paint before the long synchronous parse blocks the UI
            ' thread.
            Me.Label9.Refresh()
            Me.Label9.Refresh()
            Me.Label9.Refresh()
            Me.Label9.Refresh()


            Me.RichTextBox1.Text = WebBrowser1.DocumentText

            ' The first pass searches for the text of Label3 and walks back to the text of Label2
            ' as the opening delimiter.
            Do While RichTextBox1.Text.Contains(Me.Label3.Text)
                RichTextBox1.Find(Me.Label3.Text, RichTextBoxFinds.None)
                Dim RichTextBox2 As New RichTextBox
                ' The kept link ends 4 characters into the match; for ".swf'" that keeps ".swf"
                ' and drops the quote.
                Dim linkEnd As Integer = RichTextBox1.SelectionStart + 4
                ' Steps the one-character selection leftward until it equals the delimiter.
                Do Until RichTextBox1.SelectedText = Me.Label2.Text
                    RichTextBox1.SelectionStart -= 1
                    RichTextBox1.SelectionLength = 1
                Loop
                RichTextBox1.SelectionStart += 1
                ' Selects from just after the delimiter to linkEnd. For x='a/b.swf' the match is
                ' at 6, so linkEnd is 10; the walk stops at the quote at 2, and the selection
                ' 3..10 gives a/b.swf.
                RichTextBox1.SelectionLength = linkEnd - RichTextBox1.SelectionStart
                RichTextBox2.Text = RichTextBox1.SelectedText
                RichTextBox2.SelectionStart = 0
                RichTextBox2.SelectionLength = 1
                If RichTextBox2.Text.StartsWith("//") Then
                    RichTextBox2.Text = WebBrowser1.Document.Url.Scheme & ":" & RichTextBox2.Text
                ElseIf RichTextBox2.SelectedText = "/" Then
                    RichTextBox2.SelectedText = ""
                    RichTextBox2.Text = "http://" & WebBrowser1.Document.Url.Host & "/" & RichTextBox2.Text
                Else
                    RichTextBox2.SelectionLength = 7
                    If RichTextBox2.SelectedText <> "http://" And Not RichTextBox2.Text.StartsWith("https://") Then
                        RichTextBox2.Text = "http://" & WebBrowser1.Document.Url.Host & "/" & RichTextBox2.Text
                    End If
                End If
                ' Duplicate addresses are listed once.
                If Me.CheckedListBox1.Items.Contains(RichTextBox2.Text) = False Then
                    Me.CheckedListBox1.Items.Add(RichTextBox2.Text)
                End If
                RichTextBox2.Dispose()
                ' Deleting the extracted link also deletes the matched marker, so the search loop
                ' moves on to the next match.
                RichTextBox1.SelectedText = ""
            Loop

            ' Returns the caret to the start before the second pass, which searches for links
            ' quoted with single quotes and ending in .swf.
            Me.RichTextBox1.SelectionStart = 0

            Do While RichTextBox1.Text.Contains(".swf'")
                RichTextBox1.Find(".swf'", RichTextBoxFinds.None)
                Dim RichTextBox2 As New RichTextBox
                Dim linkEnd As Integer = RichTextBox1.SelectionStart + 4
                Do Until RichTextBox1.SelectedText = "'"
                    RichTextBox1.SelectionStart -= 1
                    RichTextBox1.SelectionLength = 1
                Loop
                RichTextBox1.SelectionStart += 1
                RichTextBox1.SelectionLength = linkEnd - RichTextBox1.SelectionStart
                RichTextBox2.Text = RichTextBox1.SelectedText
                RichTextBox2.SelectionStart = 0
                RichTextBox2.SelectionLength = 1
                If RichTextBox2.Text.StartsWith("//") Then
                    RichTextBox2.Text = WebBrowser1.Document.Url.Scheme & ":" & RichTextBox2.Text
                ElseIf RichTextBox2.SelectedText = "/" Then
                    RichTextBox2.SelectedText = ""
                    RichTextBox2.Text = "http://" & WebBrowser1.Document.Url.Host & "/" & RichTextBox2.Text
                Else
                    RichTextBox2.SelectionLength = 7
                    If RichTextBox2.SelectedText <> "http://" And Not RichTextBox2.Text.StartsWith("https://") Then
                        RichTextBox2.Text = "http://" & WebBrowser1.Document.Url.Host & "/" & RichTextBox2.Text
                    End If
                End If
                If Me.CheckedListBox1.Items.Contains(RichTextBox2.Text) = False Then
                    Me.CheckedListBox1.Items.Add(RichTextBox2.Text)
                End If
                RichTextBox2.Dispose()
                RichTextBox1.SelectedText = ""
            Loop
            
            Me.Label9.Text = "Processing Completed !"
            Me.Label9.Visible = False
            If Me.CheckedListBox1.Items.Count = 0 Then
                MsgBox("No result was found.", MsgBoxStyle.Information)
            Else
                MsgBox("Search Completed.", MsgBoxStyle.Information)
            End If
            ' Stops any remaining loading so further DocumentCompleted events are unlikely. Any
            ' that do arrive are ignored once parsed is 1.
            WebBrowser1.Stop()
            Me.Button1.Enabled = True
            parsed = 1
        End If
    End Sub

    Private Sub Button2_Click() Handles Button2.Click
        If Me.CheckedListBox1.CheckedIndices.Count = 0 Then
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A cancelled folder dialog aborts the whole download with nothing saved.
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        FolderBrowserDialog1.ShowNewFolderButton = True
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
        Else
            Exit Sub
        End If
        For Each File In Me.CheckedListBox1.CheckedItems
            Dim RichTextBox1 As New RichTextBox
            RichTextBox1.Text = File
            ' Each Find locates the first slash and deletes it, leaving the caret where the last
            ' slash was removed.
            Do While RichTextBox1.Text.Contains("/")
                RichTextBox1.Find("/")
                RichTextBox1.SelectedText = ""
            Loop
            RichTextBox1.SelectionLength = RichTextBox1.TextLength
            RichTextBox1.Text = System.IO.Path.GetFileName(RichTextBox1.SelectedText)
            RichTextBox1.SelectAll()
            Try
                If FileIO.FileSystem.FileExists(FolderBrowserDialog1.SelectedPath & "\" & RichTextBox1.SelectedText) Then
                    If MsgBox("'" & RichTextBox1.SelectedText & "' is going to be downloaded. But another file with this name already exists. Do you want to replace the old file with this one ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' Arguments: no credentials, a progress UI, a 10000 ms timeout, and
                        ' overwrite enabled. Only the prompt above stops an existing file from
                        ' being replaced.
                        My.Computer.Network.DownloadFile(File, FolderBrowserDialog1.SelectedPath & "\" & RichTextBox1.SelectedText, "", "", True, 10000, True)
                    End If
                Else
                    My.Computer.Network.DownloadFile(File, FolderBrowserDialog1.SelectedPath & "\" & RichTextBox1.SelectedText, "", "", True, 10000, True)
                End If
            Catch ex As Exception
                MsgBox("Error in downloading '" & RichTextBox1.SelectedText & "' , " & ex.Message, MsgBoxStyle.Critical)
            End Try
        Next
    End Sub
   
    Private Sub TextBox1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        ' Enter is honoured only while Button1 is enabled, so a parse in progress cannot be
        ' restarted.
        If e.KeyCode = Keys.Enter And Me.Button1.Enabled = True Then
            Button1_Click()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Me.CheckedListBox1.CheckedIndices.Count = 0 Then
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        FolderBrowserDialog1.ShowNewFolderButton = True
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
        Else
            Exit Sub
        End If
        For Each File In Me.CheckedListBox1.CheckedItems
            Dim RichTextBox1 As New RichTextBox
            RichTextBox1.Text = File
            Do While RichTextBox1.Text.Contains("/")
                RichTextBox1.Find("/")
                RichTextBox1.SelectedText = ""
            Loop
            RichTextBox1.SelectionLength = RichTextBox1.TextLength
            RichTextBox1.Text = System.IO.Path.GetFileName(RichTextBox1.SelectedText)
            RichTextBox1.SelectAll()

            Try
                If FileIO.FileSystem.FileExists(FolderBrowserDialog1.SelectedPath & "\" & RichTextBox1.SelectedText) Then
                    If MsgBox("'" & RichTextBox1.SelectedText & "' is going to be downloaded. But another file with this name already exists. Do you want to replace the old file with this one ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        My.Computer.Network.DownloadFile(File, FolderBrowserDialog1.SelectedPath & "\" & RichTextBox1.SelectedText, "", "", True, 10000, True)
                    End If
                Else
                    My.Computer.Network.DownloadFile(File, FolderBrowserDialog1.SelectedPath & "\" & RichTextBox1.SelectedText, "", "", True, 10000, True)
                End If
            Catch ex As Exception
                MsgBox("Error in downloading '" & RichTextBox1.SelectedText & "' , " & ex.Message, MsgBoxStyle.Critical)
                ' A file that could not be downloaded is not added to the playlist.
                Continue For
            End Try
            ' ListBox2 takes the full saved path and ListBox1 the bare name at the same index; the
            ' two lists must stay aligned. Answering No to a replace prompt throws nothing, so the
            ' existing file is still added.
            Form1.ListBox2.Items.Add(FolderBrowserDialog1.SelectedPath & "\" & RichTextBox1.SelectedText)
            Form1.ListBox1.Items.Add(System.IO.Path.GetFileNameWithoutExtension(FileIO.FileSystem.GetFileInfo(FolderBrowserDialog1.SelectedPath & "\" & RichTextBox1.SelectedText).Name))

            ' DAT.SDIO is deleted and rebuilt after every download. The first line holds the entry
            ' count, followed by one "name \ path" line per index.
            If FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & "DAT.SDIO") Then
                Kill(My.Application.Info.DirectoryPath & "\" & "DAT.SDIO")
            End If
            FileOpen(1, My.Application.Info.DirectoryPath & "\" & "DAT.SDIO", OpenMode.Append)
                PrintLine(1, Form1.ListBox1.Items.Count.ToString)
            FileClose(1)

            For m As Integer = 0 To Form1.ListBox1.Items.Count - 1
                ' File number 1 is opened and closed for each line, so it is free again for the
                ' next downloaded file.
                FileOpen(1, My.Application.Info.DirectoryPath & "\" & "DAT.SDIO", OpenMode.Append)
                PrintLine(1, Form1.ListBox1.Items.Item(m) + " \ " + Form1.ListBox2.Items.Item(m))
                FileClose(1)
            Next
        Next
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Help text only; no other state changes.
        MsgBox("Use this tool to download '.swf' files from a webpage.", MsgBoxStyle.Information)
    End Sub

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
       
    End Sub

End Class
