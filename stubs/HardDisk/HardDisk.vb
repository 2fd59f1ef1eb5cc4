' Stand-in for the Windows read of the hard disk's serial number (a device read through a Windows API,
' not to be had under Mono). It gives this machine's stable id instead: /etc/machine-id where there is one,
' else the machine name.
Namespace HardDisk

    Public Module HardDiskInfo

        Public Function SerialNumber() As String
            If System.IO.File.Exists("/etc/machine-id") Then Return System.IO.File.ReadAllText("/etc/machine-id").Trim()
            Return Environment.MachineName
        End Function

    End Module

End Namespace
