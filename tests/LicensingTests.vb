Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports WelvaTra
Imports WelvaTra.BelmeTec

''' <summary>
''' Each test uses a product name never registered before, so state left under LocalMachine\Software
''' by earlier runs cannot change the result. Writing there needs rights to that key.
''' </summary>
Public Class LicensingTests

    ''' <summary>
    ''' A product name no earlier run has registered, so its client starts as a fresh install.
    ''' </summary>
    Private Shared Function NewProduct() As String
        ' The "N" format gives 32 hex digits with no dashes.
        Dim Name As String = "Test" & Guid.NewGuid.ToString("N")
        Using Key As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\BelmeTec")
            ' The key is named by CreateIDFromName. With throwOnMissingSubKey set to False, a key
            ' that does not exist, the usual case for a new name, is not an error.
            Key.DeleteSubKeyTree(CreateIDFromName(Name).ToString, False)
        End Using
        Return Name
    End Function

    <Fact>
    Public Sub FreshInstallIsAThirtyDayEvaluationOnlyOnce()
        Dim Name As String = NewProduct()
        Dim First As New LicensingClient(Name, 30)
        Assert.True(First.IsFirstInstall)
        Assert.True(First.IsEvalLicense)
        Assert.False(First.IsRegistered)
        ' A range is accepted rather than exactly 30.
        Assert.InRange(First.EvalDaysRemaining, 29, 30)
        ' The first client has already recorded the install under this name, so the second is not
        ' a first install but is still an evaluation.
        Dim Second As New LicensingClient(Name, 30)
        Assert.False(Second.IsFirstInstall)
        Assert.True(Second.IsEvalLicense)
    End Sub

    <Fact>
    Public Sub FeaturesAreGrantedByUseCountAndExpiry()
        Dim Client As New LicensingClient(NewProduct(), 30)
        ' "Twice" allows two uses, "Expired" has an expiry date already past, and "Always" is
        ' given no count or date.
        Client.AddFeature("Twice", 2)
        Client.AddFeature("Expired", -1, Now.AddDays(-1))
        Client.AddFeature("Always")
        ' The lowercase name still acquires the feature, so feature lookup ignores case, and this
        ' use counts toward the two. That is why the third request fails.
        Assert.True(Client.AcquireFeatureLicense("twice"))
        Assert.True(Client.AcquireFeatureLicense("Twice"))
        Assert.False(Client.AcquireFeatureLicense("Twice"))
        Assert.False(Client.AcquireFeatureLicense("Expired"))
        Assert.True(Client.AcquireFeatureLicense("Always"))
        Assert.False(Client.AcquireFeatureLicense("Unknown"))
    End Sub

    <Fact>
    Public Sub LicenceServerIsAskedOnlyWhenAllowedAndRefuses()
        Dim Name As String = NewProduct()
        Dim Client As New LicensingClient(Name, 30)
        ' Port 0 lets the system pick a free port. This listener never accepts a connection.
        Dim Quiet As New TcpListener(IPAddress.Loopback, 0)
        Quiet.Start()
        Dim Port As Integer = CType(Quiet.LocalEndpoint, IPEndPoint).Port
        ' AllowServerConnection is still unset, so both calls are expected to fail, and Pending
        ' staying False shows that no connection reached the port.
        Assert.False(Client.TestServerConnection("127.0.0.1", Port))
        Assert.False(Client.ConnectToServer("127.0.0.1", Port))
        Assert.False(Quiet.Pending())
        Quiet.Stop()

        ' The server program is taken from the test output folder and is given the port as its
        ' argument.
        Dim Start As New ProcessStartInfo(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "licenseserver.exe"), Port.ToString)
        Start.UseShellExecute = False
        Start.RedirectStandardOutput = True
        Using Server As Process = Process.Start(Start)
            Try
                ' The test waits for the server's "Listening" line before connecting, so the
                ' client does not connect before the server is up.
                Assert.StartsWith("Listening", Server.StandardOutput.ReadLine())
                Client.AllowServerConnection = True
                ' The server names the product by the same ID that keys its registry entry.
                Dim Refusal As String = "Refused licence for product " & CreateIDFromName(Name).ToString
                Assert.False(Client.TestServerConnection("127.0.0.1", Port))
                Assert.Equal(Refusal, Server.StandardOutput.ReadLine())
                Assert.False(Client.ConnectToServer("127.0.0.1", Port))
                Assert.Equal(Refusal, Server.StandardOutput.ReadLine())
                Assert.False(Client.ConnectedToServer)
            Finally
                ' The server is killed in Finally, so a failing assert does not leave it running.
                Server.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MachineIDIsReadFromThisMachine()
        Assert.NotEqual(0L, GetMachineID())
    End Sub

    <Fact>
    Public Sub HexAndXorRoundTrip()
        ' Hex encoding and decoding must give back the same text. XOR with the same key, applied
        ' twice, restores the text, while applying it once changes it.
        Dim Plain As String = "12345:67:True:01-31-2027"
        Assert.Equal(Plain, HexToStr(StrToHex(Plain)))
        Assert.Equal(Plain, StrXOR(StrXOR(Plain, "sFd91lKu432b2A"), "sFd91lKu432b2A"))
        Assert.NotEqual(Plain, StrXOR(Plain, "sFd91lKu432b2A"))
    End Sub

End Class
