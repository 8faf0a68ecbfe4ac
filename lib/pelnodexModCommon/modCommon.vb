Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports System.Text
Imports MySql.Data.MySqlClient

''' <summary>
''' Helpers shared by the clinic programs.
''' </summary>
Public Module modCommon
    Public Function IniFile_Read(iniFile As String, iniSec As String, iniCode As String) As String
        Dim sb As New StringBuilder(255)
        GetPrivateProfileString(iniSec, iniCode, "", sb, 255, iniFile)
        Return sb.ToString
    End Function

    Public Function IniFile_Write(iniFile As String, iniSec As String, iniCode As String, iniValue As String) As Boolean
        Return WritePrivateProfileString(iniSec, iniCode, iniValue, iniFile) <> 0
    End Function

    ''' <summary>
    ''' Shows a message; kind 1 is a warning, any other an information.
    ''' </summary>
    Public Function Msg(text As String, Optional buttons As MessageBoxButtons = MessageBoxButtons.OK,
                        Optional kind As Integer = 0, Optional caption As String = "") As DialogResult
        Return MessageBox.Show(text, caption, buttons, If(kind = 1, MessageBoxIcon.Warning, MessageBoxIcon.Information))
    End Function

    ''' <summary>
    ''' Runs the query in database db and returns its rows; the connection stays in db.
    ''' </summary>
    Public Function My_SELECT(con As MySqlConnection, sql As String, db As String) As DataTable
        If UCase(con.Database) <> UCase(db) Then con.ChangeDatabase(db)
        Dim dt As New DataTable
        Using da As New MySqlDataAdapter(sql, con)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Opens the central server (database cpm); "Y" when the connection is open, else "N".
    ''' </summary>
    Public Function ServerConnectMariaDB(ByRef con As MySqlConnection) As String
        con = New MySqlConnection($"server={CpmServer(0)};port={CpmServer(1)};uid=root;pwd=<db-password>;database=cpm;allow user variables=true;connect timeout=5")
        Try
            con.Open()
        Catch ex As Exception
            Return "N"
        End Try
        Return "Y"
    End Function

    Public Sub ProcStart(fileName As String)
        Process.Start(New ProcessStartInfo(fileName) With {.WorkingDirectory = Path.GetDirectoryName(fileName)})
    End Sub

    ''' <summary>
    ''' Writes the GZip-packed bytes (as cpm.eclickfiles.ef_file holds them) unpacked to filePath.
    ''' </summary>
    Public Sub DecompressFile_FromByte(data As Byte(), filePath As String)
        Directory.CreateDirectory(Path.GetDirectoryName(filePath))
        Using gz As New GZipStream(New MemoryStream(data), CompressionMode.Decompress), fs As FileStream = File.Create(filePath)
            gz.CopyTo(fs)
        End Using
    End Sub

    ''' <summary>
    ''' Loads dll from the program's folder and makes an object of its class className.
    ''' </summary>
    Public Function DllReflection(dll As String, className As String) As Object
        Dim asm As Assembly = Assembly.LoadFrom(Path.Combine(Application.StartupPath, dll))
        Return Activator.CreateInstance(asm.GetTypes().First(Function(t) t.Name = className))
    End Function
End Module
