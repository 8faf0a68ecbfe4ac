Imports System.Reflection
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Xunit

''' <summary>
''' How ClientController turns a row into the value string of its key, and back.
''' </summary>
Public Class ClientRuleTests
    ''' <summary>
    ''' Shared by every test in this class and overwritten by each Shown call. Because the path is
    ''' rooted, Path.Combine inside Ini returns it unchanged, so Saved reads this temp file and not
    ''' the one in the program folder.
    ''' </summary>
    Private ReadOnly file As String = IO.Path.Combine(IO.Path.GetTempPath(), "lorvoVanRules", "SuClient.ini")

    ''' <summary>
    ''' Client Setup shown on a new spread's sheet from an INI (code page 949) holding lines in [0002].
    ''' </summary>
    Private Function Shown(ParamArray lines() As String) As SheetView
        ' WriteAllText fails if the folder is missing, so the folder is created first on every
        ' call.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        ' Each line ends with CRLF under the single [0002] header. Code page 949 keeps Hangul
        ' values byte-exact when the controller reads them back.
        IO.File.WriteAllText(file, "[0002]" & vbCrLf & String.Join(vbCrLf, lines) & vbCrLf, Text.Encoding.GetEncoding(949))
        Dim spread As New FpSpread
        spread.Sheets.Add(New SheetView)
        ' The test reads back the sheet assigned here, so it is set before Display fills it.
        MainController.Instance.Sheet = spread.Sheets(0)
        ' The controller is a singleton that keeps these flags between tests, and OpenSetup sets
        ' separateTheServerSave to False, so both flags are set again on every call.
        ClientController.Instance.separateTheDisplay = False
        ClientController.Instance.separateTheServerSave = True
        ' The path must be set before Display, which loads the rows from it.
        ClientController.Instance.SetSetupFilePath(file)
        ClientController.Instance.Display()
        Return spread.Sheets(0)
    End Function

    Private Function Saved(key As String) As String
        Return Ini("0002", key, file)
    End Function

    <Fact>
    Public Sub ALockedCellEndsTheRowWithoutItsSeparator()
        ' Row 11 is locked from column 5 on; row 123 from column 1, so its typed X is not stored.
        Shown("12=Y,B,2,\\srv\prn", "124=X")
        ' Save writes the sheet back into the same temp file that Saved reads.
        ClientController.Instance.Save()
        Assert.Equal("Y,B,2,\\srv\prn", Saved("12"))
        ' Key 124 is row 123, which is locked from column 1, so the X typed into it is dropped and
        ' the key is left empty.
        Assert.Equal("", Saved("124"))
    End Sub

    <Fact>
    Public Sub ACellSpanning12OrMoreIsTheLastValueAndOneSpanning2To11GivesNothing()
        ' Spans: row 0 column 1 over 13 columns, row 100 column 2 over 12, rows 99 and 155 column 5 over 9.
        Shown("01=C:\data,ZZ", "101=Y,memo,XX", "100=Y,1,2,PRN,hidden", "156=Y,0,2,PRN")
        ClientController.Instance.Save()
        ' Row 0's column 1 spans 13 columns, so C:\data is the last value and ZZ never reaches the
        ' file.
        Assert.Equal("C:\data", Saved("01"))
        Assert.Equal("Y,memo", Saved("101"))
        ' Columns 1 to 4 give Y,1,2,PRN. Then the nine spanned columns 5 to 13 each add a comma
        ' and nothing, which is why nine commas follow PRN and "hidden" is lost.
        Assert.Equal("Y,1,2,PRN,,,,,,,,,", Saved("100"))
        Assert.Equal("Y,0,2,PRN,,,,,,,,,", Saved("156"))
    End Sub

    <Fact>
    Public Sub AnEmptyComboOfKey10GivesTwoCharactersOthersOne()
        Shown("10=Y,,P1", "11=Y,,1,P2")
        ClientController.Instance.Save()
        ' Key 10 is row 9, whose empty combo is written as two spaces; key 11 gets a single space.
        Assert.Equal("Y,  ,P1", Saved("10"))
        Assert.Equal("Y, ,1,P2", Saved("11"))
    End Sub

    <Fact>
    Public Sub Key28IsKeptWholeWithItsCommas()
        Dim sheet = Shown("28=sono, endo, EKG")
        ' Row 27 holds key 28, and the whole text lands in column 1 instead of being split at its
        ' commas.
        Assert.Equal("sono, endo, EKG", sheet.Cells(27, 1).Value)
        ClientController.Instance.Save()
        Assert.Equal("sono, endo, EKG", Saved("28"))
    End Sub

    <Fact>
    Public Sub HangulComesInAndGoesBackInCodePage949()
        Dim sheet = Shown("01=D:\진료자료")
        Assert.Equal("D:\진료자료", sheet.Cells(0, 1).Value)
        ClientController.Instance.Save()
        ' The trailing CRLF in the expected text checks that the line ends right after the value.
        Assert.Contains("01=D:\진료자료" & vbCrLf, IO.File.ReadAllText(file, Text.Encoding.GetEncoding(949)))
    End Sub

    <Fact>
    Public Sub AStoredZebraVendorGivesTheThreeFormsClearingACodeNotAmongThem()
        ' Code 7 is picked in the full list first; SetValue's last ComboSet then rebuilds it for Z.
        Dim sheet = Shown("125=Y,Z,7")
        ' Row 124 holds key 125. Column 3 is the code cell: it ends with the three Z items, and
        ' its value is cleared because 7 is not among them.
        Assert.Equal(3, CType(sheet.Cells(124, 3).CellType, ComboBoxCellType).Items.Length)
        Assert.Null(sheet.Cells(124, 3).Value)
    End Sub
End Class

''' <summary>
''' The password of Server Setup and the find dialog, on the real 환경설정 window.
''' </summary>
Public Class SetupFormRuleTests
    <Fact>
    Public Sub ServerSetupOpensOnlyForZmfflrLongerThan14()
        Dim form = OpenSetup()
        ' A business must be chosen before the password is accepted.
        form.cmbKwamok.Text = form.cmbKwamok.Items(0)
        Dim rows = Function(password As String)
                       form.txtSetupPassword.Text = password
                       Press(form.txtSetupPassword, Keys.Enter)
                       Return form.sprSetup.ActiveSheet.RowCount
                   End Function
        ' The password here is 14 characters long, so the sheet stays empty at 0 rows.
        Assert.Equal(0, rows("zmfflr12345678"))
        ' This password is 15 characters but upper case, so the check is case-sensitive and still
        ' gives 0 rows.
        Assert.Equal(0, rows("ZMFFLR123456789"))
        Assert.Equal(250, rows("zmfflr123456789"))
        form.Close()
    End Sub

    <Fact>
    Public Sub FindGoesDownAndUpIgnoringCaseAndStaysWithoutMatch()
        Dim form = OpenSetup()
        Dim sheet = form.sprSetup.ActiveSheet
        ' Searches start from the active cell, so beginning at row 0 makes the first downward
        ' match row 5.
        sheet.SetActiveCell(0, 0)
        ' F pressed on the spread opens frmSetupFind, and Single then fails unless exactly one is
        ' open.
        Press(form.sprSetup, Keys.F)
        Dim find = Application.OpenForms.OfType(Of frmSetupFind).Single()
        Dim found = Function(text As String, down As Boolean)
                        ' txtFind is looked up through nested containers with Find(…, True).
                        find.Controls.Find("txtFind", True)(0).Text = text
                        find.optFindD.Checked = down
                        ' RadioButton1 is always set opposite to optFindD, so exactly one
                        ' direction is chosen.
                        find.RadioButton1.Checked = Not down
                        find.btnFind.PerformClick()
                        Return sheet.ActiveRowIndex
                    End Function
        ' Each search starts from the row the last one left. Row 0 goes down to 5, then 6, then
        ' back up to 5; a miss stays on 5; the upward Hangul search reaches 0, and "[2024" leaves
        ' it on 0.
        Assert.Equal(5, found("ftp", True))
        Assert.Equal(6, found("ftp", True))
        Assert.Equal(5, found("ftp", False))
        Assert.Equal(5, found("no such label", True))
        Assert.Equal(0, found("데이터디렉", False))
        Assert.Equal(0, found("[2024", True))
        find.Close()
        form.Close()
    End Sub
End Class

''' <summary>
''' What goes through MariaDB: the setup rows of account 00 and the encrypted SuClient text.
''' </summary>
Public Class DbRuleTests
    ''' <summary>
    ''' The same filter serves DELETE and SELECT, so the test starts and ends with none of these
    ''' three rows.
    ''' </summary>
    Private Const Rows As String = "FROM cs2002.setup WHERE su_kwamok = '00' AND su_no IN ('000', '004', '011')"

    <Fact>
    Public Sub ServerRowsAreSuNoInThreeDigitsWithoutRow0WritingOnlyChangedRows()
        Sql("DELETE " & Rows)
        Sql("INSERT cs2002.setup VALUES ('00', '000', 'X'), ('00', '011', '100N')")
        Dim base = pelnodexVarSetup.BasePath
        ' The old BasePath is kept in base so it can be set back at the end.
        pelnodexVarSetup.BasePath = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "lorvoVanRules", "server")).FullName
        IO.File.WriteAllText(IO.Path.Combine(pelnodexVarSetup.BasePath, "SuClient.ini"), "[0002]" & vbCrLf & "02=127.0.0.1" & vbCrLf & "106=" & CpmServer(1) & vbCrLf)
        Dim spread As New FpSpread
        spread.Sheets.Add(New SheetView)
        MainController.Instance.Sheet = spread.Sheets(0)
        ServerController.Instance.Display()
        Dim sheet = spread.Sheets(0)
        ' su_no 000 holds X but is not shown on row 0, while su_no 011 appears on row 11.
        Assert.Null(sheet.Cells(0, 1).Value)
        Assert.Equal("100N", sheet.Cells(11, 1).Value)
        ' Row 0 and row 4 (locked, value "") must not be written, row 11 must.
        Sql("DELETE " & Rows)
        sheet.Cells(0, 1).Value = "X"
        sheet.Cells(11, 1).Value = "010Y"
        ServerController.Instance.Save()
        ' GROUP_CONCAT joins every surviving row as su_no=su_value, so a lone "011=010Y" shows
        ' that row 0 and locked row 4 were skipped.
        Assert.Equal("011=010Y", Sql("SELECT GROUP_CONCAT(su_no, '=', su_value) " & Rows))
        Sql("DELETE " & Rows)
        pelnodexVarSetup.BasePath = base
    End Sub

    <Fact>
    Public Sub EncryptedHangulWithAQuoteComesBackUnderItsColumnName()
        Const text As String = "[0002]" & vbCrLf & "01=D:\한빛's 자료"
        ' Encrypt's result is pasted straight into VALUES, so backslashes and quotes are first
        ' escaped for a MySQL string literal.
        Sql("REPLACE cpm.suclient VALUES ('RULES', 'PC', " & SuClientDownLoadViewModel.Encrypt(text.Replace("\", "\\").Replace("'", "\'")) & ", '1')")
        ' The outer query selects su_text from derived table t, so the Decrypt expression must
        ' name its column su_text.
        Assert.Equal(text, Sql("SELECT su_text FROM (SELECT " & SuClientDownLoadViewModel.Decrypt("su_text") & " FROM cpm.suclient WHERE su_yoyangkiho = 'RULES') t"))
        Sql("DELETE FROM cpm.suclient WHERE su_yoyangkiho = 'RULES'")
    End Sub
End Class

''' <summary>
''' The messages shown when the upload or FrmCsSetup finds nothing to work on.
''' </summary>
Public Class MessageRuleTests
    <Fact>
    Public Sub UploadWithoutSuClientIniSaysItsPathIsMissing()
        Dim ini = IO.Path.Combine(Folder, "SuClient.ini")
        ' The real file's bytes are kept and written back in Finally, even if the assertion fails.
        Dim kept = If(IO.File.Exists(ini), IO.File.ReadAllBytes(ini), Nothing)
        IO.File.Delete(ini)
        Try
            ' Answering presses OK on each message box and returns their texts, so exactly one
            ' message is expected.
            Dim shown = Answering(DialogResult.OK, Sub() SuClientServerUpload.SuClientSaveToServer("12345678"))
            Assert.Equal({"suClient파일 경로를 찾을 수 없습니다.!!"}, shown)
        Finally
            If kept IsNot Nothing Then IO.File.WriteAllBytes(ini, kept)
        End Try
    End Sub

    <Fact>
    Public Sub CsSetupForAnUnknownClinicOrComputerSaysSo()
        Dim form As New FrmCsSetup
        form.SetData("00000000", "NO-SUCH-PC")
        ' isRunning is private, so it is read through reflection.
        Dim running = GetType(FrmCsSetup).GetField("isRunning", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim shown = Answering(DialogResult.OK, Sub()
                                                    form.Show()
                                                    ' Loading goes on after Show, so the wait lasts
                                                    ' until all 250 rows exist and isRunning is False.
                                                    WaitFor(Function() form.sprSetup.ActiveSheet.RowCount = 250 AndAlso Not CBool(running.GetValue(form)))
                                                End Sub)
        Assert.Equal({"해당 요양기관 혹은 컴퓨터 정보가 존재하지 않습니다."}, shown)
        form.Close()
    End Sub
End Class
