Imports System.Net
Imports TELSAREX.Profiles_Policies

Namespace Global.TELSAREX.NetworkConnections
    ''' <summary>
    ''' The program's helpers for the sponsor's file server (FTP).
    ''' </summary>
    Public Module NetworkHelpers
        ' Fetches ftp://<the sponsor's server address>/<serverPath> into localFile.
        Public Sub download_files(serverPath As String, localFile As String)
            Using client As New WebClient
                client.DownloadFile("ftp://" & TELSAREX.Helpers.Helpers.ToInsecureString(Sponsor_Profile.s_ServerAddress) & "/" & serverPath, localFile)
            End Using
        End Sub

        ' Uploads localFile to the ftp URL; on failure shows errorMessage and returns False.
        Public Function Upload(localFile As String, url As String, errorMessage As String) As Boolean
            Try
                Using client As New WebClient
                    client.UploadFile(url, localFile)
                End Using
                Return True
            Catch ex As Exception
                MessageBox.Show(errorMessage)
                Return False
            End Try
        End Function
    End Module
End Namespace
