' Tests the Licensing tool's Form1: Button2 writes an encrypted licence file, Button1 verifies the
' licence for this machine, and Button4 checks the copy kept in the registry. The constructor
' deletes both the licence file and the Software\Licensing key tree under the current user, so
' each test starts with neither. CreateFile fills the HDD id, the days and the trial/final choice,
' then returns the messages that Button2 raised.
Imports System.IO
Imports Licensing
Imports Microsoft.Win32

Public Class LicensingTests
    Implements IDisposable

    Private ReadOnly Tool As New Form1

    Public Sub New()
        File.Delete(Library.LicenceFile)
        ' Passing False makes DeleteSubKeyTree skip a missing key instead of throwing.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Licensing", False)
        Tool.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tool.Dispose()
    End Sub

    Private Function CreateFile(ByVal HddId As String, Optional ByVal Days As String = "30", Optional ByVal Final As Boolean = False) As List(Of String)
        Tool.txtHDDID.Text = HddId
        Tool.txtDays.Text = Days
        ' Both radio buttons are set explicitly, so the choice holds whichever one was checked
        ' before.
        Tool.rdFinal.Checked = Final
        Tool.rdTrial.Checked = Not Final
        Return Answering(AddressOf Tool.Button2.PerformClick)
    End Function

    <Fact>
    Public Sub CreateFileWritesTheEncryptedLicenceToTheOutputPath()
        Assert.Equal(Library.LicenceFile, Tool.txtOutputPath.Text)
        Assert.Equal({"File Created."}, CreateFile("X1"))

        Dim Written As String = File.ReadAllText(Library.LicenceFile)
        ' The file is encrypted, so the plain word "Trial" must not appear in it.
        Assert.DoesNotContain("Trial", Written)
        ' Decrypted, a trial reads HDD id, "|", kind, "$", start date as yyyy-MM-dd, "$", days;
        ' for example X1, Trial, today's date and 30.
        Assert.Equal("X1|Trial$" & Date.Today.ToString("yyyy-MM-dd") & "$30", Library.DecryptString(Written, "ENCRYPTION_KEY"))

        CreateFile("X1", Final:=True)
        ' A final licence carries "Default" as its start date and 0 days.
        Assert.Equal("X1|Final$Default$0", Library.DecryptString(File.ReadAllText(Library.LicenceFile), "ENCRYPTION_KEY"))
    End Sub

    <Fact>
    Public Sub CreateFileRefusesAnEmptyHddIdOrTrialDays()
        Assert.Equal({"Please enter HDD ID"}, CreateFile(""))
        Assert.Equal({"Please enter Days/start date"}, CreateFile("X1", Days:=""))
        ' Neither refusal may leave a licence file behind.
        Assert.False(File.Exists(Library.LicenceFile))
    End Sub

    <Fact>
    Public Sub VerifyShowsTheLicenceOfThisMachine()
        ' With no licence file, Button1 reports False followed by empty fields.
        Assert.Equal({"False  :  : "}, Answering(AddressOf Tool.Button1.PerformClick))

        CreateFile(HardDisk.HardDiskInfo.SerialNumber())
        Dim Today As String = Date.Today.ToString("yyyy-MM-dd")
        ' For a 30-day trial begun today, the result shows the end date (today plus 30), the start
        ' date and 30 days.
        Assert.Equal({"True " & Date.Today.AddDays(30).ToString("yyyy-MM-dd") & " : " & Today & " : 30"}, Answering(AddressOf Tool.Button1.PerformClick))

        CreateFile(HardDisk.HardDiskInfo.SerialNumber(), Final:=True)
        Assert.Equal({"True Default : Default : 0"}, Answering(AddressOf Tool.Button1.PerformClick))
    End Sub

    <Fact>
    Public Sub VerifyRefusesAnotherMachineAnExpiredTrialAndAForgedFile()
        CreateFile("another disk", Final:=True)
        Assert.StartsWith("False", Answering(AddressOf Tool.Button1.PerformClick).Single())

        ' A start date 30 days back is set before the file is written, so the 30-day trial has
        ' already run out and verification shows today, that start date and 0 days.
        Tool.txtStartDate.Text = Date.Today.AddDays(-30).ToString("yyyy-MM-dd")
        CreateFile(HardDisk.HardDiskInfo.SerialNumber())
        Assert.Equal({"False " & Date.Today.ToString("yyyy-MM-dd") & " : " & Tool.txtStartDate.Text & " : 0"}, Answering(AddressOf Tool.Button1.PerformClick))

        ' A file holding the plain, unencrypted text of a valid final licence is still refused.
        File.WriteAllText(Library.LicenceFile, HardDisk.HardDiskInfo.SerialNumber() & "|Final$Default$0")
        Assert.StartsWith("False", Answering(AddressOf Tool.Button1.PerformClick).Single())
    End Sub

    <Fact>
    Public Sub VerifyPatchChecksTheLicenceKeptInTheRegistry()
        Assert.Equal({"False"}, Answering(AddressOf Tool.Button4.PerformClick))

        CreateFile(HardDisk.HardDiskInfo.SerialNumber())
        ' Verifying with Button1 is what stores the licence in the registry; after that Button4
        ' reports True even with the file deleted.
        Answering(AddressOf Tool.Button1.PerformClick)
        File.Delete(Library.LicenceFile)
        Assert.Equal({"True"}, Answering(AddressOf Tool.Button4.PerformClick))
    End Sub

End Class
