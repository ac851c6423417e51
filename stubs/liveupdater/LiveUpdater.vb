' Stand-in for liveupdater.exe, the maker's separate updater program, which is not in this
' repository. LiveUpdate.DownloadUpdate starts it from the program's folder with the path of the
' downloaded update zip; it extracts every file of that zip over the folder it runs from, replacing
' the files that are already there.
Imports System.IO
Imports System.IO.Compression

Module LiveUpdater

    Function Main(ByVal args() As String) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: liveupdater <update zip>")
            Return 1
        End If
        ' Taken from the assembly's own path: LiveUpdate starts it by a path with backslashes, which
        ' the runtime's base directory does not read under Mono.
        Dim Target As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location)
        Using Archive As ZipArchive = ZipFile.OpenRead(args(0))
            For Each Entry As ZipArchiveEntry In Archive.Entries
                Dim DestPath As String = Path.GetFullPath(Path.Combine(Target, Entry.FullName))
                ' An entry whose path leads out of the folder is skipped.
                If Not DestPath.StartsWith(Target & Path.DirectorySeparatorChar) Then Continue For
                If Entry.Name.Length = 0 Then
                    Directory.CreateDirectory(DestPath)
                Else
                    Directory.CreateDirectory(Path.GetDirectoryName(DestPath))
                    Entry.ExtractToFile(DestPath, True)
                End If
            Next
        End Using
        Console.WriteLine("Update extracted into " & Target)
        Return 0
    End Function

End Module
