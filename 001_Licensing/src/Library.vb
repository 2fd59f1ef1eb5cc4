Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32
Imports Licensing.HardDisk

''' <summary>
''' Encrypts licence text for Form1 and checks a licence: the file that Form1 writes, or the copy of it that a
''' good check keeps in the registry. A licence reads "HDD ID|Final$Default$0" or "HDD ID|Trial$yyyy-MM-dd$days"
''' and holds only on the machine whose disk id it names; a trial holds while days remain.
''' </summary>
Public Class Library

    Private Const LicenceKey As String = "ENCRYPTION_KEY"
    Private Const RegistryPath As String = "Software\Licensing"

    ''' <summary>The licence file's place: the setting LicenceFile (App.config), relative to the program's folder.</summary>
    Public Shared ReadOnly Property LicenceFile As String
        Get
            Dim Setting As String = System.Configuration.ConfigurationManager.AppSettings("LicenceFile")
            If String.IsNullOrEmpty(Setting) Then Setting = "Licensing.lic"
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Setting)
        End Get
    End Property

    Public Shared Function EncryptString(ByVal PlainText As String, ByVal Key As String) As String
        Using Cipher As Aes = Aes.Create()
            Cipher.Key = DeriveKey(Key)
            Cipher.GenerateIV()
            Dim Data As Byte() = Encoding.UTF8.GetBytes(PlainText)
            Dim Encrypted As Byte() = Cipher.CreateEncryptor().TransformFinalBlock(Data, 0, Data.Length)
            Return Convert.ToBase64String(Cipher.IV.Concat(Encrypted).ToArray())
        End Using
    End Function

    Public Shared Function DecryptString(ByVal CipherText As String, ByVal Key As String) As String
        Dim Data As Byte() = Convert.FromBase64String(CipherText)
        Using Cipher As Aes = Aes.Create()
            Cipher.Key = DeriveKey(Key)
            Cipher.IV = Data.Take(16).ToArray()
            Return Encoding.UTF8.GetString(Cipher.CreateDecryptor().TransformFinalBlock(Data, 16, Data.Length - 16))
        End Using
    End Function

    Private Shared Function DeriveKey(ByVal Key As String) As Byte()
        Using Hash As SHA256 = SHA256.Create()
            Return Hash.ComputeHash(Encoding.UTF8.GetBytes(Key))
        End Using
    End Function

    ''' <summary>
    ''' Checks the licence file. LastInstalledDate is the licence's start date, ReinstallDate the day a trial runs
    ''' out and RemainingDays the days left ("Default" and 0 for a final licence). A good licence is copied to the
    ''' registry for VerifyLicensingThruRegistery.
    ''' </summary>
    Public Shared Function VerifyLicense(ByRef ReinstallDate As String, ByRef LastInstalledDate As String, ByRef RemainingDays As String) As Boolean
        If Not File.Exists(LicenceFile) Then Return False
        Dim Licence As String = File.ReadAllText(LicenceFile)
        If Not CheckLicence(Licence, ReinstallDate, LastInstalledDate, RemainingDays) Then Return False
        Using Key As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryPath)
            Key.SetValue("Licence", Licence)
        End Using
        Return True
    End Function

    ''' <summary>Checks the licence copy that the last good VerifyLicense kept in the registry.</summary>
    Public Shared Function VerifyLicensingThruRegistery() As Boolean
        Using Key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryPath)
            If Key Is Nothing OrElse Key.GetValue("Licence") Is Nothing Then Return False
            Return CheckLicence(Key.GetValue("Licence").ToString, "", "", "")
        End Using
    End Function

    Private Shared Function CheckLicence(ByVal Licence As String, ByRef ReinstallDate As String, ByRef LastInstalledDate As String, ByRef RemainingDays As String) As Boolean
        Dim PlainText As String
        Try
            PlainText = DecryptString(Licence, LicenceKey)
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is CryptographicException OrElse TypeOf ex Is ArgumentException
            Return False
        End Try

        Dim Parts As String() = PlainText.Split("|"c)
        If Parts.Length <> 2 OrElse Parts(0) <> HardDiskInfo.SerialNumber() Then Return False
        Dim Fields As String() = Parts(1).Split("$"c)
        If Fields.Length <> 3 Then Return False

        LastInstalledDate = Fields(1)
        If Fields(0) = "Final" Then
            ReinstallDate = Fields(1)
            RemainingDays = Fields(2)
            Return True
        End If

        Dim StartDate As Date, Days As Integer
        If Fields(0) <> "Trial" OrElse Not Date.TryParseExact(Fields(1), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, StartDate) OrElse Not Integer.TryParse(Fields(2), Days) Then Return False
        ReinstallDate = StartDate.AddDays(Days).ToString("yyyy-MM-dd")
        RemainingDays = (Days - (Date.Today - StartDate).Days).ToString
        Return Date.Today >= StartDate AndAlso CInt(RemainingDays) > 0
    End Function

End Class
