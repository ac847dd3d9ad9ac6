' Stand-in for the AForge.NET webcam classes, which no registry serves for this framework. One
' stand-in camera delivers plain frames: a grey picture with the frame number and time on it.
Imports System.Threading

Namespace AForge.Video

    Public Class NewFrameEventArgs
        Inherits EventArgs
        Public ReadOnly Property Frame As Bitmap
        Public Sub New(ByVal frame As Bitmap)
            _Frame = frame
        End Sub
    End Class

    Public Class VideoCaptureDevice
        Public Event NewFrame(ByVal sender As Object, ByVal e As NewFrameEventArgs)
        Public Property FrameSize As New Size(320, 240)
        Public Property FrameRate As Integer = 15
        Public ReadOnly Property IsRunning As Boolean
        Public ReadOnly Property Name As String = "Webcam (stand-in)"
        Private worker As Thread

        ''' <summary>
        ''' This Start needs no device and never throws, unlike AForge's VideoCaptureDevice, which
        ''' throws ArgumentException when no video source has been specified.
        ''' </summary>
        Public Sub Start()
            If _IsRunning Then Return
            _IsRunning = True
            worker = New Thread(AddressOf Deliver) With {.IsBackground = True}
            worker.Start()
        End Sub

        Public Sub SignalToStop()
            _IsRunning = False
        End Sub

        Private Sub Deliver()
            Dim n As Integer = 0
            Do While _IsRunning
                n += 1
                Using frame As New Bitmap(FrameSize.Width, FrameSize.Height)
                    Using g As Graphics = Graphics.FromImage(frame)
                        g.Clear(Color.DimGray)
                        g.DrawString(String.Format("{0}  {1:HH:mm:ss}", n, DateTime.Now), SystemFonts.DefaultFont, Brushes.White, 8, 8)
                    End Using
                    RaiseEvent NewFrame(Me, New NewFrameEventArgs(frame))
                End Using
                Thread.Sleep(1000 \ FrameRate)
            Loop
        End Sub
    End Class
End Namespace

Namespace AForge.Controls

    ''' <summary>Shows the frames of a video source.</summary>
    Public Class VideoSourcePlayer
        Inherits PictureBox

        Private WithEvents source As AForge.Video.VideoCaptureDevice

        Public Property VideoSource As AForge.Video.VideoCaptureDevice
            Get
                Return source
            End Get
            Set(ByVal value As AForge.Video.VideoCaptureDevice)
                source = value
            End Set
        End Property

        ''' <summary>
        ''' With no VideoSource set, this Start throws NullReferenceException, unlike AForge's
        ''' VideoSourcePlayer, which starts nothing when it has no source.
        ''' </summary>
        Public Sub Start()
            source.Start()
        End Sub

        Public Sub SignalToStop()
            If source IsNot Nothing Then source.SignalToStop()
        End Sub

        Private Sub source_NewFrame(ByVal sender As Object, ByVal e As AForge.Video.NewFrameEventArgs) Handles source.NewFrame
            Dim copy As New Bitmap(e.Frame)
            If IsHandleCreated Then BeginInvoke(Sub()
                                                     Dim old As Image = Image
                                                     Image = copy
                                                     If old IsNot Nothing Then old.Dispose()
                                                 End Sub)
        End Sub
    End Class
End Namespace
