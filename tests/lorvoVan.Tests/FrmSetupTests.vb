Imports System.IO
Imports System.IO.Compression
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>
''' The jobs of the 환경설정 window, as a person does them.
''' </summary>
Public Class FrmSetupTests
    ''' <summary>
    ''' Typed into txtSetupPassword to unlock the server, business and extra-menu views used below.
    ''' </summary>
    Private Const Password As String = "zmfflr123456789"

    ''' <summary>
    ''' Runs action while a timer does what a person does in the dialog form of type name.
    ''' </summary>
    Private Shared Sub InDialog(name As String, person As Action(Of Form), action As Action)
        ' The timer polls every 100 ms, because action, such as a form.Show that opens a modal
        ' dialog, keeps this thread busy until the dialog closes. Tick then runs inside that
        ' dialog's message loop.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' Matches on type name and visibility, so a form that exists
                                   ' but is not yet shown is left for a later tick.
                                   Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = name AndAlso x.Visible)
                                   If f Is Nothing Then Return
                                   ' Stopping first keeps a later tick from acting on the same
                                   ' dialog again while person runs or the dialog closes.
                                   t.Stop()
                                   person(f)
                               End Sub
            t.Start()
            ' Leaving the Using block disposes the timer once action returns, so a dialog that
            ' never appeared leaves nothing ticking.
            action()
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartAsksBasePathAndMakesTheServerCopyAClientOne()
        Dim server As String = Path.Combine(Path.GetTempPath(), "lorvoVan-server")
        Directory.CreateDirectory(server)
        ' The server copy has 05=3 and 106=3306, which the client copy must change.
        File.WriteAllText(Path.Combine(server, "SuClient.ini"), "[0002]" & vbCrLf & "02=127.0.0.1" & vbCrLf & "05=3" & vbCrLf & "106=3306" & vbCrLf)
        ' With both INI files gone, the form treats the start as a first one and asks for the base
        ' path.
        File.Delete(Path.Combine(Folder, "eSetup.ini"))
        File.Delete(Path.Combine(Folder, "SuClient.ini"))

        Dim form As New frmSetup
        ' frmBasePath is modal while Show runs, so the timer fills in the server folder and
        ' presses OK.
        InDialog("frmBasePath", Sub(f)
                                    f.Controls("txtBasePath").Text = server
                                    CType(f.Controls("btnOk"), Button).PerformClick()
                                End Sub, Sub() form.Show())

        Assert.Equal(server, Ini("talneTro", "BasePath", "eSetup.ini"))
        ' The copy is not verbatim: 05 goes from 3 to 4, 106 from 3306 to 3106, and 02 is kept as
        ' it was.
        Assert.Equal({"4", "3106", "127.0.0.1"}, {Ini("0002", "05"), Ini("0002", "106"), Ini("0002", "02")})
        Assert.Equal("Client Setup", form.sprSetup.ActiveSheet.SheetName)
        Assert.Equal("127.0.0.1", form.sprSetup.ActiveSheet.Cells(1, 1).Value)
        form.Close()
    End Sub

    <Fact>
    Public Sub ClientSetupSavesTheFileAndUploadsItForThisComputer()
        ' Removing earlier rows for the clinic means the Decrypted check can only pass on the
        ' upload made by this save.
        Sql("DELETE FROM cpm.suclient WHERE su_yoyangkiho = '12345678'")
        Dim form = OpenSetup("01=D:\data" & vbCrLf)
        Dim sheet As SheetView = form.sprSetup.ActiveSheet
        Assert.Equal("D:\data", sheet.Cells(0, 1).Value)

        sheet.Cells(0, 1).Value = "E:\새자료"
        ' Row 9 holds key 10. The checked box and the combo text become "Y,03,": Y for the check,
        ' 03 from the start of the combo text, then an empty last part.
        sheet.Cells(9, 1).Value = True
        sheet.Cells(9, 2).Value = "03.   별빛골A4폼지"
        ' Answering accepts the message the save shows with OK.
        Answering(DialogResult.OK, Sub() form.cmdSave.PerformClick())

        Assert.Equal({"E:\새자료", "Y,03,"}, {Ini("0002", "01"), Ini("0002", "10")})
        ' The upload is keyed by this computer's name, unlike the clinic-wide entry uploaded with
        ' an empty computer name in a later test.
        Assert.Contains("01=E:\새자료", Decrypted("12345678", My.Computer.Name))
        form.Close()
    End Sub

    <Fact>
    Public Sub ServerSetupShowsAndSavesAccount00()
        Sql("DELETE FROM cs2002.setup WHERE su_kwamok = '00'")
        ' The value M,Y,2 fills columns 1 to 3 of row 1: M and 2 show as their combo items, and Y
        ' shows as a checked box.
        Sql("INSERT cs2002.setup VALUES ('00', '001', 'M,Y,2')")
        Dim form = OpenSetup()
        form.cmbKwamok.Text = form.cmbKwamok.Items(0)
        form.txtSetupPassword.Text = Password
        ' Enter in the password box opens the view picked in cmbKwamok, whose first item is
        ' account 00.
        Press(form.txtSetupPassword, Keys.Enter)

        Dim sheet As SheetView = form.sprSetup.ActiveSheet
        Assert.Equal("Server Setup", sheet.SheetName)
        Assert.Equal({"M.   병원", True, "2.   서울특별시및 광역시구지역"}, {sheet.Cells(1, 1).Value, sheet.Cells(1, 2).Value, sheet.Cells(1, 3).Value})

        sheet.Cells(1, 2).Value = False
        form.cmdSave.PerformClick()
        ' Unchecking column 2 turns only the middle part from Y into N.
        Assert.Equal("M,N,2", Sql("SELECT su_value FROM cs2002.setup WHERE su_kwamok = '00' AND su_no = '001'"))
        form.Close()
    End Sub

    <Fact>
    Public Sub SaupShowsTheBusinessAndRegistersItsLogo()
        Sql("DELETE FROM cs2002.setup WHERE su_kwamok = '01' AND su_no = '039'")
        ' A 40 by 20 JPEG gives a size that can be compared after the logo has passed through the
        ' grid and the database.
        Dim logo As String = Path.Combine(Path.GetTempPath(), "logo.jpg")
        Using bmp As New Bitmap(40, 20)
            bmp.Save(logo, Imaging.ImageFormat.Jpeg)
        End Using
        Dim form = OpenSetup()
        form.optSaup.PerformClick()
        form.txtSetupPassword.Text = Password
        Press(form.txtSetupPassword, Keys.Enter)

        Dim sheet As SheetView = form.sprSetup.ActiveSheet
        ' The business option shows the third sheet, index 2.
        Assert.Same(form.sprSetup.Sheets(2), sheet)
        Assert.Equal(New Object() {"12345678", "한빛의원"}, {sheet.Cells(1, 1).Value, sheet.Cells(2, 1).Value})

        ' A right click on row 39, column 1 opens a file dialog. The timer types the logo path
        ' into its editable combo and presses Open.
        InDialog("DialogForm", Sub(f)
                                   Dim all = f.Controls.Cast(Of Control)
                                   all.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = logo
                                   all.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                               End Sub, Sub() Raise(form, "sprSetup_CellClick", form.sprSetup, New CellClickEventArgs(39, 1, MouseButtons.Right)))
        Assert.Equal(New Size(40, 20), CType(sheet.Cells(39, 1).Value, Image).Size)

        form.cmdSave.PerformClick()
        ' The logo is stored as Base64 text, so decoding and loading it must give back the same 40
        ' by 20 size.
        Dim stored = Convert.FromBase64String(CStr(Sql("SELECT su_value FROM cs2002.setup WHERE su_kwamok = '01' AND su_no = '039'")))
        Assert.Equal(New Size(40, 20), Image.FromStream(New MemoryStream(stored)).Size)
        form.Close()
    End Sub

    <Fact>
    Public Sub FInTheGridFindsTheNextRowDown()
        Dim form = OpenSetup()
        ' Starting at row 0, the search for "ip" must move down and stop on row 1.
        form.sprSetup.ActiveSheet.SetActiveCell(0, 0)
        Press(form.sprSetup, Keys.F)
        Dim find = Application.OpenForms.OfType(Of frmSetupFind).Single()
        find.Controls("txtFind").Text = "ip"
        find.btnFind.PerformClick()
        Assert.Equal(1, form.sprSetup.ActiveSheet.ActiveRowIndex)
        find.Close()
        form.Close()
    End Sub

    <Fact>
    Public Sub CancelClearsTheGridAndSaveOnAnEmptyGridSaysSo()
        Dim form = OpenSetup()
        ' The client sheet has 250 rows before Cancel and none after it.
        Assert.Equal(250, form.sprSetup.ActiveSheet.RowCount)
        form.cmdCancel.PerformClick()
        Assert.Equal(0, form.sprSetup.ActiveSheet.RowCount)
        ' Saving the emptied grid shows only the no-data message.
        Dim shown = Answering(DialogResult.OK, Sub() form.cmdSave.PerformClick())
        Assert.Equal({"데이타가 없습니다.!!!"}, shown)
        form.cmdExit.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub SaveSuClientToServerUploadsTheClinicsDefaultEntry()
        Sql("DELETE FROM cpm.suclient WHERE su_yoyangkiho = '12345678'")
        Dim form = OpenSetup("03=백업" & vbCrLf)
        ' Before the password the cmdCancel menu has two items, and the third item used below
        ' appears once it is unlocked.
        Assert.Equal(2, form.cmdCancel.ShowSubItems().Items.Count)
        form.txtSetupPassword.Text = Password
        Press(form.txtSetupPassword, Keys.Enter)

        Dim menu = form.cmdCancel.ShowSubItems()
        ' The third item asks Yes or No and names the clinic and its code; Answering replies Yes.
        Dim shown = Answering(DialogResult.Yes, Sub() menu.Items(2).PerformClick())
        Assert.Equal({"한빛의원(12345678)의 환경설정을 서버에 저장하시겠습니까?"}, shown)
        ' An empty computer name selects the clinic's default entry.
        Assert.Contains("03=백업", Decrypted("12345678", ""))
        form.Close()
    End Sub

    <Fact>
    Public Sub UpdateAndReinstallStartTheMakersPrograms()
        Dim log = Path.Combine(Folder, "pelnodexUpdate.log"), installLog = Path.Combine(Folder, "pelnodexInstall.log")
        File.Delete(log)
        File.Delete(installLog)
        ' The update and install programs sit in Folder, which becomes the working directory
        ' before the form opens.
        Environment.CurrentDirectory = Folder
        Dim form = OpenSetup()

        ' Item 0 starts the update and item 1 the installer. Each only appends a log line, so both
        ' logs prove each program started, and the update log ends with its A argument.
        form.cmdCancel.ShowSubItems().Items(0).PerformClick()
        form.cmdCancel.ShowSubItems().Items(1).PerformClick()
        WaitFor(Function() File.Exists(log) AndAlso File.Exists(installLog))
        Assert.EndsWith(" A", File.ReadAllText(log).TrimEnd())

        Dim installer = Path.Combine(Folder, "pelnodexInstall.exe")
        ' With the installer moved away, item 1 must report the missing file. Finally moves it
        ' back even when the assert fails.
        File.Move(installer, installer & ".away")
        Try
            Assert.Equal({"파일이 존재하지 않습니다."}, Answering(DialogResult.OK, Sub() form.cmdCancel.ShowSubItems().Items(1).PerformClick()))
        Finally
            File.Move(installer & ".away", installer)
        End Try
        form.Close()
    End Sub

    <Fact>
    Public Sub ShortcutUnpacksTheNewestMainProgramAndLinksIt()
        ' A few ASCII bytes are gzip-compressed, as eclickfiles stores them, so the unpacked file
        ' can be compared byte for byte.
        Dim program As Byte() = Text.Encoding.ASCII.GetBytes("pelnodexMain 2")
        Dim packed As New MemoryStream
        Using gz As New GZipStream(packed, CompressionMode.Compress)
            gz.Write(program, 0, program.Length)
        End Using
        Sql("DELETE FROM cpm.eclickfiles WHERE ef_filename = 'pelnodexMain.exe'")
        ' Only version 2 holds gzip data, so a byte-for-byte match shows the newest version was
        ' unpacked, not the old one.
        Sql("INSERT cpm.eclickfiles VALUES ('pelnodexMain.exe', '1', 'old', NOW(), '\\Main'), ('pelnodexMain.exe', '2', @p0, NOW(), '\\Main')", packed.ToArray())
        Dim link = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "talneTro.lnk")
        File.Delete(link)
        File.Delete(Path.Combine(Folder, "pelnodexMain.exe"))
        File.Delete(Path.Combine(Folder, "Main", "pelnodexMain.exe"))

        Dim form = OpenSetup()
        Assert.Equal({"바로가기가 생성되었습니다."}, Answering(DialogResult.OK, Sub() form.btnShortCut.PerformClick()))
        ' The ef_path \Main puts the program under Folder\Main, and the link's TargetPath must
        ' name that file.
        Dim target = Folder & "\Main\pelnodexMain.exe"
        Assert.Contains("TargetPath=" & target, File.ReadAllText(link))
        Assert.Equal(program, File.ReadAllBytes(target))

        ' With no ef_path the link names the unpacked file; a folder that can't be made is no success.
        Dim main = Path.Combine(Folder, "pelnodexMain.exe"), blocked = Path.Combine(Folder, "Blocked")
        ' Version 3, now the newest, has an empty ef_path.
        Sql("INSERT cpm.eclickfiles VALUES ('pelnodexMain.exe', '3', @p0, NOW(), '')", packed.ToArray())
        File.Delete(link) : File.Delete(main)
        Assert.Equal({"바로가기가 생성되었습니다."}, Answering(DialogResult.OK, Sub() form.btnShortCut.PerformClick()))
        Assert.Contains("TargetPath=" & Folder & "\pelnodexMain.exe", File.ReadAllText(link))
        Assert.Equal(program, File.ReadAllBytes(main))
        Sql("INSERT cpm.eclickfiles VALUES ('pelnodexMain.exe', '4', @p0, NOW(), '\\Blocked')", packed.ToArray())
        ' A plain file named Blocked takes the path where version 4's folder must be made.
        File.Delete(link) : File.Delete(main) : File.WriteAllText(blocked, "")
        Assert.NotEqual({"바로가기가 생성되었습니다."}, Answering(DialogResult.OK, Sub() form.btnShortCut.PerformClick()))
        ' When unpacking fails, no link may be left behind.
        Assert.False(File.Exists(link))
        File.Delete(blocked)
        form.Close()
    End Sub

    <Fact>
    Public Sub ClosingTheVendorComboRebuildsTheFormList()
        Dim form = OpenSetup("125=Y,O,2" & vbCrLf)
        Dim sheet As SheetView = form.sprSetup.ActiveSheet
        ' Row 124 holds key 125. With vendor O from Y,O,2, the form combo in column 3 offers 19
        ' items.
        Assert.Equal(19, CType(sheet.Cells(124, 3).CellType, CellType.ComboBoxCellType).Items.Length)

        sheet.Cells(124, 2).Value = "Z.   Zebra"
        ' ComboCloseUp is raised directly. The list is rebuilt for vendor Z with 3 items, and the
        ' stored form 2 stays selected as its item.
        Raise(form, "sprSetup_ComboCloseUp", form.sprSetup, New EditorNotifyEventArgs(124, 2))
        Assert.Equal(3, CType(sheet.Cells(124, 3).CellType, CellType.ComboBoxCellType).Items.Length)
        Assert.Equal("2.   한빛", sheet.Cells(124, 3).Value)
        form.Close()
    End Sub

    <Fact>
    Public Sub TipsShowTheTagOfColumn0Rows()
        Dim form = OpenSetup()
        ' Row 9 of column 0 has a tip, row 0 of column 0 gives none, and row 9 of column 1 is
        ' outside column 0.
        Dim tagged As New TextTipFetchEventArgs(9, 0), plain As New TextTipFetchEventArgs(0, 0), other As New TextTipFetchEventArgs(9, 1)
        For Each e In {tagged, plain, other}
            Raise(form, "sprSetup_TextTipFetch", form.sprSetup, e)
        Next
        Assert.Equal({True, False, False}, {tagged.ShowTip, plain.ShowTip, other.ShowTip})
        ' The tip text begins with the cell's Tag.
        Assert.StartsWith(form.sprSetup.ActiveSheet.Cells(9, 0).Tag, tagged.TipText)
        form.Close()
    End Sub
End Class
