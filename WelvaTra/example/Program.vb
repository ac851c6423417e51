''' <summary>
''' Does a host program's part for WelvaTra.LiveUpdate:
''' LiveUpdateExample.exe (update file address) (current version)
''' It checks for an update, shows the update window when one is found and, if it is accepted,
''' downloads the update and hands it to liveupdater.exe.
''' </summary>
Module Program

    Sub Main(ByVal args() As String)
        Dim Updater As New WelvaTra.LiveUpdate
        Updater.UpdateFile = args(0)
        Updater.CurrentVersion = args(1)
        If Not Updater.CheckForUpdates() Then
            Console.WriteLine("No update available.")
            Return
        End If
        Console.WriteLine("An update is available.")
        If Updater.NotifyUpdate() Then
            Updater.DownloadUpdate()
        Else
            Console.WriteLine("The update was declined.")
        End If
    End Sub

End Module
