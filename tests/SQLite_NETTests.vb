Imports System.IO
Imports SQlite_Sample_Yahoo
Imports Xunit

Public Class SQLite_NETTests
    Implements IDisposable

    ''' <summary>
    ''' GetTempFileName creates an empty file, which the tests open as a new SQLite database.
    ''' Dispose deletes the file afterwards.
    ''' </summary>
    Private ReadOnly dbFile As String = Path.GetTempFileName()

    Private Function OpenWithTable() As SQLite_NET
        Dim DB As New SQLite_NET(dbFile)
        Assert.True(DB.Open())
        ' Creates table T, so it can run only once for each file; a second call would fail because
        ' T already exists.
        DB.ExecuteNonQuery("CREATE TABLE T(No INTEGER PRIMARY KEY, Name TEXT)")
        Return DB
    End Function

    Private Function CountRows() As Integer
        Dim DB As New SQLite_NET(dbFile)
        DB.Open()
        Dim n As Integer = DB.ExecuteQuery("SELECT No FROM T").Rows.Count
        DB.Close()
        Return n
    End Function

    <Fact>
    Public Sub StatementsReturnRowsAndCounts()
        Dim DB As SQLite_NET = OpenWithTable()
        Assert.Equal(2, DB.ExecuteNonQuery("INSERT INTO T VALUES (1,'Tama'),(2,'Mike')"))
        Dim dt As DataTable = DB.ExecuteQuery("SELECT No,Name FROM T ORDER BY No")
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("Mike", dt.Rows(1)("Name"))
        Assert.Equal(4, DB.SuccessCount)
        Assert.Equal(0, DB.FailureCount)
        Assert.True(DB.Close())
    End Sub

    <Fact>
    Public Sub BadSqlRaisesAndCountsAFailure()
        Dim DB As SQLite_NET = OpenWithTable()
        ' A failing statement is expected to throw and also to raise FailureCount.
        Assert.ThrowsAny(Of Exception)(Function() DB.ExecuteNonQuery("INSERT INTO Nowhere VALUES (1)"))
        Assert.Equal(1, DB.FailureCount)
        Assert.ThrowsAny(Of Exception)(Function() DB.ExecuteQuery("SELEC 1"))
        DB.Close()
    End Sub

    <Fact>
    Public Sub ClosedConnectionGivesEmptyTableAndMinusOne()
        Dim DB As New SQLite_NET(dbFile)
        ' The connection was never opened. The query is expected to return an empty table and the
        ' non-query -1, without throwing and without changing either counter.
        Assert.Equal(0, DB.ExecuteQuery("SELECT 1").Rows.Count)
        Assert.Equal(-1, DB.ExecuteNonQuery("CREATE TABLE T(No INTEGER)"))
        Assert.Equal(0, DB.SuccessCount + DB.FailureCount)
    End Sub

    <Fact>
    Public Sub EndTransactionKeepsAndRollbackUndoes()
        ' Creates the table and closes the connection, so the transaction starts on a fresh
        ' instance.
        OpenWithTable().Close()
        Dim DB As New SQLite_NET(dbFile)
        ' BeginTransaction is expected to succeed even though Open was never called on this
        ' instance.
        Assert.True(DB.BeginTransaction())
        DB.ExecuteNonQuery("INSERT INTO T VALUES (1,'Tama')")
        Assert.True(DB.EndTransaction())
        ' CountRows reads through a separate connection, so seeing the row there shows that
        ' EndTransaction committed it.
        Assert.Equal(1, CountRows())

        ' A second transaction on the still open connection.
        Assert.True(DB.BeginTransaction())
        DB.ExecuteNonQuery("INSERT INTO T VALUES (2,'Mike')")
        Assert.True(DB.Rollback())
        ' Reading on the same connection shows that Rollback removed only row 2 and that the
        ' connection is still usable.
        Assert.Equal(1, DB.ExecuteQuery("SELECT No FROM T").Rows.Count)
        DB.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(dbFile)
    End Sub
End Class
