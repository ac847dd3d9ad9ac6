' Stand-in for the screen-capture SDK, which no registry serves. Capturer copies the configured
' area of the screen (a rectangle, the full screen, or a box of the set size around the cursor)
' with Graphics.CopyFromScreen at the set frame rate, optionally draws and highlights the cursor,
' and writes the frames as Motion-JPEG in an AVI container, whatever the output file's extension
' (the real SDK encodes WMV). The JPEG quality follows the bitrate: each frame is kept near
' bitrate / FPS. Pause adds no frames. It records no sound.
Imports System.Drawing.Imaging
Imports System.Threading

Namespace BytescoutScreenCapturingLibrary

    Public Enum CaptureAreaType
        Rectangle
        FullScreen
        MouseAround
    End Enum

    Public Class Capturer

        Public ReadOnly Property Version As String = "Screen capturer stand-in 1.0 (Motion-JPEG AVI)"

        Public Property CapturingType As CaptureAreaType = CaptureAreaType.FullScreen
        ''' <summary>The area for Rectangle; for MouseAround only its size counts.</summary>
        Public Property CaptureRectangle As Rectangle
        Public Property FPS As Single = 24
        Public Property CaptureMouseCursor As Boolean = True
        Public Property HighlightMouseCursor As Boolean
        Public Property AudioEnabled As Boolean
        Public Property AudioDeviceName As String = ""
        Public Property OutputFileName As String = ""
        ''' <summary>1 captures the whole area; 2 captures half of it around the cursor, scaled to the same frame size.</summary>
        Public Property Zoom As Single = 1
        Public ReadOnly Property IsRunning As Boolean
        Public ReadOnly Property IsPaused As Boolean
        Public ReadOnly Property LastError As String = ""
        Public ReadOnly Property FramesWritten As Integer

        ' Codec lists name what this stand-in writes.
        Public ReadOnly Property WMVVideoCodecsCount As Integer = 1
        Public Function GetWMVVideoCodecName(ByVal index As Integer) As String
            Return "Motion JPEG"
        End Function
        Public Property CurrentWMVVideoCodec As Integer
        ''' <summary>Bits per second of the video.</summary>
        Public Property WMVVideoBitrate As Integer = 15000000

        Public ReadOnly Property AudioDeviceCount As Integer = 1
        Public ReadOnly Property WMVAudioCodecsCount As Integer = 1
        Public Function GetWMVAudioCodecName(ByVal index As Integer) As String
            Return "PCM (no sound in this stand-in)"
        End Function
        Public Property CurrentWMVAudioCodec As Integer
        Private ReadOnly audioFormats As String() = {"128 kbps, 44 kHz, stereo", "256 kbps, 44 kHz, stereo"}
        Public ReadOnly Property WMVAudioFormatCount As Integer
            Get
                Return audioFormats.Length
            End Get
        End Property
        Public Function GetWMVAudioFormatDescription(ByVal index As Integer) As String
            Return audioFormats(index)
        End Function

        Private worker As Thread
        Private ReadOnly clock As New Stopwatch
        Private cursorTimer As System.Windows.Forms.Timer
        Private cursorPosition As Point
        Private frameSize As Size
        Private quality As Long
        Private Shared ReadOnly jpegCodec As ImageCodecInfo = ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = ImageFormat.Jpeg.Guid)

        ''' <summary>Starts capturing on a thread of its own. Call it on the UI thread, which samples the cursor.</summary>
        Public Sub Run()
            If _IsRunning Then Return
            frameSize = If(CapturingType = CaptureAreaType.FullScreen, Screen.PrimaryScreen.Bounds.Size, CaptureRectangle.Size)
            ' Motion-JPEG wants even sides.
            frameSize = New Size(Math.Max(2, frameSize.Width And Not 1), Math.Max(2, frameSize.Height And Not 1))
            cursorPosition = Cursor.Position
            cursorTimer = New System.Windows.Forms.Timer With {.Interval = 20}
            AddHandler cursorTimer.Tick, Sub() cursorPosition = Cursor.Position
            cursorTimer.Start()
            _LastError = ""
            _FramesWritten = 0
            quality = 75
            _IsPaused = False
            _IsRunning = True
            clock.Reset()
            clock.Start()
            worker = New Thread(AddressOf CaptureLoop) With {.IsBackground = True}
            worker.Start()
        End Sub

        Public Sub Pause()
            If Not _IsRunning OrElse _IsPaused Then Return
            clock.Stop()
            _IsPaused = True
        End Sub

        Public Sub [Resume]()
            If Not _IsRunning OrElse Not _IsPaused Then Return
            _IsPaused = False
            clock.Start()
        End Sub

        ''' <summary>Ends the file and waits for the capture thread.</summary>
        Public Sub [Stop]()
            If Not _IsRunning Then Return
            _IsRunning = False
            clock.Stop()
            worker.Join()
            cursorTimer.Stop()
            cursorTimer.Dispose()
        End Sub

        ''' <summary>Seconds recorded so far, pauses left out.</summary>
        Public ReadOnly Property RecordedSeconds As Double
            Get
                Return clock.Elapsed.TotalSeconds
            End Get
        End Property

        Private Function CaptureArea() As Rectangle
            Dim area As Rectangle
            Select Case CapturingType
                Case CaptureAreaType.FullScreen
                    area = Screen.PrimaryScreen.Bounds
                Case CaptureAreaType.MouseAround
                    area = New Rectangle(cursorPosition.X - frameSize.Width \ 2, cursorPosition.Y - frameSize.Height \ 2, frameSize.Width, frameSize.Height)
                Case Else
                    area = New Rectangle(CaptureRectangle.Location, frameSize)
            End Select
            If Zoom > 1 Then
                Dim size As New Size(CInt(area.Width / Zoom), CInt(area.Height / Zoom))
                area = New Rectangle(cursorPosition.X - size.Width \ 2, cursorPosition.Y - size.Height \ 2, size.Width, size.Height)
            End If
            ' Keep the area on the screen, as the box around the cursor may reach past an edge.
            Dim bounds As Rectangle = Screen.PrimaryScreen.Bounds
            area.X = Math.Max(bounds.Left, Math.Min(area.X, bounds.Right - area.Width))
            area.Y = Math.Max(bounds.Top, Math.Min(area.Y, bounds.Bottom - area.Height))
            Return area
        End Function

        Private Function CaptureFrame() As Byte()
            Dim area As Rectangle = CaptureArea()
            Using shot As New Bitmap(area.Width, area.Height)
                Using g As Graphics = Graphics.FromImage(shot)
                    g.CopyFromScreen(area.Location, Point.Empty, area.Size)
                    If CaptureMouseCursor Then
                        Dim p As New Point(cursorPosition.X - area.X, cursorPosition.Y - area.Y)
                        If HighlightMouseCursor Then
                            Using b As New SolidBrush(Color.FromArgb(120, Color.Yellow))
                                g.FillEllipse(b, p.X - 20, p.Y - 20, 40, 40)
                            End Using
                        End If
                        Cursors.Default.Draw(g, New Rectangle(p, Cursors.Default.Size))
                    End If
                End Using
                If area.Size = frameSize Then Return Jpeg(shot)
                ' A zoomed area is scaled to the frame size.
                Using frame As New Bitmap(frameSize.Width, frameSize.Height)
                    Using g As Graphics = Graphics.FromImage(frame)
                        g.DrawImage(shot, New Rectangle(Point.Empty, frameSize))
                    End Using
                    Return Jpeg(frame)
                End Using
            End Using
        End Function

        ''' <summary>Encodes the frame, and moves the quality of the next one toward bitrate / FPS.</summary>
        Private Function Jpeg(ByVal image As Bitmap) As Byte()
            Using ms As New MemoryStream, parameters As New EncoderParameters(1)
                parameters.Param(0) = New EncoderParameter(Encoder.Quality, quality)
                image.Save(ms, jpegCodec, parameters)
                Dim target As Double = WMVVideoBitrate / 8 / FPS
                quality = CLng(Math.Max(5, Math.Min(95, quality * Math.Sqrt(target / ms.Length))))
                Return ms.ToArray()
            End Using
        End Function

        Private Sub CaptureLoop()
            Dim avi As AviWriter = Nothing
            Try
                avi = New AviWriter(OutputFileName, frameSize, FPS)
                Dim last As Byte() = Nothing
                Do
                    Dim running As Boolean = _IsRunning
                    ' One frame at the start, then one for each 1/FPS seconds recorded.
                    Dim due As Integer = CInt(Math.Floor(clock.Elapsed.TotalSeconds * FPS)) + 1
                    If _FramesWritten < due Then
                        If running Then last = CaptureFrame()
                        Do While _FramesWritten < due
                            avi.AddFrame(last)
                            _FramesWritten += 1
                        Loop
                    End If
                    If Not running Then Exit Do
                    Thread.Sleep(5)
                Loop
            Catch ex As Exception
                _LastError = ex.Message
                _IsRunning = False
            Finally
                If avi IsNot Nothing Then avi.Close()
            End Try
        End Sub
    End Class

    ''' <summary>Writes JPEG frames into an AVI file with one Motion-JPEG video stream and an index.</summary>
    Friend Class AviWriter
        Private ReadOnly fs As FileStream
        Private ReadOnly w As BinaryWriter
        Private ReadOnly index As New List(Of Integer())
        Private ReadOnly moviStart As Long
        Private maxFrame As Integer

        Public Sub New(ByVal file As String, ByVal size As Size, ByVal fps As Single)
            fs = New FileStream(file, FileMode.Create, FileAccess.ReadWrite)
            w = New BinaryWriter(fs)
            FourCC("RIFF") : w.Write(0) : FourCC("AVI ")
            FourCC("LIST") : w.Write(4 + 64 + 12 + 64 + 48) : FourCC("hdrl")
            FourCC("avih") : w.Write(56)
            w.Write(CInt(1000000 / fps)) : w.Write(0) : w.Write(0) : w.Write(&H10) ' AVIF_HASINDEX
            w.Write(0) : w.Write(0) : w.Write(1) : w.Write(0) ' frames, initial frames, streams, buffer size
            w.Write(size.Width) : w.Write(size.Height) : w.Write(New Byte(15) {})
            FourCC("LIST") : w.Write(4 + 64 + 48) : FourCC("strl")
            FourCC("strh") : w.Write(56)
            FourCC("vids") : FourCC("MJPG") : w.Write(0) : w.Write(0) : w.Write(0)
            w.Write(1000) : w.Write(CInt(fps * 1000)) : w.Write(0) : w.Write(0) ' scale, rate, start, length
            w.Write(0) : w.Write(-1) : w.Write(0)
            w.Write(CShort(0)) : w.Write(CShort(0)) : w.Write(CShort(size.Width)) : w.Write(CShort(size.Height))
            FourCC("strf") : w.Write(40)
            w.Write(40) : w.Write(size.Width) : w.Write(size.Height) : w.Write(CShort(1)) : w.Write(CShort(24))
            FourCC("MJPG") : w.Write(size.Width * size.Height * 3) : w.Write(0) : w.Write(0) : w.Write(0) : w.Write(0)
            FourCC("LIST") : w.Write(0)
            moviStart = fs.Position
            FourCC("movi")
        End Sub

        Private Sub FourCC(ByVal s As String)
            w.Write(System.Text.Encoding.ASCII.GetBytes(s))
        End Sub

        Public Sub AddFrame(ByVal jpeg As Byte())
            index.Add({CInt(fs.Position - moviStart), jpeg.Length})
            FourCC("00dc") : w.Write(jpeg.Length) : w.Write(jpeg)
            If jpeg.Length Mod 2 = 1 Then w.Write(CByte(0))
            maxFrame = Math.Max(maxFrame, jpeg.Length)
        End Sub

        Public Sub Close()
            Dim moviEnd As Long = fs.Position
            FourCC("idx1") : w.Write(index.Count * 16)
            For Each entry In index
                FourCC("00dc") : w.Write(&H10) : w.Write(entry(0)) : w.Write(entry(1))
            Next
            Dim riffEnd As Long = fs.Position
            Patch(4, CInt(riffEnd - 8))
            Patch(48, index.Count)            ' avih total frames
            Patch(60, maxFrame)               ' avih suggested buffer size
            Patch(140, index.Count)           ' strh length
            Patch(144, maxFrame)              ' strh suggested buffer size
            Patch(moviStart - 4, CInt(moviEnd - moviStart))
            w.Close()
        End Sub

        Private Sub Patch(ByVal position As Long, ByVal value As Integer)
            fs.Position = position
            w.Write(value)
        End Sub
    End Class
End Namespace
