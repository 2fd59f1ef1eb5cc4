Imports Licensing.Library

''' <summary>
''' Builds a plain-text licence string shaped as "HDD ID|type$start date$days", encrypts it with
''' Library.EncryptString and writes it to the output path. The other buttons only show, in a
''' message box, what Library's verification calls return. Load fills in the defaults.
''' </summary>
Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ReinstallDate As String = String.Empty
        Dim LastInstalledDate As String = String.Empty
        Dim RemainingDays As String = String.Empty
        Dim VerifyStatus As Boolean

        ' The three strings start empty and are shown after the call, whatever VerifyStatus is.
        VerifyStatus = Library.VerifyLicense(ReinstallDate, LastInstalledDate, RemainingDays)

        MsgBox(VerifyStatus.ToString & " " & ReinstallDate & " : " & LastInstalledDate & " : " & RemainingDays)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If txtHDDID.Text = String.Empty Then MsgBox("Please enter HDD ID") : Exit Sub

        Dim RawText As String = String.Empty
        If rdFinal.Checked = True Then
            If txtHDDID.Text.Trim = String.Empty Then
                RawText = "Default|Final$Default$0"
            Else
                RawText = txtHDDID.Text & "|Final$Default$0"
            End If
        Else
            If txtDays.Text.Trim = String.Empty Or txtStartDate.Text = String.Empty Then MsgBox("Please enter Days/start date") : Exit Sub
            ' Days and start date go in unchecked, e.g. ID "X1" with 30 days gives
            ' "X1|Trial$yyyy-MM-dd$30".
            RawText = txtHDDID.Text & "|Trial$" & txtStartDate.Text & "$" & txtDays.Text
        End If

        ' WriteAllText replaces any file already at that path.
        System.IO.File.WriteAllText(txtOutputPath.Text, Library.EncryptString(RawText, "ENCRYPTION_KEY"))
        MsgBox("File Created.")
    End Sub

    Private Sub txtStartDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartDate.TextChanged

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtOutputPath.Text = Library.LicenceFile
        ' Right("0" & n, 2) pads to two digits: 3 gives "03", 12 gives "12".
        txtStartDate.Text = Now.Year.ToString & "-" & Microsoft.VisualBasic.Right("0" & Now.Month.ToString, 2) & "-" & Microsoft.VisualBasic.Right("0" & Now.Day.ToString, 2)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        MsgBox(VerifyLicensingThruRegistery)
    End Sub
End Class
