''' <summary>
''' Typed data set behind XtraReportToken, filled by LansatoEntityFormSimple.FillTokensDataset: the
''' hospital header (Select top 1 * From HospitalInfo) and the visit's token rows joined to the
''' patient and the doctor (Staff).
''' </summary>
Public Class DSToken
    Inherits DataSet

    Public ReadOnly Property HospitalInfo As HospitalInfoDataTable
    Public ReadOnly Property Tokens As TokensDataTable

    Public Sub New()
        DataSetName = "DSToken"
        HospitalInfo = New HospitalInfoDataTable
        Tokens = New TokensDataTable
        ' These table names are the ones a report binds to. DBConn.FillDataSet called with any
        ' other name would add a separate untyped table instead of filling these.
        Tables.Add(HospitalInfo)
        Tables.Add(Tokens)
    End Sub

    Public Class HospitalInfoDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("HospitalInfo")
            ' Only these three columns are declared. A fill from "Select top 1 *" adds any further
            ' columns that the query returns.
            Columns.Add("Name", GetType(String))
            Columns.Add("Address", GetType(String))
            Columns.Add("Phone", GetType(String))
        End Sub

        Public Function AddHospitalInfoRow(ByVal Name As String, ByVal Address As String, ByVal Phone As String) As DataRow
            Return Rows.Add(Name, Address, Phone)
        End Function
    End Class

    Public Class TokensDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Tokens")
            ' Values put into a row are converted to these column types, so TokenNumber, MRN and
            ' Age must hold whole numbers and TokenTimeStamp a date.
            Columns.Add("TokenNumber", GetType(Integer))
            Columns.Add("TokenTimeStamp", GetType(Date))
            Columns.Add("MRN", GetType(Integer))
            Columns.Add("Patient", GetType(String))
            Columns.Add("Age", GetType(Integer))
            Columns.Add("AgeUnit", GetType(String))
            Columns.Add("Sex", GetType(String))
            Columns.Add("Phone", GetType(String))
            Columns.Add("DoctorFee", GetType(Double))
            Columns.Add("Doctor", GetType(String))
        End Sub

        ''' <summary>
        ''' The arguments go to Rows.Add positionally, so they must keep the column order the
        ''' constructor declares, DoctorFee being a Double.
        ''' </summary>
        Public Function AddTokensRow(ByVal TokenNumber As Integer, ByVal TokenTimeStamp As Date, ByVal MRN As Integer, ByVal Patient As String, ByVal Age As Integer, ByVal AgeUnit As String, ByVal Sex As String, ByVal Phone As String, ByVal DoctorFee As Double, ByVal Doctor As String) As DataRow
            Return Rows.Add(TokenNumber, TokenTimeStamp, MRN, Patient, Age, AgeUnit, Sex, Phone, DoctorFee, Doctor)
        End Function
    End Class
End Class
