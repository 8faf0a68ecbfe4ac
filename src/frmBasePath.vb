Imports pelnodexModCommon

''' <summary>
''' Asks for the folder that holds the server's SuClient.ini, sets BasePath and keeps it in
''' eSetup.ini [talneTro].
''' </summary>
Public Class frmBasePath
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim folder As String = Trim(txtBasePath.Text)
        If Not IO.File.Exists(IO.Path.Combine(folder, "SuClient.ini")) Then
            Msg("SuClient.ini 파일이 없는 폴더입니다.", MessageBoxButtons.OK, 1)
            Return
        End If
        BasePath = folder
        IniFile_Write(Application.StartupPath & "\eSetup.ini", "talneTro", "BasePath", folder)
        Close()
    End Sub
End Class
