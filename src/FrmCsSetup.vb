Imports cspModCommon
Imports System.IO
Imports cpm.Controls
Imports System.Runtime.CompilerServices

''' <summary>
''' Form that loads and saves one client's settings text, keyed by the values in txtYoyangKiho and
''' txtComName, through a temporary ini file that ClientController reads and writes for the sprSetup
''' sheet.
''' </summary>
Public Class FrmCsSetup
    ''' <summary>
    ''' Temporary ini path shared with ClientController; the file exists only while one Progress
    ''' call is running, because Progress deletes it afterwards.
    ''' </summary>
    Private filePath As String
    ''' <summary>
    ''' Guard against overlapping loads and saves; Display and Save set it, and only the Finally
    ''' block in Progress clears it.
    ''' </summary>
    Private isRunning As Boolean

    Enum Kind
        Display
        Save
    End Enum

    Public Sub New()
        InitializeComponent()

        ' Resolves to the "temp" folder under the startup folder, for example
        ' StartupPath\temp\SuClient.ini.
        Me.filePath = Path.Combine(Application.StartupPath, "temp", "SuClient.ini")

        MainController.Instance.Sheet = Me.sprSetup.Sheets(0)
        ClientController.Instance.SetSetupFilePath(Me.filePath)
        ClientController.Instance.separateTheDisplay = True
        ClientController.Instance.separateTheServerSave = True
    End Sub

    Private ReadOnly Property YoyangKiho As String
        Get
            ' The null-conditional returns Nothing instead of throwing when Text is Nothing, and
            ' SqlStr passes that Nothing through.
            Return Me.txtYoyangKiho.Text?.Trim()
        End Get
    End Property

    Private ReadOnly Property ComputerName As String
        Get
            Return Me.txtComName.Text?.Trim()
        End Get
    End Property

    Public Sub SetData(yoyangkiho As String, computerName As String)
        Me.txtYoyangKiho.Text = yoyangkiho
        Me.txtComName.Text = computerName
    End Sub

    Private Function GetIniText() As String
        ' Reads with code page 949, the same encoding CreateSuClientFile writes with, so the text
        ' round-trips byte for byte.
        Using sr As StreamReader = New StreamReader(Me.filePath, System.Text.Encoding.GetEncoding(949))
            Return sr.ReadToEnd
        End Using
    End Function

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub CreateSuClientFile(suText As String)
        ' Blank or whitespace-only text writes nothing, so SetValue afterwards sees whatever file
        ' is already at the path.
        If Trim(suText) <> "" Then
            ' File.Create truncates an existing file, so each load replaces the previous content.
            Using fs As FileStream = File.Create(Me.filePath)
                Dim bt() As Byte = System.Text.Encoding.GetEncoding(949).GetBytes(suText)
                fs.Write(bt, 0, bt.Length)
            End Using
        End If

    End Sub

    Private Sub FileDelete()
        Try
            ' Any failure while deleting is swallowed so that the Finally block in Progress cannot
            ' throw.
            Dim fi As New IO.FileInfo(Me.filePath)
            If fi.Exists Then
                fi.Delete()
            End If
        Catch
        End Try
    End Sub

#Region "방어코드"
    ''' <summary>
    ''' sql문법에 따른 문자열 처리메서드
    ''' </summary>
    ''' <param name="Myung">변환할 문자열</param>
    ''' <param name="StrSize">문자열의 길이</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SqlStr(Myung As String, Optional ByVal StrSize As Integer = 0) As String
        ' Backslashes are doubled before quotes are escaped, so the added escape is not doubled
        ' again: a'b\c becomes a\'b\\c. Because of the null-conditional, a Nothing input returns
        ' Nothing for the whole chain.
        SqlStr = Myung?.Replace("\", "\\").Replace("'", "\'").Replace(vbNullChar, "")
    End Function
#End Region

    Private Sub sprSetup_KeyDown(sender As Object, e As KeyEventArgs) Handles sprSetup.KeyDown
        ' KeyCode ignores modifiers, so F alone and Ctrl+F both open the search.
        If e.KeyCode = Keys.F Then
            SpreadFindController.Show(Me.sprSetup.ActiveSheet)
        End If
    End Sub


    Private Async Sub FrmCsSetup_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Await Me.Progress(Kind.Display)
    End Sub

    Public Async Function Display() As Task(Of Boolean)
        If Me.isRunning Then Return False

        ClientController.Instance.Display()
        Me.isRunning = True
        ' Awaiting a short delay makes the method yield to the caller before the database work
        ' starts.
        Await Task.Delay(1)

        Dim dbConnection As New Connection()
        If dbConnection.isConnected Then
            Dim sql As String = String.Format(vbCrLf & "SELECT {0} FROM suclient " & vbCrLf &
                                              "WHERE su_yoyangkiho = '{1}'" & vbCrLf &
                                              "AND su_computer = '{2}'",
                                              SuClientDownLoadViewModel.Decrypt("su_text"),
                                              Me.SqlStr(Me.YoyangKiho),
                                              Me.SqlStr(Me.ComputerName))
            Dim dt As DataTable = Await dbConnection.Select(sql, "cpm")
            ' With no matching row, the connection is disposed and no file is written; Progress
            ' then shows the not-found message.
            If dt.Rows.Count = 0 Then dbConnection.Dispose() : Return False

            Me.CreateSuClientFile(CStr(dt.Rows(0)("su_text")))
            ' SetValue runs only after the file has been written from the fetched row.
            ClientController.Instance.SetValue()
            dbConnection.Dispose()
            Return True
        Else
            Return False
        End If
    End Function

    Public Async Function Save() As Task(Of Boolean)
        If Me.isRunning Then Return False

        Me.isRunning = True
        Dim iniText As String
        Await Task.Delay(1)

        ClientController.Instance.Save()
        ' The file is checked only after ClientController.Instance.Save() has run, and a missing
        ' file aborts before any connection is opened.
        If Not File.Exists(Me.filePath) Then
            MsgBox("저장할 파일이 정보가 없습니다.!!")
            Return False
        End If

        iniText = Me.GetIniText()
        Dim dbConnection As New Connection()
        If dbConnection.isConnected Then
            ' The encrypted value is inserted without surrounding quotes, so Encrypt must return a
            ' complete SQL expression; the row is stored with su_encrypt set to '1'.
            Dim sql As String = String.Format(vbCrLf & "REPLACE suclient SET" & vbCrLf &
                                              "  su_yoyangkiho = '{0}'" & vbCrLf &
                                              ", su_computer = '{1}'" & vbCrLf &
                                              ", su_text = {2}" & vbCrLf &
                                              ", su_encrypt = '1' ",
                                              Me.SqlStr(Me.YoyangKiho),
                                              Me.SqlStr(Me.ComputerName),
                                              SuClientDownLoadViewModel.Encrypt(Me.SqlStr(iniText)))
            Await dbConnection.Execute(sql, "cpm")
            dbConnection.Dispose()
            Return True
        Else
            Return False
        End If
    End Function

#Region "DB접속"


    Private Async Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Await Me.Progress(Kind.Display)
    End Sub


    Private Async Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Await Me.Progress(Kind.Save)
    End Sub

    ''' <summary>
    ''' Single entry point for loads and saves. Whatever the outcome, the Finally block resets the
    ''' flag and removes the temporary file. A failed load shows a message, while a failed save
    ''' relies on Save's own message.
    ''' </summary>
    Private Async Function Progress(progressKind As Kind) As Task(Of Boolean)
        ' A load or save still awaiting the database keeps its flag and file.
        If Me.isRunning Then Return False
        Dim rtn As Boolean = False
        Try
            Select Case progressKind
                Case Kind.Save : rtn = Await Me.Save()
                Case Else
                    rtn = Await Me.Display()
                    If (rtn = False) Then MsgBox("해당 요양기관 혹은 컴퓨터 정보가 존재하지 않습니다.")
            End Select
        Finally
            Me.isRunning = False
            Me.FileDelete()
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Shared by both text boxes; on Enter with a successful load, focus moves from the code box to
    ''' the computer-name box, and from there to the sheet.
    ''' </summary>
    Private Async Sub txtYoyangKiho_KeyDown(sender As Object, e As KeyEventArgs) Handles txtYoyangKiho.KeyDown, txtComName.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim result = Await Me.Progress(Kind.Display)
            If (result) Then
                If (sender.Name = Me.txtYoyangKiho.Name) Then
                    Me.txtComName.Focus()
                Else
                    Me.sprSetup.Focus()
                End If
            End If
        End If
    End Sub
#End Region

End Class
