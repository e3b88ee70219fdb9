' Downloads the update file at OEM.UpdateURL as a string, returning Nothing if the download fails
' for any reason.
Imports System.Net
Module modCheckForSoftwareUpdate
    Friend Async Function DownloadUpdateFileAsync() As Task(Of String)
        Try
            Using httpClient As New WebClient
                Return Await httpClient.DownloadStringTaskAsync(OEM.UpdateURL)
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Module
