''' <summary>
''' Downloads SourceURL to DestPath on a background thread. DownloadFile returns at once, and the
''' caller polls Status (with Application.DoEvents) while Size and Progress tell how far it got.
''' </summary>
Public Class clsDownloadWorker

    Public Enum DownLoadStatus
        Idle
        Downloading
        Completed
        ErrorOccured
    End Enum

    Public SourceURL As String
    Public DestPath As String

    Private _Status As DownLoadStatus = DownLoadStatus.Idle
    ''' <summary>
    ''' Total bytes as the server announced them, or -1 when it did not say.
    ''' </summary>
    Private _Size As Long
    Private _Progress As Long

    Public ReadOnly Property Status() As DownLoadStatus
        Get
            Return _Status
        End Get
    End Property

    Public ReadOnly Property Size() As Long
        Get
            Return _Size
        End Get
    End Property

    Public ReadOnly Property Progress() As Long
        Get
            Return _Progress
        End Get
    End Property

    Public Sub DownloadFile()
        _Status = DownLoadStatus.Downloading
        _Progress = 0
        Dim Worker As New System.Threading.Thread(AddressOf DoDownload)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    Private Sub DoDownload()
        Try
            ' The updates folder may not exist on a first update.
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(DestPath))
            Dim Request As System.Net.WebRequest = System.Net.WebRequest.Create(SourceURL)
            Using Response As System.Net.WebResponse = Request.GetResponse()
                _Size = Response.ContentLength
                Using Source As System.IO.Stream = Response.GetResponseStream(), Dest As New System.IO.FileStream(DestPath, System.IO.FileMode.Create)
                    Dim Buffer(8191) As Byte
                    Dim Count As Integer = Source.Read(Buffer, 0, Buffer.Length)
                    Do While Count > 0
                        Dest.Write(Buffer, 0, Count)
                        _Progress += Count
                        Count = Source.Read(Buffer, 0, Buffer.Length)
                    Loop
                End Using
            End Using
            _Status = DownLoadStatus.Completed
        Catch ex As Exception
            _Status = DownLoadStatus.ErrorOccured
        End Try
    End Sub

End Class
