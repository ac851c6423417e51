Imports WelvaTra.BelmeTec
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Microsoft.Win32
''' <summary>
''' Holds one product's licence state in memory and keeps two copies of it: an encoded blob in
''' licensing.dat beside the executable, and registry values under
''' HKLM\Software\BelmeTec\&lt;product id&gt;. Both constructors load those copies, and any change
''' made through the public members is written back through SaveLicensing.
''' </summary>
Public Class LicensingClient
    'private Client configuration variables
    Dim InDebug As Boolean = False
    ''' <summary>
    ''' Saved in the blob. When True, the evaluation period is treated as endless.
    ''' </summary>
    Dim EvalNeverExpires As Boolean
    'licensing variables
    Dim myProductID As Long
    Dim myInstallDate As DateTime
    Dim bAllowServerConnection As Boolean
    Dim bConnectedToServer As Boolean
    Dim bIsEvalLicense As Boolean = False
    Dim bIsRegistered As Boolean = False
    Dim bIsFirstInstall As Boolean = False
    ''' <summary>
    ''' Parallel arrays that share one slot index. Only slots 0 to FeatureCount-1 hold data, and
    ''' there are 65 slots in all (0 to 64).
    ''' </summary>
    Dim Features(64) As String
    Dim FeatureLicense(64) As Long
    Dim FeatureExpire(64) As DateTime
    ''' <summary>
    ''' A value of 0 means the uses have run out. A positive number is the count of uses left, which
    ''' AcquireFeatureLicense lowers.
    ''' </summary>
    Dim FeatureTimes(64) As Long '-1 = unlimited
    Dim FeatureCount As Integer = 0
    ''' <summary>
    ''' Only the date part survives a save, because Cypher writes it as MM-dd-yyyy.
    ''' </summary>
    Dim ExpireDate As DateTime
    ''' <summary>
    ''' Set by LoadLicensing: bHasFile is True when licensing.dat decoded, and bHasRegistry is True
    ''' when the install-date value was found.
    ''' </summary>
    Dim bHasFile As Boolean = False
    Dim bHasRegistry As Boolean = False
    ''' <summary>
    ''' Holds the hex text read from licensing.dat, or the dash-free key accepted by
    ''' RegisterApplication.
    ''' </summary>
    Dim myLicenseKey As String
    'Server Details
    Dim ServerAddress As String = ""
    Dim ServerPort As Integer
    Public ReadOnly Property ConnectedToServer() As Boolean
        Get
            Return bConnectedToServer
        End Get
    End Property
    Public ReadOnly Property LicenseServerName() As String
        Get
            ' Reports the stored address and port, not the arguments last passed to
            ' TestServerConnection or ConnectToServer.
            Return ServerAddress & ":" & CStr(ServerPort)
        End Get
    End Property
    Public Property AllowServerConnection() As Boolean
        Get
            Return bAllowServerConnection
        End Get
        Set(ByVal Value As Boolean)
            bAllowServerConnection = Value
        End Set
    End Property
    Public ReadOnly Property LicenseKey() As String
        Get
            Return myLicenseKey
        End Get
    End Property
    Private Sub DoNewInstallCheck(ByVal StartEvalDays As Integer)
        ' Runs only when neither the file nor the registry copy was found. If only the registry
        ' copy exists, no new evaluation period is granted.
        If bHasFile = False And bHasRegistry = False Then
            'this is likely a first install (or a stupid user!)
            bIsFirstInstall = True
            ' Example: with the default 30, a first run starts an evaluation that expires 30 days
            ' from now, and both copies are written at once.
            ExpireDate = Now.AddDays(StartEvalDays)
            bIsEvalLicense = True
            bIsRegistered = False
            myInstallDate = Now
            SaveLicensing()
        End If
    End Sub
    Public Sub New(ByVal ProductID As Long, Optional ByVal StartEvalLimitInDays As Integer = 30)
        myProductID = ProductID
        ' LoadLicensing returns False for every case short of a full load, so DoNewInstallCheck
        ' must make the real first-install decision itself.
        If LoadLicensing() = False Then DoNewInstallCheck(StartEvalLimitInDays)
    End Sub
    Public Sub New(ByVal ProductName As String, Optional ByVal StartEvalLimitInDays As Integer = 30)
        myProductID = common.CreateIDFromName(ProductName)
        If LoadLicensing() = False Then DoNewInstallCheck(StartEvalLimitInDays)
    End Sub
    ''' <summary>
    ''' The parameters hide the fields of the same name, so this call never changes the stored
    ''' server details.
    ''' </summary>
    Public Function TestServerConnection(ByVal ServerAddress As String, ByVal ServerPort As Integer) As Boolean
        Dim clientSocket As system.Net.Sockets.Socket
        Try
            ' Gate checked before any network work. AllowServerConnection is False by default.
            If bAllowServerConnection = False Then Return False
            Dim ipHostInfo As IPHostEntry = Dns.GetHostEntry(ServerAddress)
            ' Takes the first IPv4 address the name resolves to.
            Dim serverIP As IPAddress = Array.Find(ipHostInfo.AddressList, Function(addr) addr.AddressFamily = AddressFamily.InterNetwork)
            Dim localEndPoint As New IPEndPoint(serverIP, ServerPort)
            'Create a TCP/IP socket.
            clientSocket = New System.Net.Sockets.Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            'connect
            clientSocket.Connect(localEndPoint)
            ' The request is plain ASCII: a fixed prefix, then the numeric product ID.
            Dim str As String = "BelmeTecLicenseServer:GetLicenseDataByID:" & myProductID
            'Sends the string
            clientSocket.Send(System.Text.ASCIIEncoding.ASCII.GetBytes(str))
            ' Polls for up to 10 seconds and pumps the Windows message loop so a UI thread stays
            ' responsive. If nothing arrives, the function falls through and returns False.
            Dim WaitTill As DateTime = Now.AddSeconds(10)
            'wait for response (up to 10 seconds)
            While clientSocket.Connected = True AndAlso clientSocket.Available = 0 AndAlso Now < WaitTill
                'do nothing
                System.Windows.Forms.Application.DoEvents()
            End While
            'Receive response
            If clientSocket.Available > 0 Then
                ' In VB the bound is the upper index, so the buffer holds one byte more than is
                ' available.
                Dim bytes(clientSocket.Available) As Byte
                Dim nBytes As Long = clientSocket.Receive(bytes)
                clientSocket.Close()
                str = System.Text.ASCIIEncoding.ASCII.GetString(bytes, 0, nBytes)
                If str.StartsWith("BelmeTecLicenseServer:") = False Then Return False
                ' The reply is split on ":" and field 4 must be a positive integer. For example, a
                ' reply with "3" in field 4 gives True and "0" gives False. A short or non-numeric
                ' reply throws, and the Catch turns that into False.
                Dim ret() As String = str.Split(":")
                'check response
                If Integer.Parse(ret(4)) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        Finally
            If clientSocket IsNot Nothing Then
                ' Close(20) waits up to 20 seconds for queued data to be sent before the socket
                ' closes.
                If clientSocket.Connected = True Then clientSocket.Close(20)
            End If
        End Try
    End Function
    Public Function ConnectToServer(ByVal ServerAddress As String, ByVal ServerPort As Integer) As Boolean
        If bAllowServerConnection = False Then Return False
        ' Only the result is remembered. The server address and port are not kept.
        bConnectedToServer = TestServerConnection(ServerAddress, ServerPort)
        Return bConnectedToServer
    End Function
    Public Sub ReleaseServerConnection()
        ' Only clears the flag. There is no open socket to close, because TestServerConnection
        ' closes its own socket.
        bConnectedToServer = False
    End Sub
    Public Sub ShowLicenseDialog()
        Dim frm As New frmLicensing
        ' Hands this instance to the form so that the dialog reads and changes this same licence
        ' state.
        frm.ConnectToLicenseControl(Me)
        frm.ShowDialog()
    End Sub
    Public Sub Dispose()
        ' Not tied to IDisposable, so callers must call this themselves to persist the state.
        SaveLicensing()
    End Sub

    Public ReadOnly Property IsFirstInstall() As Boolean
        Get
            Return bIsFirstInstall
        End Get
    End Property

    Public Function AcquireFeatureLicense(ByVal FeatureName As String) As Boolean
        Dim IDX As Integer = -1
        For I As Integer = 0 To FeatureCount - 1
            ' Names are matched without regard to case. The first match wins, so duplicate names
            ' hide the later entries.
            If Features(I).ToUpper = FeatureName.ToUpper Then
                IDX = I
                Exit For
            End If
        Next
        If IDX = -1 Then Return False
        ' An expiry of Nothing with -1 uses means unlimited use. When a use count is positive, the
        ' expiry date is not checked at all.
        If FeatureTimes(IDX) = -1 And FeatureExpire(IDX) = Nothing Then
            Return True
        ElseIf FeatureTimes(IDX) = -1 And FeatureExpire(IDX) > Now Then
            Return True
        ElseIf FeatureTimes(IDX) = -1 And FeatureExpire(IDX) <= Now Then
            Return False
        ElseIf FeatureTimes(IDX) = 0 Then
            Return False
        Else
            ' Example: a count of 3 returns True and saves 2 to both copies. After three calls the
            ' count is 0 and every later call returns False.
            FeatureTimes(IDX) -= 1
            SaveLicensing()
            Return True
        End If
    End Function

    Public ReadOnly Property AvailableFeatures() As String()
        Get
            ' Returns the whole backing array, including the empty slots past FeatureCount.
            Return Features
        End Get
    End Property

    Default Public ReadOnly Property MaxFeatureUse(ByVal FeatureName As String) As Integer
        Get
            Dim IDX As Integer = -1
            For I As Integer = 0 To FeatureCount - 1
                If Features(I).ToUpper = FeatureName.ToUpper Then
                    IDX = I
                    Exit For
                End If
            Next
            ' An unknown name also gives -1, the same value that marks unlimited use.
            If IDX = -1 Then Return -1
            Return FeatureTimes(IDX)
        End Get
    End Property
    Public ReadOnly Property FeatureExpireDate(ByVal FeatureName As String) As DateTime
        Get
            Dim IDX As Integer = -1
            For I As Integer = 0 To FeatureCount - 1
                If Features(I).ToUpper = FeatureName.ToUpper Then
                    IDX = I
                    Exit For
                End If
            Next
            ' An unknown name gives Nothing, which is also what a feature with no expiry holds.
            If IDX = -1 Then Return Nothing
            Return FeatureExpire(IDX)
        End Get
    End Property
    Public ReadOnly Property InstallDate() As Date
        Get
            Return myInstallDate
        End Get
    End Property
    Public Property NeverEndingEval() As Boolean
        Get
            Return EvalNeverExpires
        End Get
        Set(ByVal Value As Boolean)
            EvalNeverExpires = Value
            ' Saved at once, so the change lasts across restarts.
            SaveLicensing()
        End Set
    End Property
    Public Property DebugMode() As Boolean
        Get
            Return InDebug
        End Get
        Set(ByVal Value As Boolean)
            InDebug = Value
        End Set
    End Property
    Public ReadOnly Property EvalDaysRemaining() As Integer
        Get
            ' Checks are made in order: registered, then endless evaluation (reported as a fixed
            ' 99), then whole days to ExpireDate. The last is negative after expiry, for example
            ' -2 two days after the expiry date.
            If IsRegistered = True Then Return 0
            If EvalNeverExpires = True Then Return 99
            Return DateDiff(DateInterval.Day, Now, ExpireDate)
        End Get
    End Property

    Public Sub AddFeature(ByVal FeatureName As String, Optional ByVal MaxUseTimes As Integer = -1, Optional ByVal FeatureExpireDate As Date = Nothing)
        ' Writes to the next free slot and saves at once. Names must not contain ":" or "|",
        ' because those characters separate fields in the encoded blob.
        Features(FeatureCount) = FeatureName
        FeatureTimes(FeatureCount) = MaxUseTimes
        FeatureExpire(FeatureCount) = FeatureExpireDate
        FeatureLicense(FeatureCount) = 0 'dont use!
        FeatureCount += 1
        SaveLicensing()
    End Sub

    Public Sub RegisterApplication(ByVal NewLicenseKey As String)
        On Error GoTo L0
        StartEvent("RegisterApplication")
        ' Dashes are removed so that a grouped key becomes the plain hex text Decypher expects.
        NewLicenseKey = NewLicenseKey.Replace("-", "")
        ' Decypher loads the key's flags and features into this instance as a side effect, but
        ' only if the machine ID and product ID match.
        If Decypher(NewLicenseKey) = True Then
            myLicenseKey = NewLicenseKey
            SaveLicensing()
        Else
            MsgBox("The key you submitted is invalid")
        End If
        ExitEvent()
        Exit Sub
L0:
        If InDebug = True Then
            If MsgBox("An error has occured, do you wish to debug?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                System.Diagnostics.Debugger.Break()
            End If
        End If
        ShowError(Err.Number, Err.Source, Err.Description)
        ' Resume Next continues at the statement after the one that failed, so the method goes on
        ' after the error is shown.
        Resume Next
    End Sub
    Public ReadOnly Property IsEvalLicense() As Boolean
        Get
            Return bIsEvalLicense
        End Get
    End Property
    Public ReadOnly Property IsRegistered() As Boolean
        Get
            Return bIsRegistered
        End Get
    End Property
    Public ReadOnly Property MachineID() As String
        Get
            Return Format(common.GetMachineID(), "00000-00000-00000")
        End Get
    End Property
    Private Function Decypher(ByVal CryptedString As String) As Boolean
        On Error GoTo L0
        StartEvent("Decypher")
        Dim bOK As Boolean = False
        ' Reverses Cypher: hex to text, then XOR with the same key, then split on ":". Fields 0-6
        ' are machine ID, product ID, eval flag, registered flag, expiry date, never-expires flag
        ' and feature count. Each later field is name|license|expiry|uses.
        Dim DecodedString As String = common.HexToStr(CryptedString)
        Dim PlainText As String = common.StrXOR(DecodedString, "sFd91lKu432b2A")
        Dim comps() As String = PlainText.Split(":")
        ' The machine check compares numbers, not text, so leading zeros in the field do not
        ' matter.
        If CDbl(comps(0)) <> common.GetMachineID Then
            bOK = False 'Wrong machine
        ElseIf comps(1) <> myProductID.ToString Then
            bOK = False 'Wrong Product
        Else
            bIsEvalLicense = CBool(comps(2))
            bIsRegistered = CBool(comps(3))
            ExpireDate = CDate(comps(4))
            EvalNeverExpires = CBool(comps(5))
            ' An unregistered, time-limited evaluation whose expiry has passed loses its eval flag
            ' as it loads.
            If bIsRegistered = False AndAlso EvalNeverExpires = False AndAlso ExpireDate < Now Then
                bIsEvalLicense = False
            End If
            FeatureCount = Val(comps(6))
            For I As Integer = 0 To FeatureCount - 1
                Dim TmpArr() As String = Split(comps(I + 7), "|")
                Features(I) = TmpArr(0)
                FeatureLicense(I) = CLng(TmpArr(1))
                FeatureExpire(I) = CDate(TmpArr(2))
                FeatureTimes(I) = Val(TmpArr(3))
            Next
            bOK = True
        End If
        ExitEvent()
        Decypher = bOK
        Exit Function
L0:
        If InDebug = True Then
            If MsgBox("An error has occured, do you wish to debug?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                System.Diagnostics.Debugger.Break()
            End If
        End If
        ShowError(Err.Number, Err.Source, Err.Description)
        Resume Next
    End Function
    Private Function Cypher() As String
        On Error GoTo L0
        StartEvent("Cypher")
        ' Builds the same field layout that Decypher parses. Booleans are written as their text
        ' form so that CBool can read them back.
        Dim PlainCode As String = Format(common.GetMachineID, "")
        PlainCode &= ":" & myProductID.ToString
        PlainCode &= ":" & CStr(bIsEvalLicense)
        PlainCode &= ":" & CStr(bIsRegistered)
        PlainCode &= ":" & Format(ExpireDate, "MM-dd-yyyy")
        PlainCode &= ":" & EvalNeverExpires.ToString
        PlainCode &= ":" & FeatureCount.ToString
        For i As Integer = 0 To FeatureCount - 1
            PlainCode &= ":" & Features(i)
            PlainCode &= "|" & FeatureLicense(i).ToString
            PlainCode &= "|" & Format(FeatureExpire(i), "MM-dd-yyyy")
            PlainCode &= "|" & FeatureTimes(i).ToString
        Next
        ' The XOR output can contain any character, so it is turned into hex text for storage in
        ' the file.
        Dim hmm As String = common.StrXOR(PlainCode, "sFd91lKu432b2A")
        Dim kha As String = common.strtohex(hmm)
        ExitEvent()
        Cypher = kha
        Exit Function
L0:
        If InDebug = True Then
            If MsgBox("An error has occured, do you wish to debug?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                System.Diagnostics.Debugger.Break()
            End If
        End If
        ShowError(Err.Number, Err.Source, Err.Description)
        Resume Next
    End Function
    Private Sub SaveLicensing()
        Dim mykey As RegistryKey
        Dim BelmeTec As RegistryKey
        Dim BelmeTecProduct As RegistryKey

        Dim FileNumber As Integer = FreeFile()
        ' The file is deleted and rewritten in full on every save. File errors are not caught here
        ' and reach the caller unwrapped.
        System.IO.File.Delete(My.Application.Info.DirectoryPath.TrimEnd("\") & "\licensing.dat")
        FileOpen(FileNumber, My.Application.Info.DirectoryPath.TrimEnd("\") & "\licensing.dat", OpenMode.Binary, OpenAccess.Write)
        ' The whole encoded string is written with no length prefix, so LoadLicensing reads back a
        ' string as long as the file.
        FilePut(FileNumber, Cypher)
        FileClose(FileNumber)

        Try
            mykey = Registry.LocalMachine.OpenSubKey("Software", True)
            BelmeTec = mykey.CreateSubKey("BelmeTec")
            BelmeTecProduct = BelmeTec.CreateSubKey(myProductID.ToString)
            ' The install date is stored under the value name 96845, XOR-encoded with a different
            ' key from the blob and then hex-encoded.
            BelmeTecProduct.SetValue("96845", common.StrToHex(common.StrXOR(Format(myInstallDate, "MM-dd-yyyy"), "@#$jsd0932*(234")))
            BelmeTecProduct.SetValue("ServerAddress", ServerAddress)
            BelmeTecProduct.SetValue("ServerPort", ServerPort.ToString)
        Catch Ex As Exception
            ' Registry failures, such as missing write access to HKLM, are rethrown with a
            ' licensing message.
            Throw New Exception("Failed to save licensing. Error: " & Ex.Message)
        Finally
            ' Keys are closed from the innermost outward, whether or not the save succeeded.
            If BelmeTecProduct IsNot Nothing Then
                BelmeTecProduct.Close()
                BelmeTecProduct = Nothing
            End If
            If BelmeTec IsNot Nothing Then
                BelmeTec.Close()
                BelmeTec = Nothing
            End If
            If mykey IsNot Nothing Then
                mykey.Close()
                mykey = Nothing
            End If
        End Try
    End Sub
    Private Function LoadLicensing() As Boolean
        Dim mykey As RegistryKey
        Dim BelmeTec As RegistryKey
        Dim BelmeTecProduct As RegistryKey
        Dim RetVal As Boolean = True
        Dim T As String
        If FileExists(My.Application.Info.DirectoryPath.TrimEnd("\") & "\licensing.dat") = True Then
            Dim FileNumber As Integer = FreeFile()
            FileOpen(FileNumber, My.Application.Info.DirectoryPath.TrimEnd("\") & "\licensing.dat", OpenMode.Binary, OpenAccess.Read)
            ' Pre-sizes the string to the file length so that FileGet fills it with the entire
            ' file.
            T = New String(Chr(32), FileLen(My.Application.Info.DirectoryPath.TrimEnd("\") & "\licensing.dat"))
            FileGet(FileNumber, T)
            FileClose(FileNumber)
            If T.Length > 0 Then
                ' bHasFile reflects whether decoding succeeded, not merely whether the file
                ' exists.
                bHasFile = Decypher(T)
                myLicenseKey = T
            End If
        Else
            RetVal = False
        End If
        Try
            mykey = Registry.LocalMachine.OpenSubKey("Software")
            Try
                BelmeTec = mykey.OpenSubKey("BelmeTec")
                If BelmeTec Is Nothing Then
                    bHasRegistry = False
                    RetVal = False
                    ' Exit Function skips Return RetVal, so the function's default result of False
                    ' is returned. The Finally block still closes whatever keys were opened.
                    Exit Function
                End If
            Catch Ex As Exception
                bHasRegistry = False
                RetVal = False
                Exit Function
            End Try
            Try
                BelmeTecProduct = BelmeTec.OpenSubKey(myProductID.ToString)
                If BelmeTecProduct Is Nothing Then
                    bHasRegistry = False
                    RetVal = False
                    Exit Function
                End If
            Catch Ex As Exception
                bHasRegistry = False
                RetVal = False
                Exit Function
            End Try
            Try
                T = BelmeTecProduct.GetValue("96845", "")
                If T Is Nothing OrElse T.Trim.Length = 0 Then
                    bHasRegistry = False
                    RetVal = False
                    Exit Function
                End If
            Catch Ex As Exception
                bHasRegistry = False
                RetVal = False
                Exit Function
            End Try
            If T <> "" Then
                T = common.StrXOR(common.HexToStr(T), "@#$jsd0932*(234")
                Try
                    ' An unparseable date leaves the install date as Nothing, but the registry
                    ' still counts as present.
                    myInstallDate = CDate(T)
                Catch Ex As Exception
                    myInstallDate = Nothing
                    RetVal = True
                End Try
                bHasRegistry = True
                Try
                    T = BelmeTecProduct.GetValue("ServerAddress").ToString.Trim
                    ServerAddress = T
                Catch Ex As Exception
                    ServerAddress = ""
                End Try
                Try
                    T = BelmeTecProduct.GetValue("ServerPort").ToString.Trim
                    ServerPort = Integer.Parse(T)
                Catch Ex As Exception
                    ServerPort = 32758
                End Try
            Else
                RetVal = False
            End If
            ' When the registry exists but the file did not decode, this tries the server if one
            ' is configured. The result is then overwritten, so this path always reports False.
            If bHasRegistry = True And bHasFile = False Then
                If ServerAddress <> "" Then
                    RetVal = ConnectToServer(ServerAddress, ServerPort)
                End If
                RetVal = False
                Exit Function
            End If
        Catch Ex As Exception
            Throw New Exception("Failed to load licensing information. Error: " & Ex.Message)
        Finally
            If BelmeTecProduct IsNot Nothing Then
                BelmeTecProduct.Close()
                BelmeTecProduct = Nothing
            End If
            If BelmeTec IsNot Nothing Then
                BelmeTec.Close()
                BelmeTec = Nothing
            End If
            If mykey IsNot Nothing Then
                mykey.Close()
                mykey = Nothing
            End If
        End Try
        T = ""

        ' Reached only when both copies loaded. It is True unless licensing.dat was missing.
        Return RetVal
    End Function

End Class
