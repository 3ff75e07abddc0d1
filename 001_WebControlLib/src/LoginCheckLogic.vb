Option Strict On
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.OleDb

''' <summary>
''' Checks a user ID and password against the USERINFO table of an Access database through OLE DB.
''' </summary>
Public Class LoginCheckLogic

    Private _UsrID As String
    Private _Pwd As String
    Private DB As OleDbConnection

    ''' <summary>
    ''' Stores the credentials and opens the connection at construction time. If opening fails, the
    ''' connection is closed and disposed and the exception is rethrown.
    ''' </summary>
    Public Sub New(ByVal UserID As String, ByVal Password As String)
        Dim ConnectionString As String = "Provider=""Microsoft.Jet.OLEDB.4.0"";Data Source=""C:\DB\User.mdb"";"

        _UsrID = UserID
        _Pwd = Password
        Try
            DB = New OleDbConnection(ConnectionString)
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
        Catch ex As Exception
            DB.Close()
            DB.Dispose()
            Throw ex
        End Try
    End Sub

    Public Function LoginCheck() As Boolean
        Dim strSQL As String
        Dim ds As DataTable = New DataTable("TBL")
        Dim da As OleDbDataAdapter

        ' OLE DB binds ? placeholders by position, not by name, so the parameters below must be
        ' added in USERID, PASSWORD order.
        strSQL = "select * from USERINFO where USERID=? AND PASSWORD=?"

        da = New OleDbDataAdapter(strSQL, DB)
        ' A Nothing value is sent as an empty string rather than a null parameter.
        da.SelectCommand.Parameters.AddWithValue("USERID", If(_UsrID, String.Empty))
        da.SelectCommand.Parameters.AddWithValue("PASSWORD", If(_Pwd, String.Empty))

        Try
            da.Fill(ds)
            ' Any number of matching rows, including duplicates, counts as a successful login.
            If ds.Rows.Count > 0 Then
                Return True
            End If
            Return False

        Catch ex As Exception
            Throw ex

        Finally
            ds.Dispose()
            da.Dispose()
            ' Closes the connection opened by the constructor on every path, whether the query
            ' succeeds or fails.
            DB.Close()
        End Try

    End Function

    Public Sub Free()
        Finalize()
    End Sub
End Class
