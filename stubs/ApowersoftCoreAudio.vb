' Stand-in for the maker's core-audio and virtual sound card library, which no registry serves.
' It knows one playback device, one virtual playback device, one microphone and one virtual
' recording device; Start and Stop keep state, and the virtual sound card counts as installed once
' InstallVirtualSoundCard has written its marker file.
Namespace ApowersoftCoreAudio

    Public Class ApowersoftCoreAudio

        Public Enum RecordFrom
            SystemSound
            DeviceSound
            SystemSoundAndDeviceSound
        End Enum

        Public Enum DeviceType
            PlaybackDevice
            Virtual_PlaybackDevice
            RecordingDevice
            Virtual_RecordingDevice
        End Enum

        Public Class AudioRepeaterArgs
            Public Enum Priority
                Normal
                High
                Realtime
            End Enum
        End Class

        Public Class PlaybackDeviceInfo
            Public Property DeviceType As DeviceType
            Public Property ID As Integer
            Public Property FullName As String
            Public Overrides Function ToString() As String
                Return FullName
            End Function
        End Class

        Public Class RecordingDeviceInfo
            Public Property DeviceType As DeviceType
            Public Property ID As Integer
            Public Property ChannelID As Integer
            Public Property FullName As String
            Public Property ChannelName As String
            Public Overrides Function ToString() As String
                Return FullName
            End Function
        End Class

        Public Class PlaybackDevices
            Public Property Devices As PlaybackDeviceInfo() = {
                New PlaybackDeviceInfo With {.DeviceType = DeviceType.PlaybackDevice, .ID = 0, .FullName = "Speakers (stand-in)"},
                New PlaybackDeviceInfo With {.DeviceType = DeviceType.Virtual_PlaybackDevice, .ID = 1, .FullName = "Virtual Sound Card (stand-in)"}}
            Public Property DefaultPlaybackDevice_ID As Integer = 0
            Public Property DefaultPlaybackDevice_Name As String = "Speakers (stand-in)"
            Public ReadOnly Property HasPlaybackDevice As Boolean
                Get
                    Return Devices.Any(Function(d) d.DeviceType = DeviceType.PlaybackDevice)
                End Get
            End Property
            Public ReadOnly Property HasVirtualPlaybackDevice As Boolean
                Get
                    Return Devices.Any(Function(d) d.DeviceType = DeviceType.Virtual_PlaybackDevice)
                End Get
            End Property
        End Class

        Public Class RecordingDevices
            Public Property Devices As RecordingDeviceInfo() = {
                New RecordingDeviceInfo With {.DeviceType = DeviceType.RecordingDevice, .ID = 0, .ChannelID = 0, .FullName = "Microphone (stand-in)", .ChannelName = "Microphone"},
                New RecordingDeviceInfo With {.DeviceType = DeviceType.Virtual_RecordingDevice, .ID = 1, .ChannelID = 0, .FullName = "Virtual Sound Card (stand-in)", .ChannelName = "Line"}}
            Public Property MicrophoneID As Integer = 0
            Public Property MicrophoneChannelID As Integer = 0
            Public Property MicrophoneName As String = "Microphone (stand-in)"
            Public Property MicrophoneChannelName As String = "Microphone"
            Public ReadOnly Property VirtualRecordingDevice_ID As Integer = 1
            Public ReadOnly Property VirtualRecordingDevice_Channel_ID As Integer = 0
            Public ReadOnly Property HasRecordingDevice As Boolean
                Get
                    Return Devices IsNot Nothing AndAlso Devices.Length > 0
                End Get
            End Property
        End Class

        Public ReadOnly Property Version As String = "ApowersoftCoreAudio stand-in 1.0"
        Public ReadOnly Property PlaybackDevice As New PlaybackDevices
        Public ReadOnly Property RecordingDevice As New RecordingDevices
        ''' <summary>Mode of the running session: 0 system sound, 1 device sound; -1 when stopped.</summary>
        Public ReadOnly Property RunningMode As Integer = -1

        Public Sub Start(ByVal mode As Integer)
            _RunningMode = mode
        End Sub

        Public Sub [Stop]()
            _RunningMode = -1
        End Sub

        Private Shared ReadOnly Property VirtualSoundCardMarker As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ApowersoftCoreAudio", "virtualsoundcard.installed")
            End Get
        End Property

        Public Shared ReadOnly Property VirtualSoundCardInstalled As Boolean
            Get
                Return File.Exists(VirtualSoundCardMarker)
            End Get
        End Property

        Public Shared Sub InstallVirtualSoundCard()
            Directory.CreateDirectory(Path.GetDirectoryName(VirtualSoundCardMarker))
            File.WriteAllText(VirtualSoundCardMarker, DateTime.Now.ToString("s"))
        End Sub
    End Class
End Namespace
