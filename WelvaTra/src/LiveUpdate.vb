Option Strict Off
Option Explicit On


''' <summary>
''' Checks a remote update file against CurrentVersion, shows the update form and installs the
''' update. CheckForUpdates must run before NotifyUpdate, which reads the tmpLines it fills;
''' DownloadUpdate fetches the file again itself.
''' </summary>
Public Class LiveUpdate


    ''' <summary>
    ''' Address of the update text file, fetched by both CheckForUpdates and DownloadUpdate.
    ''' </summary>
    Private strUpdateFile = ""
    Private UpdateVersion As String = "0.0.0.0"
    ''' <summary>
    ''' Dotted version of the running program; CheckForUpdates reads four parts, so fewer parts end
    ''' the comparison in an index error.
    ''' </summary>
    Private strCurrentVersion As String
    Private objDownloader As clsDownloadWorker
    Private tmpForm As New frmUpdateFound

    ''' <summary>
    ''' Update file lines kept by CheckForUpdates: 0 header, 1 new version, 2 release date, 4 page
    ''' for the form's browser; DownloadUpdate reads 3 as the zip address and 5 as the script
    ''' address.
    ''' </summary>
    Private tmpLines() As String

    Public Property UpdateFile() As String
        Get
            Return strUpdateFile
        End Get
        Set(ByVal Value As String)
            strUpdateFile = Value
        End Set
    End Property
    Public Property CurrentVersion() As String
        Get
            Return strCurrentVersion
        End Get
        Set(ByVal Value As String)
            strCurrentVersion = Value
        End Set
    End Property

    Public Function CheckForUpdates() As Boolean
        Dim tmpVars() As String
        Dim intType As Integer
        Dim i As Int16
        Dim urlDown As New clsUrlParser
        Dim tmpPageHTML As String
        tmpVars = Split(strCurrentVersion, ".")

        CheckForUpdates = False
        tmpPageHTML = urlDown.GetPageHTML(UpdateFile)
        urlDown = Nothing
        ' An empty reply, or a first line other than the two headers below, means no update.
        If tmpPageHTML = "" Then Exit Function
        tmpLines = Split(tmpPageHTML, vbCrLf)

        If tmpLines(0) Like "BelmeTec - Live Update Utility v1.1" Then
            intType = 2
        ElseIf tmpLines(0) Like "BelmeTec - Live Update Utility v1.0" Then
            intType = 1
        Else
            Exit Function
        End If

        UpdateVersion = tmpLines(1)
        Dim tmpLineVars() As String
        tmpLineVars = Split(tmpLines(1), ".")
        For i = 0 To 3
            ' Val makes each part a number, so 10 ranks above 9 and a non-numeric part counts as
            ' 0.
            Select Case Val(tmpVars(i))
                Case Is < Val(tmpLineVars(i))
                    CheckForUpdates = True
                    Exit Function
                Case Is > Val(tmpLineVars(i))
                    CheckForUpdates = False
                    Exit Function
            End Select

        Next
    End Function

    ''' <summary>
    ''' Shows the form without blocking, pumps messages until it is hidden, then returns its
    ''' DoUpdate answer.
    ''' </summary>
    Public Function NotifyUpdate()

        tmpForm.Show()
        tmpForm.txtAppVersion.Text = Application.ProductVersion
        tmpForm.txtNewVersion.Text = tmpLines(1)
        tmpForm.txtReleaseDate.Text = tmpLines(2)
        tmpForm.WebBrowser1.Navigate(tmpLines(4))

        While tmpForm.Visible
            Application.DoEvents()
        End While

        If tmpForm.DoUpdate Then
            tmpForm.Panel1.Visible = True
            NotifyUpdate = True
            Exit Function
        End If
        NotifyUpdate = False

    End Function

    Public Function DownloadUpdate() As Boolean

        Dim intType As Integer
        Dim urlDown As New clsUrlParser
        Dim tmpPageHTML As String
        Dim tmpLines() As String
        Dim Script As String

        tmpPageHTML = urlDown.GetPageHTML(UpdateFile)
        urlDown = Nothing
        If tmpPageHTML = "" Then Exit Function
        tmpLines = Split(tmpPageHTML, vbCrLf)
        ' The version text names the zip, which must stay inside the updates folder.
        Dim ZipPath As String = PathInside(Application.StartupPath & "\updates", tmpLines(1) & ".zip")
        If DownloadFile(tmpLines(3), ZipPath) = True Then
            'unzip and start batch process.
            Application.Exit()
            MsgBox("The download is complete. Please press Ok to install the update.  Please note that this application will close and you will have to restart the application after the update is complete.")
            Script = Application.StartupPath & "\liveupdater.exe"
            ' The updater is started as a program with the zip's path as its one argument.
            Process.Start(New ProcessStartInfo(Script, Chr(34) & ZipPath & Chr(34)) With {.UseShellExecute = False})
            DownloadUpdate = True
            If tmpLines(0) Like "BelmeTec - Live Update Utility v1.1" Then
                intType = 2
            ElseIf tmpLines(0) Like "BelmeTec - Live Update Utility v1.0" Then
                intType = 1
            Else
                Exit Function
            End If

            If intType >= 2 Then
                DownloadUpdate = RunScript(tmpLines(5))
            End If
        Else
            MsgBox("Sorry, however we where not able to sucessfully download the update.")
        End If


    End Function

    ''' <summary>
    ''' Starts a clsDownloadWorker and polls Status, pumping messages, until Completed or
    ''' ErrorOccured; only Completed gives True. An exception also gives False, and the field is
    ''' cleared either way.
    ''' </summary>
    Private Function DownloadFile(ByVal strSourceFile As String, ByVal strDestFile As String) As Boolean
        Try
            objDownloader = New clsDownloadWorker
            objDownloader.DestPath = strDestFile
            objDownloader.SourceURL = strSourceFile
            objDownloader.DownloadFile()

            Do Until objDownloader.Status = clsDownloadWorker.DownLoadStatus.Completed Or objDownloader.Status = clsDownloadWorker.DownLoadStatus.ErrorOccured
                Application.DoEvents()
                ' The bar is refreshed only on passes whose tick count ends in 999; Maximum is set
                ' first so Value stays within it.
                If Now.Ticks Mod 1000 = 999 Then
                    tmpForm.ProgressBar1.Maximum = objDownloader.Size
                    tmpForm.ProgressBar1.Value = objDownloader.Progress
                End If
            Loop

            If objDownloader.Status = clsDownloadWorker.DownLoadStatus.ErrorOccured Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        Finally
            objDownloader = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Downloads the script to updatescript.tmp and runs it: each command line is followed by one
    ''' path per line, for copy (source, destination), delete (file) and rename (old, new).
    ''' register, unregister and updatedbase read no paths and do nothing.
    ''' </summary>
    Private Function RunScript(ByVal strScriptFilePath As String) As Boolean

        RunScript = DownloadFile(strScriptFilePath, Application.StartupPath & "\updatescript.tmp")

        If RunScript = False Then Exit Function

        Dim tmpIndex As Integer
        Dim file1 As Integer = FreeFile()
        Dim strLine As String
        Dim strSource As String
        Dim strDest As String

        FileOpen(file1, Application.StartupPath & "\updatescript.tmp", OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)

        Try
            While Not EOF(file1)
                strLine = Trim(LineInput(file1).ToLower)
                tmpIndex = strLine.IndexOf("'")
                ' Text from the first apostrophe is dropped as a comment; a line starting with one
                ' stays whole and matches nothing.
                If tmpIndex > 0 Then strLine = strLine.Remove(tmpIndex, strLine.Length - tmpIndex)
                Select Case strLine
                    Case "copy" 'Will overwrite files
                        ' A missing path line at the script's end makes LineInput raise an error,
                        ' which reaches the caller after Finally closes the file.
                        strSource = LineInput(file1).Trim
                        strDest = LineInput(file1).Trim
                        FileCopy(PathInside(Application.StartupPath, strSource), PathInside(Application.StartupPath, strDest))
                    Case "delete"
                        strSource = LineInput(file1).Trim
                        Kill(PathInside(Application.StartupPath, strSource))
                    Case "register"
                    Case "unregister"
                    Case "rename"
                        strSource = LineInput(file1).Trim
                        strDest = LineInput(file1).Trim
                        Rename(PathInside(Application.StartupPath, strSource), PathInside(Application.StartupPath, strDest))
                    Case "updatedbase"

                End Select
            End While
        Finally
            FileClose(file1)
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Full path of FilePath, read from Folder when it is relative. A path that leads out of Folder
    ''' is refused, so that update files can only change the program's own files.
    ''' </summary>
    Private Function PathInside(ByVal Folder As String, ByVal FilePath As String) As String
        Dim Sep As Char = IO.Path.DirectorySeparatorChar
        ' The trailing separator stops C:\App2\x from passing as inside C:\App, since it does not
        ' start with C:\App\.
        Dim Root As String = IO.Path.GetFullPath(Folder.Replace("\"c, Sep)).TrimEnd(Sep) & Sep
        ' GetFullPath collapses dots: with Folder C:\App, ..\Other\a.dll becomes C:\Other\a.dll
        ' and is refused below; an absolute FilePath replaces Root in Combine and must itself lie
        ' inside.
        Dim FullPath As String = IO.Path.GetFullPath(IO.Path.Combine(Root, FilePath.Replace("\"c, Sep)))
        ' Case is ignored where the separator is a backslash; the quote check guards the quoted
        ' updater argument.
        If Not FullPath.StartsWith(Root, If(Sep = "\"c, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)) OrElse FullPath.Contains(Chr(34)) Then
            Throw New UnauthorizedAccessException("The update names a file outside " & Root & ": " & FilePath)
        End If
        Return FullPath
    End Function
End Class

Namespace BelmeTec
    ''' <summary>
    ''' Shared helpers: seconds as text, a machine id from a drive serial, a name checksum, and
    ''' repeating-key XOR with hex conversion for carrying its output as text.
    ''' </summary>
    Public Module Common

        '---------------------------------------------------------------------------------------
        ' Procedure : ComputeTime
        ' Purpose   : When supplied with the number of seconds, returns a string containing
        '             the appropriate days, hours, minutes, and seconds.
        '---------------------------------------------------------------------------------------
        Public Function ComputeTime(ByVal NumSeconds As Single) As String
            On Error GoTo Exception

            Dim d As Integer
            Dim h As Single
            Dim m As Single
            Dim Ret As String
            Dim s As Single

            NumSeconds = Math.Abs(NumSeconds)

            ' Convert NumSeconds to the number of full units (days, hours, minutes) as well
            ' as the remaining number of seconds.
            If NumSeconds >= 60 Then
                m = NumSeconds / 60
            Else
                m = 0
            End If
            If m >= 60 Then
                h = m / 60
            Else
                h = 0
            End If
            If h >= 24 Then
                d = Int(h / 24)
            Else
                d = 0
            End If
            ' For 3725 seconds: m is 62.08, h is 1.03 and d is 0, so h becomes 1, m becomes
            ' Int(62.08 - 60) = 2 and s = 3725 - (120 + 3600) = 5, giving 1 hour 2 minutes 5
            ' seconds.
            h = Int(h - d * 24)
            m = Int(m - h * 60)
            s = NumSeconds - (Int(m * 60) + Int(h * 3600))

            Ret = ""

            If d > 1 Then
                Ret = Ret & Format(d, "#,##0") & " days "
            ElseIf d = 1 Then
                Ret = Ret & Format(d, "#,##0") & " day "
            End If

            If h > 1 Then
                Ret = Ret & h & " hours "
            ElseIf h = 1 Then
                Ret = Ret & h & " hour "
            End If

            If m > 1 Then
                Ret = Ret & m & " minutes "
            ElseIf m = 1 Then
                Ret = Ret & m & " minute "
            End If

            If Len(Ret) > 2 Then
                Ret = Ret & Format(s, "#0") & " seconds."
            Else
                Ret = Ret & Format(s, "#0") & " seconds."
            End If

            ComputeTime = Ret
            Exit Function

Exception:
            ComputeTime = "Unable to compute " & Format(NumSeconds, "#,##0") & " seconds."
        End Function

        ''' <summary>
        ''' Reads drive C's serial number, or the startup drive's when C is not found, through
        ''' late-bound Scripting.FileSystemObject; errors are skipped, so a failed lookup leaves 0.
        ''' </summary>
        Public Function GetMachineID() As Long
            'Typically, the machine id that gets returned by this function will be
            'the serial number of the C: drive.
            On Error Resume Next

            Dim oFileSystem = CreateObject("Scripting.FileSystemObject")
            Dim oDrives
            oDrives = oFileSystem.Drives
            Dim drvC = oDrives.Item("C")
            If IsNothing(drvC) = True Then
                drvC = oDrives.Item(UCase(Left(Application.StartupPath, 1)))
            End If
            GetMachineID = Math.Abs(drvC.serialnumber)

        End Function

        Public Function FileExists(ByVal FileName As String) As Boolean
            Return System.IO.File.Exists(FileName)
        End Function

        ''' <summary>
        ''' Sums each lowercased character's code minus 32, then joins the name's length and that
        ''' sum as digits: for Ab, 65 + 66 = 131 and length 2 give 2131. An empty name gives 00,
        ''' which is 0.
        ''' </summary>
        Public Function CreateIDFromName(ByVal strName As String) As Long
            Dim strChar As Char
            Dim intTotal As Long
            Dim intcount As Integer
            strName = strName.ToLower
            For intcount = 0 To strName.Length - 1
                strChar = strName.Chars(intcount)
                intTotal = intTotal + (Asc(strChar) - 32)
            Next
            CreateIDFromName = CStr(strName.Length) & CStr(intTotal)
            Exit Function
        End Function

        ''' <summary>
        ''' XORs each character with the key repeated to the value's length, so a second call with
        ''' the same key restores the value. StrKey is ByRef and comes back lengthened.
        ''' </summary>
        Public Function StrXOR(ByRef StrValue As String, ByRef StrKey As String) As String
            Dim Index As Short
            Dim Temp As String
            StrKey = MakeXorKey(StrKey, StrValue.Length)
            Temp = New String(Chr(0), Len(StrValue))
            For Index = 1 To Len(StrValue)
                Mid(Temp, Index, 1) = Chr(Asc(Mid(StrValue, Index, 1)) Xor Asc(Mid(StrKey, Index, 1)))
            Next
            StrXOR = Temp
        End Function

        ''' <summary>
        ''' Repeats strRoot and cuts to intLength: abc with 7 gives abcabca.
        ''' </summary>
        Public Function MakeXorKey(ByVal strRoot As String, ByVal intLength As Integer) As String
            While Len(MakeXorKey) < intLength
                MakeXorKey &= strRoot
            End While
            If Len(MakeXorKey) > intLength Then MakeXorKey = MakeXorKey.Substring(0, intLength)
        End Function

        ''' <summary>
        ''' Turns each pair of hex digits into one character, so 4142 gives AB; empty input returns
        ''' Nothing.
        ''' </summary>
        Public Function HexToStr(ByRef Incoming As String) As String
            Dim Index As Short
            Dim Temp As String
            Dim TempChr As Char
            Dim Result As String
            If Len(Incoming) = 0 Then Return Nothing
            For Index = 1 To Len(Incoming) Step 2
                Temp = Mid(Incoming, Index, 2)
                TempChr = Chr(CInt(Val("&H" & Temp)))
                Result = Result & TempChr
            Next
            Return Result
        End Function

        ' Converts a string to its hexadecimal representation
        Public Function StrToHex(ByRef Incoming As String) As String
            Dim Index As Short
            Dim Temp As String
            Dim TempChr As Char
            Dim Result As String
            If Len(Incoming) = 0 Then Return Nothing
            For Index = 1 To Len(Incoming)
                TempChr = Mid(Incoming, Index, 1)
                Temp = Hex(Asc(TempChr))
                ' Codes below 16 get a leading zero so each character takes two digits, as
                ' HexToStr reads.
                If Len(Temp) = 1 Then Temp = "0" & Temp
                Result = Result & Temp
            Next
            Return Result
        End Function
    End Module
End Namespace
