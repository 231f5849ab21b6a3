Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs every test on one thread, as the program runs its forms, starts the program's main window
' and answers the message boxes and file dialogs that come up.
Public Module Ui
    Private ReadOnly Answers As New Queue(Of String)

    ' Answers the boxes that come up next, in turn: a button's text for a message box, a path or
    ' "Cancel" for a file or folder dialog. A box with no answer left is cancelled.
    Public Sub Answer(ByVal ParamArray replies() As String)
        For Each reply As String In replies
            Answers.Enqueue(reply)
        Next
    End Sub

    ' The text of each message box that came up.
    Public ReadOnly Said As New List(Of String)
    Private ReadOnly host As Control = StartThread()

    Private Function StartThread() As Control
        Dim ready As New ManualResetEvent(False)
        Dim c As Control = Nothing
        Dim t As New Thread(Sub()
                                c = New Control()
                                c.CreateControl()
                                Dim answerer As New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                                AddHandler answerer.Tick, AddressOf AnswerBox
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        Return c
    End Function

    ' The folder of the program, where it keeps DAT.SDIO and its install files.
    Public ReadOnly Property Home As String
        Get
            Return Path.GetDirectoryName(GetType(Form1).Assembly.Location)
        End Get
    End Property

    ' Runs a test's body on the forms' thread, with a new folder for the files it makes.
    Public Sub Run(ByVal body As Action(Of String))
        Dim failure As Exception = Nothing
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        File.Delete(Path.Combine(Home, "DAT.SDIO"))
        host.Invoke(Sub()
                        Answers.Clear()
                        Said.Clear()
                        Try
                            body(folder)
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure)
    End Sub

    ' Closes every window and opens the main window as the program starts it with these
    ' arguments, reading the playlist file that the test left in the program's folder.
    Public Function Start(ParamArray args() As String) As Form1
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        GetType(Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(WindowsApplication1.My.MyProject.Application, New ReadOnlyCollection(Of String)(args))
        WindowsApplication1.My.MyProject.Forms.Form1.Show()
        Return WindowsApplication1.My.MyProject.Forms.Form1
    End Function

    ' Lets the forms run until the condition holds, for at most ten seconds.
    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim stopAt As Date = Now.AddSeconds(10)
        Do Until condition() OrElse Now > stopAt
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ' Raises a control's event as the control does on the user's input, e.g. "OnClick".
    Public Sub Raise(ByVal control As Object, ByVal onEvent As String, ByVal e As EventArgs)
        control.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(control, {e})
    End Sub

    ' Writes a Flash movie of that many frames at 24 frames a second, zlib-compressed for CWS.
    Public Function Movie(ByVal name As String, ByVal frames As Integer, Optional ByVal compressed As Boolean = False) As String
        Dim body As Byte() = {0, 0, 24, CByte(frames And 255), CByte(frames >> 8)}
        Dim length As Integer = 8 + body.Length
        If compressed Then
            Dim packed As New MemoryStream()
            packed.Write({&H78, &H9C}, 0, 2)
            Using deflate As New Compression.DeflateStream(packed, Compression.CompressionMode.Compress, True)
                deflate.Write(body, 0, body.Length)
            End Using
            body = packed.ToArray()
        End If
        Dim data As New MemoryStream()
        data.Write(Text.Encoding.ASCII.GetBytes(If(compressed, "CWS", "FWS")), 0, 3)
        data.WriteByte(10)
        data.Write(BitConverter.GetBytes(length), 0, 4)
        data.Write(body, 0, body.Length)
        File.WriteAllBytes(name, data.ToArray())
        Return name
    End Function

    ' The playlist file as the program wrote it.
    Public Function Playlist() As String()
        Return File.ReadAllLines(Path.Combine(Home, "DAT.SDIO"))
    End Function

    Public Sub WritePlaylist(ParamArray lines() As String)
        File.WriteAllLines(Path.Combine(Home, "DAT.SDIO"), lines)
    End Sub

    ' Puts first on PATH an xdg-open that writes the path it is handed to a file, and gives that
    ' file's name.
    Public Function Opener(ByVal dir As String) As String
        File.WriteAllText(dir & "/xdg-open", "#!/bin/sh" & vbLf & "printf %s ""$1"" > " & dir & "/part && mv " & dir & "/part " & dir & "/opened" & vbLf)
        Shell("chmod +x " & dir & "/xdg-open", AppWinStyle.Hide, True)
        System.Environment.SetEnvironmentVariable("PATH", dir & ":" & System.Environment.GetEnvironmentVariable("PATH"))
        Return dir & "/opened"
    End Function

    ' What the program handed to the desktop's opener.
    Public Function Opened(ByVal opener As String) As String
        WaitFor(Function() File.Exists(opener))
        Return File.ReadAllText(opener)
    End Function

    Private Sub AnswerBox(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            Dim kind As String = f.GetType().Name
            If Not f.Visible OrElse (kind <> "MessageBoxForm" AndAlso kind <> "DialogForm") Then Continue For
            Dim answer As String = If(Answers.Count > 0, Answers.Dequeue(), "Cancel")
            If kind = "MessageBoxForm" Then
                Said.Add(Field(f, "msgbox_text"))
                Dim answered As Boolean = False
                For Each b As Control In f.Controls
                    If b.Text.Replace("&", "") = answer Then CType(b, Button).PerformClick() : answered = True
                Next
                If Not answered Then f.DialogResult = DialogResult.Cancel
            Else
                ' A file's path is typed into the file dialog's name box, as a user does.
                Dim dialog As Object = Field(f, "owner")
                If answer = "Cancel" Then
                    f.DialogResult = DialogResult.Cancel
                ElseIf TypeOf dialog Is FileDialog Then
                    CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = answer
                    CType(Field(dialog, "openSaveButton"), Button).PerformClick()
                Else
                    dialog.SelectedPath = answer
                    f.DialogResult = DialogResult.OK
                End If
            End If
            Return
        Next
    End Sub

    Private Function Field(ByVal o As Object, ByVal name As String) As Object
        Dim t As Type = o.GetType()
        Do While t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic) Is Nothing
            t = t.BaseType
        Loop
        Return t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o)
    End Function
End Module
