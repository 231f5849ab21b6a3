' Stand-in for the Flash Player ActiveX control (a renderer that this machine lacks). It keeps
' the members that the forms call: Movie reads the frame count and rate from the SWF header
' (FWS plain, CWS zlib-compressed after byte 8), Play advances the frames at the movie's rate,
' GotoFrame shows a frame and stops there, and the control paints the movie's file name and
' current frame instead of the movie.
Namespace AxShockwaveFlashObjects

    Public Class AxShockwaveFlash
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Private WithEvents Clock As New System.Windows.Forms.Timer
        Private moviePath As String = ""
        Private frames As Integer = -1
        Private frame As Integer = -1
        ' The text goes in the middle, as the movie is shown: Dialog4 places the control partly above its panel.
        Private Shared ReadOnly middle As New System.Drawing.StringFormat With {.Alignment = System.Drawing.StringAlignment.Center, .LineAlignment = System.Drawing.StringAlignment.Center}

        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property BGColor As String
        Public Property CtlScale As String

        Public Property Movie As String
            Get
                Return moviePath
            End Get
            Set(ByVal value As String)
                Clock.Stop()
                moviePath = value
                frames = -1
                frame = -1
                Try
                    ReadHeader()
                    frame = 0
                Catch ex As Exception
                    ' A movie that can't be read has no frames: TotalFrames then fails.
                End Try
                Invalidate()
            End Set
        End Property

        ' Fails when the movie can't be read, as the real control does.
        Public ReadOnly Property TotalFrames As Integer
            Get
                If frames < 0 Then Throw New System.IO.InvalidDataException("The movie can't be read: " & moviePath)
                Return frames
            End Get
        End Property

        Public ReadOnly Property CurrentFrame As Integer
            Get
                Return frame
            End Get
        End Property

        Public Sub Play()
            If frames > 0 Then Clock.Start()
        End Sub

        Public Sub StopPlay()
            Clock.Stop()
        End Sub

        ' Shows the frame and stops there, as the real control does.
        Public Sub GotoFrame(ByVal FrameNum As Integer)
            Clock.Stop()
            frame = FrameNum
            Invalidate()
        End Sub

        Private Sub ReadHeader()
            Dim data As Byte() = System.IO.File.ReadAllBytes(moviePath)
            Dim body As System.IO.Stream = New System.IO.MemoryStream(data, 8, data.Length - 8)
            Dim signature As String = System.Text.Encoding.ASCII.GetString(data, 0, 3)
            If signature = "CWS" Then
                ' Two bytes of zlib header come before the deflate data.
                body.Position = 2
                body = New System.IO.Compression.DeflateStream(body, System.IO.Compression.CompressionMode.Decompress)
            ElseIf signature <> "FWS" Then
                Throw New System.IO.InvalidDataException("Not a Flash movie: " & moviePath)
            End If
            ' The frame size RECT: 5 bits give the field width, then four fields, padded to a byte.
            Dim first As Integer = body.ReadByte()
            Dim rectBytes As Integer = (5 + 4 * (first >> 3) + 7) \ 8
            For i As Integer = 2 To rectBytes
                body.ReadByte()
            Next
            Dim header(3) As Byte
            If body.Read(header, 0, 4) <> 4 Then Throw New System.IO.EndOfStreamException()
            ' The rate is 8.8 fixed point, the count a 16-bit integer, both little-endian.
            Dim rate As Integer = Math.Max(1, CInt(header(1)))
            frames = header(2) Or (CInt(header(3)) << 8)
            Clock.Interval = Math.Max(1, 1000 \ rate)
        End Sub

        Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
            frame = (frame + 1) Mod frames
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            If frame >= 0 Then
                e.Graphics.DrawString(System.IO.Path.GetFileName(moviePath) & "  " & frame & " / " & frames, Font, System.Drawing.Brushes.Black, ClientRectangle, middle)
            End If
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ' The argument of the control's OnProgress event, which Form1 names.
    Public Class _IShockwaveFlashEvents_OnProgressEvent
        Public percentDone As Integer
    End Class
End Namespace
