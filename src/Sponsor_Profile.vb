Imports System.Configuration
Imports System.Net
Imports System.Security

Namespace Global.TELSAREX.Profiles_Policies
    ''' <summary>
    ''' The signed-in sponsor's profile, filled from the program's settings file.
    ''' </summary>
    Public Class Sponsor_Profile
        Public Shared s_sSponsorPrefix As String = ConfigurationManager.AppSettings("SponsorPrefix")
        Public Shared s_ServerAddress As SecureString = New NetworkCredential("", ConfigurationManager.AppSettings("ServerAddress")).SecurePassword
        Public Shared s_GDLicense As String = ConfigurationManager.AppSettings("GDLicense")
    End Class
End Namespace
