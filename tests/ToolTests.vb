Imports System.IO

' Tools > Flash File To Executable File Converter (Dialog3) and More > About Me... (AboutBox1).
Public Class ToolTests

    ''' <summary>
    ''' Start disposes any open forms and shows a new main window, so the converter is opened fresh
    ''' from MenuItem11 each time.
    ''' </summary>
    Private Function OpenConverter() As Dialog3
        Start().MenuItem11.PerformClick()
        Return WindowsApplication1.My.MyProject.Forms.Dialog3
    End Function

    <Fact>
    Public Sub ConvertPutsTheMovieAndTrailerBehindTheProjector()
        Ui.Run(Sub(dir)
                   Dim converter As Dialog3 = OpenConverter()
                   ' The compressed CWS movie's path is queued for the open dialog that Button1
                   ' brings up.
                   Answer(Movie(dir & "/a.swf", 3, compressed:=True))
                   converter.Button1.PerformClick()
                   ' The save dialog gets a path with no extension, and the OK closes the message
                   ' box that reports the result.
                   Answer(dir & "/a", "OK")
                   converter.Button2.PerformClick()
                   Dim movieBytes As Byte() = File.ReadAllBytes(dir & "/a.swf")
                   ' The output is the projector file FlashEXE.PHXD from the program folder, then
                   ' the movie's bytes unchanged, then a fixed four-byte marker, then the movie's
                   ' length as a four-byte integer in the machine's byte order.
                   Dim expected As Byte() = File.ReadAllBytes(Home & "/FlashEXE.PHXD").Concat(movieBytes).Concat({&H56, &H34, &H12, &HFA}).Concat(BitConverter.GetBytes(movieBytes.Length)).ToArray()
                   Assert.Equal(expected, File.ReadAllBytes(dir & "/a.exe"))
                   ' Exactly one message box came up, reporting success.
                   Assert.Equal({"The converting is done."}, Said)
               End Sub)
    End Sub

    <Fact>
    Public Sub ConvertWithoutAFileOrProjectorSaysSoAndHelpGivesItsHint()
        Ui.Run(Sub(dir)
                   Dim converter As Dialog3 = OpenConverter()
                   ' Three OKs answer the three boxes raised below, in order.
                   Answer("OK", "OK", "OK")
                   converter.Button2.PerformClick()
                   converter.Button5.PerformClick()
                   converter.TextBox1.Text = Movie(dir & "/a.swf", 3)
                   ' Moving the projector out of the program folder makes the converter report
                   ' missing files even with a movie chosen.
                   File.Move(Home & "/FlashEXE.PHXD", dir & "/FlashEXE.PHXD")
                   Try
                       converter.Button2.PerformClick()
                   Finally
                       ' Restoring it in Finally keeps the projector in place for later tests even
                       ' if the click throws.
                       File.Move(dir & "/FlashEXE.PHXD", Home & "/FlashEXE.PHXD")
                   End Try
                   Assert.Equal({"No file selected.", "Use this tool to convert '.swf' files to '.exe' files.",
                                 "Some files are missing , so you can't use the converting tool. You need to reinstall the program."}, Said)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductAndVersionAndOKCloses()
        Ui.Run(Sub(dir)
                   Start().MenuItem22.PerformClick()
                   Dim about As AboutBox1 = WindowsApplication1.My.MyProject.Forms.AboutBox1
                   Assert.True(about.Visible)
                   Assert.Equal("Flash Manager", about.LabelProductName.Text)
                   Assert.Equal("Version 1.0.0.0", about.LabelVersion.Text)
                   about.OKButton.PerformClick()
                   ' OK hides the about box.
                   Assert.False(about.Visible)
               End Sub)
    End Sub
End Class
