Imports System.IO
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon

''' <summary>
''' Opens the hospital DB and reads its setup table; lorvoVan.exe loads this class by name at run time.
''' </summary>
Public Class clsSetupRead
    ''' <summary>
    ''' Opens the hospital DB that SuClient.ini in BasePath names (key 02 IP, key 106 port).
    ''' </summary>
    Public Function ConnectionOpen(ByRef con As MySqlConnection, msgShow As Boolean) As Boolean
        Dim iniPath As String = Path.Combine(BasePath, "SuClient.ini")
        Dim ip As String = IniFile_Read(iniPath, "0002", "02")
        Dim port As String = IniFile_Read(iniPath, "0002", "106")
        con = New MySqlConnection($"server={ip};port={port};uid=appuser;pwd=<DB_PASSWORD>;database=cs2002;allow user variables=true;connect timeout=5")
        Try
            con.Open()
        Catch ex As Exception
            If msgShow Then Msg($"데이터베이스({ip}:{port})에 연결할 수 없습니다." & vbCrLf & ex.Message, MessageBoxButtons.OK, 1)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The setup rows of account 00, su_no → su_value.
    ''' </summary>
    Public Function SetupRead(reload As Boolean, con As MySqlConnection, basePath As String, msgShow As Boolean, ByRef xmlStr As String) As Dictionary(Of String, String)
        Dim rec As New Dictionary(Of String, String)
        For Each r As DataRow In ReadRows(con, "SELECT su_kwamok, su_no, su_value FROM setup WHERE su_kwamok = '00'", xmlStr).Rows
            rec(CStr(r("su_no"))) = r("su_value") & ""
        Next
        Return rec
    End Function

    ''' <summary>
    ''' Businesses 1 to 4 from accounts 01 to 04: su_no 001 is the 요양기관기호, 002 the 상호.
    ''' </summary>
    Public Function saupsetupRead(con As MySqlConnection, basePath As String, msgShow As Boolean, ByRef xmlStr As String) As pelnodexVarSetup.SaupRecord()
        Dim rec(4) As pelnodexVarSetup.SaupRecord
        Dim dt As DataTable = ReadRows(con, "SELECT su_kwamok, su_no, su_value FROM setup WHERE su_kwamok IN ('01', '02', '03', '04') AND su_no IN ('001', '002')", xmlStr)
        For Each r As DataRow In dt.Rows
            Dim k As Integer = CInt(r("su_kwamok"))
            If r("su_no") = "001" Then rec(k).Yoyangno = Trim(r("su_value") & "") Else rec(k).SangHo = Trim(r("su_value") & "")
        Next
        Return rec
    End Function

    Private Function ReadRows(con As MySqlConnection, sql As String, ByRef xmlStr As String) As DataTable
        Dim dt As DataTable = My_SELECT(con, sql, "cs2002")
        dt.TableName = "setup"
        Using sw As New StringWriter
            dt.WriteXml(sw)
            xmlStr = sw.ToString
        End Using
        Return dt
    End Function
End Class
