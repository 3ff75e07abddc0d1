' Stand-in for the Jet OLE DB provider, which Mono lacks: only the members that LoginCheckLogic calls.
' It hands the work on to Mono's SQLite provider. The Data Source names an SQLite file, whose drive
' letter stands for the folder in the setting OLEDB_ROOT; ? markers bind by position.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As Common.DbConnection

        Public Sub New(ByVal connectionString As String)
            Dim given As New Common.DbConnectionStringBuilder()
            given.ConnectionString = connectionString
            ' Only Data Source is read; Provider and every other keyword are dropped, whereas the
            ' real connection loads the provider that Provider names.
            Dim path As String = CStr(given("Data Source"))
            If path Like "?:*" Then path = Environment.GetEnvironmentVariable("OLEDB_ROOT") & path.Substring(2)

            Dim factory As Common.DbProviderFactory = Common.DbProviderFactories.GetFactory("Mono.Data.Sqlite")
            Dim sqlite As Common.DbConnectionStringBuilder = factory.CreateConnectionStringBuilder()
            sqlite("Data Source") = path.Replace("\"c, "/"c)
            sqlite("FailIfMissing") = True
            Inner = factory.CreateConnection()
            Inner.ConnectionString = sqlite.ConnectionString
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public ReadOnly Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectConnection.Inner.CreateCommand())
            SelectCommand.Inner.CommandText = selectCommandText
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim before As Integer = dataTable.Rows.Count
            ' Unlike the real adapter, which opens a closed connection for the fill and closes it
            ' again, this one runs on the connection as it stands.
            Using reader As Common.DbDataReader = SelectCommand.Inner.ExecuteReader()
                dataTable.Load(reader)
            End Using
            Return dataTable.Rows.Count - before
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            SelectCommand.Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Inner As Common.DbCommand

        Public ReadOnly Property Parameters As OleDbParameterCollection

        Friend Sub New(ByVal command As Common.DbCommand)
            Inner = command
            Parameters = New OleDbParameterCollection(command)
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly Command As Common.DbCommand

        Friend Sub New(ByVal command As Common.DbCommand)
            Me.Command = command
        End Sub

        ' OLE DB binds by position, so the name is not passed on.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Dim parameter As Common.DbParameter = Command.CreateParameter()
            parameter.Value = value
            Command.Parameters.Add(parameter)
        End Sub
    End Class

End Namespace
