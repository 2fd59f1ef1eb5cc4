Imports System.Configuration
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The program's database connection. Each screen makes its own (New DBConn), opens it, runs its
''' statements, and closes it in Finally. Once BeginTransaction has run, every statement of this object runs
''' inside that transaction until CommitTransaction or RollbackTransaction. Values bound with AddParameter go
''' with every statement until ClearParameters. The database is a SQL Server Compact file whose place is the
''' "DatabaseFile" setting of App.config.
''' </summary>
Public Class DBConn
    Private m_Connection As SqlCeConnection
    Private m_Transaction As SqlCeTransaction
    Private ReadOnly m_Parameters As New List(Of SqlCeParameter)

    Private Shared m_DatabaseFile As String

    ''' <summary>
    ''' The database file: the "DatabaseFile" setting, a relative name being taken from the program's folder.
    ''' It can be set to another file before any connection opens.
    ''' </summary>
    Public Shared Property DatabaseFile As String
        Get
            If m_DatabaseFile Is Nothing Then
                m_DatabaseFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("DatabaseFile"))
            End If
            Return m_DatabaseFile
        End Get
        Set(ByVal value As String)
            m_DatabaseFile = value
        End Set
    End Property

    ''' <summary>The "DatabaseMode" setting ("SQLCompact"), for mdlGeneral's DatabaseMode.</summary>
    Public Shared ReadOnly Property DatabaseModeSetting As String
        Get
            Return ConfigurationManager.AppSettings("DatabaseMode")
        End Get
    End Property

    Private Shared ReadOnly Property ConnectionString As String
        Get
            Return "Data Source=" & DatabaseFile & ";"
        End Get
    End Property

    ''' <summary>
    ''' On first start, when the database file is missing, creates it and runs the schema shipped with the
    ''' program (Database\Schema.sql: the tables and the rows that must exist). A failed run leaves no file
    ''' behind, so the next start tries again.
    ''' </summary>
    Public Shared Sub EnsureDatabase()
        If File.Exists(DatabaseFile) Then Exit Sub

        Dim script As String
        Using reader As New StreamReader(GetType(DBConn).Assembly.GetManifestResourceStream("Schema.sql"))
            script = reader.ReadToEnd()
        End Using
        ' Comment lines go; a statement ends with ";" at the end of a line.
        script = Regex.Replace(script, "^\s*--.*$", "", RegexOptions.Multiline)

        Call New SqlCeEngine(ConnectionString).CreateDatabase()
        Dim db As New DBConn
        Try
            db.Open()
            db.BeginTransaction(IsolationLevel.ReadCommitted)
            For Each statement As String In Regex.Split(script, ";\s*$", RegexOptions.Multiline)
                If statement.Trim <> String.Empty Then db.ExecuteNonQuery(statement)
            Next
            db.CommitTransaction()
            db.Close()
        Catch
            db.Close()
            File.Delete(DatabaseFile)
            Throw
        End Try
    End Sub

    Public Sub Open()
        m_Connection = New SqlCeConnection(ConnectionString)
        m_Connection.Open()
    End Sub

    ''' <summary>Safe when never opened or already closed; an uncommitted transaction is rolled back.</summary>
    Public Sub Close()
        RollbackTransaction()
        If m_Connection IsNot Nothing Then
            m_Connection.Close()
            m_Connection = Nothing
        End If
    End Sub

    Public Sub BeginTransaction(Optional ByVal isolationLevel As IsolationLevel = IsolationLevel.ReadCommitted)
        m_Transaction = m_Connection.BeginTransaction(isolationLevel)
    End Sub

    Public Sub CommitTransaction()
        m_Transaction.Commit()
        m_Transaction = Nothing
    End Sub

    ''' <summary>Does nothing when no transaction is active (every Catch calls it).</summary>
    Public Sub RollbackTransaction()
        If m_Transaction IsNot Nothing Then
            m_Transaction.Rollback()
            m_Transaction = Nothing
        End If
    End Sub

    Public Sub AddParameter(ByVal name As String, ByVal value As Object)
        m_Parameters.Add(New SqlCeParameter(name, value))
    End Sub

    Public Sub ClearParameters()
        m_Parameters.Clear()
    End Sub

    Private Function NewCommand(ByVal sql As String) As SqlCeCommand
        Dim command As New SqlCeCommand(sql, m_Connection, m_Transaction)
        For Each parameter As SqlCeParameter In m_Parameters
            command.Parameters.Add(New SqlCeParameter(parameter.ParameterName, parameter.Value))
        Next
        Return command
    End Function

    ''' <summary>The first column of the first row: Nothing when there is no row, DBNull.Value for a NULL.</summary>
    Public Function ExecuteScalar(ByVal sql As String) As Object
        Return NewCommand(sql).ExecuteScalar()
    End Function

    ''' <summary>
    ''' Runs the statement and returns the rows it changed; an error is thrown to the caller. Callers pass
    ''' True with the statements of a save, and no caller needs a different behaviour for it: both forms
    ''' throw, return the rows changed and run in the transaction.
    ''' </summary>
    Public Function ExecuteNonQuery(ByVal sql As String, Optional ByVal bFlag As Boolean = False) As Integer
        Return NewCommand(sql).ExecuteNonQuery()
    End Function

    ''' <summary>Runs a command made by cmd.GetCommand_* (its own parameters) on this connection.</summary>
    Public Function ExecuteNonQuery(ByVal command As SqlCeCommand, Optional ByVal bFlag As Boolean = False) As Integer
        command.Connection = m_Connection
        command.Transaction = m_Transaction
        Return command.ExecuteNonQuery()
    End Function

    ''' <summary>Never Nothing: no rows give an empty table.</summary>
    Public Function ExecuteDataTable(ByVal sql As String) As DataTable
        Dim table As New DataTable
        Call New SqlCeDataAdapter(NewCommand(sql)).Fill(table)
        Return table
    End Function

    ''' <summary>Fills ds.Tables(tableName), adding the table when the data set has none of that name.</summary>
    Public Sub FillDataSet(ByVal ds As DataSet, ByVal tableName As String, ByVal sql As String)
        Call New SqlCeDataAdapter(NewCommand(sql)).Fill(ds, tableName)
    End Sub
End Class
