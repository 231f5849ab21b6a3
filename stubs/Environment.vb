' Stand-in for one member of Mono's runtime: its Environment.GetFolderPath gives "" for the
' Internet cache, and the search from "" walks the whole file system. The forms' Environment is
' this one, whose GetFolderPath gives for the Internet cache the user's cache folder, where the
' browsers keep their caches on Linux ($XDG_CACHE_HOME, else ~/.cache), and the runtime's own
' answer for the rest.
Public Class Environment
    Public Enum SpecialFolder
        InternetCache = Global.System.Environment.SpecialFolder.InternetCache
        System = Global.System.Environment.SpecialFolder.System
    End Enum

    Public Shared Function GetFolderPath(ByVal folder As SpecialFolder) As String
        If folder <> SpecialFolder.InternetCache Then Return Global.System.Environment.GetFolderPath(folder)
        Dim cache As String = Global.System.Environment.GetEnvironmentVariable("XDG_CACHE_HOME")
        If cache = "" Then cache = Global.System.Environment.GetFolderPath(Global.System.Environment.SpecialFolder.UserProfile) & "/.cache"
        Return cache
    End Function
End Class
