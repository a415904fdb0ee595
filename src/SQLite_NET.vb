' Wraps one SQLite connection and one reusable command to run SQL text, keep running row tallies
' and manage a single transaction. Open must succeed before ExecuteQuery or ExecuteNonQuery do any
' work. On a closed connection they return an empty table or -1 without touching the counters.
' BeginTransaction opens the connection when needed and attaches the transaction to the shared
' command, so later ExecuteNonQuery calls run inside it until EndTransaction commits or Rollback
' undoes it. Setup failures are logged to debug output and reported as False, while query failures
' are rethrown as plain exceptions carrying only the message.
Imports System.Data.SQLite

Public Class SQLite_NET
    Private _conn As SQLiteConnection
    Private _cmd As SQLiteCommand
    ''' <summary>
    ''' Running totals across all calls: rows returned or affected on success, and failed
    ''' non-queries.
    ''' </summary>
    Private _successCount, _failureCount As Integer

    Public ReadOnly Property FailureCount() As Integer
        Get
            Return _failureCount
        End Get
    End Property

    Public ReadOnly Property SuccessCount() As Integer
        Get
            Return _successCount
        End Get
    End Property

    Public Sub New(dataSource As String)
        _conn = New SQLiteConnection()
        ' This command has no connection yet; Open replaces it with one created from _conn.
        _cmd = New SQLiteCommand()
        _conn.ConnectionString = "Data Source=" & dataSource
    End Sub

    Public Function Open() As Boolean
        Try
            ' The command is recreated before opening so that it is bound to this connection, and
            ' any transaction set on the previous command is dropped.
            _cmd = _conn.CreateCommand()
            _conn.Open()
            Return True
        Catch ex As SQLiteException
            Debug.WriteLine(ex.Message)
            Return False
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
            Return False
        End Try
    End Function

    Public Function Close() As Boolean
        Try
            ' An already closed connection is left alone, so Close also returns True in that case.
            If _conn.State = ConnectionState.Open Then
                _conn.Close()
            End If
            Return True
        Catch ex As SQLiteException
            Debug.WriteLine(ex.Message)
            Return False
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
            Return False
        End Try
    End Function

    Public Function ExecuteQuery(strSQL As String) As DataTable
        Dim dta As New SQLiteDataAdapter()
        Dim dt As New DataTable()
        Try
            ' Returns an empty table and counts nothing when the connection is not open.
            If _conn.State <> ConnectionState.Open Then Return dt
            dta = New SQLiteDataAdapter(strSQL, _conn)
            dta.Fill(dt)
            ' The success tally grows by the number of rows read; for example, a SELECT returning
            ' 3 rows adds 3.
            _successCount += dt.Rows.Count

        Catch ex As SQLiteException
            ' Rethrowing as a plain Exception keeps only the message; the original exception type
            ' and stack trace are not carried over.
            Throw New Exception(ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            dta.Dispose()
        End Try

        Return dt
    End Function

    Public Function ExecuteNonQuery(strSQL As String) As Integer
        Dim affectedRows As Integer = -1
        Try
            If _conn.State <> ConnectionState.Open Then Return affectedRows
            _cmd.CommandText = strSQL
            ' When no rows change, this is 0 and the success tally does not grow.
            affectedRows = _cmd.ExecuteNonQuery()
            _successCount += affectedRows
        Catch ex As SQLiteException
            ' affectedRows is still -1 when ExecuteNonQuery itself throws, so each such failure
            ' adds 1.
            _failureCount += Math.Abs(affectedRows)
            Throw New Exception(ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return affectedRows
    End Function

    Public Function BeginTransaction() As Boolean
        Try
            ' A connection that is already open keeps its command and takes the new transaction.
            If _conn.State <> ConnectionState.Open AndAlso Not Open() Then
                Return False
            End If
            If _conn.State = ConnectionState.Closed Then
                Return False
            End If

            ' Attaching the transaction to _cmd makes the following ExecuteNonQuery calls part of
            ' it.
            _cmd.Transaction = _conn.BeginTransaction()
            Return True
        Catch ex As SQLiteException
            Debug.WriteLine(ex.Message)
            Return False
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
            Return False
        End Try
    End Function

    Public Function Rollback() As Boolean
        Try
            ' If no transaction was begun, Transaction is Nothing, and the resulting exception is
            ' caught here so the method returns False.
            _cmd.Transaction.Rollback()
            Return True
        Catch ex As SQLiteException
            Debug.WriteLine(ex.Message)
            Return False
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
            Return False
        End Try
    End Function

    Public Function EndTransaction() As Boolean
        Try
            ' Commits through the same transaction object that Rollback uses; both report failure
            ' as False instead of throwing.
            _cmd.Transaction.Commit()
            Return True
        Catch ex As SQLiteException
            Debug.WriteLine(ex.Message)
            Return False
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
            Return False
        End Try
    End Function
End Class
