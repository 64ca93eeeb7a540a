Imports com.alsarix.toolbox

''' <summary>samDataClass's transactions, run by the SQL Server stand-in in a SQLite file.</summary>
Public Class SqlServerTests
    Implements IDisposable

    Private ReadOnly sb As New Sandbox
    Private ReadOnly db As String
    Private ReadOnly server As StubServers.SqlServer
    Private ReadOnly connString As String

    Public Sub New()
        db = Path.Combine(sb.Base, "sam.db")
        RunSql(db, "CREATE TABLE history (id INTEGER, url TEXT)")
        server = New StubServers.SqlServer(0, db)
        server.Start()
        connString = "Server=127.0.0.1," & server.Port & ";User ID=sam;Password=stand-in;Encrypt=false;Pooling=false"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Stop()
        sb.Dispose()
    End Sub

    <Fact>
    Public Sub AutoCommittedInsertLands()
        Dim data As New samDataClass(connString)
        data.RunSQLTransaction(connString, "INSERT INTO history VALUES (1, 'http://site.example/')")
        Assert.Equal(1L, CountRows(db, "history"))
    End Sub

    <Fact>
    Public Sub InsertWithoutAutoCommitLandsOnlyAtCommit()
        Dim data As New samDataClass(connString)
        ' With autoCommit False, both inserts stay invisible in the SQLite file until
        ' commitTransaction, which makes both land together.
        data.RunSQLTransaction(connString, "INSERT INTO history VALUES (2, 'http://other.example/')", False)
        data.RunSQLTransaction(connString, "INSERT INTO history VALUES (3, 'http://third.example/')", False)
        Assert.Equal(0L, CountRows(db, "history"))
        data.commitTransaction()
        Assert.Equal(2L, CountRows(db, "history"))
    End Sub

    <Fact>
    Public Sub FailingStatementIsRolledBackAndLeavesNothing()
        Dim data As New samDataClass(connString)
        ' The second statement names a missing table, so the call throws. The first insert of the
        ' same batch is rolled back, and the next auto-committed insert still lands alone.
        Assert.ThrowsAny(Of Exception)(Sub() data.RunSQLTransaction(connString, "INSERT INTO history VALUES (3, 'kept?'); INSERT INTO missing VALUES (1)"))
        Assert.Equal(0L, CountRows(db, "history"))
        data.RunSQLTransaction(connString, "INSERT INTO history VALUES (4, 'after the failure')")
        Assert.Equal(1L, CountRows(db, "history"))
    End Sub
End Class
