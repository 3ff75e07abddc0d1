Imports WebControlLib
Imports Xunit

Public Module Users
    ''' <summary>Makes DB/User.mdb in a new folder from USERINFO.sql, with two users, and returns the folder.</summary>
    Public Function MakeDatabase() As String
        ' A random folder name gives each call its own database, so runs and tests never share
        ' users.
        Dim root As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(IO.Path.Combine(root, "DB"))
        Dim schema As String = IO.Path.GetFullPath("../../../../001_WebControlLib/src/USERINFO.sql")
        ' The sqlite3 shell takes the database file, then runs the schema script and the insert in
        ' that order; the file is SQLite despite its .mdb name.
        Dim sqlite As Process = Process.Start("sqlite3", $"""{root}/DB/User.mdb"" "".read {schema}"" ""INSERT INTO USERINFO VALUES ('alice', 'wonder'), ('bob', 'builder')""")
        sqlite.WaitForExit()
        Assert.Equal(0, sqlite.ExitCode)
        Return root
    End Function
End Module

Public Class LoginCheckLogicTests

    <Fact>
    Public Sub LoginCheckAnswersFromUserInfo()
        Environment.SetEnvironmentVariable("OLEDB_ROOT", MakeDatabase())
        Assert.True(New LoginCheckLogic("alice", "wonder").LoginCheck())
        Assert.False(New LoginCheckLogic("alice", "builder").LoginCheck())
        Assert.False(New LoginCheckLogic("", "").LoginCheck())
    End Sub

    <Fact>
    Public Sub MissingDatabaseThrows()
        ' The folder is never created, so with FailIfMissing the file cannot open and the
        ' constructor must throw; any exception type passes.
        Environment.SetEnvironmentVariable("OLEDB_ROOT", IO.Path.GetTempPath() & IO.Path.GetRandomFileName())
        Assert.ThrowsAny(Of Exception)(Function() New LoginCheckLogic("alice", "wonder"))
    End Sub

End Class
