''' <summary>
''' The parts the program installs beside itself.
''' </summary>
Public Class Install
    Public Class Java
        ''' <summary>Clears the Java web start cache that the online version's launcher leaves.</summary>
        Public Shared Sub clearCache()
            Process.Start("javaws", "-clearcache")
        End Sub
    End Class

    Public Class ScreenCapturingComponent
        ''' <summary>The capture library loads.</summary>
        Public Shared ReadOnly Property Installed As Boolean
            Get
                Try
                    Return ScreenRecording.ScreenCapturer IsNot Nothing
                Catch ex As Exception
                    Tools.log(ex.ToString)
                    Return False
                End Try
            End Get
        End Property

        ''' <summary>The capture library ships with the program; there is nothing more to install.</summary>
        Public Shared Sub Install()
            Tools.log("The screen capturing component ships with the program.")
        End Sub
    End Class

    Public Class VirtualSoundCard
        Public Shared ReadOnly Property Installed As Boolean
            Get
                Return ApowersoftCoreAudio.ApowersoftCoreAudio.VirtualSoundCardInstalled
            End Get
        End Property

        Public Shared Sub Install()
            ApowersoftCoreAudio.ApowersoftCoreAudio.InstallVirtualSoundCard()
            Tools.log("Virtual sound card installed.")
        End Sub
    End Class
End Class
