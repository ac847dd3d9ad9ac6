''' <summary>
''' Registration. Keys are checked by the maker's licence server (a stand-in that refuses every
''' key), so the program stays unregistered.
''' </summary>
Public Class Reg
    Public Shared Event eventInvokedLicense()

    Public Shared ReadOnly Property Registered As Boolean
    Public Shared ReadOnly Property UserEmail As String = ""
    Public Shared ReadOnly Property LastMessage As String = ""

    Private Shared ReadOnly server As New LicenseServer.LicenseClient

    ''' <summary>Checks the key kept from an earlier registration, if any.</summary>
    Public Shared Sub Verify()
        Dim email As String = "", key As String = ""
        Try
            Dim file As String = IO.Path.Combine(Config.UserAppDataPath, "license.txt")
            If IO.File.Exists(file) Then
                Dim lines As String() = IO.File.ReadAllLines(file)
                If lines.Length >= 2 Then email = lines(0) : key = lines(1)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
        If email <> "" Then Register(email, key)
    End Sub

    ''' <summary>The online version's member check.</summary>
    Public Shared Sub VerifyVideograbber(ByVal member As String, ByVal hash As String)
        Register(member, hash)
    End Sub

    ''' <summary>Asks the licence server; on success the key is kept and eventInvokedLicense raised.</summary>
    Public Shared Function Register(ByVal email As String, ByVal key As String) As Boolean
        Dim ok As Boolean = server.Verify(App.reportName, email, key)
        _LastMessage = server.LastMessage
        If ok Then
            _Registered = True
            _UserEmail = email
            IO.Directory.CreateDirectory(Config.UserAppDataPath)
            IO.File.WriteAllLines(IO.Path.Combine(Config.UserAppDataPath, "license.txt"), {email, key})
            RaiseEvent eventInvokedLicense()
        End If
        Return ok
    End Function
End Class
