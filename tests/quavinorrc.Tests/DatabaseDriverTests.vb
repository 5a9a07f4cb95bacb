Imports MySql.Data.MySqlClient
Imports wcfRemoteControl
Imports Xunit

''' <summary>
''' The remote control's database drivers on the MariaDB the tests run beside: a transaction on a connection
''' that the server has dropped.
''' </summary>
Public Class DatabaseDriverTests

    <Fact>
    Public Sub ACommitOnADroppedConnectionFails()
        Dim db As DatabaseMYSQL = OpenMariaDb()
        db.BeginTransaction()
        Assert.Equal("", db.ErrorMessage)
        Drop(db)
        Assert.False(db.CommitTransaction())
        db.Close()
    End Sub

    <Fact>
    Public Sub ABeginOnADroppedConnectionFails()
        Dim db As DatabaseMYSQL = OpenMariaDb()
        Drop(db)
        Assert.False(db.BeginTransaction())
        db.Close()
    End Sub

    Private Function OpenMariaDb() As DatabaseMYSQL
        Dim db As New DatabaseMYSQL
        db.Server = If(Environment.GetEnvironmentVariable("MYSQL_HOST"), "127.0.0.1") & ":" & If(Environment.GetEnvironmentVariable("MYSQL_PORT"), "3306")
        db.Username = If(Environment.GetEnvironmentVariable("MYSQL_USER"), "test")
        db.Password = If(Environment.GetEnvironmentVariable("MYSQL_PASSWORD"), "test")
        db.Database = If(Environment.GetEnvironmentVariable("MYSQL_DB"), "testdb")
        Assert.True(db.Open(), db.ErrorMessage)
        Return db
    End Function

    ''' <summary>The server ends the connection of db, as when it restarts or the network drops it.</summary>
    Private Sub Drop(ByVal db As DatabaseMYSQL)
        Dim other As DatabaseMYSQL = OpenMariaDb()
        Using kill As New MySqlCommand("KILL @id", other.Connection)
            kill.Parameters.AddWithValue("@id", db.Connection.ServerThread)
            kill.ExecuteNonQuery()
        End Using
        other.Close()
    End Sub
End Class
