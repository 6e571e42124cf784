Imports System.Net
Imports System.Security

Namespace Global.TELSAREX.Helpers
    Public Class Helpers
        Public Shared Function ToInsecureString(value As SecureString) As String
            Return New NetworkCredential("", value).Password
        End Function
    End Class
End Namespace
