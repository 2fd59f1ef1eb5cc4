' Stand-in for SQL Server Compact (System.Data.SqlServerCe), working over SQLite through Mono.Data.Sqlite.
' Only the members TelsaZo's DBConn uses are here. The database file is an SQLite file.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' A connection to a database file. Every open SqlCeConnection to the same file in this process shares
    ''' one SQLite connection, so a helper that opens its own connection while another one holds a
    ''' transaction neither waits for that transaction nor fails on SQLite's single writer lock: its
    ''' statements run inside that transaction.
    ''' </summary>
    Public NotInheritable Class SqlCeConnection
        Implements IDisposable

        Private Class SharedLink
            Public Connection As SqliteConnection
            Public Users As Integer
        End Class

        Private Shared ReadOnly s_Links As New Dictionary(Of String, SharedLink)

        Private m_Link As SharedLink
        Private m_Key As String
        Friend m_Transaction As SqlCeTransaction

        Public Property ConnectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>The file named by "Data Source" in the connection string.</summary>
        Public ReadOnly Property DataSource As String
            Get
                Dim builder As New DbConnectionStringBuilder()
                builder.ConnectionString = ConnectionString
                Return CStr(builder("Data Source"))
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If m_Link Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
                Return m_Link.Connection
            End Get
        End Property

        Public Sub Open()
            If m_Link IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim file As String = Path.GetFullPath(DataSource)
            SyncLock s_Links
                Dim link As SharedLink = Nothing
                If Not s_Links.TryGetValue(file, link) Then
                    If Not IO.File.Exists(file) Then
                        Throw New SqlCeException("The database file cannot be found. Check the path to the database. [ Data Source = " & file & " ]")
                    End If
                    link = New SharedLink With {.Connection = New SqliteConnection("Data Source=" & file & ";Version=3;")}
                    Try
                        link.Connection.Open()
                    Catch ex As SqliteException
                        Throw New SqlCeException(ex.Message, ex)
                    End Try
                    s_Links.Add(file, link)
                End If
                link.Users += 1
                m_Link = link
                m_Key = file
            End SyncLock
        End Sub

        ''' <summary>Rolls back a transaction this connection left open, then lets go of the shared link.</summary>
        Public Sub Close()
            If m_Link Is Nothing Then Exit Sub
            ' Closing with a pending transaction rolls it back here before the shared SQLite
            ' connection is released; other connections to the same file keep that link open until
            ' the last one closes.
            If m_Transaction IsNot Nothing Then m_Transaction.Rollback()
            SyncLock s_Links
                m_Link.Users -= 1
                If m_Link.Users = 0 Then
                    m_Link.Connection.Close()
                    s_Links.Remove(m_Key)
                End If
            End SyncLock
            m_Link = Nothing
        End Sub

        ''' <summary>
        ''' The isolation level is ignored here and SQLite's default transaction is begun, unlike
        ''' SQL Server Compact, which applies the level given.
        ''' </summary>
        Public Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As SqlCeTransaction
            Dim transaction As SqliteTransaction
            Try
                transaction = Sqlite.BeginTransaction()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
            m_Transaction = New SqlCeTransaction(Me, transaction)
            Return m_Transaction
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public NotInheritable Class SqlCeTransaction
        Implements IDisposable

        Private m_Connection As SqlCeConnection
        Private m_Transaction As SqliteTransaction

        Friend Sub New(ByVal connection As SqlCeConnection, ByVal transaction As SqliteTransaction)
            m_Connection = connection
            m_Transaction = transaction
        End Sub

        Public Sub Commit()
            Finish(True)
        End Sub

        Public Sub Rollback()
            Finish(False)
        End Sub

        Private Sub Finish(ByVal commit As Boolean)
            If m_Transaction Is Nothing Then Throw New InvalidOperationException("This transaction has completed; it is no longer usable.")
            Try
                If commit Then m_Transaction.Commit() Else m_Transaction.Rollback()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            Finally
                m_Transaction = Nothing
                If m_Connection.m_Transaction Is Me Then m_Connection.m_Transaction = Nothing
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If m_Transaction IsNot Nothing Then Rollback()
        End Sub
    End Class

    ''' <summary>Creates an empty database file.</summary>
    Public NotInheritable Class SqlCeEngine
        Public Property LocalConnectionString As String

        Public Sub New(ByVal connectionString As String)
            LocalConnectionString = connectionString
        End Sub

        Public Sub CreateDatabase()
            Dim file As String = Path.GetFullPath(New SqlCeConnection(LocalConnectionString).DataSource)
            If IO.File.Exists(file) Then Throw New SqlCeException("The database file already exists. [ Data Source = " & file & " ]")
            SqliteConnection.CreateFile(file)
        End Sub
    End Class

    Public NotInheritable Class SqlCeException
        Inherits DbException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

End Namespace
