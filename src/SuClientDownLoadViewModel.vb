Imports System.IO
Imports MySql.Data.MySqlClient

''' <summary>
''' Keeps a clinic's SuClient.ini on the central server, table cpm.suclient, encrypted.
''' </summary>
Public Class SuClientDownLoadViewModel
    ''' <summary>
    ''' The key AES_ENCRYPT and AES_DECRYPT use for su_text.
    ''' </summary>
    Private Const CryptKey As String = "SHA2('cpm.suclient', 256)"

    Private ReadOnly con As MySqlConnection
    Private yoyangKiho As String

    Public Sub New(con As MySqlConnection)
        Me.con = con
    End Sub

    Public Sub LoadYoyangKiho(yoyangKiho As String)
        Me.yoyangKiho = yoyangKiho
    End Sub

    ''' <summary>
    ''' Stores the program folder's SuClient.ini under the 요양기관기호 and computerName; with no
    ''' name it becomes the clinic's default entry (su_computer '').
    ''' </summary>
    Public Sub SuClientSaveToServer(computerName As String)
        Dim iniText As String = File.ReadAllText(Path.Combine(Application.StartupPath, "SuClient.ini"), System.Text.Encoding.GetEncoding(949))
        Using cmd As New MySqlCommand($"REPLACE cpm.suclient SET su_yoyangkiho = @kiho, su_computer = @computer, su_text = AES_ENCRYPT(@text, {CryptKey}), su_encrypt = '1'", con)
            cmd.Parameters.AddWithValue("@kiho", If(yoyangKiho, ""))
            cmd.Parameters.AddWithValue("@computer", If(computerName, ""))
            cmd.Parameters.AddWithValue("@text", iniText)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The SQL expression that stores text, already escaped for a quoted SQL string, encrypted.
    ''' </summary>
    Public Shared Function Encrypt(text As String) As String
        Return $"AES_ENCRYPT('{text}', {CryptKey})"
    End Function

    ''' <summary>
    ''' The SQL select expression that gives the encrypted column as text, under its own name.
    ''' </summary>
    Public Shared Function Decrypt(column As String) As String
        Return $"CONVERT(AES_DECRYPT({column}, {CryptKey}) USING utf8mb4) AS {column}"
    End Function
End Class
