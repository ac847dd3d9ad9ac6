Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test bodies on one thread with a message loop, as the program runs, with the user's
''' folders in a temporary folder and a system opener that only writes down what it is asked to open.
''' </summary>
Public Class Ui
    Public Shared ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "fsr-tests-" & Process.GetCurrentProcess().Id)
    Public Shared ReadOnly OpenedLog As String = Path.Combine(Root, "opened.txt")
    Private Shared loopForm As Form

    Shared Sub New()
        Directory.CreateDirectory(Path.Combine(Root, "bin"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Root, "config"))
        Dim opener As String = Path.Combine(Root, "bin", "xdg-open")
        File.WriteAllText(opener, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & OpenedLog & "'" & vbLf)
        Process.Start("chmod", "+x " & opener).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Path.GetDirectoryName(opener) & ":" & Environment.GetEnvironmentVariable("PATH"))
        Config.UserAppDataPath = Path.Combine(Root, "appdata")
        Config.recOutputFolder = Path.Combine(Root, "out")
        ' The thread must not touch this class's fields: their initializer is still running.
        Dim ready As New ManualResetEvent(False)
        Dim form As Form = Nothing
        Dim t As New Thread(Sub()
                                form = New Form With {.ShowInTaskbar = False}
                                Dim handle As IntPtr = form.Handle
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
        loopForm = form
    End Sub

    Private Shared _main As frmMain

    ''' <summary>
    ''' The one main window of the test run, started as the program starts it (the sound card
    ''' installed, the trial reminder answered) over a saved list holding kept.avi and a file that is
    ''' gone. Like the program, a run has one main window: its handlers stay on Shared events.
    ''' </summary>
    Public Shared Function Main() As frmMain
        If _main IsNot Nothing Then
            _main.Show()
            Return _main
        End If
        Config.appLanguage = "English"
        Config.SaveConfig()
        Dim kept As String = Path.Combine(Root, "kept.avi")
        File.WriteAllText(kept, "x")
        RecordList.Lists = New List(Of RecordList.listInfo) From {
            New RecordList.listInfo With {.file = kept, .duration = 65, .size = 1},
            New RecordList.listInfo With {.file = Path.Combine(Root, "gone.avi"), .duration = 1, .size = 1}}
        RecordList.Save()
        Install.VirtualSoundCard.Install()
        Answer(Function(f) TypeOf f Is frmTrialReminder, DialogResult.Cancel)
        _main = New frmMain
        _main.Show()
        Pump(1.5)
        Return _main
    End Function

    ''' <summary>Runs body on the UI thread; what it throws is thrown here.</summary>
    Public Shared Sub Run(ByVal body As Action)
        Dim err As ExceptionDispatchInfo = Nothing
        loopForm.Invoke(New Action(Sub()
                                       Try
                                           body()
                                       Catch ex As Exception
                                           err = ExceptionDispatchInfo.Capture(ex)
                                       End Try
                                   End Sub))
        If err IsNot Nothing Then err.Throw()
    End Sub

    ''' <summary>Lets the UI thread work until condition holds; False after the timeout.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > deadline Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    Public Shared Sub Pump(ByVal seconds As Double)
        WaitFor(Function() False, seconds)
    End Sub

    ''' <summary>
    ''' Runs action once on the next visible form that match picks, from a timer, as modal dialogs
    ''' run their own message loop.
    ''' </summary>
    Public Shared Sub Handle(ByVal match As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f As Form = Application.OpenForms.Cast(Of Form)().ToList().FirstOrDefault(Function(o) o.Visible AndAlso match(o))
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   action(f)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Closes the next dialog that match picks with result; the Func gives its text once it has.</summary>
    Public Shared Function Answer(ByVal match As Func(Of Form, Boolean), ByVal result As DialogResult) As Func(Of String)
        Dim text As String = Nothing
        Handle(match, Sub(f)
                          Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                          text = If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
                          f.DialogResult = result
                      End Sub)
        Return Function() text
    End Function

    ''' <summary>Answers the next message box.</summary>
    Public Shared Function AnswerMessageBox(ByVal result As DialogResult) As Func(Of String)
        Return Answer(Function(f) f.GetType().Name = "MessageBoxForm", result)
    End Function

    ''' <summary>The addresses and files the program asked the system opener to open.</summary>
    Public Shared Function Opened() As String()
        Return If(File.Exists(OpenedLog), File.ReadAllLines(OpenedLog), New String() {})
    End Function
End Class
