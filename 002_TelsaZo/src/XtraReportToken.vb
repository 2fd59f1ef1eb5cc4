Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils

''' <summary>
''' Token slip from a DSToken given as DataSource: the hospital's name, address and phone at the top,
''' then for each Tokens row its number, time, and the patient and doctor it is for.
''' </summary>
Public Class XtraReportToken
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents ReportHeader As ReportHeaderBand
    Friend WithEvents Detail As DetailBand

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A 3 inch wide slip (units of 1/100 inch). The header binds to HospitalInfo's first row; the
    ''' detail band repeats for each Tokens row.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.ReportHeader = New ReportHeaderBand With {.Name = "ReportHeader", .HeightF = 70}
        AddBoundLabel(ReportHeader, "lblHospitalName", 0, 0, 280, 24, New Font("Arial", 14, FontStyle.Bold), "HospitalInfo.Name")
        AddBoundLabel(ReportHeader, "lblHospitalAddress", 0, 24, 280, 18, New Font("Arial", 8), "HospitalInfo.Address")
        AddBoundLabel(ReportHeader, "lblHospitalPhone", 0, 42, 280, 18, New Font("Arial", 8), "HospitalInfo.Phone").Borders = BorderSide.Bottom

        Me.Detail = New DetailBand With {.Name = "Detail", .HeightF = 210}
        Me.Detail.Controls.Add(New XRLabel With {.Name = "lblTokenCaption", .Text = "Token No.", .LocationFloat = New PointFloat(0, 4), .SizeF = New SizeF(280, 16), .Font = New Font("Arial", 9), .TextAlignment = TextAlignment.MiddleCenter})
        AddBoundLabel(Detail, "lblTokenNumber", 0, 20, 280, 36, New Font("Arial", 24, FontStyle.Bold), "Tokens.TokenNumber")
        Dim Fields As String(,) = {{"Date", "TokenTimeStamp", "{0:dd-MMM-yyyy hh:mm tt}"}, {"MRN", "MRN", ""}, {"Patient", "Patient", ""}, {"Age", "Age", ""}, {"Sex", "Sex", ""}, {"Phone", "Phone", ""}, {"Doctor", "Doctor", ""}, {"Fee", "DoctorFee", "{0:n2}"}}
        For i As Integer = 0 To Fields.GetUpperBound(0)
            Dim y As Single = 60 + i * 18
            Me.Detail.Controls.Add(New XRLabel With {.Name = "lblCaption" & Fields(i, 1), .Text = Fields(i, 0) & ":", .LocationFloat = New PointFloat(0, y), .SizeF = New SizeF(70, 18), .Font = New Font("Arial", 9, FontStyle.Bold)})
            AddBoundLabel(Detail, "lbl" & Fields(i, 1), 70, y, If(Fields(i, 1) = "Age", 40, 210), 18, New Font("Arial", 9), "Tokens." & Fields(i, 1), Fields(i, 2)).TextAlignment = TextAlignment.TopLeft
        Next
        ' The age unit follows the age on its line.
        AddBoundLabel(Detail, "lblAgeUnit", 110, 60 + 3 * 18, 170, 18, New Font("Arial", 9), "Tokens.AgeUnit").TextAlignment = TextAlignment.TopLeft

        Me.Bands.AddRange(New Band() {Me.ReportHeader, Me.Detail})
        Me.DataMember = "Tokens"
        Me.PageWidth = 300
        Me.PageHeight = 300
        Me.Margins = New System.Drawing.Printing.Margins(10, 10, 10, 10)
    End Sub

    Private Function AddBoundLabel(ByVal Band As Band, ByVal Name As String, ByVal X As Single, ByVal Y As Single, ByVal Width As Single, ByVal Height As Single, ByVal Font As Font, ByVal Member As String, Optional ByVal Format As String = "") As XRLabel
        Dim Lbl As New XRLabel With {.Name = Name, .LocationFloat = New PointFloat(X, Y), .SizeF = New SizeF(Width, Height), .Font = Font, .TextAlignment = TextAlignment.MiddleCenter}
        Lbl.DataBindings.Add("Text", Nothing, Member, Format)
        Band.Controls.Add(Lbl)
        Return Lbl
    End Function
End Class
