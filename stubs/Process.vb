' Stand-in for one member of Mono's runtime: its Process.Start, given a folder, gives up before it
' hands the folder to the desktop's opener and throws, where the framework that the forms were
' written for opens the folder in the file manager. The forms' Process is this one, whose Start
' hands the path to xdg-open, the desktop's opener.
Public Class Process
    Public Shared Function Start(ByVal fileName As String) As Global.System.Diagnostics.Process
        Return Global.System.Diagnostics.Process.Start("xdg-open", """" & fileName & """")
    End Function
End Class
