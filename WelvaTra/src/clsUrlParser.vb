''' <summary>
''' Reads the text at an address for LiveUpdate, which treats an empty result as "no update".
''' </summary>
Public Class clsUrlParser

    ''' <summary>
    ''' Returns the whole text at URL, or "" when it cannot be read for any reason.
    ''' </summary>
    Public Function GetPageHTML(ByVal URL As String) As String
        Try
            Using Client As New System.Net.WebClient
                Return Client.DownloadString(URL)
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
