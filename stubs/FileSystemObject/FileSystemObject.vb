' Stand-in for Scripting.FileSystemObject, Windows' scripting runtime, which Common.GetMachineID asks
' for through CreateObject. Only the members GetMachineID calls are here: Drives, Drives.Item(letter)
' and Drive.SerialNumber. A drive this machine doesn't have gives Nothing; the serial number is read
' from this machine's /etc/machine-id. It is compiled in only for builds that are not on Windows.
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        Public ReadOnly Property Drives() As Drives
            Get
                Return New Drives
            End Get
        End Property

    End Class

    Public Class Drives

        ''' <summary>
        ''' The drive whose root is DriveSpec ("/" on this machine), or Nothing when there is none.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal DriveSpec As String) As Drive
            Get
                For Each Info As IO.DriveInfo In IO.DriveInfo.GetDrives()
                    If Info.Name = DriveSpec Then Return New Drive
                Next
                Return Nothing
            End Get
        End Property

    End Class

    Public Class Drive

        ''' <summary>
        ''' The first eight hex digits of /etc/machine-id, as a volume serial number is 32 bits.
        ''' </summary>
        Public ReadOnly Property SerialNumber() As Integer
            Get
                Return Convert.ToInt32(IO.File.ReadAllText("/etc/machine-id").Trim.Substring(0, 8), 16)
            End Get
        End Property

    End Class

End Namespace
