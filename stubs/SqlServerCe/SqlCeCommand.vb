' Stand-in for SQL Server Compact (System.Data.SqlServerCe), working over SQLite through Mono.Data.Sqlite.
' Commands take the T-SQL the program sends, translated by TSqlToSqlite, and report SQLite's key
' violations in SQL Server's words.
Imports System.Collections.ObjectModel
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public NotInheritable Class SqlCeParameter
        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(ByVal parameterName As String, ByVal value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub
    End Class

    Public NotInheritable Class SqlCeParameterCollection
        Inherits Collection(Of SqlCeParameter)
    End Class

    Public NotInheritable Class SqlCeCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As SqlCeConnection
        ''' <summary>
        ''' Nothing in this stub reads this property, so the command is not tied to the given
        ''' transaction. SQL Server Compact runs the command inside it.
        ''' </summary>
        Public Property Transaction As SqlCeTransaction
        Public ReadOnly Property Parameters As New SqlCeParameterCollection

        Public Sub New(ByVal commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection, ByVal transaction As SqlCeTransaction)
            Me.New(commandText, connection)
            Me.Transaction = transaction
        End Sub

        ''' <summary>The SQLite command that does the work: translated text, the parameters, NULL for Nothing.</summary>
        Friend Function ToSqlite() As SqliteCommand
            If Connection Is Nothing Then Throw New InvalidOperationException("ExecuteNonQuery: Connection property has not been initialized.")
            Dim command As New SqliteCommand(TSqlToSqlite.Translate(CommandText), Connection.Sqlite)
            For Each parameter As SqlCeParameter In Parameters
                command.Parameters.Add(New SqliteParameter(parameter.ParameterName, If(parameter.Value, DBNull.Value)))
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = ToSqlite()
                Try
                    Return command.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw TSqlToSqlite.ToSqlCeException(ex, Connection.Sqlite)
                End Try
            End Using
        End Function

        ''' <summary>The first column of the first row; Nothing when there is no row, DBNull.Value for NULL.</summary>
        Public Function ExecuteScalar() As Object
            Using command As SqliteCommand = ToSqlite()
                Try
                    Return command.ExecuteScalar()
                Catch ex As SqliteException
                    Throw TSqlToSqlite.ToSqlCeException(ex, Connection.Sqlite)
                End Try
            End Using
        End Function

        ''' <summary>
        ''' This is empty here because each execution creates and disposes its own SQLite command.
        ''' The real command releases its own resources.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public NotInheritable Class SqlCeDataAdapter
        Implements IDisposable

        Public Property SelectCommand As SqlCeCommand

        Public Sub New(ByVal selectCommand As SqlCeCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using command As SqliteCommand = SelectCommand.ToSqlite(), adapter As New SqliteDataAdapter(command)
                Try
                    Return adapter.Fill(dataTable)
                Catch ex As SqliteException
                    Throw TSqlToSqlite.ToSqlCeException(ex, SelectCommand.Connection.Sqlite)
                End Try
            End Using
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using command As SqliteCommand = SelectCommand.ToSqlite(), adapter As New SqliteDataAdapter(command)
                Try
                    Return adapter.Fill(dataSet, srcTable)
                Catch ex As SqliteException
                    Throw TSqlToSqlite.ToSqlCeException(ex, SelectCommand.Connection.Sqlite)
                End Try
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
