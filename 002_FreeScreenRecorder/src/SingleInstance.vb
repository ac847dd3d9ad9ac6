Imports System.Threading

''' <summary>
''' Keeps one copy of the program running.
''' </summary>
Public Class SingleInstance
    Private Shared mutex As Mutex

    Public Shared Sub CreateMutex()
        If mutex IsNot Nothing Then Return
        Dim createdNew As Boolean
        mutex = New Mutex(True, "Global\" & App.reportName.Replace(" ", ""), createdNew)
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
Public Delegate Sub delegateDoSomething(ByVal type As Var.hotkeyType)
