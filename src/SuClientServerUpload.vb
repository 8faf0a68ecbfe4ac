' Pushes this machine's SuClient settings to the MariaDB server. SuClientSaveToServerWithComputer
' opens a connection from the host and port stored in SuClient.ini and reads the 요양기호 from the
' setup table. It then passes that code and the computer name to SuClientSaveToServer.
' SuClientSaveToServer opens its own connection and has SuClientDownLoadViewModel load the code
' and save.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon
Imports System.Windows.Forms

Imports System.IO

Public Class SuClientServerUpload

    Private Shared Function MariaDBServerConnection(timeOut As Integer) As MySqlConnection
        Dim dbIp As String
        Dim dbPort As String
        Dim iniPath = $"{Application.StartupPath}\SuClient.ini"
        ' Host comes from section "0002" key "02" and port from key "106" of the same ini file.
        dbIp = IniFile_Read(iniPath, "0002", "02")
        dbPort = IniFile_Read(iniPath, "0002", "106")

        Return ConnectionModule.MariaDBServerConnection(dbIp, dbPort, "appuser", "<DB_PASSWORD>", timeOut)
    End Function

    Private Shared Function GetYoyangKiho(con As MySqlConnection) As String
        Dim SQL As String
        Dim dt As DataTable
        Dim yoyangKiho As String = Nothing

        SQL = "SELECT su_value FROM setup WHERE su_kwamok = '01' AND su_no = '001'"
        dt = My_SELECT(con, SQL, "cs2002")
        If (dt.Rows.Count > 0) Then
            ' Appending "" turns a DBNull value into an empty string before trimming; with no rows
            ' the result stays Nothing.
            yoyangKiho = Trim(dt.Rows(0)("su_value") & "")
        End If

        dt.Dispose()

        Return yoyangKiho
    End Function

    Public Shared Sub SuClientSaveToServerWithComputer()
        Dim con As MySqlConnection
        con = MariaDBServerConnection(3)
        If (con IsNot Nothing) Then
            ' The first connection stays open during this call and is closed only afterwards.
            SuClientSaveToServer(GetYoyangKiho(con), My.Computer.Name)

            con.Close()
            con.Dispose()
        End If
    End Sub

    Public Shared Sub SuClientSaveToServer(yoyangKiho As String, Optional computerName As String = Nothing)
        Dim suClientIniPath = Path.Combine(Application.StartupPath, "SuClient.ini")

        If (File.Exists(suClientIniPath) = False) Then
            Msg("suClient파일 경로를 찾을 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Return
        End If

        Dim mysqlCon As MySqlConnection = Nothing
        ' Nothing is saved, and no message is shown, unless ServerConnectMariaDB returns "Y".
        If ServerConnectMariaDB(mysqlCon) = "Y" Then
            Dim vm As New SuClientDownLoadViewModel(mysqlCon)
            vm.LoadYoyangKiho(yoyangKiho)
            vm.SuClientSaveToServer(computerName)

            mysqlCon.Close()
            mysqlCon.Dispose()
        End If
    End Sub
End Class
