' Stand-in for System.Management (WMI) where there is none (Mono), compiled only off Windows.
' It answers the one query the program makes, a logical disk's VolumeSerialNumber: drive C:
' stands for the root folder "/", and its serial is that file system's ID from statvfs.
Namespace Global.System.Management

    Public Class ManagementObject

        Private ReadOnly Pfad As String
        Private Seriennummer As String

        Public Sub New(ByVal Pfad As String)
            Me.Pfad = Pfad
        End Sub

        ''' <summary>Reads the disk that the path names; throws for any other path, as WMI does.</summary>
        Public Sub [Get]()
            If Not Pfad.Equals("win32_logicaldisk.deviceid=""c:""", StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentException("Ungültiger Objektpfad: " & Pfad)
            End If
            Dim Werte As Mono.Unix.Native.Statvfs
            If Mono.Unix.Native.Syscall.statvfs("/", Werte) <> 0 Then
                Throw New IO.IOException("statvfs ""/"" fehlgeschlagen: " & Mono.Unix.Native.Stdlib.GetLastError().ToString())
            End If
            Seriennummer = (Werte.f_fsid And &HFFFFFFFFUL).ToString("X8")
        End Sub

        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                If Not Name.Equals("VolumeSerialNumber", StringComparison.OrdinalIgnoreCase) Then
                    Throw New ArgumentException("Unbekannte Eigenschaft: " & Name)
                End If
                Return Seriennummer
            End Get
        End Property

    End Class

End Namespace
