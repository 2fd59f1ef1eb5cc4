Imports DevExpress.XtraReports
Imports DevExpress.XtraPrinting
Imports System.IO

''' <summary>
''' Holds the wizard's answer controls, which the designer defaults to the general-store category
''' and to No on every yes/no page, so an untouched wizard saves those choices. Nothing is written
''' until Finish is clicked.
''' </summary>
Public Class SettingsWizard

    Private Sub SettingsWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Saves every answer through a single connection, using the same pattern for each option: look
    ''' up the row by name, then Update it if found or Insert it if not. If any step throws, the
    ''' rest are skipped, the message is shown, and the connection is still closed in Finally.
    ''' </summary>
    Private Sub WizardControl1_FinishClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WizardControl1.FinishClick
        Dim cn As New DBConn
        Dim strSQL As String = ""
        Try
            cn.Open()
            ' A blank or whitespace-only field writes nothing, so an existing stored value is kept
            ' rather than emptied. The untrimmed text is what gets saved.
            If txtBusinessTitle.Text.Trim <> String.Empty Then
                ' Parameters are cleared before each field so only this field's @Value is bound to
                ' the lookup and the write that follow.
                cn.ClearParameters()
                cn.AddParameter("@Value", txtBusinessTitle.Text)
                ' ExecuteScalar returns Nothing only when no row matches. A row whose Value is
                ' NULL comes back as DBNull, which still takes the Update path.
                If cn.ExecuteScalar("Select Value From Options Where Name='BusinessTitle' ") IsNot Nothing Then
                    cn.ExecuteNonQuery("Update Options set Value=@Value Where Name='BusinessTitle'")
                Else
                    ' The insert has no column list, so it relies on Options having exactly two
                    ' columns in the order name, value.
                    cn.ExecuteNonQuery("Insert Into Options Values('BusinessTitle',@Value)")
                End If
            End If
            If txtAddressLine1.Text.Trim <> String.Empty Then
                cn.ClearParameters()
                cn.AddParameter("@Value", txtAddressLine1.Text)
                If cn.ExecuteScalar("Select Value From Options Where Name='AddressLine1' ") IsNot Nothing Then
                    cn.ExecuteNonQuery("Update Options set Value=@Value Where Name='AddressLine1'")
                Else
                    cn.ExecuteNonQuery("Insert Into Options Values('AddressLine1',@Value)")
                End If
            End If
            If txtAddressLine2.Text.Trim <> String.Empty Then
                cn.ClearParameters()
                cn.AddParameter("@Value", txtAddressLine2.Text)
                If cn.ExecuteScalar("Select Value From Options Where Name='AddressLine2' ") IsNot Nothing Then
                    cn.ExecuteNonQuery("Update Options set Value=@Value Where Name='AddressLine2'")
                Else
                    cn.ExecuteNonQuery("Insert Into Options Values('AddressLine2',@Value)")
                End If
            End If
            ' Cleared so the remaining option writes, which build their values into the SQL text,
            ' run with no leftover @Value.
            cn.ClearParameters()

            ' Distribution wins if checked, then General Store, otherwise Pharmacy. The stored
            ' text is "General Store" even though the radio button reads "Super Store (Mart)".
            Dim businessCat As String = IIf(rdDistribution.Checked = True, "Distribution", IIf(rdGeneralStore.Checked = True, "General Store", "Pharmacy"))
            If cn.ExecuteScalar("Select Value From Options Where Name='BusinessCategory' ") IsNot Nothing Then
                cn.ExecuteNonQuery("Update Options set Value='" & businessCat & "' Where Name='BusinessCategory'")
            Else
                cn.ExecuteNonQuery("Insert Into Options Values('BusinessCategory','" & businessCat & "')")
            End If

            ' Module switches are stored as the strings "1" or "0". Because each page defaults to
            ' No, skipping a page stores "0".
            Dim hasAttributes As String = If(rdAttributesYes.Checked, "1", "0")
            If cn.ExecuteScalar("Select Value From Options Where Name='EnableAttributes' ") IsNot Nothing Then
                cn.ExecuteNonQuery("Update Options set Value='" & hasAttributes & "' Where Name='EnableAttributes'")
            Else
                cn.ExecuteNonQuery("Insert Into Options Values('EnableAttributes','" & hasAttributes & "')")
            End If

            Dim hasManu As String = If(rdManuYes.Checked, "1", "0")
            If cn.ExecuteScalar("Select Value From Options Where Name='EnableManufacturing' ") IsNot Nothing Then
                cn.ExecuteNonQuery("Update Options set Value='" & hasManu & "' Where Name='EnableManufacturing'")
            Else
                cn.ExecuteNonQuery("Insert Into Options Values('EnableManufacturing','" & hasManu & "')")
            End If

            Dim hasAcc As String = If(rdAccYes.Checked, "1", "0")
            If cn.ExecuteScalar("Select Value From Options Where Name='EnableAccounting' ") IsNot Nothing Then
                cn.ExecuteNonQuery("Update Options set Value='" & hasAcc & "' Where Name='EnableAccounting'")
            Else
                cn.ExecuteNonQuery("Insert Into Options Values('EnableAccounting','" & hasAcc & "')")
            End If

            Dim hasLoc As String = If(rdLocYes.Checked, "1", "0")
            If cn.ExecuteScalar("Select Value From Options Where Name='EnableMultiLocation' ") IsNot Nothing Then
                cn.ExecuteNonQuery("Update Options set Value='" & hasLoc & "' Where Name='EnableMultiLocation'")
            Else
                cn.ExecuteNonQuery("Insert Into Options Values('EnableMultiLocation','" & hasLoc & "')")
            End If

            ' The logo is written on its own connection, and its errors are caught inside
            ' SaveCompanyLogo, so a logo failure does not stop the option reload or the completion
            ' flag.
            SaveCompanyLogo()

            ' Options are reloaded after the settings and logo are written, but before
            ' WizardCompleted is saved.
            Utility.GlobalOptions.LoadOptions()

            ' WizardCompleted is written last. Any exception above jumps to Catch, leaving this
            ' flag unwritten.
            Dim wizCompleted As String = "1"
            If cn.ExecuteScalar("Select Value From Options Where Name='WizardCompleted' ") IsNot Nothing Then
                cn.ExecuteNonQuery("Update Options set Value='" & wizCompleted & "' Where Name='WizardCompleted'")
            Else
                cn.ExecuteNonQuery("Insert Into Options Values('WizardCompleted','" & wizCompleted & "')")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            e.Cancel = True
        Finally
            cn.Close()
        End Try
    End Sub

    Public Sub SaveCompanyLogo()
        ' With no image loaded, nothing is written and any stored logo stays as it was.
        If PictureEditLogo.Image Is Nothing Then Exit Sub

        Dim MemoryStream As New MemoryStream
        ' The image is encoded in its own RawFormat, so the bytes keep the format it was loaded
        ' in.
        PictureEditLogo.Image.Save(MemoryStream, PictureEditLogo.Image.RawFormat)
        Dim picInBytes() As Byte = MemoryStream.ToArray()
        MemoryStream.Close()

        Dim cn As New DBConn
        Try
            cn.Open()
            cn.ClearParameters()
            ' The image bytes are bound as a parameter and stored in BinaryOptions using the same
            ' lookup-then-update-or-insert pattern.
            cn.AddParameter("@Logo", picInBytes)
            If cn.ExecuteScalar("Select Value From BinaryOptions Where Name='CompanyLogo' ") IsNot Nothing Then
                cn.ExecuteNonQuery("Update BinaryOptions set Value=@Logo Where Name='CompanyLogo'")
            Else
                cn.ExecuteNonQuery("Insert Into BinaryOptions Values('CompanyLogo',@Logo)")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub btnBrowsePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowsePicture.Click
        ' LoadImage lets the user pick an image file into the editor; the image is only persisted
        ' when Finish is clicked.
        PictureEditLogo.LoadImage()
    End Sub
End Class
