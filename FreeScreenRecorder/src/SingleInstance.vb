Imports System.Threading

''' <summary>
''' Keeps one copy of the program running.
''' </summary>
Public Class SingleInstance
    Private Shared mutex As Mutex
    ''' <summary>Locked while the program runs: Mono shares no named mutex between processes.</summary>
    Private Shared lockFile As IO.FileStream

    Public Shared Sub CreateMutex()
        If mutex IsNot Nothing Then Return
        Dim createdNew As Boolean
        mutex = New Mutex(True, "Global\" & App.reportName.Replace(" ", ""), createdNew)
        Try
            IO.Directory.CreateDirectory(Config.UserAppDataPath)
            lockFile = New IO.FileStream(IO.Path.Combine(Config.UserAppDataPath, "running.lock"), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
            lockFile.Lock(0, 1)
        Catch ex As IO.IOException
            createdNew = False
        End Try
        If Not createdNew Then
            Tools.log("Another copy is running; this one ends.")
            End
        End If
    End Sub
End Class

Public Class SystemOperation
    ''' <summary>Asks Windows to shut down.</summary>
    Public Shared Sub ShutDown()
        Process.Start("shutdown.exe", "/s /t 0")
    End Sub
End Class

''' <summary>What a hotkey asks frmMain to do; frmMain runs it on its own thread.</summary>
Public Delegate Sub delegateHotkeyAction(ByVal type As Var.hotkeyType)
