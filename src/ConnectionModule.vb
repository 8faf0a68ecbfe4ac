' Opens database connections in two ways. MariaDBServerConnection builds a connection string that
' allows user variables and returns either an open connection or Nothing. DatabaseConnection opens
' a connection through a setup reader loaded by reflection and, unless OnlyConnecting is set,
' reads two setup records into the shared WSREC and WKSREC. DbConLoad is the full path with
' messages shown.
Imports pelnodexVarSetup
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

Public Class ConnectionModule
    Public Shared Function DbConLoad(ByRef tCon As MySqlConnection) As Boolean
        Return DatabaseConnection(tCon, True)
    End Function

    Public Shared Function DatabaseConnection(ByRef tCon As MySqlConnection, Optional MsgShow As Boolean = False,
                                       Optional OnlyConnecting As Boolean = False) As Boolean

        ' Loaded from lorvoVanRead.dll at run time, so its members are called late-bound.
        Dim clsSetupRead = DllReflection("lorvoVanRead.dll", "clsSetupRead")

        If clsSetupRead.ConnectionOpen(tCon, MsgShow) = False Then 'setup 연결에 실패하면 빠꾸
            Return False
        End If
        ' The setup records are read only after the open succeeded, and the reads reuse the same
        ' tCon.
        If OnlyConnecting = False Then
            WSREC = clsSetupRead.SetupRead(True, tCon, BasePath, True, wXmlStr)
            WKSREC = clsSetupRead.saupsetupRead(tCon, BasePath, True, kXmlStr)
        End If
        Return True
    End Function

    Public Shared Function MariaDBServerConnection(ip As String, port As String, uid As String, pwd As String,
                                            timeOut As Integer) As MySqlConnection
        Dim tCon As New MySqlConnection(
            $"server={ip};port={port};uid={uid};pwd={pwd};allow user variables=true;connect timeout = {timeOut}")
        ' Any exception from Open is swallowed, so Nothing is the only failure signal callers get.
        Try
            tCon.Open()
        Catch ex As Exception
            Return Nothing
        End Try
        Return tCon
    End Function

End Class
