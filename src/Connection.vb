' Wraps one MariaDB/MySQL connection opened at construction and runs SQL text on it
' asynchronously, switching the connection's current database first whenever it differs from the
' requested one. Callers check isConnected before Execute or Select, because both use the
' connection directly, and call Dispose when finished.
Imports pelnodexVarSetup
Imports System.Runtime.CompilerServices
Imports System.Threading.Tasks
Imports MySql.Data.MySqlClient

Class Connection
    Private svCon As MySqlConnection
    Public isConnected As Boolean
    Public Sub New()
        svCon = ConnectionModule.MariaDBServerConnection(CpmServer(0), CpmServer(1), "root", "<db-password>",
                                                         5)
        ' A failed open comes back only as a Nothing connection, so this flag is the only sign
        ' that construction failed.
        isConnected = svCon IsNot Nothing
    End Sub
    Public Sub Dispose()
        If svCon IsNot Nothing Then
            svCon.Dispose()
        End If
        svCon = Nothing
    End Sub

    Public Async Function Execute(SQuery As String, Optional DBNm As String = "cpm") As Task
        Using cmd As New MySqlCommand
            cmd.CommandTimeout = 300
            cmd.Connection = svCon
            cmd.CommandText = SQuery

            ' The comparison ignores case, so a connection already on CPM with the default cpm
            ' skips the switch.
            If UCase(svCon.Database) <> UCase(DBNm) Then
                Await svCon.ChangeDataBaseAsync(DBNm)
            End If
            Await cmd.ExecuteNonQueryAsync
        End Using
    End Function

    Public Async Function [Select](SQuery As String, Optional DBNm As String = "cpm") As Task(Of DataTable)
        Dim da As New MySqlDataAdapter,
        cmd As New MySqlCommand,
        dt As New DataTable
        cmd.CommandTimeout = 300
        cmd.Connection = svCon
        If UCase(svCon.Database) <> UCase(DBNm) Then
            Await svCon.ChangeDataBaseAsync(DBNm)
        End If
        cmd.CommandText = SQuery
        da.SelectCommand = cmd
        Await da.FillAsync(dt)
        da.Dispose()
        cmd.Dispose()
        Return dt
    End Function


End Class
