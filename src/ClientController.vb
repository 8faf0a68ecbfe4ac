''' <summary>
''' 클라이언트 설정 관리 클래스.
''' SheetViewClass와 ISetup 인터페이스를 통합하여 설정 파일 경로 설정 시 디렉터리 존재 확인을 포함합니다.
''' </summary>
Public Class ClientController
    Inherits SheetViewClass
    Implements ISetup

    ' 싱글턴 인스턴스 변수
    Private Shared _instance As ClientController

    ' 설정 파일 경로 변수
    Private filePath As String

    ' 싱글턴 인스턴스에 접근하기 위한 프로퍼티
    Public Shared ReadOnly Property Instance As ClientController
        Get
            ' Created lazily on first access, and every later access returns that same object. So
            ' the path given to SetSetupFilePath and the two separate flags stay in effect for
            ' every Display, SetValue and Save call made through Instance.
            If _instance Is Nothing Then
                _instance = New ClientController()
            End If
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' When False, Display ends by calling SetValue, which fills the grid from the INI file. When
    ''' True, the grid is built without values and loading is left to the caller.
    ''' </summary>
    Public separateTheDisplay As Boolean = False
    ''' <summary>
    ''' When False, Save calls the server upload routine once every key has been written. When True,
    ''' Save only writes the local INI file.
    ''' </summary>
    Public separateTheServerSave As Boolean = False

    ''' <summary>
    ''' 설정 파일 경로를 설정하는 메서드.
    ''' 지정한 파일의 디렉터리가 존재하지 않으면 생성합니다.
    ''' </summary>
    ''' <param name="filePath">설정 파일 경로</param>
    Public Sub SetSetupFilePath(filePath As String)
        ' 설정 파일의 디렉터리를 추출합니다.
        Try
            ' For "C:\cfg\client.ini" this yields "C:\cfg", and DirectoryInfo.Create also builds
            ' any missing parent folders. For a bare name such as "client.ini" GetDirectoryName
            ' returns an empty string, DirectoryInfo rejects it, and the empty Catch below absorbs
            ' the exception.
            Dim fileDirect As String = System.IO.Path.GetDirectoryName(filePath)

            ' 디렉터리가 존재하지 않으면 생성합니다.
            Dim di As New System.IO.DirectoryInfo(fileDirect)
            ' Any exception in this block is ignored and the path is stored anyway. If the folder
            ' cannot be made, GetPrivateProfileString returns its empty default for every key, and
            ' WritePrivateProfileString returns 0, which makes Save return False.
            If Not di.Exists Then
                ' 디렉터리 생성
                di.Create()
            End If
        Catch

        End Try

        ' 설정 파일 경로 저장
        Me.filePath = filePath
    End Sub

    ''' <summary>
    ''' 시트뷰에 클라이언트 설정 항목들을 추가하는 메서드.
    ''' 이 메서드는 각 설정 항목에 대해 텍스트 박스, 체크 박스, 콤보 박스 등을 추가합니다.
    ''' </summary>
    Public Function Display() As Boolean Implements ISetup.Display
        ' 시트뷰 초기화
        Sheet.RowCount = 0
        ' The reset to zero rows just above drops every cell and cell type left by an earlier
        ' call. That lets Display run again, for example after Save has emptied the sheet, and
        ' rebuild from scratch.
        Sheet.SheetName = "Client Setup"
        ' Fourteen columns (0–13) fit the widest row, row 21, which places controls up to column
        ' 13. The 250 rows leave room past row 155, the last row built, but Save and SetValue only
        ' touch rows 0–199.
        Sheet.ColumnCount = 14
        Sheet.RowCount = 250

        ' 시트 스킨 설정
        Sheet.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.AppWorkspace, System.Drawing.Color.White, System.Drawing.Color.Black, System.Drawing.Color.FromArgb(CType(62, Integer), CType(187, Integer), CType(118, Integer)), FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.MediumSeaGreen, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(61, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(156, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(235, Byte), Integer)), False, False, False, True, True, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", Nothing)

        ' 시트 초기 설정
        DisplayChogiSetting()

        ' Column 0 holds each setting's caption. It is frozen so the caption stays visible while
        ' the wide rows are scrolled sideways.
        Sheet.Columns(0).Label = "명 칭"
        Sheet.FrozenColumnCount = 1
        ' The header cell at column 1 spans columns 1–6 under one caption. The header cell at
        ' column 7 gets a span equal to the column count, so it covers everything from column 7
        ' onward.
        Sheet.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 6
        Sheet.Columns(1).Label = "내 용"
        Sheet.ColumnHeader.Cells.Get(0, 7).ColumnSpan = Sheet.ColumnCount
        Sheet.Columns(7).Label = " "

        ' 데이터 환경설정
        Sheet.Cells.Get(0, 0).Value = "데이터디렉토리(절대경로)"
        ' Each setting occupies one row: its caption in column 0 and its inputs from column 1. Row
        ' r is read and written as INI key r+1 in section "0002" (row 0 → "01", row 27 → "28").
        ' Inserting, removing or reordering rows therefore shifts every later key and misreads
        ' files that already exist.
        Me.AddSpan(0, 1, False, 1)

        Sheet.Cells.Get(1, 0).Value = "데이터베이스 IP"
        Me.AddSpan(1, 1, False, 1)


        Sheet.Cells.Get(2, 0).Value = "백업자료디렉토리(절대경로)"
        Me.AddSpan(2, 1, False, 1)


        Sheet.Cells.Get(3, 0).Value = "기본 데이터베이스 이름(cs2002)"
        Me.AddSpan(3, 1, False, 1)


        Sheet.Cells.Get(4, 0).Value = "데이터베이스종류(1.Access,2.Ms-Sql,3.MySql,4.MariaDB)"
        ' Each combo in this method receives two arrays: item texts of the form "code.   text" and
        ' the bare codes in the same order, so "2.   ..." pairs with "2". After the single combo
        ' at column 1, the span starts at column 2.
        ComboBoxCellADD(4, 1, New String() {"1.   Access", "2.   Ms-Sql", "3.   MySql", "4.   MariaDB"}, New String() {"1", "2", "3", "4"}, 0)
        Me.AddSpan(4, 2, True, 1)


        ' 음성파일 환경설정
        Sheet.Cells.Get(5, 0).Value = "★FTP 서버 IP"
        ' Rows 5, 6, 7, 85, 102, 108 and 111 pass "*" to TextBoxCellADD, while the other text
        ' cells in this method pass an empty string. On these rows the span also starts at column
        ' 1.
        Me.TextBoxCellADD(5, 1, False, False, "*", 1)
        Me.AddSpan(5, 1, False, 1)


        Sheet.Cells.Get(6, 0).Value = "★FTP서버 접속 ID"
        Me.TextBoxCellADD(6, 1, False, False, "*", 1)
        Me.AddSpan(6, 1, False, 1)


        Sheet.Cells.Get(7, 0).Value = "★FTP서버 접속 PassWord"
        Me.TextBoxCellADD(7, 1, False, False, "*", 1)
        Me.AddSpan(7, 1, False, 1)


        Sheet.Cells.Get(8, 0).Value = "공유폴더(업그레이드서버-절대경로)"
        Me.AddSpan(8, 1, False, 1)


        Sheet.Cells.Get(9, 0).Value = "진료기록부 출력 프린터" + vbCrLf +
                                   "    1. 출력여부 → Y" + vbCrLf +
                                   "    2. 양식구분 → 01" + vbCrLf +
                                   "    3. 프린터 경로"
        ' The Tag keeps a legend of form codes next to the caption. It is not part of the cell's
        ' Value, so it is neither shown nor saved with the row.
        Sheet.Cells.Get(9, 0).Tag = vbCrLf +
                                 " *01:해맑음,가람       *05:다온A4폼지" + vbCrLf +
                                 " *02:서해A4무폼        *06:남강Direct" + vbCrLf +
                                 " *03:별빛골A4폼지      *07:온누리B5폼지" + vbCrLf +
                                 " *04:푸른솔(시간)Direct "

        ' Column 1 toggles output and column 2 picks the form code ("00"–"07"). The span starts at
        ' column 4, which leaves column 3 as a plain cell for the printer path, the third item in
        ' the caption.
        Me.CheckBoxCellADD(9, 1, "출력")
        Me.ComboBoxCellADD(9, 2, New String() {"00.   Self차트출력", "01.   해맑음,가람", "02.   서해A4무폼", "03.   별빛골A4폼지", "04.   푸른솔(시간)Direct", "05.   다온A4폼지", "06.   남강Direct", "07.   온누리B5폼지"}, New String() {"00", "01", "02", "03", "04", "05", "06", "07"}, 140)
        Me.AddSpan(9, 4, True, 1)

        Sheet.Cells.Get(10, 0).Value = "외래영수증" + vbCrLf +
                                    "    1. 출력여부 → Y" + vbCrLf +
                                    "    2. 폼지     → 1" + vbCrLf +
                                    "    3. 매수     → 1" + vbCrLf +
                                    "    4. 프린터 경로"
        Sheet.Cells.Get(10, 0).Tag = " " + vbCrLf +
                                  " 1:무폼         A:현금영수증프린터   G:영수증폼지(2012)" + vbCrLf +
                                  " 2:도트         B:신(2005)무폼       H:영수증무폼(2017)" + vbCrLf +
                                  " 3:롤프린터     C:신(2005)도트       I:영수증폼지(2017)" + vbCrLf +
                                  " 4/7:구무폼     D:신(2005)롤프린터   J:영수증무폼(2019)" + vbCrLf +
                                  " 5/8:구도트     E:신(2006)도트       K:영수증폼지(2019)" + vbCrLf +
                                  " 6:늘봄         F:카드전표프린터" + vbCrLf +
                                  " 9:구롤프린터  "

        ' Rows 10 and 11 share one 22-item list with codes 1–9 and A–M. Columns 3 and 4 stay plain
        ' for the copy count and printer path named in the caption, and the span starts at column
        ' 5.
        Me.CheckBoxCellADD(10, 1, "출력")
        Me.ComboBoxCellADD(10, 2, New String() {"1.   무폼", "2.   도트", "3.   롤프린터", "4.   구무폼", "5.   구도트", "6.   늘봄", "7.   구무폼", "8.   구도트", "9.   구롤프린터", "A.   현금영수증프린터", "B.   신(2005)무폼", "C.   신(2005)도트", "D.   신(2005)롤프린터", "E.   신(2006)도트", "F.   카드전표프린터", "G.   영수증폼지(2012)", "H.   무폼(2017)", "I.   영수증폼지(2017)", "J.   영수증무폼(2019)", "K.   영수증폼지(2019)", "L.   영수증무폼(2024)", "M.   영수증폼지(2024)"}, New String() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M"}, 150)
        Me.AddSpan(10, 5, True, 1)


        Sheet.Cells.Get(11, 0).Value = "입원영수증" + vbCrLf +
                                    "    1. 출력여부 → Y" + vbCrLf +
                                    "    2. 폼지     → 1" + vbCrLf +
                                    "    3. 매수     → 1" + vbCrLf +
                                    "    4. 프린터 경로"
        Sheet.Cells.Get(11, 0).Tag = " " + vbCrLf +
                                  " 1:무폼         A:현금영수증프린터   G:영수증폼지(2012)" + vbCrLf +
                                  " 2:도트         B:신(2005)무폼       H:영수증무폼(2017) " + vbCrLf +
                                  " 3:롤프린터     C:신(2005)도트       I:영수증폼지(2017) " + vbCrLf +
                                  " 4/7:구무폼     D:신(2005)롤프린터   J:영수증무폼(2019) " + vbCrLf +
                                  " 5/8:구도트     E:신(2006)도트       K:영수증폼지(2019)" + vbCrLf +
                                  " 6:늘봄         F:카드전표프린터 " + vbCrLf +
                                  " 9:구롤프린터 "

        Me.CheckBoxCellADD(11, 1, "출력")
        Me.ComboBoxCellADD(11, 2, New String() {"1.   무폼", "2.   도트", "3.   롤프린터", "4.   구무폼", "5.   구도트", "6.   늘봄", "7.   구무폼", "8.   구도트", "9.   구롤프린터", "A.   현금영수증프린터", "B.   신(2005)무폼", "C.   신(2005)도트", "D.   신(2005)롤프린터", "E.   신(2006)도트", "F.   카드전표프린터", "G.   영수증폼지(2012)", "H.   무폼(2017)", "I.   영수증폼지(2017)", "J.   영수증무폼(2019)", "K.   영수증폼지(2019)", "L.   영수증무폼(2024)", "M.   영수증폼지(2024)"}, New String() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M"}, 150)
        Me.AddSpan(11, 5, True, 1)
        ' Row 11 also gets an explicit eight-column span from column 5 (columns 5–12), and that
        ' cell is locked, so it cannot be edited.
        Sheet.Cells.Get(11, 5).ColumnSpan = 8
        Sheet.Cells.Get(11, 5).Locked = True

        Sheet.Cells.Get(12, 0).Value = "원외처방전 출력" + vbCrLf + "    1. 프린터 경로"
        Me.AddSpan(12, 1, False, 1)

        Sheet.Cells.Get(13, 0).Value = "화상카메라사용여부"
        Me.CheckBoxCellADD(13, 1, "화상카메라")
        Me.AddSpan(13, 2, True, 1)

        Sheet.Cells.Get(14, 0).Value = "사진저장디렉토리" + vbCrLf + "    1. 절대경로"
        Me.AddSpan(14, 1, False, 1)

        Sheet.Cells.Get(15, 0).Value = "진료내역(처방내역) 세부내용 보기"
        Me.CheckBoxCellADD(15, 1, "보기")
        Me.AddSpan(15, 2, True, 1)

        ' The leading star in some captions is text only; nothing in this class reads it.
        Sheet.Cells.Get(16, 0).Value = "★한방외래영수증" + vbCrLf +
                                    "    1. 출력여부 → Y" + vbCrLf +
                                    "    2. 폼지     → 1" + vbCrLf +
                                    "    3. 매수     → 1" + vbCrLf +
                                    "    4. 프린터 경로"
        Sheet.Cells.Get(16, 0).Tag = " " + vbCrLf +
                                  " 1:무폼" + vbCrLf +
                                  " 2:무폼(2017) " + vbCrLf +
                                  " 3:무폼(2019)"

        Me.CheckBoxCellADD(16, 1, "출력")
        Me.ComboBoxCellADD(16, 2, New String() {"1.   A4무폼", "2.   무폼(2017)", "3.   무폼(2019)", "4.   무폼(2024)"}, New String() {"1", "2", "3", "4"}, 0)
        Me.AddSpan(16, 5, True, 1)


        Sheet.Cells.Get(17, 0).Value = "★한방입원영수증" + vbCrLf +
                                    "    1. 출력여부  → Y" + vbCrLf +
                                    "    2. 폼지      → 1" + vbCrLf +
                                    "    3. 매수      → 1" + vbCrLf +
                                    "    4. 프린터 경로"
        Sheet.Cells.Get(17, 0).Tag = " " + vbCrLf +
                                  " 1:무폼" + vbCrLf +
                                  " 2:무폼(2017) " + vbCrLf +
                                  " 3:무폼(2019)"

        Me.CheckBoxCellADD(17, 1, "출력")
        Me.ComboBoxCellADD(17, 2, New String() {"1.   A4무폼", "2.   무폼(2017)", "3.   무폼(2019)", "4.   무폼(2024)"}, New String() {"1", "2", "3", "4"}, 0)
        Me.AddSpan(17, 5, True, 1)


        Sheet.Cells.Get(18, 0).Value = "진료내역 표시여부" + vbCrLf +
                                    "    1. 항목별표시여부 → Y" + vbCrLf +
                                    "    2. 중복체크여부   → Y" + vbCrLf +
                                    "    3. 타과오더중복체크여부  → N"
        ' The three checkboxes in columns 1–3 line up with the three numbered items in the
        ' caption. The span begins at column 4.
        Me.CheckBoxCellADD(18, 1, "항목별 표시")
        Me.CheckBoxCellADD(18, 2, "중복 체크")
        Me.CheckBoxCellADD(18, 3, "중복 체크")
        Me.AddSpan(18, 4, False, 1)


        Sheet.Cells.Get(19, 0).Value = "기본차트 이미지" + vbCrLf +
                                    "    1. 안구.jpg(bmp)"
        Me.AddSpan(19, 1, False, 1)

        Sheet.Cells.Get(20, 0).Value = "차트저장 디렉토리" + vbCrLf +
                                    "    1. 절대경로"
        Me.AddSpan(20, 1, False, 1)


        ' The &= operator appends the caption to whatever the cell already holds at this point,
        ' rather than replacing it.
        Sheet.Cells.Get(21, 0).Value &= "원내처방" + vbCrLf +
                                     "    1. 전체출력 : Y → Y" + vbCrLf +
                                     "       입원만 출력 : 1" + vbCrLf +
                                     "       외래만 출력 : 2" + vbCrLf +
                                     "    2. 투약      → Y" + vbCrLf +
                                     "    3. 주사      → Y" + vbCrLf +
                                     "    4.  PT       → Y" + vbCrLf +
                                     "    5. 처치      → Y" + vbCrLf +
                                     "    6. 검사      → Y" + vbCrLf +
                                     "    7. 방사선    → Y" + vbCrLf +
                                     "    8. 예방접종  → Y" + vbCrLf +
                                     "    9. 기타      → Y" + vbCrLf +
                                     "    10. 증상     → Y" + vbCrLf +
                                     "    11. 상병     → Y" + vbCrLf +
                                     "    12. 출력방법 → 1 " + vbCrLf +
                                     "      ㄴ( 1:Direct, 2:USB-SEWOO, 3:USB-BIXOLON, 4:Direct(SEWOO), 5:BIXOLON(104mm), " + vbCrLf +
                                     "          6:BIXOLON(104mm-코드사용) " + vbCrLf +
                                     "    13. 내역 없을 시 출력 안 함 → Y"
        ' The row height is fitted before the controls are added, to suit the long multi-line
        ' caption. The height is then set to 56 once all thirteen controls are placed.
        Me.RowHeightFit(21)

        ' Row 21 uses all 14 columns, so it has no span. Column 1 takes N, Y, 1 or 2 (none, all,
        ' inpatient only, outpatient only). Columns 2–11 are checkboxes for the ten item kinds,
        ' column 12 holds the output-method combo, and column 13 the skip-if-empty checkbox.
        Me.ComboBoxCellADD(21, 1, New String() {"N.   사용안함", "Y.   전체출력", "1.   입원만 출력", "2.   외래만 출력"}, New String() {"N", "Y", "1", "2"}, 300)
        Me.CheckBoxCellADD(21, 2, "투약")
        Me.CheckBoxCellADD(21, 3, "주사")
        Me.CheckBoxCellADD(21, 4, "PT")
        Me.CheckBoxCellADD(21, 5, "처치")
        Me.CheckBoxCellADD(21, 6, "검사")
        Me.CheckBoxCellADD(21, 7, "방사선")
        Me.CheckBoxCellADD(21, 8, "예방접종")
        Me.CheckBoxCellADD(21, 9, "기타")
        Me.CheckBoxCellADD(21, 10, "증상")
        Me.CheckBoxCellADD(21, 11, "상병")
        Me.ComboBoxCellADD(21, 12, New String() {"1.   Direct", "2.   USB-SEWOO", "3.   USB-BIXOLON", "4.   Direct(SEWOO)", "5.   BIXOLON(104mm)", "6.   BIXOLON(104mm-코드사용)"}, New String() {"1", "2", "3", "4", "5", "6"}, 130)
        Me.CheckBoxCellADD(21, 13, "출력안함")
        Sheet.Rows(21).Height = 56


        Sheet.Cells.Get(22, 0).Value = "원내처방출력" + vbCrLf + "    1. 프린터 경로(포트명)"
        Me.AddSpan(22, 1, False, 1)


        Sheet.Cells.Get(23, 0).Value = "진료실별 약수가,상병,묶음 사용여부" + vbCrLf + "    1. 약수가 → N" + vbCrLf + "    2. 상병   → Y" + vbCrLf + "    3. 묶음   → Y"
        ' The three checkboxes in columns 1–3 hold the drug-price, diagnosis and bundle flags in
        ' caption order. The span starts at column 4.
        Me.CheckBoxCellADD(23, 1, "약수가")
        Me.CheckBoxCellADD(23, 2, "상병")
        Me.CheckBoxCellADD(23, 3, "묶음")
        Me.AddSpan(23, 4, True, 1)


        Sheet.Cells.Get(24, 0).Value = "캡쳐 사용여부,이미지종류(1.JPG,2.BMP)" + vbCrLf + "    1. 사용여부   → Y" + vbCrLf + "    2. 이미지종류 → 1"
        Me.CheckBoxCellADD(24, 1, "캡쳐")
        ' Image type code 1 or 2 (JPG or BMP) goes in column 2, beside the capture on/off checkbox
        ' in column 1.
        Me.ComboBoxCellADD(24, 2, New String() {"1.   JPG", "2.   BMP"}, New String() {"1", "2"}, 0)
        Me.AddSpan(24, 3, True, 1)


        ' Column 1 is a plain cell for the port number as a bare digit, per the caption: COM1 → 1,
        ' COM2 → 2.
        Sheet.Cells.Get(25, 0).Value = "풋스위치" + vbCrLf + "    1. COM Port 번호(COM1:1, COM2:2...)"
        Me.AddSpan(25, 1, False, 1)


        Sheet.Cells.Get(26, 0).Value = "캡쳐자료저장 디렉토리" + vbCrLf + "    1. 절대경로"
        Me.AddSpan(26, 1, False, 1)


        ' This row's value is a comma-separated list meant for one cell. SetValue therefore keeps
        ' key "28" whole instead of splitting it.
        Sheet.Cells.Get(27, 0).Value = "캡쳐종류(최대 5종류) → sono, 내시경, EKG"
        Me.AddSpan(27, 1, False, 1)

        Sheet.Cells.Get(28, 0).Value = "이미지경로" + vbCrLf + "    1. 절대경로"
        Me.AddSpan(28, 1, False, 1)


        Sheet.Cells.Get(29, 0).Value = "★진료비내역서출력" + vbCrLf + "    1. 프린터 경로 " + vbCrLf + "    2. 포트명(프린터 경로가 도트인 경우 포트명)"
        ' A combo sits at column 1 and column 2 stays plain. The span starts at column 3.
        Me.ComboBoxCellADD(29, 1, New String() {"1.   레이져", "2.   도트"}, New String() {"1", "2"}, 0)
        Me.AddSpan(29, 3, True, 1)


        Sheet.Cells.Get(30, 0).Value = "★환자바코드출력" + vbCrLf +
                                    "    1. 사용여부" + vbCrLf +
                                    "    2. 용지구분" + vbCrLf +
                                    "    3. 프린터경로" + vbCrLf +
                                    "    4. 매수" + vbCrLf +
                                    "    5. 접수시 출력 여부" + vbCrLf +
                                    "    6. 매수문의 메시지박스 생성여부(기본이 매수를 묻는 형태)"

        ' The cells follow the caption's six items: checkbox at 1, paper combo at 2, plain cells 3
        ' and 4 for printer path and count, and checkboxes at 5 and 6. The span starts at column
        ' 7.
        Me.CheckBoxCellADD(30, 1, "사용")
        Me.ComboBoxCellADD(30, 2, New String() {"1.   50x25(TSC)", "2.   60x40(TSC)", "3.   TSC Custom"}, New String() {"1", "2", "3"}, 0)
        Me.CheckBoxCellADD(30, 5, "접수시 출력")
        Me.CheckBoxCellADD(30, 6, " 메시지" + vbCrLf + "안띄우기")
        Me.AddSpan(30, 7, True, 1)

        ' Cells(r, c) reaches the same cell as Cells.Get(r, c). Both combos offer code 0, which
        ' defers to the server setting, or 1 and 2 for old and new rooms.
        Sheet.Cells(31, 0).Value = "★진료실 (구/신) 선택, 한방진료실 (구/신) 선택"
        Me.ComboBoxCellADD(31, 1, New String() {"0.   서버설정", "1.   (구)진료실", "2.   (신)진료실"}, New String() {"0", "1", "2"}, 0)
        Me.ComboBoxCellADD(31, 2, New String() {"0.   서버설정", "1.   (구)진료실", "2.   (신)진료실"}, New String() {"0", "1", "2"}, 0)
        Me.AddSpan(31, 3, True, 1)


        Sheet.Cells.Get(32, 0).Value = "약국조제기 파일 저장 " & vbCrLf & "    1. 절대경로"
        Me.AddSpan(32, 1, False, 1)

        Sheet.Cells.Get(33, 0).Value = "음성호출컴퓨터여부"
        Me.CheckBoxCellADD(33, 1, "음성호출")
        Me.AddSpan(33, 2, True, 1)


        Sheet.Cells.Get(34, 0).Value = "한방진료기록부 출력 프린터" + vbCrLf +
                                    "    1. 출력여부 → Y" + vbCrLf +
                                    "    2. 양식구분 → 01" + vbCrLf +
                                    "    3.프린터 경로"
        Sheet.Cells.Get(34, 0).Tag = " " + vbCrLf +
                                  " *01:해맑음,가람       *05:다온A4폼지" + vbCrLf +
                                  " *02:서해A4무폼        *06:남강Direct" + vbCrLf +
                                  " *03:별빛골A4폼지      *07:온누리B5폼지" + vbCrLf +
                                  " *04:푸른솔(시간)Direct  "

        Me.CheckBoxCellADD(34, 1, "출력")
        ' Unlike row 9's list, this one has no "00" entry, so its codes run "01"–"07".
        Me.ComboBoxCellADD(34, 2, New String() {"01.   해맑음,가람", "02.   서해A4무폼", "03.   별빛골A4폼지", "04.   푸른솔(시간)Direct", "05.   다온A4폼지", "06.   남강Direct", "07.   온누리B5폼지"}, New String() {"01", "02", "03", "04", "05", "06", "07"}, 140)
        Me.AddSpan(34, 4, True, 1)


        '        1. 서버여부(Y/N)
        '        2. 서버저장여부(Y/N)
        '        3. 전광판 서버저장경로 → Y
        '           Ex) \\server\대기자\
        Sheet.Cells.Get(35, 0).Value = "★전광판 인터페이스" + vbCrLf +
                                    "    1. 서버여부(Y/N)" + vbCrLf +
                                    "    2. 서버저장여부(Y/N)" + vbCrLf +
                                    "    3. 전광판 서버저장경로 → Y" + vbCrLf +
                                    "       Ex) \\server\대기자\"
        ' Columns 1 and 2 are checkboxes, and column 3 stays plain for the server save path shown
        ' as an example in the caption. The span starts at column 4.
        Me.CheckBoxCellADD(35, 1, "서버")
        Me.CheckBoxCellADD(35, 2, "서버저장")
        Me.AddSpan(35, 4, True, 1)


        '              0-최신버전   7-IE7   8-IE8   8-IE8   10-IE10
        Sheet.Cells(36, 0).Value = "★ 웹브라우저 버전 지정" + vbCrLf +
                                "    0-최신버전   7-IE7   8-IE8   8-IE8   10-IE10"
        ' Codes here can be two characters long ("10"). This differs from the single-character
        ' codes that ComboSet relies on for row 124.
        Me.ComboBoxCellADD(36, 1, New String() {"0.   최신버전", "7.  IE7", "8.   IE8", "9.   IE9", "10.  IE10"}, New String() {"0", "7", "8", "9", "10"}, 250)
        Me.AddSpan(36, 2, True, 1)


        Sheet.Cells.Get(37, 0).Value = "진료실 처방전출력" + vbCrLf +
                                    "    1. 수납처리 여부                      → Y" + vbCrLf +
                                    "    2. 진료실 저장시 처방전 바로출력 여부 → Y"

        ' The two checkboxes hold the payment-processing and print-on-save flags in caption order.
        ' The span starts at column 3.
        Me.CheckBoxCellADD(37, 1, "수납처리")
        Me.CheckBoxCellADD(37, 2, "출력")
        Me.AddSpan(37, 3, True, 1)


        Sheet.Cells.Get(38, 0).Value = "약국향정처방전 출력" + vbCrLf +
                                    "    1. 출력여부 → Y" + vbCrLf +
                                    "    2. 양식     → 1" + vbCrLf +
                                    "    3. 매수     → 1" + vbCrLf +
                                    "    4. 프린터 경로" + vbCrLf +
                                    "    5. 출력여부(입원/외래)"
        Sheet.Cells.Get(38, 0).Tag = vbCrLf + " 1-A41장당2건출력" +
                                vbCrLf + " 2-A41장당3건출력" +
                                vbCrLf + " 3-A41장당2건,병동에서주사제만,액팅시간별로 출력"

        Me.CheckBoxCellADD(38, 1, "출력")
        ' Checkbox at 1 and form combo at 2, with plain cells 3 and 4 for count and printer path.
        ' The scope combo sits at column 5 (0 all, 1 inpatient, 2 outpatient), and the span starts
        ' at 6.
        Me.ComboBoxCellADD(38, 2, New String() {"1.   A4 1장당 2건 출력", "2.   A4 1장당 3건 출력", "3.   A4 1장당 2건, 병동에서 주사제만, 액팅 시간별로 출력", "4.   레이져(환자별 출력)"}, New String() {"1", "2", "3", "4"}, 330)
        Me.ComboBoxCellADD(38, 5, New String() {"0.   전체", "1.   입원", "2.   외래"}, New String() {"0", "1", "2"}, 130)
        Me.AddSpan(38, 6, True, 1)


        Sheet.Cells.Get(39, 0).Value = "지원실출력물매수" + vbCrLf +
                                    "    1. 약국" + vbCrLf +
                                    "    2. 주사" + vbCrLf +
                                    "    3. 검사" + vbCrLf +
                                    "    4. 물리" + vbCrLf +
                                    "    5. 방사선"

        ' Row 39 has no typed cells. Columns 1–5 stay plain for the five per-room copy counts
        ' listed in the caption, and the span starts at column 6.
        Me.AddSpan(39, 6, True, 1)


        Sheet.Cells.Get(40, 0).Value = "약국 출력" + vbCrLf +
                                    "    1. 출력여부 → Y" + vbCrLf +
                                    "    2. 양식     → 1" + vbCrLf +
                                    "    3. 프린터 경로" + vbCrLf +
                                    "    4. 출력여부(입원/외래)"
        Sheet.Cells.Get(40, 0).Tag = vbCrLf +
                                  " 1,2,3,4,6,A-도트,5-레이져(처방전1장당 25개 약출력)" + vbCrLf +
                                  " 8-레이져(처방전1장당 17개 약출력)" + vbCrLf +
                                  " B-Bixolon(진료과명)" + vbCrLf +
                                  " C-Bixolon(진료실명)" + vbCrLf +
                                  " D-B양식약사X" + vbCrLf +
                                  " E-C양식약사X" + vbCrLf +
                                  " F-Bixolon(진료과명,출력일시)"

        Me.CheckBoxCellADD(40, 1, "출력")
        ' The codes skip 7, so list position and code part ways after "6": the seventh item
        ' carries code "8".
        Me.ComboBoxCellADD(40, 2, New String() {"1.   도트", "2.   도트", "3.   도트", "4.   도트", "5.   레이져(처방전 1장당 25개 약출력)", "6.   도트", "8.   레이져(처방전 1장당 18개 약출력)", "9.   레이져(처방전 1장당 25개 약출력, 의사서명란 추가)", "A.   도트", "B.   Bixolon(진료과명)", "C.   Bixolon(진료실명)", "D.   B양식(약사X)", "E.   C양식(약사X)", "F.   Bixolon(진료과명,출력일시)", "G.   레이져(환자별 출력)", "H.   레이져(A5 사이즈)", "I.   레이져(처방전 A5 1장당 18개 약출력)"}, New String() {"1", "2", "3", "4", "5", "6", "8", "9", "A", "B", "C", "D", "E", "F", "G", "H", "I"}, 330)
        ' This scope combo sits at column 4 rather than 5 because the row has no copy-count
        ' column; the printer path takes column 3.
        Me.ComboBoxCellADD(40, 4, New String() {"0.   전체", "1.   입원", "2.   외래"}, New String() {"0", "1", "2"}, 130)
        Me.AddSpan(40, 5, True, 1)


        Sheet.Cells.Get(41, 0).Value = "주사실 " + vbCrLf +
                                    "    1. 출력여부 → Y" + vbCrLf +
                                    "    2. 양식     → 1" + vbCrLf +
                                    "    3. 프린터 경로"
        Me.CheckBoxCellADD(41, 1, "출력")
        ' The form codes here are 1, 9, B, C and F. Column 3 stays plain for the printer path, and
        ' the scope combo is at column 4.
        Me.ComboBoxCellADD(41, 2, New String() {"1.   레이져", "9.   레이져(처방전 1장당 25개 출력, 의사서명란 추가)", "B.   Bixolon(진료과명)", "C.   Bixolon(진료실명)", "F.   Bixolon(진료과명,출력일시)"}, New String() {"1", "9", "B", "C", "F"}, 330)
        Me.ComboBoxCellADD(41, 4, New String() {"0.   전체", "1.   입원", "2.   외래"}, New String() {"0", "1", "2"}, 130)
        Me.AddSpan(41, 5, True, 1)


        Sheet.Cells.Get(42, 0).Value = "검사실 출력" + vbCrLf +
                                    "    1. 출력여부 → Y" + vbCrLf +
                                    "    2. 양식" + vbCrLf +
                                    "    3. 프린터 경로"
        Me.CheckBoxCellADD(42, 1, "출력")
        ' This list's form codes start at 4 rather than 1.
        Me.ComboBoxCellADD(42, 2, New String() {"4.   양식4", "5.   양식5", "6.   양식6", "7.   양식7"}, New String() {"4", "5", "6", "7"}, 0)
        Me.AddSpan(42, 4, True, 1)


        Sheet.Cells.Get(43, 0).Value = "물리치료실 출력" + vbCrLf +
                                    "    1. 출력여부 → Y" + vbCrLf +
                                    "    2. 양식     → 1" + vbCrLf +
                                    "    3. 프린터 경로"
        Me.CheckBoxCellADD(43, 1, "출력")
        ' Several document rows offer only the single code "1" in their combo. This is one of
        ' them, along with rows 45, 46, 53, 54 and others below.
        Me.ComboBoxCellADD(43, 2, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(43, 4, True, 1)


        Sheet.Cells.Get(44, 0).Value = "방사선실 출력" + vbCrLf +
                                    "    1. 출력여부 → Y" + vbCrLf +
                                    "    2. 양식     → 1" + vbCrLf +
                                    "    3. 프린터 경로"
        Sheet.Cells.Get(44, 0).Tag = vbCrLf + " 6:해오름"
        Me.CheckBoxCellADD(44, 1, "출력")
        Me.ComboBoxCellADD(44, 2, New String() {"1.   레이져", "6.   해오름"}, New String() {"1", "6"}, 0)
        Me.AddSpan(44, 4, True, 1)


        ' From here to row 66, apart from row 60, each document row has a form combo at column 1
        ' and a plain column 2 for the printer path, with the span starting at column 3.
        Sheet.Cells.Get(45, 0).Value = "방사선판독실 출력" + vbCrLf + "    1. 양식 → 1" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(45, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(45, 3, True, 1)


        Sheet.Cells.Get(46, 0).Value = "수술기록지 출력" + vbCrLf + "    1. 양식 → 1" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(46, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(46, 3, True, 1)


        Sheet.Cells.Get(47, 0).Value = "정신과명세서" + vbCrLf + "    1. 양식 → (1-도트,2-레이져)" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(47, 1, New String() {"1.   도트", "2.   레이져"}, New String() {"1", "2"}, 0)
        Me.AddSpan(47, 3, True, 1)


        Sheet.Cells.Get(48, 0).Value = "자보명세서" + vbCrLf + "    1. 양식 → (1-도트,2-레이져)" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(48, 1, New String() {"1.   도트", "2.   레이져"}, New String() {"1", "2"}, 0)
        Me.AddSpan(48, 3, True, 1)


        Sheet.Cells.Get(49, 0).Value = "산재명세서" + vbCrLf + "    1. 양식 → (1-도트,2-레이져)" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(49, 1, New String() {"1.   도트", "2.   레이져"}, New String() {"1", "2"}, 0)
        Me.AddSpan(49, 3, True, 1)


        Sheet.Cells.Get(50, 0).Value = "보험명세서" + vbCrLf + "    1. 양식 → (1-도트,2-레이져)" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(50, 1, New String() {"1.   도트", "2.   레이져"}, New String() {"1", "2"}, 0)
        Me.AddSpan(50, 3, True, 1)


        Sheet.Cells.Get(51, 0).Value = "★일반진단서" + vbCrLf + "    1. 양식 → 1. 신서식(2012)" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(51, 1, New String() {"1.   신서식(2012)", "2.   도트", "3.   이전서식"}, New String() {"1", "2", "3"}, 150)
        Me.AddSpan(51, 3, True, 1)


        Sheet.Cells.Get(52, 0).Value = "★상해진단서" + vbCrLf + "    1. 양식 → 1. 신서식(2012)" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(52, 1, New String() {"1.   신서식(2012)", "2.   도트", "3.   이전서식"}, New String() {"1", "2", "3"}, 150)
        Me.AddSpan(52, 3, True, 1)


        Sheet.Cells.Get(53, 0).Value = "★병사용진단서" + vbCrLf + "    1. 양식 → 1. 레이져 " + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(53, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(53, 3, True, 1)


        Sheet.Cells.Get(54, 0).Value = "★사망진단서" + vbCrLf + "    1. 양식 → 1. 레이져" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(54, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(54, 3, True, 1)


        Sheet.Cells.Get(55, 0).Value = "★입원확인서" + vbCrLf + "    1. 양식 → 1. 레이져" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(55, 1, New String() {"1.   레이져", "2.   도트"}, New String() {"1", "2"}, 0)
        Me.AddSpan(55, 3, True, 1)


        Sheet.Cells.Get(56, 0).Value = "★진료확인서" + vbCrLf + "    1. 양식 → 1. 레이져" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(56, 1, New String() {"1.   레이져", "2.   도트"}, New String() {"1", "2"}, 0)
        Me.AddSpan(56, 3, True, 1)


        Sheet.Cells.Get(57, 0).Value = "★출생증명서" + vbCrLf + "    1. 양식 → 1. 레이져" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(57, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(57, 3, True, 1)


        Sheet.Cells.Get(58, 0).Value = "★진료소견서" + vbCrLf + "    1. 양식 → 1. 레이져" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(58, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(58, 3, True, 1)


        Sheet.Cells.Get(59, 0).Value = "★의급연장신청서" + vbCrLf + "    1. 양식 → 1. 레이져" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(59, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(59, 3, True, 1)


        Sheet.Cells.Get(60, 0).Value = "통계 출력" + vbCrLf + "    1. 프린터 경로"
        Me.AddSpan(60, 1, False, 1)


        Sheet.Cells.Get(61, 0).Value = "★건강진단서" + vbCrLf + "    1. 양식 → 1. 레이져" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(61, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(61, 3, True, 1)


        Sheet.Cells.Get(62, 0).Value = "마취전방문기록지" + vbCrLf + "    1. 양식 → 1. 레이져" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(62, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(62, 3, True, 1)

        Sheet.Cells.Get(63, 0).Value = "★수술확인서" + vbCrLf + "    1. 양식 → 1. 레이져" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(63, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(63, 3, True, 1)


        Sheet.Cells.Get(64, 0).Value = "★방사선소견서" + vbCrLf + "    1. 양식 → 1" + vbCrLf + "    2. 프린터 경로"
        ' Row 64's items are bare codes with no description text after them.
        Me.ComboBoxCellADD(64, 1, New String() {"1", "2", "3", "4"}, New String() {"1", "2", "3", "4"}, 0)
        Me.AddSpan(64, 3, True, 1)


        Sheet.Cells.Get(65, 0).Value = "★후유장애진단서" + vbCrLf + "    1. 양식 → 1. 레이져" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(65, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(65, 3, True, 1)


        Sheet.Cells.Get(66, 0).Value = "★영문진단서" + vbCrLf + "    양식 → 1. 레이져" + vbCrLf + "    2. 프린터 경로"
        Me.ComboBoxCellADD(66, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(66, 3, True, 1)


        ' Checkboxes sit at columns 1 and 3, with column 2 left plain for the business-type code
        ' (shown as "01" in the caption). The span starts at 4. Row 68 below gets a span but no
        ' caption, and its key "69" is still written by Save.
        Sheet.Cells.Get(67, 0).Value = "심평원DUR BROKER 여부, 사업자구분, Windows XP이전버전 여부" + vbCrLf +
                                    "    1. 심평원DUR BROKER 여부  → Y" + vbCrLf +
                                    "    2. 사업자구분             → 01" + vbCrLf +
                                    "    3. Windows XP이전버전여부"
        Me.CheckBoxCellADD(67, 1, "BROKER")
        Me.CheckBoxCellADD(67, 3, "XP이전버전")
        Me.AddSpan(67, 4, True, 1)
        Me.AddSpan(68, 1, True, 1)

        Sheet.Cells.Get(69, 0).Value = "★ 클릭톡 자동시작 사용안함"
        Me.CheckBoxCellADD(69, 1, "사용안함")
        Me.AddSpan(69, 2, True, 1)

        ' Rows 70–74 share one layout. Output checkbox at 1, form combo at 2 (1 roll, 2 dot, 3
        ' roll USB), plain cells 3 and 4 for count and printer path, and the span from 5.
        Sheet.Cells.Get(70, 0).Value = "원내출력 : 약국" + vbCrLf +
                                    "    1. 출력여부    → Y" + vbCrLf +
                                    "    2. 양식        → 2. 도트" + vbCrLf +
                                    "    3. 매수        → 1 " + vbCrLf +
                                    "    4. 프린터 경로 → COM1: "
        Me.CheckBoxCellADD(70, 1, "출력")
        Me.ComboBoxCellADD(70, 2, New String() {"1.   롤", "2.   도트", "3.   롤USB"}, New String() {"1", "2", "3"}, 0)
        Me.AddSpan(70, 5, True, 1)


        Sheet.Cells.Get(71, 0).Value = "원내출력 : 주사실" + vbCrLf +
                                    "    1. 출력여부    → Y" + vbCrLf +
                                    "    2. 양식        → 2. 도트" + vbCrLf +
                                    "    3. 매수        → 1" + vbCrLf +
                                    "    4. 프린터 경로 → COM1: "
        Me.CheckBoxCellADD(71, 1, "출력")
        Me.ComboBoxCellADD(71, 2, New String() {"1.   롤", "2.   도트", "3.   롤USB"}, New String() {"1", "2", "3"}, 0)
        Me.AddSpan(71, 5, True, 1)


        Sheet.Cells.Get(72, 0).Value = "원내출력 : 검사실" + vbCrLf +
                                    "    1. 출력여부    → Y" + vbCrLf +
                                    "    2. 양식        → 2. 도트" + vbCrLf +
                                    "    3. 매수        → 1" + vbCrLf +
                                    "    4. 프린터 경로 → COM1: "
        Me.CheckBoxCellADD(72, 1, "출력")
        Me.ComboBoxCellADD(72, 2, New String() {"1.   롤", "2.   도트", "3.   롤USB"}, New String() {"1", "2", "3"}, 0)
        Me.AddSpan(72, 5, True, 1)

        Sheet.Cells.Get(73, 0).Value = "원내출력 : 물리치료실" + vbCrLf +
                                    "    1. 출력여부    → Y" + vbCrLf +
                                    "    2. 양식        → 2. 도트" + vbCrLf +
                                    "    3. 매수        → 1" + vbCrLf +
                                    "    4. 프린터 경로 → COM1: "
        Me.CheckBoxCellADD(73, 1, "출력")
        Me.ComboBoxCellADD(73, 2, New String() {"1.   롤", "2.   도트", "3.   롤USB"}, New String() {"1", "2", "3"}, 0)
        Me.AddSpan(73, 5, True, 1)


        Sheet.Cells.Get(74, 0).Value = "원내출력 : 방사선실" + vbCrLf +
                                    "    1. 출력여부    → Y" + vbCrLf + "    2. 양식        → 2. 도트" + vbCrLf + "    3. 매수        → 1" + vbCrLf + "    4. 프린터 경로 → COM1: "
        Me.CheckBoxCellADD(74, 1, "출력")
        Me.ComboBoxCellADD(74, 2, New String() {"1.   롤", "2.   도트", "3.   롤USB"}, New String() {"1", "2", "3"}, 0)
        Me.AddSpan(74, 5, True, 1)


        Sheet.Cells.Get(75, 0).Value = "원내출력 : 입원외래" + vbCrLf + "    1. (' ':모두출력,I:입원만출력,O:외래만출력)"
        Me.ComboBoxCellADD(75, 1, New String() {"     모두입력", "I    입원만출력", "O   외래만출력"}, New String() {" ", "I", "O"}, 0)
        Me.AddSpan(75, 2, True, 1)


        Sheet.Cells.Get(76, 0).Value = "접수실" + vbCrLf +
                                    "    1. 수진자 자격조회 사용여부(Y/N)"
        Me.CheckBoxCellADD(76, 1, "자격조회")
        Me.AddSpan(76, 2, True, 1)


        Sheet.Cells.Get(77, 0).Value = "1. SMS 서비스 사용여부(Y/N)"
        Me.CheckBoxCellADD(77, 1, "SMS")
        Me.AddSpan(77, 2, True, 1)


        Sheet.Cells.Get(78, 0).Value = "당일내원저장" + vbCrLf + "    1. 음성호출 사용여부(Y/N)"
        Me.CheckBoxCellADD(78, 1, "음성호출")
        Me.AddSpan(78, 2, True, 1)


        Sheet.Cells.Get(79, 0).Value = "DM자료출력" + vbCrLf + "    1. 프린터경로"
        Me.AddSpan(79, 1, False, 1)


        Sheet.Cells.Get(80, 0).Value = "★검사실 바코드출력" + vbCrLf +
                                    "    1. 입원출력여부  → Y" + vbCrLf +
                                    "    2. 외래출력여부  → Y" + vbCrLf +
                                    "    3. 매수          → 2" + vbCrLf +
                                    "    4. 용지구분      → 1" + vbCrLf +
                                    "    5. 프린터 경로" + vbCrLf +
                                    "    6. 생년월일 표시 → N"

        ' The height is fitted first for the seven-line caption. Checkboxes sit at 1 and 2, column
        ' 3 is plain for the count, the paper combo is at 4, column 5 is plain for the printer
        ' path, and the birth-date checkbox is at 6. The span starts at 7.
        Me.RowHeightFit(80)
        Me.CheckBoxCellADD(80, 1, "입원출력")
        Me.CheckBoxCellADD(80, 2, "외래출력")
        Me.ComboBoxCellADD(80, 4, New String() {"1.   50*22", "2.   50*25", "3.   50*25(Bixolon)", "4.   50*25(코드128)", "5.   60*40(Bixolon)", "6.   60*40(코드128)"}, New String() {"1", "2", "3", "4", "5", "6"}, 200)
        Me.CheckBoxCellADD(80, 6, "생일표시")
        Me.AddSpan(80, 7, True, 1)

        ' Row 81 gets a span but no caption.
        Me.AddSpan(81, 1, True, 1)

        ' Checkboxes sit at 1, 2, 4 and 5, with column 3 plain for the terminal number. Text cells
        ' 6 and 7 hold the slip printer path and copy count, in caption order, and the span starts
        ' at 8.
        Sheet.Cells.Get(82, 0).Value = "    1. 현금영수증사용          → Y" + vbCrLf +
                                    "    2. 카드영수증사용          → Y" + vbCrLf +
                                    "    3. 단말기번호" + vbCrLf +
                                    "    4. 전자서명사용            → Y" + vbCrLf +
                                    "    5. 카드전표출력            → Y" + vbCrLf +
                                    "    6. 카드전표출력프린터 경로 → COM1:" + vbCrLf +
                                    "    7. 카드전표출력매수        → 1"
        Me.RowHeightFit(82)
        Me.CheckBoxCellADD(82, 1, "현금영수증")
        Me.CheckBoxCellADD(82, 2, "카드영수증")
        Me.CheckBoxCellADD(82, 4, "전자서명")
        Me.CheckBoxCellADD(82, 5, "카드전표출력")
        Me.TextBoxCellADD(82, 6, False, False, "", 1)
        Me.TextBoxCellADD(82, 7, False, False, "", 1)
        Me.AddSpan(82, 8, True, 1)

        Sheet.Cells.Get(83, 0).Value = "★의약품정보조회" + vbCrLf +
                                    "    1. 사용   → Y" + vbCrLf +
                                    "    2. 사이트 → 1"
        ' The site combo offers codes 1 and 2.
        Me.CheckBoxCellADD(83, 1, "의약품조회")
        Me.ComboBoxCellADD(83, 2, New String() {"1.   Kims", "2.   DrugInfo"}, New String() {"1", "2"}, 0)
        Me.AddSpan(83, 3, True, 1)


        ' Rows 83–85 make up one feature stored under three keys: the use flag and site code under
        ' "84", the ID under "85" and the password under "86".
        Sheet.Cells.Get(84, 0).Value = "★의약품정보조회" + vbCrLf + "    1. ID"
        Me.AddSpan(84, 1, False, 1)


        Sheet.Cells.Get(85, 0).Value = "★의약품정보조회" + vbCrLf + "    1. Password"
        Me.TextBoxCellADD(85, 1, False, False, "*", 1)
        Me.AddSpan(85, 1, False, 1)


        Sheet.Cells.Get(86, 0).Value = "위탁검사결과조회" + vbCrLf + "    1. 사용 → Y"
        Me.CheckBoxCellADD(86, 1, "위탁검사결과")
        ' Row 86 has no AddSpan call. Instead, column 2 is merged over 11 columns (2–12) and
        ' locked after the checkbox.
        Sheet.Cells.Get(86, 2).ColumnSpan = 11
        Sheet.Cells.Get(86, 2).Locked = True


        Sheet.Cells.Get(87, 0).Value = "간식비영수증" + vbCrLf + "    1. 출력매수    → 2" + vbCrLf + "    2. 프린터 경로 → LPT1: "
        ' Row 87 has no typed cells. Columns 1 and 2 stay plain for the count and printer path,
        ' while columns 3–13 are merged and locked.
        Sheet.Cells.Get(87, 3).ColumnSpan = 11
        Sheet.Cells.Get(87, 3).Locked = True


        Sheet.Cells.Get(88, 0).Value = "진료실,병동에서 약국조제기 전송여부" + vbCrLf + "    1. 입원 → Y" + vbCrLf + "    2. 외래 → Y"
        Me.CheckBoxCellADD(88, 1, "입원")
        Me.CheckBoxCellADD(88, 2, "외래")
        Me.AddSpan(88, 3, True, 1)

        Sheet.Cells.Get(89, 0).Value = "★약국재고관리사용 → Y"
        Me.CheckBoxCellADD(89, 1, "약국재고관리")
        Me.AddSpan(89, 2, True, 1)

        Sheet.Cells.Get(90, 0).Value = "★약국재고 데이터베이스 IP"
        Me.AddSpan(90, 1, False, 1)

        Sheet.Cells.Get(91, 0).Value = "★약국재고 데이터베이스 이름(cs2002)"
        Me.AddSpan(91, 1, False, 1)

        ' 의무기록지출력구분, 사이트 → 의무기록지 출력 프린터 → 1:레이져jet, 2:도트
        Sheet.Cells.Get(92, 0).Value = "의무기록지출력구분" + vbCrLf + "    1. 양식       → 1" + vbCrLf + "    2. 프린터경로 → LPT1"
        ' Form code 1 is laser and 2 is dot. Column 2 stays plain for the printer path, and the
        ' span starts at 3.
        Me.ComboBoxCellADD(92, 1, New String() {"1.   레이져", "2.   도트"}, New String() {"1", "2"}, 0)
        Me.AddSpan(92, 3, True, 1)

        Sheet.Cells.Get(93, 0).Value = "수액바코드" + vbCrLf +
                                    "    1. 출력여부     → Y" + vbCrLf +
                                    "    2. 출력양식     → 0" + vbCrLf +
                                    "    3. 외래입원구분 → 1" + vbCrLf +
                                    "    4. 매수         → 1" + vbCrLf +
                                    "    5. 프린터 경로  → TTP245" + vbCrLf +
                                    "    6. 시간표시     → N"

        Me.CheckBoxCellADD(93, 1, "출력")
        ' The barcode form codes are 0–6 plus "C". Column 3 is the scope combo, text cells 4 and 5
        ' hold count and printer path, and column 6 is the time-display checkbox. The span starts
        ' at 7.
        Me.ComboBoxCellADD(93, 2, New String() {"0.   바코드(50x22)", "1.   바코드(60x40)", "2.   바코드(60x40-큰폰트)", "3.   바코드(50x25)", "4.   바코드(60x40)(Bixolon)", "5.   바코드(50x25)(Bixolon)", "6.   바코드(50x25)-TSC-큰폰트", "C.   바코드(60x40)(TSC Custom)"}, New String() {"0", "1", "2", "3", "4", "5", "6", "C"}, 300)
        Me.ComboBoxCellADD(93, 3, New String() {"0.   전체", "1.   입원", "2.   외래"}, New String() {"0", "1", "2"}, 0)
        Me.TextBoxCellADD(93, 4, False, False, "", 1)
        Me.TextBoxCellADD(93, 5, False, False, "", 1)
        Me.CheckBoxCellADD(93, 6, "시간표시")
        Me.AddSpan(93, 7, True, 1)

        Sheet.Cells.Get(94, 0).Value = "1. 검진구분문자 → G"
        Me.AddSpan(94, 1, False, 1)


        Sheet.Cells.Get(95, 0).Value = "★공무원채용신검" + vbCrLf +
                                    "    1. 양식 → 1" + vbCrLf +
                                    "    2. 프린터 경로"

        ' Two form codes: 1 for the old form and 2 for the revised one.
        Me.ComboBoxCellADD(95, 1, New String() {"1.   구서식", "2.   2011년 개정서식"}, New String() {"1", "2"}, 130)
        Me.AddSpan(95, 3, True, 1)

        Sheet.Cells.Get(96, 0).Value = "★ 1. 접수실 환자조회시 자격확인 사용안함 → Y"
        Me.CheckBoxCellADD(96, 1, "사용안함")
        Me.AddSpan(96, 2, True, 1)


        Sheet.Cells.Get(97, 0).Value = "★묶음트리구조표시" + vbCrLf + "    1. 설정  → Y"
        ' The codes here are the letters Y, N and D, so this row stores a letter rather than a
        ' digit.
        Me.ComboBoxCellADD(97, 1, New String() {"Y.   세부항목표시안함", "N.   사용안함", "D.   과거력만 세부항목표시안함"}, New String() {"Y", "N", "D"}, 180)
        Me.AddSpan(97, 2, True, 1)


        Sheet.Cells.Get(98, 0).Value = "★투약바코드출력" + vbCrLf +
                                    "    1. 출력여부       → Y" + vbCrLf +
                                    "    2. 출력양식       → 0" + vbCrLf +
                                    "    3. 용법별출력여부 → Y" + vbCrLf +
                                    "    4. 외래입원구분   → 1" + vbCrLf +
                                    "    5. 매수           → 1" + vbCrLf +
                                    "    6. 프린터 경로    → TTP245"

        Me.CheckBoxCellADD(98, 1, "출력")
        ' Row 98 reuses row 93's barcode form list. The by-usage checkbox is at 3 and the scope
        ' combo at 4, columns 5 and 6 stay plain for count and printer path, and the span starts
        ' at 7.
        Me.ComboBoxCellADD(98, 2, New String() {"0.   바코드(50x22)", "1.   바코드(60x40)", "2.   바코드(60x40-큰폰트)", "3.   바코드(50x25)", "4.   바코드(60x40)(Bixolon)", "5.   바코드(50x25)(Bixolon)", "6.   바코드(50x25)-TSC-큰폰트", "C.   바코드(60x40)(TSC Custom)"}, New String() {"0", "1", "2", "3", "4", "5", "6", "C"}, 300)
        Me.CheckBoxCellADD(98, 3, "용법별출력")
        Me.ComboBoxCellADD(98, 4, New String() {"0.   전체", "1.   입원", "2.   외래"}, New String() {"0", "1", "2"}, 0)
        Me.AddSpan(98, 7, True, 1)

        Sheet.Cells.Get(99, 0).Value = "★첩약바코드출력" + vbCrLf +
                                    "    1. 출력여부" + vbCrLf +
                                    "    2. 출력양식" + vbCrLf +
                                    "    3. 매수" + vbCrLf +
                                    "    4. 프린터 경로"

        Me.CheckBoxCellADD(99, 1, "출력")
        Me.ComboBoxCellADD(99, 2, New String() {"0.   바코드(50x25)", "1.   바코드(60x40)", "2.   바코드(60x40-큰폰트)", "3.   바코드(50x25)(Bixolon)", "4.   바코드(60x40)(Bixolon)"}, New String() {"0", "1", "2", "3", "4"}, 150)
        Me.TextBoxCellADD(99, 3, False, False, "", 1)
        Me.TextBoxCellADD(99, 4, False, False, "", 1)
        Me.AddSpan(99, 5, False, 1)


        Sheet.Cells.Get(100, 0).Value = "★TabletPc 이미지 환자 조회 시 불러오기" + vbCrLf + "    1. 사용"
        Me.CheckBoxCellADD(100, 1, "출력")
        Me.AddSpan(100, 2, False, 1)

        Sheet.Cells.Get(101, 0).Value = "건강보험자격조회" & vbCrLf & "    1. Client IP →192.168.0.1"
        Me.AddSpan(101, 1, False, 1)

        Sheet.Cells.Get(102, 0).Value = "건강보험자격조회" & vbCrLf & "    1. 사용자 주민번호"
        Me.TextBoxCellADD(102, 1, False, False, "*", 1)
        Me.AddSpan(102, 1, False, 1)

        Me.AddSpan(104, 1, True, 1)

        Me.AddSpan(104, 1, True, 1)

        ' Column 1 holds the database port; the caption shows 3306 as the usual value.
        Sheet.Cells.Get(105, 0).Value = "데이터베이스" & vbCrLf & "    1. 포트(3306)"
        Me.AddSpan(105, 1, False, 1)

        ' Row 106 gets a span but no caption.
        Me.AddSpan(106, 1, False, 1)

        Sheet.Cells.Get(107, 0).Value = "★칼자이스 Viewer" & vbCrLf & "    1. 사용 아이디"
        Me.AddSpan(107, 1, False, 1)


        Sheet.Cells.Get(108, 0).Value = "★칼자이스 Viewer" & vbCrLf & "    1. 사용 패스워드"
        Me.TextBoxCellADD(108, 1, False, False, "*", 1)
        Me.AddSpan(108, 1, False, 1)

        Sheet.Cells.Get(109, 0).Value = "★PACS Viewer" & vbCrLf & "    1. 사용 → Y"
        Me.CheckBoxCellADD(109, 1, "PACS Viewer")
        Me.AddSpan(109, 2, True, 1)


        Sheet.Cells.Get(110, 0).Value = "★PACS Viewer" & vbCrLf & "    1. 사용 아이디 ※ 로그인 아이디로 적용시 → //ixnenexid// "
        Me.AddSpan(110, 1, False, 1)


        Sheet.Cells.Get(111, 0).Value = "★PACS Viewer" & vbCrLf & "    1. 사용 패스워드"
        Me.TextBoxCellADD(111, 1, False, False, "*", 1)
        Me.AddSpan(111, 1, False, 1)


        Sheet.Cells.Get(112, 0).Value = "★입원서약서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(112, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(112, 3, True, 1)


        Sheet.Cells.Get(113, 0).Value = "★상급병실 사용 신청서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(113, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(113, 3, True, 1)


        Sheet.Cells.Get(114, 0).Value = "★자퇴서약서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터"
        Me.ComboBoxCellADD(114, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(114, 3, True, 1)


        Sheet.Cells.Get(115, 0).Value = "★장애진단서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(115, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(115, 3, True, 1)


        Sheet.Cells.Get(116, 0).Value = "★장애인증명서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터경로"
        Me.ComboBoxCellADD(116, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(116, 3, True, 1)


        Me.AddSpan(117, 1, True, 1)


        Sheet.Cells.Get(118, 0).Value = "★영문출생증명서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(118, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(118, 3, True, 1)


        Sheet.Cells.Get(119, 0).Value = "★진료이미지" & vbCrLf &
                                     "    1. 종류             → Y" & vbCrLf & "    2. 서식등록표시유형 → 0" & vbCrLf &
                                     "    3. 컴퓨터이름(IP)"
        ' Column 1 holds the chart kind code (B, Y, T, C or F) and column 2 the display type (0
        ' normal, 1 dual monitor, 2 another computer). Column 3 stays plain for the computer name
        ' or IP, and the span starts at 4.
        Me.ComboBoxCellADD(119, 1, New String() {"B.   기본양식", "Y.   EMR 서식", "T.   EMR 타블렛", "C.   이미지 타블렛", "F.   EMR 차트서식"}, New String() {"B", "Y", "T", "C", "F"}, 120)
        Me.ComboBoxCellADD(119, 2, New String() {"0.   일반", "1.   듀얼모니터", "2.   다른컴퓨터"}, New String() {"0", "1", "2"}, 100)
        Me.AddSpan(119, 4, True, 1)

        Sheet.Cells.Get(120, 0).Value = "★근로능력평가용진단서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(120, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(120, 3, True, 1)

        Sheet.Cells.Get(121, 0).Value = "약국마약처방전 출력" & vbCrLf &
                                     "    1. 출력여부 → Y" & vbCrLf &
                                     "    2. 양식     → 1" & vbCrLf &
                                     "    3. 매수     → 1" & vbCrLf &
                                     "    4. 프린터 경로" & vbCrLf &
                                     "    5. 출력여부(입원/외래)"
        Me.CheckBoxCellADD(121, 1, "출력")
        ' The codes offered are 1, 2 and 4; there is no 3 in this list.
        Me.ComboBoxCellADD(121, 2, New String() {"1.   A4장당 2건 출력", "2.   A4장당 3건 출력", "4.   레이져(환자별 출력)"}, New String() {"1", "2", "4"}, 200)
        Me.ComboBoxCellADD(121, 5, New String() {"0.   전체", "1.   입원", "2.   외래"}, New String() {"0", "1", "2"}, 130)
        Me.AddSpan(121, 6, True, 1)

        Sheet.Cells.Get(122, 0).Value = "한방원내처방" + vbCrLf +
                                     "    1. 출력여부 → Y" + vbCrLf +
                                     "    2. 투약     → Y" + vbCrLf +
                                     "    3. 시술     → Y" + vbCrLf +
                                     "    4. 검사     → Y" + vbCrLf +
                                     "    5. PT       → Y" + vbCrLf +
                                     "    6. 요법     → Y" + vbCrLf +
                                     "    7. 기타     → Y" + vbCrLf +
                                     "    8. 증상     → Y" + vbCrLf +
                                     "    9. 상병     → Y" + vbCrLf +
                                     "    10.출력방법 → 1" + vbCrLf +
                                     "    11. 프린터명(포트명) → COM1: "
        Me.RowHeightFit(122)
        Me.CheckBoxCellADD(122, 1, "출력")
        Me.CheckBoxCellADD(122, 2, "투약")
        Me.CheckBoxCellADD(122, 3, "시술")
        Me.CheckBoxCellADD(122, 4, "검사")
        Me.CheckBoxCellADD(122, 5, "PT")
        Me.CheckBoxCellADD(122, 6, "요법")
        Me.CheckBoxCellADD(122, 7, "기타")
        Me.CheckBoxCellADD(122, 8, "증상")
        Me.CheckBoxCellADD(122, 9, "상병")
        ' Checkboxes fill columns 1–9 and the output-method combo sits at 10. Column 11 stays
        ' plain for the printer or port name, and the span starts at 12.
        Me.ComboBoxCellADD(122, 10, New String() {"1.   Direct", "2.   SB-SEWOO", "3.   USB-BIXOLON"}, New String() {"1", "2", "3"}, 0)
        Me.AddSpan(122, 12, True, 1)


        Me.AddSpan(123, 1, True, 1)


        Sheet.Cells.Get(124, 0).Value = "네임밴드" & vbCrLf &
                                     "    1. 출력여부 → Y" & vbCrLf &
                                     "    2. 업체구분 → O" & vbCrLf &
                                     "    3. 양식     → 1" & vbCrLf &
                                     "    4. 프린터 경로" & vbCrLf &
                                     "    5. 외래 출력여부"
        Sheet.Cells(124, 0).Tag = " " & vbCrLf &
                               " 1-들꽃의원                           A-등록번호,이름,병실,성/생년월일" & vbCrLf &
                               " 2-등록번호,이름,병실,성/나이         B-등록번호,이름(성),생년월일(yymmdd),낙상주의문구" & vbCrLf &
                               " 3-등록번호,이름,병실,성/년생         C-등록번호,이름,성/나이,병동/병실" & vbCrLf &
                               " 4-이름,성별/생년,등록번호,입원일자   D-등록번호,이름,병실,성/나이,생년월일(yymmdd)" & vbCrLf &
                               " 5-이름,성별/생년,등록번호,입원일자   G-바코드,이름,병실,성/년생" & vbCrLf &
                               " 6-이름,성별/생년,등록번호,입원일자   H-바코드,이름,병실,성/생년" & vbCrLf &
                               " 7-등록번호,이름(성),병실,생년월일      " & vbCrLf &
                               " 8-등록번호,이름,병실,성/나이" & vbCrLf &
                               " 9-바코드,이름,병실,성/년생"
        ' ComboSet finds row 124 only through this tag, so the tag must stay on this row's column
        ' 1. The row index itself is not written anywhere in ComboSet.
        Sheet.Cells(124, 1).Tag = "c125"

        Me.CheckBoxCellADD(124, 1, "출력")
        Me.ComboBoxCellADD(124, 2, New String() {"O.   오성시스템", "Z.   Zebra"}, New String() {"O", "Z"}, 90)
        ' This builds column 3's form list from the vendor code now in column 2. SetValue calls
        ' ComboSet again after loading, so the list ends up matching the stored vendor.
        Me.ComboSet("c125")
        ' Column 4 stays plain for the printer path, and the outpatient-output checkbox sits at 5.
        ' The span starts at 6.
        Me.CheckBoxCellADD(124, 5, "외래출력")
        Me.AddSpan(124, 6, True, 1)

        Sheet.Cells.Get(125, 0).Value = "★진료실(지원실)등" & vbCrLf &
                                     "    1. 환자특정정보 표시 → Y"
        Me.CheckBoxCellADD(125, 1, "환자특정정보")
        Me.AddSpan(125, 2, True, 1)

        Sheet.Cells.Get(126, 0).Value = "★채혈완료" & vbCrLf &
                                     "    1. 출력여부 → Y"
        Me.CheckBoxCellADD(126, 1, "출력")
        Me.AddSpan(126, 2, True, 1)

        Sheet.Cells.Get(127, 0).Value = "★진료실 검사결과" & vbCrLf &
                                     "    1. 일자별 기본여부 → Y"
        Me.CheckBoxCellADD(127, 1, "일자별 기본")
        Me.AddSpan(127, 2, True, 1)

        Sheet.Cells.Get(128, 0).Value = "★요양병원 적정성평가" & vbCrLf &
                                     "    1. 사용여부(C/S/N) → C/S/N"
        Me.ComboBoxCellADD(128, 1, New String() {"C.   melnono", "S.   스마트실버", "N.   사용안함"}, New String() {"C", "S", "N"}, 0)
        Me.AddSpan(128, 2, True, 1)

        Sheet.Cells.Get(129, 0).Value = "네임밴드 마진(좌측으로 이동 -n, 우측으로 이동 n 입력)"

        ' Per the caption, a negative number shifts the name band print left and a positive one
        ' shifts it right.
        Me.TextBoxCellADD(129, 1, False, False, "", 1)
        Me.AddSpan(129, 2, True, 1)

        Sheet.Cells.Get(130, 0).Value = "★사산(사태)증명서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(130, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(130, 3, True, 1)

        Sheet.Cells.Get(131, 0).Value = "★장기요양의사소견서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(131, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(131, 3, True, 1)

        Sheet.Cells.Get(132, 0).Value = "★진료의뢰서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(132, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(132, 3, True, 1)


        Sheet.Cells.Get(133, 0).Value = "★안저소견서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(133, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(133, 3, True, 1)

        Sheet.Cells.Get(134, 0).Value = "★일반채용신검" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(134, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(134, 3, True, 1)

        Sheet.Cells.Get(135, 0).Value = "★시각장애진단서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(135, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(135, 3, True, 1)

        Sheet.Cells.Get(136, 0).Value = "★의료급여의뢰서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(136, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(136, 3, True, 1)

        Sheet.Cells.Get(137, 0).Value = "★첩약소견서" & vbCrLf & "    1. 양식 → 1" & vbCrLf & "    2. 프린터 경로"
        Me.ComboBoxCellADD(137, 1, New String() {"1.   레이져"}, New String() {"1"}, 0)
        Me.AddSpan(137, 3, True, 1)

        Sheet.Cells.Get(138, 0).Value = "★네임밴드 설정(AutoCut사용안함)"
        Me.CheckBoxCellADD(138, 1, "사용안함")
        Me.AddSpan(138, 2, True, 1)

        Sheet.Cells.Get(139, 0).Value = "★타 고객 정보 프로그램 사용 여부(Y/N)"
        Me.CheckBoxCellADD(139, 1, "사용")
        Me.AddSpan(139, 2, True, 1)

        Sheet.Cells.Get(140, 0).Value = "★ResizeControl기능" & vbCrLf &
                                     "    1. Spread Column Resize기능 사용여부"
        Me.CheckBoxCellADD(140, 1, "사용")
        Me.AddSpan(140, 2, True, 1)

        Sheet.Cells.Get(141, 0).Value = "★병동등록 - 경과기록 기준으로 설정"
        Me.CheckBoxCellADD(141, 1, "사용")
        Me.AddSpan(141, 2, True, 1)

        Sheet.Cells.Get(142, 0).Value = "접수실" & vbCrLf & "    1. 검사완료환자 대기자 노출 여부(Y/N)"
        Me.CheckBoxCellADD(142, 1, "노출함")
        Me.AddSpan(142, 2, True, 1)

        Sheet.Cells.Get(143, 0).Value = "탕제실 출력" & vbCrLf & "    1. 출력여부" & vbCrLf & "    2. 양식" & vbCrLf & "    3. 프린터 경로"
        Me.CheckBoxCellADD(143, 1, "출력")
        ' Only form codes 5 and 8 are offered for this row.
        Me.ComboBoxCellADD(143, 2, New String() {"5.   레이져(처방전 1장당 25개 출력)", "8.   레이져(처방전 1장당 18개 출력)"}, New String() {"5", "8"}, 330)
        Me.AddSpan(143, 4, True, 1)

        Sheet.Cells.Get(144, 0).Value = "진료비내역서,화면심사 지원자료(검사,방사선,간호기록...) 일자 오름차순으로 적용"
        Me.CheckBoxCellADD(144, 1, "오름차순")
        Me.AddSpan(144, 2, True, 1)

        ' Rows 145 and 148 get no caption or controls. Their keys "146" and "149" are still
        ' written by Save, because Save covers rows 0–199 without gaps.
        Sheet.Cells.Get(146, 0).Value = "접수실 자격확인내역 우선 노출여부" & vbCrLf & "   (체크시 자격확인내역 우선 노출, 미체크시 기초검사 우선 노출)"
        Me.CheckBoxCellADD(146, 1, "자격확인우선")
        Me.AddSpan(146, 2, True, 1)

        Sheet.Cells.Get(147, 0).Value = "★테스트 버전 업데이트" & vbCrLf & "   (개발자 전용 설정입니다. 설정시 테스트용 업데이트 파일이 받아집니다.)"
        Me.CheckBoxCellADD(147, 1, "테스트")
        Me.AddSpan(147, 2, True, 1)

        ' Row 149 is one of the three rows, with 139 and 140, that the final loop skips when
        ' fitting heights.
        Sheet.Cells.Get(149, 0).Value = "★클라이언트 프로그램 버전"
        Me.AddSpan(149, 1, False, 1)


        Sheet.Cells.Get(150, 0).Value = "★환자안전관리 바코드출력" & vbCrLf & "    1.출력여부 → Y" & vbCrLf & "    2.출력양식 → 1 (1-50x25, 2-60x40) " & vbCrLf & "    3.프린터명 → " & vbCrLf & "    → Ex.) Y,1,바코드"
        Me.CheckBoxCellADD(150, 1, "출력")
        ' The output checkbox is at 1 and the barcode form combo at 2. Column 3 is a text cell for
        ' the printer name, and the span starts at 4.
        Me.ComboBoxCellADD(150, 2, New String() {"1.   바코드(50x25)", "2.   바코드(60x40)"}, New String() {"1", "2"}, 150)

        ' Unlike every other TextBoxCellADD call in this method, this one passes True as its first
        ' flag.
        TextBoxCellADD(150, 3, True, False, "", 1)
        Me.AddSpan(150, 4, False, 1)


        Sheet.Cells.Get(151, 0).Value = "★국민건강보험공단 연계" & vbCrLf &
                                     "    1.사용여부             → Y" & vbCrLf &
                                     "    2.테스트여부           → Y" & vbCrLf &
                                     "    3.일차의료만성질환사용 → Y" & vbCrLf &
                                     "    4.진료지원 정보조회 → Y"
        ' The four checkboxes in columns 1–4 follow the caption's four items. The span starts at
        ' 5.
        Me.CheckBoxCellADD(151, 1, "사용")
        Me.CheckBoxCellADD(151, 2, "테스트")
        Me.CheckBoxCellADD(151, 3, "사용")
        Me.CheckBoxCellADD(151, 4, "사용")
        Me.AddSpan(151, 5, False, 1)


        Sheet.Cells.Get(152, 0).Value = "개인정보수집동의화면 (컴퓨터 마다 다르게 사용할 시에 사용)" & vbCrLf &
                                     "    1. 사용여부" & vbCrLf &
                                     "    2. 처리방식" & vbCrLf &
                                     "    3. 화면위치"
        Me.CheckBoxCellADD(152, 1, "사용")
        ' The processing combo takes 0 for print, 1 for sign pad and 2 for tablet. The position
        ' combo takes 0 for the default position and 1 for a dual monitor.
        Me.ComboBoxCellADD(152, 2, New String() {"0.   출력", "1.   사인패드", "2.   타블렛"}, New String() {"0", "1", "2"}, 100)
        Me.ComboBoxCellADD(152, 3, New String() {"0.   기본위치", "1.   듀얼모니터"}, New String() {"0", "1"}, 100)
        Me.AddSpan(152, 4, True, 1)


        Sheet.Cells.Get(153, 0).Value = "인터넷 자동접수(똑닥 Or 굿닥) 사용 인증용(로그인) PC" & vbCrLf &
          "    1. 사용여부         → Y" & vbCrLf &
          "    2. 사용 사업자 설정 → 01" & vbCrLf &
          "    3. 비대면 화상컴퓨터 설정"
        Me.CheckBoxCellADD(153, 1, "사용")
        Me.ComboBoxCellADD(153, 2, New String() {"01", "02", "03", "04"}, New String() {"01", "02", "03", "04"}, 100)
        Me.AddSpan(153, 3, True, 1)


        Sheet.Cells.Get(154, 0).Value = "메디홈 실손보험청구 사용PC" & vbCrLf &
          "    1. 사용여부" & vbCrLf &
          "    2. 사용 사업자 설정" & vbCrLf &
          "    3. PC 구분 (메디홈설치 PC -> 0, 일반 PC -> 1) "
        Me.CheckBoxCellADD(154, 1, "사용")
        Me.ComboBoxCellADD(154, 2, New String() {"01", "02", "03", "04"}, New String() {"01", "02", "03", "04"}, 100)
        ' The PC type code is 0 for the server PC and 1 for a client PC.
        Me.ComboBoxCellADD(154, 3, New String() {"0.   서버(메디홈설치)PC", "1.   클라이언트PC"}, New String() {"0", "1"}, 150)
        Me.AddSpan(154, 4, True, 1)


        Sheet.Cells.Get(155, 0).Value = "★약카드출력" & vbCrLf &
         "    1. 출력여부" & vbCrLf &
         "    2. 출력양식" & vbCrLf &
         "    3. 매수" & vbCrLf &
         "    4. 프린터 경로"

        ' Row 155 is the last row built by hand. Text cells 3 and 4 hold the count and printer
        ' path, and the span starts at 5.
        Me.CheckBoxCellADD(155, 1, "출력안함")
        Me.ComboBoxCellADD(155, 2, New String() {"0.   A4(2x3)-1장당 최대 6명씩 출력"}, New String() {"0"}, 150)
        Me.TextBoxCellADD(155, 3, False, False, "", 1)
        Me.TextBoxCellADD(155, 4, False, False, "", 1)
        Me.AddSpan(155, 5, False, 1)


        ' The loop walks all 250 rows and fits each row's height, except rows 139, 140 and 149,
        ' which Continue For skips. It runs after every caption and control exists, so each fit
        ' sees the row's final text.
        For i = 0 To 249

            Select Case i
                Case 139, 140, 149
                    Continue For
                Case Else
                    Me.RowHeightFit(i)


                    ' Every row after 155, the last one built above, gets a column 1 span.
                    If i > 155 Then
                        Me.AddSpan(i, 1, False, 1)
                    End If

            End Select
        Next


        ' SetValue must run after all cell types exist, because it fills those cells. It reads
        ' keys "01"–"200" into rows 0–199.
        If separateTheDisplay = False Then
            Me.SetValue()
        End If


        ' 화면의 첫번째 컬럼에 대한 폰트 설정
        SetSheetFont()

        ' Display returns True on every path shown; no step above reports a failure through the
        ' return value.
        Return True
    End Function

    ''' <summary>
    ''' 첫번째 컬럼의 폰트를 변경합니다.
    ''' </summary>
    ''' <remarks>
    ''' 모든 행의 0번째 컬럼에 대해 GulimChe, 9pt 폰트 적용.
    ''' </remarks>
    Private Sub SetSheetFont()
        ' The font is applied to column 0 of every row that exists when this runs, so it must
        ' be called after the row count is final.
        ' The cells keep the font for drawing, so it is not disposed here.
        Dim newFont As New System.Drawing.Font("굴림체", 9)
        ' With the 250 rows Display creates, this range covers rows 0–249 of column 0.
        Sheet.Cells(0, 0, Sheet.RowCount - 1, 0).Font = newFont
    End Sub


    ''' <summary>
    ''' 클라이언트 설정 데이터를 저장하는 메서드.
    ''' </summary>
    ''' <returns>저장 성공 시 True, 실패 시 False 반환</returns>
    Public Function Save() As Boolean Implements ISetup.Save
        ' 빈 데이터 체크
        If Sheet.RowCount = 0 Then
            ' RowCount is 0 before Display has run and again after a successful Save. A second
            ' Save without a fresh Display therefore returns False and writes nothing.
            Return False
        End If

        ' This section name has to match the "0002" that SetValue reads; otherwise saved values
        ' would not load back.
        Dim strCode As String = "0002"   ' lorvovan 과 동일 헤더

        ' Keys "01"–"200" map to rows 0–199. Rows 200–249 are never saved.
        For i As Integer = 1 To 200
            ' Format pads to at least two digits: 7 → "07", 123 → "123".
            Dim iniKey As String = Format(i, "00")


            ' The second argument is 2 only for key "10", which is row 9 (checkbox at column 1,
            ' form combo at column 2). Every other row passes 1.
            Dim vValues As String = RowValues(i - 1, IIf(i = 10, 2, 1))

            ' Each key is written as soon as its row is built, including empty values. A
            ' failed write ends Save with False, keeping the sheet; the keys written so far stay.
            If WritePrivateProfileString(strCode, iniKey, vValues, filePath) = 0 Then Return False

        Next

        ' The upload is reached only when all 200 writes succeed, because any failed write has
        ' already returned False.
        If separateTheServerSave = False Then
            lorvoVan.SuClientServerUpload.SuClientSaveToServerWithComputer()
        End If


        ' Emptying the sheet makes the next Save stop at the row-count check until Display
        ' rebuilds the rows.
        Sheet.RowCount = 0 ' 행 수 초기화
        ' Every key was written.
        Return True     ' 저장 성공
    End Function

    ' 콤보 박스 초기 설정 (Zebra 옵션 추가 또는 기존 목록 복원)
    Public Sub ComboSet(cellTag As String)
        Dim stCell As FarPoint.Win.Spread.Cell
        ' If no cell carries the tag, for example before Display has built row 124, the method
        ' returns without changing anything.
        stCell = Sheet.GetCellFromTag(Nothing, cellTag)

        If stCell Is Nothing Then Exit Sub

        Dim stRow As Integer = stCell.Row.Index
        ' Only the first character is kept. Every item in row 124's columns 2 and 3 begins with a
        ' single-character code, so "Z.   ..." gives "Z" and "A.   ..." gives "A". Column 3's
        ' value is read before its list is replaced so the choice can be restored afterwards.
        Dim stValue As String = Left(CType(Sheet.Cells(stRow, 2).Value, String), 1)
        Dim comparisonValue As String = Left(CType(Sheet.Cells(stRow, 3).Value, String), 1)


        Dim ct As FarPoint.Win.Spread.CellType.ComboBoxCellType

        ' Vendor code "Z" gets a three-item form list. Every other first character in column 2,
        ' including none at all, gets the 19-item list.
        If stValue = "Z" Then
            Dim stItems() As String = New String() {"1.   기본", "2.   한빛", "3.   솔숲"}
            Dim stData() As String = New String() {"1", "2", "3"}
            ' Each run of ComboSet gives column 3 a new combo cell type holding the chosen list.
            ComboBoxCellADD(stRow, 3, stItems, stData, 200)

        Else
            Dim stItems() As String = New String() _
              {"1.   들꽃(오성)/ 기본(Zebra)",
               "2.   기본(오성)/ 한빛(Zebra)",
               "3.   은하(오성)",
               "4.   바다(오성)",
               "5.   구름(오성)",
               "6.   이슬(오성)",
               "7.   노을",
               "8.   나래",
               "9.   바코드출력",
               "A.   새싹",
               "B.   단비",
               "C.   마루",
               "D.   가온",
               "E.   여울",
               "F.   미리내(바코드)",
               "G.   바코드출력II",
               "H.   바코드출력III",
               "I.   바코드출력IV",
               "X.   Custom(관리자설정)"
              }
            Dim stData() As String = New String() _
              {"1",
               "2",
               "3",
               "4",
               "5",
               "6",
               "7",
               "8",
               "9",
               "A",
               "B",
               "C",
               "D",
               "E",
               "F",
               "G",
               "H",
               "I",
               "X"
              }
            ComboBoxCellADD(stRow, 3, stItems, stData, 200)

        End If

        ' 이제 ItemData 가 어떻게 구성되어 있는지 알고 있으므로
        '     comparisonValue 에 해당하는 인덱스를 찾아 Value 를 설정한다.
        ct = CType(Sheet.Cells(stRow, 3).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType)
        ' The earlier code is restored into the rebuilt combo. A previous value "2.   ..." gives
        ' code "2", which is found at index 1, so the cell shows the second item.
        ct.SetEditorValue(comparisonValue)
        ' A code the new list lacks, such as "A" after a switch to vendor "Z", gives -1, and the
        ' cell's value is cleared.
        Dim intIndex As Integer = Array.IndexOf(ct.ItemData, comparisonValue)
        Sheet.Cells(stRow, 3).Value = If(intIndex = -1, Nothing, ct.Items(intIndex))
    End Sub

    ' 클라이언트 파일에서 값을 읽어 화면에 설정
    Public Sub SetValue()

        ' This loop mirrors Save: keys "01"–"200" fill rows 0–199. A missing key reads as an empty
        ' string, which Split turns into a one-element array holding an empty string.
        For i As Integer = 1 To 200
            Dim strData As String = Format(i, "00")
            ' The section "0002" and the padded key match exactly what Save writes.
            Dim stText As String = IniFile_Read(filePath, "0002", strData)
            ' A stored line such as "Y,01,,LPT1:" splits into {"Y", "01", "", "LPT1:"}. An empty
            ' part stays in place, so later parts keep their positions.
            Dim stVal() As String = Split(stText, ",")
            ' Key "28" (row 27) holds a comma-separated list meant for one cell, so the whole text
            ' is kept as a single element instead of being split.
            If i = 28 Then
                ReDim stVal(0)
                stVal(0) = stText
            End If

            SpreadValues(i - 1, stVal)

        Next

        ' This runs after row 124's vendor value has been loaded, so column 3 gets the list for
        ' that vendor and its loaded code is selected again.
        Me.ComboSet("c125")

    End Sub

    ' INI 파일에서 특정 섹션과 키 값을 읽어오는 함수
    Private Function IniFile_Read(iniFile As String, iniSec As String, iniCode As String) As String
        ' The buffer holds 255 characters. GetPrivateProfileString copies at most 254 plus the
        ' terminating null, so longer values come back cut short. The empty default makes a
        ' missing key or file read as "", and the call's return count is not used.
        Dim strTmp As New System.Text.StringBuilder(255)
        ' ＜환경파일Get처리＞
        GetPrivateProfileString(iniSec, iniCode, "", strTmp, 255, iniFile)

        Return strTmp.ToString
    End Function

End Class
