Imports System.IO
Imports FarPoint.Win.Spread
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports lorvoVan.SetupModule
Imports MySql.Data.MySqlClient

Public Class frmSetup

    ''' <summary>
    ''' InitializeComponent has to run first so that sprSetup exists; the first sheet is then handed
    ''' to MainController, and ClientController is pointed at SuClient.ini in the startup folder
    ''' before any display or save uses them.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        MainController.Instance.Sheet = sprSetup.Sheets(0)
        ClientController.Instance.SetSetupFilePath(String.Format("{0}\SuClient.ini", Application.StartupPath))
    End Sub
    ''' <summary>
    ''' When eSetup.ini has no BasePath, frmBasePath is shown and a client SuClient.ini is set up.
    ''' After that check, BasePath is always reset to the startup folder, so later code such as
    ''' MainFileDownLoad works relative to it.
    ''' </summary>
    Private Sub frmSetup_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        sprSetup.SetCursor(FarPoint.Win.Spread.CursorType.Normal, Cursors.Arrow)
        sprSetup.SetCursor(CType(3, FarPoint.Win.Spread.CursorType), Cursors.Arrow)

        Dim ini As String = Application.StartupPath & "\eSetup.ini"
        ' IniFile_Read returns an empty string for a missing key, so a missing section, a missing
        ' key and a blank value all take the branch below.
        BasePath = Trim(Me.IniFile_Read(ini, "talneTro", "BasePath"))
        If BasePath = "" Then
            Dim f As New frmBasePath()
            f.ShowDialog()

            '클라이언트 PC 설치위치도 프로그램 시작위치로 바꾸어준다.
            Dim inifile As String = Application.StartupPath & "\SuClient.ini"
            ' The copy runs only when no local SuClient.ini exists, so an existing local file is
            ' never replaced.
            If System.IO.File.Exists(inifile) = False Then
                System.IO.File.Copy(BasePath & "\SuClient.ini", inifile)
            End If
            ' Only the value "3" triggers the rewrite. The role key and the port key are changed
            ' together so the client does not keep the server's port; any other value leaves the
            ' file as it is.
            If IniFile_Read(inifile, "0002", "05") = "3" Then '서버에서는 3
                modCommon.IniFile_Write(inifile, "0002", "05", "4") '일반클라
                modCommon.IniFile_Write(inifile, "0002", "106", "3106") '포트번호 변경
            End If
        End If

        BasePath = Application.StartupPath

        Me.Location = New Point(0, 0)
        Call IlbanSetting()
        sprSetup.ActiveSheetIndex = 0
        ' After IlbanSetting, Items(1) is "02 Client Setup", so the form opens on the client
        ' entry.
        cmbKwamok.Text = cmbKwamok.Items(1)

    End Sub
    Private Sub cmbKwamok_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKwamok.SelectedIndexChanged
        txtSetupPassword.Text = ""
        SetupDisplay()
    End Sub
    ''' <summary>
    ''' The code is the first two characters of the entry text; for example, "02 Client Setup" gives
    ''' "02".
    ''' </summary>
    Private Function GetKwamok() As String
        Return Microsoft.VisualBasic.Left(cmbKwamok.Text, 2)
    End Function
    ''' <summary>
    ''' The sheet is emptied and IsSaup and Kwamok are pushed to the controller before Kind is read.
    ''' Saup and Client continue to Display, but Server returns early, so the Server sheet stays
    ''' empty until a valid password is entered.
    ''' </summary>
    Private Sub SetupDisplay()
        MainController.Instance.Sheet.RowCount = 0

        MainController.Instance.IsSaup = optSaup.Checked
        MainController.Instance.Kwamok = GetKwamok()
        Select Case MainController.Instance.Kind
            Case SetupKind.Saup
                txtSetupPassword.Focus()

            Case SetupKind.Client
                Label1.Enabled = False

            Case SetupKind.Server
                Label1.Enabled = True
                txtSetupPassword.Focus()
                Return
        End Select
        MainController.Instance.Display()
    End Sub

    ''' <summary>
    ''' Only Kwamok is updated here, not IsSaup. In the Saup case the simulated Enter may already
    ''' call Display, and Display then runs again after the Select. The Server branches return,
    ''' which skips the active-cell reset below.
    ''' </summary>
    Private Sub cmbKwamok_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles cmbKwamok.KeyDown
        If eventArgs.KeyCode = Keys.Enter Then

            MainController.Instance.Kwamok = GetKwamok()
            Select Case MainController.Instance.Kind
                Case SetupKind.Saup
                    txtSetupPassword.Focus()
                    txtSetupPassword_KeyDown(txtSetupPassword, New KeyEventArgs(Keys.Enter))
                Case SetupKind.Client
                    Label1.Enabled = False
                Case SetupKind.Server
                    Label1.Enabled = True
                    If MainController.Instance.Kwamok = "01" Then
                        SetupDisplay()
                        Return
                    End If
                    txtSetupPassword.Focus()
                    txtSetupPassword_KeyDown(txtSetupPassword, New KeyEventArgs(Keys.Enter))
                    Return
            End Select
            MainController.Instance.Display()
        End If
        ' This runs for every key, not only Enter, unless a Server branch returned first.
        sprSetup.ActiveSheet.SetActiveCell(0, 1)
    End Sub


    ''' <summary>
    ''' Emptying the rows also makes cmdSave refuse to save until something is displayed again.
    ''' </summary>
    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        sprSetup.ActiveSheet.RowCount = 0
        txtSetupPassword.Text = ""
        If cmbKwamok.Enabled Then cmbKwamok.Focus()
    End Sub
    ''' <summary>
    ''' myCon is closed only when Ping reports it alive, but it is disposed whenever it exists.
    ''' Setting it to Nothing lets other code treat the shared connection as gone.
    ''' </summary>
    Private Sub frmSetup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Not myCon Is Nothing Then
            If myCon.Ping Then
                myCon.Close()
            End If
            myCon.Dispose()
        End If
        myCon = Nothing


        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' Selecting the whole text on entry lets the typed input replace the current entry.
    ''' </summary>
    Private Sub cmbKwamok_Enter(eventSender As Object, eventArgs As EventArgs) Handles cmbKwamok.Enter
        cmbKwamok.SelectionStart = 0
        cmbKwamok.SelectionLength = Len(cmbKwamok.Text)

    End Sub


    ''' <summary>
    ''' This rebuilds the two general entries, switches to the first sheet and reselects the client
    ''' entry, the same steps the Load handler uses.
    ''' </summary>
    Private Sub optIlban_Click(sender As Object, e As EventArgs) Handles optIlban.Click
        If optIlban.Checked = True Then

            Call IlbanSetting()
            sprSetup.ActiveSheetIndex = 0
            cmbKwamok.Text = cmbKwamok.Items(1)
            cmbKwamok.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Saup mode uses the third sheet (index 2), and saupSetting preselects the "01" entry.
    ''' </summary>
    Private Sub optSaup_Click(sender As Object, e As EventArgs) Handles optSaup.Click
        If optSaup.Checked = True Then
            Label1.Enabled = True
            txtSetupPassword.Enabled = True
            txtSetupPassword.Focus()

            Call saupSetting()
            sprSetup.ActiveSheetIndex = 2

        End If
    End Sub
    ''' <summary>
    ''' The order of the items matters, because the Load handler and optIlban_Click pick Items(1) as
    ''' the client entry, and GetKwamok reads the leading two digits.
    ''' </summary>
    Private Sub IlbanSetting()

        cmbKwamok.Items.Clear()
        cmbKwamok.Items.Add("01 Server Setup")
        cmbKwamok.Items.Add("02 Client Setup")

    End Sub
    Private Sub saupSetting()
        cmbKwamok.Items.Clear()
        cmbKwamok.Items.Add("01 사   업    자")
        cmbKwamok.Items.Add("02 사   업    자")
        cmbKwamok.Items.Add("03 사   업    자")
        cmbKwamok.Items.Add("04 사   업    자")

        ' Setting Text to the first item makes GetKwamok return "01" until the user picks another
        ' entry.
        cmbKwamok.Text = cmbKwamok.Items.Item(0)
    End Sub

    ''' <summary>
    ''' Back and Delete clear the value only in combo and image cells; other cell types keep their
    ''' normal editing behaviour.
    ''' </summary>
    Private Sub sprSetup_DialogKey(sender As Object, e As DialogKeyEventArgs) Handles sprSetup.DialogKey
        Dim sp As SheetView = sprSetup.ActiveSheet

        Select Case e.KeyCode
            Case Keys.Back, Keys.Delete
                If TypeOf sp.Cells(sp.ActiveRowIndex, sp.ActiveColumnIndex).CellType Is CellType.ComboBoxCellType Then
                    sp.Cells(sp.ActiveRowIndex, sp.ActiveColumnIndex).Value = Nothing
                ElseIf TypeOf sp.Cells(sp.ActiveRowIndex, sp.ActiveColumnIndex).CellType Is CellType.ImageCellType Then
                    sp.Cells(sp.ActiveRowIndex, sp.ActiveColumnIndex).Value = Nothing
                End If
        End Select
        sp = Nothing
    End Sub

    ''' <summary>
    ''' Any F key press, with or without modifiers, opens the find window on the active sheet.
    ''' </summary>
    Private Sub sprSetup_KeyDown(sender As Object, e As KeyEventArgs) Handles sprSetup.KeyDown
        If e.KeyCode = Keys.F Then
            Call SpreadFindController.Show(sprSetup.ActiveSheet)
        End If
    End Sub

    ''' <summary>
    ''' On Enter, the trimmed text passes only if it starts with the fixed six-character prefix and
    ''' is longer than 14 characters. In general mode with the "02" entry, a passing password only
    ''' reveals btnSaveSuClientToServer; otherwise it triggers Display.
    ''' </summary>
    Private Sub txtSetupPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSetupPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim Dbpw As String = Microsoft.VisualBasic.Trim(txtSetupPassword.Text)
            If Microsoft.VisualBasic.Left(Dbpw, 6) = "zmfflr" AndAlso Len(Dbpw) > 14 Then
                Dim ch2 As String = (Microsoft.VisualBasic.Left(cmbKwamok.Text, 2))
                If optIlban.Checked = True AndAlso ch2 = "02" Then
                    btnSaveSuClientToServer.Visible = True
                    Return
                End If
                MainController.Instance.Display()
            End If
        End If
    End Sub

    '셋팅후 저장
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' A sheet with no rows, for example after cancel or before the Server password, is never
        ' passed to Save.
        If sprSetup.ActiveSheet.RowCount = 0 Then
            MsgBox("데이타가 없습니다.!!!", MsgBoxStyle.Information, "Example Co")
            Exit Sub
        End If
        MainController.Instance.Save()
    End Sub


    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The buffer holds 255 characters, so longer INI values come back cut short. The default ""
    ''' means a missing key reads as an empty string.
    ''' </summary>
    Public Function IniFile_Read(ByVal iniFile As String, ByVal iniSec As String, ByVal iniCode As String) As String
        Dim sb As New Text.StringBuilder(255)

        GetPrivateProfileString(iniSec, iniCode, "", sb, 255, iniFile)
        IniFile_Read = sb.ToString
    End Function

    ''' <summary>
    ''' The updater is started by bare file name, so it is found through the process's working
    ''' directory or search path, not explicitly from the startup folder.
    ''' </summary>
    Private Sub AutoUpdate(Optional ReSetting As String = "")
        Dim startInfo As New ProcessStartInfo("pelnodexUpdate.exe")
        startInfo.Arguments = ReSetting
        startInfo.WindowStyle = ProcessWindowStyle.Normal
        If ReSetting <> "" Then
            startInfo.Arguments = ReSetting
        End If
        Process.Start(startInfo)
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        AutoUpdate("A")
    End Sub

    ''' <summary>
    ''' The installer must sit in the startup folder; otherwise only a message is shown.
    ''' </summary>
    Private Sub btnInstall_Click(sender As Object, e As EventArgs) Handles btnInstall.Click
        Dim fn As String = Application.StartupPath & "\pelnodexInstall.exe"
        If System.IO.File.Exists(fn) = False Then
            Msg("파일이 존재하지 않습니다.", MessageBoxButtons.OK)
            Exit Sub
        End If
        Call ProcStart(fn)
    End Sub

    ''' <summary>
    ''' The c125 combo is refreshed only when the active sheet has a cell tagged "c125" and the
    ''' closed combo is in column 2.
    ''' </summary>
    Private Sub sprSetup_ComboCloseUp(sender As Object, e As EditorNotifyEventArgs) Handles sprSetup.ComboCloseUp
        Dim spc125 = sprSetup.ActiveSheet.GetCellFromTag(Nothing, "c125")
        If spc125 Is Nothing Then Exit Sub
        If e.Column = 2 Then
            ClientController.Instance.ComboSet("c125")
        End If
    End Sub

    ''' <summary>
    ''' Nothing is uploaded unless the server connection opens and the user confirms the prompt,
    ''' which names WKSREC(1). The connection is closed whichever answer is given.
    ''' </summary>
    Private Sub btnSaveSuClientToServer_Click(sender As Object, e As EventArgs) Handles btnSaveSuClientToServer.Click
        Dim myServerCon As MySqlConnection = Nothing
        If Not ConnectionModule.DbConLoad(myServerCon) Then Return
        If modCommon.Msg($"{WKSREC(1).SangHo}({WKSREC(1).Yoyangno})의 환경설정을 서버에 저장하시겠습니까?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Call SuClientServerUpload.SuClientSaveToServer(WKSREC(1).Yoyangno, Nothing)
        End If
        myServerCon.Close()
        myServerCon.Dispose()
    End Sub
    ''' <summary>
    ''' A click with any button other than the left one, in Saup mode on column 1 of row 39 or row
    ''' 40, opens a JPEG picker. Row 39 and row 40 get different dialog titles, and nothing happens
    ''' while cell (0,0) is empty.
    ''' </summary>
    Private Sub sprSetup_CellClick(sender As Object, e As CellClickEventArgs) Handles sprSetup.CellClick
        If e.Button <> MouseButtons.Left Then
            If optSaup.Checked = True AndAlso ((e.Column = 1) And (e.Row = 39 Or e.Row = 40)) Then '  병원로고 또는 직인
                If sprSetup.ActiveSheet.Cells(0, 0).Value = "" Then
                    Exit Sub
                End If
                Dim Header As String = ""
                If e.Row = 39 Then
                    Header = "병원로고등록"
                ElseIf e.Row = 40 Then
                    Header = "병원직인등록"
                End If
                OpenDlg.Title = Header
                OpenDlg.Filter = "Image Files (*.jpg)|*.jpg"
                OpenDlg.FileName = "등록할 이미지를 선택하세요.!!"
                ' With CheckFileExists off, the dialog can return OK for a name that does not
                ' exist. The Exists check then skips loading, and the cell is still set to an
                ' image cell holding Nothing.
                OpenDlg.CheckFileExists = False

                Dim lImage As Drawing.Image = Nothing
                If OpenDlg.ShowDialog() = DialogResult.OK Then
                    Dim fn As String = OpenDlg.FileName
                    If System.IO.File.Exists(fn) = True Then
                        Dim lFileStream As New System.IO.FileStream(fn, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                        lImage = New Bitmap(System.Drawing.Image.FromStream(lFileStream)) ' a copy that outlives the closed stream
                        lFileStream.Close()
                    End If

                    With sprSetup.ActiveSheet
                        Dim img As New CellType.ImageCellType
                        img.Style = FarPoint.Win.RenderStyle.Tile
                        img.TransparencyColor = Nothing
                        img.TransparencyTolerance = 0

                        .Cells.Get(e.Row, 1).CellType = img
                        .Cells.Get(e.Row, 1).HorizontalAlignment = CellHorizontalAlignment.Left
                        .Cells.Get(e.Row, 1).Value = lImage

                        imgSign.Image = lImage
                        ' The row height follows the imgSign control's height, not the size of the
                        ' loaded image.
                        .SetRowHeight(e.Row, imgSign.Height)
                    End With
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The tip always comes from the Tag in column 0 of the first sheet, whatever sheet is active.
    ''' It is shown only over column 0 when that Tag is not blank.
    ''' </summary>
    Private Sub sprSetup_TextTipFetch(sender As Object, e As TextTipFetchEventArgs) Handles sprSetup.TextTipFetch
        Dim strTip As String = sprSetup.Sheets(0).Cells(e.Row, 0).Tag
        If String.IsNullOrWhiteSpace(strTip) OrElse e.Column <> 0 Then
            e.ShowTip = False
            Return
        End If
        e.ShowTip = True
        sprSetup.TextTipAppearance.Font = New Font("돋움체", 10)
        e.TipText = strTip & vbCrLf & " "

    End Sub
    Private Sub btnShortCut_Click(sender As Object, e As EventArgs) Handles btnShortCut.Click
        MainFileDownLoad()
    End Sub

#Region "메인 프로그램 마지막 버전 열쇠모양 복사후 바로가기 생성 190813"


    ''' <summary>
    ''' The loop makes up to seven open attempts, the first plus six retries, with 3 seconds between
    ''' them, so a dead server blocks the caller for about 18 seconds before False is returned. Con
    ''' is replaced by a new object on each attempt.
    ''' </summary>
    Private Function myConnection(ByRef Con As MySqlConnection, Server As String, Port As String, UID As String, Pwd As String) As Boolean

        Dim i As Integer = 0
        Do
            Try
                Dim tmpcon As String
                tmpcon = "SERVER=" & Server & ";"
                tmpcon = tmpcon & "PORT=" & Port & ";"
                tmpcon = tmpcon & "UID=" & UID & ";"
                tmpcon = tmpcon & "PWD=" & Pwd & ";"
                tmpcon &= "ALLOW USER VARIABLES=TRUE;"
                Con = New MySqlConnection()
                Con.ConnectionString = tmpcon
                Con.Open()
            Catch ex As Exception
                If i < 6 Then
                    i = i + 1
                    Threading.Thread.Sleep(3000)
                    Continue Do
                End If
                Return False
            End Try
            Exit Do
        Loop
        Return True
    End Function
    ''' <summary>
    ''' Con is late-bound so any connection type with State, Close and Dispose fits. Because it is
    ''' passed ByRef, the caller's variable ends up Nothing.
    ''' </summary>
    Friend Sub ConClose(ByRef Con As Object)
        If Not Con Is Nothing Then
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Con.Dispose()
        End If
        Con = Nothing
    End Sub

    ''' <summary>
    ''' The newest pelnodexMain.exe row is read from the server; an empty result exits without a
    ''' message. If the file already exists under BasePath, only the shortcut is made. Otherwise the
    ''' stored bytes are unpacked there, copied to the ef_path folder when that differs, and the
    ''' shortcut is created.
    ''' </summary>
    Private Sub MainFileDownLoad()
        Dim tmp As String
        Dim Con_CS As New MySqlConnection
        If Not myConnection(Con_CS, CpmServer(0), CpmServer(1), "root", "YOUR_DB_PASSWORD") Then
            ConClose(Con_CS)
            Msg("서버연결에 실패하였습니다.")
            Exit Sub
        End If


        ' Sorting by ef_version descending with LIMIT 1 keeps only the single highest version row.
        tmp = " SELECT ef_file, ef_lastwritetime, ef_path, ef_version FROM eclickfiles 
             WHERE ef_filename = 'pelnodexMain.exe' ORDER BY ef_version desc LIMIT 1 "
        Dim dt As DataTable = My_SELECT(Con_CS, tmp, "cpm")
        If dt.Rows.Count = 0 Then ConClose(Con_CS) : Exit Sub

        Dim fileBinaryData As Byte() = dt.Rows(0)("ef_file")

        Dim targetFilePath As String = BasePath & "\pelnodexMain.exe"

        Dim lastWriteTime As DateTime = dt.Rows(0)("ef_lastwritetime")
        Dim efPath As String = dt.Rows(0)("ef_path")

        ' ef_path is appended directly, so it has to start with a backslash. For example, "\Bin"
        ' gives StartupPath\Bin\pelnodexMain.exe.
        Dim targetFilePath_updateLocation As String = Application.StartupPath & efPath & "\pelnodexMain.exe"
        Dim shortcutFilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\talneTro.lnk"

        Try
            ' When the main file is already present, nothing is downloaded, and the shortcut
            ' points at the ef_path location as it stands.
            If File.Exists(targetFilePath) Then
                Call CreateShortcut(targetFilePath_updateLocation, shortcutFilePath)
                Msg("바로가기가 생성되었습니다.")
                ConClose(Con_CS)
                Exit Sub
            End If

            DecompressFile_FromByte(fileBinaryData, targetFilePath)

            ' With no ef_path the unpacked file already stands where the shortcut points.
            If targetFilePath_updateLocation <> targetFilePath Then FileSetup(False, targetFilePath_updateLocation, targetFilePath)


            Call CreateShortcut(targetFilePath_updateLocation, shortcutFilePath)

            Msg("바로가기가 생성되었습니다.")

            ConClose(Con_CS)

        Catch ex As Exception
            Msg(ex.Message)
            ConClose(Con_CS)
        End Try


    End Sub

    ''' <summary>
    ''' The .lnk file is written through the Windows Script Host COM object. Any failure is turned
    ''' into a message and is not passed on to the caller.
    ''' </summary>
    Private Sub CreateShortcut(targetFilePath As String, shortcutFilePath As String)
        Try
            Dim wshShell As IWshRuntimeLibrary.WshShell = New IWshRuntimeLibrary.WshShell()
            Dim shortcut As IWshRuntimeLibrary.IWshShortcut = CType(wshShell.CreateShortcut(shortcutFilePath), IWshRuntimeLibrary.IWshShortcut)

            shortcut.TargetPath = targetFilePath
            shortcut.Save()

        Catch ex As Exception
            Msg("바로가기 생성 중 오류 발생")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' MainPath receives a copy of UpFilePath. With CopyOnlyMainFileExists set, a missing MainPath
    ''' returns False at once, and a missing UpFilePath returns True without copying. attempt starts
    ''' at -1, so there are eight tries (0 to 7), 100 ms apart, before the last exception is
    ''' rethrown.
    ''' </summary>
    Friend Function FileSetup(CopyOnlyMainFileExists As Boolean, MainPath As String, UpFilePath As String) As Boolean
        Dim attempt As Integer = -1

        If CopyOnlyMainFileExists Then
            If File.Exists(MainPath) = False Then Return False
        End If

Retry:
        attempt += 1
        Try
            Dim mainFolder As String = Path.GetDirectoryName(MainPath)
            If Directory.Exists(mainFolder) = False Then
                Directory.CreateDirectory(mainFolder)
            End If

            If File.Exists(UpFilePath) Then
                If attempt > 0 Then
                    ' From the second try on, the existing target is moved aside first, so a file
                    ' that blocked the overwrite no longer stands in the way. The return value is
                    ' ignored.
                    GotoDeletedFiles(MainPath)
                End If
                System.IO.File.Copy(UpFilePath, MainPath, True) '원격지에서는 복사가 문제 발생 됨 BackUp 없이 바로 복사
            End If

        Catch ex As Exception
            If attempt < 7 Then
                System.Threading.Thread.Sleep(100)
                GoTo Retry
            End If
            Throw
        End Try

        Return True
    End Function

    ''' <summary>
    ''' The name is the part after the last backslash plus a 17-digit yyyyMMddHHmmssfff stamp, so
    ''' repeated moves of the same file get distinct names. Any failure, including a missing
    ''' DeletedFiles folder, comes back as False instead of an exception.
    ''' </summary>
    Friend Function GotoDeletedFiles(FilePath As String) As Boolean
        Try
            If File.Exists(FilePath) Then
                Dim tmp() = Split(FilePath, "\")
                Dim filename As String = tmp(UBound(tmp))
                Dim deletedPath As String = Application.StartupPath & "\DeletedFiles\" & filename & Format(Date.Now, "yyyyMMddHHmmssfff")
                File.Move(FilePath, deletedPath)
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
End Class
