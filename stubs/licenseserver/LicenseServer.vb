' Stand-in for the licence server that LicensingClient asks in TestServerConnection and
' ConnectToServer. It listens on 127.0.0.1 (port from its argument, default 32758 as in
' LoadLicensing) and answers each "BelmeTecLicenseServer:GetLicenseDataByID:<id>" request in the
' reply format the client parses, always refusing: the fifth field, the licences granted, is 0.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module LicenseServer

    Sub Main(ByVal args() As String)
        Dim Port As Integer = 32758
        If args.Length > 0 Then Port = Integer.Parse(args(0))
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & Port.ToString)
        Do
            Using Client As TcpClient = Listener.AcceptTcpClient(), Stream As NetworkStream = Client.GetStream()
                Dim Buffer(1023) As Byte
                Dim Fields() As String = Encoding.ASCII.GetString(Buffer, 0, Stream.Read(Buffer, 0, Buffer.Length)).Split(":"c)
                If Fields.Length = 3 AndAlso Fields(0) = "BelmeTecLicenseServer" AndAlso Fields(1) = "GetLicenseDataByID" Then
                    Dim Reply As Byte() = Encoding.ASCII.GetBytes("BelmeTecLicenseServer:LicenseDataByID:" & Fields(2) & ":Refused:0")
                    Stream.Write(Reply, 0, Reply.Length)
                    Console.WriteLine("Refused licence for product " & Fields(2))
                End If
            End Using
        Loop
    End Sub

End Module
