' Stand-in for the version web service client that tells the main program the newest version.
' The service can't be had here: this client reads the newest version from the update address's
' VersionInfo/versioninfo.txt (beside <version>.zip there). A failure to reach it comes back as
' the WebException the caller reports.
Namespace HTFRCOM.WebReq

    Public Class getMp3VersionInfo

        ''' <summary>The update address, ending in a slash.</summary>
        Public Property Url As String

        Public Function CallgetMp3VersionInfo(ByVal ID As String, ByVal LicenseInfo As String, ByRef sError As String) As String
            Using oClient As New Net.WebClient
                Return oClient.DownloadString(Url & "VersionInfo/versioninfo.txt").Trim()
            End Using
        End Function

    End Class

End Namespace
