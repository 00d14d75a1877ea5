Module mdlMain

    Public PKtName As String = ""
    Public HDDSerial As String = ""
    Public secretPhase As String = ""
    Public Trial As Boolean = True
    Public MyInterVal As Integer = 15
    Public VerSchlüsslePasswörter As Boolean = True
    Public StartMinimized As Boolean = False
    Public StartTimerOnStart As Boolean = False

    Public IniFileName As String = ""
    Public IniFileNameUser As String = ""
    Public MasterIniFileName As String = ""

    ''' <summary>
    ''' Reads Key of [Section] from IniFileName; a missing file, section or key gives DefaultValue.
    ''' </summary>
    Public Function Get_InI(ByVal Section As String, ByVal Key As String, Optional ByVal DefaultValue As String = "") As String

        Dim Zeilen As List(Of String) = Read_INI_Lines()
        Dim i As Integer = Find_INI_Key(Zeilen, Section, Key, 0)

        If i < 0 Then Return DefaultValue
        Return Zeilen(i).Substring(Zeilen(i).IndexOf("=") + 1).Trim()

    End Function

    ''' <summary>
    ''' Sets Key of [Section] in IniFileName to Value, adding the file, section or key where missing;
    ''' all other lines stay as they were.
    ''' </summary>
    Public Sub Write_INI(ByVal Section As String, ByVal Key As String, ByVal Value As String)

        Dim Zeilen As List(Of String) = Read_INI_Lines()
        Dim Ende As Integer = -1
        Dim i As Integer = Find_INI_Key(Zeilen, Section, Key, Ende)

        If i >= 0 Then
            Zeilen(i) = Key & "=" & Value
        Else
            If Ende < 0 Then
                Zeilen.Add("[" & Section & "]")
                Ende = Zeilen.Count
            End If
            Zeilen.Insert(Ende, Key & "=" & Value)
        End If

        System.IO.File.WriteAllLines(IniFileName, Zeilen, System.Text.Encoding.Default)

    End Sub

    Private Function Read_INI_Lines() As List(Of String)

        Dim Zeilen As New List(Of String)
        If System.IO.File.Exists(IniFileName) Then Zeilen.AddRange(System.IO.File.ReadAllLines(IniFileName, System.Text.Encoding.Default))
        Return Zeilen

    End Function

    ''' <summary>
    ''' Returns the line of Key in [Section], or -1; Ende then holds the line after the section's
    ''' last entry, or -1 when there is no such section. Names are compared without case.
    ''' </summary>
    Private Function Find_INI_Key(ByVal Zeilen As List(Of String), ByVal Section As String, ByVal Key As String, ByRef Ende As Integer) As Integer

        Dim InSection As Boolean = False
        Ende = -1

        For i As Integer = 0 To Zeilen.Count - 1
            Dim Zeile As String = Zeilen(i).Trim()
            If Zeile.StartsWith("[") AndAlso Zeile.EndsWith("]") Then
                InSection = String.Equals(Zeile.Substring(1, Zeile.Length - 2).Trim(), Section, StringComparison.OrdinalIgnoreCase)
                If InSection Then Ende = i + 1
            ElseIf InSection AndAlso Zeile <> "" Then
                Ende = i + 1
                If Zeile.Contains("=") AndAlso String.Equals(Zeile.Substring(0, Zeile.IndexOf("=")).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next

        Return -1

    End Function

    Public Function AddBackslash(ByVal Path As String, ByVal Zeichen As String) As String

        If Path.EndsWith(Zeichen) Then Return Path
        Return Path & Zeichen

    End Function

    ''' <summary>
    ''' The key and IV of the password pair below, derived from a fixed phrase of this program.
    ''' </summary>
    Private Function PasswortAes() As System.Security.Cryptography.Aes

        Dim Ableitung As New System.Security.Cryptography.Rfc2898DeriveBytes("PowerAppPrinter mysystem.ini Passwort", System.Text.Encoding.UTF8.GetBytes("PAP-Salz"), 1000)
        Dim Verfahren As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
        Verfahren.Key = Ableitung.GetBytes(32)
        Verfahren.IV = Ableitung.GetBytes(16)
        Return Verfahren

    End Function

    ''' <summary>
    ''' Encrypts a password for mysystem.ini as Base64 text while VerSchlüsslePasswörter is True.
    ''' </summary>
    Public Function TestEncoding(ByVal Text As String) As String

        If Not VerSchlüsslePasswörter Then Return Text

        Dim Daten As Byte() = System.Text.Encoding.UTF8.GetBytes(Text)
        Using Verfahren As System.Security.Cryptography.Aes = PasswortAes()
            Return Convert.ToBase64String(Verfahren.CreateEncryptor().TransformFinalBlock(Daten, 0, Daten.Length))
        End Using

    End Function

    ''' <summary>
    ''' Reverses TestEncoding; "" or text it cannot decrypt gives "".
    ''' </summary>
    Public Function TestDecoding(ByVal Text As String) As String

        If Not VerSchlüsslePasswörter Then Return Text
        If Text = "" Then Return ""

        Try
            Dim Daten As Byte() = Convert.FromBase64String(Text)
            Using Verfahren As System.Security.Cryptography.Aes = PasswortAes()
                Return System.Text.Encoding.UTF8.GetString(Verfahren.CreateDecryptor().TransformFinalBlock(Daten, 0, Daten.Length))
            End Using
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' The volume serial number of Drive (e.g. "c:") through WMI, or "" where WMI fails.
    ''' </summary>
    Public Function GetDriveSerialNumber(ByVal Drive As String) As String

        Try
            Dim Laufwerk As New System.Management.ManagementObject("win32_logicaldisk.deviceid=""" & Drive & """")
            Laufwerk.Get()
            Return Laufwerk("VolumeSerialNumber").ToString()
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' True when the host of Url accepts a connection within two seconds.
    ''' </summary>
    Public Function URLErreichbar(ByVal Url As String) As Boolean

        Try
            If Not Url.Contains("://") Then Url = "http://" & Url
            Dim Adresse As New Uri(Url)
            Using Client As New System.Net.Sockets.TcpClient()
                Return Client.ConnectAsync(Adresse.Host, Adresse.Port).Wait(2000) AndAlso Client.Connected
            End Using
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The switches /Minimized and /StarteTimer, named after the keys in [Settings].
    ''' </summary>
    Public Sub CommandLineParameter()

        For Each Parameter As String In Environment.GetCommandLineArgs()
            If String.Equals(Parameter, "/Minimized", StringComparison.OrdinalIgnoreCase) Then StartMinimized = True
            If String.Equals(Parameter, "/StarteTimer", StringComparison.OrdinalIgnoreCase) Then StartTimerOnStart = True
        Next

    End Sub

End Module
