' Stand-in for the maker's licence server, which can't be had. Every check is refused, so the
' program stays unregistered.
Namespace LicenseServer

    Public Class LicenseClient
        Public ReadOnly Property LastMessage As String = ""

        ''' <summary>Asks the server whether key registers email for product; the answer is always no.</summary>
        Public Function Verify(ByVal product As String, ByVal email As String, ByVal key As String) As Boolean
            _LastMessage = "The licence server refused the key."
            Return False
        End Function
    End Class
End Namespace
