''' <summary>
''' Puts a movie behind the Flash projector (FlashEXE.PHXD) to make a stand-alone executable.
''' </summary>
Public Class Dialog3

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim d As New OpenFileDialog()
        d.Filter = "Flash File (.swf) | *.swf*"
        If d.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = d.FileName
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If TextBox1.Text = "" Then
            MsgBox("No file selected.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\FlashEXE.PHXD") = False Then
            MsgBox("Some files are missing , so you can't use the converting tool. You need to reinstall the program.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim w As New SaveFileDialog()
        w.Filter = "Executable File (.exe) | *.exe*"
        If w.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The projector plays the movie that follows it. The trailer is the marker 56 34 12 FA,
            ' then the movie's length as a little-endian integer. As with Make A Copy, ".exe" is
            ' always appended to the chosen name.
            Dim movie As Byte() = My.Computer.FileSystem.ReadAllBytes(TextBox1.Text)
            Dim exe As String = w.FileName + ".exe"
            FileCopy(My.Application.Info.DirectoryPath & "\FlashEXE.PHXD", exe)
            My.Computer.FileSystem.WriteAllBytes(exe, movie, True)
            My.Computer.FileSystem.WriteAllBytes(exe, New Byte() {&H56, &H34, &H12, &HFA}, True)
            My.Computer.FileSystem.WriteAllBytes(exe, BitConverter.GetBytes(movie.Length), True)
            MsgBox("The converting is done.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MsgBox("Use this tool to convert '.swf' files to '.exe' files.", MsgBoxStyle.Information)
    End Sub
End Class
